' Stand-in for Microsoft SQL Server (for the RenlaRex tests and runs), not the real product.
' Dates (stored as 'yyyy-MM-dd HH:mm:ss' text) and the T-SQL functions registered in SQLite.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.SqlServerStandIn

    Friend Class SqlError
        Inherits Exception
        Public ReadOnly Number As Integer

        Public Sub New(message As String, number As Integer)
            MyBase.New(message)
            Me.Number = number
        End Sub
    End Class

    Friend Module Dates
        Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Public ReadOnly Base As New DateTime(1900, 1, 1)
        Public ReadOnly IsoRx As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$")
        Private Const Tm = "(?:[ T]+(\d{1,2}):(\d{2})(?::(\d{2})(?:\.\d{1,7})?)?\s*([AP]M)?)?$"
        Private ReadOnly Ymd As New Regex("^(\d{4})[-/.](\d{1,2})[-/.](\d{1,2})" & Tm, RegexOptions.IgnoreCase)
        Private ReadOnly Mdy As New Regex("^(\d{1,2})[-/.](\d{1,2})[-/.](\d{4})" & Tm, RegexOptions.IgnoreCase)
        Private ReadOnly Hm As New Regex("^()()()" & Tm.Replace("[ T]+", "\s*"), RegexOptions.IgnoreCase)

        Public Function Iso(d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
        End Function

        Private Function Build(m As Match, y As Integer, mo As Integer, d As Integer) As DateTime?
            Dim g = m.Groups, h = If(g(4).Success, CInt(g(4).Value), 0), ap = g(7).Value.ToUpperInvariant()
            If ap = "PM" AndAlso h < 12 Then h += 12
            If ap = "AM" AndAlso h = 12 Then h = 0
            Try
                Return New DateTime(y, mo, d, h, If(g(5).Success, CInt(g(5).Value), 0), If(g(6).Success, CInt(g(6).Value), 0))
            Catch ex As ArgumentOutOfRangeException
                Return Nothing
            End Try
        End Function

        ' Parses dates as SQL Server reads them from text; strict accepts only whole dates (y-m-d or m/d/y, optional time).
        Public Function Parse(s As String, strict As Boolean) As DateTime?
            s = s.Trim()
            Dim m = Ymd.Match(s)
            If m.Success Then Return Build(m, CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), CInt(m.Groups(3).Value))
            m = Mdy.Match(s)
            If m.Success Then Return Build(m, CInt(m.Groups(3).Value), CInt(m.Groups(1).Value), CInt(m.Groups(2).Value))
            If strict Then Return Nothing
            If s = "" Then Return Base
            m = Hm.Match(s)
            If m.Success AndAlso m.Groups(4).Success Then Return Build(m, 1900, 1, 1)
            Dim r As DateTime
            If DateTime.TryParseExact(s, "yyyyMMdd", Inv, DateTimeStyles.None, r) OrElse
               DateTime.TryParse(s, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.AllowWhiteSpaces, r) Then Return r
            Return Nothing
        End Function

        ' A string literal or parameter that is a date becomes 'yyyy-MM-dd HH:mm:ss', so it compares with stored dates.
        Public Function NormLiteral(s As String) As String
            If s.Length < 8 OrElse s.Length > 30 OrElse Not Char.IsDigit(s(0)) Then Return Nothing
            Dim d = Parse(s, True)
            Return If(d.HasValue, Iso(d.Value), Nothing)
        End Function

        ' A value as SQL Server converts it to datetime (numbers count days from 1900-01-01).
        Public Function ToDate(v As Object) As DateTime?
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Byte() Then Return Nothing
            If TypeOf v Is DateTime Then Return CDate(v)
            If TypeOf v Is String Then Return Parse(CStr(v), False)
            Return Base.AddDays(Convert.ToDouble(v, Inv))
        End Function
    End Module

    ' Base of the functions registered in SQLite: the SQL name is the class name after "F_".
    Friend MustInherit Class Fn
        Inherits SqliteFunction
        <ThreadStatic> Public Shared LastError As Exception   ' the engine raises it after the statement

        Public Overrides Function Invoke(args As Object()) As Object
            Try
                Return If(Functions.Invoke(Me.GetType().Name.Substring(2), args), DBNull.Value)
            Catch ex As Exception
                If LastError Is Nothing Then LastError = ex
                Return DBNull.Value
            End Try
        End Function
    End Class

    <SqliteFunction(Name:="getdate", Arguments:=0)> Friend Class F_getdate : Inherits Fn : End Class
    <SqliteFunction(Name:="offsetdate", Arguments:=1)> Friend Class F_offsetdate : Inherits Fn : End Class
    <SqliteFunction(Name:="normdt", Arguments:=1)> Friend Class F_normdt : Inherits Fn : End Class
    <SqliteFunction(Name:="dateadd", Arguments:=3)> Friend Class F_dateadd : Inherits Fn : End Class
    <SqliteFunction(Name:="datediff", Arguments:=3)> Friend Class F_datediff : Inherits Fn : End Class
    <SqliteFunction(Name:="datepart", Arguments:=2)> Friend Class F_datepart : Inherits Fn : End Class
    <SqliteFunction(Name:="year", Arguments:=1)> Friend Class F_year : Inherits Fn : End Class
    <SqliteFunction(Name:="month", Arguments:=1)> Friend Class F_month : Inherits Fn : End Class
    <SqliteFunction(Name:="day", Arguments:=1)> Friend Class F_day : Inherits Fn : End Class
    <SqliteFunction(Name:="len", Arguments:=1)> Friend Class F_len : Inherits Fn : End Class
    <SqliteFunction(Name:="charindex", Arguments:=2)> Friend Class F_charindex : Inherits Fn : End Class
    <SqliteFunction(Name:="tsql_convert", Arguments:=-1)> Friend Class F_tsql_convert : Inherits Fn : End Class
    <SqliteFunction(Name:="tsql_cast", Arguments:=2)> Friend Class F_tsql_cast : Inherits Fn : End Class

    Friend Module Functions
        Private ReadOnly Styles As New Dictionary(Of Integer, String) From {{101, "MM/dd/yyyy"}, {103, "dd/MM/yyyy"}, {108, "HH:mm:ss"},
            {110, "MM-dd-yyyy"}, {111, "yyyy/MM/dd"}, {112, "yyyyMMdd"}, {120, "yyyy-MM-dd HH:mm:ss"}, {121, "yyyy-MM-dd HH:mm:ss.fff"}, {23, "yyyy-MM-dd"}}
        Private ReadOnly TypeRx As New Regex("^\s*(\w+)\s*(?:\(\s*(-?\d+|max)\s*(?:,\s*(\d+))?\s*\))?", RegexOptions.IgnoreCase)
        Private ReadOnly Units As New Dictionary(Of String, String) From {{"yy", "year"}, {"yyyy", "year"}, {"mm", "month"}, {"m", "month"},
            {"dd", "day"}, {"d", "day"}, {"hh", "hour"}, {"mi", "minute"}, {"n", "minute"}, {"ss", "second"}, {"s", "second"}, {"dw", "weekday"}}

        Public Function Invoke(name As String, a As Object()) As Object
            ' getdate gives text to the whole second, whereas SQL Server's GETDATE returns a
            ' datetime to about three milliseconds.
            If name = "getdate" Then Return Iso(DateTime.Now)
            If name = "offsetdate" Then Return Iso(DateTime.Now.AddHours(If(IsDBNull(a(0)), 0, Convert.ToDouble(a(0), Inv))))
            If a.Any(Function(x) x Is Nothing OrElse TypeOf x Is DBNull) Then Return Nothing
            Dim s = Function(i As Integer) Convert.ToString(a(i), Inv)
            Select Case name
                Case "normdt"
                    Dim d = ToDate(a(0))
                    Return If(d.HasValue, Iso(d.Value), a(0))
                Case "year", "month", "day" : Return Part(name, Dt(a(0)))
                Case "datepart" : Return Part(s(0), Dt(a(1)))
                Case "dateadd"
                    Dim n = Math.Truncate(Convert.ToDouble(a(1), Inv)), d = Dt(a(2))
                    Select Case Unit(s(0))
                        Case "year" : d = d.AddYears(CInt(n))
                        Case "month" : d = d.AddMonths(CInt(n))
                        Case "hour" : d = d.AddHours(n)
                        Case "minute" : d = d.AddMinutes(n)
                        Case "second" : d = d.AddSeconds(n)
                        ' Other units such as week, quarter or millisecond add days here, while
                        ' SQL Server applies the unit named.
                        Case Else : d = d.AddDays(n)
                    End Select
                    Return Iso(d)
                Case "datediff"   ' boundaries crossed, as SQL Server counts
                    Dim x = Dt(a(1)), y = Dt(a(2)), per = Function(t As Long) y.Ticks \ t - x.Ticks \ t
                    Select Case Unit(s(0))
                        Case "year" : Return y.Year - x.Year
                        Case "month" : Return (y.Year * 12 + y.Month) - (x.Year * 12 + x.Month)
                        Case "hour" : Return per(TimeSpan.TicksPerHour)
                        Case "minute" : Return per(TimeSpan.TicksPerMinute)
                        Case "second" : Return per(TimeSpan.TicksPerSecond)
                        ' Likewise week, quarter and other units count day boundaries here instead
                        ' of their own.
                        Case Else : Return (y.Date - x.Date).Days
                    End Select
                Case "len" : Return CLng(s(0).TrimEnd(" "c).Length)
                ' Case is always ignored and no start position is taken (two arguments are
                ' registered), whereas SQL Server follows the collation and accepts a third
                ' argument.
                Case "charindex" : Return CLng(s(1).IndexOf(s(0), StringComparison.OrdinalIgnoreCase) + 1)
                Case "tsql_convert" : Return Conv(s(0), a(1), If(a.Length > 2, Convert.ToInt32(a(2), Inv), 0))
                Case "tsql_cast" : Return Conv(s(1), a(0), 0)
            End Select
            Return Nothing
        End Function

        Private Function Dt(v As Object) As DateTime
            Dim d = ToDate(v)
            If Not d.HasValue Then Throw New SqlError("Conversion failed when converting date and/or time from character string.", 241)
            Return d.Value
        End Function

        Private Function Unit(part As String) As String
            part = part.ToLowerInvariant()
            Return If(Units.ContainsKey(part), Units(part), part)
        End Function

        Private Function Part(p As String, d As DateTime) As Long
            Select Case Unit(p)
                Case "year" : Return d.Year
                Case "month" : Return d.Month
                Case "day" : Return d.Day
                ' Sunday is always 1, which SQL Server gives only while DATEFIRST is 7, its
                ' us_english default.
                Case "weekday" : Return CInt(d.DayOfWeek) + 1
                Case "hour" : Return d.Hour
                Case "minute" : Return d.Minute
                Case "second" : Return d.Second
            End Select
            Throw New SqlError("'" & p & "' is not a recognized datepart option.", 155)
        End Function

        ' CONVERT / CAST to a T-SQL type such as varchar(10), int, datetime, decimal(10,2); style formats dates as text.
        Public Function Conv(typ As String, v As Object, style As Integer) As Object
            Dim m = TypeRx.Match(typ), b = m.Groups(1).Value.ToLowerInvariant()
            Select Case b
                ' Here bit keeps any nonzero number as it is, values are not checked against the
                ' target type's range, and the text 'true' or 'false' fails; SQL Server gives 1,
                ' raises an overflow error and accepts those words.
                Case "int", "bigint", "smallint", "tinyint", "bit"
                    Dim r As Long
                    If Not TypeOf v Is String Then Return CLng(Math.Truncate(Convert.ToDouble(v, Inv)))
                    If Long.TryParse(CStr(v).Trim(), NumberStyles.AllowLeadingSign, Inv, r) Then Return r
                    Throw New SqlError("Conversion failed when converting the varchar value '" & CStr(v) & "' to data type " & b & ".", 245)
                Case "decimal", "numeric"
                    Return Math.Round(Convert.ToDouble(v, Inv), If(m.Groups(3).Success, CInt(m.Groups(3).Value), 0), MidpointRounding.AwayFromZero)
                Case "money", "smallmoney", "float", "real" : Return Convert.ToDouble(v, Inv)
                ' smalldatetime keeps its seconds, while SQL Server rounds it to the minute.
                Case "datetime", "smalldatetime", "date" : Return Iso(If(b = "date", Dt(v).Date, Dt(v)))
                Case "varchar", "nvarchar", "char", "nchar"
                    Dim d = If(TypeOf v Is String AndAlso Styles.ContainsKey(style), Parse(CStr(v), True), Nothing)
                    ' Style 121 always shows .000 because Parse drops fractions of a second, while
                    ' SQL Server prints the milliseconds.
                    Dim r = If(d.HasValue, d.Value.ToString(Styles(style), Inv), If(TypeOf v Is Double, CDbl(v).ToString("0.##########", Inv), Convert.ToString(v, Inv)))
                    Dim len = If(Not m.Groups(2).Success, 30, If(Char.IsDigit(m.Groups(2).Value(0)), CInt(m.Groups(2).Value), Integer.MaxValue))
                    Return If(r.Length > len, r.Substring(0, len), r)
            End Select
            Return v
        End Function
    End Module

End Namespace
