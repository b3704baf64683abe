Namespace Global.SchedulerShared
    Partial Public Class AppointmentComments
        Public Sub New(ByVal p0 As Integer, ByVal p1 As String, ByVal p2 As Integer, ByVal p3 As Object, ByVal p4 As Boolean)
        End Sub
    End Class
    Partial Public Class Appointments
        Public Sub New(ByVal p0 As Object)
        End Sub
        Public Sub New(ByVal p0 As Integer, ByVal p1 As C1.Win.C1Schedule.C1Schedule, ByVal p2 As C1.C1Schedule.Appointment, ByVal p3 As Boolean)
        End Sub
    End Class
    Partial Public Class BillingSettings
        Public Sub New()
        End Sub
    End Class
    Partial Public Class CheckInAssign
        Public Sub New(ByVal p0 As Object)
        End Sub
    End Class
    Partial Public Class CreditCards
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class CustomReports
        Public Sub New()
        End Sub
    End Class
    Partial Public Class EmployeeCheckIn
        Public Sub New()
        End Sub
    End Class
    Partial Public Class FeeSlipEdit
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class InsuranceExpiration
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer)
        End Sub
    End Class
    Partial Public Class Manufacturers
        Public Sub New()
        End Sub
    End Class
    Partial Public Class MembershipPayments
        Public Sub New()
        End Sub
    End Class
    Partial Public Class MessageGroup
        Public Sub New()
        End Sub
    End Class
    Partial Public Class MessageHistory
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class MessageHistory2
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class MessagingLog
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class Messenger
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class OfficeStatistics
        Public Sub New()
        End Sub
    End Class
    Partial Public Class OfficeTasks
        Public Sub New(ByVal p0 As Object, ByVal p1 As Integer, ByVal p2 As String)
        End Sub
    End Class
    Partial Public Class PastDueStatements
        Public Sub New()
        End Sub
    End Class
    Partial Public Class PastDueStatements2
        Public Sub New()
        End Sub
    End Class
    Partial Public Class PatientLimits
        Public Sub New()
        End Sub
    End Class
    Partial Public Class PatientLists
        Public Sub New()
        End Sub
    End Class
    Partial Public Class PatientMembership
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class PatientMembersipList
        Public Sub New()
        End Sub
    End Class
    Partial Public Class PatientQuickSummary
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class PatientRelations
        Public Sub New(ByVal p0 As Integer, ByVal p1 As String)
        End Sub
    End Class
    Partial Public Class PatientSignatues
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer)
        End Sub
    End Class
    Partial Public Class PatientTransactions
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class Relations
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ReportPrintingTasks
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ReportSettings
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ReportViewer
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Object, ByVal p2 As Object, ByVal p3 As SchedulerShared.ReportViewer.ReportType, ByVal p4 As Integer, ByVal p5 As Object, ByVal p6 As Boolean, ByVal p7 As Boolean, ByVal p8 As Boolean, ByVal p9 As Integer, ByVal p10 As C1.C1Report.C1Report, ByVal p11 As Boolean, ByVal p12 As Boolean)
        End Sub
        Public Sub New(ByVal p0 As SchedulerShared.ReportViewer.ReportType, ByVal p1 As Integer, ByVal p2 As Object, ByVal p3 As Integer, ByVal p4 As String, ByVal p5 As String, ByVal p6 As Integer, ByVal p7 As Object, ByVal p8 As Object, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal p15 As System.Collections.ArrayList, ByVal p16 As String)
        End Sub
    End Class
    Partial Public Class Reports
        Public Sub New()
        End Sub
    End Class
    Partial Public Class SendMessageType
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ServiceTypes
        Public Sub New()
        End Sub
    End Class
    Partial Public Class SmsProviders
        Public Sub New()
        End Sub
    End Class
    Partial Public Class VortexPatientList
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class VortexSettings
        Public Sub New()
        End Sub
    End Class
    Partial Public Class XChargeAccountEdit
        Public Sub New(ByVal p0 As SchedulerShared.XChargeAccountEdit.Method)
        End Sub
    End Class
