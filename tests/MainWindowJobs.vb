' One test for each main-window job that runs with no modal dialog in the way: the windows driven
' through their fields and Button1, the grid fills, backup and restore.
Public Class MainWindowJobs
    <Fact>
    Public Sub AddAccount()
        ' Shown runs the window's Load before any field is filled, as it runs for a user.
        Using W = Shown(Of AddAccountWindow)()
            W.AccountHolderName.Text = "added in window"
            W.AccountNotes.Text = "some notes"
            W.Button1.PerformClick()
            ' DialogResult OK is taken as the sign that the save went through. The row is then
            ' checked directly in the database, found by its holder name.
            Assert.Equal(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal("some notes", CStr(Scalar("select accountnotes from accounts where accountholdername=@0", "added in window")))
    End Sub

    <Fact>
    Public Sub EditAccount()
        Dim Acc = NewAccount("edited in window")
        ' Mode and AccountEdit are set in the Setup action, before Show. Load therefore sees Edit
        ' mode and fills the fields from Acc, as the next assertion checks.
        Using W = Shown(Of AddAccountWindow)(Sub(F)
                                                  F.Mode = "Edit"
                                                  F.AccountEdit = Acc
                                              End Sub)
            Assert.Equal("edited in window", W.AccountHolderName.Text)
            W.AccountNotes.Text = "new notes"
            W.Button1.PerformClick()
            Assert.Equal(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal("new notes", CStr(Scalar("select accountnotes from accounts where accountid=@0", Acc.AccountID)))
    End Sub

    <Fact>
    Public Sub Deposit()
        Dim Acc = NewAccount("deposit target")
        ' SaveReceipt fills the window's controls by name, and Nothing leaves a combo unset, so a
        ' deposit picks only the destination. The new account starts at 0, so the balance ends at
        ' 250.
        SaveReceipt(Of DepositMoneyWindow)(Nothing, "deposit target", 250)
        Assert.Equal(250D, Balance(Acc.AccountID))
    End Sub

    <Fact>
    Public Sub Draw()
        Dim Acc = NewAccount("draw source")
        ' A draw picks only the source, so the balance goes from 0 to -30.
        SaveReceipt(Of DrawMoneyWindow)("draw source", Nothing, 30)
        Assert.Equal(-30D, Balance(Acc.AccountID))
    End Sub

    <Fact>
    Public Sub Move()
        Dim Source = NewAccount("move source"), Destination = NewAccount("move destination")
        ' A move picks both accounts: 45 leaves the source and reaches the destination.
        SaveReceipt(Of MoveMoneyWindow)("move source", "move destination", 45)
        Assert.Equal(-45D, Balance(Source.AccountID))
        Assert.Equal(45D, Balance(Destination.AccountID))
    End Sub

    <Fact>
    Public Sub EditAReceiptMovesTheBalancesToWhereTheNewReceiptPutsThem()
        Dim First = NewAccount("first holder"), Second = NewAccount("second holder")
        Dim DB = Open()
        Dim Er As String = ""
        ' Saving with recalculation gives First a balance of 100 before the edit.
        Assert.True(ReceiptClass.InsertReceiptAndRecalculate(DB, Receipt(-1, First.AccountID, 100, "2023-05-01"), Er, True), Er)
        ' loaded by its current id, as the main window's Edit does
        Dim Old As New ReceiptClass
        ' The receipt object was not kept, so its id is read back from receipts by its destination
        ' account.
        Assert.True(Old.LoadReceiptByReceiptID(DB, Scalar("select receiptid from receipts where destinationaccountid=@0", First.AccountID), Er), Er)
        DB.CloseDatabase()

        Using W = Shown(Of DepositMoneyWindow)(Sub(F)
                                                    F.Mode = "Edit"
                                                    F.OldReceipt = Old
                                                End Sub)
            ' Load in Edit mode selects the old receipt's destination in the combo.
            Assert.Equal("first holder", W.DestinationAccount.SelectedItem)
            W.DestinationAccount.SelectedItem = "second holder"
            W.ReceiptAmount.Text = "60"
            ' Saving the edited receipt must take the old 100 back off First and put the new 60 on
            ' Second: First goes 100 → 0 and Second goes 0 → 60.
            W.Button1.PerformClick()
            Assert.Equal(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal(0D, Balance(First.AccountID))
        Assert.Equal(60D, Balance(Second.AccountID))
    End Sub

    <Fact>
    Public Sub AccountsGridListsTheAccounts()
        NewAccount("in the grid")
        ' The main window is created but never shown, so its Load does not run. FillWith calls the
        ' grid fill directly on the window's grid.
        Using W As New ApplicationMainWindow
            Assert.True(FillWith(AddressOf GUIModule.FillDGVWithAccounts, W.AccountsDataGridView))
            ' The column keeps its database name as the key, while the fill sets the header text a
            ' user sees.
            Assert.Equal("Account", W.AccountsDataGridView.Columns("accountholdername").HeaderText)
            Assert.Contains("in the grid", CellTexts(W.AccountsDataGridView, "accountholdername"))
        End Using
    End Sub

    <Fact>
    Public Sub ReceiptsGridListsTheReceipts()
        Dim Acc = NewAccount("grid receipt")
        Dim DB = Open()
        Dim Er As String = ""
        ' A plain insert without recalculation is enough for the receipts grid to list the
        ' receipt.
        Assert.True(Receipt(-1, Acc.AccountID, 5, "2023-01-01").InsertIntoDatabase(DB, Er, True), Er)
        DB.CloseDatabase()
        Using W As New ApplicationMainWindow
            Assert.True(FillWith(AddressOf GUIModule.FillDGVWithReceipts, W.ReceiptsDataGridView))
            Assert.Equal("Money", W.ReceiptsDataGridView.Columns("receiptamount").HeaderText)
            Assert.Contains("grid receipt", CellTexts(W.ReceiptsDataGridView, "d"))
        End Using
    End Sub

    <Fact>
    Public Sub AddUserAndTheUsersGridListsIt()
        Using W = Shown(Of AddEditUsersWindow)()
            W.UserName.Text = "window user"
            W.UserStatus.SelectedItem = "enabled"
            W.psw1.Text = "pw"
            W.psw2.Text = "pw"
            W.Button1.PerformClick()
            Assert.Equal(DialogResult.OK, W.DialogResult)
        End Using
        ' A fresh main window's users grid reads the new user back from the database, not from the
        ' add window.
        Using W As New ApplicationMainWindow
            Assert.True(FillWith(AddressOf GUIModule.FillDGVWithUsers, W.UsersDGV))
            Assert.Contains("window user", CellTexts(W.UsersDGV, "username"))
        End Using
    End Sub

    <Fact>
    Public Sub EditUserKeepsTheAdminNameAndStatusAndSavesAnotherUser()
        Using W = Shown(Of AddEditUsersWindow)(Sub(F)
                                                    F.Mode = "Edit"
                                                    F.UserObj = LoadUser("admin")
                                                End Sub)
            ' For the admin user, Edit mode must leave the name and status controls disabled, so
            ' neither can be changed in the window.
            Assert.False(W.UserName.Enabled)
            Assert.False(W.UserStatus.Enabled)
        End Using

        Dim DB = Open()
        Dim Er As String = ""
        Assert.True(New UsersClass With {.UserName = "to disable", .UserPassword = "pw", .UserStatus = "enabled"}.InsertIntoDatabase(DB, Er, True), Er)
        DB.CloseDatabase()
        Using W = Shown(Of AddEditUsersWindow)(Sub(F)
                                                    F.Mode = "Edit"
                                                    F.UserObj = LoadUser("to disable")
                                                End Sub)
            ' Only the status changes. The password boxes stay as Load filled them, and the stored
            ' password must still be pw after the save.
            W.UserStatus.SelectedItem = "disabled"
            W.Button1.PerformClick()
            Assert.Equal(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal("disabled", LoadUser("to disable").UserStatus)
        Assert.Equal("pw", LoadUser("to disable").UserPassword)
    End Sub

    <Fact>
    Public Sub RestoreBringsBackExactlyTheRowsThatWereSaved()
        ' A new file name for each run keeps this backup from landing on an earlier one.
        Dim File = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".accounting_backup")
        Dim Saved = Snapshot()
        Dim DB = Open()
        Dim Er As String = ""
        Assert.True(BackupRestoreClass.SaveDatabase(DB, File, Er), Er)
        NewAccount("made after the backup")
        ' The account made after the backup must change the snapshot; otherwise the final equality
        ' would prove nothing.
        Assert.NotEqual(Saved, Snapshot())

        ' The restore runs on the same open connection that made the backup.
        Assert.True(BackupRestoreClass.LoadDatabase(DB, File, Er), Er)
        DB.CloseDatabase()
        IO.File.Delete(File)
        ' Equal snapshots mean every listed table holds the same rows it held when saved, so the
        ' later account is gone.
        Assert.Equal(Saved, Snapshot())
    End Sub

    Private Shared Sub SaveReceipt(Of T As {Form, New})(ByVal SourceName As String, ByVal DestinationName As String, ByVal Amount As Decimal)
        Using W = Shown(Of T)()
            ' Controls.Find with True also searches nested containers, and (0) takes the first
            ' match, so each named control must exist somewhere on T.
            Dim Field = Function(Name As String) W.Controls.Find(Name, True)(0)
            Field("ReceiptNumber").Text = "W1"
            ' A fixed date keeps the receipt independent of the clock.
            CType(Field("ReceiptDate"), DateTimePicker).Value = New Date(2023, 3, 1)
            Field("ReceiptAmount").Text = Amount.ToString()
            If SourceName IsNot Nothing Then CType(Field("SourceAccount"), ComboBox).SelectedItem = SourceName
            If DestinationName IsNot Nothing Then CType(Field("DestinationAccount"), ComboBox).SelectedItem = DestinationName
            CType(Field("Button1"), Button).PerformClick()
            Assert.Equal(DialogResult.OK, W.DialogResult)
        End Using
    End Sub

    ''' <summary>
    ''' This signature matches the GUIModule fill methods that are passed to FillWith through
    ''' AddressOf.
    ''' </summary>
    Private Delegate Function GridFill(ByVal DGV As DataGridView, ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String) As Boolean

    ''' <summary>
    ''' Each fill gets its own connection, which is closed afterwards. The error text is dropped and
    ''' only the fill's success flag is returned.
    ''' </summary>
    Private Shared Function FillWith(ByVal Fill As GridFill, ByVal DGV As DataGridView) As Boolean
        Dim DB = Open()
        Dim Er As String = ""
        Dim Filled = Fill(DGV, DB, Er)
        DB.CloseDatabase()
        Return Filled
    End Function

    Private Shared Function CellTexts(ByVal DGV As DataGridView, ByVal Column As String) As IEnumerable(Of String)
        Return DGV.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(Column).Value))
    End Function

    Private Shared Function LoadUser(ByVal Name As String) As UsersClass
        Dim DB = Open()
        Dim U As New UsersClass
        Dim Er As String = ""
        Assert.True(U.LoadFromDatabase(DB, Name, Er), Er)
        DB.CloseDatabase()
        Return U
    End Function

    Private Shared Function Snapshot() As String
        Dim DB = Open()
        ' Each row becomes its values joined by commas, and rows are sorted so that select order
        ' does not matter. Rows are joined by semicolons and tables by |; for example, rows "2,b"
        ' and "1,a" give "1,a;2,b".
        Dim Text = String.Join("|", BackupRestoreClass.GetListOfTables().Select(
            Function(Table) String.Join(";", DB.FillDataTable("select * from " & Table).Rows.Cast(Of DataRow).Select(
                Function(R) String.Join(",", R.ItemArray)).OrderBy(Function(S) S))))
        DB.CloseDatabase()
        Return Text
    End Function
End Class
