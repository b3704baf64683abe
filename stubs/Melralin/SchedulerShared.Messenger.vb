' Stand-in for the maker's message window (SchedulerShared.Messenger): texts the patient through the office's Twilio account.
Imports Melralin.Solutions.globals.swglobals

Namespace Global.SchedulerShared
    Public Class Messenger
        Inherits Form

        Private ReadOnly _patientId As Integer
        Private ReadOnly _patientName As String = ""
        Private ReadOnly _mobile As String = ""
        Friend lblTo As New Label With {.Name = "lblTo", .Location = New Point(12, 12), .AutoSize = True}
        Friend txtMessage As New TextBox With {.Name = "txtMessage", .Multiline = True, .ScrollBars = ScrollBars.Vertical, .MaxLength = 1600, .Location = New Point(12, 36), .Size = New Size(460, 120)}
        Friend WithEvents btnSend As New Button With {.Name = "btnSend", .Text = "Send", .Location = New Point(382, 164), .Width = 90}
        Friend lblResult As New Label With {.Name = "lblResult", .Location = New Point(12, 169), .AutoSize = True}

        Public Sub New(ByVal patientId As Integer)
            _patientId = patientId
            Name = "Messenger"
            Text = "Send Message"
            ClientSize = New Size(484, 200)
            Controls.AddRange({lblTo, txtMessage, btnSend, lblResult})
            For Each r As DataRow In Melralin.StandIn.Db.Table("select first_name + ' ' + last_name, mobile_phone_1 from patient where patient_id = @p", "@p", patientId).Rows
                _patientName = sNullToEmpty(r(0))
                _mobile = sNullToEmpty(r(1)).Trim
            Next
            lblTo.Text = "To: " & _patientName & " " & _mobile
        End Sub

        ''' <summary>Whether the patient can be texted: the office has text messaging and the patient a mobile phone; says why not.</summary>
        Public Function IsOkToShowForm() As Boolean
            Dim why As String = ""
            If Administration.busobjTwilio.Twilio.NormalizePhone(_mobile).Length < 11 Then why = "This patient has no mobile phone number to send a message to."
            If _patientId <= 0 Then why = "Please select a patient first."
            If Not gTwilioEnabled Then why = "Text messaging is not set up for this office."
            If why = "" Then Return True
            MessageBox.Show(why, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Function

        Private Sub btnSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSend.Click
            If txtMessage.Text.Trim = "" Then Return
            Dim twilio As New Administration.busobjTwilio.Twilio(gTwilioAccountSID, gTwilioAuthToken)
            If twilio.SendMessage(gTwilioNumber, _mobile, txtMessage.Text.Trim, "Message", _patientId, 0) = "" Then
                MessageBox.Show("The message was not sent." & vbCrLf & twilio.LastErrorString, "Send Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                lblResult.Text = "Message sent " & Now.ToString("t") & "."
                txtMessage.Text = ""
            End If
        End Sub
    End Class
End Namespace
