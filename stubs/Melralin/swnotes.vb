Namespace Global.swnotes
    Partial Public Class Notes
        Public Sub New(ByVal p0 As Integer)
        End Sub
    End Class
End Namespace
Namespace Global.swnotes
    Public Class Notes : Inherits System.Windows.Forms.Form : End Class
End Namespace
