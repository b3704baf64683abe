Namespace Global.administration2
    Partial Public Class ObdatorPhrase
        Public Sub New()
        End Sub
    End Class
End Namespace
Namespace Global.administration2
    Public Class ObdatorPhrase
    End Class
End Namespace
