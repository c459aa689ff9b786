''' <summary>
''' A dialog for adding a new user or editing an existing one. The caller sets Mode, and UserObj
''' when editing, before the form loads. In Edit mode, Load copies UserObj's name and status into
''' the fields. The save button checks the input, opens its own database connection, inserts or
''' updates a UsersClass row, and sets DialogResult to OK only when that succeeds. The connection is
''' closed before the handler returns, on both success and reported failure.
''' </summary>
Public Class AddEditUsersWindow
    ''' <summary>
    ''' Load looks for "Edit", while the save handler looks for "Add" and treats any other value as
    ''' an edit.
    ''' </summary>
    Public Mode As String = "Add"
    ''' <summary>
    ''' Must be set in Edit mode; Load and save read its name, status, password and UserID.
    ''' </summary>
    Public UserObj As AccLib.DB.UsersClass = Nothing
    Private Sub AddEditUsersWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.Mode = "Edit" Then
            Me.UserName.Text = Me.UserObj.UserName
            Me.UserStatus.Text = Me.UserObj.UserStatus
            ' For the user "admin" only the password can change, because the name and status
            ' fields are locked.
            If Me.UserObj.UserName = "admin" Then
                Me.UserName.Enabled = False
                Me.UserStatus.Enabled = False
            End If
            Me.Button1.Text = "Edit"
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Me.UserName.Text.Trim() = "" Then
            MessageBox.Show("You should enter a valid user name", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' A status of only spaces passes this check and is stored as an empty string after Trim.
        If Me.UserStatus.Text = "" Then
            MessageBox.Show("You should enter user status", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Checked before connecting, so mismatched input never opens the database.
        If Me.psw1.Text <> Me.psw2.Text Then
            MessageBox.Show("The password and its confirmation do not match.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim DB As New AccLib.DB.DatabaseManagerClass()
        Dim ErrorText As String = ""
        If Not DB.OpenDatabaseConnection(ErrorText) Then
            MessageBox.Show("Could not connect to the database." & ControlChars.NewLine & ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If Me.Mode = "Add" Then
            Dim U As New AccLib.DB.UsersClass()
            U.UserName = Me.UserName.Text.Trim()
            U.UserStatus = Me.UserStatus.Text.Trim()
            U.UserPassword = Me.psw1.Text
            ' An empty password is refused only when adding; the connection is already open here,
            ' so it is closed before returning.
            If Me.psw1.Text = "" Then
                MessageBox.Show("The password can not be empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DB.CloseDatabase("")
                Return
            End If
            If Not U.InsertIntoDatabase(DB, ErrorText, True) Then
                MessageBox.Show(ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DB.CloseDatabase("")
                Return
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Dim U As New AccLib.DB.UsersClass()
            U.UserName = Me.UserName.Text.Trim()
            U.UserStatus = Me.UserStatus.Text.Trim()
            ' An empty first password box keeps the stored password; typed text replaces it.
            U.UserPassword = Me.UserObj.UserPassword
            If Me.psw1.Text <> "" Then
                U.UserPassword = Me.psw1.Text
            End If
            ' The original UserID picks the row to update, so the name itself can be changed.
            U.UserID = Me.UserObj.UserID
            If Not U.UpdateUser(DB, ErrorText, True) Then
                MessageBox.Show(ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DB.CloseDatabase("")
                Return
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

        DB.CloseDatabase("")
    End Sub
End Class
