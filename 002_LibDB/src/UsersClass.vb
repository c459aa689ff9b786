Imports System.IO
Public Class UsersClass

    ''' <summary>
    ''' -1 until InsertIntoDatabase or LoadFromDatabase sets a real ID.
    ''' </summary>
    Public UserID As Long = -1
    Public UserName As String = ""
    Public UserPassword As String = ""
    Public UserStatus As String = ""

    ''' <summary>
    ''' Gives the user a new ID from GetNextID and inserts the four fields exactly as they are held.
    ''' The ID stays used even if the insert then fails and is rolled back.
    ''' </summary>
    Public Function InsertIntoDatabase(ByVal DB As DatabaseManagerClass, _
                                   ByRef ErrorMSG As String, _
                                   ByVal Commit As Boolean) As Boolean
        Try

            UserID = DB.GetNextID

            DB.ExecuteSQL("insert into users(userid,username,userpassword,userstatus) " & _
                          "values (@0,@1,@2,@3)", _
                          UserID, UserName, UserPassword, UserStatus)

            If Commit = True Then
                DB.Commit()
            End If

            Return True

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Looks the user up by name and copies the first row found into this instance. With no order
    ''' by, it is not defined which row comes first when names repeat.
    ''' </summary>
    Public Function LoadFromDatabase(ByVal DB As DatabaseManagerClass, _
                                     ByVal vUserName As String, _
                                     ByRef ErrorMSG As String) As Boolean

        Dim Data As DataTable
        Dim Row As DataRow

        Try

            Data = DB.FillDataTable("select * from users where username=@0", vUserName)

            If Data.Rows.Count = 0 Then
                Data.Dispose()
                ' An unknown name rolls back DB, discarding the caller's uncommitted work, and
                ' returns False without logging.
                DB.Rollback()
                ErrorMSG = "Invalid username"
                Return False
            End If

            Row = Data.Rows(0)

            UserID = Row("userid")
            UserName = Row("username")
            UserPassword = Row("userpassword")
            UserStatus = Row("userstatus")

            Data.Dispose()
            Return True

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the loaded user when the name exists and the stored password equals vPassword.
    ''' Otherwise it returns Nothing, with ErrorMSG telling an unknown name apart from a wrong
    ''' password.
    ''' </summary>
    Public Shared Function PerformUserLogin(ByVal DB As DatabaseManagerClass, _
                                     ByVal vUserName As String, _
                                     ByVal vPassword As String, _
                                     ByRef ErrorMSG As String) As UsersClass

        Dim UserObj As UsersClass
        Dim ret As Boolean



        Try

            UserObj = New UsersClass
            ret = UserObj.LoadFromDatabase(DB, vUserName, ErrorMSG)
            If ret = False Then
                ' LoadFromDatabase has already set ErrorMSG and rolled back, so nothing more is
                ' needed here.
                Return Nothing
            End If


            If UserObj.UserPassword <> vPassword Then
                ' A wrong password also rolls back DB, the same as an unknown name does.
                DB.Rollback()
                ErrorMSG = "Invalid password."
                Return Nothing
            End If



            Return UserObj

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return Nothing
        End Try

    End Function


End Class
