''' <summary>
''' The caller sets Mode to exactly "Add" or "Edit" before showing. For Edit it also sets AccountEdit.
''' The result is OK only after a save succeeds.
''' </summary>
Public Class AddAccountWindow
    Public Mode As String = "Add"
    Public AccountEdit As AccLib.DB.AccountsClass = Nothing

    Private Sub AddAccountWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.Mode = "Edit" Then
            Me.AccountHolderName.Text = Me.AccountEdit.AccountHolderName
            Me.AccountNotes.Text = Me.AccountEdit.AccountNotes
            Me.Button1.Text = "Edit"
            Me.Text = "Edit Account"
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Me.AccountHolderName.Text.Trim() = "" Then
            MessageBox.Show("You should enter the account holder name", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim DB As New AccLib.DB.DatabaseManagerClass()
        Dim ErrorText As String = ""
        If Not DB.OpenDatabaseConnection(ErrorText) Then
            MessageBox.Show("Could not connect to the database." & ControlChars.NewLine & ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Edit changes AccountEdit itself; UpdateInDatabase refuses it when the account changed
        ' since it was loaded.
        Dim Acc = If(Me.Mode = "Edit", Me.AccountEdit, New AccLib.DB.AccountsClass())
        Acc.AccountHolderName = Me.AccountHolderName.Text.Trim()
        Acc.AccountNotes = Me.AccountNotes.Text.Trim()
        Dim Saved = If(Me.Mode = "Edit", Acc.UpdateInDatabase(DB, ErrorText, True), Acc.InsertIntoDatabase(DB, ErrorText, True))
        DB.CloseDatabase()
        If Not Saved Then
            MessageBox.Show(ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
