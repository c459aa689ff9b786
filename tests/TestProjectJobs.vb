' One test for each Form1 button, calling AccLib.DB as Form1 does.
Public Class TestProjectJobs
    <Fact>
    Public Sub OpenAndCloseTheDatabase()
        Dim DB As New DatabaseManagerClass
        Dim Er As String = ""
        Assert.True(DB.OpenDatabaseConnection(Er), Er)
        ' This CloseDatabase overload takes Er and returns a success flag; the helper calls
        ' elsewhere ignore it.
        Assert.True(DB.CloseDatabase(Er), Er)
    End Sub

    <Fact>
    Public Sub ShowTheFirstVarsRow()
        Dim DB = Open()
        Dim DT = DB.FillDataTable("select * from vars")
        DB.CloseDatabase()
        Assert.Equal({"varname", "varvalue"}, DT.Columns.Cast(Of DataColumn).Select(Function(C) C.ColumnName))
        ' The vars table has two columns, and a row named counter must be among its rows.
        Assert.Contains("counter", DT.Rows.Cast(Of DataRow).Select(Function(R) CStr(R(0))))
    End Sub

    <Fact>
    Public Sub InsertAnAccount()
        ' The balance given at insert must be stored as is, since the read-back expects 50.
        Dim Acc As New AccountsClass With {.AccountHolderName = "smith", .AccountBalance = 50, .AccountNotes = "a very rich man"}
        Dim DB = Open()
        Dim Er As String = ""
        Assert.True(Acc.InsertIntoDatabase(DB, Er, True), Er)
        DB.CloseDatabase()

        Dim Loaded As New AccountsClass
        DB = Open()
        ' A separate object on a new connection makes the values come from the database, not from
        ' Acc.
        Assert.True(Loaded.LoadFromDatabaseByAccountID(DB, Acc.AccountID, Er), Er)
        DB.CloseDatabase()
        Assert.Equal("a very rich man", Loaded.AccountNotes)
        Assert.Equal(50D, Loaded.AccountBalance)
    End Sub

    <Fact>
    Public Sub SetAndReadAVariable()
        Dim DB = Open()
        Dim Er As String = ""
        ' The value is read back through a second connection, so it must have been committed.
        Assert.True(VarsClass.SetVariableValue(DB, "test var", "hello", Er, True), Er)
        DB.CloseDatabase()

        Dim Value As String = ""
        DB = Open()
        Assert.True(VarsClass.GetVariableValue(DB, "test var", Value, Er), Er)
        DB.CloseDatabase()
        Assert.Equal("hello", Value)
    End Sub

    <Fact>
    Public Sub InsertAReceiptChangesBothBalancesAndWritesBothStatementRows()
        Dim Acc = NewAccount("receipt holder")
        Dim OutsideBefore = Balance(-1)
        ' Today's date is formatted as yyyy-MM-dd, the same form the other tests pass as text.
        Dim Rcp = Receipt(-1, Acc.AccountID, 100, Format(Now, "yyyy-MM-dd"))
        Dim DB = Open()
        Dim Er As String = ""
        Assert.True(Rcp.InsertIntoDatabase(DB, Er, True), Er)
        DB.CloseDatabase()

        Assert.Equal(100D, Balance(Acc.AccountID))
        ' The 100 that reaches the account leaves account -1.
        Assert.Equal(OutsideBefore - 100, Balance(-1))
        Assert.Equal(100D, CDec(Scalar("select newbalance from accountsstatement where receiptid=@0 and accountid=@1", Rcp.ReceiptID, Acc.AccountID)))
        ' Each side of the receipt gets its own statement row, and its new balance equals that
        ' account's balance after the insert.
        Assert.Equal(OutsideBefore - 100, CDec(Scalar("select newbalance from accountsstatement where receiptid=@0 and accountid=-1", Rcp.ReceiptID)))
    End Sub

    <Fact>
    Public Sub AdminLogin()
        Dim DB = Open()
        Dim Er As String = ""
        ' Admin logs in with 123, and the user returned must be enabled.
        Dim Usr = UsersClass.PerformUserLogin(DB, "admin", "123", Er)
        DB.CloseDatabase()
        Assert.NotNull(Usr)
        Assert.Equal("enabled", Usr.UserStatus)
    End Sub

    <Fact>
    Public Sub RecalculateAllReceiptsRebuildsEveryBalance()
        Dim Acc = NewAccount("recalculated")
        Dim DB = Open()
        Dim Er As String = ""
        Assert.True(Receipt(-1, Acc.AccountID, 40, "2020-05-01").InsertIntoDatabase(DB, Er, True), Er)
        ' The balance is overwritten to 999 and committed directly, so only the recalculation can
        ' bring it back to 40.
        DB.ExecuteSQL("update accounts set accountbalance=999 where accountid=@0", Acc.AccountID)
        DB.Commit()

        ' Starting from 2000-01-01, the recalculation covers the 2020 receipt.
        Assert.True(AccountsClass.RecalculateReceipts(DB, "2000-01-01", Er, True), Er)
        DB.CloseDatabase()
        Assert.Equal(40D, Balance(Acc.AccountID))
        ' Afterwards every account's balance must equal its receipts in minus its receipts out.
        ' Coalesce makes an account with no receipts count its side as 0.
        Assert.Equal(0, CInt(Scalar("select count(*) from accounts a where accountbalance <> " &
            "coalesce((select sum(receiptamount) from receipts where destinationaccountid=a.accountid), 0) - " &
            "coalesce((select sum(receiptamount) from receipts where sourceaccountid=a.accountid), 0)")))
    End Sub
End Class
