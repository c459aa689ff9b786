Imports System.IO
Imports System.Data.SqlClient

Public Class BackupRestoreClass

    ''' <summary>
    ''' Fixed table order shared by SaveDatabase and LoadDatabase. The file holds no table
    ''' directory, so a backup can only be restored when both sides walk this same list in the same
    ''' order.
    ''' </summary>
    Public Shared Function GetListOfTables() As List(Of String)
        Dim ListOfTables = New List(Of String)
        ListOfTables.Add("vars")
        ListOfTables.Add("users")
        ListOfTables.Add("accounts")
        ListOfTables.Add("accountsstatement")
        ListOfTables.Add("receipts")
        Return ListOfTables
    End Function

    ''' <summary>
    ''' Writes each listed table through SaveTable into a new file. FileMode.CreateNew makes the
    ''' call fail when the file already exists; it then returns False with the message in ErrorMSG.
    ''' </summary>
    Public Shared Function SaveDatabase(ByVal DB As DatabaseManagerClass, ByVal FileName As String, ByRef ErrorMSG As String) As Boolean
        Try
            Using FS As New IO.FileStream(FileName, IO.FileMode.CreateNew)

                Dim ListOfTables = GetListOfTables()
                For TableIndex = 0 To ListOfTables.Count - 1
                    SaveTable(DB, FS, ListOfTables(TableIndex))
                Next

            End Using

            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one length-prefixed record: four bytes of the encoded byte count, least significant
    ''' first, then the windows-1256 bytes. Example: 300 bytes gives L0 = 300 mod 256 = 44, L1 = 1,
    ''' L2 = L3 = 0. LoadString reverses this.
    ''' </summary>
    Public Shared Sub SaveString(ByVal FS As FileStream, ByVal Val As String)
        Dim TextInBytes = System.Text.Encoding.GetEncoding("windows-1256").GetBytes(Val)
        Dim L0, L1, L2, L3 As Integer
        Dim BytesLength As Long = TextInBytes.Length
        L0 = BytesLength Mod 256
        BytesLength = BytesLength \ 256
        L1 = BytesLength Mod 256
        BytesLength = BytesLength \ 256
        L2 = BytesLength Mod 256
        BytesLength = BytesLength \ 256
        L3 = BytesLength Mod 256
        BytesLength = BytesLength \ 256

        FS.WriteByte(L0)
        FS.WriteByte(L1)
        FS.WriteByte(L2)
        FS.WriteByte(L3)
        FS.Write(TextInBytes, 0, TextInBytes.Length)
    End Sub
    ''' <summary>
    ''' Writes one row as the column count, then a name/value string pair for each column. Every
    ''' value is stored as text, so column types are not kept, and LoadRow sends them all back as
    ''' string parameters.
    ''' </summary>
    Public Shared Sub SaveRow(ByVal FS As FileStream, ByVal DT As DataTable, ByVal Index As Integer)
        SaveString(FS, DT.Columns.Count)
        For ColumnIndex = 0 To DT.Columns.Count - 1
            SaveString(FS, DT.Columns(ColumnIndex).ColumnName)
            Dim ColumnData As String = ""
            If DT.Columns(ColumnIndex).DataType Is GetType(Integer) Then
                ColumnData = DT.Rows(Index)(ColumnIndex).ToString
            ElseIf DT.Columns(ColumnIndex).DataType Is GetType(Decimal) Then
                ColumnData = DT.Rows(Index)(ColumnIndex).ToString
            Else
                ColumnData = DT.Rows(Index)(ColumnIndex) + ""
            End If
            SaveString(FS, ColumnData)
        Next

    End Sub

    ''' <summary>
    ''' Writes one table block: the table name, the row count as text, then the rows. The stored
    ''' name lets LoadTable check that it reads the blocks in the expected order.
    ''' </summary>
    Public Shared Sub SaveTable(ByVal DB As DatabaseManagerClass, ByVal FS As FileStream, ByVal TableName As String)
        SaveString(FS, TableName)
        Using DT = DB.FillDataTable("select * from " + TableName)
            SaveString(FS, DT.Rows.Count.ToString)
            For RowIndex = 0 To DT.Rows.Count - 1
                SaveRow(FS, DT, RowIndex)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the little-endian length and loops because Read may return fewer bytes than asked.
    ''' A zero read means the file ended mid-record and raises EndOfStreamException. A stored length
    ''' of 0 gives an empty array, skips the loop and yields an empty string.
    ''' </summary>
    Public Shared Function LoadString(ByVal FS As FileStream) As String
        Dim L0 As Long = FS.ReadByte()
        Dim L1 As Long = FS.ReadByte()
        Dim L2 As Long = FS.ReadByte()
        Dim L3 As Long = FS.ReadByte()
        Dim BytesLength = L0 + L1 * 256 + L2 * 256 * 256 + L3 * 256 * 256 * 256
        Dim TextInBytes(BytesLength - 1) As Byte
        Dim BytesRead As Integer = 0

        While BytesRead <> BytesLength
            Dim ReadCount = FS.Read(TextInBytes, BytesRead, BytesLength - BytesRead)
            If ReadCount = 0 Then Throw New EndOfStreamException()
            BytesRead += ReadCount
        End While
        Return System.Text.Encoding.GetEncoding("windows-1256").GetString(TextInBytes)


    End Function
    Public Shared Sub LoadRow(ByVal FS As FileStream, ByVal DB As DatabaseManagerClass, ByVal TableName As String)
        Dim ColumnsCount As Integer = Integer.Parse(LoadString(FS))
        Dim SQL As String, VALUES As String, Prms As Object()
        SQL = "insert into " + TableName + " ("
        VALUES = "("
        ReDim Prms(ColumnsCount - 1)
        For ColumnIndex = 0 To ColumnsCount - 1
            Dim ColumnName = LoadString(FS)
            Dim ColumnValue = LoadString(FS)
            SQL = SQL + "[" + ColumnName.Replace("]", "]]") + "]"
            VALUES = VALUES + "@" + ColumnIndex.ToString
            ' Separators go only between items, so the last column gets no trailing comma in
            ' either list.
            If ColumnIndex < ColumnsCount - 1 Then
                SQL = SQL + ","
                VALUES = VALUES + ","
            End If
            Prms(ColumnIndex) = ColumnValue
        Next
        SQL = SQL + ") values " + VALUES + ")"

        DB.ExecuteSQL(SQL, Prms)

    End Sub

    ''' <summary>
    ''' Checks that the block belongs to the expected table, then clears that table and reinserts
    ''' every stored row. All of this runs inside DB's current transaction, so nothing is kept until
    ''' LoadDatabase commits.
    ''' </summary>
    Public Shared Sub LoadTable(ByVal FS As FileStream, ByVal DB As DatabaseManagerClass, ByVal TableName As String)
        Dim SavedTableName = LoadString(FS)
        If SavedTableName <> TableName Then
            Throw New Exception("Wrong table name.")
        End If
        Dim RowsCount As Integer = Integer.Parse(LoadString(FS))
        DB.ExecuteSQL("delete from " + TableName)
        For RowIndex = 0 To RowsCount - 1
            LoadRow(FS, DB, TableName)
        Next
    End Sub
    ''' <summary>
    ''' Restores tables in GetListOfTables order. The single commit at the end makes the restore
    ''' all-or-nothing: any failure, including a wrong table name or a truncated file, rolls back
    ''' every delete and insert.
    ''' </summary>
    Public Shared Function LoadDatabase(ByVal DB As DatabaseManagerClass, ByVal FileName As String, ByRef ErrorMSG As String) As Boolean
        Try
            Using FS As New IO.FileStream(FileName, IO.FileMode.Open)

                Dim ListOfTables = BackupRestoreClass.GetListOfTables
                For TableIndex = 0 To ListOfTables.Count - 1
                    LoadTable(FS, DB, ListOfTables(TableIndex))
                Next

            End Using
            DB.Commit()
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            Return False
        End Try

    End Function

End Class
