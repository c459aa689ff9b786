' The rules that the TestProject jobs rest on.
Public Class DataRules
    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndADisabledUser()
        Dim DB = Open()
        Dim Er As String = ""
        Dim Disabled As New UsersClass With {.UserName = "disabled user", .UserPassword = "pw", .UserStatus = "disabled"}
        Assert.True(Disabled.InsertIntoDatabase(DB, Er, True), Er)

        Assert.Null(UsersClass.PerformUserLogin(DB, "admin", "wrong", Er))
        ' The same Er goes to each call, so each assertion reads the message left by the login
        ' just before it.
        Assert.Equal("Invalid password.", Er)
        Assert.Null(UsersClass.PerformUserLogin(DB, "disabled user", "pw", Er))
        Assert.Equal("User disabled.", Er)
        DB.CloseDatabase()
    End Sub

    <Fact>
    Public Sub AReceiptNamingAMissingAccountFailsAndLeavesNothingBehind()
        ' Account -1's balance is read first so the end of the test can check that the failed
        ' insert left it unchanged.
        Dim OutsideBefore = Balance(-1)
        Dim Rcp = Receipt(-1, 987654, 10, "2020-01-01")
        Dim DB = Open()
        Dim Er As String = ""
        ' No account with id 987654 is made here. The insert must fail, name that id in its
        ' message, and leave nothing behind.
        Assert.False(Rcp.InsertIntoDatabase(DB, Er, True))
        DB.CloseDatabase()

        Assert.Contains("987654", Er)
        ' Whatever id the failed insert left on the receipt must match no receipt row and no
        ' statement row.
        Assert.Null(Scalar("select receiptid from receipts where receiptid=@0", Rcp.ReceiptID))
        Assert.Null(Scalar("select id from accountsstatement where receiptid=@0", Rcp.ReceiptID))
        Assert.Equal(OutsideBefore, Balance(-1))
    End Sub

    <Fact>
    Public Sub UpdateInDatabaseRefusesAStaleVersion()
        Dim Acc = NewAccount("versioned")
        Dim DB = Open()
        Dim Er As String = ""
        Dim First As New AccountsClass, Second As New AccountsClass
        ' Both copies are loaded from the same row before either saves. Once First's save
        ' succeeds, Second holds a stale version of the record.
        Assert.True(First.LoadFromDatabaseByAccountID(DB, Acc.AccountID, Er), Er)
        Assert.True(Second.LoadFromDatabaseByAccountID(DB, Acc.AccountID, Er), Er)
        First.AccountNotes = "first edit"
        Assert.True(First.UpdateInDatabase(DB, Er, True), Er)

        Second.AccountNotes = "second edit"
        ' Second's save must be refused with "Account record changed", and the stored notes stay
        ' as First wrote them.
        Assert.False(Second.UpdateInDatabase(DB, Er, True))
        DB.CloseDatabase()
        Assert.Equal("Account record changed", Er)
        Assert.Equal("first edit", CStr(Scalar("select accountnotes from accounts where accountid=@0", Acc.AccountID)))
    End Sub

    <Fact>
    Public Sub AnEarlierDatedReceiptMovesTheLaterStatementRows()
        Dim Acc = NewAccount("earlier dated")
        Dim DB = Open()
        Dim Er As String = ""
        Dim Later = Receipt(-1, Acc.AccountID, 100, "2021-03-10")
        Assert.True(ReceiptClass.InsertReceiptAndRecalculate(DB, Later, Er, True), Er)
        ' The Mar 10 receipt of 100 is saved before the Mar 1 receipt of 50. Its statement row
        ' must then move from 0→100 to 50→150, and the account ends at 50 + 100 = 150.
        Assert.True(ReceiptClass.InsertReceiptAndRecalculate(DB, Receipt(-1, Acc.AccountID, 50, "2021-03-01"), Er, True), Er)
        DB.CloseDatabase()

        Assert.Equal(150D, Balance(Acc.AccountID))
        Assert.Equal(50D, CDec(Scalar("select oldbalance from accountsstatement where accountid=@0 and receiptdate='2021-03-10'", Acc.AccountID)))
        Assert.Equal(150D, CDec(Scalar("select newbalance from accountsstatement where accountid=@0 and receiptdate='2021-03-10'", Acc.AccountID)))
    End Sub

    <Fact>
    Public Sub AFailedUpdateIsReportedEvenWhenTheLogCanNotBeWritten()
        Dim DB = Open()
        Dim Er As String = ""
        Dim U As New UsersClass With {.UserName = "long name", .UserPassword = "pw", .UserStatus = "enabled"}
        Assert.True(U.InsertIntoDatabase(DB, Er, True), Er)
        ' The user was saved with a short name. A name of 101 characters is what this test relies
        ' on to make UpdateUser fail.
        U.UserName = New String("x"c, 101)
        ' While a folder blocks the log path, the failed update must still come back as False,
        ' with a message left in Er.
        WithUnwritableLog(Sub() Assert.False(U.UpdateUser(DB, Er, True)))
        DB.CloseDatabase()
        Assert.NotEqual("", Er)
    End Sub
End Class
