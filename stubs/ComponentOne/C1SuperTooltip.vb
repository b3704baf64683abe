Namespace Global.C1.Win.C1SuperTooltip
    Public Class C1SuperTooltip
        Inherits System.ComponentModel.Component
        Public Property Font As System.Drawing.Font
        Public Property IsBalloon As Boolean
        Public Property MaximumWidth As Integer
    End Class
End Namespace
Namespace Global.C1.Win.C1SuperTooltip
    Partial Public Class C1SuperTooltip
        Public Sub New(ByVal p0 As System.ComponentModel.IContainer)
        End Sub
    End Class
End Namespace
