' Stand-in for the maker's message window (SchedulerShared.Messenger): sends the patient a text message.
Imports Melralin.Solutions.globals.swglobals

Namespace Global.SchedulerShared
    Public Class Messenger
        Inherits Form

        Private ReadOnly _patientId As Integer

        Public Sub New(ByVal patientId As Integer)
            _patientId = patientId
            Name = "Messenger"
            Text = "Send Message"
        End Sub

        ''' <summary>Whether there is a patient to write to.</summary>
        Public Function IsOkToShowForm() As Boolean
            Return _patientId > 0
        End Function
    End Class
End Namespace
