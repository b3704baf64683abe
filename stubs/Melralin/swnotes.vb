' Stand-in for the maker's patient notes screen (swnotes): a plain window opened in a patient tab.
Namespace Global.swnotes
    Public Class Notes
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Notes", patientId))
        End Sub
    End Class
End Namespace
