' Stand-in for Microsoft SQL Server (for the RenlaRex tests and runs), not the real product.
' Tokenizes T-SQL, splits a batch into statements and control-flow words, and translates a statement to SQLite.
Imports System.Text.RegularExpressions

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

        Public Function IsName() As Boolean
            Return Kind = TK.Word OrElse Kind = TK.Quoted
        End Function

        Public Overrides Function ToString() As String
            If Kind = TK.Str Then Return "'" & Text.Replace("'", "''") & "'"
            Return If(Kind = TK.Quoted, """" & Text.Replace("""", """""") & """", Text)
        End Function
    End Class

    ' One statement ("S"), an IF condition ("IF"), or BEGIN / END / ELSE of a batch.
    Friend Class Item
        Public Kind As String, Toks As List(Of Tok)
    End Class

    Friend Module TSql
        Public ServerName As String = Environment.MachineName
        Private ReadOnly TokRx As New Regex("\s+|--[^\n]*|/\*.*?(?:\*/|$)|(?<s>N?'(?:[^']|'')*'?)|(?<q>\[[^\]]*\]?|""[^""]*""?)|" &
            "(?<n>0x[0-9a-f]*|(?:\d+\.?\d*|\.\d+)(?:e[-+]?\d+)?)|(?<v>@@?[\w#$]*)|(?<w>[\p{L}_#][\w@#$]*)|<=|>=|<>|!=|\|\||.",
            RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"SELECT", "INSERT", "UPDATE",
            "DELETE", "CREATE", "DROP", "ALTER", "TRUNCATE", "SET", "PRINT", "EXEC", "EXECUTE", "DECLARE", "USE", "BEGIN", "COMMIT", "ROLLBACK"}
        Private ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK"}
        ''' <summary>
        ''' DATALENGTH becomes SQLite length, which counts the characters of a text value, whereas
        ''' SQL Server's DATALENGTH counts bytes: N'abc' gives 3 here and 6 there.
        ''' </summary>
        Private ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"ISNULL", "ifnull"},
            {"SUBSTRING", "substr"}, {"DATALENGTH", "length"}, {"SCOPE_IDENTITY", "last_insert_rowid"}}

        Public Function Tokenize(sql As String) As List(Of Tok)
            Dim r As New List(Of Tok)
            For Each m As Match In TokRx.Matches(sql)
                Dim v = m.Value
                If m.Groups("s").Success Then
                    v = v.Substring(v.IndexOf("'"c) + 1)
                    r.Add(New Tok(TK.Str, If(v.EndsWith("'"), v.Substring(0, v.Length - 1), v).Replace("''", "'")))
                ElseIf m.Groups("q").Success Then
                    r.Add(New Tok(TK.Quoted, v.Trim("["c, "]"c, """"c)))
                ElseIf m.Groups("n").Success Then   ' "5where" gives 5 and where
                    r.Add(New Tok(TK.Num, If(v.Length > 1 AndAlso Char.ToLower(v(1)) = "x"c, "X'" & v.Substring(2) & "'", v)))
                ElseIf m.Groups("v").Success OrElse m.Groups("w").Success Then
                    r.Add(New Tok(If(m.Groups("v").Success, TK.Var, TK.Word), v))
                ElseIf Not (Char.IsWhiteSpace(v(0)) OrElse v.StartsWith("--") OrElse v.StartsWith("/*")) Then
                    r.Add(New Tok(TK.Op, v))
                End If
            Next
            Return r
        End Function

        Public Function Join(t As IEnumerable(Of Tok)) As String
            Dim sb As New Text.StringBuilder, prev As Tok = Nothing
            For Each k In t
                If prev IsNot Nothing AndAlso Not (k.Eq(",") OrElse k.Eq(")") OrElse k.Eq(".") OrElse prev.Eq("(") OrElse prev.Eq(".")) Then sb.Append(" "c)
                sb.Append(k.ToString()) : prev = k
            Next
            Return sb.ToString()
        End Function

        ' Index of the parenthesis closing the one at index i (or the list end).
        Public Function Match(t As List(Of Tok), i As Integer) As Integer
            Dim d = 0
            For k = i To t.Count - 1
                d += If(t(k).Eq("("), 1, If(t(k).Eq(")"), -1, 0))
                If d = 0 Then Return k
            Next
            Return t.Count
        End Function

        ' Splits t(a..b-1) on commas at the top level.
        Public Function SplitTop(t As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
            Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}, d = 0
            For k = a To b - 1
                d += If(t(k).Eq("("), 1, If(t(k).Eq(")"), -1, 0))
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
                depth += If(k.Eq("("), 1, If(k.Eq(")"), -1, 0))
                If depth = 0 AndAlso u = "CASE" Then
                    cases += 1
                ElseIf depth = 0 AndAlso u = "END" AndAlso cases > 0 Then
                    cases -= 1
                ElseIf depth = 0 AndAlso cases = 0 AndAlso (u = "IF" OrElse u = "ELSE" OrElse u = "END" OrElse
                       (u = "BEGIN" AndAlso Not (i + 1 < t.Count AndAlso t(i + 1).Text.ToUpperInvariant().StartsWith("TRAN")))) Then
                    flush()
                    If u = "IF" Then inCond = True Else items.Add(New Item With {.Kind = u})
                    Continue For
                ElseIf depth = 0 AndAlso cases = 0 AndAlso cur.Count > 0 AndAlso StartWords.Contains(u) AndAlso (inCond OrElse Not Continues(cur, u, t(i - 1))) Then
                    flush()
                End If
                If depth = 0 AndAlso k.Eq(";") Then flush() Else cur.Add(k)
            Next
            flush()
            Return items
        End Function

        Private Function Continues(cur As List(Of Tok), u As String, prev As Tok) As Boolean
            Dim f = cur(0).Text.ToUpperInvariant()
            If (prev.Eq("ON") AndAlso (f = "CREATE" OrElse f = "ALTER")) OrElse f = "WITH" Then Return True   ' ON DELETE ..., a CTE
            If u = "SELECT" Then
                Return prev.Eq("UNION") OrElse prev.Eq("ALL") OrElse prev.Eq("EXCEPT") OrElse f = "CREATE" OrElse
                       (f = "INSERT" AndAlso Not cur.Any(Function(x) x.Eq("VALUES") OrElse x.Eq("SELECT")))
            End If
            Return u = "SET" AndAlso ((f = "UPDATE" AndAlso Not cur.Any(Function(x) x.Eq("SET"))) OrElse prev.Eq("DELETE") OrElse prev.Eq("UPDATE"))
        End Function

        ' Translates one T-SQL statement (or expression) to SQLite. textCols: the columns of a text type.
        Public Function Translate(src As List(Of Tok), textCols As HashSet(Of String)) As List(Of Tok)
            Dim t As New List(Of Tok), i = 0
            While i < src.Count   ' drop dbo. / db.dbo. / db.. prefixes and table hints
                Dim k = src(i), n2 = If(i + 2 < src.Count, src(i + 2), Nothing)
                ' Database and schema prefixes are dropped whatever database they name, so
                ' other.dbo.T reads this file's T, where SQL Server would read T in the database
                ' other.
                If n2 IsNot Nothing AndAlso k.IsName AndAlso src(i + 1).Eq(".") AndAlso (k.Text.ToLowerInvariant() = "dbo" OrElse n2.Eq(".") OrElse n2.Text.ToLowerInvariant() = "dbo") Then
                    i += If(n2.Eq("."), 3, 2)
                ElseIf n2 IsNot Nothing AndAlso k.Eq("WITH") AndAlso src(i + 1).Eq("(") AndAlso Hints.Contains(n2.Text) Then
                    i = Match(src, i + 1) + 1
                ElseIf n2 IsNot Nothing AndAlso k.Eq("(") AndAlso Hints.Contains(src(i + 1).Text) AndAlso n2.Eq(")") Then
                    i += 3
                Else
                    t.Add(k) : i += 1
                End If
            End While
            i = 0
            While i < t.Count
                Dim k = t(i), u = k.Text.ToUpperInvariant(), fn = k.Kind = TK.Word AndAlso i + 1 < t.Count AndAlso t(i + 1).Eq("(")
                If k.Kind = TK.Var Then
                    Select Case u
                        Case "@@SERVERNAME" : t(i) = New Tok(TK.Str, ServerName)
                        ' @@IDENTITY and SCOPE_IDENTITY both become last_insert_rowid(), so SQL
                        ' Server's distinction for identities made by triggers is lost; @@ROWCOUNT
                        ' becomes changes(), which counts only rows changed by the last INSERT,
                        ' UPDATE or DELETE, so after a SELECT it does not give the rows returned
                        ' as SQL Server does.
                        Case "@@IDENTITY" : t(i) = New Tok(TK.Word, "last_insert_rowid()")
                        Case "@@ROWCOUNT" : t(i) = New Tok(TK.Word, "changes()")
                        Case Else : t(i) = New Tok(TK.Var, k.Text.ToLowerInvariant())
                    End Select
                ElseIf k.Kind = TK.Str Then
                    t(i) = New Tok(TK.Str, If(NormLiteral(k.Text), k.Text))
                ElseIf fn AndAlso Renames.ContainsKey(u) Then
                    t(i) = New Tok(TK.Word, Renames(u))
                ElseIf fn AndAlso (u = "DATEADD" OrElse u = "DATEDIFF" OrElse u = "DATEPART") AndAlso i + 2 < t.Count Then
                    t(i + 2) = New Tok(TK.Str, t(i + 2).Text)
                ElseIf fn AndAlso (u = "CONVERT" OrElse u = "CAST") Then   ' CONVERT(type, x[, style]), CAST(x AS type): the type as a string
                    Dim e = Match(t, i + 1), a = i + 2, b = a, d = 0
                    If u = "CAST" Then
                        a = e
                        Do
                            a -= 1 : d += If(t(a).Eq(")"), 1, If(t(a).Eq("("), -1, 0))
                        Loop Until a <= i + 2 OrElse (d = 0 AndAlso t(a).Eq("AS"))
                        t(a) = New Tok(TK.Op, ",") : a += 1 : b = e
                    Else
                        While b < e AndAlso Not t(b).Eq(",") : b += 1 : End While
                    End If
                    Dim typ = String.Concat(t.GetRange(a, b - a).Select(Function(x) x.Text))
                    t.RemoveRange(a, b - a) : t.Insert(a, New Tok(TK.Str, typ))
                    t(i) = New Tok(TK.Word, "tsql_" & u.ToLowerInvariant())
                ElseIf u = "TOP" AndAlso i > 0 AndAlso (t(i - 1).Eq("SELECT") OrElse t(i - 1).Eq("DISTINCT")) Then   ' TOP n -> LIMIT n at the end of its SELECT
                    Dim j = If(t(i + 1).Eq("("), Match(t, i + 1) + 1, i + 2), n = t.GetRange(i + 1, j - i - 1), e = i, d = 0
                    t.RemoveRange(i, j - i)
                    While e < t.Count AndAlso d >= 0
                        d += If(t(e).Eq("("), 1, If(t(e).Eq(")"), -1, 0)) : e += 1
                    End While
                    t.InsertRange(If(d < 0, e - 1, e), {New Tok(TK.Word, "LIMIT")}.Concat(n))
                    Continue While
                End If
                i += 1
            End While
            For i = 1 To t.Count - 2   ' + on strings -> ||
                ' A variable or parameter is never taken as text, so @a + @b stays an arithmetic +
                ' in SQLite, while SQL Server concatenates two string values; 'x' + @a does become
                ' || because its left operand is a literal.
                If t(i).Eq("+") AndAlso (Stringy(t, i - 1, True, textCols) OrElse Stringy(t, i + 1, False, textCols)) Then t(i) = New Tok(TK.Op, "||")
            Next
            Return t
        End Function

        Private Function IsText(t As List(Of Tok), k As Integer, textCols As HashSet(Of String)) As Boolean
            Return t(k).IsName() AndAlso Not (k + 1 < t.Count AndAlso (t(k + 1).Eq("(") OrElse t(k + 1).Eq("."))) AndAlso textCols.Contains(t(k).Text.ToLowerInvariant())
        End Function

        ' Is the operand ending (left) or starting (right) at index k a string: a literal, a text column, a string function?
        Private Function Stringy(t As List(Of Tok), k As Integer, left As Boolean, textCols As HashSet(Of String)) As Boolean
            Dim a = k, b = k, x = t(k)
            If x.Kind = TK.Str Then Return True
            If left AndAlso x.Eq(")") Then
                Dim d = 0
                For a = k To 0 Step -1
                    d += If(t(a).Eq(")"), 1, If(t(a).Eq("("), -1, 0))
                    If d = 0 Then Exit For
                Next
            ElseIf Not left AndAlso (x.Eq("(") OrElse (x.Kind = TK.Word AndAlso k + 1 < t.Count AndAlso t(k + 1).Eq("("))) Then
                a = If(x.Eq("("), k, k + 1) : b = Math.Min(Match(t, a), t.Count)
            Else
                Return IsText(t, If(Not left AndAlso x.IsName() AndAlso k + 2 < t.Count AndAlso t(k + 1).Eq("."), k + 2, k), textCols)
            End If
            Dim f = If(a > 0 AndAlso t(a - 1).Kind = TK.Word, t(a - 1).Text.ToLowerInvariant(), "")
            If f.StartsWith("tsql_") Then Return Regex.IsMatch(t(If(f = "tsql_convert", a + 1, b - 1)).Text, "char|text", RegexOptions.IgnoreCase)
            If {"ltrim", "rtrim", "upper", "lower", "substr", "replace"}.Contains(f) Then Return True
            Return (f = "" OrElse f = "ifnull" OrElse f = "coalesce") AndAlso
                   Enumerable.Range(a + 1, Math.Max(0, b - a - 1)).Any(Function(j) t(j).Kind = TK.Str OrElse IsText(t, j, textCols))
        End Function

        Public Function IsTextType(typ As String) As Boolean
            Return typ.Contains("char") OrElse typ.Contains("text") OrElse typ.StartsWith("uniqueidentifier")
        End Function

        Private Function Q(s As String) As String
            Return """" & s.Replace("""", """""") & """"
        End Function

        ' CREATE TABLE keeps the declared T-SQL types (results are typed from them); IDENTITY becomes INTEGER PRIMARY KEY
        ' AUTOINCREMENT, text columns get COLLATE NOCASE, datetime columns a trigger that normalises the stored text.
        Public Function CreateTable(src As List(Of Tok), textCols As HashSet(Of String)) As List(Of String)
            Dim t = Translate(src, textCols), p = t.FindIndex(Function(x) x.Eq("("))
            Dim name = Q(t(p - 1).Text), defs = SplitTop(t, p + 1, Match(t, p)).Where(Function(d) d.Count > 1).ToList()
            Dim isCons = Function(d As List(Of Tok)) {"CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK"}.Any(Function(w) d(0).Eq(w))
            Dim idDef = defs.FirstOrDefault(Function(d) Not isCons(d) AndAlso d.Any(Function(x) x.Eq("IDENTITY")))
            Dim ident = If(idDef Is Nothing, "", idDef(0).Text)
            For Each d In defs.Where(Function(x) x IsNot idDef AndAlso x.Any(Function(y) y.Eq("PRIMARY")))   ' a key on other columns keeps IDENTITY a plain int
                Dim names = d.SkipWhile(Function(x) Not x.Eq("(")).TakeWhile(Function(x) Not x.Eq(")")).Where(Function(x) x.IsName() AndAlso Not x.Eq("ASC") AndAlso Not x.Eq("DESC")).ToList()
                If Not isCons(d) OrElse names.Count <> 1 OrElse names(0).Text <> ident Then ident = ""
            Next
            Dim outDefs As New List(Of String), dts As New List(Of String)
            For Each d In defs
                If isCons(d) AndAlso ident <> "" AndAlso d.Any(Function(x) x.Eq("PRIMARY")) Then Continue For
                Dim r As New List(Of Tok), k = If(isCons(d), 0, 2), typ = ""
                If k = 2 Then
                    typ = d(1).Text.ToLowerInvariant()
                    If d.Count > 2 AndAlso d(2).Eq("(") Then   ' varchar(max) is declared varchar(-1): SQLite wants a number
                        k = Match(d, 2) + 1
                        typ &= "(" & String.Join(",", d.Skip(3).Take(k - 4).Where(Function(x) Not x.Eq(",")).Select(Function(x) If(x.Eq("max"), "-1", x.Text))) & ")"
                    End If
                End If
                While k < d.Count
                    Dim x = d(k)
                    k += 1
                    If x.Eq("IDENTITY") OrElse x.Eq("WITH") Then
                        ' IDENTITY(seed, increment) arguments are skipped, so the key counts from
                        ' 1 by 1 as AUTOINCREMENT does, whatever seed and step SQL Server would
                        ' use.
                        If k < d.Count AndAlso d(k).Eq("(") Then k = Match(d, k) + 1
                    ElseIf x.Eq("COLLATE") OrElse (x.Eq("ON") AndAlso k < d.Count AndAlso d(k).Text.ToUpperInvariant() = "PRIMARY") OrElse (x.Eq("PRIMARY") AndAlso d(0).Text = ident) Then
                        k += 1
                    ElseIf x.Eq("getdate") AndAlso k + 1 < d.Count AndAlso d(k + 1).Eq(")") Then
                        ' A GETDATE() default stores whole seconds, since SQLite datetime('now')
                        ' gives no fraction, while SQL Server's datetime keeps fractions of a
                        ' second.
                        r.Add(New Tok(TK.Word, "(datetime('now','localtime'))")) : k += 2
                    ElseIf Not (x.Eq("CLUSTERED") OrElse x.Eq("NONCLUSTERED") OrElse x.Eq("ROWGUIDCOL")) Then
                        r.Add(x)
                    End If
                End While
                If typ = "" Then outDefs.Add(Join(r)) : Continue For
                If d(0).Text = ident Then
                    typ = "INTEGER PRIMARY KEY AUTOINCREMENT"
                ElseIf IsTextType(typ) Then
                    ' SQLite NOCASE folds only ASCII letters, so 'É' and 'é' differ here, though a
                    ' SQL Server case-insensitive collation treats them as equal.
                    typ &= " COLLATE NOCASE"
                ElseIf typ.Contains("date") Then
                    dts.Add(Q(d(0).Text))
                End If
                outDefs.Add(Q(d(0).Text) & " " & typ & " " & Join(r))
            Next
            Dim res As New List(Of String) From {"CREATE TABLE " & name & " (" & String.Join(", ", outDefs) & ")"}
            For Each ev In If(dts.Count > 0, {"insert", "update"}, {})
                res.Add("CREATE TRIGGER " & Q(t(p - 1).Text & "_dt_" & ev) & " AFTER " & ev & " ON " & name & " WHEN " &
                        String.Join(" OR ", dts.Select(Function(c) "normdt(new." & c & ") IS NOT new." & c)) & " BEGIN UPDATE " & name &
                        " SET " & String.Join(", ", dts.Select(Function(c) c & " = normdt(" & c & ")")) & " WHERE rowid = new.rowid; END")
            Next
            Return res
        End Function
    End Module

End Namespace
