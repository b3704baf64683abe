Namespace Global.SchedulerBilling
    Partial Public Class AccountsReceivable
        Public Sub New()
        End Sub
    End Class
    Partial Public Class BillingResponses
        Public Sub New()
        End Sub
    End Class
    Partial Public Class InsurancePayment
        Public Sub New()
        End Sub
    End Class
    Partial Public Class Insurance_Verification_Responses
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ManageClaims
        Public Sub New()
        End Sub
        Public Sub New(ByVal p0 As Integer, ByVal p1 As String)
        End Sub
    End Class
    Partial Public Class PatientListsErrorChecking
        Public Sub New()
        End Sub
    End Class
    Partial Public Class PayClaims
        Public Sub New(ByVal p0 As String, ByVal p1 As Integer)
        End Sub
    End Class
    Partial Public Class SubmitPrintClaims
        Public Sub New()
        End Sub
    End Class
    Partial Public Class SuspendedBilling
        Public Sub New()
        End Sub
    End Class
    Partial Public Class UnverifiedPatients
        Public Sub New(ByVal p0 As SchedulerBilling.UnverifiedPatients.ReportType)
        End Sub
    End Class
    Partial Public Class ViewBatchSubmissions
        Public Sub New()
        End Sub
    End Class
End Namespace
Namespace Global.SchedulerBilling
    Public Class AccountsReceivable : Inherits System.Windows.Forms.Form : End Class
    Public Class BillingResponses : Inherits System.Windows.Forms.Form : End Class
    Public Class InsurancePayment : Inherits System.Windows.Forms.Form : End Class
    Public Class Insurance_Verification_Responses : Inherits System.Windows.Forms.Form : End Class
    Public Class ManageClaims : Inherits System.Windows.Forms.Form : End Class
    Public Class PatientListsErrorChecking : Inherits System.Windows.Forms.Form : End Class
    Public Class PayClaims : Inherits System.Windows.Forms.Form : End Class
    Public Class SubmitPrintClaims : Inherits System.Windows.Forms.Form : End Class
    Public Class SuspendedBilling : Inherits System.Windows.Forms.Form : End Class
    Public Class UnverifiedPatients : Inherits System.Windows.Forms.Form
        Public Enum ReportType
            Verification
        End Enum
    End Class
    Public Class ViewBatchSubmissions : Inherits System.Windows.Forms.Form : End Class
End Namespace
