' Stand-in for the ComponentOne C1Schedule data model (C1.C1Schedule, C1.C1Schedule.Printing): storages, appointments, labels, statuses, contacts, calendar settings.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace Global.C1.C1Schedule
    Public Class BasePersistableObject
        Private ReadOnly _key As Object()
        Public Sub New()
            _key = New Object() {Guid.NewGuid()}
        End Sub
        Public Sub New(ByVal key As Integer)
            _key = New Object() {key}
        End Sub
        Public ReadOnly Property Key As Object()
            Get
                Return _key
            End Get
        End Property
        Public Property Text As String = ""
        Private _caption As String
        ' The caption shown in lists and menus; it is the Text until set.
        Public Property MenuCaption As String
            Get
                If String.IsNullOrEmpty(_caption) Then Return Text
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
            End Set
        End Property
        Public Property Color As System.Drawing.Color
        Public Overrides Function ToString() As String
            Return MenuCaption
        End Function
        Friend Function KeyEquals(ByVal other As BasePersistableObject) As Boolean
            Return other IsNot Nothing AndAlso Object.Equals(_key(0), other.Key(0))
        End Function
    End Class

    Public Class Category : Inherits BasePersistableObject
        Public Sub New(ByVal key As Integer)
            MyBase.New(key)
        End Sub
    End Class
    Public Class Label : Inherits BasePersistableObject
        Public Sub New(ByVal key As Integer)
            MyBase.New(key)
        End Sub
    End Class
    Public Class Contact : Inherits BasePersistableObject
        Public Sub New(ByVal key As Integer)
            MyBase.New(key)
        End Sub
    End Class
    Public Class Status : Inherits BasePersistableObject
        Public Sub New() : End Sub
        Public Sub New(ByVal key As Integer)
            MyBase.New(key)
        End Sub
    End Class

    Public Class Appointment : Inherits BasePersistableObject
        Friend Collection As AppointmentCollection
        Private _start, _end As Date
        Private _subject As String = ""
        Private _pattern As RecurrencePattern
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
            MyBase.New(key)
        End Sub
        Public Property Body As String = ""
        Public Property BusyStatus As Status = New Status()
        Public Property Categories As New CategoryList
        Public Property CustomData As String
        Public Property Label As Label
        Public Property Links As New ContactList
        Public Property Location As String = ""
        Public Property ReminderTimeBeforeStart As TimeSpan
        Public Property Tag As Object
        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(ByVal value As Date)
                If _end < value Then _end = value + (_end - _start)
                _start = value
                Changed()
            End Set
        End Property
        Public Property [End] As Date
            Get
                Return _end
            End Get
            Set(ByVal value As Date)
                _end = value
                Changed()
            End Set
        End Property
        Public Property Subject As String
            Get
                Return _subject
            End Get
            Set(ByVal value As String)
                _subject = value
                Changed()
            End Set
        End Property
        Public ReadOnly Property IsRecurring As Boolean
            Get
                Return _pattern IsNot Nothing
            End Get
        End Property
        ' Occurrences are not expanded: a recurring appointment is its own series, so it is its own parent.
        Public ReadOnly Property ParentRecurrence As Appointment
            Get
                Return If(_pattern Is Nothing, Nothing, Me)
            End Get
        End Property
        Public ReadOnly Property RecurrenceState As RecurrenceStateEnum
            Get
                Return If(_pattern Is Nothing, RecurrenceStateEnum.NotRecurring, RecurrenceStateEnum.Master)
            End Get
        End Property
        Public Sub BeginEdit()
        End Sub
        Public Sub EndEdit()
            Changed()
        End Sub
        Private Sub Changed()
            If Collection IsNot Nothing Then Collection.Notify()
        End Sub
        Public Sub Delete()
            If Collection IsNot Nothing Then Collection.Remove(Me)
        End Sub
        Public Function GetRecurrencePattern() As RecurrencePattern
            If _pattern Is Nothing Then _pattern = New RecurrencePattern With {.PatternStartDate = _start.Date, .PatternEndDate = _start.Date}
            Return _pattern
        End Function
        Public Sub ClearRecurrencePattern()
            _pattern = Nothing
        End Sub

        ' The properties that have no mapped column of their own (start, end, subject, body and location have),
        ' as one XML text: <AppointmentProps>; Label and BusyStatus carry the Index attribute (the item's key, -1 for none).
        Public Function GetAppointmentProperties() As String
            ' Only the label, busy status, reminder, custom data and the recurrence start and end
            ' dates are written. Categories, links and Tag are not, so they are lost when an
            ' appointment is saved and reloaded through this text. C1Schedule's property XML also
            ' holds categories, links and the full recurrence pattern.
            Dim x As New XElement("AppointmentProps",
                New XElement("Label", New XAttribute("Index", IndexOf(Label))),
                New XElement("BusyStatus", New XAttribute("Index", IndexOf(BusyStatus))),
                New XElement("Reminder", ReminderTimeBeforeStart.Ticks), New XElement("CustomData", If(CustomData, "")))
            If _pattern IsNot Nothing Then x.Add(New XElement("Recurrence", New XAttribute("Start", _pattern.PatternStartDate.ToString("s")), New XAttribute("End", _pattern.PatternEndDate.ToString("s"))))
            Return x.ToString(SaveOptions.DisableFormatting)
        End Function
        Private Shared Function IndexOf(ByVal o As BasePersistableObject) As Object
            If o IsNot Nothing AndAlso TypeOf o.Key(0) Is Integer Then Return o.Key(0)
            Return -1
        End Function
        Public Sub SetAppointmentProperties(ByVal value As String)
            If String.IsNullOrEmpty(value) Then Exit Sub
            Dim x As XElement = XElement.Parse(value)
            If x.Element("CustomData") IsNot Nothing Then CustomData = CStr(x.Element("CustomData"))
            If x.Element("Reminder") IsNot Nothing Then ReminderTimeBeforeStart = New TimeSpan(CLng(x.Element("Reminder").Value))
            Dim st As C1ScheduleStorage = If(Collection Is Nothing, Nothing, Collection.Storage)
            If st IsNot Nothing Then
                Dim l As Label = FindByIndex(x.Element("Label"), st.LabelStorage.Labels)
                If l IsNot Nothing Then Label = l
                Dim b As Status = FindByIndex(x.Element("BusyStatus"), st.StatusStorage.Statuses)
                If b IsNot Nothing Then BusyStatus = b
            End If
            Dim r As XElement = x.Element("Recurrence")
            If r IsNot Nothing Then _pattern = New RecurrencePattern With {.PatternStartDate = Date.Parse(r.@Start, System.Globalization.CultureInfo.InvariantCulture), .PatternEndDate = Date.Parse(r.@End, System.Globalization.CultureInfo.InvariantCulture)}
            Changed()
        End Sub
        Private Shared Function FindByIndex(Of T As BasePersistableObject)(ByVal e As XElement, ByVal items As IEnumerable(Of T)) As T
            If e Is Nothing OrElse e.@Index Is Nothing Then Return Nothing
            Return items.FirstOrDefault(Function(i) CStr(i.Key(0)) = e.@Index)
        End Function
    End Class

    ''' <summary>
    ''' In this stub a pattern holds only a start date and an end date. C1Schedule's
    ''' RecurrencePattern also has the recurrence type, interval, weekdays and occurrence count,
    ''' which decide the dates the appointment repeats on.
    ''' </summary>
    Public Class RecurrencePattern
        Public Property PatternStartDate As Date
        Public Property PatternEndDate As Date
    End Class

    ' A collection that tells its storage when its items change, so the controls can redraw.
    Public Class StorageCollection(Of T)
        Inherits Collection(Of T)
        Friend Storage As C1ScheduleStorage
        Friend Sub Notify()
            If Storage IsNot Nothing Then Storage.RaiseChanged(Me)
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Notify()
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            Notify()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Notify()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Notify()
        End Sub
    End Class

    Public Class AppointmentCollection
        Inherits StorageCollection(Of Appointment)
        Public Overloads Function Add(ByVal start As Date, ByVal duration As TimeSpan) As Appointment
            Dim a As New Appointment()
            a.Start = start
            a.End = start + duration
            Add(a)
            Return a
        End Function
        ' Appointments are not expanded into occurrences here: a series is its master appointment.
        Public Function GetOccurrences(ByVal pattern As Appointment, ByVal startDt As Date, ByVal endDt As Date) As AppointmentList
            Dim l As New AppointmentList
            If pattern IsNot Nothing AndAlso pattern.End >= startDt AndAlso pattern.Start <= endDt.Date.AddDays(1) Then l.Add(pattern)
            Return l
        End Function
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Appointment)
            If item.Collection IsNot Nothing AndAlso item.Collection IsNot Me Then item.Collection.Remove(item)
            item.Collection = Me
            MyBase.InsertItem(index, item)
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Collection = Nothing
            MyBase.RemoveItem(index)
        End Sub
        Protected Overrides Sub ClearItems()
            For Each a As Appointment In Me
                a.Collection = Nothing
            Next
            MyBase.ClearItems()
        End Sub
    End Class
    Public Class AppointmentList
        Inherits List(Of Appointment)
    End Class
    Public Class ContactCollection
        Inherits StorageCollection(Of Contact)
    End Class
    Public Class CategoryCollection
        Inherits StorageCollection(Of Category)
    End Class
    Public Class LabelCollection
        Inherits StorageCollection(Of Label)
    End Class
    Public Class StatusCollection
        Inherits StorageCollection(Of Status)
    End Class
    Public Class ContactList
        Inherits List(Of Contact)
    End Class
    Public Class CategoryList
        Inherits List(Of Category)
    End Class

    Public Class C1ScheduleStorage
        Public Property AppointmentStorage As New AppointmentStorage
        Public Property ContactStorage As New ContactStorage
        Public Property CategoryStorage As New CategoryStorage
        ''' <summary>
        ''' Label, status and category collections start empty in this stub and fill only with what
        ''' the program adds. C1Schedule's storages come with predefined labels and busy statuses.
        ''' </summary>
        Public Property LabelStorage As New LabelStorage
        Public Property StatusStorage As New StatusStorage
        Public Property OwnerStorage As New OwnerStorage
        ''' <summary>
        ''' This ResourceStorage has no collection of resources, and the constructor below does not
        ''' connect it to the Changed event. C1Schedule's ResourceStorage keeps a Resources
        ''' collection.
        ''' </summary>
        Public Property ResourceStorage As New ResourceStorage
        ' Raised with the collection that changed (appointments, contacts, categories, labels, statuses).
        Friend Event Changed(ByVal source As Object)
        Public Sub New()
            AppointmentStorage.Appointments.Storage = Me
            ContactStorage.Contacts.Storage = Me
            CategoryStorage.Categories.Storage = Me
            LabelStorage.Labels.Storage = Me
            StatusStorage.Statuses.Storage = Me
        End Sub
        Friend Sub RaiseChanged(ByVal source As Object)
            RaiseEvent Changed(source)
        End Sub
    End Class

    ' The designer brackets every storage with BeginInit/EndInit.
    Public Class StorageBase
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class OwnerStorage
        Inherits StorageBase
    End Class
    ''' <summary>
    ''' This stub gives it no items of its own. C1Schedule's ResourceStorage exposes its Resources.
    ''' </summary>
    Public Class ResourceStorage
        Inherits OwnerStorage
    End Class
    Public Class MappingInfo
        Public Property MappingName As String
    End Class
    Public Class AppointmentMappingCollection
        Public ReadOnly Property AppointmentProperties As New MappingInfo
        Public ReadOnly Property Body As New MappingInfo
        Public ReadOnly Property [End] As New MappingInfo
        Public ReadOnly Property IdMapping As New MappingInfo
        Public ReadOnly Property Location As New MappingInfo
        Public ReadOnly Property Start As New MappingInfo
        Public ReadOnly Property Subject As New MappingInfo
    End Class
    Public Class ContactMappingCollection
        Public ReadOnly Property IndexMapping As New MappingInfo
        Public ReadOnly Property TextMapping As New MappingInfo
    End Class
    ' DataSource/DataMember/Mappings are kept as set; the program fills Appointments and Contacts itself.
    Public Class AppointmentStorage
        Inherits OwnerStorage
        Public Property DataMember As String
        Public Property DataSource As Object
        Public ReadOnly Property Mappings As New AppointmentMappingCollection
        Public ReadOnly Property Appointments As New AppointmentCollection
    End Class
    Public Class ContactStorage
        Inherits OwnerStorage
        Public Property DataMember As String
        Public Property DataSource As Object
        Public ReadOnly Property Mappings As New ContactMappingCollection
        Public ReadOnly Property Contacts As New ContactCollection
    End Class
    Public Class CategoryStorage
        Inherits StorageBase
        Public ReadOnly Property Categories As New CategoryCollection
    End Class
    Public Class LabelStorage
        Inherits StorageBase
        Public ReadOnly Property Labels As New LabelCollection
    End Class
    Public Class StatusStorage
        Inherits StorageBase
        Public ReadOnly Property Statuses As New StatusCollection
    End Class

    Public Class CalendarInfo
        Public Property CultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        Public Property DateFormatString As String = "d"
        ' The working hours of a work day.
        Public Property StartDayTime As TimeSpan = TimeSpan.FromHours(8)
        Public Property EndDayTime As TimeSpan = TimeSpan.FromHours(17)
        Public Property WorkDays As New WorkDays
        Public Property Holidays As New List(Of Date)
        Public Property FirstDate As Date = New Date(2000, 1, 1)
        Public Property LastDate As Date = New Date(2100, 12, 31)
        Public Property TimeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public Property WeekStart As DayOfWeek = DayOfWeek.Sunday
        Friend Function IsWorkDay(ByVal d As Date) As Boolean
            If WorkDays.Count = 0 Then Return d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday
            Return WorkDays.Contains(d.DayOfWeek)
        End Function
        Friend Function WeekOf(ByVal d As Date) As Date
            Return d.Date.AddDays(-((7 + d.DayOfWeek - WeekStart) Mod 7))
        End Function
    End Class
    Public Class WorkDays
        Inherits List(Of DayOfWeek)
    End Class
    Public Class DateTimeInterval
        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            Me.Start = start
            Me.End = [end]
        End Sub
        Public Property Start As Date
        Public Property [End] As Date
    End Class
    Public Class CancelAppointmentEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal appointment As Appointment)
            Me.Appointment = appointment
        End Sub
        Public ReadOnly Property Appointment As Appointment
    End Class
    ' Reminders are not raised by this stand-in (there is no reminder window); the types stay for the handlers.
    Public Class Reminder
        Public ReadOnly Property NextReminderDate As Date
        Public ReadOnly Property OriginalReminderDate As Date
        Public ReadOnly Property ParentAppointment As Appointment
    End Class
    Public Class ReminderEventArgs
        Inherits EventArgs
        Public ReadOnly Property Reminder As Reminder
    End Class
    Public Enum RecurrenceStateEnum
        NotRecurring
        Master
        Occurrence
        Exception
        Removed
    End Enum
End Namespace

Namespace Global.C1.C1Schedule.Printing
    Public Class PrintStyle
        Public Property Context As PrintContextType
        Public Property Description As String
        Public Property StyleName As String
        Public Property StyleSource As String
    End Class
    Public Class PrintStyleCollection
        Inherits Collection(Of PrintStyle)
        Public Sub AddRange(ByVal styles As PrintStyle())
            For Each s As PrintStyle In styles
                Add(s)
            Next
        End Sub
    End Class
    Public Enum PrintContextType
        None
        Appointment
    End Enum
End Namespace
