' One client connection: reads TDS messages, answers them, runs the SQL on its own SQLite connection.

Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Data.Sqlite

' An error to send back to the client with a SQL Server error number.
Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Class Session
    Const DateFormat = "yyyy-MM-dd HH:mm:ss.fff"
    ' SQL_Latin1_General_CP1_CI_AS
    Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    ' String literals, quoted names and comments are skipped; what is left of @words are parameters.
    Shared ReadOnly ParamRx As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""|\[[^\]]*\]|--[^\r\n]*|/\*[\s\S]*?\*/|@@?[\w$]+")
    Shared lastTx As Long

    ReadOnly client As TcpClient
    ReadOnly ns As NetworkStream
    Dim db As SqliteConnection
    Dim packetSize As Integer = 4096
    Dim inTx As Boolean
    Dim txId As Long

    Sub New(c As TcpClient)
        client = c
        client.NoDelay = True
        ns = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type, status As Integer
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H2) <> 0 Then Continue Do ' the client abandoned this message
                ' The pool's reset-connection flag (0x08) ends an open transaction; 0x10 keeps it.
                If (status And &H8) <> 0 AndAlso inTx Then EndTx(False)
                Select Case type
                    Case 18 ' PRELOGIN: version 15.0.2000, encryption not supported, no MARS
                        Send(New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0,
                                         4, 0, 34, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0, 0})
                    Case 16 : Login(msg)
                    Case 1 : Send(Batch(msg))
                    Case 3 : Send(Rpc(msg))
                    Case 14 : Send(TxRequest(msg))
                    Case 6 ' attention: acknowledge
                        ' Each request runs to completion before the next message is read, so
                        ' there is never a batch to stop and the attention is only acknowledged;
                        ' SQL Server would cancel the running batch.
                        Dim w = NewBuf()
                        Done(w, &HFD, &H20, 0, 0)
                        Send(w)
                    Case Else
                        Console.Error.WriteLine("unsupported TDS packet type " & type)
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine("session: " & ex.ToString())
        Finally
            If db IsNot Nothing Then db.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---- packets ----

    ' Reads one message (one or more packets); status is the packets' status bits together.
    Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        status = 0
        Dim ms As New MemoryStream()
        Dim h(7) As Byte
        Dim first = True
        Do
            If Not ReadFull(h, 8) Then Return Nothing
            If first Then type = h(0) : first = False
            status = status Or h(1)
            Dim body(((CInt(h(2)) << 8) Or h(3)) - 9) As Byte
            If Not ReadFull(body, body.Length) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Function ReadFull(buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = ns.Read(buf, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    Sub Send(w As BinaryWriter)
        Send(CType(w.BaseStream, MemoryStream).ToArray())
    End Sub

    ' Sends a tabular result message, split into packets of the negotiated size.
    Sub Send(data As Byte())
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = 4 : p(1) = If(last, 1, 0) : p(2) = (n + 8) >> 8 : p(3) = (n + 8) And 255 : p(6) = id And 255
            Array.Copy(data, pos, p, 8, n)
            ns.Write(p, 0, p.Length)
            pos += n : id += 1
        Loop Until pos >= data.Length
    End Sub

    ' ---- tokens ----

    Shared Function NewBuf() As BinaryWriter
        Return New BinaryWriter(New MemoryStream())
    End Function

    Shared Function Bytes(w As BinaryWriter) As Byte()
        Return CType(w.BaseStream, MemoryStream).ToArray()
    End Function

    ' B_VARCHAR: a one-byte character count and UCS-2 text.
    Shared Function BVar(s As String) As Byte()
        Dim b = Encoding.Unicode.GetBytes(s)
        Dim r(b.Length) As Byte
        r(0) = s.Length
        b.CopyTo(r, 1)
        Return r
    End Function

    ' B_VARBYTE: a one-byte length and the bytes.
    Shared Function BVarBytes(b As Byte()) As Byte()
        Dim r(b.Length) As Byte
        r(0) = b.Length
        b.CopyTo(r, 1)
        Return r
    End Function

    ' A token whose body starts with its two-byte length.
    Shared Sub Token(w As BinaryWriter, tok As Byte, ParamArray parts As Byte()())
        w.Write(tok)
        w.Write(CUShort(parts.Sum(Function(p) p.Length)))
        For Each p In parts
            w.Write(p)
        Next
    End Sub

    Shared Sub EnvChange(w As BinaryWriter, type As Byte, newValue As Byte(), oldValue As Byte())
        Token(w, &HE3, {type}, newValue, oldValue)
    End Sub

    ' DONE (FD), DONEPROC (FE) or DONEINPROC (FF). Status: 1 more, 2 error, 0x10 count valid, 0x20 attention.
    Shared Sub Done(w As BinaryWriter, tok As Byte, status As Integer, curCmd As Integer, count As Long)
        w.Write(tok)
        w.Write(CUShort(status))
        w.Write(CUShort(curCmd))
        w.Write(count)
    End Sub

    Shared Sub ErrorToken(w As BinaryWriter, ex As Exception)
        Dim msg = ex.Message
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        Dim b = NewBuf()
        ' Every SQLite failure reports number 50000, state 1 and class 16, where SQL Server gives
        ' each error its own number and severity.
        b.Write(If(TypeOf ex Is SqlError, CType(ex, SqlError).Number, 50000))
        b.Write(CByte(1)) ' state
        b.Write(CByte(16)) ' class
        b.Write(CUShort(msg.Length))
        b.Write(Encoding.Unicode.GetBytes(msg))
        b.Write(BVar("SqlServer"))
        b.Write(BVar(""))
        b.Write(1)
        Token(w, &HAA, Bytes(b))
    End Sub

    ' ---- requests ----

    Sub Login(m As Byte())
        Dim size = Math.Min(Math.Max(BitConverter.ToInt32(m, 8), 512), 32767)
        Dim dbName = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), 2 * BitConverter.ToUInt16(m, 70))
        ' Every login is accepted, and every session opens the same SQLite file whatever database
        ' the login names; SQL Server checks the credentials and refuses an unknown database.
        db = OpenDb()
        Dim w = NewBuf()
        EnvChange(w, 1, BVar(dbName), BVar("master"))
        EnvChange(w, 7, BVarBytes(Collation), {0})
        Token(w, &HAD, {1, &H74, 0, 0, 4}, BVar("Microsoft SQL Server"), {15, 0, 7, &HD0})
        EnvChange(w, 4, BVar(size.ToString()), BVar("4096"))
        Done(w, &HFD, 0, 0, 0)
        Send(w)
        packetSize = size
    End Sub

    Function Batch(m As Byte()) As BinaryWriter
        Dim skip = BitConverter.ToInt32(m, 0) ' ALL_HEADERS
        Dim w = NewBuf()
        Dim err = Execute(w, Encoding.Unicode.GetString(m, skip, m.Length - skip), Nothing, &HFD)
        Done(w, &HFD, If(err, 2, 0), 0, 0)
        Return w
    End Function

    ' An RPC request; only sp_executesql (procedure id 10) is served.
    Function Rpc(m As Byte()) As BinaryWriter
        Dim w = NewBuf()
        Dim err = True
        Try
            Dim r As New TdsReader(m, BitConverter.ToInt32(m, 0))
            Dim nameLen = r.U16()
            Dim proc = If(nameLen = &HFFFF, "#" & r.U16(), r.Chars(nameLen))
            r.U16() ' option flags
            If proc <> "#10" AndAlso Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Throw New SqlError(2812, "Could not find stored procedure '" & proc & "'.")
            End If
            Dim sql As String = Nothing, decl As String = ""
            Dim prms As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Dim i = 0
            While r.Pos < m.Length AndAlso m(r.Pos) <> &H80 AndAlso m(r.Pos) <> &HFF
                Dim name = r.Chars(r.U8())
                Dim flags = r.U8()
                Dim value = r.Value()
                If i = 0 Then
                    sql = value
                ElseIf i = 1 Then
                    decl = value
                ElseIf (flags And 2) <> 0 Then
                    ' A parameter whose Value is Nothing is sent as "default", which sp_executesql refuses.
                    Throw New SqlError(8178, "The parameterized query '(" & decl & ")" & sql &
                                       "' expects the parameter '" & name & "', which was not supplied.")
                Else
                    prms(name.TrimStart("@"c)) = value
                End If
                i += 1
            End While
            err = Execute(w, sql, prms, &HFF)
        Catch ex As Exception
            ErrorToken(w, ex)
        End Try
        w.Write(CByte(&H79)) ' RETURNSTATUS
        w.Write(If(err, 1, 0))
        Done(w, &HFE, If(err, 2, 0), 0, 0)
        Return w
    End Function

    ' Transaction manager request: begin (5), commit (7), rollback (8).
    Function TxRequest(m As Byte()) As BinaryWriter
        Dim req = BitConverter.ToUInt16(m, BitConverter.ToInt32(m, 0))
        Dim w = NewBuf()
        Dim err = False
        Try
            Select Case req
                Case 5
                    If Not inTx Then
                        ' BEGIN IMMEDIATE takes SQLite's single write lock on the whole file, so
                        ' another session's writes wait up to the busy timeout and then fail. SQL
                        ' Server locks only what the transaction touches.
                        Exec("BEGIN IMMEDIATE")
                        inTx = True
                        txId = Interlocked.Increment(lastTx)
                    End If
                    EnvChange(w, 8, BVarBytes(BitConverter.GetBytes(txId)), {0})
                Case 7, 8
                    If inTx Then EndTx(req = 7)
                    EnvChange(w, If(req = 7, 9, 10), {0}, BVarBytes(BitConverter.GetBytes(txId)))
                Case Else
                    Throw New SqlError(8501, "Transaction manager request " & req & " (distributed transactions) is not supported.")
            End Select
        Catch ex As Exception
            ErrorToken(w, ex)
            err = True
        End Try
        Done(w, &HFD, If(err, 2, 0), 0, 0)
        Return w
    End Function

    Sub EndTx(commit As Boolean)
        inTx = False
        Try
            Exec(If(commit, "COMMIT", "ROLLBACK"))
        Catch When commit
            Try
                Exec("ROLLBACK")
            Catch
            End Try
            Throw
        End Try
    End Sub

    Sub Exec(sql As String)
        Using cmd = db.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' ---- statements ----

    ' Runs the SQL (one or more statements) and writes its result sets and row count, each closed by
    ' a DONE token of kind doneTok with "more" set. Returns True when it wrote an error instead.
    Function Execute(w As BinaryWriter, sql As String, prms As Dictionary(Of String, Object), doneTok As Byte) As Boolean
        Try
            Using cmd = db.CreateCommand()
                ' @@IDENTITY is the last key this session's INSERT made: SQLite keeps it per connection.
                cmd.CommandText = Regex.Replace(sql, "@@IDENTITY\b", "last_insert_rowid()", RegexOptions.IgnoreCase)
                ' SQL Server parameter names ignore case, SQLite's do not: bind every spelling the SQL uses.
                Dim bound As New HashSet(Of String)()
                For Each t As Match In ParamRx.Matches(sql)
                    Dim name = t.Value
                    If Not name.StartsWith("@") OrElse name.StartsWith("@@") OrElse Not bound.Add(name) Then Continue For
                    Dim v As Object = Nothing
                    If prms Is Nothing OrElse Not prms.TryGetValue(name.Substring(1), v) Then
                        Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
                    End If
                    cmd.Parameters.AddWithValue(name, ToSqlite(v))
                Next
                Using r = cmd.ExecuteReader()
                    Do
                        If r.FieldCount > 0 Then w.Write(ResultSet(r, doneTok))
                    Loop While r.NextResult()
                    If r.RecordsAffected >= 0 Then Done(w, doneTok, &H11, &HC3, r.RecordsAffected)
                End Using
            End Using
            Return False
        Catch ex As Exception
            ErrorToken(w, ex)
            Return True
        End Try
    End Function

    Shared Function ToSqlite(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is Boolean Then Return If(v, 1L, 0L)
        If TypeOf v Is Date Then Return CDate(v).ToString(DateFormat, CultureInfo.InvariantCulture)
        ' Decimal and Single values are bound as Double, so a decimal parameter can lose exact
        ' digits that SQL Server's decimal type keeps.
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
        Return v
    End Function

    ' Column kinds: I int, L bigint, B bit, D datetime, F float, S nvarchar(max), X varbinary(max).
    Shared Function KindOf(declared As String, rows As List(Of Object()), col As Integer) As Char
        Dim t = declared.ToLowerInvariant()
        ' Microsoft.Data.Sqlite names the value's storage class in capitals when there is no declared type.
        If declared = "INTEGER" OrElse declared = "REAL" OrElse declared = "TEXT" OrElse declared = "BLOB" Then t = ""
        If t.Contains("bigint") Then Return "L"c
        If t.Contains("int") Then Return "I"c
        If t = "bit" OrElse t.Contains("bool") Then Return "B"c
        If t.Contains("date") OrElse t.Contains("time") Then Return "D"c
        If t.Contains("char") OrElse t.Contains("text") OrElse t.Contains("clob") Then Return "S"c
        If t <> "" AndAlso {"dec", "num", "money", "float", "real", "doub"}.Any(Function(s) t.Contains(s)) Then Return "F"c
        If t.Contains("blob") OrElse t.Contains("binary") OrElse t.Contains("image") Then Return "X"c
        ' No declared type (an expression such as max(Id) or count(*)): go by the values.
        Dim k = "I"c
        For Each row In rows
            Dim v = row(col)
            If TypeOf v Is String Then Return "S"c
            If TypeOf v Is Byte() Then k = "X"c
            If TypeOf v Is Double AndAlso k <> "X"c Then k = "F"c
            If TypeOf v Is Long AndAlso k = "I"c AndAlso (v > Integer.MaxValue OrElse v < Integer.MinValue) Then k = "L"c
        Next
        Return k
    End Function

    ' COLMETADATA, the rows and a DONE with the row count, for the reader's current result set.
    Shared Function ResultSet(r As SqliteDataReader, doneTok As Byte) As Byte()
        Dim n = r.FieldCount
        Dim declared = Enumerable.Range(0, n).Select(Function(i) r.GetDataTypeName(i)).ToArray()
        Dim rows As New List(Of Object())
        While r.Read()
            Dim row(n - 1) As Object
            For i = 0 To n - 1
                If Not r.IsDBNull(i) Then row(i) = r.GetValue(i)
            Next
            rows.Add(row)
        End While
        Dim kinds = Enumerable.Range(0, n).Select(Function(i) KindOf(declared(i), rows, i)).ToArray()
        Dim w = NewBuf()
        w.Write(CByte(&H81))
        w.Write(CUShort(n))
        For i = 0 To n - 1
            w.Write(0) ' user type
            ' Every column is reported as nullable whatever its NOT NULL constraint, and every
            ' text column as nvarchar(max) with this one collation whatever its declared length;
            ' SQL Server reports each column's real type.
            w.Write(CUShort(1)) ' flags: nullable
            Select Case kinds(i)
                Case "I"c : w.Write(New Byte() {&H26, 4})
                Case "L"c : w.Write(New Byte() {&H26, 8})
                Case "B"c : w.Write(New Byte() {&H68, 1})
                ' KindOf sends any declared type containing "date" or "time", such as date or
                ' datetime2, as datetime, while SQL Server would report the column's own type.
                Case "D"c : w.Write(New Byte() {&H6F, 8})
                Case "F"c : w.Write(New Byte() {&H6D, 8})
                Case "S"c : w.Write(New Byte() {&HE7, &HFF, &HFF}) : w.Write(Collation)
                Case "X"c : w.Write(New Byte() {&HA5, &HFF, &HFF})
            End Select
            w.Write(BVar(r.GetName(i)))
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To n - 1
                WriteValue(w, kinds(i), row(i))
            Next
        Next
        Done(w, doneTok, &H11, &HC1, rows.Count)
        Return Bytes(w)
    End Function

    Shared Sub WriteValue(w As BinaryWriter, kind As Char, v As Object)
        Dim inv = CultureInfo.InvariantCulture
        If v Is Nothing Then
            If kind = "S"c OrElse kind = "X"c Then w.Write(-1L) Else w.Write(CByte(0))
            Return
        End If
        Select Case kind
            Case "I"c : w.Write(CByte(4)) : w.Write(Convert.ToInt32(v, inv))
            Case "L"c : w.Write(CByte(8)) : w.Write(Convert.ToInt64(v, inv))
            Case "F"c : w.Write(CByte(8)) : w.Write(Convert.ToDouble(v, inv))
            Case "B"c
                Dim s = TryCast(v, String)
                Dim b = If(s IsNot Nothing, s = "1" OrElse s.Equals("true", StringComparison.OrdinalIgnoreCase), Convert.ToBoolean(v))
                w.Write(CByte(1)) : w.Write(CByte(If(b, 1, 0)))
            Case "D"c
                Dim d = Convert.ToDateTime(v, inv)
                Dim days = (d.Date - New Date(1900, 1, 1)).Days
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                w.Write(CByte(8)) : w.Write(days) : w.Write(CUInt(ticks))
            Case Else ' S, X: PLP, the whole value in one chunk
                Dim b = If(kind = "S"c, Encoding.Unicode.GetBytes(Convert.ToString(v, inv)),
                           If(TryCast(v, Byte()), Encoding.UTF8.GetBytes(Convert.ToString(v, inv))))
                w.Write(CLng(b.Length))
                If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                w.Write(0)
        End Select
    End Sub
End Class

' Reads the parts of a request message.
Class TdsReader
    ReadOnly m As Byte()
    Public Pos As Integer

    Sub New(msg As Byte(), start As Integer)
        m = msg
        Pos = start
    End Sub

    Function Take(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(m, Pos, b, 0, n)
        Pos += n
        Return b
    End Function

    Function U8() As Integer
        Pos += 1
        Return m(Pos - 1)
    End Function

    Function U16() As Integer
        Pos += 2
        Return BitConverter.ToUInt16(m, Pos - 2)
    End Function

    Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(m, Pos - 4)
    End Function

    Function Chars(n As Integer) As String
        Return Encoding.Unicode.GetString(Take(2 * n))
    End Function

    ' A parameter's TYPE_INFO and value, as Nothing, Long, Boolean, Double, Decimal, Date, String or Byte().
    Function Value() As Object
        Dim t = U8()
        Select Case t
            Case &H1F : Return Nothing
            Case &H30 : Return CLng(U8()) ' tinyint
            Case &H32 : Return U8() <> 0 ' bit
            Case &H34 : Return CLng(BitConverter.ToInt16(Take(2), 0)) ' smallint
            Case &H38 : Return CLng(I32()) ' int
            Case &H7F : Return BitConverter.ToInt64(Take(8), 0) ' bigint
            Case &H3B : Return CDbl(BitConverter.ToSingle(Take(4), 0)) ' real
            Case &H3E : Return BitConverter.ToDouble(Take(8), 0) ' float
            Case &H3D : Return ToDate(Take(8)) ' datetime
            Case &H26, &H68, &H6D, &H6E, &H6F ' intn, bitn, fltn, moneyn, datetimen
                U8()
                Dim b = Take(U8())
                If b.Length = 0 Then Return Nothing
                Select Case t
                    Case &H68 : Return b(0) <> 0
                    Case &H6F : Return ToDate(b)
                    Case &H6E
                        Dim money = If(b.Length = 4, BitConverter.ToInt32(b, 0),
                                       (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4))
                        Return money / 10000D
                    Case &H6D : Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case Else
                        Select Case b.Length
                            Case 1 : Return CLng(b(0))
                            Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
                            Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
                            Case Else : Return BitConverter.ToInt64(b, 0)
                        End Select
                End Select
            Case &H6A, &H6C ' decimal, numeric: sign byte and magnitude
                U8() : U8()
                Dim scale = U8()
                Dim b = Take(U8())
                If b.Length = 0 Then Return Nothing
                Dim mag(15) As Byte
                Array.Copy(b, 1, mag, 0, b.Length - 1)
                ' A magnitude that needs more than 96 bits is refused here, while SQL Server's
                ' decimal holds up to 38 digits.
                If BitConverter.ToInt32(mag, 12) <> 0 Then Throw New SqlError(8115, "Arithmetic overflow converting a decimal parameter.")
                Return New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), b(0) = 0, scale)
            Case &H28, &H2A ' date, datetime2: time in 10^-scale seconds, then days since 0001-01-01
                Dim scale = If(t = &H2A, U8(), 0)
                Dim b = Take(U8())
                If b.Length = 0 Then Return Nothing
                Dim x(7) As Byte
                Array.Copy(b, 0, x, 0, b.Length - 3)
                Dim days = b(b.Length - 3) Or (CInt(b(b.Length - 2)) << 8) Or (CInt(b(b.Length - 1)) << 16)
                Return New Date(1, 1, 1).AddDays(days).AddTicks(BitConverter.ToInt64(x, 0) * CLng(10 ^ (7 - scale)))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' nvarchar, nchar, varchar, char, varbinary, binary
                Dim max = U16()
                If t <> &HA5 AndAlso t <> &HAD Then Take(5) ' collation
                Dim b As Byte()
                If max = &HFFFF Then
                    b = Plp()
                Else
                    Dim n = U16()
                    b = If(n = &HFFFF, Nothing, Take(n))
                End If
                Return Decode(t, b)
            Case &H63, &H23, &H22 ' ntext, text, image
                I32()
                If t <> &H22 Then Take(5)
                Dim n = I32()
                Return Decode(t, If(n = -1, Nothing, Take(n)))
            Case Else
                Throw New SqlError(8016, "Parameter of TDS type 0x" & t.ToString("X2") & " is not supported.")
        End Select
    End Function

    Shared Function Decode(t As Integer, b As Byte()) As Object
        If b Is Nothing Then Return Nothing
        Select Case t
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            ' Single-byte text is always read as Latin-1. SQL Server decodes it with its
            ' collation's code page, and a Windows code page such as 1252 maps bytes 0x80 to 0x9F
            ' to other characters.
            Case &HA7, &HAF, &H23 : Return Encoding.Latin1.GetString(b)
            Case Else : Return b
        End Select
    End Function

    ' Partially length-prefixed bytes: total length, then chunks each with its length, ending with 0.
    Function Plp() As Byte()
        Pos += 8
        If BitConverter.ToInt64(m, Pos - 8) = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = I32()
            If n = 0 Then Return ms.ToArray()
            ms.Write(Take(n), 0, n)
        Loop
    End Function

    ' datetime: days since 1900-01-01 and 1/300 seconds; smalldatetime: days and minutes.
    Shared Function ToDate(b As Byte()) As Date
        If b.Length = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
        Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
    End Function
End Class
