' Stand-in for the ComponentOne C1Schedule WinForms control (C1.Win.C1Schedule, .UI): dates and views, group columns, selection and events; drawing is in C1ScheduleView.vb.
Imports System.ComponentModel
Imports C1.C1Schedule

Namespace Global.C1.Win.C1Schedule
    Partial Public Class C1Schedule
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents _storage As C1ScheduleStorage
        Private _view As ScheduleViewEnum = ScheduleViewEnum.DayView
        Private _dates As Date() = {Date.Today}
        Private _anchor As Date = Date.Today
        Private _selStart, _selEnd As Date
        Private _selGroup As ScheduleGroupItem
        Private ReadOnly _selAppts As New AppointmentList
        Private _groupBy As String = ""
        Private ReadOnly _groupItems As New ScheduleGroupItemCollection
        Private _groupsDirty As Boolean
        Private _groupOffset As Integer
        Private _pageSize As Integer = 1
        Private _showEmpty As Boolean
        Private _updating As Integer
        ' Raised for the bound C1Calendar when the selected dates or the appointments change.
        Friend Event DatesChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            _storage = New C1ScheduleStorage
            InitView()
            _selStart = Date.Today + CalendarInfo.StartDayTime
            _selEnd = _selStart + CalendarInfo.TimeScale
        End Sub

        Public Property CalendarInfo As New CalendarInfo
        ''' <summary>
        ''' Stored only: nothing in this stub reads it, so flags set here change no behaviour,
        ''' whereas the ComponentOne control uses its edit options to allow or block creating,
        ''' editing and dragging appointments.
        ''' </summary>
        Public Property EditOptions As EditOptions
        Public Property PrintInfo As New PrintInfo
        Public ReadOnly Property Settings As New ScheduleSettingsInfo
        ''' <summary>
        ''' Stored only: this stub never shows a built-in menu, while the ComponentOne control shows
        ''' its own context menu when this is set; here a right-button release only raises
        ''' BeforeContextMenuShow.
        ''' </summary>
        Public Property ShowContextMenu As Boolean = True
        Public Property VisualStyle As UI.VisualStyle = UI.VisualStyle.System

        Public ReadOnly Property DataStorage As C1ScheduleStorage
            Get
                Return _storage
            End Get
        End Property

        Private Sub Storage_Changed(ByVal source As Object) Handles _storage.Changed
            If TypeOf source Is ContactCollection OrElse TypeOf source Is CategoryCollection Then _groupsDirty = True
            If TypeOf source Is AppointmentCollection Then _selAppts.RemoveAll(Function(a) a.Collection Is Nothing)
            If _updating = 0 Then Changed()
        End Sub

        Private Sub Changed()
            _tip.Hide(Me)
            _tipAppt = Nothing
            Invalidate()
            RaiseEvent DatesChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginUpdate()
            _updating += 1
        End Sub
        Public Sub EndUpdate()
            If _updating > 0 Then _updating -= 1
            If _updating = 0 Then Changed()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ScrollToTime(Settings.FirstVisibleTime)
        End Sub

