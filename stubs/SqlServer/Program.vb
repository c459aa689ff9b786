' STAND-IN for Microsoft SQL Server, which can't be had on this machine. It is not SQL Server.
' It listens on 127.0.0.1, speaks the part of TDS 7.4 that Mono's System.Data.SqlClient uses
' (PRELOGIN without encryption, LOGIN7, SQL batches, sp_executesql RPC calls, transaction
' manager requests) and hands every statement to PostgreSQL through Npgsql. Each TDS connection
' owns one PostgreSQL connection and its transaction. Every result comes from PostgreSQL.
' Usage: SqlServerStandIn [port] [Npgsql connection string; the database comes from the login]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Npgsql
Imports NpgsqlTypes

''' <summary>
''' Main accepts clients until the process ends and runs each TdsSession on its own background
''' thread, so sessions share only their settings. A session buffers every reply token in Output and
''' sends it as one message after each request. Login must succeed before any request has a
''' PostgreSQL connection.
''' </summary>
Module Program
    Sub Main(args As String())
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim Port = If(args.Length > 0, Integer.Parse(args(0)), 1433)
        Dim PgSettings = If(args.Length > 1, args(1), "Host=localhost;Username=postgres")
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & Port)
        Do
            Dim Session As New TdsSession(Listener.AcceptTcpClient(), PgSettings)
            Dim T As New Threading.Thread(AddressOf Session.Run) With {.IsBackground = True}
            T.Start()
        Loop
    End Sub
End Module

Public Class TdsSession
    ' Collation sent for varchar data: LCID 0x0409 (code page 1252), case-insensitive, sort id 52.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly PgSettings As String
    Private Pg As NpgsqlConnection
    Private Tx As NpgsqlTransaction
    Private TxCounter As Long = 0
    Private PacketSize As Integer = 4096
    Private Output As New MemoryStream
    Private W As New BinaryWriter(Output)

    Public Sub New(ByVal C As TcpClient, ByVal Settings As String)
        Client = C
        Client.NoDelay = True
        Net = C.GetStream()
        PgSettings = Settings
    End Sub

    Public Sub Run()
        Try
            Do
                Dim MsgType As Byte, Status As Byte
                Dim Payload = ReadMessage(MsgType, Status)
                If Payload Is Nothing Then Exit Do
                ' A reset only rolls back the open transaction here, while SQL Server also resets
                ' the rest of the session state, such as SET options and temporary tables.
                If (Status And &H8) <> 0 AndAlso Tx IsNot Nothing Then
                    ' reset-connection flag of a pooled connection: drop what the last user left open
                    Tx.Rollback()
                    Tx = Nothing
                End If
                Select Case MsgType
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login(Payload) Then Flush() : Exit Do
                    Case &H1 : Batch(Payload)
                    Case &H3 : Rpc(Payload)
                    Case &HE : TransactionRequest(Payload)
                    Case &H6 : Done(&HFD, &H20, 0)
                    Case Else
                        SendError("Unsupported TDS message type " & MsgType)
                        Done(&HFD, &H2, 0)
                End Select
                Flush()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            If Pg IsNot Nothing Then Pg.Dispose()
            Client.Close()
        End Try
    End Sub

