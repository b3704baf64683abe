Namespace Global.C1.C1Schedule
    Public Class BasePersistableObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
        End Sub
        Public ReadOnly Property Key As Object()
        Public Property Text As String
        Public Property MenuCaption As String
        Public Property Color As System.Drawing.Color
    End Class
    Public Class Appointment
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
        End Sub
        Public ReadOnly Property Key As Object()
        Public Property Body As String
        Public Property BusyStatus As Status
        Public Property Categories As CategoryList
        Public Property CustomData As String
        Public Property [End] As Date
        Public ReadOnly Property IsRecurring As Boolean
        Public Property Label As Label
        Public Property Links As ContactList
        Public Property Location As String
        Public ReadOnly Property ParentRecurrence As Appointment
        Public ReadOnly Property RecurrenceState As RecurrenceStateEnum
        Public Property ReminderTimeBeforeStart As TimeSpan
        Public Property Start As Date
        Public Property Subject As String
        Public Property Tag As Object
        Public Sub BeginEdit()
        End Sub
        Public Sub EndEdit()
        End Sub
        Public Sub ClearRecurrencePattern()
        End Sub
        Public Sub Delete()
        End Sub
        Public Function GetAppointmentProperties() As String
            Return Nothing
        End Function
        Public Sub SetAppointmentProperties(ByVal value As String)
        End Sub
        Public Function GetRecurrencePattern() As RecurrencePattern
            Return Nothing
        End Function
    End Class
    Public Class RecurrencePattern
        Public Property PatternStartDate As Date
        Public Property PatternEndDate As Date
    End Class
    Public Class AppointmentList
        Inherits System.Collections.Generic.List(Of Appointment)
    End Class
    Public Class AppointmentCollection
        Inherits System.Collections.ObjectModel.Collection(Of Appointment)
        Public Overloads Function Add(ByVal start As Date, ByVal duration As TimeSpan) As Appointment
            Return Nothing
        End Function
        Public Function GetOccurrences(ByVal pattern As Appointment, ByVal startDt As Date, ByVal endDt As Date) As AppointmentList
            Return Nothing
        End Function
    End Class
    Public Class C1ScheduleStorage
        Public Property AppointmentStorage As AppointmentStorage
        Public Property ContactStorage As ContactStorage
        Public Property CategoryStorage As CategoryStorage
        Public Property LabelStorage As LabelStorage
        Public Property StatusStorage As StatusStorage
        Public Property OwnerStorage As OwnerStorage
        Public Property ResourceStorage As ResourceStorage
    End Class
    Public Class OwnerStorage
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class ResourceStorage
        Inherits OwnerStorage
    End Class
    Public Class MappingInfo
        Public Property MappingName As String
    End Class
    Public Class AppointmentMappingCollection
        Public ReadOnly Property AppointmentProperties As MappingInfo
        Public ReadOnly Property Body As MappingInfo
        Public ReadOnly Property [End] As MappingInfo
        Public ReadOnly Property IdMapping As MappingInfo
        Public ReadOnly Property Location As MappingInfo
        Public ReadOnly Property Start As MappingInfo
        Public ReadOnly Property Subject As MappingInfo
    End Class
    Public Class ContactMappingCollection
        Public ReadOnly Property IndexMapping As MappingInfo
        Public ReadOnly Property TextMapping As MappingInfo
    End Class
    Public Class AppointmentStorage
        Inherits OwnerStorage
        Public Property DataMember As String
        Public Property DataSource As Object
        Public ReadOnly Property Mappings As AppointmentMappingCollection
        Public ReadOnly Property Appointments As AppointmentCollection
    End Class
    Public Class ContactStorage
        Inherits OwnerStorage
        Public Property DataMember As String
        Public Property DataSource As Object
        Public ReadOnly Property Mappings As ContactMappingCollection
        Public ReadOnly Property Contacts As ContactCollection
    End Class
    Public Class CategoryStorage
        Public ReadOnly Property Categories As CategoryCollection
    End Class
    Public Class LabelStorage
        Public ReadOnly Property Labels As LabelCollection
    End Class
    Public Class StatusStorage
        Public ReadOnly Property Statuses As StatusCollection
    End Class
    Public Class ContactCollection
        Inherits System.Collections.ObjectModel.Collection(Of Contact)
    End Class
    Public Class CategoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of Category)
    End Class
    Public Class LabelCollection
        Inherits System.Collections.ObjectModel.Collection(Of Label)
    End Class
    Public Class StatusCollection
        Inherits System.Collections.ObjectModel.Collection(Of Status)
    End Class
    Public Class ContactList
        Inherits System.Collections.Generic.List(Of Contact)
    End Class
    Public Class CategoryList
        Inherits System.Collections.Generic.List(Of Category)
    End Class
    Public Class CalendarInfo
        Public Property CultureInfo As System.Globalization.CultureInfo
        Public Property DateFormatString As String
        Public Property StartDayTime As TimeSpan
        Public Property EndDayTime As TimeSpan
        Public Property WorkDays As WorkDays
        Public Property Holidays As System.Collections.Generic.List(Of Date)
        Public Property FirstDate As Date
        Public Property LastDate As Date
        Public Property TimeScale As TimeSpan
        Public Property WeekStart As DayOfWeek
    End Class
    Public Class WorkDays
        Inherits System.Collections.Generic.List(Of DayOfWeek)
    End Class
    Public Class DateTimeInterval
        Public Property Start As Date
        Public Property [End] As Date
    End Class
    Public Class CancelAppointmentEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Property Appointment As Appointment
    End Class
    Public Class Category
        Inherits BasePersistableObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
        End Sub
    End Class
    Public Class Label
        Inherits BasePersistableObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
        End Sub
    End Class
    Public Class Status
        Inherits BasePersistableObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
        End Sub
    End Class
    Public Class Contact
        Inherits BasePersistableObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Integer)
        End Sub
    End Class
    Public Class Reminder
        Public ReadOnly Property NextReminderDate As Date
        Public ReadOnly Property OriginalReminderDate As Date
        Public ReadOnly Property ParentAppointment As Appointment
    End Class
    Public Class ReminderEventArgs
        Inherits System.EventArgs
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
        Inherits System.Collections.ObjectModel.Collection(Of PrintStyle)
        Public Sub AddRange(ByVal styles As PrintStyle())
        End Sub
    End Class
    Public Enum PrintContextType
        Appointment
    End Enum
End Namespace