#Region "Dates and views"
        Public Property ViewType As ScheduleViewEnum
            Get
                Return _view
            End Get
            Set(ByVal value As ScheduleViewEnum)
                _view = value
                ShowDates(_anchor)
            End Set
        End Property

        ' The dates shown: the day columns of a time view, or the weeks of the month view.
        Public Property SelectedDates As Date()
            Get
                Return CType(_dates.Clone(), Date())
            End Get
            Set(ByVal value As Date())
                If value Is Nothing OrElse value.Length = 0 Then Exit Property
                Dim d As Date() = value.Select(Function(x) x.Date).Distinct().OrderBy(Function(x) x).ToArray()
                If Not d.Contains(_anchor) Then _anchor = d(0)
                If d.SequenceEqual(_dates) Then Exit Property
                _dates = d
                If Not d.Contains(_selStart.Date) Then
                    _selStart = d(0) + _selStart.TimeOfDay
                    _selEnd = _selStart + CalendarInfo.TimeScale
                End If
                Changed()
                RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(SelectedDates))
            End Set
        End Property

        Public Sub GoToDate(ByVal dt As Date)
            ShowDates(dt.Date)
        End Sub

        ' Picks the dates of the current view around a day: the day, its (work) week, or its month in whole weeks.
        Private Sub ShowDates(ByVal day As Date)
            _anchor = day.Date
            Dim ci As CalendarInfo = CalendarInfo
            Dim wk As Date = ci.WeekOf(_anchor)
            Select Case _view
                Case ScheduleViewEnum.WorkWeekView
                    Dim w As Date() = Enumerable.Range(0, 7).Select(Function(i) wk.AddDays(i)).Where(Function(x) ci.IsWorkDay(x)).ToArray()
                    SelectedDates = If(w.Length > 0, w, {_anchor})
                Case ScheduleViewEnum.WeekView
                    SelectedDates = Enumerable.Range(0, 7).Select(Function(i) wk.AddDays(i)).ToArray()
                Case ScheduleViewEnum.MonthView
                    Dim first As Date = ci.WeekOf(New Date(_anchor.Year, _anchor.Month, 1))
                    SelectedDates = Enumerable.Range(0, 42).Select(Function(i) first.AddDays(i)).ToArray()
                Case Else
                    SelectedDates = {_anchor}
            End Select
            _anchor = day.Date
        End Sub

        ' A day range chosen in the calendar: up to a week shows as day columns, longer as the month view.
        Friend Sub SelectRange(ByVal d1 As Date, ByVal d2 As Date)
            If d1 = d2 Then
                GoToDate(d1)
            ElseIf (d2 - d1).TotalDays < 7 Then
                _view = ScheduleViewEnum.DayView
                SelectedDates = Enumerable.Range(0, CInt((d2 - d1).TotalDays) + 1).Select(Function(i) d1.AddDays(i)).ToArray()
            Else
                _view = ScheduleViewEnum.MonthView
                ShowDates(d1)
            End If
        End Sub

        ' The start of the selected time slot (the day and time a new appointment gets).
        Public ReadOnly Property CurrentDate As Date
            Get
                Return _selStart
            End Get
        End Property

        Public ReadOnly Property SelectedInterval As DateTimeInterval
            Get
                Return New DateTimeInterval(_selStart, _selEnd)
            End Get
        End Property

        Private Sub SetSlot(ByVal s As Date, ByVal e As Date, ByVal g As ScheduleGroupItem)
            _selStart = s
            _selEnd = If(e > s, e, s + CalendarInfo.TimeScale)
            _selGroup = g
            Invalidate()
        End Sub
#End Region

#Region "Groups"
        ' "Contact" makes one column group per contact, "Category" one per category; item 0 is the group of appointments with neither.
        Public Property GroupBy As String
            Get
                Return _groupBy
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value = _groupBy Then Exit Property
                _groupBy = value
                _groupItems.Clear()
                _groupsDirty = True
                _groupOffset = 0
                _selGroup = Nothing
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property GroupItems As ScheduleGroupItemCollection
            Get
                If _groupsDirty Then SyncGroups()
                Return _groupItems
            End Get
        End Property

        ' Rebuilds the group items from the grouped collection, keeping each owner's item (and its check) by key.
        ' Item 0, the empty group, is there even when nothing is grouped.
        Private Sub SyncGroups()
            _groupsDirty = False
            Dim owners As IEnumerable(Of BasePersistableObject) = Nothing
            If String.Equals(_groupBy, "Contact", StringComparison.OrdinalIgnoreCase) Then owners = _storage.ContactStorage.Contacts
            If String.Equals(_groupBy, "Category", StringComparison.OrdinalIgnoreCase) Then owners = _storage.CategoryStorage.Categories
            If owners Is Nothing Then owners = New BasePersistableObject() {}
            Dim old As New List(Of ScheduleGroupItem)(_groupItems)
            Dim items As New List(Of ScheduleGroupItem)
            items.Add(If(old.FirstOrDefault(Function(g) g.Owner Is Nothing), New ScheduleGroupItem(Me, Nothing)))
            For Each o As BasePersistableObject In owners
                Dim gi As ScheduleGroupItem = old.FirstOrDefault(Function(g) o.KeyEquals(g.Owner))
                If gi Is Nothing Then
                    gi = New ScheduleGroupItem(Me, o)
                Else
                    gi.SetOwner(o)
                End If
                items.Add(gi)
            Next
            _groupItems.Clear()
            For Each gi As ScheduleGroupItem In items
                _groupItems.Add(gi)
            Next
        End Sub

        Public Property GroupPageSize As Integer
            Get
                Return _pageSize
            End Get
            Set(ByVal value As Integer)
                _pageSize = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property ShowEmptyGroupItem As Boolean
            Get
                Return _showEmpty
            End Get
            Set(ByVal value As Boolean)
                _showEmpty = value
                Invalidate()
            End Set
        End Property

        ' The checked groups, in order; the empty group only when ShowEmptyGroupItem is set.
        Private Function ShownGroups() As List(Of ScheduleGroupItem)
            Dim all As ScheduleGroupItemCollection = GroupItems
            Return all.Where(Function(g, i) g.IsChecked AndAlso (i > 0 OrElse _showEmpty)).ToList()
        End Function

        ' The groups on the current page (one pseudo group when not grouped).
        Private Function PageGroups() As List(Of ScheduleGroupItem)
            Dim shown As List(Of ScheduleGroupItem) = ShownGroups()
            If _groupBy = "" OrElse GroupItems.Count < 2 Then Return New List(Of ScheduleGroupItem) From {_noGroup}
            _groupOffset = Math.Max(0, Math.Min(_groupOffset, shown.Count - _pageSize))
            Return shown.Skip(_groupOffset).Take(_pageSize).ToList()
        End Function
        Private ReadOnly _noGroup As New ScheduleGroupItem(Nothing, Nothing)

        ' Moves the page of shown groups by the given number of groups.
        Public Sub NavigateToScheduleGroup(ByVal increment As Integer)
            _groupOffset += increment
            PageGroups()
            Invalidate()
        End Sub

        Public ReadOnly Property SelectedGroupItem As ScheduleGroupItem
            Get
                If _selGroup Is _noGroup Then Return Nothing
                Return _selGroup
            End Get
        End Property

        ' Whether an appointment belongs in a group's column (the empty group takes those with no owner of that kind).
        Private Function InGroup(ByVal a As Appointment, ByVal g As ScheduleGroupItem) As Boolean
            If g Is _noGroup Then Return True
            Dim owners As IEnumerable(Of BasePersistableObject) = If(_groupBy.Equals("Category", StringComparison.OrdinalIgnoreCase), CType(a.Categories, IEnumerable(Of BasePersistableObject)), a.Links)
            Dim o As BasePersistableObject = TryCast(g.Owner, BasePersistableObject)
            If o Is Nothing Then Return Not owners.Any(Function(x) x IsNot Nothing)
            Return owners.Any(Function(x) o.KeyEquals(x))
        End Function
