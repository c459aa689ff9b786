Imports System.Data.SqlClient
Imports System.IO
Public Class DatabaseManagerClass

    ''' <summary>
    ''' Reassigned on every OpenDatabaseConnection call, so a value set here beforehand does not
    ''' change which database is used.
    ''' </summary>
    Public ConnectionString As String = ""
    ''' <summary>
    ''' Every ExecuteSQL and FillDataTable call on this instance shares this connection and the
    ''' transaction below. After a successful open, Commit and Rollback both start a new transaction
    ''' straight away, so TransactionObj keeps pointing at an open one.
    ''' </summary>
    Public ConnectionObj As SqlConnection = Nothing
    Public TransactionObj As SqlTransaction = Nothing


    ''' <summary>
    ''' Takes the next number from the "counter" row of vars. It does this on a second connection of
    ''' its own and commits there, so the number stays used even if the caller's transaction is
    ''' later rolled back; numbers can therefore have gaps.
    ''' </summary>
    Public Function GetNextID() As Long
        Dim DB As New DatabaseManagerClass
        Dim ID As Long
        Dim Data As DataTable
        Dim ErrorMSG As String = ""
        Dim ret As Boolean = False
        ret = DB.OpenDatabaseConnection(ErrorMSG)
        If ret = False Then
            Throw New Exception(ErrorMSG)
        End If
        Try
            ' This update changes nothing, but it takes an exclusive lock on the counter row
            ' inside the new transaction. A concurrent caller blocks here until this one commits,
            ' so two callers cannot read the same value.
            DB.ExecuteSQL("update vars set varvalue=varvalue where varname =@0", "counter")
            Data = DB.FillDataTable("select * from vars where varname=@0 ", "counter")
            ' If there is no "counter" row, Rows(0) throws, and the catch below closes the second
            ' connection and rethrows.
            ID = Data.Rows(0)("varvalue")
            Data.Dispose()
            ' For example, a stored value of 41 gives ID 42, which is written back as text and
            ' returned.
            ID += 1

            DB.ExecuteSQL("update vars set varvalue=@0 where varname=@1", ID.ToString, "counter")
            ' Committing releases the row lock. The Rollback inside CloseDatabase then only
            ' discards the empty transaction that Commit opened.
            DB.Commit()
        Catch
            ' the second connection and its lock on the counter row go with the failure
            DB.CloseDatabase(ErrorMSG)
            Throw
        End Try
        ret = DB.CloseDatabase(ErrorMSG)
        If ret = False Then
            Throw New Exception(ErrorMSG)
        End If
        Return ID

    End Function


    '#############################################################
    '#
    '#
    '#
    '#                        CloseDatabase
    '#
    '#  This function simply closes the open connection to the 
    '#  database.
    '#
    '#############################################################
    Public Function CloseDatabase(ByRef ErrorMSG As String) As Boolean
        Try
            ' Rollback discards all uncommitted work, so callers must Commit first to keep their
            ' changes. It also opens a new transaction, which the next line disposes. If the
            ' connection was never opened, TransactionObj is Nothing, the call throws, and the
            ' function returns False with the message.
            Rollback()
            TransactionObj.Dispose()
            ConnectionObj.Close()
            ConnectionObj.Dispose()
            Return True
        Catch ex As Exception
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function


    '#############################################################
    '#
    '#
    '#
    '#                        OpenDatabaseConnection
    '#
    '#   This function takes an error message argument by
    '#  reference, and returns a boolean value indicating whether
    '#  or not the function was successful.
    '#   The function will open an ADO connection to the database,
    '#   and begin a transaction
    '#
    '#############################################################
    Public Function OpenDatabaseConnection(ByRef ErrorMSG As String) As Boolean
        Try
            ' The server and database are fixed here: a LocalDB instance reached with Windows
            ' authentication.
            ConnectionString = "Data Source=(localdb)\v11.0;Initial Catalog=accountingdb;Integrated Security=True"
            ConnectionObj = New SqlConnection(ConnectionString)
            ConnectionObj.Open()
            ' Because a transaction starts at once, every command on this instance runs inside it
            ' and nothing persists until Commit.
            TransactionObj = ConnectionObj.BeginTransaction()
            Return True
        Catch ex As Exception
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function
    '#############################################################
    '#
    '#
    '#
    '#                       ExecuteSQL
    '#
    '#  This procedure takes an SQL statement as arguments and 
    '#  executes it against the database. This procedure is used
    '#  for any SQL statements that do not return a result set.
    '#
    '#############################################################
    Public Sub ExecuteSQL(ByVal SQL As String, ByVal ParamArray PRM() As Object)
        Dim i As Integer
        Dim Cmd As New SqlCommand
        Cmd.Connection = ConnectionObj
        ' SqlClient requires a command on a connection with a pending local transaction to carry
        ' that transaction; otherwise execution throws.
        Cmd.Transaction = TransactionObj
        Cmd.CommandText = SQL


        ' Parameters are positional: PRM(i) is bound as @i. For example, ExecuteSQL("... @0 ...
        ' @1", ID, "counter") binds ID to @0 and "counter" to @1, so the SQL text must use those
        ' names.
        For i = 0 To PRM.Count - 1
            Cmd.Parameters.AddWithValue("@" & i.ToString, PRM(i))
        Next

        ' There is no catch here, so failures reach the caller, whose own catch block decides
        ' whether to roll back.
        Cmd.ExecuteNonQuery()

    End Sub


    '#############################################################
    '#
    '#
    '#
    '#                           Commit
    '#
    '#############################################################
    Public Sub Commit()
        TransactionObj.Commit()
        TransactionObj.Dispose()
        ' A new transaction is opened right after committing so that later commands on this
        ' instance keep running transactionally.
        TransactionObj = ConnectionObj.BeginTransaction()
    End Sub


    '#############################################################
    '#
    '#
    '#
    '#                           Rollback
    '#
    '#############################################################
    Public Sub Rollback()
        TransactionObj.Rollback()
        TransactionObj.Dispose()
        ' As with Commit, a new transaction replaces the one rolled back, so the instance stays
        ' usable for further commands.
        TransactionObj = ConnectionObj.BeginTransaction()
    End Sub


    '#############################################################
    '#
    '#
    '#
    '#                        FillDataTable
    '#
    '#############################################################
    Public Function FillDataTable(ByVal SQL As String, ByVal ParamArray PRM() As Object) As DataTable
        Dim i As Integer
        Dim Cmd As New SqlCommand
        Dim DA As SqlDataAdapter
        Dim Data As DataTable

        Cmd.Connection = ConnectionObj
        Cmd.Transaction = TransactionObj
        Cmd.CommandText = SQL


        For i = 0 To PRM.Count - 1
            Cmd.Parameters.AddWithValue("@" & i.ToString, PRM(i))
        Next

        DA = New SqlDataAdapter
        Data = New DataTable
        DA.SelectCommand = Cmd
        ' Fill runs on the already-open connection and leaves it open. A query with no matches
        ' gives an empty table rather than Nothing, and the caller owns the returned table and
        ' disposes it.
        DA.Fill(Data)
        Cmd.Dispose()
        DA.Dispose()

        Return Data

    End Function

End Class
