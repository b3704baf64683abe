' Stand-in for the maker's messaging and sync functions (SchedulerGlobals.globals): reminders, birthday texts and text confirmations through the local Twilio stand-in; the Google Calendar sync queue written to local calendar files.
' The subs the program calls with a connection keep that parameter, unused: each statement runs through Db on a connection of its own.
Imports Melralin.StandIn

Namespace Global.SchedulerGlobals
    Partial Public Module globals
        Private Function Setting(ByVal row As DataRow, ByVal column As String) As String
            If row Is Nothing OrElse Not row.Table.Columns.Contains(column) Then Return ""
            Return Melralin.Solutions.globals.swglobals.sNullToEmpty(row(column))
        End Function

        ''' <summary>This office's scheduler_settings row (Nothing when there is none).</summary>
        Private Function SchedulerSettings() As DataRow
            Dim t As DataTable = If(Melralin.Solutions.globals.swglobals.gEnableMultiOffice,
                                    Db.Table("select * from scheduler_settings where office_id = @office", "@office", Melralin.Solutions.globals.swglobals.gSystemOfficeId),
                                    Db.Table("select * from scheduler_settings"))
            Return If(t.Rows.Count > 0, t.Rows(0), Nothing)
        End Function

        Private Sub LogMessaging(ByVal text As String)
            If gLogEmailTextReminders Then Melralin.Solutions.globals.swglobals.LogErrorToFile(text)
        End Sub

        ''' <summary>The Twilio account set up in online_interfaces (the last row read wins, as at Schedule load), or Nothing.</summary>
        Private Function TwilioAccount(ByRef fromNumber As String) As Administration.busobjTwilio.Twilio
            Dim accounts As DataTable = Db.Table("select a.provider_user_name, a.provider_user_password, a.phone from online_interfaces a, online_vendor b where a.vendor_id = b.vendor_id and b.vendor_name = 'Twilio'")
            If accounts.Rows.Count = 0 Then
                LogMessaging("Text messaging: no Twilio account is set up.")
                Return Nothing
            End If
            Dim account As DataRow = accounts.Rows(accounts.Rows.Count - 1)
            fromNumber = Setting(account, "phone")
            Return New Administration.busobjTwilio.Twilio(Setting(account, "provider_user_name"), Setting(account, "provider_user_password"))
        End Function

        ''' <summary>Fills a reminder or birthday template's variables from a patient/appointment row.</summary>
        Public Function FillMessageTemplate(ByVal template As String, ByVal row As DataRow) As String
            Dim first As String = Setting(row, "first_name").Trim, last As String = Setting(row, "last_name").Trim
            Dim title As String = Setting(row, "sex").Trim.ToUpper
            title = If(title.StartsWith("M"), "Mr. ", If(title.StartsWith("F"), "Ms. ", ""))
            Dim text As String = If(template, "").Replace("<FirstName>", first).Replace("<FirstLastName>", (first & " " & last).Trim).Replace("<TitleLastName>", title & last)
            If row.Table.Columns.Contains("start_dt") AndAlso Not IsDBNull(row("start_dt")) Then text = text.Replace("<AppointmentDate>", CDate(row("start_dt")).ToString("dddd, MMMM d, yyyy 'at' h:mm tt"))
            Return text.Replace("<Provider>", (Setting(row, "provider_first_name") & " " & Setting(row, "provider_last_name")).Trim).Replace("<ServiceType>", Setting(row, "service_type")).Replace("<OfficeName>", Setting(row, "office_name"))
        End Function

        Private Const ApptSelect As String = "select a.appointment_id, a.patient_id, a.start_dt, p.first_name, p.last_name, p.sex, p.mobile_phone_1, pr.first_name provider_first_name, pr.last_name provider_last_name, st.description service_type, o.name office_name " &
            "from appointments a inner join patient p on p.patient_id = a.patient_id left join providers pr on pr.provider_id = a.provider_id " &
            "left join service_type st on st.service_type_id = a.service_type_id left join offices o on o.office_id = a.office_id " &
            "where a.start_dt >= @from and a.start_dt < @to and a.status_id is null "

        ''' <summary>Texts the patients whose birthday is today the Birthdays template (once a day each).</summary>
        Public Sub SendOffBirthdayTexts(ByVal conn As System.Data.SqlClient.SqlConnection)
            Dim template As String = Setting(SchedulerSettings(), "birthday_msg")
            If template.Trim = "" Then
                LogMessaging("Birthday texts: no birthday message is set.")
                Exit Sub
            End If
            Dim fromNumber As String = ""
            Dim twilio = TwilioAccount(fromNumber)
            If twilio Is Nothing Then Exit Sub
            Dim today As Date = Date.Today
            For Each p As DataRow In Db.Table("select p.patient_id, p.first_name, p.last_name, p.sex, p.mobile_phone_1, p.date_of_birth, o.name office_name from patient p left join offices o on o.office_id = @office where p.date_of_birth is not null and p.mobile_phone_1 is not null", "@office", Melralin.Solutions.globals.swglobals.gSystemOfficeId).Rows
                Dim dob As Date = Melralin.Solutions.globals.swglobals.dtNullToEmpty(p("date_of_birth"))
                If dob.Year < 1700 Then Continue For
                ' 29 February birthdays are kept on the 28th in other years.
                Dim birthday As New Date(today.Year, dob.Month, Math.Min(dob.Day, Date.DaysInMonth(today.Year, dob.Month)))
                If birthday <> today Then Continue For
                If Db.Table("select message_sid from sms_messages where message_type = 'Birthday' and patient_id = @p and sent_dt >= @today", "@p", p("patient_id"), "@today", today).Rows.Count > 0 Then Continue For
                SendText(twilio, fromNumber, p, FillMessageTemplate(template, p), "Birthday", 0)
            Next
        End Sub

        Private Function SendText(ByVal twilio As Administration.busobjTwilio.Twilio, ByVal fromNumber As String, ByVal row As DataRow, ByVal body As String, ByVal messageType As String, ByVal appointmentId As Integer) As String
            Dim who As String = Setting(row, "first_name") & " " & Setting(row, "last_name")
            Dim sid As String = twilio.SendMessage(fromNumber, Setting(row, "mobile_phone_1"), body, messageType, Melralin.Solutions.globals.swglobals.intNullToEmpty(row("patient_id")), appointmentId)
            If sid = "" Then
                Melralin.Solutions.globals.swglobals.LogErrorToFile(messageType & " text to " & who & " not sent: " & twilio.LastErrorString)
            Else
                LogMessaging(messageType & " text sent to " & who & " (" & sid & ")")
            End If
            Return sid
        End Function

        ''' <summary>Texts each patient with an unconfirmed appointment in the reminder window a request to reply YES, and records it in confirmation_request.</summary>
        Public Sub SendTwilioConfirmationRequest(ByVal conn As System.Data.SqlClient.SqlConnection)
            If gSendConfirmationTextIsRunning Then Exit Sub
            gSendConfirmationTextIsRunning = True
            Try
                Dim settings As DataRow = SchedulerSettings()
                If Setting(settings, "enable_txt_confirmations") <> "Y" Then
                    LogMessaging("Confirmation texts: text confirmations are not enabled.")
                    Exit Sub
                End If
                Dim fromNumber As String = ""
                Dim twilio = TwilioAccount(fromNumber)
                If twilio Is Nothing Then Exit Sub
                Dim hours As Integer = Melralin.Solutions.globals.swglobals.intNullToEmpty(settings("time_before_reminder"))
                Dim template As String = Setting(settings, "reminder_msg")
                If template.Trim = "" Then template = "<FirstName>, you have an appointment on <AppointmentDate>."
                For Each a As DataRow In Db.Table(ApptSelect & "and a.confirmed is null and not exists (select appointment_id from confirmation_request c where c.appointment_id = a.appointment_id)",
                                                  "@from", Now, "@to", Now.AddHours(If(hours > 0, hours, 24))).Rows
                    Dim sid As String = SendText(twilio, fromNumber, a, FillMessageTemplate(template, a) & " Reply YES to confirm.", "Confirmation", CInt(a("appointment_id")))
                    If sid <> "" Then
                        Db.Exec("insert into confirmation_request (appointment_id, patient_id, phone, message_sid, request_dt, status) values (@id, @p, @phone, @sid, @dt, 'Sent')",
                                "@id", a("appointment_id"), "@p", a("patient_id"), "@phone", Administration.busobjTwilio.Twilio.NormalizePhone(Setting(a, "mobile_phone_1")), "@sid", sid, "@dt", Now)
                    End If
                Next
            Finally
                gSendConfirmationTextIsRunning = False
            End Try
        End Sub

        ''' <summary>Reads the replies in the SMS inbox and answers the open confirmation requests: YES (or Y, C, CONFIRM) marks the appointment confirmed; any other reply is kept as the request's response.</summary>
        Public Sub GetConfirmationRequestResponse(ByVal conn As System.Data.SqlClient.SqlConnection)
            If gGetConfirmationRepliesIsRunning Then Exit Sub
            gGetConfirmationRepliesIsRunning = True
            Try
                Dim fromNumber As String = ""
                Dim twilio = TwilioAccount(fromNumber)
                If twilio Is Nothing Then Exit Sub
                twilio.GetMessages(fromNumber, Date.UtcNow.ToString("u").Substring(0, 19))
                If twilio.LastErrorString <> "" Then Melralin.Solutions.globals.swglobals.LogErrorToFile(twilio.LastErrorString)
                For Each req As DataRow In Db.Table("select appointment_id, phone, request_dt from confirmation_request where status = 'Sent'").Rows
                    Dim replies As DataTable = Db.Table("select message_sid, body from sms_messages where direction = 'inbound' and from_number = @phone and sent_dt >= @dt order by sent_dt",
                                                        "@phone", req("phone"), "@dt", req("request_dt"))
                    If replies.Rows.Count = 0 Then Continue For
                    Dim reply As DataRow = replies.Rows(0)
                    Dim answer As String = Setting(reply, "body").Trim.TrimEnd("."c, "!"c).ToUpper
                    Dim confirmed As Boolean = answer = "YES" OrElse answer = "Y" OrElse answer = "C" OrElse answer = "CONFIRM"
                    If confirmed Then
                        Db.Exec("update appointments set confirmed = 'c', update_dt = @dt where appointment_id = @id", "@dt", Now, "@id", req("appointment_id"))
                    End If
                    Db.Exec("update confirmation_request set status = @status, response = @body, response_dt = @dt where appointment_id = @id",
                            "@status", If(confirmed, "Confirmed", "Replied"), "@body", Setting(reply, "body"), "@dt", Now, "@id", req("appointment_id"))
                    Db.Exec("update sms_messages set appointment_id = @id where message_sid = @sid", "@id", req("appointment_id"), "@sid", reply("message_sid"))
                    LogMessaging("Confirmation reply for appointment " & CStr(req("appointment_id")) & ": " & Setting(reply, "body"))
                Next
            Finally
                gGetConfirmationRepliesIsRunning = False
            End Try
        End Sub