#End Region

#Region "Appointments and selection"
        Public ReadOnly Property SelectedAppointments As AppointmentList
            Get
                Return _selAppts
            End Get
        End Property

        Public Sub SelectAppointment(ByVal appointment As Appointment, ByVal addToSelection As Boolean)
            If Not addToSelection Then _selAppts.Clear()
            If appointment IsNot Nothing AndAlso Not _selAppts.Contains(appointment) Then _selAppts.Add(appointment)
            Invalidate()
        End Sub

        ' A user's selection: raises SelectedAppointmentsChanged when it differs.
        Private Sub UserSelect(ByVal appointment As Appointment)
            Dim same As Boolean = If(appointment Is Nothing, _selAppts.Count = 0, _selAppts.Count = 1 AndAlso _selAppts(0) Is appointment)
            SelectAppointment(appointment, False)
            If Not same Then RaiseEvent SelectedAppointmentsChanged(Me, New SelectedAppointmentsChangedEventArgs(_selAppts.ToArray()))
        End Sub

        ' Asks the program (BeforeAppointmentCreate); when not cancelled, adds an appointment for the selected slot.
        Public Sub CreateAppointment()
            Dim e As New CancelEventArgs
            RaiseEvent BeforeAppointmentCreate(Me, e)
            If e.Cancel Then Exit Sub
            Dim a As Appointment = _storage.AppointmentStorage.Appointments.Add(_selStart, _selEnd - _selStart)
            Dim o As BasePersistableObject = If(SelectedGroupItem Is Nothing, Nothing, TryCast(SelectedGroupItem.Owner, BasePersistableObject))
            If TypeOf o Is Contact Then a.Links.Add(CType(o, Contact))
            If TypeOf o Is Category Then a.Categories.Add(CType(o, Category))
            UserSelect(a)
        End Sub

        ' Asks the program to show the appointment (BeforeAppointmentShow); there is no built-in editor.
        Public Sub EditAppointment(ByVal appointment As Appointment)
            If appointment Is Nothing Then Exit Sub
            RaiseEvent BeforeAppointmentShow(Me, New CancelAppointmentEventArgs(appointment))
        End Sub

        Public Sub RemoveAppointment(ByVal appointment As Appointment)
            If appointment Is Nothing Then Exit Sub
            Dim e As New CancelAppointmentEventArgs(appointment)
            RaiseEvent BeforeAppointmentDelete(Me, e)
            If Not e.Cancel Then appointment.Delete()
        End Sub
