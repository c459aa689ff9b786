''' <summary>
''' Asks for the user name and password. OK and Cancel only set the DialogResult; the main window
''' reads txUserName and txPassword and does the login.
''' </summary>
Public Class ApplicationLoginWindow
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
