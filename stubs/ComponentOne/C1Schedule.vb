Namespace Global.C1.Win.C1Schedule
    Public Class C1Schedule
        Inherits System.Windows.Forms.Control
        Public Property CalendarInfo As C1.C1Schedule.CalendarInfo
        Public Property DataStorage As C1.C1Schedule.C1ScheduleStorage
        Public Property CurrentDate As Date
        Public Property EditOptions As EditOptions
        Public Property GroupBy As String
        Public Property GroupItems As ScheduleGroupItemCollection
        Public Property GroupPageSize As Integer
        Public Property PrintInfo As PrintInfo
        Public Property SelectedAppointments As C1.C1Schedule.AppointmentList
        Public Property SelectedDates As Date()
        Public Property SelectedInterval As C1.C1Schedule.DateTimeInterval
        Public Property SelectedGroupItem As ScheduleGroupItem
        Public Property ShowEmptyGroupItem As Boolean
        Public Property ViewType As ScheduleViewEnum
        Public Property VisualStyle As C1.Win.C1Schedule.UI.VisualStyle
        Public Sub CreateAppointment()
        End Sub
        Public Sub EditAppointment(ByVal appointment As C1.C1Schedule.Appointment)
        End Sub
        Public Sub RemoveAppointment(ByVal appointment As C1.C1Schedule.Appointment)
        End Sub
        Public Sub GoToDate(ByVal dt As Date)
        End Sub
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Public Sub SelectAppointment(ByVal appointment As C1.C1Schedule.Appointment, ByVal addToSelection As Boolean)
        End Sub
        Public Sub NavigateToScheduleGroup(ByVal index As Integer)
        End Sub
        Public Event BeforeAppointmentCreate As System.ComponentModel.CancelEventHandler
        Public Event BeforeAppointmentShow As EventHandler(Of C1.C1Schedule.CancelAppointmentEventArgs)
        Public Event BeforeAppointmentDelete As EventHandler(Of C1.C1Schedule.CancelAppointmentEventArgs)
        Public Event SelectedAppointmentsChanged As EventHandler(Of SelectedAppointmentsChangedEventArgs)
        Public Event BeforeContextMenuShow As EventHandler(Of BeforeContextMenuShowEventArgs)
        Public Event ReminderSnooze As EventHandler(Of C1.C1Schedule.ReminderEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)
        Public Event BeforeTimeFormat As EventHandler(Of BeforeTimeFormatEventArgs)
        Public Event BeforeAppointmentTooltipShow As EventHandler(Of BeforeAppointmentTooltipShowEventArgs)
        Public ReadOnly Property Settings As ScheduleSettingsInfo
        Public Property ShowContextMenu As Boolean
    End Class
    Public Class ScheduleSettingsInfo
        Public Property AllowCategoriesEditing As Boolean
        Public Property AllowCategoriesMultiSelection As Boolean
        Public Property AllowContactsEditing As Boolean
        Public Property AllowContactsMultiSelection As Boolean
        Public Property AllowResourcesEditing As Boolean
        Public Property AllowResourcesMultiSelection As Boolean
        Public Property FirstVisibleTime As TimeSpan
    End Class
    Public Class PrintInfo
        Public Property IsPrintingEnabled As Boolean
        Public Property PrintStyles As C1.C1Schedule.Printing.PrintStyleCollection
    End Class
    Public Class C1Calendar
        Inherits System.Windows.Forms.Control
        Public Property BoldedDates As Date()
        Public Property CalendarDimensions As Integer
        Public Property CalendarInfo As C1.C1Schedule.CalendarInfo
        Public Property MaxSelectionCount As Integer
        Public Property Schedule As C1Schedule
        Public Property VisualStyle As C1.Win.C1Schedule.UI.VisualStyle
        Public Event BeforeDayFormat As EventHandler(Of BeforeDayFormatEventArgs)
    End Class
    Public Class ScheduleGroupItem
        Public Property DisplayName As String
        Public Property IsChecked As Boolean
        Public Property Owner As Object
    End Class
    Public Class ScheduleGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of ScheduleGroupItem)
    End Class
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
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Property Appointment As C1.C1Schedule.Appointment
        Public Property Text As String
    End Class
    Public Class BeforeContextMenuShowEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Property Appointment As C1.C1Schedule.Appointment
    End Class
    Public Class BeforeDayFormatEventArgs
        Inherits System.EventArgs
        Public ReadOnly Property [Date] As Date
        Public ReadOnly Property Style As DayStyle
    End Class
    Public Class DayStyle
        Public Property BackColor As System.Drawing.Color
    End Class
    Public Class BeforeTimeFormatEventArgs
        Inherits System.EventArgs
        Public Property Background As System.Drawing.Color
        Public ReadOnly Property Group As ScheduleGroupItem
        Public ReadOnly Property Start As Date
        Public ReadOnly Property WorkTime As Boolean
    End Class
    Public Class SelectedAppointmentsChangedEventArgs
        Inherits System.EventArgs
        Public ReadOnly Property Appointments As C1.C1Schedule.Appointment()
    End Class
    Public Class SelectionChangedEventArgs
        Inherits System.EventArgs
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
