' The Account Statement job, through AccLib.DB as the main window calls it.
Public Class AccountStatementTests
    <Fact>
    Public Sub StatementListsTheReceiptsInDateOrderWithTheirBalances()
        Dim Acc = NewAccount("statement holder")
        Dim DB = Open()
        Dim Er As String = ""
        ' Two receipts for one account are each saved with recalculation: 200 in from account -1
        ' on Feb 1, then 75 out to account -1 on Feb 9.
        Assert.True(ReceiptClass.InsertReceiptAndRecalculate(DB, Receipt(-1, Acc.AccountID, 200, "2022-02-01"), Er, True), Er)
        Assert.True(ReceiptClass.InsertReceiptAndRecalculate(DB, Receipt(Acc.AccountID, -1, 75, "2022-02-09"), Er, True), Er)

        Dim DT = AccountsStatementClass.GenerateAccountStatement(DB, Acc.AccountID, Er)
        DB.CloseDatabase()
        Assert.Equal({"id", "accountid", "receiptid", "accountholdername", "receiptdate", "receiptnumber", "oldbalance", "balancechange", "newbalance"},
                     DT.Columns.Cast(Of DataColumn).Select(Function(C) C.ColumnName))
        Assert.Equal(2, DT.Rows.Count)
        ' Columns 3 to 8 run from the holder name to the new balance, and amounts compare as text
        ' with two decimals. The Feb 9 row's old balance equals the Feb 1 row's new balance of
        ' 200, and 200 - 75 gives 125, so rows come in date order with chained balances.
        Assert.Equal({"statement holder", "2022-02-01", "T", "0.00", "200.00", "200.00"}, Enumerable.Range(3, 6).Select(Function(I) DT.Rows(0)(I).ToString()))
        Assert.Equal({"statement holder", "2022-02-09", "T", "200.00", "-75.00", "125.00"}, Enumerable.Range(3, 6).Select(Function(I) DT.Rows(1)(I).ToString()))
    End Sub

    <Fact>
    Public Sub AnAccountWithNoReceiptsGivesAnEmptyTable()
        Dim Acc = NewAccount("no receipts")
        Dim DB = Open()
        Dim Er As String = ""
        ' An account with no receipts must still give a table rather than Nothing.
        Dim DT = AccountsStatementClass.GenerateAccountStatement(DB, Acc.AccountID, Er)
        DB.CloseDatabase()
        Assert.NotNull(DT)
        Assert.Equal(0, DT.Rows.Count)
    End Sub
End Class
