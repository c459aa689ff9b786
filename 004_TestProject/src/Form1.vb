' Drives a set of manual checks of the AccLib database layer, one per button. Every handler builds
' its own DatabaseManagerClass, opens it with OpenDatabaseConnection before any other call, and
' stops with a message if that fails. It then runs one operation and reports the outcome in a
' message box. The er string is handed to each library call, and its text is what the failure
' messages show. From the second button on, CloseDatabase runs in a Finally block, so the
' connection is closed whether the operation succeeds, returns False or throws.
Imports AccLib.DB
Public Class Form1

    ''' <summary>
    ''' Opens and then closes a connection using the overload of CloseDatabase that takes er, so a
    ''' failure while closing gets its own message, separate from a failure while opening.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If db.OpenDatabaseConnection(er) Then
            MsgBox("success", MsgBoxStyle.Information)
            If db.CloseDatabase(er) Then
                MsgBox("db closed successfully")
            Else
                MsgBox("error closing database" & vbCrLf & er)
            End If
        Else
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            ' Reads the whole vars table and shows the first two columns of its first row. If the
            ' query returns no rows or fewer than two columns, the indexing throws and the Catch
            ' shows the exception message rather than er.
            Dim dt As DataTable = db.FillDataTable("select * from vars")
            MsgBox(dt.Rows(0)(0) & vbCrLf & dt.Rows(0)(1))
            dt.Dispose()
        Catch ex As Exception
            MsgBox("fail" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The parameterless CloseDatabase is used here, so an error while closing is not
            ' reported.
            db.CloseDatabase()
        End Try
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' The account is built in memory before the connection is opened; nothing is written until
        ' InsertIntoDatabase is given the open manager.
        Dim acc As New AccountsClass
        acc.AccountHolderName = "smith"
        acc.AccountBalance = 50
        acc.AccountNotes = "a very rich man"
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            If Not acc.InsertIntoDatabase(db, er, True) Then
                MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Else
                MsgBox("success")
            End If
        Catch ex As Exception
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        Finally
            db.CloseDatabase()
        End Try
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            ' Writes hello under the name test var, which Button5 reads back, so the two buttons
            ' work as a write-then-read pair.
            If Not VarsClass.SetVariableValue(db, "test var", "hello", er, True) Then
                MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Else
                MsgBox("success")
            End If
        Catch ex As Exception
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        Finally
            db.CloseDatabase()
        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Dim var As String = ""
            ' var starts empty, and its text after the call is what the success message shows.
            If Not VarsClass.GetVariableValue(db, "test var", var, er) Then
                MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Else
                MsgBox("success" & vbCrLf & var)
            End If
        Catch ex As Exception
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        Finally
            db.CloseDatabase()
        End Try
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Dim rcp As New ReceiptClass
            rcp.SourceAccountID = -1
            rcp.DestinationAccountID = 5
            rcp.ReceiptAmount = 100
            ' The date is today's date formatted as year-month-day text, the same form Button8
            ' passes to RecalculateReceipts.
            rcp.ReceiptDate = Format(Now, "yyyy-MM-dd")
            rcp.ReceiptNumber = "22"
            ' Only a failure is reported; a successful insert shows no message.
            If Not rcp.InsertIntoDatabase(db, er, True) Then
                MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        Finally
            db.CloseDatabase()
        End Try
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Dim usr As UsersClass = UsersClass.PerformUserLogin(db, "admin", "123", er)
            ' A Nothing result is turned into an exception carrying er, so one Catch reports both
            ' a rejected login and any error thrown by the call itself.
            If usr Is Nothing Then Throw New Exception(er)
            MsgBox(usr.UserName & vbCrLf & usr.UserStatus)
        Catch ex As Exception
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        Finally
            db.CloseDatabase()
        End Try
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Dim db As New AccLib.DB.DatabaseManagerClass
        Dim er As String = ""
        If Not db.OpenDatabaseConnection(er) Then
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            ' The date is passed as text in the same yyyy-MM-dd form used when a receipt is
            ' recorded.
            ' A False result is routed through the Catch the same way, so one MsgBox reports every
            ' failure.
            If Not AccountsClass.RecalculateReceipts(db, "2000-01-01", er, True) Then Throw New Exception(er)
            MsgBox("Success")

        Catch ex As Exception
            MsgBox("fail" & vbCrLf & er, MsgBoxStyle.Critical)
        Finally
            ' Runs after the Throw as well, so a failed recalculation still leaves the connection
            ' closed.
            db.CloseDatabase()
        End Try
    End Sub
End Class