#Region "Packets"
    Private Function ReadMessage(ByRef MsgType As Byte, ByRef Status As Byte) As Byte()
        Dim Message As New MemoryStream
        Dim Header(7) As Byte
        Dim First = True
        Do
            If Not ReadExactly(Header, 8) Then Return Nothing
            If First Then MsgType = Header(0) : Status = Header(1) : First = False
            Dim Length = Header(2) * 256 + Header(3) - 8
            Dim Data(Length - 1) As Byte
            If Not ReadExactly(Data, Length) Then Return Nothing
            Message.Write(Data, 0, Length)
            If (Header(1) And &H1) <> 0 Then Return Message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(ByVal Buffer As Byte(), ByVal Count As Integer) As Boolean
        Dim Got = 0
        While Got < Count
            Dim N = Net.Read(Buffer, Got, Count - Got)
            If N = 0 Then Return False
            Got += N
        End While
        Return True
    End Function

    ' Sends what the token writer holds as one tabular-result message, split to the packet size.
    Private Sub Flush()
        If Output.Length = 0 Then Return
        Dim Data = Output.ToArray()
        Output.SetLength(0)
        Dim Offset = 0, PacketId As Byte = 1
        Do
            Dim Chunk = Math.Min(PacketSize - 8, Data.Length - Offset)
            Dim Last = Offset + Chunk >= Data.Length
            Dim Packet(Chunk + 7) As Byte
            Dim Header As Byte() = {&H4, CByte(If(Last, 1, 0)), CByte((Chunk + 8) >> 8), CByte((Chunk + 8) And &HFF), 0, 0, PacketId, 0}
            Header.CopyTo(Packet, 0)
            Array.Copy(Data, Offset, Packet, 8, Chunk)
            Net.Write(Packet, 0, Packet.Length)
            Offset += Chunk
            PacketId = CByte((PacketId + 1) And &HFF)
            If Last Then Exit Do
        Loop
    End Sub
#End Region

