' The rules that the main window's jobs rest on.
Public Class MainWindowRules
    <Fact>
    Public Sub AnEmptyHolderNameOrAmountIsRefused()
        Dim AccountsBefore = CInt(Scalar("select count(*) from accounts"))
        Using W = Shown(Of AddAccountWindow)()
            W.AccountHolderName.Text = "  "
            Assert.Equal(1, ClickCountingMessages(W.Button1))
            Assert.NotEqual(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal(AccountsBefore, CInt(Scalar("select count(*) from accounts")))

        NewAccount("no amount")
        Dim ReceiptsBefore = CInt(Scalar("select count(*) from receipts"))
        Using W = Shown(Of DepositMoneyWindow)()
            W.ReceiptNumber.Text = "N1"
            W.DestinationAccount.SelectedItem = "no amount"
            Assert.Equal(1, ClickCountingMessages(W.Button1))
            Assert.NotEqual(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal(ReceiptsBefore, CInt(Scalar("select count(*) from receipts")))
    End Sub
End Class
