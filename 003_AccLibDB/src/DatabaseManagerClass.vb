Imports System.Data.SqlClient
''' <summary>
''' Wraps one SqlConnection and one transaction. After OpenDatabaseConnection every command runs in
''' TransactionObj, and each successful Commit or Rollback at once begins a new transaction, so work
''' is only kept through an explicit Commit.
''' </summary>
Public Class DatabaseManagerClass

    Public ConnectionString As String = ""
    Public ConnectionObj As SqlConnection = Nothing
    Public TransactionObj As SqlTransaction = Nothing

    ''' <summary>
    ''' Hands out IDs from the vars row named counter, using a second connection that commits on its
    ''' own, so the ID stays reserved even if the caller's transaction later rolls back. The no-op
    ''' update first takes a write lock on that row, so concurrent callers wait instead of reading
    ''' the same value. Example: a stored 41 returns 42 and stores 42.
    ''' </summary>
    Public Function GetNextID() As Long
        Dim DB As New DatabaseManagerClass
        Dim ErrorMSG As String = ""
        If Not DB.OpenDatabaseConnection(ErrorMSG) Then
            Throw New Exception(ErrorMSG)
        End If

        Dim NewID As Long
        Try
            DB.ExecuteSQL("update vars set varvalue=varvalue where varname =@0", "counter")
            Dim DT = DB.FillDataTable("select * from vars where varname=@0 ", "counter")

            NewID = DT.Rows(0)("varvalue")
            DT.Dispose()
            NewID += 1

            DB.ExecuteSQL("update vars set varvalue=@0 where varname=@1", NewID.ToString, "counter")

            DB.Commit()
        Catch
            ' the second connection and its lock on the counter row go with the failure
            DB.CloseDatabase()
            Throw
        End Try
        If Not DB.CloseDatabase(ErrorMSG) Then
            Throw New Exception(ErrorMSG)
        End If
        Return NewID
    End Function

    ''' <summary>
    ''' Rolls back pending work before closing, so anything not committed is discarded.
    ''' </summary>
    Public Function CloseDatabase(Optional ByRef ErrorMSG As String = "") As Boolean
        Try
            Rollback()
            TransactionObj.Dispose()
            ConnectionObj.Close()
            ConnectionObj.Dispose()

            Return True
        Catch ex As Exception
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the accountingdb connection string from the application configuration, opens the
    ''' connection and starts the first transaction.
    ''' </summary>
    Public Function OpenDatabaseConnection(ByRef ErrorMSG As String) As Boolean
        Try
            ConnectionString = Configuration.ConfigurationManager.ConnectionStrings("accountingdb").ConnectionString
            ConnectionObj = New SqlConnection(ConnectionString)
            ConnectionObj.Open()


            TransactionObj = ConnectionObj.BeginTransaction
            Return True
        Catch ex As Exception
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function


    Public Sub ExecuteSQL(ByVal SQL As String, ByVal ParamArray PRM() As Object)


        Dim CMD = New SqlCommand
        CMD.Connection = ConnectionObj
        CMD.Transaction = TransactionObj
        CMD.CommandText = SQL

        For ParameterIndex = 0 To PRM.Count - 1
            CMD.Parameters.AddWithValue("@" + ParameterIndex.ToString, PRM(ParameterIndex))
        Next

        CMD.ExecuteNonQuery()
    End Sub

    Public Sub Commit()
        TransactionObj.Commit()
        TransactionObj.Dispose()
        TransactionObj = ConnectionObj.BeginTransaction
    End Sub

    Public Sub Rollback()
        TransactionObj.Rollback()
        TransactionObj.Dispose()
        TransactionObj = ConnectionObj.BeginTransaction
    End Sub


    ''' <summary>
    ''' Uses the same positional parameters as ExecuteSQL, and the query runs inside the current
    ''' transaction. The caller owns the returned table and disposes it.
    ''' </summary>
    Public Function FillDataTable(ByVal SQL As String, ByVal ParamArray PRM() As Object) As DataTable

        Dim CMD = New SqlCommand
        CMD.Connection = ConnectionObj
        CMD.Transaction = TransactionObj
        CMD.CommandText = SQL

        For ParameterIndex = 0 To PRM.Count - 1
            CMD.Parameters.AddWithValue("@" + ParameterIndex.ToString, PRM(ParameterIndex))
        Next

        Dim DA = New SqlDataAdapter()
        Dim DT = New DataTable
        DA.SelectCommand = CMD
        DA.Fill(DT)
        CMD.Dispose()
        DA.Dispose()
        Return DT
    End Function
End Class