#Region "Login"
    Private Sub PreLogin()
        ' options VERSION, ENCRYPTION (not supported), INSTOPT, MARS (off), then their data
        Dim Options As Byte() = {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF}
        W.Write(Options)
        W.Write(New Byte() {11, 0, 0, 0, 0, 0, 2, 0, 0})
    End Sub

    Private Function Login(ByVal P As Byte()) As Boolean
        ' The user name and password are never checked, so only opening the PostgreSQL database
        ' can make a login fail, unlike SQL Server.
        Dim Requested = BitConverter.ToInt32(P, 8)
        Dim Database = LoginString(P, 68)
        Try
            Dim Builder As New NpgsqlConnectionStringBuilder(PgSettings) With {.Database = Database}
            Pg = New NpgsqlConnection(Builder.ConnectionString)
            Pg.Open()
        Catch ex As Exception
            SendError("Cannot open database """ & Database & """ requested by the login. " & ex.Message, 4060)
            Done(&HFD, &H2, 0)
            Return False
        End Try
        EnvChange(1, UnicodeB(Database), UnicodeB("master"))
        EnvChange(7, Collation, New Byte() {})
        Dim ProgName = "SQL Server stand-in"
        Token(&HAD, Sub(T)
                        T.Write(CByte(1))
                        T.Write(New Byte() {&H74, 0, 0, 4})
                        T.Write(UnicodeB(ProgName))
                        T.Write(New Byte() {11, 0, 0, 0})
                    End Sub)
        If Requested >= 512 AndAlso Requested <= 32767 Then
            EnvChange(4, UnicodeB(Requested.ToString()), UnicodeB(PacketSize.ToString()))
        End If
        Done(&HFD, 0, 0)
        Flush()
        If Requested >= 512 AndAlso Requested <= 32767 Then PacketSize = Requested
        Return True
    End Function

    Private Shared Function LoginString(ByVal P As Byte(), ByVal At As Integer) As String
        Dim Offset = BitConverter.ToUInt16(P, At), Chars = BitConverter.ToUInt16(P, At + 2)
        Return Encoding.Unicode.GetString(P, Offset, Chars * 2)
    End Function
#End Region

#Region "Requests"
    Private Shared Function SkipAllHeaders(ByVal P As Byte()) As Integer
        Return BitConverter.ToInt32(P, 0)
    End Function

    Private Sub Batch(ByVal P As Byte())
        Dim At = SkipAllHeaders(P)
        Dim Sql = Encoding.Unicode.GetString(P, At, P.Length - At)
        Execute(Translate(Sql, New Dictionary(Of String, Integer)), New List(Of NpgsqlParameter), False)
    End Sub

    Private Sub Rpc(ByVal P As Byte())
        Dim R As New BinaryReader(New MemoryStream(P))
        R.BaseStream.Position = SkipAllHeaders(P)
        Dim NameLength = R.ReadUInt16()
        Dim ProcName = If(NameLength = &HFFFF, "#" & R.ReadUInt16(), Encoding.Unicode.GetString(R.ReadBytes(NameLength * 2)))
        R.ReadUInt16() ' option flags
        ' Any stored procedure other than sp_executesql fails here, whereas SQL Server runs it.
        If ProcName <> "#10" AndAlso Not ProcName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            SendError("Only sp_executesql is supported, not " & ProcName)
            Done(&HFE, &H2, 0)
            Return
        End If
        Dim Statement As String = Nothing
        Dim Names As New Dictionary(Of String, Integer)
        Dim Params As New List(Of NpgsqlParameter)
        Dim Index = 0
        While R.BaseStream.Position < P.Length
            Dim Name = Encoding.Unicode.GetString(R.ReadBytes(R.ReadByte() * 2))
            R.ReadByte() ' status flags
            Dim Value = ReadParameterValue(R)
            ' The second parameter, the declaration list, is skipped, so types come only from each
            ' value's TYPE_INFO rather than from the declared types SQL Server uses, and output
            ' parameters are never sent back.
            If Index = 0 Then
                Statement = CStr(Value.Value)
            ElseIf Index > 1 Then
                Names(Name.ToLowerInvariant()) = Params.Count + 1
                Params.Add(Value)
            End If
            Index += 1
        End While
        Execute(Translate(Statement, Names), Params, True)
    End Sub

    ' Reads one parameter's TYPE_INFO and value. Text goes to PostgreSQL untyped, so that it is
    ' converted to the type of the column it meets, as SQL Server converts it.
    Private Shared Function ReadParameterValue(ByVal R As BinaryReader) As NpgsqlParameter
        Dim TypeId = R.ReadByte()
        Select Case TypeId
            Case &H26 ' INTN
                R.ReadByte()
                Dim Length = R.ReadByte()
                Select Case Length
                    Case 0 : Return New NpgsqlParameter With {.Value = DBNull.Value, .NpgsqlDbType = NpgsqlDbType.Integer}
                    Case 1 : Return New NpgsqlParameter With {.Value = CShort(R.ReadByte())}
                    Case 2 : Return New NpgsqlParameter With {.Value = R.ReadInt16()}
                    Case 4 : Return New NpgsqlParameter With {.Value = R.ReadInt32()}
                    Case Else : Return New NpgsqlParameter With {.Value = R.ReadInt64()}
                End Select
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                R.ReadByte()
                R.ReadByte()
                Dim Scale = R.ReadByte()
                Dim Length = R.ReadByte()
                If Length = 0 Then Return New NpgsqlParameter With {.Value = DBNull.Value, .NpgsqlDbType = NpgsqlDbType.Numeric}
                Dim Positive = R.ReadByte() = 1
                Dim Magnitude(15) As Byte
                R.Read(Magnitude, 0, Length - 1)
                Dim Value As New Decimal(BitConverter.ToInt32(Magnitude, 0), BitConverter.ToInt32(Magnitude, 4), BitConverter.ToInt32(Magnitude, 8), Not Positive, Scale)
                Return New NpgsqlParameter With {.Value = Value}
            Case &HE7, &HA7, &HEF, &HAF ' NVARCHAR, VARCHAR, NCHAR, CHAR
                Dim MaxLength = R.ReadUInt16()
                R.ReadBytes(5) ' collation
                Dim Bytes As Byte()
                If MaxLength = &HFFFF Then
                    Bytes = ReadPlp(R)
                Else
                    Dim Length = R.ReadUInt16()
                    Bytes = If(Length = &HFFFF, Nothing, R.ReadBytes(Length))
                End If
                If Bytes Is Nothing Then Return New NpgsqlParameter With {.Value = DBNull.Value, .NpgsqlDbType = NpgsqlDbType.Unknown}
                Dim Text = If(TypeId = &HE7 OrElse TypeId = &HEF, Encoding.Unicode.GetString(Bytes), Ansi.GetString(Bytes))
                Return New NpgsqlParameter With {.Value = Text, .NpgsqlDbType = NpgsqlDbType.Unknown}
            Case Else
                ' Parameter types such as datetime, bit, float and money fail here, though SQL
                ' Server accepts them.
                Throw New NotSupportedException("Parameter type 0x" & TypeId.ToString("X2") & " is not supported")
        End Select
    End Function

    Private Shared Function ReadPlp(ByVal R As BinaryReader) As Byte()
        If R.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim Data As New MemoryStream
        Do
            Dim Chunk = R.ReadInt32()
            If Chunk = 0 Then Return Data.ToArray()
            Data.Write(R.ReadBytes(Chunk), 0, Chunk)
        Loop
    End Function

    Private Sub TransactionRequest(ByVal P As Byte())
        Dim R As New BinaryReader(New MemoryStream(P))
        R.BaseStream.Position = SkipAllHeaders(P)
        Dim RequestType = R.ReadUInt16()
        Try
            ' A begin request's isolation level is ignored and save requests are refused, unlike
            ' SQL Server.
            Select Case RequestType
                Case 5 ' begin
                    BeginTransaction()
                Case 7, 8 ' commit, rollback
                    ' The transaction name is read and ignored, so a rollback to a savepoint ends
                    ' the whole transaction instead of returning to that point.
                    R.ReadBytes(R.ReadByte() * 2)
                    Dim Flags = R.ReadByte()
                    If Tx IsNot Nothing Then
                        If RequestType = 7 Then Tx.Commit() Else Tx.Rollback()
                        Tx = Nothing
                    End If
                    EnvChange(CByte(If(RequestType = 7, 9, 10)), New Byte() {}, BitConverter.GetBytes(TxCounter))
                    If (Flags And 1) <> 0 Then BeginTransaction()
                Case Else
                    Throw New NotSupportedException("Transaction request " & RequestType & " is not supported")
            End Select
            Done(&HFD, 0, 0)
        Catch ex As Exception
            SendError(If(TypeOf ex Is PostgresException, CType(ex, PostgresException).MessageText, ex.Message))
            Done(&HFD, &H2, 0)
        End Try
    End Sub

    Private Sub BeginTransaction()
        Tx = Pg.BeginTransaction()
        TxCounter += 1
        EnvChange(8, BitConverter.GetBytes(TxCounter), New Byte() {})
    End Sub
#End Region

#Region "SQL"
    ' Changes the SQL only where the dialects differ for what the program sends: [name] quoting
    ' and @name parameters. Quoted strings are copied as they are.
    Public Shared Function Translate(ByVal Sql As String, ByVal Names As Dictionary(Of String, Integer)) As String
        Dim S As New StringBuilder
        Dim I = 0
        While I < Sql.Length
            Dim C = Sql(I)
            If C = "'"c Then
                Dim EndAt = Sql.IndexOf("'"c, I + 1)
                If EndAt < 0 Then EndAt = Sql.Length - 1
                S.Append(Sql, I, EndAt - I + 1)
                I = EndAt + 1
            ElseIf C = "["c Then
                Dim Name As New StringBuilder
                I += 1
                While I < Sql.Length
                    If Sql(I) = "]"c Then
                        If I + 1 < Sql.Length AndAlso Sql(I + 1) = "]"c Then
                            I += 1
                        Else
                            Exit While
                        End If
                    End If
                    Name.Append(Sql(I))
                    I += 1
                End While
                S.Append(""""c).Append(Name.ToString().Replace("""", """""")).Append(""""c)
                I += 1
            ElseIf C = "@"c Then
                Dim EndAt = I + 1
                While EndAt < Sql.Length AndAlso (Char.IsLetterOrDigit(Sql(EndAt)) OrElse Sql(EndAt) = "_"c)
                    EndAt += 1
                End While
                Dim Position As Integer
                If Names.TryGetValue(Sql.Substring(I, EndAt - I).ToLowerInvariant(), Position) Then
                    S.Append("$"c).Append(Position)
                Else
                    ' Local variables and names such as @@IDENTITY reach PostgreSQL unchanged
                    ' instead of being resolved as SQL Server would.
                    S.Append(Sql, I, EndAt - I)
                End If
                I = EndAt
            Else
                S.Append(C)
                I += 1
            End If
        End While
        Return S.ToString()
    End Function

    Private Sub Execute(ByVal Sql As String, ByVal Params As List(Of NpgsqlParameter), ByVal IsRpc As Boolean)
        Dim DoneToken As Byte = If(IsRpc, CByte(&HFF), CByte(&HFD))
        Dim Mark = Output.Length
        Try
            Using Cmd As New NpgsqlCommand(Sql, Pg, Tx)
                Cmd.Parameters.AddRange(Params.ToArray())
                Using Reader = Cmd.ExecuteReader()
                    Dim RowSets = 0
                    Do
                        If Reader.FieldCount > 0 Then
                            Dim Count = WriteResultSet(Reader)
                            Done(DoneToken, &H11, Count, &HC1)
                            RowSets += 1
                        End If
                    Loop While Reader.NextResult()
                    If RowSets = 0 Then Done(DoneToken, &H11, Math.Max(Reader.RecordsAffected, 0), &HC5)
                End Using
            End Using
            If IsRpc Then
                Token(&H79, Sub(T) T.Write(0), False)
                Done(&HFE, 0, 0)
            Else
                Done(&HFD, 0, 0)
            End If
        Catch ex As Exception
            ' Results of statements that ran before the failing one are dropped. After a
            ' PostgreSQL error an open transaction refuses further commands until rolled back,
            ' whereas SQL Server sends the earlier results and usually keeps the transaction
            ' usable.
            Output.SetLength(Mark)
            W.Seek(0, SeekOrigin.End)
            SendError(If(TypeOf ex Is PostgresException, CType(ex, PostgresException).MessageText, ex.Message))
            Done(If(IsRpc, CByte(&HFE), CByte(&HFD)), &H2, 0)
        End Try
    End Sub

    Private Enum Kind
        Int
        Dec
        Text
    End Enum

    ' COLMETADATA and a ROW token for each row: int, decimal and varchar columns; every other type
    ' is sent as text.
    Private Function WriteResultSet(ByVal Reader As NpgsqlDataReader) As Integer
        Dim N = Reader.FieldCount
        Dim Schema = Reader.GetColumnSchema()
        Dim Rows As New List(Of Object())
        While Reader.Read()
            Dim Values(N - 1) As Object
            Reader.GetValues(Values)
            Rows.Add(Values)
        End While
        Dim Kinds(N - 1) As Kind, Sizes(N - 1) As Byte, Scales(N - 1) As Byte, Precisions(N - 1) As Byte
        For I = 0 To N - 1
            Dim FieldType = Reader.GetFieldType(I)
            If FieldType Is GetType(Integer) OrElse FieldType Is GetType(Long) OrElse FieldType Is GetType(Short) Then
                Kinds(I) = Kind.Int
                Sizes(I) = CByte(If(FieldType Is GetType(Integer), 4, If(FieldType Is GetType(Long), 8, 2)))
            ElseIf FieldType Is GetType(Decimal) Then
                Kinds(I) = Kind.Dec
                Precisions(I) = CByte(If(Schema(I).NumericPrecision, 38))
                If Schema(I).NumericScale.HasValue AndAlso Schema(I).NumericPrecision.HasValue Then
                    Scales(I) = CByte(Schema(I).NumericScale.Value)
                Else
                    For Each Row In Rows
                        If Not IsDBNull(Row(I)) Then Scales(I) = Math.Max(Scales(I), CByte((Decimal.GetBits(CDec(Row(I)))(3) >> 16) And &HFF))
                    Next
                End If
            Else
                Kinds(I) = Kind.Text
            End If
        Next
        W.Write(CByte(&H81))
        W.Write(CUShort(N))
        For I = 0 To N - 1
            W.Write(0UI)
            W.Write(CUShort(1))
            Select Case Kinds(I)
                Case Kind.Int : W.Write(New Byte() {&H26, Sizes(I)})
                Case Kind.Dec : W.Write(New Byte() {&H6A, 17, Precisions(I), Scales(I)})
                Case Else
                    ' Text and every other type, dates and booleans included, arrive as varchar in
                    ' code page 1252, so clients get strings instead of typed values, and
                    ' characters outside that code page are replaced.
                    W.Write(CByte(&HA7))
                    W.Write(CUShort(8000))
                    W.Write(Collation)
            End Select
            W.Write(UnicodeB(Reader.GetName(I)))
        Next
        For Each Row In Rows
            W.Write(CByte(&HD1))
            For I = 0 To N - 1
                Dim Value = Row(I)
                Select Case Kinds(I)
                    Case Kind.Int
                        If IsDBNull(Value) Then
                            W.Write(CByte(0))
                        Else
                            W.Write(Sizes(I))
                            If Sizes(I) = 4 Then W.Write(CInt(Value)) Else If Sizes(I) = 8 Then W.Write(CLng(Value)) Else W.Write(CShort(Value))
                        End If
                    Case Kind.Dec
                        If IsDBNull(Value) Then
                            W.Write(CByte(0))
                        Else
                            Dim D = CDec(Value)
                            Dim Magnitude = Decimal.Truncate(Math.Abs(Decimal.Round(D, Scales(I))) * CDec(10 ^ Scales(I)))
                            Dim Bits = Decimal.GetBits(Magnitude)
                            W.Write(CByte(17))
                            W.Write(CByte(If(D < 0, 0, 1)))
                            W.Write(Bits(0)) : W.Write(Bits(1)) : W.Write(Bits(2)) : W.Write(0)
                        End If
                    Case Else
                        If IsDBNull(Value) Then
                            W.Write(CUShort(&HFFFF))
                        Else
                            Dim Bytes = Ansi.GetBytes(Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture))
                            W.Write(CUShort(Bytes.Length))
                            W.Write(Bytes)
                        End If
                End Select
            Next
        Next
        Return Rows.Count
    End Function
