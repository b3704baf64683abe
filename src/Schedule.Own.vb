' The Schedule form's own members that its other parts call at load and on refresh: settings,
' the provider choice, office tasks, reminders and the SMS panel.
Imports System.Data.SqlClient
Imports C1.Win.C1Schedule
Imports SchedulerGlobals.globals
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swdbhelper

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

    Private tmpConnectionValue As SqlConnection
    Private openOfficeTasksWhenDue As Boolean
    ''' <summary>Insurance companies by id (insurance), loaded at start.</summary>
    Friend Insurances As New Dictionary(Of Integer, String)

    ''' <summary>The form's spare connection. DataBaseConnected opens it; a standalone run, whose
    ''' connections the logon opened, gets one like them when first used.</summary>
    Private Property TmpConnection As SqlConnection
        Get
            If tmpConnectionValue Is Nothing AndAlso gDBConnection1 IsNot Nothing Then
                tmpConnectionValue = New SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
                tmpConnectionValue.Open()
            End If
            Return tmpConnectionValue
        End Get
        Set(ByVal value As SqlConnection)
            tmpConnectionValue = value
        End Set
    End Property

    ''' <summary>Reads scheduler_settings (the office's row when multi-office is on) into the
    ''' scheduler globals and the calendar: hours, breaks, intervals, grouping, view, colours,
    ''' holidays and time blocks.</summary>
    Friend Sub InitScheduleSettings()
        Dim sql As String = "select * from scheduler_settings"
        If gEnableMultiOffice Then sql &= " where office_id = @office_id"
        Dim groupBy As String = "", dayView As String = ""
        Using rdr As SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql, New SqlParameter("@office_id", gSystemOfficeId))
            If rdr.Read() Then
                Dim flag = Function(col As String) sNullToEmpty(rdr(col)) = "Y"
                Dim timeOf = Function(col As String) dtNullToEmpty(rdr(col)).TimeOfDay
                Dim colorOf = Function(col As String, dflt As Color) If(sNullToEmpty(rdr(col)) = "", dflt, ColorTranslator.FromHtml("#" & sNullToEmpty(rdr(col))))
                groupBy = sNullToEmpty(rdr("groupby"))
                dayView = sNullToEmpty(rdr("day_view"))
                gGroupBySize = intNullToEmpty(rdr("groupby_size"))
                If gGroupBySize < 1 Then gGroupBySize = C1Schedule1.GroupPageSize
                gAppointmentTimeInterval = TimeSpan.FromMinutes(If(intNullToEmpty(rdr("appt_time_interval")) > 0, intNullToEmpty(rdr("appt_time_interval")), 15))
                If intNullToEmpty(rdr("scheduler_time_interval")) > 0 Then C1Schedule1.CalendarInfo.TimeScale = TimeSpan.FromMinutes(intNullToEmpty(rdr("scheduler_time_interval")))
                If sNullToEmpty(rdr("start_time")) <> "" Then C1Schedule1.CalendarInfo.StartDayTime = timeOf("start_time") : C1Schedule1.Settings.FirstVisibleTime = timeOf("start_time")
                If sNullToEmpty(rdr("end_time")) <> "" Then C1Schedule1.CalendarInfo.EndDayTime = timeOf("end_time")
                gAllowApptDuringBreak = flag("allow_appt_during_break")
                ' Each weekday's globals (gMonday, gMondayStartTime, ... gMondayNoBreak) by name.
                Dim workDays As New List(Of DayOfWeek)
                For Each d As DayOfWeek In [Enum].GetValues(GetType(DayOfWeek))
                    Dim col As String = d.ToString().ToLower()
                    SetDayGlobal(d, "", flag(col))
                    SetDayGlobal(d, "StartTime", timeOf(col & "_start_time"))
                    SetDayGlobal(d, "EndTime", timeOf(col & "_end_time"))
                    SetDayGlobal(d, "BreakStart", timeOf(col & "_break_start_time"))
                    SetDayGlobal(d, "BreakEnd", timeOf(col & "_break_end_time"))
                    SetDayGlobal(d, "NoBreak", IsDBNull(rdr(col & "_break_start_time")) OrElse IsDBNull(rdr(col & "_break_end_time")))
                    If flag(col) Then workDays.Add(d)
                Next
                If workDays.Count > 0 Then
                    C1Schedule1.CalendarInfo.WorkDays.Clear()
                    C1Schedule1.CalendarInfo.WorkDays.AddRange(workDays)
                End If
                gNoNWorkTimeColor = colorOf("nonwork_time_color", Color.LightGray)
                gNonWorkDayColor = colorOf("nonwork_day_color", Color.LightGray)
                gCalendarHolidayColor = colorOf("calendar_holiday_color", Color.LightPink)
                gArrivedAppointmentColor = colorOf("arrived_appointment_color", Color.White)
                gCompletedAppointmentColor = colorOf("completed_appointment_color", Color.White)
                gCancelledAppointmentColor = colorOf("cancelled_appointment_color", Color.White)
                gRescheduleAppointmentColor = colorOf("reschedule_appointment_color", Color.White)
                gMissedAppointmentColor = colorOf("missed_appointment_color", Color.White)
                gConfirmedAppointmentColor = colorOf("confirmed_appointment_color", Color.White)
                gInsuredAppointmentColor = sNullToEmpty(rdr("insur_verified_apt_color"))
                gUninsuredAppointmentColor = sNullToEmpty(rdr("insur_unverified_apt_color"))
                gOverrideAppointmentColors = flag("override_appointment_colors")
                gAutoMarkMissedAppointments = flag("auto_missed_appointments")
                gCompleteAppointmentsOnlyOnTransaction = flag("complete_on_transaction")
                gShowAppointmentCommentsOnArrived = flag("show_appt_notes_check_in")
                gShowPatientPaymentOnComplete = flag("patient_payment_on_complete")
                gShowNotesInToolTip = sNullToEmpty(rdr("appointment_tooltip"))
                gSendReminders = flag("send_reminders")
                gSendRemindersUsingSetTime = flag("reminders_default_time_method")
                gRemindersTimeToSend = sNullToEmpty(rdr("time_to_send_reminders"))
                gRemindersTimeBeforeLastSent = If(intNullToEmpty(rdr("time_before_reminder")) > 0, intNullToEmpty(rdr("time_before_reminder")), 15)
                gLogEmailTextReminders = flag("log_reminders")
                gENotifyEnabled = flag("enable_enotify")
                gEnableGoogleSync = flag("enable_google_sync")
                gAccessTokenPath = sNullToEmpty(rdr("access_token_path"))
                gVisitsLeftCountBy = sNullToEmpty(rdr("visits_left_by"))
                gVisitsLeftThreshold = intNullToEmpty(rdr("visits_left_threshold"))
                gSchedulerRefreshTimeInterval = intNullToEmpty(rdr("scheduler_refresh_timer"))
                gStartPatientWithEditScreen = flag("start_patient_with_edit_screen")
                gPromptTabClosing = True
                gDontAskToCloseTab = flag("dont_prompt_tab_close")
                gExcludeCancelledApptsFromStats = flag("exclude_cancelled_appt_stats")
                gUsePostMsgOpenPatCW = flag("use_post_msg_open_pat_cw")
                gEnableAppointmentSearch = flag("enable_appt_search")
                gDontAllowMultipleDaySelection = flag("do_not_multi_day_selection")
                gPriorAuthAlertAmt = decNullToZero(rdr("prior_auth_alert_amt"))
                gIncludeTodayFutureAppts = flag("include_today_future_appts")
                gEnablePatientCareTime = flag("enable_patient_care_time")
                gnMiscPatientId = intNullToEmpty(rdr("misc_patient_id"))
                openOfficeTasksWhenDue = flag("open_office_alerts")
            End If
        End Using
        ' The refresh timer needs a positive interval; settings below 15 s are refused when saved.
        If gSchedulerRefreshTimeInterval < 15 Then gSchedulerRefreshTimeInterval = 15
        C1Schedule1.GroupPageSize = gGroupBySize
        If groupBy = "Service Type" Then tscmbGroupBy.SelectedIndex = 1 Else tscmbGroupBy.SelectedIndex = 0
        Select Case dayView
            Case "Day View" : DayViewToolStripMenuItem.PerformClick()
            Case "Work Week View" : WorkWeekViewToolStripMenuItem.PerformClick()
            Case "Week View" : WeekViewToolStripMenuItem.PerformClick()
        End Select
        LoadCalendarHolidays()
        LoadCustomTimeBlocks()
    End Sub

    Private Shared Sub SetDayGlobal(ByVal day As DayOfWeek, ByVal part As String, ByVal value As Object)
        GetType(SchedulerGlobals.globals).GetField("g" & day.ToString() & part).SetValue(Nothing, value)
    End Sub

    ''' <summary>The schedule opens on all providers: the blank choice of the provider box, the
    ''' group of appointments with no provider (item 0) hidden, and the saved number of columns.</summary>
    Private Sub InitMainProvider()
        If tsCmbProviders.Items.Count > 0 Then tsCmbProviders.SelectedIndex = tsCmbProviders.Items.Count - 1
        If C1Schedule1.GroupItems IsNot Nothing AndAlso C1Schedule1.GroupItems.Count > 0 Then C1Schedule1.GroupItems(0).IsChecked = False
        tsCmbGroupSize.Text = gGroupBySize
        C1Schedule1.GroupPageSize = gGroupBySize
    End Sub

    ''' <summary>Forgets the previous appointment search (FindAppointment's "find next").</summary>
    Private Sub ClearAppointmentSearchArray()
        gPrevAppointmentSearchText = ""
        gPrevAppointmentSearchLastName = ""
        gPrevAppointmentSearchFirstName = ""
        gPrevAppointmentSearchPatientID = ""
        gPrevAppointmentSearchStartDate = ""
        gPrevAppointmentSearchEndDate = ""
    End Sub

    Private Sub LoadInsurance()
        Insurances.Clear()
        Using rdr As SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, "select insurance_id, name from insurance order by name")
            While rdr.Read()
                Insurances(intNullToEmpty(rdr("insurance_id"))) = sNullToEmpty(rdr("name"))
            End While
        End Using
    End Sub

    ''' <summary>With "Open Office Tasks when a task is due" set, opens the Office Tasks tab (as the
    ''' menu does) when a pending task is due and the tab is not open yet.</summary>
    Private Sub ShowOfficeTasks()
        If Not openOfficeTasksWhenDue OrElse gMdiMainTab Is Nothing Then Exit Sub
        For Each page As C1.Win.C1Command.C1DockingTabPage In gMdiMainTab.TabPages
            If page.Text = "Office Tasks" Then Exit Sub
        Next
        Dim due As Integer
        Using cmd As New SqlCommand("select count(*) from office_tasks where status = 'Pending' and due_dt <= @now", TmpConnection)
            cmd.Parameters.AddWithValue("@now", Now)
            due = CInt(cmd.ExecuteScalar())
        End Using
        If due > 0 Then AddNewTabPage(New SchedulerShared.OfficeTasks(SchedulerShared.OfficeTasks.ReportType.ViewAllInGrid, 0, ""), "Office Tasks", -1, False)
    End Sub

    ''' <summary>The reminder thread UpdateReminders starts, on its own connection: texts the
    ''' reminders (SendReminderTexts), then the text confirmations, their replies and the birthday texts.</summary>
    Private Sub CheckForReminders()
        Try
            Using conn As New SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
                conn.Open()
                If gSendReminders Then SendReminderTexts(conn)
                SendTwilioConfirmationRequest(conn)
                GetConfirmationRequestResponse(conn)
                SendOffBirthdayTexts(conn)
            End Using
        Catch ex As Exception
            LogErrorToFile("CheckForReminders: " & ex.ToString())
        Finally
            gSendRemindersRunning = False
        End Try
    End Sub

    ''' <summary>Texts the reminder_msg template through Twilio to each patient with a mobile phone
    ''' whose appointment starts inside the reminder window and has had no reminder, and marks each
    ''' appointment whose text went out reminder_sent. Without Twilio nothing is sent.</summary>
    Private Sub SendReminderTexts(ByVal conn As SqlConnection)
        If Not gTwilioEnabled Then Exit Sub
        Dim msgTemplate As String = ""
        Dim hours As Integer = 24
        Dim rdr As SqlDataReader = dbHelper.ExecuteReader(conn, CommandType.Text, "select reminder_msg, time_before_reminder from scheduler_settings")
        If rdr.Read() Then
            msgTemplate = sNullToEmpty(rdr("reminder_msg"))
            If intNullToEmpty(rdr("time_before_reminder")) > 0 Then hours = intNullToEmpty(rdr("time_before_reminder"))
        End If
        rdr.Close()
        Dim due As New List(Of Dictionary(Of String, Object))
        Using cmd As New SqlCommand("select a.appointment_id, a.patient_id, a.start_dt, p.first_name, p.last_name, p.sex, p.mobile_phone_1, pr.first_name provider_first_name, pr.last_name provider_last_name, st.description service_type, o.name office_name " &
                "from appointments a join patient p on p.patient_id = a.patient_id left join providers pr on pr.provider_id = a.provider_id left join service_type st on st.service_type_id = a.service_type_id left join offices o on o.office_id = a.office_id " &
                "where a.start_dt between @from and @to and a.reminder_sent is null and a.status_id is null and p.mobile_phone_1 is not null", conn)
            cmd.Parameters.AddWithValue("@from", Now)
            cmd.Parameters.AddWithValue("@to", Now.AddHours(hours))
            rdr = cmd.ExecuteReader()
            While rdr.Read()
                Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To rdr.FieldCount - 1
                    values(rdr.GetName(i)) = rdr(i)
                Next
                due.Add(values)
            End While
            rdr.Close()
        End Using
        Dim objTwilio As New Twilio(gTwilioAccountSID, gTwilioAuthToken)
        For Each values As Dictionary(Of String, Object) In due
            Dim sid As String = objTwilio.SendMessage(gTwilioNumber, sNullToEmpty(values("mobile_phone_1")), FillMessageTemplate(msgTemplate, values), "Reminder", intNullToEmpty(values("patient_id")), intNullToEmpty(values("appointment_id")))
            If sid = "" Then
                LogErrorToFile(objTwilio.LastErrorString)
            Else
                dbHelper.ExecuteNonQuery(conn, CommandType.Text, "update appointments set reminder_sent = 'Y' where appointment_id = @appt", New SqlParameter("@appt", values("appointment_id")))
            End If
        Next
    End Sub

    ''' <summary>The SMS panel: the latest text messages (sms_messages), newest first.</summary>
    Private Sub UpdateSMSMesagesPanel(ByRef conn As SqlConnection)
        Dim rows As New DataTable
        Using cmd As New SqlCommand("select m.message_dt, isnull(p.first_name + ' ' + p.last_name, m.phone) who, m.message from sms_messages m left join patient p on p.patient_id = m.patient_id order by m.message_dt desc", conn)
            rows.Load(cmd.ExecuteReader())
        End Using
        Dim shown As Integer = Math.Min(rows.Rows.Count, 50)
        fgSMSMessages.Rows.Count = fgSMSMessages.Rows.Fixed + shown
        For i As Integer = 0 To shown - 1
            Dim r As Integer = fgSMSMessages.Rows.Fixed + i
            fgSMSMessages(r, "message_dt") = CDate(rows.Rows(i)("message_dt")).ToString("g")
            fgSMSMessages(r, "who") = sNullToEmpty(rows.Rows(i)("who"))
            fgSMSMessages(r, "message") = sNullToEmpty(rows.Rows(i)("message"))
        Next
    End Sub
End Class
