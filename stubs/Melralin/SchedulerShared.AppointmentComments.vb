' Stand-in for the maker's comments and alert window (SchedulerShared.AppointmentComments): shows appointment comments or a patient alert, titled with the patient's name.
Imports Melralin.Solutions.globals.swglobals

Namespace Global.SchedulerShared
    Public Class AppointmentComments
        Inherits Form

        Friend txtComments As New TextBox With {.Name = "txtComments", .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .BackColor = SystemColors.Info}
        Friend WithEvents btnOk As New Button With {.Name = "btnOk", .Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 32}

        ''' <summary>kind 1: the appointment's comments, 2: an alert; alertType: the alert's occasion (1 arrival, 2 completion,
        ''' a SchedulerAlertTypeEnum for a kiosk check-in); warning shows the text in red.</summary>
        Public Sub New(ByVal patientId As Integer, ByVal text As String, ByVal kind As Integer, ByVal alertType As Object, ByVal warning As Boolean)
            Name = "AppointmentComments"
            Dim title As String = If(kind = 1, "Appointment Comments", "Patient Alert")
            If TypeOf alertType Is SchedulerGlobals.globals.SchedulerAlertTypeEnum Then
                title = "Kiosk Check-In"
            ElseIf kind = 2 AndAlso CInt(alertType) = 1 Then
                title = "Patient Alert - Arrived"
            ElseIf kind = 2 AndAlso CInt(alertType) = 2 Then
                title = "Patient Alert - Completed"
            End If
            Dim patientName As String = sNullToEmpty(Melralin.StandIn.Db.Scalar("select first_name + ' ' + last_name from patient where patient_id = @p", "@p", patientId))
            Me.Text = title & If(patientName = "", "", " - " & patientName)
            txtComments.Text = text
            If warning Then txtComments.ForeColor = Color.Red
            ClientSize = New Size(420, 220)
            Controls.Add(txtComments)
            Controls.Add(btnOk)
            AcceptButton = btnOk
            CancelButton = btnOk
        End Sub

        Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
            Close()
        End Sub
    End Class
End Namespace
