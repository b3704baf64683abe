' Loads lookup lists and configuration from the database through gDBConnection1 into this form's
' controls and into shared global settings. Each method runs a fixed SELECT and reads the rows in
' order. Nullable columns go through the sNullToEmpty, intNullToEmpty, dtNullToEmpty and
' decNullToZero helpers before they are tested or assigned. Many flags are only ever switched to
' True, so they depend on starting False, and values that are assigned on every row end up holding
' the last row's value. LoadOffices reads gEnableMultiOffice and gSystemOfficeId, so the office
' combo reflects those settings only if they were loaded before it runs.
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports SchedulerGlobals.globals

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form


#Region "Shared/Project Specific"


#Region "Category Type Key"

    ''' <summary>
    ''' Rebuilds the schedule control's category list from the active service types, using
    ''' service_type_id as the category key and description as its text. Any exception is shown in
    ''' two message boxes and is not rethrown, so callers continue with whatever categories were
    ''' added before the failure.
    ''' </summary>
    Private Sub LoadCategoryTypes()
        Try
            Dim cmd As New SqlClient.SqlCommand
            Dim sql As String = "select service_type_id, description from service_type where status='Active' order by description"
            Dim reader As SqlClient.SqlDataReader
            cmd.CommandTimeout = 90
            cmd.CommandText = sql
            cmd.Connection = gDBConnection1
            cmd.CommandType = CommandType.Text
            ' Clearing before the query means a reload replaces the categories instead of
            ' duplicating them, and a failed query leaves the list empty.
            C1Schedule1.DataStorage.CategoryStorage.Categories.Clear()
            reader = cmd.ExecuteReader
            Dim newCat As C1.C1Schedule.Category
            While reader.Read
                ' CInt throws on a null id, which jumps to the Catch and leaves only the rows read
                ' so far.
                newCat = New C1.C1Schedule.Category(CInt(reader("service_type_id")))
                newCat.Text = sNullToEmpty(reader("description"))
                C1Schedule1.DataStorage.CategoryStorage.Categories.Add(newCat)
            End While
            reader.Close()
            cmd.Parameters.Clear()
        Catch ex As Exception
            MessageBox.Show("ERROR!! Failed to load service types.")
            MessageBox.Show(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Appends integer sizes 1 through 20 and two grouping choices without clearing the combos
    ''' first, so a second call would list each item twice.
    ''' </summary>
    Private Sub LoadGroupByTypes()
        tsCmbGroupSize.Items.Add(1)
        tsCmbGroupSize.Items.Add(2)
        tsCmbGroupSize.Items.Add(3)
        tsCmbGroupSize.Items.Add(4)
        tsCmbGroupSize.Items.Add(5)
        tsCmbGroupSize.Items.Add(6)
        tsCmbGroupSize.Items.Add(7)
        tsCmbGroupSize.Items.Add(8)

        tsCmbGroupSize.Items.Add(9)
        tsCmbGroupSize.Items.Add(10)
        tsCmbGroupSize.Items.Add(11)
        tsCmbGroupSize.Items.Add(12)
        tsCmbGroupSize.Items.Add(13)
        tsCmbGroupSize.Items.Add(14)
        tsCmbGroupSize.Items.Add(15)
        tsCmbGroupSize.Items.Add(16)
        tsCmbGroupSize.Items.Add(17)
        tsCmbGroupSize.Items.Add(18)
        tsCmbGroupSize.Items.Add(19)
        tsCmbGroupSize.Items.Add(20)

        tscmbGroupBy.Items.Add("Provider")
        tscmbGroupBy.Items.Add("Service Type")

    End Sub


#End Region

#Region "Office Dropdown Mgmt"

    'load offices into combo box
    Private Sub LoadOffices()
        ' cat remembers the office whose id equals gSystemOfficeId so it can be preselected once
        ' loading ends; it stays Nothing when no row matches.
        Dim cat As C1.C1Schedule.Category = Nothing
        Dim reader As SqlClient.SqlDataReader
        Dim newcat As C1.C1Schedule.Category
        Dim sql As String
        Try
            tsCmbOffices.Items.Clear()
            sql = "select office_id, name from offices"
            reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
            While reader.Read
                ' Each combo item is a Category, so it carries both the office id and the display
                ' name.
                newcat = New C1.C1Schedule.Category(intNullToEmpty(reader("office_id")))
                newcat.Text = sNullToEmpty(reader("name"))
                tsCmbOffices.Items.Add(newcat)
                ' If several rows match the system office id, the last one read is the one
                ' preselected.
                If intNullToEmpty(reader("office_id")) = gSystemOfficeId Then
                    cat = newcat
                End If
            End While
            reader.Close()
            ' add an empty category to allow for turning off office filtering
            newcat = New C1.C1Schedule.Category(-1)
            newcat.Text = ""
            tsCmbOffices.Items.Add(newcat)
        Catch ex As Exception
            MessageBox.Show("Error!! Failed to load Offices.")
            MessageBox.Show(ex.ToString)
        End Try

        ' This runs outside the Try, so an office matched before a read error is still selected.
        If cat IsNot Nothing Then tsCmbOffices.SelectedItem = cat

        ' The combo is only ever hidden here, never made visible again.
        If Not gEnableMultiOffice Then tsCmbOffices.Visible = False
    End Sub

#End Region




    'Sets personal prefs for scheduler
    Private Sub InitEmployeeSettings()
        Dim reader As SqlClient.SqlDataReader
        Dim sql As String = "SELECT a.listen_for_kiosk_checkin_alerts, a.sends_reminders "
        ' added for reminder processing
        sql &= " FROM Employees a "
        sql &= " WHERE a.employee_id = '" & gnEmployeeId.ToString & "' "
        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        ' Flags only switch to True here; an "N" value or a missing employee row leaves them as
        ' they were. No Try wraps this method, so database errors reach the caller.
        While reader.Read
            If sNullToEmpty(reader("listen_for_kiosk_checkin_alerts")) = "Y" Then
                gEmployeeKioskCheckInAlertsEnabled = True
            End If
            If sNullToEmpty(reader("sends_reminders")) = "Y" Then
                gEmployeeSendsReminders = True
            End If
        End While
        reader.Close()
        ' A reminder-sending employee forces this machine to act as the reminder machine;
        ' otherwise the existing value is kept.
        If gEmployeeSendsReminders Then
            'no matter what show on this system
            gSchedulerReminderMachine = True
        End If
    End Sub

    Private Sub LoadCalendarHolidays()
        Dim reader As SqlClient.SqlDataReader
        Dim sql As String
        Dim dt As Date
        ' Both holiday collections are cleared and then filled from the same rows so they stay in
        ' step.
        SchedulerGlobals.globals.gScheduler.CalendarInfo.Holidays.Clear()
        gCalendarHolidays.Clear()
        sql = "select cal_dt from calendar_holidays where status = 'Active' "
        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While reader.Read
            dt = dtNullToEmpty(reader("cal_dt"))
            ' Year 1 is the year of the default Date value, so rows that convert to it are skipped
            ' rather than booked as holidays.
            If dt.Year > 1 Then
                gCalendarHolidays.Add(dt)
                gScheduler.CalendarInfo.Holidays.Add(dt)
            End If
        End While
        reader.Close()
        ' The warning is only turned on; reloading after every holiday has been removed leaves it
        ' True.
        If gCalendarHolidays.Count > 0 Then
            gWarnOnCalendarHolidayBooking = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the custom time blocks for each row and stores them under the block's WeekDay text as
    ''' the key. The reader is opened before the Try, so the Finally closes it even when a time or
    ''' color value fails to convert.
    ''' </summary>
    Private Sub LoadCustomTimeBlocks()
        Dim reader As SqlClient.SqlDataReader
        Dim sql As String
        Dim tempstr As String
        Dim timedt As Date
        SchedulerGlobals.globals.gSchedulerTimeBlocks.Clear()
        sql = "select description, week_day, start_time, end_time, color_code from scheduler_time_blocks where status = 'Active' "
        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        Dim tblock As StructCustomTimeBlock
        Try
            While reader.Read
                tempstr = sNullToEmpty(reader("color_code"))
                tblock = New StructCustomTimeBlock
                tblock.Description = sNullToEmpty(reader("description"))
                tblock.WeekDay = sNullToEmpty(reader("week_day"))
                If sNullToEmpty(reader("start_time")) <> "" Then
                    ' The time text is wrapped in # delimiters before conversion, and only its
                    ' TimeOfDay is kept, so the date part never matters.
                    timedt = CDate("#" & sNullToEmpty(reader("start_time")) & "#")
                    tblock.StartTime = timedt.TimeOfDay
                End If
                If sNullToEmpty(reader("end_time")) <> "" Then
                    timedt = CDate("#" & sNullToEmpty(reader("end_time")) & "#")
                    tblock.EndTime = timedt.TimeOfDay
                End If
                If tempstr <> "" Then
                    ' Color.FromName does not throw on an unknown name; it returns a color with
                    ' all ARGB components zero, so a misspelled color shows as transparent.
                    tblock.Color = Color.FromName(tempstr)
                End If
                SchedulerGlobals.globals.gSchedulerTimeBlocks.Add(tblock.WeekDay, tblock)
            End While
        Finally
            reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads receipt options and the count of future appointments to show. Flags only switch to
    ''' True, and with several rows the last non-empty num_next_visits wins.
    ''' </summary>
    Private Sub InitReportSettings()
        Dim reader As SqlClient.SqlDataReader
        Dim sql As String = "select show_receipt_on_payment, payments_only_receipt, num_next_visits from report_settings "
        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While reader.Read
            If sNullToEmpty(reader("show_receipt_on_payment")) = "Y" Then
                gShowReceiptOnPayment = True
            End If
            If sNullToEmpty(reader("payments_only_receipt")) = "Y" Then
                gShowPaymentReceiptOnly = True
            End If
            If sNullToEmpty(reader("num_next_visits")) <> "" Then
                ' CInt converts text such as "3" to 3 but throws on non-numeric text; there is no
                ' Try here, so the error reaches the caller.
                gNumberOfFutureAppointmentsToShow = CInt(sNullToEmpty(reader("num_next_visits")))
            End If
        End While
        reader.Close()
    End Sub

    ' this call initializes parameters that effect the functionality of Chirowrite
    Public Sub InitChirowriteSettings()

        Dim reader As SqlClient.SqlDataReader
        Dim sql As String

        sql = "select post_procedure_signing, close_form_on_save, enable_multi_office, nick_name_rule, use_unc_paths, time_offset, show_notes_phrase, enable_canadian_settings, ROM, "
        sql &= " search_by_dob from system_settings "
        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While reader.Read
            ' Column 0 is read by position, so it depends on post_procedure_signing staying first
            ' in the SELECT list.
            If sNullToEmpty(reader(0)) = "Y" Then gEnablePostProcedureSigning = True
            If sNullToEmpty(reader("close_form_on_save")) = "Y" Then gAutoFormCloseOnSave = True
            If sNullToEmpty(reader("enable_multi_office")) = "Y" Then gEnableMultiOffice = True
            ' In Visual Basic, comparing a String to Nothing with = treats Nothing as the empty
            ' string, so null or blank gives False and any other text, even "N", gives True.
            If sNullToEmpty(reader("use_unc_paths")) = Nothing Then
                gUseUNCPaths = False
            Else
                gUseUNCPaths = True
            End If
            gNickNameRule = sNullToEmpty(reader("nick_name_rule"))
            If sNullToEmpty(reader("time_offset")) <> "" Then
                gTimeOffset = CInt(sNullToEmpty(reader("time_offset")))
            End If
            ' Null, blank or "Notes" turns phrase display off; any other value, for example
            ' "Phrases", turns it on.
            If sNullToEmpty(reader("show_notes_phrase")) = Nothing Then
                gDisplayPhrasesOnDoubleClick = False
            ElseIf sNullToEmpty(reader("show_notes_phrase")) = "Notes" Then
                gDisplayPhrasesOnDoubleClick = False
            Else
                gDisplayPhrasesOnDoubleClick = True
            End If
            ' Any non-empty value enables the Canadian settings, not just "Y".
            If sNullToEmpty(reader("enable_canadian_settings")) = "" Then
                gEnableCanadianSettings = False
            Else
                gEnableCanadianSettings = True
            End If
            ' Read-only mode is only switched on here and never off.
            If sNullToEmpty(reader("ROM")) = "Y" Then gSystemReadOnly = True
            If sNullToEmpty(reader("search_by_dob")) = "Y" Then gSearchByDOB = True
        End While
        reader.Close()

    End Sub

    Private Sub LoadBillingOptions()
        ' Copies the billing defaults into globals; amounts go through decNullToZero, so null
        ' amounts become zero.
        Dim sql As String = "select default_ins_payment_level, remainders_less_than_amt, remainders_less_than_action, remainders_greater_than_amt, remainders_greater_than_action, do_not_bill_non_primary_amt, default_print_claims_scr, default_print_claims_payments, cms1500_export_path, claim_signature, physician_sig_dt, default_allowed_to_cur_bal from billing_settings "
        Dim reader As SqlClient.SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While reader.Read
            SchedulerGlobals.globals.gInsPaymentLevel = sNullToEmpty(reader("default_ins_payment_level"))
            SchedulerGlobals.globals.gRemaindersLessThanAmt = decNullToZero(reader("remainders_less_than_amt"))
            SchedulerGlobals.globals.gRemaindersLessThanAction = sNullToEmpty(reader("remainders_less_than_action"))
            SchedulerGlobals.globals.gRemaindersGreaterThanAmt = decNullToZero(reader("remainders_greater_than_amt"))
            SchedulerGlobals.globals.gRemaindersGreaterThanAction = sNullToEmpty(reader("remainders_greater_than_action"))
            SchedulerGlobals.globals.gDoNotBillNonPrimaryAmt = decNullToZero(reader("do_not_bill_non_primary_amt"))
            SchedulerGlobals.globals.gDefaultPrintClaimsCMS1500Action = sNullToEmpty(reader("default_print_claims_scr"))
            SchedulerGlobals.globals.gDefaultPrintReceiptCMS1500Action = sNullToEmpty(reader("default_print_claims_payments"))
            SchedulerGlobals.globals.gCMS1500ExportPath = sNullToEmpty(reader("cms1500_export_path"))
            ' At most one of the three CMS-1500 signature flags is set for each row, and any other
            ' value sets none. Flags are never cleared, so running this again after the setting
            ' changes can leave two of them True.
            If sNullToEmpty(reader("claim_signature")) = "Visit" Then
                SchedulerGlobals.globals.gUseVisitDtForSigOnCMS1500 = True
            ElseIf sNullToEmpty(reader("claim_signature")) = ("Claim") Then
                SchedulerGlobals.globals.gUseClaimDateForSigOnCMS1500 = True
            ElseIf sNullToEmpty(reader("claim_signature")) = ("Signature") Then
                SchedulerGlobals.globals.gUseSigOnFileDtForSigOnCMS1500 = True
            End If
            ' Follows the same three-way rule as claim_signature, applied to the physician
            ' signature date flags.
            If sNullToEmpty(reader("physician_sig_dt")) = "Visit" Then
                SchedulerGlobals.globals.gUseVisitDtForPhysSignDate = True
            ElseIf sNullToEmpty(reader("physician_sig_dt")) = ("Claim") Then
                SchedulerGlobals.globals.gUseClaimDateForPhysSignDate = True
            ElseIf sNullToEmpty(reader("physician_sig_dt")) = ("Signature") Then
                SchedulerGlobals.globals.gUseSigOnFileDtForPhysSignDate = True
            End If
            If sNullToEmpty(reader("default_allowed_to_cur_bal")) = "Y" Then
                SchedulerGlobals.globals.gDefaultAllowedToCurBal = True
            End If
        End While
        reader.Close()
    End Sub

#Region " Vortex Settings "
    Private Sub LoadVortexSettings()
        ' Only "Y" switches the no-future-appointment, missed-appointment and auto-remove flags
        ' on, while both day counts are overwritten on every row read.
        Dim sql As String = "select no_future_appt, no_future_appt_days, missed_appt, missed_appt_days, auto_remove_no_future_appt, appt_sweep_days from vortex_settings "
        Dim reader As SqlClient.SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While reader.Read
            If sNullToEmpty(reader("no_future_appt")) = "Y" Then
                SchedulerGlobals.globals.gVortexNoFutureAppt = True
            End If
            If sNullToEmpty(reader("missed_appt")) = "Y" Then
                SchedulerGlobals.globals.gVortexMissedAppt = True
            End If
            SchedulerGlobals.globals.gVortexNoFutureApptDays = intNullToEmpty(reader("no_future_appt_days"))
            SchedulerGlobals.globals.gVortexMissedApptDays = intNullToEmpty(reader("missed_appt_days"))
            If sNullToEmpty(reader("auto_remove_no_future_appt")) = "Y" Then
                SchedulerGlobals.globals.gVortexAutoRemoveFutureAppt = True
            End If
        End While
        reader.Close()
    End Sub
#End Region

#End Region

End Class
