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
        Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
        Public Shared ReadOnly Ansi As Encoding = GetAnsi()

        Private Shared Function GetAnsi() As Encoding
            Try
                Return Encoding.GetEncoding(1252)
            Catch ex As Exception
                Return Encoding.GetEncoding(28591)
            End Try
        End Function

        Public Sub B(v As Integer)
            M.WriteByte(CByte(v And &HFF))
        End Sub
        Public Sub Bytes(v As Byte())
            M.Write(v, 0, v.Length)
        End Sub
        Public Sub U16(v As Integer)
            B(v) : B(v >> 8)
        End Sub
        Public Sub I32(v As Integer)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub I64(v As Long)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub BStr(s As String)   ' B_VARCHAR
            B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub
        Public Sub UsStr(s As String)  ' US_VARCHAR
            U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub

        ' A token with a USHORT length before its body.
        Public Sub Token(type As Integer, body As TdsOut)
            B(type) : U16(CInt(body.M.Length)) : Bytes(body.M.ToArray())
        End Sub

        Public Sub EnvChange(type As Integer, nv As Byte(), ov As Byte(), Optional strings As Boolean = True)
            Dim o As New TdsOut
            o.B(type)
            o.B(If(strings, nv.Length \ 2, nv.Length)) : o.Bytes(nv)
            o.B(If(strings, ov.Length \ 2, ov.Length)) : o.Bytes(ov)
            Token(&HE3, o)
        End Sub

        Public Sub EnvChange(type As Integer, nv As String, ov As String)
            EnvChange(type, Encoding.Unicode.GetBytes(nv), Encoding.Unicode.GetBytes(ov))
        End Sub

        Public Sub Done(token As Integer, status As Integer, cmd As Integer, count As Long)
            B(token) : U16(status) : U16(cmd) : I64(count)
        End Sub

        Public Sub [Error](number As Integer, msg As String)
            Dim o As New TdsOut
            o.I32(number) : o.B(1) : o.B(16) : o.UsStr(msg) : o.BStr(ServerName) : o.BStr("") : o.I32(1)
            Token(&HAA, o)
        End Sub

        Private Sub Plp(v As Byte())
            If v Is Nothing Then I64(-1) : Return
            I64(v.Length)
            If v.Length > 0 Then I32(v.Length) : Bytes(v)
            I32(0)
        End Sub

        Public Sub ColMetadata(cols As List(Of Col))
            B(&H81) : U16(cols.Count)
            For Each c In cols
                I32(0) : U16(&H9) : B(c.T)   ' user type, flags: nullable, updatable unknown
                Select Case c.T
                    Case DECN : B(17) : B(38) : B(c.Scale)
                    Case NVARCHAR : U16(If(c.Size < 0, &HFFFF, c.Size * 2)) : Bytes(Collation)
                    Case VARCHAR : U16(If(c.Size < 0, &HFFFF, c.Size)) : Bytes(Collation)
                    Case VARBIN : U16(If(c.Size < 0, &HFFFF, c.Size))
                    Case TEXT, NTEXT, IMAGE
                        I32(If(c.T = NTEXT, &H7FFFFFFE, &H7FFFFFFF))
                        If c.T <> IMAGE Then Bytes(Collation)
                        B(1) : UsStr("t")   ' table name, one part
                    Case Else : B(c.Size)
                End Select
                BStr(c.Name)
            Next
        End Sub

        Public Sub Row(cols As List(Of Col), vals As Object())
            B(&HD1)
            For i = 0 To cols.Count - 1
                Dim c = cols(i), v = vals(i)
                Select Case c.T
                    Case NVARCHAR, VARCHAR, VARBIN
                        Dim d = If(v Is Nothing, Nothing, If(c.T = VARBIN, CType(v, Byte()), If(c.T = VARCHAR, Ansi, Encoding.Unicode).GetBytes(CStr(v))))
                        If c.Size < 0 Then
                            Plp(d)
                        ElseIf d Is Nothing Then
                            U16(&HFFFF)
                        Else
                            U16(d.Length) : Bytes(d)
                        End If
                    Case TEXT, NTEXT, IMAGE
                        If v Is Nothing Then B(0) : Continue For
                        Dim d = If(c.T = IMAGE, CType(v, Byte()), If(c.T = TEXT, Ansi, Encoding.Unicode).GetBytes(CStr(v)))
                        B(16) : Bytes(New Byte(23) {}) : I32(d.Length) : Bytes(d)   ' text pointer, timestamp
                    Case Else
                        If v Is Nothing Then B(0) : Continue For
                        B(c.Size)
                        Select Case c.T
                            Case INTN
                                Dim l = CLng(v)
                                If c.Size = 1 Then B(CInt(l)) Else If c.Size = 2 Then U16(CInt(l)) Else If c.Size = 4 Then I32(CInt(l)) Else I64(l)
                            Case BITN : B(If(CBool(v), 1, 0))
                            Case FLTN : If c.Size = 4 Then Bytes(BitConverter.GetBytes(CSng(v))) Else Bytes(BitConverter.GetBytes(CDbl(v)))
                            Case MONEYN
                                Dim x = BitConverter.GetBytes(CLng(Decimal.Round(CDec(v) * 10000D)))
                                M.Write(x, 4, 4) : M.Write(x, 0, 4)
                            Case DECN
                                Dim d = Decimal.Round(CDec(v), Math.Min(c.Scale, 28), MidpointRounding.AwayFromZero)
                                Dim n = BigInteger.Parse((Math.Abs(d) * CDec(Math.Pow(10, c.Scale))).ToString("0", Dates.Inv)).ToByteArray()
                                B(If(d < 0, 0, 1)) : Dim buf(15) As Byte : Array.Copy(n, buf, Math.Min(16, n.Length)) : Bytes(buf)
                            Case DATETIMN
                                Dim d = CDate(v)
                                If d.Year < 1753 Then d = New DateTime(1753, 1, 1)
                                Dim units = CLng(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0)), days = (d.Date - Dates.Base).Days
                                If units >= 25920000 Then units = 0 : days += 1
                                I32(days) : I32(CInt(units))
                        End Select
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
                    Dim type, status As Integer
                    Dim p = Receive(type, status)
                    If p Is Nothing Then Exit Do
                    _reset = (status And &H18) <> 0
                    If _reset Then _st.NoCount = False : _st.FmtOnly = False
                    Select Case type
                        Case &H12 : Prelogin()
                        Case &H10 : Login(p)
                        Case &H1 : Batch(p)
                        Case &H3 : Rpc(p)
                        Case &HE : Transaction(p)
                        Case &H6
                            Dim o As New TdsOut
                            o.Done(&HFD, &H20, 0, 0)   ' attention acknowledged; the batch had already finished
                            Send(o)
                        Case Else
                            Engine.Log("unsupported TDS packet type " & type) : Exit Do
                    End Select
                Loop
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is SocketException OrElse
                                       TypeOf ex Is ThreadAbortException
            Catch ex As Exception
                Engine.Log("connection " & Spid & ": " & ex.ToString())
            Finally
                _c.Close()
            End Try
        End Sub

        Private Function ReadFull(buf As Byte(), n As Integer) As Boolean
            Dim got = 0
            While got < n
                Dim k = _s.Read(buf, got, n - got)
                If k <= 0 Then Return False
                got += k
            End While
            Return True
        End Function

        ' One message: the payloads of packets up to the one with the end-of-message bit.
        Private Function Receive(ByRef type As Integer, ByRef status As Integer) As Byte()
            Dim ms As New MemoryStream, h(7) As Byte, first = True
            Do
                If Not ReadFull(h, 8) Then Return Nothing
                If first Then type = h(0) : status = h(1) : first = False
                Dim body((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
                If Not ReadFull(body, body.Length) Then Return Nothing
                ms.Write(body, 0, body.Length)
            Loop Until (h(1) And 1) = 1
            Return ms.ToArray()
        End Function

        Private Sub Send(o As TdsOut)
            Dim data = o.M.ToArray(), off = 0, id = 1
            Do
                Dim n = Math.Min(_size - 8, data.Length - off), last = off + n >= data.Length
                Dim h As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), CByte(Spid >> 8), CByte(Spid And &HFF), CByte(id And &HFF), 0}
                _s.Write(h, 0, 8) : _s.Write(data, off, n)
                off += n : id += 1
                If last Then Exit Do
            Loop
            _s.Flush()
        End Sub

        ' A response; after a connection reset (pooled connection reused) it starts with the reset acknowledgement.
        Private Function Response() As TdsOut
            Dim o As New TdsOut
            If _reset Then o.EnvChange(18, New Byte() {}, New Byte() {}, False)
            Return o
        End Function

        Private Sub Prelogin()
            Dim o As New TdsOut
            Dim opts = {(0, 6), (1, 1), (2, 1), (4, 1)}   ' version, encryption, instance, MARS
            Dim off = opts.Length * 5 + 1
            For Each op In opts
                o.B(op.Item1) : o.B(off >> 8) : o.B(off) : o.B(0) : o.B(op.Item2) : off += op.Item2
            Next
            o.B(&HFF)
            o.Bytes({15, 0, 7, &HD0, 0, 0})
            o.B(2)   ' encryption not supported
            o.B(0) : o.B(0)
            Send(o)
        End Sub

        Private Shared Function LStr(p As Byte(), at As Integer) As String
            Dim off = BitConverter.ToUInt16(p, at), n = BitConverter.ToUInt16(p, at + 2)
            Return If(off + n * 2 <= p.Length, Encoding.Unicode.GetString(p, off, n * 2), "")
        End Function

        ' LOGIN7: any user and password (or integrated security) is accepted.
        Private Sub Login(p As Byte())
            Dim ver = BitConverter.ToUInt32(p, 4), size = BitConverter.ToInt32(p, 8), db = LStr(p, 68)
            If ver < &H72090002UI Then Engine.Log("TDS version " & ver.ToString("X8") & " is older than 7.2 and not supported")
            If ver > &H74000004UI Then ver = &H74000004UI
            size = If(size < 512 OrElse size > 32767, 4096, size)
            Dim o As New TdsOut, ack As New TdsOut
            o.EnvChange(1, If(db = "", "privivo", db), "master")
            o.EnvChange(7, TdsOut.Collation, New Byte() {}, False)
            ack.B(1) : ack.B(CInt(ver >> 24)) : ack.B(CInt(ver >> 16)) : ack.B(CInt(ver >> 8)) : ack.B(CInt(ver))
            ack.BStr("Microsoft SQL Server") : ack.Bytes({15, 0, 7, &HD0})
            o.Token(&HAD, ack)
            o.EnvChange(4, size.ToString(), _size.ToString())
            o.Done(&HFD, 0, 0, 0)
            Send(o)
            _size = size
        End Sub

        Private Shared Function SkipHeaders(p As Byte()) As Integer
            Dim n = If(p.Length >= 4, BitConverter.ToInt32(p, 0), 0)
            Return If(n >= 4 AndAlso n <= p.Length, n, 0)
        End Function

        Private Sub Batch(p As Byte())
            Dim pos = SkipHeaders(p), o = Response()
            Write(o, _e.Run(Encoding.Unicode.GetString(p, pos, p.Length - pos), Nothing, _st), False)
            Send(o)
        End Sub

        ' Writes statement results; each statement ends with DONE (DONEINPROC in a procedure call). Returns False on an error.
        Private Function Write(o As TdsOut, res As List(Of Object), inProc As Boolean) As Boolean
            Dim tok = If(inProc, &HFF, &HFD), pend = False, status = 0, cmd = 0, count = 0L, ok = True
            For Each r In res
                If pend Then o.Done(tok, status Or 1, cmd, count)
                pend = True : status = If(_st.NoCount, 0, &H10) : cmd = 0 : count = 0
                If TypeOf r Is ResultSet Then
                    Dim rs = CType(r, ResultSet)
                    o.ColMetadata(rs.Cols)
                    For Each row In rs.Rows : o.Row(rs.Cols, row) : Next
                    cmd = &HC1 : count = rs.Rows.Count
                ElseIf TypeOf r Is Counted Then
                    Dim c = CType(r, Counted)
                    cmd = c.Cmd : count = Math.Max(0, c.Count)
                    If c.Count < 0 Then status = 0
                Else
                    Dim f = CType(r, Failure)
                    o.Error(f.Number, f.Message)
                    status = 2 : ok = False
                End If
            Next
            If pend Then o.Done(tok, status Or If(inProc, 1, 0), cmd, count) Else If Not inProc Then o.Done(tok, 0, 0, 0)
            Return ok
        End Function

        ' RPC: sp_executesql (statement, parameter declarations, then the parameters) and sp_reset_connection.
        Private Sub Rpc(p As Byte())
            Dim pos = SkipHeaders(p), o = Response()
            While pos < p.Length
                Dim nl As Integer = BitConverter.ToUInt16(p, pos), name As String
                pos += 2
                If nl = &HFFFF Then
                    name = "#" & BitConverter.ToUInt16(p, pos) : pos += 2
                Else
                    name = Encoding.Unicode.GetString(p, pos, nl * 2) : pos += nl * 2
                End If
                pos += 2   ' option flags
                Dim prms As New List(Of KeyValuePair(Of String, Object))
                While pos < p.Length AndAlso p(pos) < &H80
                    Dim pn = Encoding.Unicode.GetString(p, pos + 1, p(pos) * 2)
                    pos += 1 + p(pos) * 2 + 1   ' name, status flags
                    prms.Add(New KeyValuePair(Of String, Object)(pn.ToLowerInvariant(), Param.Read(p, pos)))
                End While
                If pos < p.Length Then pos += 1   ' batch separator
                Dim res As List(Of Object)
                Select Case name.ToLowerInvariant()
                    Case "#10", "sp_executesql"
                        Dim values As New Dictionary(Of String, Object)
                        Dim decl = If(prms.Count > 1, Convert.ToString(prms(1).Value), "").Split(","c).Select(Function(d) d.Trim().Split(" "c)(0).ToLowerInvariant()).ToList()
                        For i = 2 To prms.Count - 1
                            values(If(prms(i).Key <> "", prms(i).Key, If(i - 2 < decl.Count, decl(i - 2), ""))) = prms(i).Value
                        Next
                        res = _e.Run(Convert.ToString(prms(0).Value), values, _st)
                    Case "sp_reset_connection"
                        res = New List(Of Object)
                    Case Else
                        res = New List(Of Object) From {New Failure With {.Number = 2812, .Message = "Could not find stored procedure '" & name & "'."}}
                        Engine.Log("unsupported procedure call: " & name)
                End Select
                Dim ok = Write(o, res, True)
                o.B(&H79) : o.I32(0)   ' return status
                o.Done(&HFE, If(ok, 0, 2) Or If(pos < p.Length, 1, 0), 0, 0)
            End While
            Send(o)
        End Sub

        ' Transaction manager requests get their acknowledgements; statements still autocommit.
        Private Sub Transaction(p As Byte())
            Dim pos = SkipHeaders(p), type = BitConverter.ToUInt16(p, pos), o = Response()
            If type = 5 Then
                _tran += 1
                o.EnvChange(8, BitConverter.GetBytes(_tran), New Byte() {}, False)
            ElseIf type = 7 OrElse type = 8 Then
                o.EnvChange(If(type = 7, 9, 10), New Byte() {}, BitConverter.GetBytes(_tran), False)
            End If
            o.Done(&HFD, 0, 0, 0)
            Send(o)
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
                    Return CDbl(CDec(m) / 10000D)
                Case &H3A, &H3D, &H6F
                    If len = 4 Then Return Iso(Base.AddDays(BitConverter.ToUInt16(p, at)).AddMinutes(BitConverter.ToUInt16(p, at + 2)))
                    Return Iso(Base.AddDays(BitConverter.ToInt32(p, at)).AddTicks(CLng(BitConverter.ToUInt32(p, at + 4)) * 100000 \ 3))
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
