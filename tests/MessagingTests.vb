Imports Xunit
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports Administration.busobjTwilio

' Text messaging on the SMS stand-in: reminders on the Schedule's refresh; from Main's Debug > Tasks menu birthday texts, confirmation requests and the replies.
<Collection("Program")>
Public Class MessagingTests
    ''' <summary>
    ''' Adds a Twilio row to online_interfaces only when none exists, so running the tests again
    ''' adds no duplicates.
    ''' </summary>
    Public Sub New()
        OpenMain()
        If Scalar("select count(*) from online_interfaces a, online_vendor b where a.vendor_id = b.vendor_id and b.vendor_name = 'Twilio'") = 0 Then
            Exec("insert into online_interfaces (vendor_id, provider_user_name, provider_user_password, phone) select vendor_id, 'AC-test', 'token', '(555) 100-2000' from online_vendor where vendor_name = 'Twilio'")
        End If
    End Sub

    ''' <summary>The text of the outbox files sent to this number.</summary>
    Private Shared Function Outbox(ByVal mobile As String) As String()
        ' Returns an empty array if the outbox folder does not exist yet. Otherwise it keeps each
        ' file containing "To: " plus the normalized number and a line break, so a number that is
        ' a prefix of another does not match.
        If Not IO.Directory.Exists(Twilio.OutboxFolder) Then Return {}
        Return IO.Directory.GetFiles(Twilio.OutboxFolder).Select(Function(f) IO.File.ReadAllText(f)).Where(Function(t) t.Contains("To: " & Twilio.NormalizePhone(mobile) & vbCrLf)).ToArray()
    End Function

    ''' <summary>
    ''' Writes one inbox file per reply: a From line, a blank line, then the text. The Guid name
    ''' keeps replies from overwriting each other.
    ''' </summary>
    Private Shared Sub Reply(ByVal mobile As String, ByVal text As String)
        IO.Directory.CreateDirectory(Twilio.InboxFolder)
        IO.File.WriteAllText(IO.Path.Combine(Twilio.InboxFolder, Guid.NewGuid.ToString("N") & ".txt"), "From: " & mobile & vbCrLf & vbCrLf & text)
    End Sub

    ''' <summary>
    ''' Reminders are on and confirmations are off. Two patients are booked an hour ahead; the
    ''' second has only the blank mask as its mobile number. After the refresh timer ticks, exactly
    ''' one reminder must reach the first patient, be logged as a Reminder, and mark that
    ''' appointment "Y". The second appointment's reminder_sent must stay empty.
    ''' </summary>
    <Fact> Public Sub ReminderTextGoesOutOnTheRefreshAndMarksTheAppointment()
        Exec("update scheduler_settings set send_reminders = 'Y', enable_txt_confirmations = 'N', reminder_msg = '<FirstName>, your visit is <AppointmentDate>.'")
        Dim mobile As String = ""
        Dim appt As Integer = Booked(NewPatient("Rae", #1/2/1970#, mobile), 1, Now.AddHours(1))
        Dim blank As String = ""
        Dim blankId As Integer = NewPatient("Sy", #1/2/1970#, blank)
        Exec("update patient set mobile_phone_1 = '(___) ___-____' where patient_id = @p0", blankId)
        Dim noMobile As Integer = Booked(blankId, 1, Now.AddHours(1))
        swglobals.gTwilioEnabled = True
        swglobals.gTwilioAccountSID = "AC-test"
        swglobals.gTwilioAuthToken = "token"
        SchedulerGlobals.globals.gSchedulerReminderMachine = True
        SchedulerGlobals.globals.gSendReminders = True
        Try
            ' The tick may start reminders that keep running. The loop polls every 50 ms and stops
            ' waiting after 10 seconds.
            Raise(Member(SchedulerGlobals.globals.gSchedulerForm, "tRefreshTimer"), "OnTick", EventArgs.Empty)
            Dim started = Now
            While SchedulerGlobals.globals.gSendRemindersRunning AndAlso (Now - started).TotalSeconds < 10
                Threading.Thread.Sleep(50)
            End While
        Finally
            swglobals.gTwilioEnabled = False
            SchedulerGlobals.globals.gSchedulerReminderMachine = False
            SchedulerGlobals.globals.gSendReminders = False
        End Try
        ' "dddd" is the full weekday name of the appointment's date.
        Assert.Contains("Rae, your visit is " & Now.AddHours(1).ToString("dddd"), Assert.Single(Outbox(mobile)))
        Assert.Equal("Reminder", Scalar("select message_type from sms_messages where appointment_id = @p0", appt))
        Assert.Equal({"Y", ""}, {Scalar("select reminder_sent from appointments where appointment_id = @p0", appt), swglobals.sNullToEmpty(Scalar("select reminder_sent from appointments where appointment_id = @p0", noMobile))})
    End Sub

    ''' <summary>
    ''' The first patient turns 40 today and the second turns 40 tomorrow, so only the first gets a
    ''' text. In the SQL, '' writes one quote into the template.
    ''' </summary>
    <Fact> Public Sub BirthdayTextGoesToTheOutboxFilledIn()
        Exec("update scheduler_settings set birthday_msg = 'Happy birthday <FirstName>! From <TitleLastName>''s friends'")
        Dim mobile As String = ""
        NewPatient("Bea", Today.AddYears(-40), mobile)
        Dim other As String = ""
        NewPatient("Ned", Today.AddYears(-40).AddDays(1), other)
        ClickMenu("SendOffBirthdayTextsToolStripMenuItem")
        Assert.Contains("Happy birthday Bea! From Ms. Tester's friends", Assert.Single(Outbox(mobile)))
        Assert.Empty(Outbox(other))
    End Sub

    ''' <summary>
    ''' Confirmations are on. The request must end with the YES instruction. A reply of "Yes" in
    ''' mixed case, fetched from the inbox, must set confirmed to "c".
    ''' </summary>
    <Fact> Public Sub ConfirmationReplyYesConfirmsTheAppointment()
        Exec("update scheduler_settings set enable_txt_confirmations = 'Y', reminder_msg = '<FirstName>, see you <AppointmentDate>.'")
        Dim mobile As String = ""
        Dim appt As Integer = Booked(NewPatient("Cy", #1/2/1970#, mobile), 1, Now.AddHours(2))
        ClickMenu("SendConfirmationTextsToolStripMenuItem")
        Assert.Contains("Reply YES to confirm.", Assert.Single(Outbox(mobile)))
        Reply(mobile, "Yes")
        ClickMenu("GetConfirmationRepliesToolStripMenuItem")
        Assert.Equal("c", Scalar("select confirmed from appointments where appointment_id = @p0", appt))
    End Sub
End Class
