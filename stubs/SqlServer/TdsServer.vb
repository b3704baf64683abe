' Stand-in for Microsoft SQL Server (for the RenlaRex tests and runs), not the real product.
' A small TDS 7.2-7.4 server (protocol MS-TDS) on 127.0.0.1: no encryption, any login, SQL batches and sp_executesql.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Threading

Namespace Global.SqlServerStandIn

    Public Class TdsServer
        Private ReadOnly _dbFile, _scripts As String
        Private ReadOnly _clients As New List(Of TcpClient)
        Private _listener As TcpListener, _engine As Engine, _port As Integer, _spid As Integer = 50

        ' dbFile is created from scriptFolder's *.sql files on Start if it does not exist.
        Public Sub New(dbFile As String, scriptFolder As String)
            _dbFile = Path.GetFullPath(dbFile)
            _scripts = Path.GetFullPath(scriptFolder)
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return _port
            End Get
        End Property

        ' Listens on 127.0.0.1 at port (0 = a free port, see Port).
        Public Sub Start(port As Integer)
            _engine = New Engine(_dbFile, _scripts)
            _listener = New TcpListener(IPAddress.Loopback, port)
            _listener.Start()
            _port = CType(_listener.LocalEndpoint, IPEndPoint).Port
            Dim t As New Thread(AddressOf Accept) With {.IsBackground = True, .Name = "tds accept"}
            t.Start(_listener)
        End Sub

        Public Sub [Stop]()
            If _listener Is Nothing Then Return
            _listener.Stop()
            _listener = Nothing
            SyncLock _clients
                For Each c In _clients : c.Close() : Next
                _clients.Clear()
            End SyncLock
            _engine.Close()
        End Sub

        Private Sub Accept(state As Object)
            Dim l = CType(state, TcpListener)
            Try
                While True
                    Dim c = l.AcceptTcpClient()
                    c.NoDelay = True
                    SyncLock _clients : _clients.Add(c) : End SyncLock
                    Dim s As New Session(c, _engine, Interlocked.Increment(_spid))
                    Dim t As New Thread(Sub()
                                            s.Run()
                                            SyncLock _clients : _clients.Remove(c) : End SyncLock
                                        End Sub) With {.IsBackground = True, .Name = "tds " & s.Spid}
                    t.Start()
                End While
            Catch ex As Exception   ' the listener was stopped
            End Try
        End Sub
    End Class

    ' Little-endian token writer.
    Friend Class TdsOut
        Public ReadOnly M As New MemoryStream
        Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS, code page 1252
        Public Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

        Public Sub B(ParamArray v As Integer())
            For Each x In v : M.WriteByte(CByte(x And &HFF)) : Next
        End Sub
        Public Sub Bytes(v As Byte())
            M.Write(v, 0, v.Length)
        End Sub
        Public Sub U16(v As Integer)
            B(v, v >> 8)
        End Sub
        Public Sub I32(v As Integer)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub I64(v As Long)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub Str(s As String, Optional wide As Boolean = False)   ' B_VARCHAR, or US_VARCHAR if wide
            If wide Then U16(s.Length) Else B(s.Length)
            Bytes(Encoding.Unicode.GetBytes(s))
        End Sub

        ' A token with its body after a USHORT length.
        Public Sub Token(type As Integer, body As TdsOut)
            B(type) : U16(CInt(body.M.Length)) : Bytes(body.M.ToArray())
        End Sub

        ' ENVCHANGE with new and old value; unit 2 for strings (lengths count characters), 1 for bytes.
        Public Sub EnvChange(type As Integer, nv As Byte(), ov As Byte(), Optional unit As Integer = 1)
            Dim o As New TdsOut
            o.B(type, nv.Length \ unit) : o.Bytes(nv) : o.B(ov.Length \ unit) : o.Bytes(ov)
            Token(&HE3, o)
        End Sub

        Public Sub Done(token As Integer, status As Integer, cmd As Integer, count As Long)
            B(token) : U16(status) : U16(cmd) : I64(count)
        End Sub

        Public Sub [Error](number As Integer, msg As String)
            Dim o As New TdsOut
            o.I32(number) : o.B(1, 16) : o.Str(msg, True) : o.Str(ServerName) : o.Str("") : o.I32(1)
            Token(&HAA, o)
        End Sub

        Public Sub ColMetadata(cols As List(Of Col))
            B(&H81) : U16(cols.Count)
            For Each c In cols
                ' Each column is flagged nullable here, even a NOT NULL one that SQL Server would
                ' mark as not nullable.
                I32(0) : U16(&H9) : B(c.T)   ' user type; flags: nullable, updatable unknown
                Select Case c.T
                    ' Decimal columns are always described with precision 38, not the declared
                    ' precision SQL Server sends.
                    Case DECN : B(17, 38, c.Scale)
                    Case NVARCHAR, VARCHAR, VARBIN
                        U16(If(c.Size < 0, &HFFFF, c.Size * If(c.T = NVARCHAR, 2, 1)))
                        If c.T <> VARBIN Then Bytes(Collation)
                    Case TEXT, NTEXT, IMAGE
                        I32(&H7FFFFFFF)
                        If c.T <> IMAGE Then Bytes(Collation)
                        ' The table name of a text, ntext or image column is always t, where SQL
                        ' Server sends the name of the source table.
                        B(1) : Str("t", True)   ' table name in one part
                    Case Else : B(c.Size)
                End Select
                Str(c.Name)
            Next
        End Sub

        Public Sub Row(cols As List(Of Col), vals As Object())
            B(&HD1)
            For i = 0 To cols.Count - 1
                Dim c = cols(i), v = vals(i)
                If c.T = NVARCHAR OrElse c.T = VARCHAR OrElse c.T = VARBIN OrElse c.T = TEXT OrElse c.T = NTEXT OrElse c.T = IMAGE Then
                    Dim d = If(v Is Nothing OrElse TypeOf v Is Byte(), v, If(c.T = VARCHAR OrElse c.T = TEXT, Ansi, Encoding.Unicode).GetBytes(CStr(v)))
                    If c.T = TEXT OrElse c.T = NTEXT OrElse c.T = IMAGE Then   ' text pointer and timestamp, then the data
                        If d Is Nothing Then B(0) Else B(16) : Bytes(New Byte(23) {}) : I32(d.Length) : Bytes(d)
                    ElseIf c.Size >= 0 Then
                        If d Is Nothing Then U16(&HFFFF) Else U16(d.Length) : Bytes(d)
                    ElseIf d Is Nothing Then   ' PLP: total length, chunks, terminator
                        I64(-1)
                    Else
                        I64(d.Length) : If d.Length > 0 Then I32(d.Length) : Bytes(d)
                        I32(0)
                    End If
                    Continue For
                End If
                If v Is Nothing Then B(0) : Continue For
                B(c.Size)
                Select Case c.T
                    Case INTN : Bytes(BitConverter.GetBytes(CLng(v)).Take(c.Size).ToArray())
                    Case BITN : B(If(CBool(v), 1, 0))
                    Case FLTN : Bytes(If(c.Size = 4, BitConverter.GetBytes(CSng(v)), BitConverter.GetBytes(CDbl(v))))
                    Case MONEYN   ' high 4 bytes first
                        Dim x = BitConverter.GetBytes(CLng(Decimal.Round(CDec(v) * 10000D)))
                        M.Write(x, 4, 4) : M.Write(x, 0, 4)
                    Case DECN   ' sign, then value * 10^scale in 16 bytes
                        Dim d = Decimal.Round(CDec(v), c.Scale, MidpointRounding.AwayFromZero), buf(15) As Byte
                        Dim n = BigInteger.Parse((Math.Abs(d) * CDec(Math.Pow(10, c.Scale))).ToString("0", Inv)).ToByteArray()
                        Array.Copy(n, buf, Math.Min(16, n.Length)) : B(If(d < 0, 0, 1)) : Bytes(buf)
                    Case DATETIMN   ' days since 1900-01-01, then 1/300 seconds
                        ' Dates before 1753 are sent as 1753-01-01, while SQL Server's datetime
                        ' cannot hold them and rejects such a value with a conversion error.
                        Dim d = If(CDate(v).Year < 1753, New DateTime(1753, 1, 1), CDate(v))
                        Dim units = CLng(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0)), days = (d.Date - Base).Days
                        If units >= 25920000 Then units = 0 : days += 1
                        I32(days) : I32(CInt(units))
                End Select
            Next
        End Sub
    End Class

    ' One client connection, on its own thread.
    Friend Class Session
        Public ReadOnly Spid As Integer
        Private ReadOnly _c As TcpClient, _s As NetworkStream, _e As Engine, _st As New SessionState
        Private _size As Integer = 4096, _reset As Boolean, _tran As Long

        Public Sub New(c As TcpClient, e As Engine, spid As Integer)
            _c = c : _s = c.GetStream() : _e = e : Me.Spid = spid
        End Sub

        Public Sub Run()
            Try
                Do
                    Dim type, status As Integer, p = Receive(type, status)
                    If p Is Nothing Then Exit Do
                    _reset = (status And &H18) <> 0   ' a pooled connection is reused
                    ' A reset clears only NoCount and FmtOnly here; SQL Server's reset also drops
                    ' temporary tables, closes cursors and restores the other SET options.
                    If _reset Then _st.NoCount = False : _st.FmtOnly = False
                    Dim o As New TdsOut
                    If _reset Then o.EnvChange(18, {}, {})
                    Select Case type
                        Case &H12 : Prelogin(o)
                        Case &H10 : Login(p, o)
                        Case &H1
                            Dim pos = SkipHeaders(p)
                            Write(o, _e.Run(Encoding.Unicode.GetString(p, pos, p.Length - pos), Nothing, _st), False)
                        Case &H3
                            Try
                                Rpc(p, o)
                            Catch ex As SqlError   ' a parameter type it cannot read
                                Engine.Log(ex.Message) : o.Error(ex.Number, ex.Message) : o.Done(&HFE, 2, 0, 0)
                            End Try
                        Case &HE : Transaction(p, o)
                        Case &H6 : o.Done(&HFD, &H20, 0, 0)   ' attention: acknowledged, the batch has already finished
                        Case Else : Engine.Log("unsupported TDS packet type " & type) : Exit Do
                    End Select
                    Send(o)
                Loop
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is ThreadAbortException
            Catch ex As Exception
                Engine.Log("connection " & Spid & ": " & ex.ToString())
            Finally
                _c.Close()
            End Try
        End Sub

        Private Function ReadFull(buf As Byte()) As Boolean
            Dim got = 0, k = 1
            While got < buf.Length AndAlso k > 0
                k = _s.Read(buf, got, buf.Length - got) : got += k
            End While
            Return got = buf.Length
        End Function

        ' One message: the payloads of its packets, up to the one with the end-of-message bit.
        Private Function Receive(ByRef type As Integer, ByRef status As Integer) As Byte()
            Dim ms As New MemoryStream, h(7) As Byte
            Do
                If Not ReadFull(h) Then Return Nothing
                If ms.Length = 0 Then type = h(0) : status = h(1)
                Dim body((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
                If Not ReadFull(body) Then Return Nothing
                ms.Write(body, 0, body.Length)
            Loop Until (h(1) And 1) = 1
            Return ms.ToArray()
        End Function

        Private Sub Send(o As TdsOut)
            Dim data = o.M.ToArray(), off = 0, id = 1, last = data.Length = 0
            While Not last
                Dim n = Math.Min(_size - 8, data.Length - off)
                last = off + n >= data.Length
                _s.Write({4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), CByte(Spid >> 8), CByte(Spid And &HFF), CByte(id And &HFF), 0}, 0, 8)
                _s.Write(data, off, n)
                off += n : id += 1
            End While
        End Sub

        Private Sub Prelogin(o As TdsOut)   ' options version, encryption (2: not supported), instance, MARS; then their data
            o.B(0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF)
            o.B(15, 0, 7, &HD0, 0, 0, 2, 0, 0)
        End Sub

        ' LOGIN7: any user and password is accepted. Answers database, collation, LOGINACK (TDS 7.4 at most), packet size.
        Private Sub Login(p As Byte(), o As TdsOut)
            Dim ver = Math.Min(BitConverter.ToUInt32(p, 4), &H74000004UI), size = BitConverter.ToInt32(p, 8), ack As New TdsOut
            Dim dbOff = BitConverter.ToUInt16(p, 68), db = Encoding.Unicode.GetString(p, dbOff, Math.Min(BitConverter.ToUInt16(p, 70) * 2, p.Length - dbOff))
            If ver < &H72090002UI Then Engine.Log("TDS version " & ver.ToString("X8") & " is older than 7.2 and not supported")
            size = If(size < 512 OrElse size > 32767, 4096, size)
            ' An empty database name in the login gets a fixed name here, while SQL Server uses
            ' the login's default database.
            o.EnvChange(1, Encoding.Unicode.GetBytes(If(db = "", "privivo", db)), Encoding.Unicode.GetBytes("master"), 2)
            o.EnvChange(7, TdsOut.Collation, {})
            ack.B(1, CInt(ver >> 24), CInt(ver >> 16), CInt(ver >> 8), CInt(ver)) : ack.Str("Microsoft SQL Server") : ack.B(15, 0, 7, &HD0)
            o.Token(&HAD, ack)
            o.EnvChange(4, Encoding.Unicode.GetBytes(size.ToString()), Encoding.Unicode.GetBytes(_size.ToString()), 2)
            o.Done(&HFD, 0, 0, 0)
            Send(o)   ' in packets of the old size
            o.M.SetLength(0)
            _size = size
        End Sub

        Private Shared Function SkipHeaders(p As Byte()) As Integer   ' ALL_HEADERS
            Dim n = If(p.Length >= 4, BitConverter.ToInt32(p, 0), 0)
            Return If(n >= 4 AndAlso n <= p.Length, n, 0)
        End Function

        ' Writes the results; each statement ends with DONE (DONEINPROC in a procedure call, followed by DONEPROC).
        Private Function Write(o As TdsOut, res As List(Of Object), inProc As Boolean) As Boolean
            Dim tok = If(inProc, &HFF, &HFD), pend As Done = Nothing, ok = True
            For Each r In res
                If pend IsNot Nothing Then o.Done(tok, If(pend.Count < 0 OrElse _st.NoCount, 0, &H10) Or 1, pend.Cmd, Math.Max(0, pend.Count))
                pend = TryCast(r, Done)
                If pend Is Nothing Then
                    Dim rs = CType(r, ResultSet)
                    o.ColMetadata(rs.Cols)
                    For Each row In rs.Rows : o.Row(rs.Cols, row) : Next
                    pend = New Done With {.Count = rs.Rows.Count, .Cmd = &HC1}
                ElseIf pend.ErrMessage IsNot Nothing Then
                    o.Error(pend.ErrNumber, pend.ErrMessage) : ok = False
                End If
            Next
            If pend IsNot Nothing Then
                o.Done(tok, If(pend.Count < 0 OrElse _st.NoCount, 0, &H10) Or If(ok, 0, 2) Or If(inProc, 1, 0), pend.Cmd, Math.Max(0, pend.Count))
            ElseIf Not inProc Then
                o.Done(tok, 0, 0, 0)
            End If
            Return ok
        End Function

        ' RPC: sp_executesql (statement, parameter declarations, the parameters) and sp_reset_connection.
        Private Sub Rpc(p As Byte(), o As TdsOut)
            Dim pos = SkipHeaders(p)
            While pos < p.Length
                Dim nl As Integer = BitConverter.ToUInt16(p, pos), name = If(nl = &HFFFF, "#" & BitConverter.ToUInt16(p, pos + 2), Encoding.Unicode.GetString(p, pos + 2, nl * 2))
                pos += If(nl = &HFFFF, 6, 4 + nl * 2)   ' name or procedure id, option flags
                Dim names As New List(Of String), vals As New List(Of Object), res As New List(Of Object)
                While pos < p.Length AndAlso p(pos) < &H80
                    names.Add(Encoding.Unicode.GetString(p, pos + 1, p(pos) * 2).ToLowerInvariant())
                    pos += p(pos) * 2 + 2   ' name, status flags
                    vals.Add(Param.Read(p, pos))
                End While
                If pos < p.Length Then pos += 1   ' batch separator
                If name = "#10" OrElse name.ToLowerInvariant() = "sp_executesql" Then
                    Dim decl = If(vals.Count > 1, CStr(vals(1)), "").Split(","c).Select(Function(d) d.Trim().Split(" "c)(0).ToLowerInvariant()).ToList()
                    Dim prms As New Dictionary(Of String, Object)
                    For i = 2 To vals.Count - 1
                        prms(If(names(i) <> "", names(i), If(i - 2 < decl.Count, decl(i - 2), ""))) = vals(i)
                    Next
                    res = _e.Run(CStr(vals(0)), prms, _st)
                ElseIf name.ToLowerInvariant() <> "sp_reset_connection" Then
                    Engine.Log("unsupported procedure call: " & name)
                    res.Add(New Done With {.ErrNumber = 2812, .ErrMessage = "Could not find stored procedure '" & name & "'."})
                End If
                Dim ok = Write(o, res, True)
                ' The return status is always 0 and no output parameter comes back, whereas SQL
                ' Server returns the procedure's RETURN value and its OUTPUT parameters.
                o.B(&H79) : o.I32(0)   ' return status
                o.Done(&HFE, If(ok, 0, 2) Or If(pos < p.Length, 1, 0), 0, 0)
            End While
        End Sub

        ' Transaction manager requests are acknowledged; statements still commit by themselves.
        Private Sub Transaction(p As Byte(), o As TdsOut)
            Dim type = BitConverter.ToUInt16(p, SkipHeaders(p))
            If type = 5 Then _tran += 1 : o.EnvChange(8, BitConverter.GetBytes(_tran), {})
            If type = 7 OrElse type = 8 Then o.EnvChange(type + 2, {}, BitConverter.GetBytes(_tran))
            o.Done(&HFD, 0, 0, 0)
        End Sub
    End Class

    ' Reads an RPC parameter (TYPE_INFO and value) as a value for SQLite: Long, Double, String, Byte() or Nothing.
    Friend Module Param
        Public Function Read(p As Byte(), ByRef pos As Integer) As Object
            Dim t = p(pos), len As Integer, scale = 0
            pos += 1
            Select Case t
                Case &H1F : Return Nothing
                Case &H30, &H32 : len = 1
                Case &H34 : len = 2
                Case &H38, &H3A, &H3B, &H7A : len = 4
                Case &H3C, &H3D, &H3E, &H7F : len = 8
                Case &H26, &H68, &H6D, &H6E, &H6F
                    len = p(pos + 1) : pos += 2
                Case &H6A, &H6C
                    scale = p(pos + 2) : len = p(pos + 3) : pos += 4
                Case &H28 : len = p(pos) : pos += 1
                Case &H2A : scale = p(pos) : len = p(pos + 1) : pos += 2
                Case &HA5, &HA7, &HAD, &HAF, &HE7, &HEF
                    Dim max As Integer = BitConverter.ToUInt16(p, pos)
                    pos += If(t = &HA5 OrElse t = &HAD, 2, 7)
                    Dim d As Byte()
                    If max = &HFFFF Then
                        d = Plp(p, pos)
                    Else
                        len = BitConverter.ToUInt16(p, pos) : pos += 2
                        If len = &HFFFF Then Return Nothing
                        d = New Byte(len - 1) {} : Array.Copy(p, pos, d, 0, len) : pos += len
                    End If
                    Return Bin(t, d)
                Case &H22, &H23, &H63
                    pos += If(t = &H22, 4, 9)
                    len = BitConverter.ToInt32(p, pos) : pos += 4
                    If len < 0 Then Return Nothing
                    Dim d(len - 1) As Byte
                    Array.Copy(p, pos, d, 0, len) : pos += len
                    Return Bin(t, d)
                Case Else
                    Throw New SqlError("parameter type " & t & " is not supported by the SQL Server stand-in.", 50000)
            End Select
            If len = 0 Then Return Nothing
            Dim at = pos
            pos += len
            Select Case t
                Case &H30, &H32, &H34, &H38, &H7F, &H26, &H68
                    Dim l = If(len = 1, p(at), If(len = 2, BitConverter.ToInt16(p, at), If(len = 4, BitConverter.ToInt32(p, at), BitConverter.ToInt64(p, at))))
                    Return If(t = &H68 OrElse t = &H32, If(l <> 0, 1L, 0L), CLng(l))
                Case &H3B, &H3E, &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(p, at)), BitConverter.ToDouble(p, at))
                Case &H3C, &H7A, &H6E
                    Dim m = If(len = 4, BitConverter.ToInt32(p, at), (CLng(BitConverter.ToInt32(p, at)) << 32) Or BitConverter.ToUInt32(p, at + 4))
                    ' Money arrives as Double, as do decimals below, so digits beyond about 15
                    ' significant ones are lost, while SQL Server keeps both exact.
                    Return CDbl(CDec(m) / 10000D)
                Case &H3A, &H3D, &H6F
                    If len = 4 Then Return Iso(Base.AddDays(BitConverter.ToUInt16(p, at)).AddMinutes(BitConverter.ToUInt16(p, at + 2)))
                    Return Iso(Base.AddDays(BitConverter.ToInt32(p, at)).AddTicks(CLng(BitConverter.ToUInt32(p, at + 4)) * 100000 \ 3))
                Case &H28, &H2A   ' date, datetime2: time in 10^-scale seconds, then days since 0001-01-01 (3 bytes)
                    Dim tl = len - 3, time = 0L
                    For i = tl - 1 To 0 Step -1 : time = time * 256 + p(at + i) : Next
                    Dim days = p(at + tl) Or CInt(p(at + tl + 1)) << 8 Or CInt(p(at + tl + 2)) << 16
                    Return Iso(New DateTime(1, 1, 1).AddDays(days).AddTicks(CLng(time * Math.Pow(10, 7 - scale))))
                Case Else   ' decimal: sign, then the integer of value * 10^scale
                    Dim n(len - 1) As Byte
                    Array.Copy(p, at + 1, n, 0, len - 1)
                    Dim v = CDbl(New BigInteger(n)) / Math.Pow(10, scale)
                    Return If(p(at) = 0, -v, v)
            End Select
        End Function

        Private Function Plp(p As Byte(), ByRef pos As Integer) As Byte()
            Dim total = BitConverter.ToInt64(p, pos), ms As New MemoryStream
            pos += 8
            If total = -1 Then Return Nothing
            Do
                Dim n = BitConverter.ToInt32(p, pos)
                pos += 4
                If n = 0 Then Exit Do
                ms.Write(p, pos, n) : pos += n
            Loop
            Return ms.ToArray()
        End Function

        ' Strings that are dates become 'yyyy-MM-dd HH:mm:ss' like date literals.
        Private Function Bin(t As Byte, d As Byte()) As Object
            If d Is Nothing Then Return Nothing
            If t = &HA5 OrElse t = &HAD OrElse t = &H22 Then Return d
            Dim s = If(t = &HE7 OrElse t = &HEF OrElse t = &H63, Encoding.Unicode, TdsOut.Ansi).GetString(d)
            Return If(NormLiteral(s), s)
        End Function
    End Module

End Namespace
