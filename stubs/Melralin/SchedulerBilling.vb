' Stand-in for the maker's billing screens (SchedulerBilling): plain windows, opened in tabs.
Namespace Global.SchedulerBilling
    Public Class AccountsReceivable
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Accounts Receivable")
        End Sub
    End Class
    Public Class BillingResponses
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - Electronic Responses")
        End Sub
    End Class
    Public Class InsurancePayment
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - Insurance Payments")
        End Sub
    End Class
    Public Class Insurance_Verification_Responses
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - Verify Insurance Responses")
        End Sub
    End Class
    Public Class ManageClaims
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - Manage Claims")
        End Sub
        Public Sub New(ByVal patientId As Integer, ByVal patientName As String)
            MyBase.New(ForPatient("Billing - Manage Claims", patientId))
        End Sub
    End Class
    Public Class PatientListsErrorChecking
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Missing/Setup Checking")
        End Sub
    End Class
    Public Class PayClaims
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal payer As String, ByVal patientId As Integer)
            MyBase.New(ForPatient("Billing - Pay Claims (" & payer & ")", patientId))
        End Sub
    End Class
    Public Class SubmitPrintClaims
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - Submit/Print Claims")
        End Sub
    End Class
    Public Class SuspendedBilling
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - Suspended Billing")
        End Sub
    End Class
    Public Class UnverifiedPatients
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal listType As ReportType)
            MyBase.New("Billing - Verify Insurance")
        End Sub
        Public Enum ReportType
            Verification
        End Enum
    End Class
    Public Class ViewBatchSubmissions
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing - View Batch Submissions")
        End Sub
    End Class
End Namespace
