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
            ' The connection is built only when none is held and the global connection exists.
            ' Otherwise whatever is held is returned, which can be Nothing. It reuses
            ' gDBConnection1's connection string with a password added, and is opened here so
            ' callers can run commands on it at once.
            If tmpConnectionValue Is Nothing AndAlso gDBConnection1 IsNot Nothing Then
                tmpConnectionValue = New SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
                tmpConnectionValue.Open()
            End If
            Return tmpConnectionValue
        End Get
        Set(ByVal value As SqlConnection)
            ' The value is stored as given, and the getter does not check or reopen it. Assigning
            ' Nothing lets the next Get build and open a fresh connection.
            tmpConnectionValue = value
        End Set
    End Property

    ''' <summary>Reads scheduler_settings (the office's row when multi-office is on) into the
    ''' scheduler globals and the calendar: hours, breaks, intervals, grouping, view, colours,
    ''' holidays and time blocks.</summary>
    Friend Sub InitScheduleSettings()
        ' At most one row is used, because the reader is read once with If and not in a loop.
        Dim sql As String = "select * from scheduler_settings"
        ' gEnableMultiOffice is set by InitChirowriteSettings, so that must run first or every
        ' office reads the same first row. The @office_id parameter is passed in both cases.
        If gEnableMultiOffice Then sql &= " where office_id = @office_id"
        Dim groupBy As String = "", dayView As String = ""
        Using rdr As SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql, New SqlParameter("@office_id", gSystemOfficeId))
            ' With no row, none of these globals change, groupBy and dayView stay empty, and the
            ' code after the Using still runs. The group box then falls to index 0 and no view
            ' item is clicked.
            If rdr.Read() Then
                groupBy = sNullToEmpty(rdr("groupby"))
                dayView = sNullToEmpty(rdr("day_view"))
                gGroupBySize = intNullToEmpty(rdr("groupby_size"))
                ' A size below 1 falls back to the calendar's current GroupPageSize, so the
                ' write-back after the Using leaves the page size unchanged.
                If gGroupBySize < 1 Then gGroupBySize = C1Schedule1.GroupPageSize
                ' The interval in minutes has a floor rule. For example, 10 gives 10 minutes,
                ' while 0 or a negative value gives 15.
                gAppointmentTimeInterval = TimeSpan.FromMinutes(If(intNullToEmpty(rdr("appt_time_interval")) > 0, intNullToEmpty(rdr("appt_time_interval")), 15))
                ' A non-positive interval leaves the calendar's existing TimeScale as it was.
                If intNullToEmpty(rdr("scheduler_time_interval")) > 0 Then C1Schedule1.CalendarInfo.TimeScale = TimeSpan.FromMinutes(intNullToEmpty(rdr("scheduler_time_interval")))
                If sNullToEmpty(rdr("start_time")) <> "" Then
                    ' Only the time of day is kept. Setting both the day start and the first
                    ' visible time makes the view open scrolled to the start of the working day.
                    C1Schedule1.CalendarInfo.StartDayTime = dtNullToEmpty(rdr("start_time")).TimeOfDay
                    C1Schedule1.Settings.FirstVisibleTime = dtNullToEmpty(rdr("start_time")).TimeOfDay
                End If
                If sNullToEmpty(rdr("end_time")) <> "" Then C1Schedule1.CalendarInfo.EndDayTime = dtNullToEmpty(rdr("end_time")).TimeOfDay
                ' Unlike the other settings loaders, these flags are assigned on every load, so a
                ' setting switched off in the table turns off here too. Only "Y" gives True.
                gAllowApptDuringBreak = sNullToEmpty(rdr("allow_appt_during_break")) = "Y"
                ' Each weekday's globals (gMonday, gMondayStartTime, ... gMondayNoBreak) by name; the days
                ' set to Y are the calendar's work days when any is.
                Dim workDays As New List(Of DayOfWeek)
                gMonday = sNullToEmpty(rdr("monday")) = "Y"
                gMondayStartTime = dtNullToEmpty(rdr("monday_start_time")).TimeOfDay
                gMondayEndTime = dtNullToEmpty(rdr("monday_end_time")).TimeOfDay
                gMondayBreakStart = dtNullToEmpty(rdr("monday_break_start_time")).TimeOfDay
                gMondayBreakEnd = dtNullToEmpty(rdr("monday_break_end_time")).TimeOfDay
                ' The day counts as having no break when either break column is NULL, even if the
                ' other holds a time.
                gMondayNoBreak = IsDBNull(rdr("monday_break_start_time")) OrElse IsDBNull(rdr("monday_break_end_time"))
                If gMonday Then workDays.Add(DayOfWeek.Monday)

                gTuesday = sNullToEmpty(rdr("tuesday")) = "Y"
                gTuesdayStartTime = dtNullToEmpty(rdr("tuesday_start_time")).TimeOfDay
                gTuesdayEndTime = dtNullToEmpty(rdr("tuesday_end_time")).TimeOfDay
                gTuesdayBreakStart = dtNullToEmpty(rdr("tuesday_break_start_time")).TimeOfDay
                gTuesdayBreakEnd = dtNullToEmpty(rdr("tuesday_break_end_time")).TimeOfDay
                gTuesdayNoBreak = IsDBNull(rdr("tuesday_break_start_time")) OrElse IsDBNull(rdr("tuesday_break_end_time"))
                If gTuesday Then workDays.Add(DayOfWeek.Tuesday)

                gWednesday = sNullToEmpty(rdr("wednesday")) = "Y"
                gWednesdayStartTime = dtNullToEmpty(rdr("wednesday_start_time")).TimeOfDay
                gWednesdayEndTime = dtNullToEmpty(rdr("wednesday_end_time")).TimeOfDay
                gWednesdayBreakStart = dtNullToEmpty(rdr("wednesday_break_start_time")).TimeOfDay
                gWednesdayBreakEnd = dtNullToEmpty(rdr("wednesday_break_end_time")).TimeOfDay
                gWednesdayNoBreak = IsDBNull(rdr("wednesday_break_start_time")) OrElse IsDBNull(rdr("wednesday_break_end_time"))
                If gWednesday Then workDays.Add(DayOfWeek.Wednesday)

                gThursday = sNullToEmpty(rdr("thursday")) = "Y"
                gThursdayStartTime = dtNullToEmpty(rdr("thursday_start_time")).TimeOfDay
                gThursdayEndTime = dtNullToEmpty(rdr("thursday_end_time")).TimeOfDay
                gThursdayBreakStart = dtNullToEmpty(rdr("thursday_break_start_time")).TimeOfDay
                gThursdayBreakEnd = dtNullToEmpty(rdr("thursday_break_end_time")).TimeOfDay
                gThursdayNoBreak = IsDBNull(rdr("thursday_break_start_time")) OrElse IsDBNull(rdr("thursday_break_end_time"))
                If gThursday Then workDays.Add(DayOfWeek.Thursday)

                gFriday = sNullToEmpty(rdr("friday")) = "Y"
                gFridayStartTime = dtNullToEmpty(rdr("friday_start_time")).TimeOfDay
                gFridayEndTime = dtNullToEmpty(rdr("friday_end_time")).TimeOfDay
                gFridayBreakStart = dtNullToEmpty(rdr("friday_break_start_time")).TimeOfDay
                gFridayBreakEnd = dtNullToEmpty(rdr("friday_break_end_time")).TimeOfDay
                gFridayNoBreak = IsDBNull(rdr("friday_break_start_time")) OrElse IsDBNull(rdr("friday_break_end_time"))
                If gFriday Then workDays.Add(DayOfWeek.Friday)

                gSaturday = sNullToEmpty(rdr("saturday")) = "Y"
                gSaturdayStartTime = dtNullToEmpty(rdr("saturday_start_time")).TimeOfDay
                gSaturdayEndTime = dtNullToEmpty(rdr("saturday_end_time")).TimeOfDay
                gSaturdayBreakStart = dtNullToEmpty(rdr("saturday_break_start_time")).TimeOfDay
                gSaturdayBreakEnd = dtNullToEmpty(rdr("saturday_break_end_time")).TimeOfDay
                gSaturdayNoBreak = IsDBNull(rdr("saturday_break_start_time")) OrElse IsDBNull(rdr("saturday_break_end_time"))
                If gSaturday Then workDays.Add(DayOfWeek.Saturday)

                gSunday = sNullToEmpty(rdr("sunday")) = "Y"
                gSundayStartTime = dtNullToEmpty(rdr("sunday_start_time")).TimeOfDay
                gSundayEndTime = dtNullToEmpty(rdr("sunday_end_time")).TimeOfDay
                gSundayBreakStart = dtNullToEmpty(rdr("sunday_break_start_time")).TimeOfDay
                gSundayBreakEnd = dtNullToEmpty(rdr("sunday_break_end_time")).TimeOfDay
                gSundayNoBreak = IsDBNull(rdr("sunday_break_start_time")) OrElse IsDBNull(rdr("sunday_break_end_time"))
                If gSunday Then workDays.Add(DayOfWeek.Sunday)

                ' If no day is marked "Y", the calendar keeps its existing work days instead of
                ' being left with none.
                If workDays.Count > 0 Then
                    C1Schedule1.CalendarInfo.WorkDays.Clear()
                    C1Schedule1.CalendarInfo.WorkDays.AddRange(workDays)
                End If
                ' Colour columns hold hex text that ColorOf converts. A blank column takes the
                ' default shown, for example light grey for non-work time.
                gNoNWorkTimeColor = ColorOf(rdr("nonwork_time_color"), Color.LightGray)
                gNonWorkDayColor = ColorOf(rdr("nonwork_day_color"), Color.LightGray)
                gCalendarHolidayColor = ColorOf(rdr("calendar_holiday_color"), Color.LightPink)
                gArrivedAppointmentColor = ColorOf(rdr("arrived_appointment_color"), Color.White)
                gCompletedAppointmentColor = ColorOf(rdr("completed_appointment_color"), Color.White)
                gCancelledAppointmentColor = ColorOf(rdr("cancelled_appointment_color"), Color.White)
                gRescheduleAppointmentColor = ColorOf(rdr("reschedule_appointment_color"), Color.White)
                gMissedAppointmentColor = ColorOf(rdr("missed_appointment_color"), Color.White)
                gConfirmedAppointmentColor = ColorOf(rdr("confirmed_appointment_color"), Color.White)
                ' The insured and uninsured colours are kept as raw text, not converted to Color
                ' like the ones above.
                gInsuredAppointmentColor = sNullToEmpty(rdr("insur_verified_apt_color"))
                gUninsuredAppointmentColor = sNullToEmpty(rdr("insur_unverified_apt_color"))
                gOverrideAppointmentColors = sNullToEmpty(rdr("override_appointment_colors")) = "Y"
                gAutoMarkMissedAppointments = sNullToEmpty(rdr("auto_missed_appointments")) = "Y"
                gCompleteAppointmentsOnlyOnTransaction = sNullToEmpty(rdr("complete_on_transaction")) = "Y"
                gShowAppointmentCommentsOnArrived = sNullToEmpty(rdr("show_appt_notes_check_in")) = "Y"
                gShowPatientPaymentOnComplete = sNullToEmpty(rdr("patient_payment_on_complete")) = "Y"
                gShowNotesInToolTip = sNullToEmpty(rdr("appointment_tooltip"))
                gSendReminders = sNullToEmpty(rdr("send_reminders")) = "Y"
                gSendRemindersUsingSetTime = sNullToEmpty(rdr("reminders_default_time_method")) = "Y"
                gRemindersTimeToSend = sNullToEmpty(rdr("time_to_send_reminders"))
                ' For example, 30 gives 30, and 0 or NULL gives 15. SendReminderTexts reads
                ' time_before_reminder itself, with its own default of 24 used as hours.
                gRemindersTimeBeforeLastSent = If(intNullToEmpty(rdr("time_before_reminder")) > 0, intNullToEmpty(rdr("time_before_reminder")), 15)
                gLogEmailTextReminders = sNullToEmpty(rdr("log_reminders")) = "Y"
                gENotifyEnabled = sNullToEmpty(rdr("enable_enotify")) = "Y"
                gEnableGoogleSync = sNullToEmpty(rdr("enable_google_sync")) = "Y"
                gAccessTokenPath = sNullToEmpty(rdr("access_token_path"))
                gVisitsLeftCountBy = sNullToEmpty(rdr("visits_left_by"))
                gVisitsLeftThreshold = intNullToEmpty(rdr("visits_left_threshold"))
                gSchedulerRefreshTimeInterval = intNullToEmpty(rdr("scheduler_refresh_timer"))
                gStartPatientWithEditScreen = sNullToEmpty(rdr("start_patient_with_edit_screen")) = "Y"
                ' This is True on every load with a row, whatever the table holds.
                gPromptTabClosing = True
                gDontAskToCloseTab = sNullToEmpty(rdr("dont_prompt_tab_close")) = "Y"
                gExcludeCancelledApptsFromStats = sNullToEmpty(rdr("exclude_cancelled_appt_stats")) = "Y"
                gUsePostMsgOpenPatCW = sNullToEmpty(rdr("use_post_msg_open_pat_cw")) = "Y"
                gEnableAppointmentSearch = sNullToEmpty(rdr("enable_appt_search")) = "Y"
                gDontAllowMultipleDaySelection = sNullToEmpty(rdr("do_not_multi_day_selection")) = "Y"
                gPriorAuthAlertAmt = decNullToZero(rdr("prior_auth_alert_amt"))
                gIncludeTodayFutureAppts = sNullToEmpty(rdr("include_today_future_appts")) = "Y"
                gEnablePatientCareTime = sNullToEmpty(rdr("enable_patient_care_time")) = "Y"
                gnMiscPatientId = intNullToEmpty(rdr("misc_patient_id"))
                ' ShowOfficeTasks checks this first, so it does nothing until a settings row with
                ' open_office_alerts = "Y" has been read.
                openOfficeTasksWhenDue = sNullToEmpty(rdr("open_office_alerts")) = "Y"
            End If
        End Using
        ' The refresh timer needs a positive interval; settings below 15 s are refused when saved.
        If gSchedulerRefreshTimeInterval < 15 Then gSchedulerRefreshTimeInterval = 15
        C1Schedule1.GroupPageSize = gGroupBySize
        ' Any text other than "Service Type", including empty, selects index 0. Both indexes
        ' assume LoadGroupByTypes already added "Provider" and then "Service Type"; on an empty
        ' box, setting SelectedIndex throws.
        If groupBy = "Service Type" Then tscmbGroupBy.SelectedIndex = 1 Else tscmbGroupBy.SelectedIndex = 0
        Select Case dayView
            Case "Day View"
                ' PerformClick runs the menu item's own handler, so the view changes just as for a
                ' user click. Unmatched text leaves the current view.
                DayViewToolStripMenuItem.PerformClick()
            Case "Work Week View"
                WorkWeekViewToolStripMenuItem.PerformClick()
            Case "Week View"
                WeekViewToolStripMenuItem.PerformClick()
        End Select
        ' Holidays and time blocks are reloaded at the end of every settings load, after the
        ' calendar's hours and work days are set.
        LoadCalendarHolidays()
        LoadCustomTimeBlocks()
    End Sub

    ''' <summary>A colour stored as hex without "#"; blank is the default.</summary>
    Private Shared Function ColorOf(ByVal value As Object, ByVal dflt As Color) As Color
        ' A NULL or blank column gives dflt.
        If sNullToEmpty(value) = "" Then Return dflt
        ' The "#" is added before parsing. For example, "FFC0CB" becomes "#FFC0CB", a pink colour.
        Return ColorTranslator.FromHtml("#" & sNullToEmpty(value))
    End Function

    ''' <summary>The schedule opens on all providers: the blank choice of the provider box, the
    ''' group of appointments with no provider (item 0) hidden, and the saved number of columns.</summary>
    Private Sub InitMainProvider()
        ' The last item is taken to be the blank "all providers" choice, so that blank entry must
        ' stay at the end of the list.
        If tsCmbProviders.Items.Count > 0 Then tsCmbProviders.SelectedIndex = tsCmbProviders.Items.Count - 1
        ' Unchecking group item 0 hides the group of appointments that have no provider.
        If C1Schedule1.GroupItems IsNot Nothing AndAlso C1Schedule1.GroupItems.Count > 0 Then C1Schedule1.GroupItems(0).IsChecked = False
        ' The integer size is shown as text in the box, and the same value is applied to the
        ' calendar's page size.
        tsCmbGroupSize.Text = gGroupBySize
        C1Schedule1.GroupPageSize = gGroupBySize
    End Sub

    ''' <summary>Forgets the previous appointment search (FindAppointment's "find next").</summary>
    Private Sub ClearAppointmentSearchArray()
        ' All six are cleared together so the next search starts fresh rather than continuing the
        ' old one.
        gPrevAppointmentSearchText = ""
        gPrevAppointmentSearchLastName = ""
        gPrevAppointmentSearchFirstName = ""
        gPrevAppointmentSearchPatientID = ""
        gPrevAppointmentSearchStartDate = ""
        gPrevAppointmentSearchEndDate = ""
    End Sub

    Private Sub LoadInsurance()
        ' The dictionary is cleared first, so reloading replaces entries. Indexer assignment means
        ' a duplicate insurance_id keeps the last name read instead of throwing.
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
        ' Leaving early when the setting is off also avoids the database query entirely.
        If Not openOfficeTasksWhenDue OrElse gMdiMainTab Is Nothing Then Exit Sub
        ' The match is on exact tab text, so a tab titled differently would not stop a second
        ' Office Tasks tab from opening.
        For Each page As C1.Win.C1Command.C1DockingTabPage In gMdiMainTab.TabPages
            If page.Text = "Office Tasks" Then Exit Sub
        Next
        Dim due As Integer
        ' Pending tasks due at or before the current time are counted. Using TmpConnection here
        ' means its connection is built and opened on the first call.
        Using cmd As New SqlCommand("select count(*) from office_tasks where status = 'Pending' and due_dt <= @now", TmpConnection)
            cmd.Parameters.AddWithValue("@now", Now)
            due = CInt(cmd.ExecuteScalar())
        End Using
        ' The tab opens only for a count above zero.
        If due > 0 Then AddNewTabPage(New SchedulerShared.OfficeTasks(SchedulerShared.OfficeTasks.ReportType.ViewAllInGrid, 0, ""), "Office Tasks", -1, False)
    End Sub

    ''' <summary>The reminder thread UpdateReminders starts, on its own connection: texts the
    ''' reminders (SendReminderTexts), then the text confirmations, their replies and the birthday texts.</summary>
    Private Sub CheckForReminders()
        Try
            ' The thread opens its own connection rather than using gDBConnection1, which the
            ' form's own code uses. It is disposed when the steps end or throw.
            Using conn As New SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
                conn.Open()
                ' Only the reminder texts depend on gSendReminders. The confirmation, reply and
                ' birthday steps run on every pass.
                If gSendReminders Then SendReminderTexts(conn)
                SendTwilioConfirmationRequest(conn)
                GetConfirmationRequestResponse(conn)
                SendOffBirthdayTexts(conn)
            End Using
        Catch ex As Exception
            ' The first exception stops the remaining steps and is only logged, with no message
            ' box from this thread.
            LogErrorToFile("CheckForReminders: " & ex.ToString())
        Finally
            ' The running flag is cleared whether the steps finished or threw.
            gSendRemindersRunning = False
        End Try
    End Sub

    ''' <summary>Texts the reminder_msg template through Twilio to each patient with a mobile phone
    ''' whose appointment starts inside the reminder window and has had no reminder, and marks each
    ''' appointment whose text went out reminder_sent. Without Twilio nothing is sent.</summary>
    Private Sub SendReminderTexts(ByVal conn As SqlConnection)
        ' When Twilio is off, the method returns before any query.
        If Not gTwilioEnabled Then Exit Sub
        Dim msgTemplate As String = ""
        ' The window length in hours defaults to 24. For example, time_before_reminder = 2 at
        ' 09:00 selects appointments from 09:00 to 11:00.
        Dim hours As Integer = 24
        Dim rdr As SqlDataReader = dbHelper.ExecuteReader(conn, CommandType.Text, "select reminder_msg, time_before_reminder from scheduler_settings")
        If rdr.Read() Then
            msgTemplate = sNullToEmpty(rdr("reminder_msg"))
            If intNullToEmpty(rdr("time_before_reminder")) > 0 Then hours = intNullToEmpty(rdr("time_before_reminder"))
        End If
        rdr.Close()
        ' The rows are loaded into a DataTable so the reader is finished before the update
        ' commands run on the same connection.
        Dim due As New DataTable
        Using cmd As New SqlCommand("select a.appointment_id, a.patient_id, a.start_dt, p.first_name, p.last_name, p.sex, p.mobile_phone_1, pr.first_name provider_first_name, pr.last_name provider_last_name, st.description service_type, o.name office_name " &
                "from appointments a join patient p on p.patient_id = a.patient_id left join providers pr on pr.provider_id = a.provider_id left join service_type st on st.service_type_id = a.service_type_id left join offices o on o.office_id = a.office_id " &
                "where a.start_dt between @from and @to and a.reminder_sent is null and a.status_id is null and p.mobile_phone_1 is not null", conn)
            cmd.Parameters.AddWithValue("@from", Now)
            cmd.Parameters.AddWithValue("@to", Now.AddHours(hours))
            due.Load(cmd.ExecuteReader())
        End Using
        Dim objTwilio As New Twilio(gTwilioAccountSID, gTwilioAuthToken)
        For Each row As DataRow In due.Rows
            ' The text is built from the template and this row's patient, provider, service and
            ' office columns, then sent from gTwilioNumber.
            Dim sid As String = objTwilio.SendMessage(gTwilioNumber, sNullToEmpty(row("mobile_phone_1")), FillMessageTemplate(msgTemplate, row), "Reminder", intNullToEmpty(row("patient_id")), intNullToEmpty(row("appointment_id")))
            ' An empty message id counts as a failure. The error is logged and the appointment
            ' stays unmarked, so a later pass retries it while it is still inside the window.
            If sid = "" Then
                LogErrorToFile(objTwilio.LastErrorString)
            Else
                dbHelper.ExecuteNonQuery(conn, CommandType.Text, "update appointments set reminder_sent = 'Y' where appointment_id = @appt", New SqlParameter("@appt", row("appointment_id")))
            End If
        Next
    End Sub

    ''' <summary>The SMS panel: the latest text messages (sms_messages), newest first.</summary>
    Private Sub UpdateSMSMesagesPanel(ByRef conn As SqlConnection)
        Dim rows As New DataTable
        Using cmd As New SqlCommand("select m.message_dt, isnull(p.first_name + ' ' + p.last_name, m.phone) who, m.message from sms_messages m left join patient p on p.patient_id = m.patient_id order by m.message_dt desc", conn)
            rows.Load(cmd.ExecuteReader())
        End Using
        ' For example, 120 rows show 50, and 0 rows leave only the fixed header rows.
        Dim shown As Integer = Math.Min(rows.Rows.Count, 50)
        ' Setting the row count trims any rows left from an earlier, longer fill.
        fgSMSMessages.Rows.Count = fgSMSMessages.Rows.Fixed + shown
        For i As Integer = 0 To shown - 1
            Dim r As Integer = fgSMSMessages.Rows.Fixed + i
            ' The "g" format gives the short date and short time in the current culture.
            fgSMSMessages(r, "message_dt") = CDate(rows.Rows(i)("message_dt")).ToString("g")
            fgSMSMessages(r, "who") = sNullToEmpty(rows.Rows(i)("who"))
            fgSMSMessages(r, "message") = sNullToEmpty(rows.Rows(i)("message"))
        Next
    End Sub
End Class
