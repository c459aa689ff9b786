Imports AccLib.DB

''' <summary>
''' Main window shown after login. Every handler creates its own DatabaseManagerClass, opens it, and
''' closes it before returning, so no connection outlives a single click.
''' </summary>
Public Class ApplicationMainWindow
    ''' <summary>
    ''' the reference to the logged in user object
    ''' </summary>
    Public LoggedUser As UsersClass = Nothing
#Region "Form Handlers"
    ''' <summary>
    ''' The login dialog runs inside Load, before the window is first shown. End stops the process
    ''' at once, so any later step in this method never runs on cancel or failure.
    ''' </summary>
    Private Sub ApplicationMainWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'begin by showing the login form
        Dim un As String = ""
        Dim pw As String = ""
        Using lgw As New ApplicationLoginWindow
            If lgw.ShowDialog <> Windows.Forms.DialogResult.OK Then
                'user pressed cancel, terminate the application
                End
            End If
            'user pressed OK, store the username and password
            un = lgw.txUserName.Text
            pw = lgw.txPassword.Text
        End Using
        'create a database manager object
        Dim dbc As New DatabaseManagerClass
        'connect and check for errors
        Dim errmsg As String = ""
        ' errmsg receives the error text from each call and is reused for every step below. Each
        ' message therefore shows only the text from the step that failed.
        If Not dbc.OpenDatabaseConnection(errmsg) Then
            'connection error
            MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'end the application
            End
        End If

        'log into the system
        LoggedUser = UsersClass.PerformUserLogin(dbc, un, pw, errmsg)
        ' Nothing means the login failed. The connection is closed here because End would leave it
        ' open.
        If LoggedUser Is Nothing Then
            'user login error
            MessageBox.Show("Can not login into the system." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'end the application
            dbc.CloseDatabase()
            End
        End If

        'check the if the logged in user is 'admin' or not
        If LoggedUser.UserName <> "admin" Then
            'this user is not the administrator, so we will remove the users management tab
            TabControl1.TabPages.Remove(TabPage4)
        End If

        'load the accounts data grid view
        If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
            'error
            MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On a load failure the method exits without End. The window still opens, and grids
            ' filled before the failure keep their data.
            dbc.CloseDatabase()
            Exit Sub
        End If
        'load the receipts data grid view
        If Not GUIModule.FillDGVWithReceipts(ReceiptsDataGridView, dbc, errmsg) Then
            'error
            MessageBox.Show("Can not load receipts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If
        'load the users data grid view, for the admin only: another user's tab was removed above
        If LoggedUser.UserName = "admin" AndAlso Not GUIModule.FillDGVWithUsers(UsersDGV, dbc, errmsg) Then
            'error
            MessageBox.Show("Can not load users from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If

        'close the database connection
        dbc.CloseDatabase()
    End Sub
#End Region

#Region "Accounts Tab"
    ''' <summary>
    ''' refresh button click handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'create a database manager object
        Dim dbc As New DatabaseManagerClass
        'connect and check for errors
        Dim errmsg As String = ""
        If Not dbc.OpenDatabaseConnection(errmsg) Then
            'connection error
            MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'load the accounts data grid view
        If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
            'error
            MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If

        'close the database connectione
        dbc.CloseDatabase()
    End Sub
    ''' <summary>
    ''' Reloading happens only when the dialog returns OK, and the connection is opened only after
    ''' the dialog closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'open the add account window
        Using crw As New AddAccountWindow
            If crw.ShowDialog = Windows.Forms.DialogResult.OK Then
                'create the database connection object
                Dim dbc As New DatabaseManagerClass
                'connect and check for errors
                Dim errmsg As String = ""
                If Not dbc.OpenDatabaseConnection(errmsg) Then
                    'connection error
                    MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                'close connection
                dbc.CloseDatabase()
            End If
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'get the selected account
        If AccountsDataGridView.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' The value is read through the "accountid" column name, so that name must match the
        ' column FillDGVWithAccounts creates. accid is an untyped Object passed as is to
        ' LoadFromDatabaseByAccountID.
        Dim accid = AccountsDataGridView.SelectedRows(0).Cells("accountid").Value
        'open the edit account window
        Using crw As New AddAccountWindow
            'create the database connection object
            Dim dbc As New DatabaseManagerClass
            'connect and check for errors
            Dim errmsg As String = ""
            If Not dbc.OpenDatabaseConnection(errmsg) Then
                'connection error
                MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'load the account
            Dim acc As New AccountsClass
            If Not acc.LoadFromDatabaseByAccountID(dbc, accid, errmsg) Then
                'error
                MessageBox.Show("Can not load account." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'close connection
                dbc.CloseDatabase()
                Exit Sub
            End If
            ' Mode and AccountEdit must be set before ShowDialog so the dialog opens on the loaded
            ' account.
            crw.Mode = "Edit"
            crw.AccountEdit = acc
            ' The connection stays open while the dialog is shown, and the grid refresh below
            ' reuses it.
            If crw.ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
            End If
            'close connection
            dbc.CloseDatabase()
        End Using
    End Sub
#End Region

#Region "Receipts Tab"
    ''' <summary>
    ''' A deposit changes balances as well as adding a receipt, so both the accounts and receipts
    ''' grids are reloaded.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'open the deposit tab
        Using dmw As New DepositMoneyWindow
            If dmw.ShowDialog = Windows.Forms.DialogResult.OK Then
                'create the database connection object
                Dim dbc As New DatabaseManagerClass
                'connect and check for errors
                Dim errmsg As String = ""
                If Not dbc.OpenDatabaseConnection(errmsg) Then
                    'connection error
                    MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithReceipts(ReceiptsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load receipts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                'close connection
                dbc.CloseDatabase()
            End If
        End Using
    End Sub
    ''' <summary>
    ''' receipt list refresh button click handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'create a database manager object
        Dim dbc As New DatabaseManagerClass
        'connect and check for errors
        Dim errmsg As String = ""
        If Not dbc.OpenDatabaseConnection(errmsg) Then
            'connection error
            MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'load the receipts data grid view
        If Not GUIModule.FillDGVWithReceipts(ReceiptsDataGridView, dbc, errmsg) Then
            'error
            MessageBox.Show("Can not load receipts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If

        'close the database connectione
        dbc.CloseDatabase()
    End Sub

    ''' <summary>
    ''' Same flow as the deposit handler. Both grids are reloaded because a draw changes a balance.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'open the draw tab
        Using dmw As New DrawMoneyWindow
            If dmw.ShowDialog = Windows.Forms.DialogResult.OK Then
                'create the database connection object
                Dim dbc As New DatabaseManagerClass
                'connect and check for errors
                Dim errmsg As String = ""
                If Not dbc.OpenDatabaseConnection(errmsg) Then
                    'connection error
                    MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithReceipts(ReceiptsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load receipts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                'close connection
                dbc.CloseDatabase()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same flow as the deposit handler. A move touches two accounts, so both grids are reloaded.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'open the move tab
        Using dmw As New MoveMoneyWindow
            If dmw.ShowDialog = Windows.Forms.DialogResult.OK Then
                'create the database connection object
                Dim dbc As New DatabaseManagerClass
                'connect and check for errors
                Dim errmsg As String = ""
                If Not dbc.OpenDatabaseConnection(errmsg) Then
                    'connection error
                    MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load accounts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                If Not GUIModule.FillDGVWithReceipts(ReceiptsDataGridView, dbc, errmsg) Then
                    'error
                    MessageBox.Show("Can not load receipts from the database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbc.CloseDatabase()
                    Exit Sub
                End If
                'close connection
                dbc.CloseDatabase()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The connection is opened before the receipt row is read and stays open through the edit
    ''' dialog, so every exit path below must close it.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'get the selected receipt
        If ReceiptsDataGridView.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        'get the selected receipt ID
        Dim err As String = ""
        'create the database connection object
        Dim dbc As New DatabaseManagerClass
        'connect and check for errors
        If Not dbc.OpenDatabaseConnection(err) Then
            'connection error
            MessageBox.Show("Can not open connection with the database." & vbCrLf & err, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'If we are here, then we have a valid connection object, and will load the receipt
        Dim CurrentReceiptID As Int64 = ReceiptsDataGridView.SelectedRows(0).Cells("receiptid").Value
        'load the receipt object from the database
        Dim rec As New ReceiptClass
        If Not rec.LoadReceiptByReceiptID(dbc, CurrentReceiptID, err) Then
            'An error has occured
            MessageBox.Show("Can not load receipt." & vbCrLf & err, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If
        'now we have the receipt in the rec local variable
        'open the suitable window
        'check the source account ID
        If rec.SourceAccountID = -1 Then
            'deposit receipt
            Using dw As New DepositMoneyWindow
                dw.Mode = "Edit"
                dw.OldReceipt = rec
                ' The dialog result is not checked, so both grids are reloaded even when the edit
                ' is cancelled.
                dw.ShowDialog()
            End Using
        Else
            'check the destination account ID
            If rec.DestinationAccountID = -1 Then
                'draw receipt
                Using dw As New DrawMoneyWindow
                    dw.Mode = "Edit"
                    dw.OldReceipt = rec
                    dw.ShowDialog()
                End Using
            Else
                'move receipt
                Using dw As New MoveMoneyWindow
                    dw.Mode = "Edit"
                    dw.OldReceipt = rec
                    dw.ShowDialog()
                End Using
            End If
        End If
        'update the account data grid
        'load the accounts data grid view
        If Not GUIModule.FillDGVWithAccounts(AccountsDataGridView, dbc, err) Then
            'error
            MessageBox.Show("Can not load accounts from the database." & vbCrLf & err, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If
        'load the receipts data grid view
        If Not GUIModule.FillDGVWithReceipts(ReceiptsDataGridView, dbc, err) Then
            'error
            MessageBox.Show("Can not load receipts from the database." & vbCrLf & err, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbc.CloseDatabase()
            Exit Sub
        End If
        'close connection
        dbc.CloseDatabase()
    End Sub
#End Region

#Region "Reports Tab"
    ''' <summary>
    ''' The statement is built for the first selected account only.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'get the selected account
        If AccountsDataGridView.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' accid comes from the "accountid" column and is passed as an untyped Object to
        ' GenerateAccountStatement.
        Dim accid = AccountsDataGridView.SelectedRows(0).Cells("accountid").Value
        'open the Account Statement form
        Using rf As New AccountStatementReportForm
            'create the database connection object
            Dim dbc As New DatabaseManagerClass
            'connect and check for errors
            Dim errmsg As String = ""
            If Not dbc.OpenDatabaseConnection(errmsg) Then
                'connection error
                MessageBox.Show("Can not open connection with database." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'generate data
            Dim dt As DataTable = AccountsStatementClass.GenerateAccountStatement(dbc, accid, errmsg)
            ' Nothing from GenerateAccountStatement signals an error. An empty table is not an
            ' error and gives an empty report.
            If dt Is Nothing Then
                'error
                MessageBox.Show("Can not generate report." & vbCrLf & errmsg, "Fatal Error!!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'close connection
                dbc.CloseDatabase()
                Exit Sub
            End If
            'put data in the report
            For i = 0 To dt.Rows.Count - 1 Step 1
                ' Columns are copied by position 0 to 8. dt must have at least nine columns in the
                ' same order as AccountStatementDataTable, or Rows.Add fails or fills the wrong
                ' fields.
                rf.ReportingDS.AccountStatementDataTable.Rows.Add(dt.Rows(i)(0), dt.Rows(i)(1), dt.Rows(i)(2), dt.Rows(i)(3), dt.Rows(i)(4), dt.Rows(i)(5), dt.Rows(i)(6), dt.Rows(i)(7), dt.Rows(i)(8))
            Next
            'close connection
            dbc.CloseDatabase()
            ' The connection is closed before the report opens. The report uses only the rows
            ' copied into ReportingDS.
            rf.ShowDialog()
        End Using
    End Sub
#End Region

#Region "Backup & Restore Tab"
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'show the file dialog
        Dim sdlg As New SaveFileDialog
        ' The filter uses "description|pattern" format. Backup and restore use the same extension,
        ' so backups made here appear in the restore dialog.
        sdlg.Filter = "*.accounting_backup|*.accounting_backup"
        If sdlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        'open database connection
        Dim dbc As New DatabaseManagerClass
        Dim errmsg As String = ""
        Try
            ' A failed call is turned into an exception so that every failure reaches the one
            ' Catch, and the Finally closes the connection on every path.
            If Not dbc.OpenDatabaseConnection(errmsg) Then
                Throw New Exception(errmsg)
            End If
            'save data
            If Not BackupRestoreClass.SaveDatabase(dbc, sdlg.FileName, errmsg) Then
                Throw New Exception(errmsg)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dbc.CloseDatabase()
        End Try
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'show the file dialog
        Dim odlg As New OpenFileDialog
        odlg.Filter = "*.accounting_backup|*.accounting_backup"
        If odlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        'open database connection
        Dim dbc As New DatabaseManagerClass
        Dim errmsg As String = ""
        Try
            If Not dbc.OpenDatabaseConnection(errmsg) Then
                Throw New Exception(errmsg)
            End If
            'restore data
            If Not BackupRestoreClass.LoadDatabase(dbc, odlg.FileName, errmsg) Then
                Throw New Exception(errmsg)
            End If
            MessageBox.Show("Restore Compeleted Successfully!!!", "Success")
            ' After a restore the grids still hold the old data, so the window is closed instead
            ' of reloaded. The Finally still runs after Close.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dbc.CloseDatabase()
        End Try
    End Sub
#End Region

#Region "System Users Tab"
    ''' <summary>
    ''' The connection is opened only after the dialog returns OK, and only to reload the users
    ''' grid.
    ''' </summary>
    Private Sub AddUserButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUserButton.Click
        'open the add edit form
        Using aew As New AddEditUsersWindow
            'if user pressed ok, then reload the users
            If aew.ShowDialog = Windows.Forms.DialogResult.OK Then
                'open connection
                Dim dbc As New DatabaseManagerClass
                Dim errmsg As String = ""
                Try
                    'connect
                    If Not dbc.OpenDatabaseConnection(errmsg) Then
                        Throw New Exception(errmsg)
                    End If
                    'reload users data grid
                    If Not GUIModule.FillDGVWithUsers(UsersDGV, dbc, errmsg) Then
                        Throw New Exception(errmsg)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    dbc.CloseDatabase()
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The connection is opened before the user is loaded and stays open while the edit dialog is
    ''' shown, so the Finally must close it on every path.
    ''' </summary>
    Private Sub EditUserButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUserButton.Click
        'check selected user
        If UsersDGV.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        'open connection
        Dim dbc As New DatabaseManagerClass
        Dim errmsg As String = ""
        Try
            'connect
            If Not dbc.OpenDatabaseConnection(errmsg) Then
                Throw New Exception(errmsg)
            End If
            'load the user
            Dim un As String = UsersDGV.SelectedRows(0).Cells("username").Value
            Dim uobj As New UsersClass
            If Not uobj.LoadFromDatabase(dbc, un, errmsg) Then
                Throw New Exception(errmsg)
            End If
            Using aew As New AddEditUsersWindow
                ' Mode and UserObj must be set before ShowDialog so the dialog opens on the loaded
                ' user.
                aew.Mode = "Edit"
                aew.UserObj = uobj
                'if user pressed ok, then reload the users
                If aew.ShowDialog = Windows.Forms.DialogResult.OK Then
                    'reload users data grid
                    If Not GUIModule.FillDGVWithUsers(UsersDGV, dbc, errmsg) Then
                        Throw New Exception(errmsg)
                    End If
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dbc.CloseDatabase()
        End Try
    End Sub

#End Region

End Class
