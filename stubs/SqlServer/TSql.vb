' Stand-in for Microsoft SQL Server (for the RenlaRex tests and runs), not the real product.
' Tokenizes T-SQL, splits a batch into statements and control-flow words, and translates a statement to SQLite.
Imports System.Text

Namespace Global.SqlServerStandIn

    Friend Enum TK
        Word
        Quoted
        Str
        Num
        Var
        Op
    End Enum

    Friend Class Tok
        Public Kind As TK, Text As String

        Public Sub New(kind As TK, text As String)
            Me.Kind = kind : Me.Text = text
        End Sub

        Public Function Eq(s As String) As Boolean
            Return (Kind = TK.Word OrElse Kind = TK.Op) AndAlso String.Equals(Text, s, StringComparison.OrdinalIgnoreCase)
        End Function

        Public ReadOnly Property IsName As Boolean
            Get
                Return Kind = TK.Word OrElse Kind = TK.Quoted
            End Get
        End Property

        Public Overrides Function ToString() As String
            Select Case Kind
                Case TK.Str : Return "'" & Text.Replace("'", "''") & "'"
                Case TK.Quoted : Return """" & Text.Replace("""", """""") & """"
                Case Else : Return Text
            End Select
        End Function
    End Class

    ' One statement ("S"), an IF condition ("IF"), or BEGIN / END / ELSE of a batch.
    Friend Class Item
        Public Kind As String, Toks As List(Of Tok)
    End Class

    Friend Module TSql
        Private ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "TRUNCATE", "SET", "PRINT", "EXEC",
            "EXECUTE", "DECLARE", "USE", "BEGIN", "COMMIT", "ROLLBACK", "SAVE", "RETURN", "GRANT", "REVOKE", "DENY"}
        Private ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "PAGLOCK"}
        Private ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"ISNULL", "ifnull"}, {"SUBSTRING", "substr"}, {"LEFT", "tsql_left"}, {"RIGHT", "tsql_right"},
            {"DATALENGTH", "length"}, {"SCOPE_IDENTITY", "last_insert_rowid"}, {"SYSDATETIME", "getdate"},
            {"CEILING", "ceil"}}
        Private ReadOnly StrFuncs As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "LTRIM", "RTRIM", "TRIM", "UPPER", "LOWER", "SUBSTR", "REPLACE", "TSQL_LEFT", "TSQL_RIGHT", "DATENAME"}
        Public ServerName As String = Environment.MachineName

        Public Function Tokenize(sql As String) As List(Of Tok)
            Dim r As New List(Of Tok), i = 0, n = sql.Length
            While i < n
                Dim c = sql(i), nx = If(i + 1 < n, sql(i + 1), ChrW(0)), j = i + 1
                If Char.IsWhiteSpace(c) Then
                    i = j
                ElseIf c = "-"c AndAlso nx = "-"c Then
                    j = sql.IndexOf(ChrW(10), i) : i = If(j < 0, n, j)
                ElseIf c = "/"c AndAlso nx = "*"c Then
                    j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal) : i = If(j < 0, n, j + 2)
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                    i = If(c = "'"c, j, j + 1)
                    Dim sb As New StringBuilder
                    While i < n AndAlso Not (sql(i) = "'"c AndAlso (i + 1 >= n OrElse sql(i + 1) <> "'"c))
                        sb.Append(sql(i)) : i += If(sql(i) = "'"c, 2, 1)
                    End While
                    r.Add(New Tok(TK.Str, sb.ToString())) : i += 1
                ElseIf c = "["c OrElse c = """"c Then
                    j = sql.IndexOf(If(c = "["c, "]"c, """"c), j) : If j < 0 Then j = n
                    r.Add(New Tok(TK.Quoted, sql.Substring(i + 1, j - i - 1))) : i = j + 1
                ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then
                    j = i + 2
                    While j < n AndAlso Uri.IsHexDigit(sql(j)) : j += 1 : End While
                    r.Add(New Tok(TK.Num, "X'" & sql.Substring(i + 2, j - i - 2) & "'")) : i = j
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                    j = i
                    While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c) : j += 1 : End While
                    If j + 1 < n AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso (Char.IsDigit(sql(j + 1)) OrElse
                        ((sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c) AndAlso j + 2 < n AndAlso Char.IsDigit(sql(j + 2)))) Then
                        j += 2
                        While j < n AndAlso Char.IsDigit(sql(j)) : j += 1 : End While
                    End If
                    r.Add(New Tok(TK.Num, sql.Substring(i, j - i))) : i = j   ' "5where" becomes 5 and where
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse "_@#$".IndexOf(sql(j)) >= 0) : j += 1 : End While
                    r.Add(New Tok(If(c = "@"c, TK.Var, TK.Word), sql.Substring(i, j - i))) : i = j
                Else
                    Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                    If Array.IndexOf({"<=", ">=", "<>", "!=", "||", "!<", "!>"}, two) >= 0 Then
                        r.Add(New Tok(TK.Op, If(two = "!<", ">=", If(two = "!>", "<=", two)))) : i += 2
                    Else
                        r.Add(New Tok(TK.Op, c.ToString())) : i += 1
                    End If
                End If
            End While
            Return r
        End Function

        Public Function Join(t As IEnumerable(Of Tok)) As String
            Dim sb As New StringBuilder, prev As Tok = Nothing
            For Each k In t
                Dim glue = prev Is Nothing OrElse (k.Kind = TK.Op AndAlso (k.Text = "," OrElse k.Text = ")" OrElse k.Text = ".")) OrElse
                           (prev.Kind = TK.Op AndAlso (prev.Text = "(" OrElse prev.Text = "."))
                If Not glue Then sb.Append(" "c)
                sb.Append(k.ToString()) : prev = k
            Next
            Return sb.ToString()
        End Function

        ' Index of the parenthesis closing the one at index i (or the list end).
        Public Function Match(t As List(Of Tok), i As Integer) As Integer
            Dim d = 0
            For k = i To t.Count - 1
                If t(k).Eq("(") Then d += 1
                If t(k).Eq(")") Then d -= 1 : If d = 0 Then Return k
            Next
            Return t.Count
        End Function

        ' Splits t(a..b-1) on commas at the top level.
        Public Function SplitTop(t As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
            Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}, d = 0
            For k = a To b - 1
                If t(k).Eq("(") Then d += 1
                If t(k).Eq(")") Then d -= 1
                If d = 0 AndAlso t(k).Eq(",") Then r.Add(New List(Of Tok)) Else r(r.Count - 1).Add(t(k))
            Next
            Return r
        End Function

        ' T-SQL needs no separators between statements: a statement keyword at the top level starts a new one.
        Public Function SplitBatch(t As List(Of Tok)) As List(Of Item)
            Dim items As New List(Of Item), cur As New List(Of Tok), depth = 0, cases = 0, inCond = False
            Dim flush = Sub()
                            If cur.Count > 0 Then items.Add(New Item With {.Kind = If(inCond, "IF", "S"), .Toks = cur})
                            cur = New List(Of Tok) : inCond = False
                        End Sub
            For i = 0 To t.Count - 1
                Dim k = t(i), u = If(k.Kind = TK.Word, k.Text.ToUpperInvariant(), "")
                If k.Eq("(") Then depth += 1
                If k.Eq(")") Then depth -= 1
                If depth = 0 AndAlso u <> "" Then
                    If u = "CASE" Then
                        cases += 1
                    ElseIf u = "END" AndAlso cases > 0 Then
                        cases -= 1
                    ElseIf cases = 0 AndAlso (u = "IF" OrElse u = "ELSE" OrElse u = "END" OrElse
                           (u = "BEGIN" AndAlso Not (i + 1 < t.Count AndAlso (t(i + 1).Eq("TRAN") OrElse t(i + 1).Eq("TRANSACTION"))))) Then
                        flush()
                        If u = "IF" Then inCond = True Else items.Add(New Item With {.Kind = u})
                        Continue For
                    ElseIf cases = 0 AndAlso StartWords.Contains(u) AndAlso cur.Count > 0 AndAlso (inCond OrElse Not Continues(cur, u, t(i - 1))) Then
                        flush()
                    End If
                End If
                If depth = 0 AndAlso k.Eq(";") Then flush() Else cur.Add(k)
            Next
            flush()
            Return items
        End Function

        Private Function Continues(cur As List(Of Tok), u As String, prev As Tok) As Boolean
            Dim f = cur(0).Text.ToUpperInvariant()
            If prev.Eq("ON") OrElse f = "GRANT" OrElse f = "REVOKE" OrElse f = "DENY" Then Return True
            If u = "SELECT" Then
                If prev.Eq("UNION") OrElse prev.Eq("ALL") OrElse prev.Eq("EXCEPT") OrElse prev.Eq("INTERSECT") OrElse f = "CREATE" Then Return True
                Return f = "INSERT" AndAlso Not cur.Any(Function(x) x.Eq("VALUES") OrElse x.Eq("SELECT"))
            End If
            If u = "SET" Then Return (f = "UPDATE" AndAlso Not cur.Any(Function(x) x.Eq("SET"))) OrElse prev.Eq("DELETE") OrElse prev.Eq("UPDATE")
            Return False
        End Function

        Private Function W(s As String) As Tok
            Return New Tok(TK.Word, s)
        End Function

        Private Function O(s As String) As Tok
            Return New Tok(TK.Op, s)
        End Function

        ' Translates one T-SQL statement (or expression) to SQLite tokens. textCols: columns of a text type.
        Public Function Translate(src As List(Of Tok), textCols As HashSet(Of String)) As List(Of Tok)
            Dim t As New List(Of Tok)
            For i = 0 To src.Count - 1   ' drop dbo. / db.dbo. / db.. prefixes and table hints
                Dim k = src(i)
                If k.IsName AndAlso i + 2 < src.Count AndAlso src(i + 1).Eq(".") Then
                    If k.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) Then i += 1 : Continue For
                    If src(i + 2).Eq(".") Then i += 2 : Continue For
                    If (src(i + 2).IsName AndAlso src(i + 2).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso
                        i + 3 < src.Count AndAlso src(i + 3).Eq(".")) Then i += 1 : Continue For
                End If
                If k.Eq("WITH") AndAlso i + 2 < src.Count AndAlso src(i + 1).Eq("(") AndAlso Hints.Contains(src(i + 2).Text) Then i = Match(src, i + 1) : Continue For
                If k.Eq("(") AndAlso i + 2 < src.Count AndAlso Hints.Contains(src(i + 1).Text) AndAlso src(i + 2).Eq(")") Then i += 2 : Continue For
                t.Add(k)
            Next
            Dim i2 = 0
            While i2 < t.Count
                Dim k = t(i2), fn = k.Kind = TK.Word AndAlso i2 + 1 < t.Count AndAlso t(i2 + 1).Eq("(")
                Dim u = k.Text.ToUpperInvariant()
                If k.Kind = TK.Var Then
                    Select Case u
                        Case "@@SERVERNAME" : t(i2) = New Tok(TK.Str, ServerName)
                        Case "@@VERSION" : t(i2) = New Tok(TK.Str, "Microsoft SQL Server stand-in (SQLite)")
                        Case "@@SPID" : t(i2) = New Tok(TK.Num, "51")
                        Case "@@TRANCOUNT" : t(i2) = New Tok(TK.Num, "0")
                        Case "@@IDENTITY", "@@ROWCOUNT"
                            t(i2) = W(If(u = "@@IDENTITY", "last_insert_rowid", "changes")) : t.InsertRange(i2 + 1, {O("("), O(")")})
                        Case Else : t(i2) = New Tok(TK.Var, k.Text.ToLowerInvariant())
                    End Select
                ElseIf k.Kind = TK.Str Then
                    Dim d = Dates.NormLiteral(k.Text)
                    If d IsNot Nothing Then t(i2) = New Tok(TK.Str, d)
                ElseIf fn AndAlso Renames.ContainsKey(u) Then
                    t(i2) = W(Renames(u))
                ElseIf fn AndAlso (u = "DATEADD" OrElse u = "DATEDIFF" OrElse u = "DATEPART" OrElse u = "DATENAME") AndAlso
                       i2 + 2 < t.Count AndAlso t(i2 + 2).IsName Then
                    t(i2 + 2) = New Tok(TK.Str, t(i2 + 2).Text.ToLowerInvariant())
                ElseIf fn AndAlso u = "CONVERT" Then   ' CONVERT(type, x[, style]) -> tsql_convert('type', x[, style])
                    Dim e = Match(t, i2 + 1), c = i2 + 2
                    While c < e AndAlso Not t(c).Eq(",") : c += 1 : End While
                    Dim typ = String.Concat(t.GetRange(i2 + 2, c - i2 - 2).Select(Function(x) x.Text))
                    t.RemoveRange(i2 + 2, c - i2 - 2) : t.Insert(i2 + 2, New Tok(TK.Str, typ)) : t(i2) = W("tsql_convert")
                ElseIf fn AndAlso u = "CAST" Then      ' CAST(x AS type) -> tsql_cast(x, 'type')
                    Dim e = Match(t, i2 + 1), a = e - 1, d = 0
                    While a > i2 + 1 AndAlso Not (d = 0 AndAlso t(a).Eq("AS"))
                        If t(a).Eq(")") Then d += 1
                        If t(a).Eq("(") Then d -= 1
                        a -= 1
                    End While
                    Dim typ = String.Concat(t.GetRange(a + 1, e - a - 1).Select(Function(x) x.Text))
                    t.RemoveRange(a, e - a) : t.InsertRange(a, {O(","), New Tok(TK.Str, typ)}) : t(i2) = W("tsql_cast")
                ElseIf u = "TOP" AndAlso i2 > 0 AndAlso (t(i2 - 1).Eq("SELECT") OrElse t(i2 - 1).Eq("DISTINCT") OrElse t(i2 - 1).Eq("ALL")) Then
                    Dim n As List(Of Tok), j As Integer
                    If t(i2 + 1).Eq("(") Then
                        j = Match(t, i2 + 1) : n = t.GetRange(i2 + 2, j - i2 - 2) : j += 1
                    Else
                        n = t.GetRange(i2 + 1, 1) : j = i2 + 2
                    End If
                    If j < t.Count AndAlso t(j).Eq("PERCENT") Then j += 1
                    If j + 1 < t.Count AndAlso t(j).Eq("WITH") AndAlso t(j + 1).Eq("TIES") Then j += 2
                    t.RemoveRange(i2, j - i2)
                    Dim e = i2, dd = 0
                    While e < t.Count
                        If t(e).Eq("(") Then dd += 1
                        If t(e).Eq(")") Then dd -= 1 : If dd < 0 Then Exit While
                        e += 1
                    End While
                    t.InsertRange(e, {W("LIMIT")}.Concat(n))
                    Continue While
                End If
                i2 += 1
            End While
            For i = 1 To t.Count - 2   ' + on strings -> ||
                If t(i).Kind = TK.Op AndAlso t(i).Text = "+" AndAlso (Stringy(t, i - 1, True, textCols) OrElse Stringy(t, i + 1, False, textCols)) Then t(i) = O("||")
            Next
            Return t
        End Function

        Private Function IsTextCol(t As List(Of Tok), k As Integer, textCols As HashSet(Of String)) As Boolean
            Return t(k).IsName AndAlso Not (k + 1 < t.Count AndAlso (t(k + 1).Eq("(") OrElse t(k + 1).Eq("."))) AndAlso
                   textCols.Contains(t(k).Text.ToLowerInvariant())
        End Function

        ' Is the operand ending (left) or starting (right) at index k a string?
        Private Function Stringy(t As List(Of Tok), k As Integer, left As Boolean, textCols As HashSet(Of String)) As Boolean
            Dim a = k, b = k
            If t(k).Kind = TK.Str Then Return True
            If left AndAlso t(k).Eq(")") Then
                Dim d = 0
                For a = k To 0 Step -1
                    If t(a).Eq(")") Then d += 1
                    If t(a).Eq("(") Then d -= 1 : If d = 0 Then Exit For
                Next
            ElseIf Not left AndAlso t(k).IsName AndAlso k + 2 < t.Count AndAlso t(k + 1).Eq(".") Then
                Return IsTextCol(t, k + 2, textCols)
            ElseIf Not left AndAlso (t(k).Eq("(") OrElse (t(k).Kind = TK.Word AndAlso k + 1 < t.Count AndAlso t(k + 1).Eq("("))) Then
                a = If(t(k).Eq("("), k, k + 1) : b = Match(t, a)
            Else
                Return IsTextCol(t, k, textCols)
            End If
            If a < 0 OrElse b >= t.Count Then Return False
            Dim f = If(a > 0 AndAlso t(a - 1).Kind = TK.Word, t(a - 1).Text.ToUpperInvariant(), "")
            If StrFuncs.Contains(f) Then Return True
            If f = "TSQL_CONVERT" OrElse f = "TSQL_CAST" Then
                Dim typ = t(If(f = "TSQL_CONVERT", a + 1, b - 1)).Text.ToLowerInvariant()
                Return typ.Contains("char") OrElse typ.Contains("text")
            End If
            If f <> "" AndAlso f <> "IFNULL" AndAlso f <> "COALESCE" AndAlso f <> "CASE" AndAlso f <> "MAX" AndAlso f <> "MIN" Then Return False
            For j = a + 1 To b - 1
                If t(j).Kind = TK.Str OrElse IsTextCol(t, j, textCols) Then Return True
            Next
            Return False
        End Function

        Public Function IsTextType(typ As String) As Boolean
            Return typ.Contains("char") OrElse typ.Contains("text") OrElse typ.StartsWith("sysname") OrElse typ.StartsWith("uniqueidentifier")
        End Function

        ' CREATE TABLE: keeps the declared T-SQL types (results are typed from them), IDENTITY becomes
        ' INTEGER PRIMARY KEY AUTOINCREMENT, text columns get COLLATE NOCASE, datetime columns a normalising trigger.
        Public Function CreateTable(src As List(Of Tok), textCols As HashSet(Of String)) As List(Of String)
            Dim t = Translate(src, textCols)
            Dim p = t.FindIndex(Function(x) x.Eq("(")), e = Match(t, p)
            Dim tname = t(p - 1).Text, q = Function(s As String) """" & s.Replace("""", """""") & """"
            Dim defs = SplitTop(t, p + 1, e), outDefs As New List(Of String), dts As New List(Of String), ident = ""
            Dim isCons = Function(d As List(Of Tok)) d(0).Eq("CONSTRAINT") OrElse d(0).Eq("PRIMARY") OrElse d(0).Eq("UNIQUE") OrElse d(0).Eq("FOREIGN") OrElse d(0).Eq("CHECK")
            ' IDENTITY becomes the rowid alias unless the primary key is on other columns
            Dim idDef = defs.FirstOrDefault(Function(x) x.Count > 1 AndAlso Not isCons(x) AndAlso x.Any(Function(y) y.Eq("IDENTITY")))
            If idDef IsNot Nothing Then
                ident = idDef(0).Text
                For Each d In defs.Where(Function(x) x IsNot idDef AndAlso x.Any(Function(y) y.Eq("PRIMARY")))
                    Dim k = d.FindIndex(Function(x) x.Eq("(")), cols = If(k < 0, New List(Of Tok), d.GetRange(k + 1, Match(d, k) - k - 1))
                    cols.RemoveAll(Function(x) x.Eq("ASC") OrElse x.Eq("DESC"))
                    If Not isCons(d) OrElse cols.Count <> 1 OrElse cols(0).Text <> ident Then ident = ""
                Next
            End If
            For Each d In defs.Where(Function(x) x.Count > 0)
                Dim r As New List(Of Tok), k = 0
                Dim typ = ""
                If isCons(d) Then
                    If ident <> "" AndAlso d.Any(Function(x) x.Eq("PRIMARY")) Then Continue For
                Else
                    typ = d(1).Text.ToLowerInvariant() : k = 2
                    If d.Count > 2 AndAlso d(2).Eq("(") Then
                        Dim m = Match(d, 2)
                        typ &= "(" & String.Join(",", d.GetRange(3, m - 3).Where(Function(x) Not x.Eq(",")).Select(Function(x) If(x.Eq("max"), "-1", x.Text))) & ")"
                        k = m + 1
                    End If
                End If
                While k < d.Count
                    Dim x = d(k)
                    If x.Eq("CLUSTERED") OrElse x.Eq("NONCLUSTERED") OrElse x.Eq("ROWGUIDCOL") Then
                        k += 1
                    ElseIf x.Eq("IDENTITY") OrElse x.Eq("WITH") Then
                        k += 1 : If k < d.Count AndAlso d(k).Eq("(") Then k = Match(d, k) + 1
                    ElseIf x.Eq("COLLATE") OrElse (x.Eq("ON") AndAlso k + 1 < d.Count AndAlso d(k + 1).Text.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase)) Then
                        k += 2
                    ElseIf typ <> "" AndAlso d(0).Text = ident AndAlso x.Eq("PRIMARY") Then
                        k += 2
                    ElseIf x.Eq("getdate") AndAlso k + 2 < d.Count AndAlso d(k + 2).Eq(")") Then
                        r.Add(W("(datetime('now','localtime'))")) : k += 3
                    Else
                        r.Add(x) : k += 1
                    End If
                End While
                If typ = "" Then
                    outDefs.Add(Join(r))
                Else
                    If d(0).Text = ident Then
                        typ = "INTEGER PRIMARY KEY AUTOINCREMENT"
                    ElseIf IsTextType(typ) Then
                        typ &= " COLLATE NOCASE"
                    ElseIf typ.StartsWith("datetime") OrElse typ.StartsWith("smalldatetime") OrElse typ = "date" Then
                        dts.Add(q(d(0).Text))
                    End If
                    outDefs.Add(q(d(0).Text) & " " & typ & If(r.Count > 0, " " & Join(r), ""))
                End If
            Next
            Dim res As New List(Of String) From {"CREATE TABLE " & q(tname) & " (" & String.Join(", ", outDefs) & ")"}
            If dts.Count > 0 Then
                Dim cond = String.Join(" OR ", dts.Select(Function(c) "normdt(new." & c & ") IS NOT new." & c))
                Dim sets = String.Join(", ", dts.Select(Function(c) c & " = normdt(" & c & ")"))
                For Each ev In {"INSERT", "UPDATE"}
                    res.Add("CREATE TRIGGER " & q(tname & "_dt_" & ev.ToLowerInvariant()) & " AFTER " & ev & " ON " & q(tname) & " WHEN " & cond &
                            " BEGIN UPDATE " & q(tname) & " SET " & sets & " WHERE rowid = new.rowid; END")
                Next
            End If
            Return res
        End Function
    End Module

End Namespace
