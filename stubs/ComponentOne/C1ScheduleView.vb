' Stand-in for the ComponentOne C1Schedule control's drawing: time grid (day, work week, week) and month grid, plain GDI+.
Imports C1.C1Schedule

Namespace Global.C1.Win.C1Schedule
    Partial Public Class C1Schedule
        ' What lies under a point: a slot of a group column (and the appointment drawn there), or a group paging arrow.
        Friend Class HitInfo
            Public Start, [End] As Date
            Public Group As ScheduleGroupItem
            Public Appointment As Appointment
            Public PageStep As Integer
        End Class

        Private Const RulerW As Integer = 56
        Private WithEvents _scroll As New VScrollBar
        Private _firstRow As Integer
        ' The time scrolled to; the first row shown follows it whatever the time scale.
        Private _topTime As TimeSpan
        Private _measuring As Boolean
        Private ReadOnly _boxes As New List(Of KeyValuePair(Of Rectangle, Appointment))
        ' Geometry of the last layout.
        Private _groups As List(Of ScheduleGroupItem)
        Private _top, _rowH, _rows As Integer
        Private _colW As Single
        Private _scale As TimeSpan

        Private Sub InitView()
            _scroll.Dock = DockStyle.Right
            Controls.Add(_scroll)
        End Sub

        Private ReadOnly Property IsMonth As Boolean
            Get
                Return _view = ScheduleViewEnum.MonthView
            End Get
        End Property

        Private Sub Measure()
            _groups = PageGroups()
            _scale = If(CalendarInfo.TimeScale.TotalMinutes >= 5, CalendarInfo.TimeScale, TimeSpan.FromMinutes(30))
            _rowH = Font.Height + 7
            _top = (_rowH + 2) * If(_groups.FirstOrDefault() Is _noGroup OrElse IsMonth, 1, 2)
            _rows = CInt(Math.Ceiling(1440 / _scale.TotalMinutes))
            Dim cols As Integer = If(IsMonth, 7, _groups.Count * _dates.Length)
            _colW = CSng(Math.Max(1, ClientSize.Width - RulerW * If(IsMonth, 0, 1) - If(_scroll.Visible, _scroll.Width, 0))) / Math.Max(1, cols)
            If _scroll.Visible = IsMonth Then _scroll.Visible = Not IsMonth
            Dim vis As Integer = Math.Max(1, (ClientSize.Height - _top) \ _rowH)
            _firstRow = Math.Max(0, Math.Min(CInt(Math.Floor(_topTime.TotalMinutes / _scale.TotalMinutes)), _rows - vis))
            _measuring = True
            If _scroll.Maximum <> _rows - 1 Then _scroll.Maximum = _rows - 1
            If _scroll.LargeChange <> vis Then _scroll.LargeChange = vis
            If _scroll.Value <> _firstRow Then _scroll.Value = _firstRow
            _measuring = False
        End Sub

        Private Sub ScrollToTime(ByVal t As TimeSpan)
            _topTime = t
            Invalidate()
        End Sub
        Private Sub ScrollRows(ByVal n As Integer)
            Measure()
            ScrollToTime(TimeSpan.FromMinutes(Math.Max(0, _firstRow + n) * _scale.TotalMinutes))
        End Sub
        Private Sub _scroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _scroll.ValueChanged
            If _measuring OrElse _scroll.Value = _firstRow Then Exit Sub
            ScrollToTime(TimeSpan.FromMinutes(_scroll.Value * _scale.TotalMinutes))
        End Sub

        Friend Function HitTest(ByVal p As Point) As HitInfo
            Measure()
            If IsMonth Then
                If p.Y < _top Then Return Nothing
                Dim weeks As Integer = (_dates.Length + 6) \ 7
                Dim i As Integer = Math.Min(6, CInt(Math.Floor(p.X / _colW))) + 7 * Math.Min(weeks - 1, CInt(Math.Floor((p.Y - _top) * weeks / (ClientSize.Height - _top))))
                If i >= _dates.Length Then Return Nothing
                Dim st As Date = _dates(i) + CalendarInfo.StartDayTime
                Return New HitInfo With {.Start = st, .End = st + _scale, .Group = _groups.FirstOrDefault(), .Appointment = BoxAt(p)}
            End If
            If p.X < RulerW AndAlso p.Y < _rowH + 2 AndAlso _top > _rowH + 2 Then Return New HitInfo With {.PageStep = If(p.X < RulerW \ 2, -1, 1)}
            If p.X < RulerW OrElse p.Y < _top OrElse _groups.Count = 0 Then Return Nothing
            Dim col As Integer = CInt(Math.Floor((p.X - RulerW) / _colW))
            If col >= _groups.Count * _dates.Length Then Return Nothing
            Dim row As Integer = Math.Min(_rows - 1, (p.Y - _top) \ _rowH + _firstRow)
            Dim s As Date = _dates(col Mod _dates.Length).AddMinutes(row * _scale.TotalMinutes)
            Return New HitInfo With {.Start = s, .End = s + _scale, .Group = _groups(col \ _dates.Length), .Appointment = BoxAt(p)}
        End Function

        Private Function BoxAt(ByVal p As Point) As Appointment
            For i As Integer = _boxes.Count - 1 To 0 Step -1
                If _boxes(i).Key.Contains(p) Then Return _boxes(i).Value
            Next
            Return Nothing
        End Function

        Private Function HeaderBack() As Color
            Select Case VisualStyle
                Case UI.VisualStyle.Office2007Blue, UI.VisualStyle.Office2010Blue : Return Color.FromArgb(191, 219, 255)
                Case UI.VisualStyle.Office2007Silver, UI.VisualStyle.Office2010Silver : Return Color.FromArgb(221, 224, 230)
                Case UI.VisualStyle.Office2007Black, UI.VisualStyle.Office2010Black : Return Color.FromArgb(90, 90, 90)
            End Select
            Return SystemColors.Control
        End Function

        ' The appointments that touch a day, in start order.
        Private Function DayAppointments(ByVal all As List(Of Appointment), ByVal d As Date) As IEnumerable(Of Appointment)
            Return all.Where(Function(a) a.Start < d.AddDays(1) AndAlso (a.End > d OrElse a.Start >= d))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Measure()
            _boxes.Clear()
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Window)
            Dim hb As Color = HeaderBack()
            Dim hf As Color = If(hb.GetBrightness() < 0.5, Color.White, Color.Black)
            ' The appointments are drawn straight from the storage, with no occurrences expanded.
            ' A recurring appointment therefore shows only at its own start and end. C1Schedule
            ' draws every occurrence of the series that falls in view.
            Dim all As List(Of Appointment) = _storage.AppointmentStorage.Appointments.OrderBy(Function(a) a.Start).ThenBy(Function(a) a.End).ToList()
            If IsMonth Then
                PaintMonth(g, all, hb, hf)
            Else
                PaintDays(g, all, hb, hf)
            End If
        End Sub

        Private Sub PaintDays(ByVal g As Graphics, ByVal all As List(Of Appointment), ByVal hb As Color, ByVal hf As Color)
            Dim w As Integer = ClientSize.Width - If(_scroll.Visible, _scroll.Width, 0)
            Dim h As Integer = ClientSize.Height
            Dim ci As CalendarInfo = CalendarInfo
            Dim nd As Integer = _dates.Length
            Dim small As New Font(Font.Name, Font.Size * 0.8F)
            Dim bold As New Font(Font.Name, Font.Size, FontStyle.Bold)
            Dim center As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            Dim visRows As Integer = Math.Min(_rows - _firstRow, (h - _top) \ _rowH + 1)
            ' slots
            For c As Integer = 0 To _groups.Count * nd - 1
                Dim grp As ScheduleGroupItem = _groups(c \ nd)
                Dim d As Date = _dates(c Mod nd)
                Dim x As Single = RulerW + c * _colW
                For r As Integer = 0 To visRows - 1
                    Dim s As Date = d.AddMinutes((_firstRow + r) * _scale.TotalMinutes)
                    Dim work As Boolean = ci.IsWorkDay(d) AndAlso s.TimeOfDay >= ci.StartDayTime AndAlso s.TimeOfDay < ci.EndDayTime
                    Dim fe As New BeforeTimeFormatEventArgs(s, grp, work, If(work, Color.White, Color.FromArgb(224, 230, 240)))
                    RaiseEvent BeforeTimeFormat(Me, fe)
                    Dim bg As Color = If(fe.Background.A = 0, If(work, Color.White, Color.FromArgb(224, 230, 240)), fe.Background)
                    If _selAppts.Count = 0 AndAlso s >= _selStart AndAlso s < _selEnd AndAlso (grp Is _selGroup OrElse (_selGroup Is Nothing AndAlso grp Is _noGroup)) Then bg = Color.FromArgb(120, 160, 220)
                    Dim y As Integer = _top + r * _rowH
                    Using br As New SolidBrush(bg)
                        g.FillRectangle(br, x, y, _colW, _rowH)
                    End Using
                    g.DrawLine(If(s.Minute = 0, Pens.Silver, Pens.Gainsboro), x, y, x + _colW, y)
                Next
                g.DrawLine(If(c Mod nd = 0, Pens.DimGray, Pens.Silver), x, _top, x, h)
            Next
            ' appointments, side by side where they overlap
            g.SetClip(New Rectangle(RulerW, _top, w - RulerW, h - _top))
            For c As Integer = 0 To _groups.Count * nd - 1
                Dim grp As ScheduleGroupItem = _groups(c \ nd)
                Dim d As Date = _dates(c Mod nd)
                Dim items As List(Of Appointment) = DayAppointments(all, d).Where(Function(a) InGroup(a, grp)).ToList()
                Dim lanes As New List(Of Date), cluster As New List(Of KeyValuePair(Of Appointment, Integer))
                Dim clusterEnd As Date = Date.MinValue
                For i As Integer = 0 To items.Count
                    If i = items.Count OrElse items(i).Start >= clusterEnd Then
                        For Each kv As KeyValuePair(Of Appointment, Integer) In cluster
                            DrawBox(g, kv.Key, d, RulerW + c * _colW, kv.Value, lanes.Count, small)
                        Next
                        cluster.Clear()
                        lanes.Clear()
                        If i = items.Count Then Exit For
                    End If
                    Dim a As Appointment = items(i)
                    Dim ln As Integer = lanes.FindIndex(Function(t) t <= a.Start)
                    If ln < 0 Then
                        lanes.Add(a.End)
                        ln = lanes.Count - 1
                    Else
                        lanes(ln) = a.End
                    End If
                    cluster.Add(New KeyValuePair(Of Appointment, Integer)(a, ln))
                    If a.End > clusterEnd Then clusterEnd = a.End
                    If a.End = a.Start AndAlso a.Start.AddMinutes(1) > clusterEnd Then clusterEnd = a.Start.AddMinutes(1)
                Next
            Next
            g.ResetClip()
            ' time ruler
            Using br As New SolidBrush(hb)
                g.FillRectangle(br, 0, 0, RulerW, h)
                g.FillRectangle(br, 0, 0, w, _top)
            End Using
            Using fb As New SolidBrush(hf), lp As New Pen(hf)
                For r As Integer = 0 To visRows - 1
                    Dim t As Date = Date.Today.AddMinutes((_firstRow + r) * _scale.TotalMinutes)
                    Dim y As Integer = _top + r * _rowH
                    If t.Minute = 0 Then
                        g.DrawLine(lp, 4, y, RulerW - 2, y)
                        g.DrawString(t.ToString("h tt", ci.CultureInfo), bold, fb, 4, y + 2)
                    Else
                        g.DrawString(t.ToString(":mm"), small, fb, RulerW - 26, y + 2)
                    End If
                Next
                ' headers: group names over their days, then the dates
                Dim dateY As Integer = _top - _rowH - 2
                For gi As Integer = 0 To _groups.Count - 1
                    Dim gx As Single = RulerW + gi * nd * _colW
                    If _groups(gi) IsNot _noGroup Then
                        g.DrawString(_groups(gi).DisplayName, bold, fb, New RectangleF(gx, 0, nd * _colW, _rowH + 2), center)
                        g.DrawLine(lp, gx, 0, gx, _top)
                    End If
                    For di As Integer = 0 To nd - 1
                        Dim d As Date = _dates(di)
                        Dim rc As New RectangleF(gx + di * _colW, dateY, _colW, _rowH + 2)
                        If d = Date.Today Then g.FillRectangle(Brushes.Orange, rc)
                        Dim txt As String = d.ToString(If(_colW > 170, "dddd, MMMM d", If(_colW > 80, "ddd M/d", "d")), ci.CultureInfo)
                        g.DrawString(txt, Font, If(d = Date.Today, Brushes.Black, fb), rc, center)
                        g.DrawLine(lp, rc.X, dateY, rc.X, _top)
                    Next
                Next
                If _top > _rowH + 2 AndAlso ShownGroups().Count > _pageSize Then
                    g.DrawString("◄  ►", bold, fb, New RectangleF(0, 0, RulerW, _rowH + 2), center)
                End If
                g.DrawLine(lp, 0, _top - 1, w, _top - 1)
            End Using
            If _groups.Count = 0 Then g.DrawString("No group is checked.", Font, Brushes.Gray, RulerW + 10, _top + 10)
            small.Dispose()
            bold.Dispose()
        End Sub

        Private Sub DrawBox(ByVal g As Graphics, ByVal a As Appointment, ByVal d As Date, ByVal x As Single, ByVal lane As Integer, ByVal lanes As Integer, ByVal small As Font)
            ' An appointment that runs across several days is drawn as one box in each day it
            ' touches. Each box is clamped to that day's 0–1440 minutes. For example, an
            ' appointment from 22:00 to 02:00 gets a box from 22:00 to midnight on its first day
            ' and one from midnight to 02:00 on the next. C1Schedule's day views show multi-day
            ' appointments in an all-day area above the time slots instead.
            Dim mins As Func(Of Date, Double) = Function(t) If(t < d, 0, If(t > d.AddDays(1), 1440, (t - d).TotalMinutes))
            Dim pxPerMin As Double = _rowH / _scale.TotalMinutes
            Dim y1 As Integer = _top + CInt((mins(a.Start) - _firstRow * _scale.TotalMinutes) * pxPerMin)
            Dim y2 As Integer = _top + CInt((mins(a.End) - _firstRow * _scale.TotalMinutes) * pxPerMin)
            Dim lw As Single = (_colW - 8) / lanes
            Dim rc As New Rectangle(CInt(x + 2 + lane * lw), y1 + 1, CInt(Math.Max(4, lw - 2)), Math.Max(_rowH - 2, y2 - y1 - 2))
            _boxes.Add(New KeyValuePair(Of Rectangle, Appointment)(rc, a))
            PaintAppointment(g, a, rc, small, "")
        End Sub

        ' A box filled with the label colour, a status strip on its left, the subject inside, a heavy frame when selected.
        Private Sub PaintAppointment(ByVal g As Graphics, ByVal a As Appointment, ByVal rc As Rectangle, ByVal small As Font, ByVal prefix As String)
            Dim back As Color = If(a.Label Is Nothing OrElse a.Label.Color.A = 0, Color.FromArgb(236, 242, 255), a.Label.Color)
            Using br As New SolidBrush(back)
                g.FillRectangle(br, rc)
            End Using
            Dim st As Color = If(a.BusyStatus Is Nothing, Color.Empty, a.BusyStatus.Color)
            If st.A > 0 Then
                Using br As New SolidBrush(st)
                    g.FillRectangle(br, rc.X, rc.Y, 6, rc.Height)
                End Using
            End If
            Dim txt As String = prefix & a.Subject
            If rc.Height >= 2 * small.Height + 4 AndAlso Not IsMonth Then txt = a.Start.ToString("h:mm tt", CalendarInfo.CultureInfo) & vbLf & txt
            Dim tb As Brush = If(back.GetBrightness() < 0.45, Brushes.White, Brushes.Black)
            g.DrawString(txt, If(IsMonth, small, Font), tb, New RectangleF(rc.X + 7, rc.Y + 1, rc.Width - 8, rc.Height - 2))
            If _selAppts.Contains(a) Then
                Using p As New Pen(Color.Black, 3)
                    g.DrawRectangle(p, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                End Using
            Else
                g.DrawRectangle(Pens.DimGray, rc)
            End If
        End Sub

        Private Sub PaintMonth(ByVal g As Graphics, ByVal all As List(Of Appointment), ByVal hb As Color, ByVal hf As Color)
            Dim ci As CalendarInfo = CalendarInfo
            Dim weeks As Integer = (_dates.Length + 6) \ 7
            Dim cellH As Single = CSng(ClientSize.Height - _top) / weeks
            Dim small As New Font(Font.Name, Font.Size * 0.85F)
            Dim lineH As Integer = small.Height + 3
            Using br As New SolidBrush(hb), fb As New SolidBrush(hf)
                g.FillRectangle(br, 0, 0, ClientSize.Width, _top)
                For i As Integer = 0 To Math.Min(6, _dates.Length - 1)
                    g.DrawString(_dates(i).ToString("dddd", ci.CultureInfo), Font, fb, i * _colW + 4, 4)
                Next
            End Using
            Dim month As Integer = _dates(Math.Min(_dates.Length - 1, 10)).Month
            For i As Integer = 0 To _dates.Length - 1
                Dim d As Date = _dates(i)
                Dim rc As New RectangleF((i Mod 7) * _colW, _top + (i \ 7) * cellH, _colW, cellH)
                Dim bg As Color = If(d.Month <> month, Color.FromArgb(240, 240, 240), If(ci.IsWorkDay(d), Color.White, Color.FromArgb(224, 230, 240)))
                If ci.Holidays.Contains(d) Then bg = Color.MistyRose
                If _selAppts.Count = 0 AndAlso d = _selStart.Date Then bg = Color.FromArgb(200, 218, 245)
                Using br As New SolidBrush(bg)
                    g.FillRectangle(br, rc)
                End Using
                g.DrawRectangle(Pens.Silver, rc.X, rc.Y, rc.Width, rc.Height)
                If d = Date.Today Then g.FillRectangle(Brushes.Orange, rc.X + 1, rc.Y + 1, rc.Width - 1, lineH)
                g.DrawString(If(d.Day = 1 OrElse i = 0, d.ToString("MMM d", ci.CultureInfo), d.Day.ToString()), Font, Brushes.Black, rc.X + 3, rc.Y + 1)
                Dim y As Single = rc.Y + lineH + 2
                Dim items As List(Of Appointment) = DayAppointments(all, d).ToList()
                For n As Integer = 0 To items.Count - 1
                    If y + 2 * lineH > rc.Bottom AndAlso n < items.Count - 1 Then
                        g.DrawString("+" & (items.Count - n) & " more", small, Brushes.DimGray, rc.X + 4, y)
                        Exit For
                    End If
                    Dim box As New Rectangle(CInt(rc.X + 3), CInt(y), CInt(rc.Width - 6), lineH - 1)
                    _boxes.Add(New KeyValuePair(Of Rectangle, Appointment)(box, items(n)))
                    PaintAppointment(g, items(n), box, small, items(n).Start.ToString("h:mm ", ci.CultureInfo))
                    y += lineH
                Next
            Next
            small.Dispose()
        End Sub
    End Class
End Namespace