#End Region

#Region "Tokens"
    ' CurCmd &HC1 (SELECT) row counts are not taken as rows affected; &HC5 (UPDATE) ones are.
    Private Sub Done(ByVal TokenType As Byte, ByVal Status As UShort, ByVal Count As Long, Optional ByVal CurCmd As UShort = 0)
        W.Write(TokenType)
        W.Write(Status)
        W.Write(CurCmd)
        W.Write(Count)
    End Sub

    Private Sub SendError(ByVal Message As String, Optional ByVal Number As Integer = 50000)
        Token(&HAA, Sub(T)
                        T.Write(Number)
                        T.Write(CByte(1))
                        T.Write(CByte(16))
                        T.Write(CUShort(Message.Length))
                        T.Write(Encoding.Unicode.GetBytes(Message))
                        T.Write(UnicodeB("stand-in"))
                        T.Write(UnicodeB(""))
                        T.Write(1)
                    End Sub)
    End Sub

    Private Sub EnvChange(ByVal EnvType As Byte, ByVal NewValue As Byte(), ByVal OldValue As Byte())
        Token(&HE3, Sub(T)
                        T.Write(EnvType)
                        For Each Value In {NewValue, OldValue}
                            If EnvType = 1 OrElse EnvType = 4 Then
                                T.Write(Value) ' B_VARCHAR, already with its length
                            Else
                                T.Write(CByte(Value.Length))
                                T.Write(Value)
                            End If
                        Next
                    End Sub)
    End Sub

    ' Writes a token; with Sized, its body is preceded by a USHORT length.
    Private Sub Token(ByVal TokenType As Byte, ByVal Body As Action(Of BinaryWriter), Optional ByVal Sized As Boolean = True)
        Dim Buffer As New MemoryStream
        Body(New BinaryWriter(Buffer))
        W.Write(TokenType)
        If Sized Then W.Write(CUShort(Buffer.Length))
        W.Write(Buffer.ToArray())
    End Sub

    ' B_VARCHAR: a byte with the length in characters, then UCS-2.
    Private Shared Function UnicodeB(ByVal Text As String) As Byte()
        Dim Bytes = Encoding.Unicode.GetBytes(Text)
        Dim Result(Bytes.Length) As Byte
        Result(0) = CByte(Text.Length)
        Bytes.CopyTo(Result, 1)
        Return Result
    End Function
#End Region
End Class
