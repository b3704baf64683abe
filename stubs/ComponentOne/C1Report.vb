Namespace Global.C1.C1Report
    Public Class C1Report
    End Class
End Namespace
