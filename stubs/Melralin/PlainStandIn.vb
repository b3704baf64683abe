' Stand-in base for the maker's screens that RenlaRex only opens: a window whose title says what it stands for.
Namespace Global.Melralin.StandIn
    Public Class PlainForm
        Inherits System.Windows.Forms.Form
        Public Sub New()
        End Sub
        Protected Sub New(ByVal title As String)
            Text = title
            Size = New System.Drawing.Size(520, 320)
            Controls.Add(New System.Windows.Forms.Label With {.Text = title & vbCrLf & "(stand-in for the suite's own screen)", .Dock = System.Windows.Forms.DockStyle.Fill, .TextAlign = System.Drawing.ContentAlignment.MiddleCenter})
        End Sub
        Protected Shared Function ForPatient(ByVal title As String, ByVal patientId As Integer) As String
            Return title & If(patientId > 0, " - patient " & patientId, "")
        End Function
    End Class
End Namespace
