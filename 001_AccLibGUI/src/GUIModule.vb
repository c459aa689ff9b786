''' <summary>
''' Helpers shared by forms. The three Fill functions take a connection the caller has already
''' opened. Each gets a DataTable from a data class and binds it to the grid through a new
''' BindingSource, disposing the previous source and table, then hides or renames columns. On any
''' error they roll back, log, clear the grid and return False with the message. The receipt helpers
''' open and close their own connection. Load fills the combo boxes with holder names, and Save
''' turns the chosen names back into account IDs.
''' </summary>
Public Module GUIModule
    Public Function FillDGVWithUsers(ByVal DGV As DataGridView, ByVal DB As AccLib.DB.DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean
        Try
            ' GetDataTableOfUsers returns Nothing on failure with the reason in ErrorMSG; throwing
            ' it sends control to the shared Catch.
            Dim Tbl As DataTable = AccLib.DB.UsersClass.GetDataTableOfUsers(DB, ErrorMSG)
            If Tbl Is Nothing Then
                Throw New Exception(ErrorMSG)
            End If

            ' On the first call DataSource is Nothing, so nothing is disposed; a DataSource of any
            ' other type would fail this cast and land in the Catch.
            Dim OldBS As BindingSource = CType(DGV.DataSource, BindingSource) 'retrieve the existing binding source
            If Not OldBS Is Nothing Then
                ' The grid is detached first so it never stays bound to the table being disposed.
                DGV.DataSource = Nothing
                Dim DT As DataTable = CType(OldBS.DataSource, DataTable)
                DT.Dispose()
                OldBS.Dispose()
            End If

            Dim BS As New BindingSource()
            BS.DataSource = Tbl
            DGV.DataSource = BS

            'manage the columns
            DGV.Columns("userid").Visible = False
            ' These names must match the columns the query returns; a missing name makes this line
            ' fail and is handled by the Catch.
            DGV.Columns("username").HeaderText = "User Login"
            DGV.Columns("userstatus").HeaderText = "User Status"

            Return True
        Catch ex As Exception
            ' Rollback runs on the caller's DB object before the error is reported.
            DB.Rollback()
            ErrorMSG = ex.Message
            ' The log gets the full exception with its stack trace, while the caller only gets the
            ' message.
            AccLib.DB.LogModule.AppendToLog(ex.ToString() & ControlChars.CrLf & ControlChars.CrLf)
            ' Clearing the grid means a failed refresh shows no rows instead of an incomplete
            ' binding.
            DGV.DataSource = Nothing
            Return False
        End Try
    End Function

    Public Function FillDGVWithReceipts(ByVal DGV As DataGridView, ByVal DB As AccLib.DB.DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean
        Try
            ' Same steps as FillDGVWithUsers, using the receipts table and its columns.
            Dim Tbl As DataTable = AccLib.DB.ReceiptClass.GetDataTableForReceipts(DB, ErrorMSG)
            If Tbl Is Nothing Then
                Throw New Exception(ErrorMSG)
            End If

            Dim OldBS As BindingSource = CType(DGV.DataSource, BindingSource) 'retrieve the existing binding source
            If Not OldBS Is Nothing Then
                DGV.DataSource = Nothing
                Dim DT As DataTable = CType(OldBS.DataSource, DataTable)
                DT.Dispose()
                OldBS.Dispose()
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
            DGV.Columns("receiptamount").HeaderText = "Money"
            ' N2 shows two decimals with group separators for the current culture, for example
            ' 1234.5 as 1,234.50 under en-US.
            DGV.Columns("receiptamount").DefaultCellStyle.Format = "N2"

            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AccLib.DB.LogModule.AppendToLog(ex.ToString() & ControlChars.CrLf & ControlChars.CrLf)
            DGV.DataSource = Nothing
            Return False
        End Try
    End Function


    Public Function FillDGVWithAccounts(ByVal DGV As DataGridView, ByVal DB As AccLib.DB.DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean
        Try
            ' Same steps again for accounts; both the ID and the version column are hidden.
            Dim Tbl As DataTable = AccLib.DB.AccountsClass.GetDataTable(DB, ErrorMSG)
            If Tbl Is Nothing Then
                Throw New Exception(ErrorMSG)
            End If

            Dim OldBS As BindingSource = CType(DGV.DataSource, BindingSource) 'retrieve the existing binding source
            If Not OldBS Is Nothing Then
                DGV.DataSource = Nothing
                Dim DT As DataTable = CType(OldBS.DataSource, DataTable)
                DT.Dispose()
                OldBS.Dispose()
            End If

            Dim BS As New BindingSource()
            BS.DataSource = Tbl
            DGV.DataSource = BS
            'manage the columns
            DGV.Columns("accountid").Visible = False
            DGV.Columns("accountholdername").HeaderText = "Account"
            DGV.Columns("accountbalance").HeaderText = "Balance"
            DGV.Columns("accountnotes").HeaderText = "Notes"
            DGV.Columns("accountversion").Visible = False
            DGV.Columns("accountbalance").DefaultCellStyle.Format = "N2"
            
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AccLib.DB.LogModule.AppendToLog(ex.ToString() & ControlChars.CrLf & ControlChars.CrLf)
            DGV.DataSource = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Load of the Deposit, Draw and Move windows: fills their account lists with the holder names
    ''' of the accounts list and, in Edit mode, every field from OldReceipt. A window without a
    ''' source or destination list passes Nothing for it; the outside account -1 stands there.
    ''' </summary>
    Public Sub LoadReceiptWindow(ByVal Mode As String, ByVal OldReceipt As AccLib.DB.ReceiptClass, ByVal Number As TextBox, ByVal ReceiptDate As DateTimePicker, ByVal Amount As TextBox, ByVal Source As ComboBox, ByVal Destination As ComboBox)
        ' Opens its own connection, which the Finally block closes once the try block has run.
        Dim DB As New AccLib.DB.DatabaseManagerClass()
        Dim ErrorText As String = ""
        If Not DB.OpenDatabaseConnection(ErrorText) Then
            MessageBox.Show("Could not connect to the database." & ControlChars.NewLine & ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Try
            Dim Accounts = AccLib.DB.AccountsClass.GetDataTable(DB, ErrorText)
            If Accounts Is Nothing Then
                Throw New Exception(ErrorText)
            End If
            ' Both lists get the same holder names in the same order, which SaveReceiptWindow
            ' relies on when it compares SelectedIndex.
            For Each List In {Source, Destination}
                If List IsNot Nothing Then
                    ' Items are appended without clearing, so the lists are expected to start
                    ' empty.
                    List.Items.AddRange(Accounts.Rows.Cast(Of DataRow).Select(Function(Row) Row("accountholdername")).ToArray())
                End If
            Next
            If Mode = "Edit" Then
                Number.Text = OldReceipt.ReceiptNumber
                ' The stored date must be text in yyyy-MM-dd form; any other layout throws
                ' FormatException, which is shown by the Catch.
                ReceiptDate.Value = Date.ParseExact(OldReceipt.ReceiptDate, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                Amount.Text = OldReceipt.ReceiptAmount.ToString()
                ' Each list is paired with the matching account ID on the receipt; a window that
                ' lacks a list skips its lookup.
                For Each Pair In {Tuple.Create(Source, OldReceipt.SourceAccountID), Tuple.Create(Destination, OldReceipt.DestinationAccountID)}
                    If Pair.Item1 IsNot Nothing Then
                        Dim Acc As New AccLib.DB.AccountsClass
                        If Not Acc.LoadFromDatabaseByAccountID(DB, Pair.Item2, ErrorText) Then
                            Throw New Exception(ErrorText)
                        End If
                        Pair.Item1.SelectedItem = Acc.AccountHolderName
                    End If
                Next
            End If
        Catch ex As Exception
            ' An error here is only shown; the window stays with whatever was filled before the
            ' failure.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DB.CloseDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Save of the Deposit, Draw and Move windows: a new receipt in Add mode, or one that replaces
    ''' OldReceipt in Edit mode; balances are recalculated from the receipt's date. Chosen accounts
    ''' are found by holder name. An empty or wrong field is refused with a message. Returns True
    ''' only when the receipt was saved.
    ''' </summary>
    Public Function SaveReceiptWindow(ByVal Mode As String, ByVal OldReceipt As AccLib.DB.ReceiptClass, ByVal Number As TextBox, ByVal ReceiptDate As DateTimePicker, ByVal Amount As TextBox, ByVal Source As ComboBox, ByVal Destination As ComboBox) As Boolean
        Dim Money As Decimal
        If Number.Text.Trim() = "" Then
            MessageBox.Show("You should enter the receipt number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' TryParse uses the current culture; text that does not parse, or values such as 0 or -5,
        ' are refused.
        If Not Decimal.TryParse(Amount.Text, Money) OrElse Money <= 0 Then
            MessageBox.Show("You should enter an amount greater than zero", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' Only the lists a window actually has must have a selection.
        If {Source, Destination}.Any(Function(List) List IsNot Nothing AndAlso List.SelectedIndex < 0) Then
            MessageBox.Show("You should choose the account", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' Comparing indexes works because both lists hold the same rows in the same order, so both
        ' at index 2 means one account.
        If Source IsNot Nothing AndAlso Destination IsNot Nothing AndAlso Source.SelectedIndex = Destination.SelectedIndex Then
            MessageBox.Show("The money can not move to the account it comes from", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim DB As New AccLib.DB.DatabaseManagerClass()
        Dim ErrorText As String = ""
        If Not DB.OpenDatabaseConnection(ErrorText) Then
            MessageBox.Show("Could not connect to the database." & ControlChars.NewLine & ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Try
            ' Where a window has no list, the AccountsClass stays unloaded with AccountID -1.
            Dim AccountIDs As New List(Of Long)
            ' The loop always adds two IDs, source first, so AccountIDs(0) and AccountIDs(1) both
            ' exist.
            For Each List In {Source, Destination}
                Dim Acc As New AccLib.DB.AccountsClass
                If List IsNot Nothing AndAlso Not Acc.LoadFromDatabaseByAccountHolderName(DB, List.SelectedItem, ErrorText) Then
                    Throw New Exception(ErrorText)
                End If
                AccountIDs.Add(Acc.AccountID)
            Next
            ' The date is written back as yyyy-MM-dd text, the form LoadReceiptWindow parses; the
            ' time of day is dropped.
            Dim RCP As New AccLib.DB.ReceiptClass With {.ReceiptNumber = Number.Text.Trim(), .ReceiptDate = Format(ReceiptDate.Value, "yyyy-MM-dd"),
                                                        .ReceiptAmount = Money, .SourceAccountID = AccountIDs(0), .DestinationAccountID = AccountIDs(1)}
            ' Edit mode replaces OldReceipt with RCP; any other Mode inserts RCP as a new receipt.
            Dim Saved = If(Mode = "Edit", AccLib.DB.ReceiptClass.ReplaceReceiptAndRecalculate(DB, OldReceipt, RCP, ErrorText, True),
                                          AccLib.DB.ReceiptClass.InsertReceiptAndRecalculate(DB, RCP, ErrorText, True))
            If Not Saved Then
                Throw New Exception(ErrorText)
            End If
            ' The Finally block still closes the connection after this Return.
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            DB.CloseDatabase()
        End Try
    End Function
End Module