#Region "Google Calendar sync (local calendar files)"
        Public Sub QueueGoogleSyncAdd(ByVal email As String, ByVal appointmentId As String, ByVal startDt As String, ByVal endDt As String)
            QueueGoogleSync("Add", email, appointmentId, "", startDt, endDt)
        End Sub

        Public Sub QueueGoogleSyncDelete(ByVal email As String, ByVal appointmentId As String, ByVal googleEventId As String)
            QueueGoogleSync("Delete", email, appointmentId, googleEventId, "", "")
        End Sub

        Public Sub QueueGoogleSyncUpdate(ByVal email As String, ByVal appointmentId As String, ByVal googleEventId As String, ByVal startDt As String, ByVal endDt As String)
            QueueGoogleSync("Update", email, appointmentId, googleEventId, startDt, endDt)
        End Sub

        ' The callers format times as "yyyy/MM/dd HH:mm:ss tt"; the 24-hour part is enough.
        Private Function QueueTime(ByVal value As String) As Object
            Dim dt As Date
            If value IsNot Nothing AndAlso value.Length >= 19 AndAlso Date.TryParseExact(value.Substring(0, 19), "yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dt) Then Return dt
            If IsDate(value) Then Return CDate(value)
            Return DBNull.Value
        End Function

        Private Sub QueueGoogleSync(ByVal action As String, ByVal email As String, ByVal appointmentId As String, ByVal googleEventId As String, ByVal startDt As String, ByVal endDt As String)
            Db.Exec("insert into google_sync_queue (queue_id, email, appointment_id, google_event_id, action, start_dt, end_dt, queue_dt, status) values (@q, @email, @appt, @event, @action, @start, @end, @dt, 'Pending')",
                    "@q", Melralin.Solutions.globals.swglobals.GetKey("google_sync_queue", "queue_id"), "@email", email, "@appt", Melralin.Solutions.globals.swglobals.intNullToEmpty(appointmentId), "@event", googleEventId,
                    "@action", action, "@start", QueueTime(startDt), "@end", QueueTime(endDt), "@dt", Now)
        End Sub

        ''' <summary>Where a provider's calendar file goes: beside its access token (any file under gAccessTokenPath whose name ends in the e-mail), as &lt;email&gt;.ics. "" when it has no token.</summary>
        Public Function GoogleCalendarFile(ByVal email As String) As String
            If email.Trim = "" OrElse gAccessTokenPath = "" OrElse Not System.IO.Directory.Exists(gAccessTokenPath) Then Return ""
            Dim token = System.IO.Directory.GetFiles(gAccessTokenPath, "*" & email, System.IO.SearchOption.AllDirectories).FirstOrDefault()
            If token Is Nothing Then Return ""
            Return System.IO.Path.Combine(System.IO.Path.GetDirectoryName(token), email & ".ics")
        End Function

        ''' <summary>Works the pending google_sync_queue rows into each provider's local calendar file; rows for a provider without an access token stay pending.</summary>
        Public Sub RunGoogleSyncQueue()
            If gGoogleSyncIsActive Then Exit Sub
            gGoogleSyncIsActive = True
            Try
                For Each q As DataRow In Db.Table("select q.queue_id, q.email, q.appointment_id, q.action, q.start_dt, q.end_dt, a.subject, a.body from google_sync_queue q left join appointments a on a.appointment_id = q.appointment_id where q.status = 'Pending' order by q.queue_id").Rows
                    Dim file As String = GoogleCalendarFile(Setting(q, "email"))
                    If file = "" Then Continue For
                    Dim uid As String = "appointment-" & CStr(q("appointment_id")) & "@renlarex"
                    Dim events = ReadCalendar(file)
                    events.Remove(uid)
                    If Setting(q, "action") <> "Delete" AndAlso Not IsDBNull(q("start_dt")) Then
                        events(uid) = String.Join(vbCrLf, {"BEGIN:VEVENT", "UID:" & uid, "DTSTART:" & CDate(q("start_dt")).ToString("yyyyMMdd'T'HHmmss"),
                            "DTEND:" & Melralin.Solutions.globals.swglobals.dtNullToEmpty(q("end_dt")).ToString("yyyyMMdd'T'HHmmss"),
                            "SUMMARY:" & IcsText(Setting(q, "subject")), "DESCRIPTION:" & IcsText(Setting(q, "body")), "END:VEVENT"})
                    End If
                    System.IO.File.WriteAllText(file, "BEGIN:VCALENDAR" & vbCrLf & "VERSION:2.0" & vbCrLf & "PRODID:-//RenlaRex//Scheduler//EN" & vbCrLf &
                                                String.Concat(events.Values.Select(Function(v) v & vbCrLf)) & "END:VCALENDAR" & vbCrLf)
                    Db.Exec("update google_sync_queue set status = 'Done', google_event_id = @uid, processed_dt = @dt where queue_id = @q", "@uid", uid, "@dt", Now, "@q", q("queue_id"))
                    Db.Exec("update appointments set ext_event_id = @uid where appointment_id = @id", "@uid", If(Setting(q, "action") = "Delete", Nothing, uid), "@id", q("appointment_id"))
                Next
            Catch ex As Exception
                Melralin.Solutions.globals.swglobals.LogErrorToFile("Google sync: " & ex.ToString)
            Finally
                gGoogleSyncIsActive = False
            End Try
        End Sub

        Private Function IcsText(ByVal value As String) As String
            Return value.Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
        End Function

        ' The VEVENT blocks of a calendar file, by UID, in file order.
        Private Function ReadCalendar(ByVal file As String) As Dictionary(Of String, String)
            Dim events As New Dictionary(Of String, String)
            If Not System.IO.File.Exists(file) Then Return events
            Dim block As List(Of String) = Nothing
            For Each line In System.IO.File.ReadAllLines(file)
                If line = "BEGIN:VEVENT" Then block = New List(Of String)
                If block IsNot Nothing Then block.Add(line)
                If line = "END:VEVENT" AndAlso block IsNot Nothing Then
                    Dim uid = block.FirstOrDefault(Function(l) l.StartsWith("UID:"))
                    If uid IsNot Nothing Then events(uid.Substring(4)) = String.Join(vbCrLf, block)
                    block = Nothing
                End If
            Next
            Return events
        End Function
#End Region
    End Module
End Namespace
