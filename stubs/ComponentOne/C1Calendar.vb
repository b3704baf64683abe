' Stand-in for the ComponentOne C1Calendar control (C1.Win.C1Schedule): month pages that pick the dates of the bound C1Schedule.
Imports System.ComponentModel
Imports C1.C1Schedule

Namespace Global.C1.Win.C1Schedule
    Public Class C1Calendar
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents _schedule As C1Schedule
        Private ReadOnly _info As New CalendarInfo
        Private _month As New Date(Date.Today.Year, Date.Today.Month, 1)
        Private _dates As Date() = {Date.Today}
        Private _down As Date?
        Private Const MonthH As Integer = 176

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BoldedDates As Date() = New Date() {}
        Public Property CalendarDimensions As Integer = 1
        Public Property MaxSelectionCount As Integer = 42
        ''' <summary>
        ''' VisualStyle is only stored in this stub and never read when painting, while the
        ''' ComponentOne calendar takes its look from the chosen visual style.
        ''' </summary>
        Public Property VisualStyle As UI.VisualStyle

        ' Bound to a schedule, the calendar shares its settings and shows and sets its dates.
        Public ReadOnly Property CalendarInfo As CalendarInfo
            Get
                Return If(_schedule Is Nothing, _info, _schedule.CalendarInfo)
            End Get
        End Property

        Public Property Schedule As C1Schedule
            Get
                Return _schedule
            End Get
            Set(ByVal value As C1Schedule)
                _schedule = value
                Schedule_DatesChanged(Nothing, EventArgs.Empty)
            End Set
        End Property

        Public Event BeforeDayFormat As EventHandler(Of BeforeDayFormatEventArgs)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Follows the schedule: the shown months move so the first selected date is on them.
        Private Sub Schedule_DatesChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _schedule.DatesChanged
            If _schedule IsNot Nothing Then _dates = _schedule.SelectedDates
            Dim f As Date = _dates(0)
            If _schedule IsNot Nothing AndAlso _schedule.ViewType = ScheduleViewEnum.MonthView AndAlso _dates.Length > 7 Then f = _dates(10)
            Dim m As New Date(f.Year, f.Month, 1)
            If m < _month OrElse m >= _month.AddMonths(Months) Then _month = m
            Invalidate()
        End Sub

        Private ReadOnly Property Months As Integer
            Get
                Return Math.Max(1, Math.Min(CalendarDimensions, ClientSize.Height \ MonthH))
            End Get
        End Property

        Private ReadOnly Property CellW As Single
            Get
                Return ClientSize.Width / 7.0F
            End Get
        End Property

        ' The day under a point, or an arrow (-1 / +1 month) in the first title.
        Private Function DayAt(ByVal p As Point, ByRef arrow As Integer) As Date?
            arrow = 0
            Dim m As Integer = p.Y \ MonthH
            If m >= Months Then Return Nothing
            Dim y As Integer = p.Y - m * MonthH
            If y < 24 Then
                If m = 0 AndAlso p.X < 24 Then arrow = -1
                If m = 0 AndAlso p.X > ClientSize.Width - 24 Then arrow = 1
                Return Nothing
            End If
            If y < 44 Then Return Nothing
            Dim first As Date = _month.AddMonths(m)
            Dim lead As Integer = (7 + first.DayOfWeek - CalendarInfo.WeekStart) Mod 7
            Dim idx As Integer = ((y - 44) \ 21) * 7 + CInt(Math.Floor(p.X / CellW)) - lead
            If idx < 0 OrElse idx >= Date.DaysInMonth(first.Year, first.Month) Then Return Nothing
            Return first.AddDays(idx)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim arrow As Integer
            _down = DayAt(e.Location, arrow)
            If arrow <> 0 Then
                _month = _month.AddMonths(arrow)
                Invalidate()
            End If
        End Sub

        ' A click shows that day in the schedule's view; a drag over several days selects them (at most MaxSelectionCount).
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim arrow As Integer
            Dim up As Date? = DayAt(e.Location, arrow)
            If Not _down.HasValue OrElse e.Button <> MouseButtons.Left Then Exit Sub
            If Not up.HasValue Then up = _down
            Dim d1 As Date = If(up.Value < _down.Value, up.Value, _down.Value)
            Dim d2 As Date = If(up.Value < _down.Value, _down.Value, up.Value)
            If (d2 - d1).TotalDays >= MaxSelectionCount Then d2 = d1.AddDays(Math.Max(1, MaxSelectionCount) - 1)
            _down = Nothing
            If _schedule IsNot Nothing Then
                _schedule.SelectRange(d1, d2)
            Else
                _dates = Enumerable.Range(0, CInt((d2 - d1).TotalDays) + 1).Select(Function(i) d1.AddDays(i)).ToArray()
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Window)
            Dim ci As CalendarInfo = CalendarInfo
            Dim cw As Single = CellW
            Dim bold As New Font(Font.Name, Font.Size, FontStyle.Bold)
            Dim center As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            Dim busy As New HashSet(Of Date)(BoldedDates)
            If _schedule IsNot Nothing Then
                For Each a As Appointment In _schedule.DataStorage.AppointmentStorage.Appointments
                    busy.Add(a.Start.Date)
                Next
            End If
            For m As Integer = 0 To Months - 1
                Dim first As Date = _month.AddMonths(m)
                Dim y0 As Integer = m * MonthH
                g.FillRectangle(SystemBrushes.Control, 0, y0, ClientSize.Width, 22)
                g.DrawString(first.ToString("MMMM yyyy", ci.CultureInfo), bold, Brushes.Black, New RectangleF(0, y0, ClientSize.Width, 22), center)
                If m = 0 Then
                    g.DrawString("◄", Font, Brushes.Black, New RectangleF(0, y0, 24, 22), center)
                    g.DrawString("►", Font, Brushes.Black, New RectangleF(ClientSize.Width - 24, y0, 24, 22), center)
                End If
                For i As Integer = 0 To 6
                    Dim wd As DayOfWeek = CType((ci.WeekStart + i) Mod 7, DayOfWeek)
                    g.DrawString(ci.CultureInfo.DateTimeFormat.GetShortestDayName(wd), Font, Brushes.DimGray, New RectangleF(i * cw, y0 + 24, cw, 18), center)
                Next
                g.DrawLine(Pens.Silver, 4, y0 + 43, ClientSize.Width - 4, y0 + 43)
                Dim lead As Integer = (7 + first.DayOfWeek - ci.WeekStart) Mod 7
                For n As Integer = 0 To Date.DaysInMonth(first.Year, first.Month) - 1
                    Dim d As Date = first.AddDays(n)
                    Dim rc As New RectangleF(((lead + n) Mod 7) * cw, y0 + 44 + ((lead + n) \ 7) * 21, cw, 21)
                    Dim st As New DayStyle With {.BackColor = SystemColors.Window}
                    RaiseEvent BeforeDayFormat(Me, New BeforeDayFormatEventArgs(d, st))
                    Dim sel As Boolean = _dates.Contains(d)
                    Using br As New SolidBrush(If(sel, SystemColors.Highlight, If(st.BackColor.A = 0, SystemColors.Window, st.BackColor)))
                        g.FillRectangle(br, rc)
                    End Using
                    If d = Date.Today Then g.DrawRectangle(Pens.Red, rc.X + 1, rc.Y + 1, rc.Width - 3, rc.Height - 3)
                    g.DrawString(d.Day.ToString(), If(busy.Contains(d), bold, Font), If(sel, SystemBrushes.HighlightText, Brushes.Black), rc, center)
                Next
            Next
            bold.Dispose()
        End Sub
    End Class
End Namespace
