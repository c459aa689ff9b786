Public Module GUIModule
    ''' <summary>
    ''' Binds the user list to the grid and returns True. On any failure it rolls back DB, puts the
    ''' message in ErrorMSG, logs it and leaves the grid unbound.
    ''' </summary>
    Public Function FillDGVWithUsers(ByVal DGV As DataGridView, ByVal DB As AccLib.DB.DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean
        Try
            Dim Tbl As DataTable = AccLib.DB.UsersClass.GetDataTableOfUsers(DB, ErrorMSG)
            If Tbl Is Nothing Then
                Throw New Exception(ErrorMSG)
            End If

            ' The grid must be unbound or bound through a BindingSource. Any other data source
            ' makes this cast throw, so the call fails.
            Dim B_S As BindingSource = CType(DGV.DataSource, BindingSource) 'retrieve the existing binding source
            If Not B_S Is Nothing Then
                ' Unbind first so the grid no longer reads the old table while it is disposed.
                DGV.DataSource = Nothing
                Dim DT As DataTable = CType(B_S.DataSource, DataTable)
                DT.Dispose()
                B_S.Dispose()
            End If

            Dim BS As New BindingSource()
            BS.DataSource = Tbl
            DGV.DataSource = BS

            'manage the columns
            DGV.Columns("userid").Visible = False
            ' These names must match the columns the query returns. A missing one throws, and the
            ' call returns False.
            DGV.Columns("username").HeaderText = "User Login"
            DGV.Columns("userstatus").HeaderText = "User Status"

            Return True
        Catch ex As Exception
            ' Rollback runs for every failure, including grid errors after the table was loaded.
            DB.Rollback()
            ErrorMSG = ex.Message
            IO.File.AppendAllText("c:\log\log.txt", ex.ToString() & ControlChars.CrLf & ControlChars.CrLf)
            DGV.DataSource = Nothing
            Return False
        End Try
    End Function

    Public Function FillDGVWithReceipts(ByVal DGV As DataGridView, ByVal DB As AccLib.DB.DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean
        Try
            Dim Tbl As DataTable = AccLib.DB.ReceiptClass.GetDataTableForReceipts(DB, ErrorMSG)
            If Tbl Is Nothing Then
                Throw New Exception(ErrorMSG)
            End If

            Dim B_S As BindingSource = CType(DGV.DataSource, BindingSource) 'retrieve the existing binding source
            If Not B_S Is Nothing Then
                DGV.DataSource = Nothing
                Dim DT As DataTable = CType(B_S.DataSource, DataTable)
                DT.Dispose()
                B_S.Dispose()
            End If

            Dim BS As New BindingSource()
            BS.DataSource = Tbl
            DGV.DataSource = BS
            'manage the columns
            DGV.Columns("receiptid").Visible = False
            DGV.Columns("receiptnumber").HeaderText = "Number"
            DGV.Columns("receiptdate").HeaderText = "Date"
            DGV.Columns("s").HeaderText = "Source Account"
            DGV.Columns("d").HeaderText = "Destination Account"
            DGV.Columns("ReceiptAmount").HeaderText = "Money"
            ' N2 shows two decimals with group separators. For example, 1234.5 shows as 1,234.50
            ' under an en-US culture.
            DGV.Columns("ReceiptAmount").DefaultCellStyle.Format = "N2"

            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            IO.File.AppendAllText("c:\log\log.txt", ex.ToString() & ControlChars.CrLf & ControlChars.CrLf)
            DGV.DataSource = Nothing
            Return False
        End Try
    End Function


    Public Function FillDGVWithAccounts(ByVal DGV As DataGridView, ByVal DB As AccLib.DB.DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean
        Try
            Dim Tbl As DataTable = AccLib.DB.AccountsClass.GetDataTable(DB, ErrorMSG)
            If Tbl Is Nothing Then
                Throw New Exception(ErrorMSG)
            End If

            Dim B_S As BindingSource = CType(DGV.DataSource, BindingSource) 'retrieve the existing binding source
            If Not B_S Is Nothing Then
                DGV.DataSource = Nothing
                Dim DT As DataTable = CType(B_S.DataSource, DataTable)
                DT.Dispose()
                B_S.Dispose()
            End If

            Dim BS As New BindingSource()
            BS.DataSource = Tbl
            DGV.DataSource = BS
            'manage the columns
            DGV.Columns("accountid").Visible = False
            DGV.Columns("accountholdername").HeaderText = "Account"
            DGV.Columns("accountbalance").HeaderText = "Balance"
            DGV.Columns("accountnotes").HeaderText = "Notes"
            ' The column stays in the table but is hidden from the user.
            DGV.Columns("accountversion").Visible = False
            DGV.Columns("accountbalance").DefaultCellStyle.Format = "N2"
            
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            IO.File.AppendAllText("c:\log\log.txt", ex.ToString() & ControlChars.CrLf & ControlChars.CrLf)
            DGV.DataSource = Nothing
            Return False
        End Try
    End Function
End Module
