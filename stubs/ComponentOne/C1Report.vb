' Stand-in for ComponentOne C1Report (C1.C1Report): only passed from the report list to the viewer, so it carries nothing.
Namespace Global.C1.C1Report
    Public Class C1Report
    End Class
End Namespace
