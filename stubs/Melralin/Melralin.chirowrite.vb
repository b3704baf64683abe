Namespace Global.Melralin.Solutions.chirowrite.administration
    Partial Public Class Backup
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ConfigEditor
        Public Sub New(ByVal p0 As Melralin.Solutions.chirowrite.administration.ConfigEditor.EditModes)
        End Sub
    End Class
    Partial Public Class CptCodes
        Public Sub New()
        End Sub
    End Class
    Partial Public Class Employees
        Public Sub New()
        End Sub
    End Class
    Partial Public Class FormGroups
        Public Sub New()
        End Sub
    End Class
    Partial Public Class GroupSecurity
        Public Sub New()
        End Sub
    End Class
    Partial Public Class ImageType
        Public Sub New()
        End Sub
    End Class
    Partial Public Class KioskSettings
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Object)
        End Sub
    End Class
    Partial Public Class Office
        Public Sub New()
        End Sub
    End Class
    Partial Public Class Provider
        Public Sub New()
        End Sub
    End Class
    Partial Public Class SystemDefaults
        Public Sub New()
        End Sub
    End Class
    Partial Public Class VisitType
        Public Sub New()
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.administration
    Public Class Backup
        Inherits System.Windows.Forms.Form
    End Class
    Public Class ConfigEditor
        Inherits System.Windows.Forms.Form
        Public Enum EditModes
            Edit
        End Enum
    End Class
    Public Class CptCodes
        Inherits System.Windows.Forms.Form
    End Class
    Public Class Employees
        Inherits System.Windows.Forms.Form
    End Class
    Public Class FormGroups
        Inherits System.Windows.Forms.Form
    End Class
    Public Class GroupSecurity
        Inherits System.Windows.Forms.Form
    End Class
    Public Class ImageType
        Inherits System.Windows.Forms.Form
    End Class
    Public Class KioskSettings
        Inherits System.Windows.Forms.Form
    End Class
    Public Class Office
        Inherits System.Windows.Forms.Form
    End Class
    Public Class Provider
        Inherits System.Windows.Forms.Form
    End Class
    Public Class SystemDefaults
        Inherits System.Windows.Forms.Form
    End Class
    Public Class VisitType
        Inherits System.Windows.Forms.Form
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.officeactivities
    Partial Public Class CheckInOut
        Public Sub New()
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.officeactivities
    Public Class CheckInOut
        Inherits System.Windows.Forms.Form
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.patient
    Partial Public Class PatientEdit
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Object)
        End Sub
    End Class
    Partial Public Class PatientFeeHistory
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer)
        End Sub
    End Class
    Partial Public Class PatientImages
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer)
        End Sub
    End Class
    Partial Public Class PatientPayment
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Object, ByVal p5 As Boolean, ByVal p6 As Boolean)
        End Sub
    End Class
    Partial Public Class PatientSearch
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
    Partial Public Class ViewAppointments
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.patient
    Public Class PatientEdit
        Inherits System.Windows.Forms.Form
    End Class
    Public Class PatientFeeHistory
        Inherits System.Windows.Forms.Form
    End Class
    Public Class PatientImages
        Inherits System.Windows.Forms.Form
    End Class
    Public Class PatientPayment
        Inherits System.Windows.Forms.Form
    End Class
    Public Class ViewAppointments
        Inherits System.Windows.Forms.Form
    End Class
    Public Class PatientSearch
        Inherits System.Windows.Forms.Form
        Public Delegate Sub PatientReferralEventHandler(ByVal PatientId As Integer, ByVal PatientName As String)
        Public Event PatientReferral As PatientReferralEventHandler
        Public Event PatientReferralWithPhone(ByVal PatientId As Integer, ByVal PatientName As String, ByVal Phone As String)
    End Class
End Namespace
