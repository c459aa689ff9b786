Imports System.IO
Public Class VarsClass

    ''' <summary>
    ''' Works whether or not the name already exists: the delete removes every row with that name,
    ''' duplicates included, and a single row is then inserted.
    ''' </summary>
    Public Shared Function SetVariableValue(ByVal DB As DatabaseManagerClass, _
                                            ByVal VariableName As String, _
                                            ByVal VariableValue As String, _
                                            ByRef ErrorMSG As String, _
                                            ByVal Commit As Boolean) As Boolean
        Try

            DB.ExecuteSQL("delete from vars where varname=@0", VariableName)
            DB.ExecuteSQL("insert into vars(varname,varvalue) values (@0,@1)", VariableName, VariableValue)

            ' Both statements share one transaction, so a failed insert rolled back in the catch
            ' leaves the old value in place.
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
    ''' Puts the value into VariableValue and returns True, or returns False and leaves
    ''' VariableValue unchanged.
    ''' </summary>
    Public Shared Function GetVariableValue(ByVal DB As DatabaseManagerClass, _
                                            ByVal VariableName As String, _
                                            ByRef VariableValue As String, _
                                            ByRef ErrorMSG As String) As Boolean
        Dim Data As DataTable

        Try

            Data = DB.FillDataTable("select * from vars where varname=@0", VariableName)
            If Data.Rows.Count = 0 Then
                Data.Dispose()
                ErrorMSG = "Variable not found"
                ' A missing name rolls back DB, discarding the caller's uncommitted work, and is
                ' not logged.
                DB.Rollback()
                Return False
            Else
                ' Appending an empty string turns a DBNull value into "", so a null column reads
                ' as an empty string instead of throwing.
                VariableValue = Data.Rows(0)("varvalue") & ""
                Data.Dispose()

            End If

            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function


End Class
