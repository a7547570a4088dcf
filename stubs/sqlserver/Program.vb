' Stand-in for SQL Server: it speaks TDS to the program's SqlClient on 127.0.0.1 and hands every
' statement on to PostgreSQL through Npgsql. Only what SqlClient needs here is spoken: PRELOGIN
' without encryption, LOGIN7, SQL batches, RPC calls of sp_executesql, the transaction manager's
' begin, commit and rollback, and attention.
' Usage: SqlServerStandIn [port] [PostgreSQL connection string]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Npgsql
Imports NpgsqlTypes

''' <summary>
''' Accepts loopback connections and gives each its own background thread and Session. A Session
''' reads whole TDS messages, dispatches on the packet type, and runs the statements on its own
''' PostgreSQL connection and open transaction. It writes the token stream back in packets sized to
''' the packet size agreed at login.
''' </summary>
Module Program
    Private pgConnectionString As String

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 1433)
        pgConnectionString = If(args.Length > 1, args(1), "Host=127.0.0.1;Port=5433;Username=postgres;Database=dyeing")
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New Session(client, pgConnectionString).Run())
            t.IsBackground = True
            t.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection and its PostgreSQL session.</summary>
Class Session
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly pg As NpgsqlConnection
    Private tx As NpgsqlTransaction
    Private packetSize As Integer = 4096
    Private ReadOnly descriptor As Byte() = {1, 0, 0, 0, 0, 0, 0, 0}

    Private Const TypeInt As Byte = &H26, TypeBit As Byte = &H68, TypeFloat As Byte = &H6D, TypeMoney As Byte = &H6E
    Private Const TypeDateTime As Byte = &H6F, TypeDecimal As Byte = &H6A, TypeNumeric As Byte = &H6C, TypeNVarChar As Byte = &HE7
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Sub New(c As TcpClient, cs As String)
        client = c
        stream = c.GetStream()
        pg = New NpgsqlConnection(cs)
    End Sub

    Sub Run()
        Try
            Do
                Dim status As Byte
                Dim type As Integer
                Dim payload = ReadMessage(type, status)
                If payload Is Nothing Then Exit Do
                ' The reset-connection status bit only rolls back an open transaction here; SQL
                ' Server also resets the rest of the session's state.
                If (status And &H8) <> 0 AndAlso tx IsNot Nothing Then EndTransaction(False)
                Select Case type
                    Case &H12 : Send(PreLoginReply())
                    Case &H10 : Send(Login(payload))
                    Case &H1 : Send(Batch(payload))
                    Case &H3 : Send(Rpc(payload))
                    Case &HE : Send(TransactionRequest(payload))
                    ' Attention is answered with a DONE that carries the attention flag, and
                    ' nothing is cancelled: each request has already run to its end before the
                    ' next message is read.
                    Case &H6 : Send(Done(&HFD, &H20, 0, 0))
                End Select
            Loop
        Catch ex As IOException
        Finally
            If tx IsNot Nothing Then tx.Dispose()
            pg.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---------- packets ----------

    Private Function ReadExactly(n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r = stream.Read(buf, got, n - got)
            If r = 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream
        Do
            Dim h = ReadExactly(8)
            If h Is Nothing Then Return Nothing
            type = h(0)
            status = h(1)
            Dim length = (CInt(h(2)) << 8) Or h(3)
            Dim body = ReadExactly(length - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(data As Byte())
        Dim offset As Integer = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + n >= data.Length
            Dim h As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, id, 0}
            stream.Write(h, 0, 8)
            stream.Write(data, offset, n)
            offset += n
            id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    ' ---------- login ----------

    Private Function PreLoginReply() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, then the terminator.
        Dim options As Byte()() = {New Byte() {13, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim ms As New MemoryStream
        Dim offset = options.Length * 5 + 1
        For i = 0 To options.Length - 1
            ms.Write({CByte(i), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(options(i).Length)}, 0, 5)
            offset += options(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each o In options
            ms.Write(o, 0, o.Length)
        Next
        Return ms.ToArray()
    End Function

    Private Function Login(p As Byte()) As Byte()
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(p, 8)))
        Dim w As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        Try
            ' The user name, password and database in LOGIN7 are never read, so login succeeds
            ' whenever PostgreSQL opens; SQL Server checks the credentials.
            pg.Open()
        Catch ex As Exception
            WriteError(w, "Login failed: " & ex.Message)
            w.Write(Done(&HFD, 2, 0, 0))
            Return ToBytes(w)
        End Try
        ' The database change always reports dyeing, whatever the login asked for, where SQL
        ' Server reports the database it actually switched to.
        EnvChange(w, 1, Str("dyeing"), Str("master"))
        EnvChange(w, 7, BVarByte(Collation), BVarByte({}))
        EnvChange(w, 4, Str(packetSize.ToString()), Str(packetSize.ToString()))
        Dim ack As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        ack.Write(CByte(1))
        ack.Write(New Byte() {&H74, 0, 0, 4})
        ack.Write(Str("Microsoft SQL Server"))
        ack.Write(New Byte() {13, 0, 0, 0})
        Dim a = ToBytes(ack)
        w.Write(CByte(&HAD))
        w.Write(CUShort(a.Length))
        w.Write(a)
        w.Write(Done(&HFD, 0, 0, 0))
        Return ToBytes(w)
    End Function

    ' ---------- requests ----------

    Private Shared Function SkipHeaders(p As Byte()) As Integer
        Return If(p.Length >= 4, BitConverter.ToInt32(p, 0), 0)
    End Function

    Private Function Batch(p As Byte()) As Byte()
        Dim start = SkipHeaders(p)
        Dim sql = Encoding.Unicode.GetString(p, start, p.Length - start)
        Dim w As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        Execute(w, sql, New List(Of NpgsqlParameter), False)
        Return ToBytes(w)
    End Function

    Private Function Rpc(p As Byte()) As Byte()
        Dim r As New BinaryReader(New MemoryStream(p), Encoding.Unicode)
        r.BaseStream.Position = SkipHeaders(p)
        Dim nameLen = r.ReadUInt16()
        Dim procName As String
        If nameLen = &HFFFF Then
            procName = If(r.ReadUInt16() = 10, "sp_executesql", "?")
        Else
            procName = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2))
        End If
        r.ReadUInt16() ' option flags
        Dim values As New List(Of NpgsqlParameter)
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte() ' status
            values.Add(ReadParameter(r, name))
        End While
        Dim w As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        If procName.ToLower() <> "sp_executesql" OrElse values.Count = 0 Then
            WriteError(w, "Only sp_executesql is served: " & procName)
            w.Write(Done(&HFE, 2, 0, 0))
        Else
            ' The second parameter, the declaration list, is dropped unread, so parameter types
            ' come only from the TDS type bytes; SQL Server parses that list and rejects calls
            ' that do not match it.
            Execute(w, CStr(values(0).Value), values.Skip(2).ToList(), True)
        End If
        Return ToBytes(w)
    End Function

    Private Function TransactionRequest(p As Byte()) As Byte()
        Dim kind = BitConverter.ToUInt16(p, SkipHeaders(p))
        Dim w As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        Try
            Select Case kind
                Case 5 ' begin
                    If tx Is Nothing Then tx = pg.BeginTransaction()
                    ' Every transaction gets the same fixed descriptor, where SQL Server hands out
                    ' a distinct one for each transaction.
                    EnvChange(w, 8, BVarByte(descriptor), BVarByte({}))
                Case 7, 8 ' commit, rollback
                    Dim commit = kind = 7
                    EndTransaction(commit)
                    EnvChange(w, If(commit, 9, 10), BVarByte({}), BVarByte(descriptor))
            End Select
            w.Write(Done(&HFD, 0, 0, 0))
        Catch ex As Exception
            WriteError(w, ex.Message)
            w.Write(Done(&HFD, 2, 0, 0))
        End Try
        Return ToBytes(w)
    End Function

    Private Sub EndTransaction(commit As Boolean)
        If tx Is Nothing Then Exit Sub
        Try
            If commit Then tx.Commit() Else tx.Rollback()
        Finally
            tx.Dispose()
            tx = Nothing
        End Try
    End Sub

    ' ---------- T-SQL that PostgreSQL writes otherwise ----------

    ''' <summary>
    ''' Rewrites only what differs in syntax: "exec NAME args" becomes a select of the function, a
    ''' delete without "from" gets one, LIKE becomes ILIKE, as SQL Server's default collation
    ''' matches text without regard to case, and @@IDENTITY, the last identity this session gave
    ''' out, becomes lastval().
    ''' </summary>
    Public Shared Function Rewrite(sql As String) As String
        Dim m = Regex.Match(sql, "^\s*exec(?:ute)?\s+(\w+)\s*(.*?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If m.Success Then Return "select " & m.Groups(1).Value & "(" & m.Groups(2).Value & ")"
        sql = Regex.Replace(sql, "\blike\b", "ilike", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "@@identity\b", "lastval()", RegexOptions.IgnoreCase)
        Return Regex.Replace(sql, "\bdelete\s+(?!from\b)(\w+)", "delete from $1", RegexOptions.IgnoreCase)
    End Function

    Private Sub Execute(w As BinaryWriter, sql As String, parameters As List(Of NpgsqlParameter), inProc As Boolean)
        ' Each result set and the statements' row count end in a DONE (DONEINPROC in a call) that
        ' says more follows; a last DONE (DONEPROC) ends the reply.
        Dim doneToken As Byte = If(inProc, &HFF, &HFD)
        Try
            Using cmd As New NpgsqlCommand(Rewrite(sql), pg, tx)
                cmd.Parameters.AddRange(parameters.ToArray())
                Using reader = cmd.ExecuteReader()
                    Do
                        If reader.FieldCount > 0 Then w.Write(Done(doneToken, &H11, &HC1, WriteResult(w, reader, sql)))
                    Loop While reader.NextResult()
                    reader.Close()
                    If reader.RecordsAffected >= 0 Then w.Write(Done(doneToken, &H11, 0, reader.RecordsAffected))
                End Using
            End Using
            If inProc Then
                w.Write(CByte(&H79))
                w.Write(0)
            End If
            w.Write(Done(If(inProc, &HFE, &HFD), 0, 0, 0))
        Catch ex As Exception When Not TypeOf ex Is IOException
            WriteError(w, If(TypeOf ex Is PostgresException, DirectCast(ex, PostgresException).MessageText, ex.Message))
            w.Write(Done(If(inProc, &HFE, &HFD), 2, 0, 0))
        End Try
    End Sub

    ' ---------- result sets ----------

    ''' <summary>The column's name as the statement spells it; PostgreSQL folds it to lower case.</summary>
    Private Shared Function Spelled(name As String, sql As String) As String
        Dim m = Regex.Match(sql, "(?<![\w@])" & Regex.Escape(name) & "(?!\w)", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Value, name)
    End Function

    Private Shared Function ScaleOf(typeName As String) As Integer
        Dim m = Regex.Match(typeName, "numeric\(\d+,(\d+)\)")
        Return If(m.Success, CInt(m.Groups(1).Value), 6)
    End Function

    Private Function WriteResult(w As BinaryWriter, r As NpgsqlDataReader, sql As String) As Long
        Dim n = r.FieldCount
        Dim types(n - 1) As Type
        Dim scales(n - 1) As Integer
        w.Write(CByte(&H81))
        w.Write(CUShort(n))
        For i = 0 To n - 1
            types(i) = r.GetFieldType(i)
            w.Write(0UI)
            w.Write(CUShort(9)) ' nullable, updatable
            Select Case Type.GetTypeCode(types(i))
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                    w.Write(TypeInt) : w.Write(CByte(Runtime.InteropServices.Marshal.SizeOf(types(i))))
                Case TypeCode.Boolean
                    w.Write(TypeBit) : w.Write(CByte(1))
                Case TypeCode.Single, TypeCode.Double
                    w.Write(TypeFloat) : w.Write(CByte(8))
                Case TypeCode.Decimal
                    scales(i) = ScaleOf(r.GetDataTypeName(i))
                    w.Write(TypeDecimal) : w.Write(CByte(17)) : w.Write(CByte(38)) : w.Write(CByte(scales(i)))
                Case TypeCode.DateTime
                    w.Write(TypeDateTime) : w.Write(CByte(8))
                Case Else
                    types(i) = GetType(String)
                    w.Write(TypeNVarChar) : w.Write(CUShort(8000)) : w.Write(Collation)
            End Select
            w.Write(Str(Spelled(r.GetName(i), sql)))
        Next
        Dim rows As Long = 0
        While r.Read()
            rows += 1
            w.Write(CByte(&HD1))
            For i = 0 To n - 1
                Dim v = If(r.IsDBNull(i), Nothing, r.GetValue(i))
                WriteValue(w, types(i), scales(i), v)
            Next
        End While
        Return rows
    End Function

    Private Shared Sub WriteValue(w As BinaryWriter, t As Type, scale As Integer, v As Object)
        Dim code = Type.GetTypeCode(t)
        If v Is Nothing Then
            If code = TypeCode.String Then w.Write(&HFFFFUS) Else w.Write(CByte(0))
            Return
        End If
        Select Case code
            Case TypeCode.Int16 : w.Write(CByte(2)) : w.Write(CShort(v))
            Case TypeCode.Int32 : w.Write(CByte(4)) : w.Write(CInt(v))
            Case TypeCode.Int64 : w.Write(CByte(8)) : w.Write(CLng(v))
            Case TypeCode.Boolean : w.Write(CByte(1)) : w.Write(CByte(If(CBool(v), 1, 0)))
            Case TypeCode.Single, TypeCode.Double : w.Write(CByte(8)) : w.Write(CDbl(v))
            Case TypeCode.Decimal
                Dim d = Math.Round(CDec(v), scale, MidpointRounding.AwayFromZero)
                Dim magnitude = BigInteger.Abs(New BigInteger(d * CDec(Math.Pow(10, scale))))
                Dim bytes = magnitude.ToByteArray()
                w.Write(CByte(17))
                w.Write(CByte(If(d < 0, 0, 1)))
                Dim buf(15) As Byte
                Array.Copy(bytes, buf, Math.Min(16, bytes.Length))
                w.Write(buf)
            Case TypeCode.DateTime
                Dim dt = CDate(v)
                w.Write(CByte(8))
                w.Write(CInt((dt.Date - New Date(1900, 1, 1)).TotalDays))
                w.Write(CUInt(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3)))
            Case Else
                Dim s = Encoding.Unicode.GetBytes(v.ToString())
                ' Any column that is not numeric or a date is declared nvarchar(4000), so longer
                ' text is cut to 4000 characters; SQL Server sends the whole value.
                If s.Length > 8000 Then ReDim Preserve s(7999)
                w.Write(CUShort(s.Length))
                w.Write(s)
        End Select
    End Sub

    ' ---------- parameters ----------

    Private Shared Function ReadParameter(r As BinaryReader, name As String) As NpgsqlParameter
        Dim p As New NpgsqlParameter() With {.ParameterName = name.TrimStart("@"c)}
        Dim type = r.ReadByte()
        Dim value As Object = Nothing
        Select Case type
            Case TypeInt, TypeBit, TypeFloat, TypeMoney, TypeDateTime, &H24
                r.ReadByte()
                Dim len = r.ReadByte()
                Dim b = r.ReadBytes(len)
                Select Case type
                    Case TypeInt : p.NpgsqlDbType = NpgsqlDbType.Bigint
                    Case TypeBit : p.NpgsqlDbType = NpgsqlDbType.Boolean
                    Case TypeFloat : p.NpgsqlDbType = NpgsqlDbType.Double
                    Case TypeMoney : p.NpgsqlDbType = NpgsqlDbType.Numeric
                    Case TypeDateTime : p.NpgsqlDbType = NpgsqlDbType.Timestamp
                    Case Else : p.NpgsqlDbType = NpgsqlDbType.Uuid
                End Select
                If len > 0 Then
                    Select Case type
                        Case TypeInt
                            value = If(len = 1, CLng(b(0)), If(len = 2, CLng(BitConverter.ToInt16(b, 0)), If(len = 4, CLng(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0))))
                            If len < 8 Then p.NpgsqlDbType = NpgsqlDbType.Integer : value = CInt(value)
                        Case TypeBit : value = b(0) <> 0
                        Case TypeFloat : value = If(len = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                        Case TypeMoney : value = If(len = 4, BitConverter.ToInt32(b, 0) / 10000D, (CLng(BitConverter.ToInt32(b, 0)) << 32 Or BitConverter.ToUInt32(b, 4)) / 10000D)
                        Case TypeDateTime
                            value = If(len = 4, New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)),
                                       New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3)))
                        Case Else : value = New Guid(b)
                    End Select
                End If
            Case TypeDecimal, TypeNumeric
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte()
                Dim len = r.ReadByte()
                p.NpgsqlDbType = NpgsqlDbType.Numeric
                If len > 0 Then
                    Dim sign = r.ReadByte()
                    Dim mag = r.ReadBytes(len - 1).Concat({CByte(0)}).ToArray()
                    Dim d = CDec(New BigInteger(mag)) / CDec(Math.Pow(10, scale))
                    value = If(sign = 0, -d, d)
                End If
            Case &H28 ' date
                Dim len = r.ReadByte()
                p.NpgsqlDbType = NpgsqlDbType.Date
                If len > 0 Then value = New Date(1, 1, 1).AddDays(ThreeBytes(r.ReadBytes(3)))
            Case &H2A ' datetime2
                Dim scale = r.ReadByte()
                Dim len = r.ReadByte()
                p.NpgsqlDbType = NpgsqlDbType.Timestamp
                If len > 0 Then
                    Dim tb = r.ReadBytes(len - 3).Concat({CByte(0), CByte(0), CByte(0)}).ToArray()
                    Dim ticks = BitConverter.ToInt64(tb.Take(8).ToArray(), 0) * CLng(Math.Pow(10, 7 - scale))
                    value = New Date(1, 1, 1).AddDays(ThreeBytes(r.ReadBytes(3))).AddTicks(ticks)
                End If
            Case TypeNVarChar, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim max = r.ReadUInt16()
                Dim isText = type <> &HA5 AndAlso type <> &HAD
                If isText Then r.ReadBytes(5)
                Dim data As Byte() = If(max = &HFFFF, ReadPlp(r), ReadUShortLen(r))
                p.NpgsqlDbType = If(isText, NpgsqlDbType.Text, NpgsqlDbType.Bytea)
                If data IsNot Nothing Then value = If(Not isText, data, If(type = TypeNVarChar OrElse type = &HEF, Encoding.Unicode.GetString(data), Encoding.UTF8.GetString(data)))
            Case &H63, &H23 ' ntext, text
                r.ReadInt32() : r.ReadBytes(5)
                p.NpgsqlDbType = NpgsqlDbType.Text
                Dim ptr = r.ReadByte()
                If ptr > 0 Then
                    r.ReadBytes(ptr + 8)
                    Dim data = r.ReadBytes(r.ReadInt32())
                    value = If(type = &H63, Encoding.Unicode.GetString(data), Encoding.UTF8.GetString(data))
                End If
            Case Else
                Throw New IOException("Unsupported parameter type " & type)
        End Select
        p.Value = If(value, DBNull.Value)
        Return p
    End Function

    Private Shared Function ThreeBytes(b As Byte()) As Integer
        Return b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
    End Function

    Private Shared Function ReadUShortLen(r As BinaryReader) As Byte()
        Dim len = r.ReadUInt16()
        Return If(len = &HFFFF, Nothing, r.ReadBytes(len))
    End Function

    Private Shared Function ReadPlp(r As BinaryReader) As Byte()
        Dim total = r.ReadUInt64()
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim chunk = r.ReadUInt32()
            If chunk = 0 Then Exit Do
            Dim b = r.ReadBytes(CInt(chunk))
            ms.Write(b, 0, b.Length)
        Loop
        Return ms.ToArray()
    End Function

    ' ---------- tokens ----------

    Private Shared Function ToBytes(w As BinaryWriter) As Byte()
        w.Flush()
        Return DirectCast(w.BaseStream, MemoryStream).ToArray()
    End Function

    ''' <summary>A B_VARCHAR: its length in characters, then UTF-16.</summary>
    Private Shared Function Str(s As String) As Byte()
        Return {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function

    Private Shared Function BVarByte(b As Byte()) As Byte()
        Return {CByte(b.Length)}.Concat(b).ToArray()
    End Function

    Private Shared Sub EnvChange(w As BinaryWriter, type As Byte, newValue As Byte(), oldValue As Byte())
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + newValue.Length + oldValue.Length))
        w.Write(type)
        w.Write(newValue)
        w.Write(oldValue)
    End Sub

    Private Shared Function Done(token As Byte, status As UShort, curCmd As UShort, count As Long) As Byte()
        Dim b(12) As Byte
        b(0) = token
        BitConverter.GetBytes(status).CopyTo(b, 1)
        BitConverter.GetBytes(curCmd).CopyTo(b, 3)
        BitConverter.GetBytes(count).CopyTo(b, 5)
        Return b
    End Function

    Private Shared Sub WriteError(w As BinaryWriter, message As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim body As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        ' Every error carries number 50000, state 1 and severity 16, where SQL Server reports the
        ' number and severity of the actual error.
        body.Write(50000)
        body.Write(CByte(1))
        body.Write(CByte(16))
        body.Write(CUShort(message.Length))
        body.Write(Encoding.Unicode.GetBytes(message))
        body.Write(Str("dyeing"))
        body.Write(Str(""))
        body.Write(1)
        Dim b = ToBytes(body)
        w.Write(CByte(&HAA))
        w.Write(CUShort(b.Length))
        w.Write(b)
    End Sub
End Class
