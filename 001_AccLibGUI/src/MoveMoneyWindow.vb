''' <summary>
''' Money goes from one chosen account to another. The caller sets Mode to exactly "Add" or "Edit"
''' before showing. For Edit it also sets OldReceipt. The result is OK only after a save succeeds.
''' </summary>
Public Class MoveMoneyWindow
    Public Mode As String = "Add"
    Public OldReceipt As AccLib.DB.ReceiptClass = Nothing

    Private Sub MoveMoneyWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GUIModule.LoadReceiptWindow(Me.Mode, Me.OldReceipt, Me.ReceiptNumber, Me.ReceiptDate, Me.ReceiptAmount, Me.SourceAccount, Me.DestinationAccount)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If GUIModule.SaveReceiptWindow(Me.Mode, Me.OldReceipt, Me.ReceiptNumber, Me.ReceiptDate, Me.ReceiptAmount, Me.SourceAccount, Me.DestinationAccount) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
