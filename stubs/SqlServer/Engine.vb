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

    ' A result column: T is the TDS type byte; Size is the fixed length, or the declared length (-1 = max).
    Friend Class Col
        Public Name As String, T As Byte, Size As Integer, Scale As Integer
    End Class

    Friend Class ResultSet
        Public Cols As New List(Of Col), Rows As New List(Of Object())
    End Class

    ' A statement without rows: rows affected (-1 = no count) and the TDS command code.
    Friend Class Counted
        Public Count As Long, Cmd As Integer
    End Class

    Friend Class Failure
        Public Number As Integer, Message As String
    End Class

    Friend Module TdsType
        Public Const INTN As Byte = &H26, BITN As Byte = &H68, DECN As Byte = &H6A, FLTN As Byte = &H6D, MONEYN As Byte = &H6E,
            DATETIMN As Byte = &H6F, NVARCHAR As Byte = &HE7, VARCHAR As Byte = &HA7, VARBIN As Byte = &HA5, TEXT As Byte = &H23,
            NTEXT As Byte = &H63, IMAGE As Byte = &H22
    End Module

    Friend Class Engine
        Private ReadOnly _cn As SqliteConnection, _lock As New Object
        Private _textCols As New HashSet(Of String)
        Private Shared ReadOnly LogLock As New Object
        Private Shared _registered As Boolean
        Private Shared ReadOnly TypeRx As New Regex("^\s*(\w+)\s*(?:\(\s*(-?\d+|max)\s*(?:,\s*(\d+))?\s*\))?")
        Private Shared ReadOnly Unnamed As New Regex("^$|^(null|[-+]?[\d.]+(e[-+]?\d+)?|x'.*)$|[(+\-*/|=<>']", RegexOptions.IgnoreCase)

        Private Class Ctx
            Public P As Dictionary(Of String, Object), S As SessionState, Out As New List(Of Object), Sql As String
        End Class

        Public Shared Sub Log(msg As String)
            SyncLock LogLock
                Console.Error.WriteLine("[SqlServer stand-in] " & msg)
            End SyncLock
        End Sub

        ' Opens dbFile; a missing file is created by running scriptFolder's *.sql files in name order (GO separates batches).
        Public Sub New(dbFile As String, scriptFolder As String)
            SyncLock LogLock
                If Not _registered Then
                    For Each ty In GetType(Fn).Assembly.GetTypes().Where(Function(x) x.IsSubclassOf(GetType(Fn)) AndAlso Not x.IsAbstract)
                        SqliteFunction.RegisterFunction(ty)
                    Next
                    _registered = True
                End If
            End SyncLock
            Dim fresh = Not File.Exists(dbFile)
            If fresh Then Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(dbFile)))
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

        ' Names of columns that have a text type in every table (for translating + to ||).
        Private Sub LoadSchema()
            Dim kinds As New Dictionary(Of String, Boolean), tables As New List(Of String)
            Using c = _cn.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table'"
                Using r = c.ExecuteReader()
                    While r.Read() : tables.Add(r.GetString(0)) : End While
                End Using
                For Each t In tables
                    c.CommandText = "PRAGMA table_info(""" & t.Replace("""", """""") & """)"
                    Using r = c.ExecuteReader()
                        While r.Read()
                            Dim n = r.GetString(1).ToLowerInvariant(), txt = IsTextType(Convert.ToString(r.GetValue(2)).ToLowerInvariant())
                            kinds(n) = txt AndAlso (Not kinds.ContainsKey(n) OrElse kinds(n))
                        End While
                    End Using
                Next
            End Using
            _textCols = New HashSet(Of String)(kinds.Where(Function(k) k.Value).Select(Function(k) k.Key))
        End Sub

        ' Runs one batch; prms holds sp_executesql parameters by lower-case name (with @).
        ' Returns ResultSet / Counted items, ending with a Failure if a statement failed.
        Public Function Run(sql As String, prms As Dictionary(Of String, Object), st As SessionState) As List(Of Object)
            Dim c As New Ctx With {.P = prms, .S = st}
            SyncLock _lock
                Try
                    Dim toks = Tokenize(sql)
                    If toks.Count > 1 AndAlso (toks(0).Eq("CREATE") OrElse toks(0).Eq("ALTER")) AndAlso
                       {"FUNCTION", "PROCEDURE", "PROC", "TRIGGER"}.Contains(toks(1).Text.ToUpperInvariant()) Then
                        Log("ignored (not supported): " & Join(toks.Take(3)))
                        Return c.Out
                    End If
                    Dim items = SplitBatch(toks), i = 0
                    While i < items.Count : ExecItem(items, i, True, c) : End While
                Catch ex As Exception
                    Dim num = If(TypeOf ex Is SqlError, CType(ex, SqlError).Number, 50000), msg = ex.Message
                    If TypeOf ex Is SqliteException Then
                        msg = msg.Trim().Split(ChrW(10)).Last().Trim()
                        For Each k In {"no such table|208", "no such column|207", "UNIQUE|2627", "NOT NULL|515", "syntax error|102"}
                            If msg.Contains(k.Split("|"c)(0)) Then num = CInt(k.Split("|"c)(1))
                        Next
                    End If
                    Log("failed: " & msg & vbLf & "  sql: " & sql.Trim() & If(c.Sql IsNot Nothing, vbLf & "  as SQLite: " & c.Sql, ""))
                    c.Out.Add(New Failure With {.Number = num, .Message = msg})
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
                    If i < items.Count AndAlso items(i).Kind = "ELSE" Then
                        i += 1
                        If i < items.Count Then ExecItem(items, i, run AndAlso Not ok, c)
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

        Private Sub Check()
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
                    If s2 = "NOCOUNT" Then c.S.NoCount = t.Last().Eq("ON")
                    If s2 = "FMTONLY" Then c.S.FmtOnly = t.Last().Eq("ON")
                    Return
                Case "USE", "PRINT", "BEGIN", "COMMIT", "ROLLBACK", "SAVE", "RETURN", "GRANT", "REVOKE", "DENY", "CHECKPOINT"
                    Return   ' no transactions: every statement autocommits
                Case "DECLARE", "EXEC", "EXECUTE"
                    Throw New SqlError(f & " is not supported by the SQL Server stand-in.", 50000)
                Case "TRUNCATE"
                    t = Tokenize("DELETE FROM").Concat(t.Skip(2)).ToList()
                Case "INSERT"
                    If Not t(1).Eq("INTO") Then t.Insert(1, New Tok(TK.Word, "INTO"))
                Case "DELETE"
                    If Not t(1).Eq("FROM") Then t.Insert(1, New Tok(TK.Word, "FROM"))
                Case "CREATE"
                    If s2 = "TABLE" Then
                        If c.S.FmtOnly Then Return
                        For Each s In CreateTable(t, _textCols)
                            c.Sql = s : NonQuery(s)
                        Next
                        c.Out.Add(New Counted With {.Count = -1})
                        LoadSchema()
                        Return
                    End If
                    t = t.Where(Function(x) Not (x.Eq("CLUSTERED") OrElse x.Eq("NONCLUSTERED"))).ToList()
            End Select
            If c.S.FmtOnly AndAlso f <> "SELECT" Then Return
            Dim q = Translate(t, _textCols)
            c.Sql = Join(q)
            Dim code = If(f = "SELECT", &HC1, If(f = "INSERT", &HC3, If(f = "DELETE" OrElse f = "TRUNCATE", &HC4, If(f = "UPDATE", &HC5, 0))))
            Using cmd = Command(c.Sql, q, c)
                Dim r = cmd.ExecuteReader()
                If r.FieldCount > 0 Then
                    c.Out.Add(ReadRows(r, c.S.FmtOnly))
                    r.Close()
                Else
                    r.Close()
                    c.Out.Add(New Counted With {.Count = If(code = 0, -1, r.RecordsAffected), .Cmd = code})
                End If
                Check()
            End Using
            If f = "CREATE" OrElse f = "ALTER" OrElse f = "DROP" Then LoadSchema()
        End Sub

        Private Function ReadRows(r As SqliteDataReader, fmtOnly As Boolean) As ResultSet
            Dim n = r.FieldCount, rs As New ResultSet, rows = rs.Rows
            Dim names = Enumerable.Range(0, n).Select(Function(i) r.GetName(i)).ToArray()
            Dim decl = Enumerable.Range(0, n).Select(Function(i) If(r.GetDataTypeName(i), "")).ToArray()
            While Not fmtOnly AndAlso r.Read()
                Dim row(n - 1) As Object
                For i = 0 To n - 1 : row(i) = Raw(r, i) : Next
                rows.Add(row)
            End While
            For i = 0 To n - 1
                Dim c = MakeCol(names(i), decl(i), rows, i), max = 0L
                For Each row In rows
                    Dim v = Fit(c, row(i))
                    row(i) = v
                    If TypeOf v Is String Then max = Math.Max(max, CStr(v).Length)
                    If TypeOf v Is Byte() Then max = Math.Max(max, CType(v, Byte()).Length)
                    If TypeOf v Is Long AndAlso c.Size < 8 AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue) Then c.Size = 8
                Next
                If c.T = NVARCHAR OrElse c.T = VARCHAR OrElse c.T = VARBIN Then
                    If c.Size >= 0 AndAlso max > c.Size Then c.Size = If(max > If(c.T = NVARCHAR, 4000, 8000), -1, CInt(max))
                End If
                rs.Cols.Add(c)
            Next
            Return rs
        End Function

        ' The stored value; Mono.Data.Sqlite converts by declared type, which fails on text it cannot parse.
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

        ' The TDS type of a column: from the declared type of a table column, else from the values.
        Private Shared Function MakeCol(name As String, decl As String, rows As List(Of Object()), i As Integer) As Col
            Dim c As New Col With {.Name = If(Unnamed.IsMatch(name), "", name), .Size = 4, .T = INTN}
            Dim m = TypeRx.Match(decl.ToLowerInvariant())
            Dim a1 = If(m.Groups(2).Success, If(m.Groups(2).Value = "max", -1, CInt(m.Groups(2).Value)), 0)
            Select Case m.Groups(1).Value
                Case "int", "integer", "mediumint"
                Case "bigint" : c.Size = 8
                Case "smallint" : c.Size = 2
                Case "tinyint" : c.Size = 1
                Case "bit", "boolean" : c.T = BITN : c.Size = 1
                Case "money", "smallmoney" : c.T = MONEYN : c.Size = 8
                Case "decimal", "numeric" : c.T = DECN : c.Size = 17 : c.Scale = If(m.Groups(3).Success, CInt(m.Groups(3).Value), 0)
                Case "float", "double" : c.T = FLTN : c.Size = 8
                Case "real" : c.T = FLTN
                Case "datetime", "smalldatetime", "date", "datetime2" : c.T = DATETIMN : c.Size = 8
                Case "char", "varchar" : c.T = VARCHAR : c.Size = If(a1 = 0, 1, a1)
                Case "nchar", "nvarchar", "sysname", "uniqueidentifier", "time", "xml" : c.T = NVARCHAR : c.Size = If(a1 = 0, 128, a1)
                Case "text" : c.T = TEXT
                Case "ntext" : c.T = NTEXT
                Case "image" : c.T = IMAGE
                Case "binary", "varbinary", "blob" : c.T = VARBIN : c.Size = If(a1 = 0, 1, a1)
                Case Else
                    Dim str = False, dt = True, num = False, dbl = False, bin = False
                    For Each row In rows
                        Dim v = row(i)
                        If v Is Nothing Then Continue For
                        If TypeOf v Is String Then
                            str = True : dt = dt AndAlso IsoRx.IsMatch(CStr(v))
                        ElseIf TypeOf v Is Byte() Then
                            bin = True
                        ElseIf TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                            dbl = True
                        ElseIf TypeOf v Is DateTime Then
                            str = True
                        Else
                            num = True
                        End If
                    Next
                    If bin Then
                        c.T = VARBIN : c.Size = -1
                    ElseIf str AndAlso dt AndAlso Not num AndAlso Not dbl Then
                        c.T = DATETIMN : c.Size = 8
                    ElseIf str Then
                        c.T = NVARCHAR : c.Size = 4000
                    ElseIf dbl Then
                        c.T = FLTN : c.Size = 8
                    End If
            End Select
            Return c
        End Function

        ' Converts a stored value to the .NET type the column's TDS type is written from (Nothing = NULL).
        Private Shared Function Fit(c As Col, v As Object) As Object
            If v Is Nothing Then Return Nothing
            Try
                Select Case c.T
                    Case INTN
                        If TypeOf v Is String Then Return CLng(Math.Truncate(Decimal.Parse(CStr(v).Trim(), NumberStyles.Float, Inv)))
                        If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return CLng(Math.Truncate(Convert.ToDouble(v)))
                        Return Convert.ToInt64(v)
                    Case BITN
                        If TypeOf v Is String Then Return {"1", "true", "y", "yes"}.Contains(CStr(v).Trim().ToLowerInvariant())
                        Return Convert.ToDouble(v) <> 0
                    Case MONEYN, DECN
                        Return If(TypeOf v Is String, Decimal.Parse(CStr(v).Trim(), NumberStyles.Float, Inv), Convert.ToDecimal(v, Inv))
                    Case FLTN
                        Return Convert.ToDouble(v, Inv)
                    Case DATETIMN
                        Dim d = ToDate(v)
                        If d.HasValue Then Return d.Value
                        Log("not a date: '" & Convert.ToString(v, Inv) & "', sent as NULL")
                        Return Nothing
                    Case VARBIN, IMAGE
                        Return If(TypeOf v Is Byte(), v, System.Text.Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                    Case Else
                        If TypeOf v Is DateTime Then Return Iso(CDate(v))
                        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
                        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
                        If TypeOf v Is Byte() Then Return System.Text.Encoding.UTF8.GetString(CType(v, Byte()))
                        Return Convert.ToString(v, Inv)
                End Select
            Catch ex As Exception
                Log("value '" & Convert.ToString(v, Inv) & "' does not fit column " & c.Name & ", sent as NULL")
                Return Nothing
            End Try
        End Function
    End Class

End Namespace
