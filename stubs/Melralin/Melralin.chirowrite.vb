' Stand-in for the maker's ChiroWrite screens (Melralin.Solutions.chirowrite): plain windows RenlaRex only opens.
Namespace Global.Melralin.Solutions.chirowrite.patient
    Partial Public Class PatientSearch
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.patient
    Public Class PatientSearch
        Inherits System.Windows.Forms.Form
        Public Delegate Sub PatientReferralEventHandler(ByVal PatientId As Integer, ByVal PatientName As String)
        Public Event PatientReferral As PatientReferralEventHandler
        Public Event PatientReferralWithPhone(ByVal PatientId As Integer, ByVal PatientName As String, ByVal Phone As String)
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.administration
    Public Class Backup
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Backup / Restore")
        End Sub
    End Class
    Public Class ConfigEditor
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal mode As EditModes)
            MyBase.New("Update Configuration")
        End Sub
        Public Enum EditModes
            Edit
        End Enum
    End Class
    Public Class CptCodes
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing Codes")
        End Sub
    End Class
    Public Class Employees
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Employees")
        End Sub
    End Class
    Public Class FormGroups
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Kiosk Forms")
        End Sub
    End Class
    Public Class GroupSecurity
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Security")
        End Sub
    End Class
    Public Class ImageType
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Image Types")
        End Sub
    End Class
    Public Class KioskSettings
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal officeId As Integer, ByVal p1 As Object)
            MyBase.New("Kiosk Settings")
        End Sub
    End Class
    Public Class Office
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Offices")
        End Sub
    End Class
    Public Class Provider
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Providers")
        End Sub
    End Class
    Public Class SystemDefaults
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("System Defaults")
        End Sub
    End Class
    Public Class VisitType
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Visit Reasons")
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.officeactivities
    Public Class CheckInOut
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Patient Check In/Out")
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.patient
    Public Class PatientEdit
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal patientName As Object)
            MyBase.New(If(patientId = 0, "Add New Patient", ForPatient("Patient Profile", patientId)))
        End Sub
    End Class
    Public Class PatientFeeHistory
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal caseId As Integer)
            MyBase.New(ForPatient("Fee History", patientId))
        End Sub
    End Class
    Public Class PatientImages
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal imageId As Integer)
            MyBase.New(ForPatient("Patient Images", patientId))
        End Sub
    End Class
    Public Class PatientPayment
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal caseId As Integer, ByVal feeProfileId As Integer, ByVal paymentId As Integer, ByVal appointmentId As Object, ByVal editable As Boolean, ByVal copay As Boolean)
            MyBase.New(ForPatient("Patient Payment", patientId))
        End Sub
    End Class
    Public Class ViewAppointments
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Appointment History", patientId))
        End Sub
    End Class
End Namespace
