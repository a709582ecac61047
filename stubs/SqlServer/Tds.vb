' Stand-in for SQL Server for this project's development and tests (not shipped with the program).
' The TDS 7.4 side of one client connection: PRELOGIN (no encryption), LOGIN7, SQL batches, RPC
' sp_executesql with typed parameters, attention; answers with COLMETADATA/ROW/DONE/ERROR tokens.
Imports System.Net.Sockets

''' <summary>
''' Serves one client socket: Run reads whole TDS messages with ReadMessage, which joins packets
''' until one has the end-of-message status bit, then dispatches on the packet type. Login creates
''' the Session that every later batch and RPC runs against. Batch and Rpc pass SQL text, and for
''' RPC the decoded parameters, to Session.Execute. Respond turns each statement result into
''' COLMETADATA/ROW/DONE or ERROR tokens through TokenWriter. Send splits every reply into packets
''' of the negotiated PacketSize, numbered from the shared PacketId counter, which wraps at 256.
''' ByteReader decodes the TYPE_INFO and value of each RPC parameter.
''' </summary>
Public Class TdsConnection
    ReadOnly Client As TcpClient
    ReadOnly Ns As NetworkStream
    ReadOnly DbPath As String
    Dim PacketSize As Integer = 4096
    Dim Sess As Session
    Dim PacketId As Byte = 1
    Shared ReadOnly Cp1254 As Encoding
    ' Turkish_CI_AS: LCID 0x041F, ignore case/kana/width, sort id 0 (code page 1254)
    Shared ReadOnly Collation As Byte() = {&H1F, &H4, &HD0, &H0, &H0}

    Shared Sub New()
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Cp1254 = Encoding.GetEncoding(1254)
    End Sub

    Public Sub New(c As TcpClient, dbPath As String)
        Client = c : Ns = c.GetStream() : Me.DbPath = dbPath
        Client.NoDelay = True
    End Sub

    Public Sub Run()
        Try
            While True
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit While
                If (status And &H18) <> 0 AndAlso Sess IsNot Nothing Then Sess.Reset()  ' sp_reset_connection
                Select Case type
                    Case &H12 : SendPrelogin()
                    Case &H10 : Login(msg)
                    Case 1 : Batch(msg)
                    Case 3 : Rpc(msg)
                    Case 6 : Send(DoneToken(&HFD, &H20, 0, 0))  ' attention acknowledged
                    ' SQL Server handles these requests by beginning, committing or rolling back a
                    ' transaction and answers with an ENVCHANGE carrying the transaction
                    ' descriptor; here no transaction is started and only a bare DONE goes back.
                    Case 14 : Send(DoneToken(&HFD, 0, 0, 0))    ' transaction manager request: nothing to do
                    Case Else : Exit While
                End Select
            End While
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("connection ended: " & ex.ToString())
        Finally
            If Sess IsNot Nothing Then Sess.Dispose()
            Client.Close()
        End Try
    End Sub

    ' ---------------- packets ----------------
    Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream
        Dim first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            Dim len = h(2) * 256 + h(3)
            If first Then type = h(0) : status = h(1) : first = False
            Dim body = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim k = Ns.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    Sub Send(payload As Byte(), Optional type As Byte = 4)
        Dim max = PacketSize - 8
        Dim off = 0
        Using ms As New MemoryStream
            Do
                Dim n = Math.Min(max, payload.Length - off)
                Dim last = off + n >= payload.Length
                ms.WriteByte(type) : ms.WriteByte(If(last, CByte(1), CByte(0)))
                ms.WriteByte(CByte((n + 8) >> 8)) : ms.WriteByte(CByte((n + 8) And 255))
                ms.WriteByte(0) : ms.WriteByte(0) : ms.WriteByte(PacketId) : ms.WriteByte(0)
                PacketId = CByte((PacketId + 1) Mod 256)
                ms.Write(payload, off, n)
                off += n
                If last Then Exit Do
            Loop
            Ns.Write(ms.GetBuffer(), 0, CInt(ms.Length))
        End Using
    End Sub

    ' ---------------- login ----------------
    Sub SendPrelogin()
        ' VERSION, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT, THREADID, MARS, terminator
        Dim opts = {New Byte() {0, 15, 0, &H7, &HD0, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {3, 0, 0, 0, 0}, New Byte() {4, 0}}
        Dim headerLen = opts.Length * 5 + 1
        Using ms As New MemoryStream
            Dim off = headerLen
            For Each o In opts
                ms.WriteByte(o(0)) : ms.WriteByte(CByte(off >> 8)) : ms.WriteByte(CByte(off And 255))
                ms.WriteByte(0) : ms.WriteByte(CByte(o.Length - 1))
                off += o.Length - 1
            Next
            ms.WriteByte(&HFF)
            For Each o In opts : ms.Write(o, 1, o.Length - 1) : Next
            Send(ms.ToArray())
        End Using
    End Sub

    Sub Login(m As Byte())
        Dim requested = CInt(BitConverter.ToUInt32(m, 8))
        Dim dbOff = BitConverter.ToUInt16(m, 68), dbLen = BitConverter.ToUInt16(m, 70)
        Dim db = If(dbLen > 0, Encoding.Unicode.GetString(m, dbOff, dbLen * 2), "master")
        Dim wantsExt = (m(27) And &H10) <> 0
        Dim w As New TokenWriter
        Try
            ' The user name and password in LOGIN7 are never checked, and the requested database
            ' name is only echoed in messages, since the session always opens DbPath; SQL Server
            ' authenticates the login, failing with error 18456, and switches to the named
            ' database.
            Sess = New Session(DbPath)
        Catch ex As Exception
            w.ErrorToken(4060, "Cannot open database """ & db & """: " & ex.Message, 1)
            w.Done(&HFD, 2, 0, 0)
            Send(w.ToArray())
            Return
        End Try
        If requested >= 512 AndAlso requested <= 32767 Then PacketSize = requested
        w.EnvChange(1, db, "master")
        w.EnvChange(2, "us_english", "")
        w.U8(&HE3) : w.U16(8) : w.U8(7) : w.U8(5) : w.Bytes(Collation) : w.U8(0)   ' SQL collation
        w.EnvChange(4, PacketSize.ToString(), "4096")
        ' LOGINACK: interface SQL, TDS 7.4, program name, version 15.0.2000
        Dim prog = "Microsoft SQL Server"
        w.U8(&HAD) : w.U16(1 + 4 + 1 + prog.Length * 2 + 4)
        w.U8(1) : w.Bytes({&H74, 0, 0, 4}) : w.BVarChar(prog) : w.Bytes({15, 0, &H7, &HD0})
        If wantsExt Then w.U8(&HAE) : w.U8(&HFF)   ' FEATUREEXTACK with no feature
        w.Done(&HFD, 0, 0, 0)
        Send(w.ToArray())
    End Sub

    ' ---------------- requests ----------------
    Shared Function SkipAllHeaders(m As Byte()) As Integer
        If m.Length >= 4 Then
            Dim total = BitConverter.ToUInt32(m, 0)
            If total >= 4 AndAlso total <= m.Length AndAlso m.Length >= 22 AndAlso BitConverter.ToUInt32(m, 4) + 4 <= total Then Return CInt(total)
        End If
        Return 0
    End Function

    Sub Batch(m As Byte())
        Dim off = SkipAllHeaders(m)
        Dim sql = Encoding.Unicode.GetString(m, off, m.Length - off)
        Respond(Sess.Execute(sql, Nothing), False)
    End Sub

    Sub Rpc(m As Byte())
        Dim r As New ByteReader(m, SkipAllHeaders(m))
        Dim w As New TokenWriter
        Dim nameLen = r.U16()
        Dim proc As String
        If nameLen = &HFFFF Then
            Dim id = r.U16()
            proc = If(id = 10, "sp_executesql", "proc#" & id)
        Else
            proc = r.UStr(nameLen)
        End If
        r.U16() ' option flags
        Dim ps As New List(Of SqlParam)
        Try
            While r.Pos < m.Length AndAlso m(r.Pos) <> &H80 AndAlso m(r.Pos) <> &HFF AndAlso m(r.Pos) <> &HFE
                Dim name = r.UStr(r.U8())
                r.U8() ' status flags
                Dim v = r.TypedValue()
                ' nvarchar text that reads as a date (dd.MM.yyyy) is compared and stored as a date
                If TypeOf v Is String AndAlso (r.LastType = &HE7 OrElse r.LastType = &HEF) Then v = Sess.DateText(CStr(v), False)
                ps.Add(New SqlParam With {.Name = name, .Value = v})
            End While
        Catch ex As Exception
            w.ErrorToken(8016, "The incoming RPC request has an incorrectly formatted parameter: " & ex.Message, 0)
            w.Done(&HFE, 2, 0, 0)
            Send(w.ToArray())
            Return
        End Try
        ' Only sp_executesql is run, and any other procedure name or id gets error 2812, whereas
        ' SQL Server executes any stored procedure that exists.
        If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse ps.Count = 0 Then
            w.ErrorToken(2812, "Could not find stored procedure '" & proc & "' (SQL Server stand-in).", 0)
            w.Done(&HFE, 2, 0, 0)
            Send(w.ToArray())
            Return
        End If
        Dim sql = SqlFuncs.Txt(ps(0).Value)
        ' The second sp_executesql parameter, the declaration of the parameters' types, is dropped
        ' unread here; SQL Server parses that list and converts each passed value to its declared
        ' type.
        Dim args = ps.Skip(2).ToList()
        Respond(Sess.Execute(sql, args), True)
    End Sub

    Sub Respond(results As List(Of StatementResult), rpc As Boolean)
        Dim w As New TokenWriter
        Dim doneTok As Byte = If(rpc, CByte(&HFF), CByte(&HFD))
        Dim failed = False
        For Each r In results
            Dim part As Byte() = Nothing
            If r.Error Is Nothing AndAlso r.Columns IsNot Nothing Then
                Try
                    Dim rw As New TokenWriter
                    rw.ColMetadata(r.Columns)
                    For Each row In r.Rows : rw.Row(r.Columns, row) : Next
                    part = rw.ToArray()
                Catch ex As Exception
                    r.Error = ex   ' a value that cannot be sent as its column's type
                End Try
            End If
            If r.Error IsNot Nothing Then
                Dim num = 50000
                If TypeOf r.Error Is TSqlException Then num = CType(r.Error, TSqlException).Number
                Dim msg = r.Error.Message
                If TypeOf r.Error Is SqliteException Then
                    If msg.Contains("UNIQUE constraint") Then num = 2627
                    msg = Regex.Replace(msg, "^SQLite Error \d+: '(.*)'\.?$", "$1", RegexOptions.Singleline)
                End If
                w.ErrorToken(num, msg, 1)
                If Not rpc Then w.Done(&HFD, 2, 0, 0)
                failed = True
                Exit For
            End If
            Dim cur As UShort = 0
            Select Case r.Kind
                Case "SELECT" : cur = &HC1
                Case "INSERT" : cur = &HC3
                Case "UPDATE" : cur = &HC5
                Case "DELETE" : cur = &HC4
            End Select
            If part IsNot Nothing Then w.Bytes(part)
            Dim counted = r.Kind = "SELECT" OrElse r.Kind = "INSERT" OrElse r.Kind = "UPDATE" OrElse r.Kind = "DELETE"
            w.Done(doneTok, If(counted, &H10, 0) Or 1, cur, r.Count)
        Next
        If rpc Then
            w.U8(&H79) : w.I32(If(failed, -6, 0))
            w.Done(&HFE, If(failed, 2, 0), &HE0, 0)
        ElseIf Not failed Then
            w.Finish()
        End If
        Send(w.ToArray())
    End Sub

    Shared Function DoneToken(tok As Byte, status As Integer, cur As Integer, count As Long) As Byte()
        Dim w As New TokenWriter
        w.Done(tok, status, cur, count)
        Return w.ToArray()
    End Function
End Class

''' <summary>Reads the client's RPC parameters.</summary>
Public Class ByteReader
    ReadOnly B As Byte()
    Public Pos As Integer
    Public Sub New(b As Byte(), pos As Integer)
        Me.B = b : Me.Pos = pos
    End Sub
    Public Function U8() As Byte
        Pos += 1 : Return B(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(B, Pos - 2)
    End Function
    Public Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(B, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function UStr(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(B, Pos, chars * 2)
        Pos += chars * 2
        Return s
    End Function
    Function UIntN(n As Integer) As ULong
        Dim v As ULong = 0
        For i = n - 1 To 0 Step -1 : v = (v << 8) Or B(Pos + i) : Next
        Pos += n
        Return v
    End Function

    Function Plp() As Byte()
        Dim total = UIntN(8)
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = CInt(UIntN(4))
            If n = 0 Then Exit Do
            ms.Write(B, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    ''' <summary>TYPE_INFO followed by the value; dates come back in the stored text form.</summary>
    Public LastType As Byte
    Public Function TypedValue() As Object
        Dim t = U8()
        LastType = t
        Select Case t
            Case &H1F : Return DBNull.Value
            Case &H30, &H32 : Return CLng(U8())
            Case &H34 : Return CLng(BitConverter.ToInt16(Take(2), 0))
            Case &H38 : Return CLng(BitConverter.ToInt32(Take(4), 0))
            Case &H7F : Return BitConverter.ToInt64(Take(8), 0)
            Case &H3B : Return CDbl(BitConverter.ToSingle(Take(4), 0))
            Case &H3E : Return BitConverter.ToDouble(Take(8), 0)
            Case &H3C, &H7A, &H3D, &H3A : Return Fixed(t, If(t = &H3C OrElse t = &H3D, 8, 4))
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                U8()
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26 : Return If(n = 1, CLng(U8()), If(n = 2, CLng(BitConverter.ToInt16(Take(2), 0)), If(n = 4, CLng(BitConverter.ToInt32(Take(4), 0)), BitConverter.ToInt64(Take(8), 0))))
                    Case &H68 : Return CLng(U8())
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(Take(4), 0)), BitConverter.ToDouble(Take(8), 0))
                    Case &H6E : Return Fixed(&H3C, n)
                    Case &H6F : Return Fixed(&H3D, n)
                    Case Else : Return New Guid(Take(n)).ToString()
                End Select
            Case &H6A, &H6C
                U8() : U8()
                Dim scale = U8()
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim sign = U8()
                Dim mag = New System.Numerics.BigInteger(Take(n - 1).Concat({CByte(0)}).ToArray())
                Dim v = CDbl(mag) / Math.Pow(10, scale)
                Return If(sign = 0, -v, v)
            Case &H28
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Return Stored(New DateTime(1, 1, 1).AddDays(UIntN(3)), "date")
            Case &H29, &H2A, &H2B
                Dim scale = U8()
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim tlen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim ticks = CLng(UIntN(tlen)) * CLng(Math.Pow(10, 7 - scale))
                If t = &H29 Then Return Stored(New DateTime(ticks), "time")
                Dim d = New DateTime(1, 1, 1).AddDays(UIntN(3)).AddTicks(ticks)
                If t = &H2B Then UIntN(2)
                Return Stored(d, "datetime")
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                Dim max = U16()
                If t <> &HA5 AndAlso t <> &HAD Then Take(5)
                Dim data As Byte()
                If max = &HFFFF Then
                    data = Plp()
                Else
                    Dim n = U16()
                    data = If(n = &HFFFF, Nothing, Take(n))
                End If
                If data Is Nothing Then Return DBNull.Value
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                If t = &HA7 OrElse t = &HAF Then Return Encoding.GetEncoding(1254).GetString(data)
                Return data
            Case &H23, &H63, &H22
                UIntN(4)
                If t <> &H22 Then Take(5)
                Dim n = BitConverter.ToInt32(Take(4), 0)
                If n = -1 Then Return DBNull.Value
                Dim data = Take(n)
                If t = &H63 Then Return Encoding.Unicode.GetString(data)
                If t = &H23 Then Return Encoding.GetEncoding(1254).GetString(data)
                Return data
        End Select
        Throw New Exception("unsupported parameter type 0x" & t.ToString("X2"))
    End Function

    Function Fixed(t As Byte, n As Integer) As Object
        If t = &H3C OrElse t = &H7A Then
            If n = 4 Then Return BitConverter.ToInt32(Take(4), 0) / 10000.0
            Dim hi = CLng(BitConverter.ToInt32(Take(4), 0)), lo = CLng(UIntN(4))
            Return ((hi << 32) Or lo) / 10000.0
        End If
        If n = 4 Then
            Dim days = UIntN(2), mins = UIntN(2)
            Return Stored(New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins), "datetime")
        End If
        Dim d = BitConverter.ToInt32(Take(4), 0), tk = CLng(UIntN(4))
        Return Stored(New DateTime(1900, 1, 1).AddDays(d).AddTicks(CLng(Math.Round(tk * 10000000.0 / 300))), "datetime")
    End Function
End Class

''' <summary>Builds the token stream of a reply.</summary>
Public Class TokenWriter
    ReadOnly Ms As New MemoryStream
    Public Function ToArray() As Byte()
        Return Ms.ToArray()
    End Function
    Public Sub U8(b As Integer)
        Ms.WriteByte(CByte(b And 255))
    End Sub
    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub Bytes(b As Byte())
        Ms.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(s As String)
        U8(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub USVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChange(type As Integer, nv As String, ov As String)
        U8(&HE3) : U16(3 + 2 * (nv.Length + ov.Length)) : U8(type) : BVarChar(nv) : BVarChar(ov)
    End Sub

    Public LastDone As Integer = -1
    Public Sub Done(tok As Byte, status As Integer, cur As Integer, count As Long)
        U8(tok) : LastDone = CInt(Ms.Position) : U16(status) : U16(cur) : I64(count)
    End Sub
    ''' <summary>The last DONE of a reply has no DONE_MORE.</summary>
    Public Sub Finish()
        If LastDone < 0 Then Done(&HFD, 0, 0, 0) Else Ms.GetBuffer()(LastDone) = CByte(Ms.GetBuffer()(LastDone) And &HFE)
    End Sub

    Public Sub ErrorToken(number As Integer, msg As String, line As Integer)
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        Dim server = "cylevia-sql"
        U8(&HAA) : U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        I32(number) : U8(1) : U8(16) : USVarChar(msg) : BVarChar(server) : BVarChar("") : I32(line)
    End Sub

    Public Sub ColMetadata(cols As List(Of Column))
        U8(&H81) : U16(cols.Count)
        For Each c In cols
            ' Every column is described with the same flags and, for text, the same collation,
            ' whatever the column is; SQL Server reports each column's own nullability,
            ' updatability and collation.
            I32(0) : U16(&H9) ' user type; flags: nullable, updatable-unknown
            Select Case c.Type
                Case ColType.Int4 : U8(&H26) : U8(4)
                Case ColType.Int8 : U8(&H26) : U8(8)
                Case ColType.Bit : U8(&H68) : U8(1)
                Case ColType.Float : U8(&H6D) : U8(8)
                Case ColType.Money : U8(&H6E) : U8(8)
                Case ColType.Dec : U8(&H6A) : U8(DecLen(c.Prec)) : U8(c.Prec) : U8(c.Scale)
                Case ColType.DateTime : U8(&H6F) : U8(8)
                ' Time columns are declared with scale 0, and Value sends only whole seconds, so
                ' fractions of a second are lost; SQL Server sends time at the column's declared
                ' scale, 7 by default.
                Case ColType.Time : U8(&H29) : U8(0)
                Case Else : U8(&HE7) : U16(If(c.MaxChars, &HFFFF, 8000)) : Bytes({&H1F, &H4, &HD0, &H0, &H0})
            End Select
            BVarChar(c.Name)
        Next
    End Sub

    Shared Function DecLen(p As Integer) As Integer
        Return If(p <= 9, 5, If(p <= 19, 9, If(p <= 28, 13, 17)))
    End Function

    Public Sub Row(cols As List(Of Column), row As Object())
        U8(&HD1)
        For i = 0 To cols.Count - 1
            Value(cols(i), row(i))
        Next
    End Sub

    Sub Value(c As Column, v As Object)
        Dim isNull = SqlFuncs.IsNull(v)
        Dim num As Double = 0
        Dim numOk = False
        If Not isNull AndAlso c.Type <> ColType.NVarChar AndAlso c.Type <> ColType.DateTime AndAlso c.Type <> ColType.Time Then
            If TypeOf v Is Long OrElse TypeOf v Is Double Then
                num = CDbl(v) : numOk = True
            Else
                numOk = Double.TryParse(SqlFuncs.Txt(v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, num)
            End If
            isNull = Not numOk
        End If
        Select Case c.Type
            Case ColType.Int4, ColType.Int8, ColType.Bit
                Dim n = If(c.Type = ColType.Int4, 4, If(c.Type = ColType.Int8, 8, 1))
                If isNull Then U8(0) : Return
                U8(n)
                Dim l = If(TypeOf v Is Long, CLng(v), CLng(Math.Truncate(num)))
                If n = 4 Then I32(CInt(l)) Else If n = 8 Then I64(l) Else U8(If(l <> 0, 1, 0))
            Case ColType.Float
                If isNull Then U8(0) : Return
                U8(8) : Bytes(BitConverter.GetBytes(num))
            Case ColType.Money
                If isNull Then U8(0) : Return
                Dim m = CLng(Math.Round(num * 10000))
                Dim mb = BitConverter.GetBytes(m)
                U8(8) : Ms.Write(mb, 4, 4) : Ms.Write(mb, 0, 4)
            Case ColType.Dec
                If isNull Then U8(0) : Return
                Dim n = DecLen(c.Prec)
                Dim big = System.Numerics.BigInteger.Parse(Math.Round(CDec(num) * CDec(Math.Pow(10, c.Scale))).ToString("0", CultureInfo.InvariantCulture))
                U8(n) : U8(If(big.Sign < 0, 0, 1))
                Dim mag = System.Numerics.BigInteger.Abs(big).ToByteArray()
                Dim buf(n - 2) As Byte
                Array.Copy(mag, buf, Math.Min(mag.Length, buf.Length))
                Bytes(buf)
            Case ColType.DateTime, ColType.Time
                Dim d = If(isNull, Nothing, SqlFuncs.ToDate(v))
                If Not d.HasValue Then U8(0) : Return
                If c.Type = ColType.Time Then
                    Dim secs = CInt(Math.Floor(d.Value.TimeOfDay.TotalSeconds))
                    U8(3) : U8(secs) : U8(secs >> 8) : U8(secs >> 16)
                Else
                    Dim days = CInt((d.Value.Date - New DateTime(1900, 1, 1)).TotalDays)
                    Dim ticks = CInt(Math.Round(d.Value.TimeOfDay.TotalMilliseconds * 0.3))
                    U8(8) : I32(days) : I32(ticks)
                End If
            Case Else
                Dim s = If(isNull, Nothing, SqlFuncs.Txt(v))
                If Not c.MaxChars Then
                    If s Is Nothing Then U16(&HFFFF) Else USVarCharBytes(s)
                ElseIf s Is Nothing Then
                    I64(-1)
                Else
                    Dim b = Encoding.Unicode.GetBytes(s)
                    I64(b.Length)
                    If b.Length > 0 Then I32(b.Length) : Bytes(b)
                    I32(0)
                End If
        End Select
    End Sub

    Sub USVarCharBytes(s As String)
        Dim b = Encoding.Unicode.GetBytes(s)
        U16(b.Length) : Bytes(b)
    End Sub
End Class