End Namespace
Namespace Global.SchedulerShared
    Public Class AppointmentComments : Inherits System.Windows.Forms.Form : End Class
    Public Class Appointments : Inherits System.Windows.Forms.Form : End Class
    Public Class CheckInAssign : Inherits System.Windows.Forms.Form : End Class
    Public Class CreditCards : Inherits System.Windows.Forms.Form : End Class
    Public Class CustomReports : Inherits System.Windows.Forms.Form : End Class
    Public Class EmployeeCheckIn : Inherits System.Windows.Forms.Form : End Class
    Public Class FeeSlipEdit : Inherits System.Windows.Forms.Form : End Class
    Public Class InsuranceExpiration : Inherits System.Windows.Forms.Form : End Class
    Public Class Manufacturers : Inherits System.Windows.Forms.Form : End Class
    Public Class MembershipPayments : Inherits System.Windows.Forms.Form : End Class
    Public Class MessageGroup : Inherits System.Windows.Forms.Form : End Class
    Public Class MessageHistory : Inherits System.Windows.Forms.Form : End Class
    Public Class MessageHistory2 : Inherits System.Windows.Forms.Form : End Class
    Public Class Messenger : Inherits System.Windows.Forms.Form
        Public Function IsOkToShowForm() As Boolean
            Return True
        End Function
    End Class
    Public Class OfficeStatistics : Inherits System.Windows.Forms.Form : End Class
    Public Class OfficeTasks : Inherits System.Windows.Forms.Form
        Public Enum ReportType
            ViewAllInGrid
            PatientTasksToolStripMenuItem
        End Enum
    End Class
    Public Class PastDueStatements : Inherits System.Windows.Forms.Form : End Class
    Public Class PastDueStatements2 : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientLimits : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientLists : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientMembership : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientMembersipList : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientQuickSummary : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientRelations : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientSignatues : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientTransactions : Inherits System.Windows.Forms.Form : End Class
    Public Class Relations : Inherits System.Windows.Forms.Form : End Class
    Public Class ReportPrintingTasks : Inherits System.Windows.Forms.Form : End Class
    Public Class Reports : Inherits System.Windows.Forms.Form : End Class
    Public Class ReportSettings : Inherits System.Windows.Forms.Form : End Class
    Public Class ReportViewer : Inherits System.Windows.Forms.Form
        Public Enum ReportType
            DailySchedule
            WeekSchedule
            FeeSlip
        End Enum
    End Class
    Public Class SendMessageType : Inherits System.Windows.Forms.Form : End Class
    Public Class ServiceTypes : Inherits System.Windows.Forms.Form : End Class
    Public Class SmsProviders : Inherits System.Windows.Forms.Form : End Class
    Public Class XChargeAccountEdit : Inherits System.Windows.Forms.Form
        Public Enum Method
            ADD
        End Enum
    End Class
    ' placement inferred (unqualified use only)
    ''' <summary>The scheduler's report definitions, one per report type, made when first asked for and kept.</summary>
    Public Class SchedulerReports
        Private ReadOnly reports As New System.Collections.Generic.Dictionary(Of ReportViewer.ReportType, C1.C1Report.C1Report)
        Public Function GetC1Report(ByVal reportType As ReportViewer.ReportType) As C1.C1Report.C1Report
            If Not reports.ContainsKey(reportType) Then reports(reportType) = New C1.C1Report.C1Report()
            Return reports(reportType)
        End Function
    End Class
    Public Class BillingSettings : Inherits System.Windows.Forms.Form : End Class
    Public Class MessagingLog : Inherits System.Windows.Forms.Form : End Class
    Public Class VortexSettings : Inherits System.Windows.Forms.Form : End Class
    Public Class VortexPatientList : Inherits System.Windows.Forms.Form : End Class
End Namespace