#End Region

#Region "Mouse and keys"
        Private _dragFrom As HitInfo
        Private _tipAppt As Appointment
        Private ReadOnly _tip As New ToolTip

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            _dragFrom = Nothing
            Dim h As HitInfo = HitTest(e.Location)
            If h Is Nothing Then Exit Sub
            If h.PageStep <> 0 Then
                NavigateToScheduleGroup(h.PageStep)
                Exit Sub
            End If
            _anchor = h.Start.Date
            ' A right-click inside the current selection keeps it, so the menu acts on what was selected.
            Dim keep As Boolean = e.Button = MouseButtons.Right AndAlso h.Group Is _selGroup AndAlso
                If(h.Appointment Is Nothing, _selAppts.Count = 0 AndAlso h.Start >= _selStart AndAlso h.Start < _selEnd, _selAppts.Contains(h.Appointment))
            If Not keep Then
                SetSlot(h.Start, h.End, h.Group)
                UserSelect(h.Appointment)
            End If
            ' Only a left press on an empty slot starts a drag, and OnMouseMove uses it just to
            ' widen the selected slot within one day and one group; unlike the ComponentOne
            ' control, an appointment cannot be moved or resized by dragging in this stub.
            If e.Button = MouseButtons.Left AndAlso h.Appointment Is Nothing Then _dragFrom = h
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim h As HitInfo = HitTest(e.Location)
            If _dragFrom IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                If h IsNot Nothing AndAlso h.Group Is _dragFrom.Group AndAlso h.Start.Date = _dragFrom.Start.Date AndAlso _view <> ScheduleViewEnum.MonthView Then
                    SetSlot(If(h.Start < _dragFrom.Start, h.Start, _dragFrom.Start), If(h.End > _dragFrom.End, h.End, _dragFrom.End), h.Group)
                End If
                Exit Sub
            End If
            Dim a As Appointment = If(h Is Nothing, Nothing, h.Appointment)
            If a Is _tipAppt Then Exit Sub
            _tipAppt = a
            _tip.Hide(Me)
            If a Is Nothing Then Exit Sub
            Dim te As New BeforeAppointmentTooltipShowEventArgs(a, a.Subject)
            RaiseEvent BeforeAppointmentTooltipShow(Me, te)
            If Not te.Cancel AndAlso Not String.IsNullOrEmpty(te.Text) Then _tip.Show(PlainText(te.Text), Me, e.X + 12, e.Y + 18, 8000)
        End Sub

        ' The tooltip text may be the HTML a C1SuperTooltip takes; a plain ToolTip shows its text lines.
        Private Shared Function PlainText(ByVal html As String) As String
            Dim s As String = System.Text.RegularExpressions.Regex.Replace(html, "<(hr|/tr|/div|br)[^>]*>", vbLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            s = System.Text.RegularExpressions.Regex.Replace(s, "<[^>]*>", "")
            s = Net.WebUtility.HtmlDecode(s)
            Return String.Join(vbLf, s.Split(ChrW(10)).Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
        End Function

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _tipAppt = Nothing
            _tip.Hide(Me)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragFrom = Nothing
            If e.Button <> MouseButtons.Right Then Exit Sub
            Dim h As HitInfo = HitTest(e.Location)
            If h Is Nothing OrElse h.PageStep <> 0 Then Exit Sub
            RaiseEvent BeforeContextMenuShow(Me, New BeforeContextMenuShowEventArgs(h.Appointment))
        End Sub

        ' Double-click: an appointment is shown, an empty slot starts a new appointment.
        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim h As HitInfo = HitTest(e.Location)
            If h Is Nothing OrElse h.PageStep <> 0 Then Exit Sub
            _tip.Hide(Me)
            If h.Appointment IsNot Nothing Then
                EditAppointment(h.Appointment)
            Else
                CreateAppointment()
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Delete AndAlso _selAppts.Count > 0 Then
                RemoveAppointment(_selAppts(0))
            ElseIf e.KeyCode = Keys.Enter Then
                If _selAppts.Count > 0 Then EditAppointment(_selAppts(0)) Else CreateAppointment()
            End If
        End Sub

        ' Typing on an empty slot starts a new appointment.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If _selAppts.Count = 0 AndAlso Not Char.IsControl(e.KeyChar) Then CreateAppointment()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollRows(-Math.Sign(e.Delta) * 3)
        End Sub
#End Region

        Public Event BeforeAppointmentCreate As CancelEventHandler
        Public Event BeforeAppointmentShow As EventHandler(Of CancelAppointmentEventArgs)
        Public Event BeforeAppointmentDelete As EventHandler(Of CancelAppointmentEventArgs)
        Public Event SelectedAppointmentsChanged As EventHandler(Of SelectedAppointmentsChangedEventArgs)
        Public Event BeforeContextMenuShow As EventHandler(Of BeforeContextMenuShowEventArgs)
        Public Event ReminderSnooze As EventHandler(Of ReminderEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)
        Public Event BeforeTimeFormat As EventHandler(Of BeforeTimeFormatEventArgs)
        Public Event BeforeAppointmentTooltipShow As EventHandler(Of BeforeAppointmentTooltipShowEventArgs)
    End Class

    Public Class ScheduleSettingsInfo
        Public Property AllowCategoriesEditing As Boolean
        Public Property AllowCategoriesMultiSelection As Boolean
        Public Property AllowContactsEditing As Boolean
        Public Property AllowContactsMultiSelection As Boolean
        Public Property AllowResourcesEditing As Boolean
        Public Property AllowResourcesMultiSelection As Boolean
        ' The time the day views are scrolled to at start.
        Public Property FirstVisibleTime As TimeSpan = TimeSpan.FromHours(8)
    End Class
    Public Class PrintInfo
        Public Property IsPrintingEnabled As Boolean
        Public Property PrintStyles As New C1.C1Schedule.Printing.PrintStyleCollection
    End Class

    Public Class ScheduleGroupItem
        Private ReadOnly _sched As C1Schedule
        Private _checked As Boolean = True
        Friend Sub New(ByVal sched As C1Schedule, ByVal owner As Object)
            _sched = sched
            SetOwner(owner)
        End Sub
        Friend Sub SetOwner(ByVal o As Object)
            Owner = o
            DisplayName = If(o Is Nothing, "(none)", o.ToString())
        End Sub
        Public Property DisplayName As String
        Public Property Owner As Object
        Public Property IsChecked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                If _sched IsNot Nothing Then _sched.Invalidate()
            End Set
        End Property
    End Class
    Public Class ScheduleGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of ScheduleGroupItem)
    End Class
    ''' <summary>
    ''' Only None is defined in this stub, while the ComponentOne enum has flags for the editing
    ''' actions the control allows.
    ''' </summary>
    <Flags> Public Enum EditOptions
        None = 0
    End Enum
    Public Enum ScheduleViewEnum
        DayView
        WorkWeekView
        WeekView
        MonthView
        TimeLineView
    End Enum

    Public Class BeforeAppointmentTooltipShowEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal appointment As Appointment, ByVal text As String)
            Me.Appointment = appointment
            Me.Text = text
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public Property Text As String
    End Class
    Public Class BeforeContextMenuShowEventArgs
        Inherits CancelAppointmentEventArgs
        Public Sub New(ByVal appointment As Appointment)
            MyBase.New(appointment)
        End Sub
    End Class
    Public Class BeforeDayFormatEventArgs
        Inherits EventArgs
        Public Sub New(ByVal day As Date, ByVal style As DayStyle)
            Me.Date = day
            Me.Style = style
        End Sub
        Public ReadOnly Property [Date] As Date
        Public ReadOnly Property Style As DayStyle
    End Class
    Public Class DayStyle
        Public Property BackColor As Color
    End Class
    ' Asked for every time slot drawn: the handler may change Background.
    Public Class BeforeTimeFormatEventArgs
        Inherits EventArgs
        Public Sub New(ByVal start As Date, ByVal group As ScheduleGroupItem, ByVal workTime As Boolean, ByVal background As Color)
            Me.Start = start
            Me.Group = group
            Me.WorkTime = workTime
            Me.Background = background
        End Sub
        Public Property Background As Color
        Public ReadOnly Property Group As ScheduleGroupItem
        Public ReadOnly Property Start As Date
        Public ReadOnly Property WorkTime As Boolean
    End Class
    Public Class SelectedAppointmentsChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal appointments As Appointment())
            Me.Appointments = appointments
        End Sub
        Public ReadOnly Property Appointments As Appointment()
    End Class
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal selection As Date())
            Me.Selection = selection
        End Sub
        Public ReadOnly Property Selection As Date()
    End Class
End Namespace

Namespace Global.C1.Win.C1Schedule.UI
    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
    End Enum
End Namespace
