' Stand-in for the maker's shared scheduler screens (SchedulerShared); the screens RenlaRex only opens are plain windows.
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
    Partial Public Class CheckInAssign
        Public Sub New(ByVal p0 As Object)
        End Sub
    End Class
    Partial Public Class Messenger
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
End Namespace
Namespace Global.SchedulerShared
    Public Class AppointmentComments : Inherits System.Windows.Forms.Form : End Class
    Public Class Appointments : Inherits System.Windows.Forms.Form : End Class
    Public Class CheckInAssign : Inherits System.Windows.Forms.Form : End Class
    Public Class Messenger : Inherits System.Windows.Forms.Form
        Public Function IsOkToShowForm() As Boolean
            Return True
        End Function
    End Class
End Namespace
Namespace Global.SchedulerShared
    Public Class BillingSettings
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Insurance Billing - Settings")
        End Sub
    End Class
    Public Class CreditCards
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Credit Cards", patientId))
        End Sub
    End Class
    Public Class CustomReports
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Custom Reports")
        End Sub
    End Class
    Public Class EmployeeCheckIn
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Employee Check In/Out")
        End Sub
    End Class
    Public Class FeeSlipEdit
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal feeSlipId As Integer)
            MyBase.New("Fee Slip Setup")
        End Sub
    End Class
    Public Class InsuranceExpiration
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal caseId As Integer)
            MyBase.New(ForPatient("Insurance Benefits Expired", patientId))
        End Sub
    End Class
    Public Class Manufacturers
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Manufacturers")
        End Sub
    End Class
    Public Class MembershipPayments
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Membership Payments")
        End Sub
    End Class
    Public Class MessageGroup
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Group Message")
        End Sub
    End Class
    Public Class MessageHistory
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("SMS - Message History", patientId))
        End Sub
    End Class
    Public Class MessageHistory2
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("SMS - Message History", patientId))
        End Sub
    End Class
    Public Class MessagingLog
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Messaging Log", patientId))
        End Sub
    End Class
    Public Class OfficeStatistics
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Office Statistics")
        End Sub
    End Class
    Public Class OfficeTasks
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal reportType As Object, ByVal patientId As Integer, ByVal patientName As String)
            MyBase.New(ForPatient("Office Tasks", patientId))
        End Sub
        Public Enum ReportType
            ViewAllInGrid
            PatientTasksToolStripMenuItem
        End Enum
    End Class
    Public Class PastDueStatements
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Past Due Notices")
        End Sub
    End Class
    Public Class PastDueStatements2
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Patient Statements")
        End Sub
    End Class
    Public Class PatientLimits
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Patient Limits")
        End Sub
    End Class
    Public Class PatientLists
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Generate Patient Lists")
        End Sub
    End Class
    Public Class PatientMembership
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Patient Memberships", patientId))
        End Sub
    End Class
    Public Class PatientMembersipList
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Patient Membership Lists")
        End Sub
    End Class
    Public Class PatientQuickSummary
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Patient Summary", patientId))
        End Sub
    End Class
    Public Class PatientRelations
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal patientName As String)
            MyBase.New(ForPatient("Patient Relations", patientId))
        End Sub
    End Class
    Public Class PatientSignatues
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal mode As Integer)
            MyBase.New(ForPatient(If(mode = 1, "Print Signatures", "Checked In/Out History"), patientId))
        End Sub
    End Class
    Public Class PatientTransactions
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Transaction Billing Report", patientId))
        End Sub
    End Class
    Public Class Relations
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Relations")
        End Sub
    End Class
    Public Class ReportPrintingTasks
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Setup Combined Reports")
        End Sub
    End Class
    Public Class ReportSettings
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Receipt Settings")
        End Sub
    End Class
    Public Class ReportViewer
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Object, ByVal p2 As Object, ByVal reportType As ReportType, ByVal p4 As Integer, ByVal p5 As Object, ByVal p6 As Boolean, ByVal p7 As Boolean, ByVal p8 As Boolean, ByVal p9 As Integer, ByVal report As C1.C1Report.C1Report, ByVal p11 As Boolean, ByVal p12 As Boolean)
            MyBase.New("Report - " & reportType.ToString)
        End Sub
        Public Sub New(ByVal reportType As ReportType, ByVal patientId As Integer, ByVal p2 As Object, ByVal officeId As Integer, ByVal p4 As String, ByVal p5 As String, ByVal caseId As Integer, ByVal p7 As Object, ByVal p8 As Object, ByVal p9 As Integer, ByVal p10 As Integer, ByVal p11 As Integer, ByVal p12 As Integer, ByVal p13 As Integer, ByVal p14 As Integer, ByVal appointmentIds As System.Collections.ArrayList, ByVal p16 As String)
            MyBase.New(ForPatient("Report - " & reportType.ToString, patientId))
        End Sub
        Public Enum ReportType
            DailySchedule
            WeekSchedule
            FeeSlip
        End Enum
    End Class
    Public Class Reports
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Reports")
        End Sub
    End Class
    Public Class SendMessageType
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Send Message Types")
        End Sub
    End Class
    Public Class ServiceTypes
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Service Types")
        End Sub
    End Class
    Public Class SmsProviders
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Cell Phone Providers")
        End Sub
    End Class
    Public Class VortexPatientList
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal listId As Integer)
            MyBase.New("Vortex Patients")
        End Sub
    End Class
    Public Class VortexSettings
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Vortex Settings")
        End Sub
    End Class
    Public Class XChargeAccountEdit
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal editMethod As Method)
            MyBase.New("XCharge Setup")
        End Sub
        Public Enum Method
            ADD
        End Enum
    End Class
    ''' <summary>The scheduler's report definitions, one per report type, made when first asked for and kept.</summary>
    Public Class SchedulerReports
        Private ReadOnly reports As New System.Collections.Generic.Dictionary(Of ReportViewer.ReportType, C1.C1Report.C1Report)
        Public Function GetC1Report(ByVal reportType As ReportViewer.ReportType) As C1.C1Report.C1Report
            If Not reports.ContainsKey(reportType) Then reports(reportType) = New C1.C1Report.C1Report()
            Return reports(reportType)
        End Function
    End Class
End Namespace
