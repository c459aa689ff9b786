''' <summary>
''' Holds one user record and reads or writes the users table through a DatabaseManagerClass
''' transaction. PerformUserLogin loads the row by name with LoadFromDatabase, compares the stored
''' password and requires the status text "enabled", returning the filled object only when both
''' match. InsertIntoDatabase takes its ID from GetNextID, and the insert and update commit only
''' when Commit is True. Every failure rolls back the shared transaction and puts the reason in
''' ErrorMSG.
''' </summary>
Public Class UsersClass
    ''' <summary>
    ''' -1 means no user has been loaded or saved yet. LoadFromDatabase and InsertIntoDatabase
    ''' overwrite it.
    ''' </summary>
    Public UserID As Long = -1
    Public UserName As String = ""
    Public UserPassword As String = ""
    Public UserStatus As String = ""


    ''' <summary>
    ''' Matches by UserID, so the object must have been loaded or inserted first. All three other
    ''' columns are rewritten from the fields even if unchanged. An ID that matches no row updates
    ''' nothing and still returns True.
    ''' </summary>
    Public Function UpdateUser(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            DB.ExecuteSQL("update users set username=@0 ,userstatus=@1 ,userpassword=@2 where userid=@3", UserName, UserStatus, UserPassword, UserID)
            If Commit Then
                DB.Commit()
            End If
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing on failure, so callers must check the result before using the table.
    ''' </summary>
    Public Shared Function GetDataTableOfUsers(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String) As DataTable
        Try
            Return DB.FillDataTable("select userid,username,userstatus from users")
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return Nothing
        End Try
    End Function
    Public Function InsertIntoDatabase(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            UserID = DB.GetNextID
            DB.ExecuteSQL("insert into users(userid,username,userpassword,userstatus) values (@0,@1,@2,@3)", UserID, UserName, UserPassword, UserStatus)
            If Commit Then
                DB.Commit()
            End If
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' When several rows share the name, the first one returned is used. A name that matches no row
    ''' rolls back and returns False with "Invalid username", without writing to the log.
    ''' </summary>
    Public Function LoadFromDatabase(ByVal DB As DatabaseManagerClass, ByVal vUserName As String, ByRef ErrorMSG As String) As Boolean
        Try
            Dim DT = DB.FillDataTable("select * from users where username=@0", vUserName)
            If DT.Rows.Count = 0 Then
                DT.Dispose()
                DB.Rollback()
                ErrorMSG = "Invalid username"
                Return False
            End If
            UserID = DT.Rows(0)("userid")
            UserName = DT.Rows(0)("username")
            UserPassword = DT.Rows(0)("userpassword")
            UserStatus = DT.Rows(0)("userstatus")

            DT.Dispose()
            Return True

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks run in a fixed order: name, then password, then status. Each failure rolls back, sets
    ''' its own message and returns Nothing, so the caller learns which check failed from ErrorMSG.
    ''' </summary>
    Public Shared Function PerformUserLogin(ByVal DB As DatabaseManagerClass, ByVal vUserName As String, ByVal vPassword As String, ByRef ErrorMSG As String) As UsersClass

        Try
            Dim UC = New UsersClass()
            If Not UC.LoadFromDatabase(DB, vUserName, ErrorMSG) Then
                Return Nothing
            End If

            If UC.UserPassword <> vPassword Then
                DB.Rollback()
                ErrorMSG = "Invalid password."
                Return Nothing
            End If

            If UC.UserStatus <> "enabled" Then
                DB.Rollback()
                ErrorMSG = "User disabled."
                Return Nothing
            End If

            Return UC
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return Nothing

        End Try
    End Function

End Class
