Imports Xunit
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports Administration.busobjTwilio

' Text messaging on the SMS stand-in, run from Main's Debug > Tasks menu: birthday texts, confirmation requests and the replies; Google sync into calendar files.
<Collection("Program")>
Public Class MessagingTests
    Private Shared ReadOnly Rnd As New Random()

    Public Sub New()
        MainMenuTests.OpenMain()
        SyncLock Rnd
            If Scalar("select count(*) from online_interfaces a, online_vendor b where a.vendor_id = b.vendor_id and b.vendor_name = 'Twilio'") = 0 Then
                Sql("insert into online_interfaces (vendor_id, provider_user_name, provider_user_password, phone) select vendor_id, 'AC-test', 'token', '(555) 100-2000' from online_vendor where vendor_name = 'Twilio'")
            End If
        End SyncLock
    End Sub

    Friend Shared Function P(ByVal name As String, ByVal value As Object) As SqlClient.SqlParameter
        Return New SqlClient.SqlParameter(name, value)
    End Function

    Friend Shared Sub Sql(ByVal text As String, ByVal ParamArray params() As SqlClient.SqlParameter)
        Using conn = NewConnection()
            dbHelper.ExecuteNonQuery(conn, CommandType.Text, text, params)
        End Using
    End Sub

    Friend Shared Function Scalar(ByVal text As String, ByVal ParamArray params() As SqlClient.SqlParameter) As Object
        Using conn = NewConnection(), rdr = dbHelper.ExecuteReader(conn, CommandType.Text, text, params)
            Return If(rdr.Read, rdr(0), Nothing)
        End Using
    End Function

    ''' <summary>A new patient with a mobile number no other test uses; returns its id and the number.</summary>
    Friend Shared Function NewPatient(ByVal firstName As String, ByVal dob As Date, ByRef mobile As String) As Integer
        Dim id As Integer = GetKey("patient", "patient_id")
        SyncLock Rnd
            mobile = "(555) " & Rnd.Next(200, 999) & "-" & Rnd.Next(1000, 9999)
        End SyncLock
        Sql("insert into patient (patient_id, first_name, last_name, sex, date_of_birth, mobile_phone_1) values (@id, @f, 'Tester', 'F', @dob, @m)", P("@id", id), P("@f", firstName), P("@dob", dob), P("@m", mobile))
        Return id
    End Function

    Private Shared Function NewAppointment(ByVal patientId As Integer, ByVal start As Date) As Integer
        Dim id As Integer = GetKey("appointments", "appointment_id")
        Sql("insert into appointments (appointment_id, patient_id, provider_id, service_type_id, office_id, start_dt, end_dt, subject) values (@id, @p, 1, 1, 1, @s, @e, 'Test visit')", P("@id", id), P("@p", patientId), P("@s", start), P("@e", start.AddMinutes(15)))
        Return id
    End Function

    ''' <summary>The text of the outbox files sent to this number.</summary>
    Friend Shared Function Outbox(ByVal mobile As String) As String()
        If Not IO.Directory.Exists(Twilio.OutboxFolder) Then Return {}
        Return IO.Directory.GetFiles(Twilio.OutboxFolder).Select(Function(f) IO.File.ReadAllText(f)).Where(Function(t) t.Contains("To: " & Twilio.NormalizePhone(mobile) & vbCrLf)).ToArray()
    End Function

    Private Shared Sub Reply(ByVal mobile As String, ByVal text As String)
        IO.Directory.CreateDirectory(Twilio.InboxFolder)
        IO.File.WriteAllText(IO.Path.Combine(Twilio.InboxFolder, Guid.NewGuid.ToString("N") & ".txt"), "From: " & mobile & vbCrLf & vbCrLf & text)
    End Sub

    <Fact> Public Sub BirthdayTextGoesToTheOutboxFilledIn()
        Sql("update scheduler_settings set birthday_msg = 'Happy birthday <FirstName>! From <TitleLastName>''s friends'")
        Dim mobile As String = ""
        NewPatient("Bea", Today.AddYears(-40), mobile)
        Dim other As String = ""
        NewPatient("Ned", Today.AddYears(-40).AddDays(1), other)
        MainMenuTests.Click("SendOffBirthdayTextsToolStripMenuItem")
        Assert.Contains("Happy birthday Bea! From Ms. Tester's friends", Assert.Single(Outbox(mobile)))
        Assert.Empty(Outbox(other))
    End Sub

    <Fact> Public Sub BirthdayTextGoesOnceADay()
        Sql("update scheduler_settings set birthday_msg = 'Happy birthday <FirstName>!'")
        Dim mobile As String = ""
        NewPatient("Ola", Today.AddYears(-30), mobile)
        MainMenuTests.Click("SendOffBirthdayTextsToolStripMenuItem")
        MainMenuTests.Click("SendOffBirthdayTextsToolStripMenuItem")
        Assert.Single(Outbox(mobile))
    End Sub

    <Fact> Public Sub ConfirmationReplyYesConfirmsTheAppointment()
        Sql("update scheduler_settings set enable_txt_confirmations = 'Y', reminder_msg = '<FirstName>, see you <AppointmentDate>.'")
        Dim mobile As String = ""
        Dim appt As Integer = NewAppointment(NewPatient("Cy", #1/2/1970#, mobile), Now.AddHours(2))
        MainMenuTests.Click("SendConfirmationTextsToolStripMenuItem")
        Assert.Contains("Reply YES to confirm.", Assert.Single(Outbox(mobile)))
        Reply(mobile, "Yes")
        MainMenuTests.Click("GetConfirmationRepliesToolStripMenuItem")
        Assert.Equal("c", Scalar("select confirmed from appointments where appointment_id = @id", P("@id", appt)))
    End Sub

    <Fact> Public Sub OtherReplyIsKeptAndLeavesTheAppointmentUnconfirmed()
        Sql("update scheduler_settings set enable_txt_confirmations = 'Y'")
        Dim mobile As String = ""
        Dim appt As Integer = NewAppointment(NewPatient("Di", #1/2/1970#, mobile), Now.AddHours(3))
        MainMenuTests.Click("SendConfirmationTextsToolStripMenuItem")
        Reply(mobile, "Can we make it later?")
        MainMenuTests.Click("GetConfirmationRepliesToolStripMenuItem")
        Assert.True(IsDBNull(Scalar("select confirmed from appointments where appointment_id = @id", P("@id", appt))))
        Assert.Equal("Can we make it later?", Scalar("select response from confirmation_request where appointment_id = @id and status = 'Replied'", P("@id", appt)))
    End Sub

    <Fact> Public Sub GoogleSyncQueueIsWrittenToTheProvidersCalendarFile()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "tokens-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "token-doc@example.com"), "")
        Dim mobile As String = ""
        Dim appt As Integer = NewAppointment(NewPatient("Flo", #3/4/1980#, mobile), Today.AddDays(3).AddHours(9))
        Dim saved As String = SchedulerGlobals.globals.gAccessTokenPath
        SchedulerGlobals.globals.gAccessTokenPath = folder
        Try
            SchedulerGlobals.globals.QueueGoogleSyncAdd("doc@example.com", appt.ToString, Today.AddDays(3).AddHours(9).ToString("yyyy/MM/dd HH:mm:ss tt"), Today.AddDays(3).AddHours(10).ToString("yyyy/MM/dd HH:mm:ss tt"))
            SchedulerGlobals.globals.RunGoogleSyncQueue()
            Dim ics As String = IO.File.ReadAllText(IO.Path.Combine(folder, "doc@example.com.ics"))
            Assert.Contains("UID:appointment-" & appt & "@renlarex", ics)
            Assert.Contains("DTSTART:" & Today.AddDays(3).ToString("yyyyMMdd") & "T090000", ics)
            SchedulerGlobals.globals.QueueGoogleSyncDelete("doc@example.com", appt.ToString, "")
            SchedulerGlobals.globals.RunGoogleSyncQueue()
            Assert.DoesNotContain("appointment-" & appt & "@", IO.File.ReadAllText(IO.Path.Combine(folder, "doc@example.com.ics")))
        Finally
            SchedulerGlobals.globals.gAccessTokenPath = saved
        End Try
    End Sub
End Class
