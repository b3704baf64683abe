' Stand-in for Microsoft SQL Server (for the RenlaRex tests and runs), not the real product.
' Runs T-SQL batches on one SQLite file (one shared connection, one batch at a time) and types the results for TDS.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.SqlServerStandIn

    Friend Class SessionState
        Public NoCount, FmtOnly As Boolean
    End Class

    ' A result column: T is the TDS type byte; Size the fixed length or the declared length (-1 = max).
    Friend Class Col
        Public Name As String, T As Byte, Size As Integer, Scale As Integer
    End Class

    Friend Class ResultSet
        Public Cols As New List(Of Col), Rows As New List(Of Object())
    End Class

    ' The end of a statement: rows affected (-1 = no count) and the TDS command code, or an error.
    Friend Class Done
        Public Count As Long = -1, Cmd As Integer, ErrNumber As Integer, ErrMessage As String
    End Class

    Friend Module TdsType
        Public Const INTN As Byte = &H26, BITN As Byte = &H68, DECN As Byte = &H6A, FLTN As Byte = &H6D, MONEYN As Byte = &H6E,
            DATETIMN As Byte = &H6F, NVARCHAR As Byte = &HE7, VARCHAR As Byte = &HA7, VARBIN As Byte = &HA5, TEXT As Byte = &H23,
            NTEXT As Byte = &H63, IMAGE As Byte = &H22
    End Module

    Friend Class Engine
        Private ReadOnly _cn As SqliteConnection, _lock As New Object
        Private _textCols As New HashSet(Of String)
        Private Shared ReadOnly TypeRx As New Regex("^\s*(\w+)\s*(?:\(\s*(-?\d+|max)\s*(?:,\s*(\d+))?\s*\))?")
        Private Shared ReadOnly Unnamed As New Regex("^$|^(null|[-+]?[\d.]+(e[-+]?\d+)?|x'.*)$|[(+\-*/|=<>']", RegexOptions.IgnoreCase)

        Private Class Ctx
            Public P As Dictionary(Of String, Object), S As SessionState, Out As New List(Of Object), Sql As String
        End Class

        Public Shared Sub Log(msg As String)
            SyncLock GetType(Engine)
                Console.Error.WriteLine("[SqlServer stand-in] " & msg)
            End SyncLock
        End Sub

        Shared Sub New()
            For Each ty In GetType(Fn).Assembly.GetTypes().Where(Function(x) x.IsSubclassOf(GetType(Fn)))
                SqliteFunction.RegisterFunction(ty)
            Next
        End Sub

        ' Opens dbFile; a missing file is created by running scriptFolder's *.sql files in name order (GO separates batches).
        Public Sub New(dbFile As String, scriptFolder As String)
            Dim fresh = Not File.Exists(dbFile)
            If fresh Then Directory.CreateDirectory(Path.GetDirectoryName(dbFile))
            _cn = New SqliteConnection("Data Source=" & dbFile)
            _cn.Open()
            NonQuery("PRAGMA synchronous=OFF")
            If fresh Then
                If Not Directory.Exists(scriptFolder) Then Log("no script folder " & scriptFolder & ": the database starts empty")
                NonQuery("BEGIN")
                For Each f In If(Directory.Exists(scriptFolder), Directory.GetFiles(scriptFolder, "*.sql"), {}).OrderBy(Function(x) Path.GetFileName(x), StringComparer.Ordinal)
                    For Each b In Regex.Split(File.ReadAllText(f), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                        If b.Trim() <> "" Then Run(b, Nothing, New SessionState)
                    Next
                Next
                NonQuery("COMMIT")
            End If
            LoadSchema()
        End Sub

        Public Sub Close()
            SyncLock _lock
                _cn.Close()
            End SyncLock
        End Sub

        Private Sub NonQuery(sql As String)
            Using c = _cn.CreateCommand()
                c.CommandText = sql
                c.ExecuteNonQuery()
            End Using
        End Sub

        ' The columns that have a text type in every table (+ on them becomes ||).
        Private Sub LoadSchema()
            Dim kinds As New Dictionary(Of String, Boolean)
            Using c = _cn.CreateCommand()
                c.CommandText = "SELECT lower(p.name), lower(p.type) FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table'"
                Using r = c.ExecuteReader()
                    While r.Read()
                        Dim n = r.GetString(0)
                        kinds(n) = IsTextType(r.GetString(1)) AndAlso (Not kinds.ContainsKey(n) OrElse kinds(n))
                    End While
                End Using
            End Using
            _textCols = New HashSet(Of String)(kinds.Where(Function(k) k.Value).Select(Function(k) k.Key))
        End Sub

        ' Runs one batch; prms holds the sp_executesql parameters by lower-case name (with @).
        ' Returns ResultSet and Done items; a failed statement ends the list with a Done carrying the error.
        Public Function Run(sql As String, prms As Dictionary(Of String, Object), st As SessionState) As List(Of Object)
            Dim c As New Ctx With {.P = prms, .S = st}
            ' All sessions share this lock and one SQLite connection, so batches run one after
            ' another, whereas SQL Server runs separate sessions at the same time.
            SyncLock _lock
                Try
                    Dim toks = Tokenize(sql), i = 0
                    ' Such a batch is only logged and yields no result or error, so the function,
                    ' procedure or trigger never exists, unlike SQL Server, which creates or
                    ' alters it.
                    If toks.Count > 1 AndAlso (toks(0).Eq("CREATE") OrElse toks(0).Eq("ALTER")) AndAlso Regex.IsMatch(toks(1).Text, "^(FUNCTION|PROC|PROCEDURE|TRIGGER)$", RegexOptions.IgnoreCase) Then
                        Log("ignored (not supported): " & Join(toks.Take(3)))
                        Return c.Out
                    End If
                    Dim items = SplitBatch(toks)
                    While i < items.Count : ExecItem(items, i, True, c) : End While
                Catch ex As Exception
                    ' Errors other than SqlError and the five SQLite messages mapped below get
                    ' number 50000 rather than the number SQL Server would raise.
                    Dim num = If(TypeOf ex Is SqlError, CType(ex, SqlError).Number, 50000), msg = ex.Message.Trim().Split(ChrW(10)).Last().Trim()
                    For Each k In {"no such table|208", "no such column|207", "UNIQUE|2627", "NOT NULL|515", "syntax error|102"}
                        If TypeOf ex Is SqliteException AndAlso msg.Contains(k.Split("|"c)(0)) Then num = CInt(k.Split("|"c)(1))
                    Next
                    Log("failed: " & msg & vbLf & "  sql: " & sql.Trim() & If(c.Sql Is Nothing, "", vbLf & "  as SQLite: " & c.Sql))
                    c.Out.Add(New Done With {.ErrNumber = num, .ErrMessage = msg})
                End Try
            End SyncLock
            Return c.Out
        End Function

        Private Sub ExecItem(items As List(Of Item), ByRef i As Integer, run As Boolean, c As Ctx)
            Dim it = items(i)
            i += 1
            Select Case it.Kind
                Case "IF"
                    Dim ok = run AndAlso Cond(it.Toks, c)
                    If i < items.Count Then ExecItem(items, i, ok, c)
                    If i + 1 < items.Count AndAlso items(i).Kind = "ELSE" Then
                        i += 1 : ExecItem(items, i, run AndAlso Not ok, c)
                    End If
                Case "BEGIN"
                    While i < items.Count AndAlso items(i).Kind <> "END" : ExecItem(items, i, run, c) : End While
                    i += 1
                Case "S"
                    If run Then Statement(it.Toks, c)
                Case Else
                    Throw New SqlError("Incorrect syntax near the keyword '" & it.Kind & "'.", 156)
            End Select
        End Sub

        Private Function Cond(t As List(Of Tok), c As Ctx) As Boolean
            Dim q = Translate(Tokenize("SELECT CASE WHEN").Concat(t).Concat(Tokenize("THEN 1 ELSE 0 END")).ToList(), _textCols)
            c.Sql = Join(q)
            Using cmd = Command(c.Sql, q, c)
                Dim r = cmd.ExecuteScalar()
                Check()
                Return Convert.ToInt64(r) = 1
            End Using
        End Function

        ' A function that failed inside SQLite left its exception here.
        Private Shared Sub Check()
            Dim e = Fn.LastError
            Fn.LastError = Nothing
            If e IsNot Nothing Then Throw e
        End Sub

        Private Function Command(sql As String, t As List(Of Tok), c As Ctx) As SqliteCommand
            Dim cmd = _cn.CreateCommand()
            cmd.CommandText = sql
            Fn.LastError = Nothing
            For Each v In t.Where(Function(x) x.Kind = TK.Var).Select(Function(x) x.Text).Distinct()
                If c.P Is Nothing OrElse Not c.P.ContainsKey(v) Then Throw New SqlError("Must declare the scalar variable """ & v & """.", 137)
                cmd.Parameters.Add(New SqliteParameter(v, If(c.P(v), DBNull.Value)))
            Next
            Return cmd
        End Function

        Private Sub Statement(t As List(Of Tok), c As Ctx)
            Dim f = t(0).Text.ToUpperInvariant(), s2 = If(t.Count > 1, t(1).Text.ToUpperInvariant(), "")
            c.Sql = Nothing
            Select Case f
                Case "SET"
                    ' Any other SET option, such as DATEFORMAT or DATEFIRST, is accepted and
                    ' changes nothing, unlike SQL Server.
                    If s2 = "NOCOUNT" Then c.S.NoCount = t.Last().Eq("ON")
                    If s2 = "FMTONLY" Then c.S.FmtOnly = t.Last().Eq("ON")
                    Return
                ' USE switches no database and PRINT sends no message, unlike SQL Server; ROLLBACK
                ' undoes no earlier change.
                Case "USE", "PRINT", "BEGIN", "COMMIT", "ROLLBACK"
                    Return   ' no transactions: every statement commits by itself
                Case "DECLARE", "EXEC", "EXECUTE"
                    ' Local variables and procedure calls raise error 50000 here, while SQL Server
                    ' runs them.
                    Throw New SqlError(f & " is not supported by the SQL Server stand-in.", 50000)
                Case "TRUNCATE"
                    t = Tokenize("DELETE FROM").Concat(t.Skip(2)).ToList()
                Case "INSERT"
                    If Not t(1).Eq("INTO") Then t.Insert(1, New Tok(TK.Word, "INTO"))
                Case "DELETE"
                    If Not t(1).Eq("FROM") Then t.Insert(1, New Tok(TK.Word, "FROM"))
                Case "CREATE"
                    If s2 = "TABLE" AndAlso Not c.S.FmtOnly Then
                        For Each s In CreateTable(t, _textCols)
                            c.Sql = s : NonQuery(s)
                        Next
                        c.Out.Add(New Done) : LoadSchema()
                        Return
                    End If
                    t = t.Where(Function(x) Not (x.Eq("CLUSTERED") OrElse x.Eq("NONCLUSTERED"))).ToList()
            End Select
            If c.S.FmtOnly AndAlso f <> "SELECT" Then Return
            Dim q = Translate(t, _textCols), code = Array.IndexOf({"SELECT", "", "INSERT", "DELETE", "UPDATE"}, f)
            c.Sql = Join(q)
            Using cmd = Command(c.Sql, q, c), r = cmd.ExecuteReader()
                If r.FieldCount > 0 Then
                    c.Out.Add(ReadRows(r, c.S.FmtOnly))
                Else
                    r.Close()
                    c.Out.Add(If(code < 2, New Done, New Done With {.Count = r.RecordsAffected, .Cmd = &HC1 + code}))
                End If
                Check()
            End Using
            If f = "CREATE" OrElse f = "ALTER" OrElse f = "DROP" Then LoadSchema()
        End Sub

        Private Function ReadRows(r As SqliteDataReader, fmtOnly As Boolean) As ResultSet
            Dim n = r.FieldCount, rs As New ResultSet
            Dim decl = Enumerable.Range(0, n).Select(Function(i) If(r.GetDataTypeName(i), "")).ToArray()
            While Not fmtOnly AndAlso r.Read()
                rs.Rows.Add(Enumerable.Range(0, n).Select(Function(i) Raw(r, i)).ToArray())
            End While
            For i = 0 To n - 1
                Dim k = i, c = MakeCol(r.GetName(i), decl(i), rs.Rows.Select(Function(x) x(k)).Where(Function(v) v IsNot Nothing).ToList()), max = 0
                For Each row In rs.Rows
                    row(i) = Fit(c, row(i))
                    If TypeOf row(i) Is Long AndAlso c.Size < 8 AndAlso Math.Abs(CLng(row(i))) > Integer.MaxValue Then c.Size = 8
                    max = Math.Max(max, If(TypeOf row(i) Is String, CStr(row(i)).Length, If(TypeOf row(i) Is Byte(), CType(row(i), Byte()).Length, 0)))
                Next
                If (c.T = NVARCHAR OrElse c.T = VARCHAR OrElse c.T = VARBIN) AndAlso c.Size >= 0 AndAlso max > c.Size Then
                    c.Size = If(max > If(c.T = NVARCHAR, 4000, 8000), -1, max)
                End If
                rs.Cols.Add(c)
            Next
            Return rs
        End Function

        ' The stored value: Mono.Data.Sqlite converts by declared type, which fails on text it cannot parse.
        Private Shared Function Raw(r As SqliteDataReader, i As Integer) As Object
            If r.IsDBNull(i) Then Return Nothing
            Try
                Return r.GetValue(i)
            Catch ex As Exception
            End Try
            Try
                Return r.GetString(i)
            Catch ex As Exception
                Return r.GetDouble(i)
            End Try
        End Function

        ' The TDS type of a column: from the declared type of a table column, else from the values of an expression.
        Private Shared Function MakeCol(name As String, decl As String, vals As List(Of Object)) As Col
            Dim c As New Col With {.Name = If(Unnamed.IsMatch(name), "", name), .Size = 4, .T = INTN}
            Dim m = TypeRx.Match(decl.ToLowerInvariant()), g2 = m.Groups(2).Value
            Dim len = If(g2 = "", 0, If(g2 = "max", -1, CInt(g2)))
            Select Case m.Groups(1).Value
                Case "int", "integer"
                Case "bigint" : c.Size = 8
                Case "smallint" : c.Size = 2
                Case "tinyint" : c.Size = 1
                Case "bit" : c.T = BITN : c.Size = 1
                Case "money", "smallmoney" : c.T = MONEYN : c.Size = 8
                ' The declared precision is not read: every decimal column is sent with the
                ' 17-byte length, where SQL Server uses 5, 9, 13 or 17 bytes by precision.
                Case "decimal", "numeric" : c.T = DECN : c.Size = 17 : c.Scale = If(m.Groups(3).Success, CInt(m.Groups(3).Value), 0)
                Case "float" : c.T = FLTN : c.Size = 8
                Case "real" : c.T = FLTN
                ' A date column is sent as datetime with a midnight time, not as SQL Server's own
                ' date type.
                Case "datetime", "smalldatetime", "date" : c.T = DATETIMN : c.Size = 8
                Case "char", "varchar" : c.T = VARCHAR : c.Size = If(len = 0, 1, len)
                ' uniqueidentifier is sent as nvarchar text, not as SQL Server's GUID type.
                Case "nchar", "nvarchar", "uniqueidentifier" : c.T = NVARCHAR : c.Size = If(len = 0, 1, len)
                Case "text" : c.T = TEXT
                Case "ntext" : c.T = NTEXT
                Case "image" : c.T = IMAGE
                Case "binary", "varbinary" : c.T = VARBIN : c.Size = If(len = 0, 1, len)
                Case Else
                    If vals.Any(Function(v) TypeOf v Is Byte()) Then
                        c.T = VARBIN : c.Size = -1
                    ElseIf vals.All(Function(v) TypeOf v Is String AndAlso IsoRx.IsMatch(CStr(v))) AndAlso vals.Count > 0 Then
                        c.T = DATETIMN : c.Size = 8
                    ElseIf vals.Any(Function(v) TypeOf v Is String) OrElse (vals.Count = 0 AndAlso (name.Contains("||") OrElse name.Contains("'"))) Then
                        c.T = NVARCHAR : c.Size = 4000
                    ElseIf vals.Any(Function(v) TypeOf v Is Double) Then
                        c.T = FLTN : c.Size = 8
                    End If
            End Select
            Return c
        End Function

        ' A stored value as the .NET type its column's TDS type is written from (Nothing = NULL).
        Private Shared Function Fit(c As Col, v As Object) As Object
            If v Is Nothing Then Return Nothing
            Try
                Select Case c.T
                    Case INTN
                        If TypeOf v Is String Then v = Decimal.Parse(CStr(v), NumberStyles.Float, Inv)
                        Return If(TypeOf v Is Double OrElse TypeOf v Is Decimal, CLng(Math.Truncate(CDec(v))), Convert.ToInt64(v))
                    Case BITN : Return If(TypeOf v Is String, Regex.IsMatch(CStr(v), "^\s*(1|true|y)", RegexOptions.IgnoreCase), Convert.ToDouble(v) <> 0)
                    Case MONEYN, DECN : Return If(TypeOf v Is String, Decimal.Parse(CStr(v), NumberStyles.Float, Inv), Convert.ToDecimal(v, Inv))
                    Case FLTN : Return Convert.ToDouble(v, Inv)
                    Case DATETIMN
                        Dim d = ToDate(v)
                        If Not d.HasValue Then Log("not a date: '" & Convert.ToString(v, Inv) & "', sent as NULL")
                        Return If(d.HasValue, CObj(d.Value), Nothing)
                    Case VARBIN, IMAGE : Return If(TypeOf v Is Byte(), v, System.Text.Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                End Select
                If TypeOf v Is DateTime Then Return Iso(CDate(v))
                If TypeOf v Is Byte() Then Return System.Text.Encoding.UTF8.GetString(CType(v, Byte()))
                Return If(TypeOf v Is Double, CDbl(v).ToString("R", Inv), Convert.ToString(v, Inv))
            Catch ex As Exception
                Log("value '" & Convert.ToString(v, Inv) & "' does not fit column " & c.Name & ", sent as NULL")
                Return Nothing
            End Try
        End Function
    End Class

End Namespace
