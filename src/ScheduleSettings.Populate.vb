' Fills the scheduler settings form from the database. One wide query against scheduler_settings
' is read row by row, and each column is copied into a matching checkbox, radio button, text box,
' combo box or color picker. When multi-office mode is on and an office id is set, both queries
' are limited to that office. A second query on the same shared connection looks up the
' miscellaneous patient and stores its id in MiscPatientId. The combo lists, visitTypeList and
' CategoryId must already be filled, because selections are set by position in them. Any exception
' is reported in message boxes, and the reader is closed in Finally.
Imports System.Data.SqlClient
Imports System.Resources
Imports C1.Win.C1FlexGrid
Imports melralin.solutions.swdbhelper
Imports melralin.solutions.globals
Imports melralin.solutions.globals.swglobals

Partial Public Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

#Region "       Properties"

    ''' <summary>
    ''' Reads the settings and pushes them into controls without clearing any control first.
    ''' Checkboxes and radio buttons that this method does not set to True keep whatever state they
    ''' had before the call, so a value other than "Y" leaves a box as it already was rather than
    ''' unchecking it.
    ''' </summary>
    Private Sub Populate()
        Dim strSQL As String
        ' strSQL1 holds the column list, strSQL2 the FROM clause and strwhere the optional office
        ' filter. strwhere stays empty when no filter applies, so the three parts still join into
        ' a valid statement.
        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""
        Dim strwhere As String = ""

        Dim cmd As New SqlCommand
        ' Both the walk-in lookup and the default visit-type lookup use these counters, and each
        ' lookup resets them before it starts.
        Dim intVisitTypeCounter As Integer = 0
        Dim intIndex As Integer = 0
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim dr As SqlDataReader = Nothing
        Try
            ' Column order here fixes the ordinals passed to IsDBNull below, so inserting or
            ' moving a column shifts them. Ordinals 0-7 are general settings and 8-42 are the
            ' seven days in groups of five (flag, start, end, break start, break end). Then come
            ' 44 walkin_visit_type_id, 45 walkin_appointment_variance, 46-50 the nonwork and
            ' status colors, 53 default_visit_type_id, 54 missed_appointment_color, 82
            ' payment_category_id and 100-101 the insurance colors. All other columns are read by
            ' name.
            strSQL1 = "select groupby_size, groupby, scheduler_time_interval, appt_time_interval , allow_appt_during_break, show_work_time, start_time, end_time, " &
                      "monday, monday_start_time, monday_end_time, monday_break_start_time, monday_break_end_time, " &
                      "tuesday, tuesday_start_time, tuesday_end_time, tuesday_break_start_time, tuesday_break_end_time, " &
                      "wednesday, wednesday_start_time, wednesday_end_time, wednesday_break_start_time, wednesday_break_end_time, " &
                      "thursday, thursday_start_time, thursday_end_time, thursday_break_start_time, thursday_break_end_time, " &
                      "friday, friday_start_time, friday_end_time, friday_break_start_time, friday_break_end_time, " &
                      "saturday, saturday_start_time, saturday_end_time, saturday_break_start_time, saturday_break_end_time, " &
                      "sunday, sunday_start_time, sunday_end_time, sunday_break_start_time, sunday_break_end_time, " &
                      "patient_payment_on_complete, walkin_visit_type_id, walkin_appointment_variance, nonwork_time_color, nonwork_day_color, " &
                      "arrived_appointment_color, completed_appointment_color," &
                      "cancelled_appointment_color, " &
                      "override_appointment_colors, day_view, " &
                      "default_visit_type_id, " &
                      "missed_appointment_color,auto_missed_appointments, auto_create_appointments, send_reminders, time_before_reminder, " &
                      "email_reminders_default, reminder_subject, reminder_msg, address_in_panel,phone_in_panel, last_appointment_in_panel, " &
                      "next_appointment_in_panel, patient_image_in_panel, credit_balance_in_panel, renewal_dt_in_panel, " &
                      "copay_in_panel, visits_allowed_in_panel, insurance_in_panel, case_description_panel, " &
                      "enable_enotify, confirmed_appointment_color, reschedule_appointment_color, xc_enabled, xc_enable_sig, appointment_tooltip, " &
                      "log_reminders, visits_left_by, visits_left_threshold , payment_category_id, " &
                      "attachment_subject, attachment_msg, receipt_subject, receipt_msg, insur_dt_in_panel, policy_in_panel, time_to_send_reminders, " &
                      "reminders_default_time_method, enable_google_sync, access_token_path, send_monday_reminders_on, monday_reminders_weekday, " &
                      "monday_reminders_time, no_warn_missing_notes, check_number_capture, warn_on_double_booking, scheduler_refresh_timer, " &
                      "insur_verified_apt_color, insur_unverified_apt_color, fee_history_oldest_first,fee_history_hide_headers,fee_history_latest_case,fee_history_running_bal, " &
                      "case_desc_on_appt_rpt, appt_bdays, appt_bday_type, bday_notify_based_on, start_patient_with_edit_screen, " &
                      "show_appt_notes_check_in, dont_show_next_appt_on_rpt, complete_on_transaction, dont_prompt_tab_close, include_past_due_in_total_due, " &
                      "hide_balances_in_history_headers, exclude_cancelled_appt_stats, include_ins_check_info_in_history, hide_ins_balances_in_history_headers, " &
                      "enable_family_booking, room_assign_on_appt, patient_payment_post_order, use_payment_dt_insur_payments, " &
                      "auto_select_case_provider, google_appt_line1_var1, google_appt_line1_var2, google_appt_line1_var3, google_appt_line2_var1, " &
                      "google_appt_line2_var2, google_appt_line2_var3, google_appt_summary_var1, google_appt_summary_var2, google_appt_summary_var3, " &
                      "show_pat_bal_in_history_headers, merge_charges_from_notes, auto_update_appts_payment_id, memberships_active_when_not_paid, " &
                      "do_not_warn_duplicate_trans, scheduler_print_height, enable_cpt_col_search, use_post_msg_open_pat_cw, " &
                      "history_ins_detail_payment_dt, enable_appt_search, dont_default_copay, do_not_verify_charges_on_copy, " &
                      "do_not_multi_day_selection, dont_drag_drop, open_office_alerts, prior_auth_alert_amt, default_task_list_to_pending, " &
                      "calendar_holiday_color, alt_msg_panel_view, include_today_future_appts, enable_patient_care_time, enable_txt_confirmations, " &
                      "birthday_subject, birthday_msg, send_bday_text_on, zero_allowed_patient_resp "
            strSQL2 = " from scheduler_settings "
            ' The filter applies only when multi-office is enabled and the office id is positive.
            ' Otherwise no WHERE is added and every row in the table is read.
            If gEnableMultiOffice Then
                If gSystemOfficeId > 0 Then
                    ' For office id 3 this gives " where office_id = 3 ", with spaces on both
                    ' sides so it joins cleanly after strSQL2.
                    strwhere = " where office_id = " & gSystemOfficeId.ToString & " "
                End If
            End If
            strSQL = strSQL1 & strSQL2 & strwhere
            ' Gives the query up to 90 seconds before the command times out.
            cmd.CommandTimeout = 90
            cmd.CommandText = strSQL
            ' Runs on the shared connection gDBConnection1, which the misc-patient query below
            ' reuses.
            cmd.Connection = gDBConnection1
            cmd.CommandType = CommandType.Text
            dr = cmd.ExecuteReader()
            ' Each returned row is applied in turn. With no office filter and several rows, text,
            ' combo and color values end up from the last row, while a checkbox set by any row
            ' stays checked. With no rows, every control keeps its previous value.
            Do While dr.Read
                'Read the contents of the current row...
                cmbDayView.Text = sNullToEmpty(dr.Item("day_view"))
                ' Ordinal 46 is nonwork_time_color, stored as hex without the leading '#'. Adding
                ' the '#' lets ColorTranslator.FromHtml parse it, so "D3D3D3" becomes "#D3D3D3".
                ' NULL falls back to LightGray, which is also the default for ordinal 47 below.
                If Not dr.IsDBNull(46) Then
                    Dim nonwork_time_color As String = "#" & sNullToEmpty(dr.Item("nonwork_time_color"))
                    cmbNonWorkTimeColor.Color = ColorTranslator.FromHtml(nonwork_time_color)
                Else
                    cmbNonWorkTimeColor.Color = Color.LightGray
                End If
                If Not dr.IsDBNull(47) Then
                    Dim nonwork_day_color As String = "#" & sNullToEmpty(dr.Item("nonwork_day_color"))
                    cmbNonWorkDayColor.Color = ColorTranslator.FromHtml(nonwork_day_color)
                Else
                    cmbNonWorkDayColor.Color = Color.LightGray
                End If
                ' This is tested by its text rather than by ordinal, so both NULL and an empty
                ' string leave the holiday color picker unchanged.
                If sNullToEmpty(dr.Item("calendar_holiday_color")) <> "" Then
                    cmbCalendarHolidaysColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("calendar_holiday_color")))
                End If
                ' Ordinal 48. The exact text "FFFFFF" is shown as Transparent instead of white,
                ' any other value is parsed as a hex color, and NULL leaves the picker unchanged.
                If Not dr.IsDBNull(48) Then
                    If sNullToEmpty(dr.Item("arrived_appointment_color")) = "FFFFFF" Then
                        cmbArrivedAppointmentColor.Color = Color.Transparent
                    Else
                        cmbArrivedAppointmentColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("arrived_appointment_color")))
                    End If
                End If
                ' Ordinal 49 follows the same rule as the arrived color: "FFFFFF" becomes
                ' Transparent.
                If Not dr.IsDBNull(49) Then
                    If sNullToEmpty(dr.Item("completed_appointment_color")) = "FFFFFF" Then
                        cmbCompletedAppointmentColor.Color = Color.Transparent
                    Else
                        cmbCompletedAppointmentColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("completed_appointment_color")))
                    End If
                End If
                ' Ordinal 50 follows the same Transparent rule for "FFFFFF".
                If Not dr.IsDBNull(50) Then
                    If sNullToEmpty(dr.Item("cancelled_appointment_color")) = "FFFFFF" Then
                        cmbCancelledAppointmentColor.Color = Color.Transparent
                    Else
                        cmbCancelledAppointmentColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("cancelled_appointment_color")))
                    End If
                End If
                ' Ordinals 54, 100 and 101 are parsed only when present. Unlike the nonwork colors
                ' they have no fallback, so NULL keeps the picker's current color.
                If Not dr.IsDBNull(54) Then
                    cmbMissedAppointmentColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("missed_appointment_color")))
                End If
                If Not dr.IsDBNull(100) Then
                    cpInsuranceVerified.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("insur_verified_apt_color")))
                End If
                If Not dr.IsDBNull(101) Then
                    cpInsuranceUnverified.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("insur_unverified_apt_color")))
                End If
                ' Flags are stored as "Y". Each block in this repeated pattern only ever sets its
                ' box to checked and never unchecks anything.
                If sNullToEmpty(dr.Item("override_appointment_colors")) = "Y" Then
                    cbOverrideAppointmentColors.Checked = True
                End If
                If sNullToEmpty(dr.Item("auto_missed_appointments")) = "Y" Then
                    cbAutoMarkMissedAppointments.Checked = True
                End If
                If sNullToEmpty(dr.Item("show_appt_notes_check_in")) = "Y" Then
                    cbShowAppointmentCommentsOnCheckIn.Checked = True
                End If
                If sNullToEmpty(dr.Item("allow_appt_during_break")) = "Y" Then
                    cbAllowApptDuringBreak.Checked = True
                End If
                If sNullToEmpty(dr.Item("show_work_time")) = "Y" Then
                    cbShowWorkTime.Checked = True
                End If
                If sNullToEmpty(dr.Item("patient_payment_on_complete")) = "Y" Then
                    cbShowPatientPayment.Checked = True
                End If
                If sNullToEmpty(dr.Item("auto_create_appointments")) = "Y" Then
                    cbAutoCreateAppointments.Checked = True
                End If
                If sNullToEmpty(dr.Item("send_reminders")) = "Y" Then
                    cbSendScheduleReminders.Checked = True
                End If
                If sNullToEmpty(dr.Item("start_patient_with_edit_screen")) = "Y" Then
                    cbShowEditScreen.Checked = True
                End If
                If sNullToEmpty(dr.Item("email_reminders_default")) = "Y" Then
                    cbDefaultEmailReminders.Checked = True
                End If
                ' The reminder subject and body are copied as stored into their text boxes.
                txtReminderSubject.Text = sNullToEmpty(dr.Item("reminder_subject"))
                txtReminderMessage.Text = sNullToEmpty(dr.Item("reminder_msg"))
                ' The reminder lead time is converted to its integer text and written to the
                ' combo's Text rather than to a selection index.
                cmbTimeBeforeReminder.Text = CStr(intNullToEmpty(dr.Item("time_before_reminder")))
                ' Ordinal 44. The walk-in visit type id becomes a combo position through its index
                ' in visitTypeList, which assumes the combo items are in the same order. With
                ' visitTypeList {3, 7, 9} and id 7, the loop stops at index 1. An id not in the
                ' list leaves the counter at 0, so the first item is selected rather than none.
                If Not dr.IsDBNull(44) Then
                    intIndex = 0
                    intVisitTypeCounter = 0
                    For Each visitType As Integer In visitTypeList
                        If visitType = intNullToEmpty(dr.Item("walkin_visit_type_id")) Then
                            intVisitTypeCounter = intIndex
                            Exit For
                        Else
                            intIndex = intIndex + 1
                        End If
                    Next
                    cmbWalkInVisitType.SelectedIndex = intVisitTypeCounter
                End If
                ' Ordinal 45. When it is NULL the variance box shows "0" instead of being left
                ' unchanged.
                If Not dr.IsDBNull(45) Then
                    txtWalkinVariance.Text = CStr(intNullToEmpty(dr.Item("walkin_appointment_variance")))
                Else
                    txtWalkinVariance.Text = CStr(0)
                End If
                ' Ordinal 53, default_visit_type_id, uses the same position search. It falls back
                ' to the first item in the same way when the id is not found.
                If Not dr.IsDBNull(53) Then
                    intIndex = 0
                    intVisitTypeCounter = 0
                    For Each visitType As Integer In visitTypeList
                        If visitType = intNullToEmpty(dr.Item("default_visit_type_id")) Then
                            intVisitTypeCounter = intIndex
                            Exit For
                        Else
                            intIndex = intIndex + 1
                        End If
                    Next
                    cmbDefaultVisitType.SelectedIndex = intVisitTypeCounter
                End If
                If sNullToEmpty(dr.Item("address_in_panel")) = "Y" Then
                    cbPatientAddress.Checked = True
                End If
                If sNullToEmpty(dr.Item("phone_in_panel")) = "Y" Then
                    cbPatientPhone.Checked = True
                End If
                If sNullToEmpty(dr.Item("last_appointment_in_panel")) = "Y" Then
                    cbPatientLastAppt.Checked = True
                End If
                If sNullToEmpty(dr.Item("next_appointment_in_panel")) = "Y" Then
                    cbPatientNextAppt.Checked = True
                End If
                If sNullToEmpty(dr.Item("patient_image_in_panel")) = "Y" Then
                    cbPatientPhoto.Checked = True
                End If
                If sNullToEmpty(dr.Item("credit_balance_in_panel")) = "Y" Then
                    cbPatientBalance.Checked = True
                End If
                If sNullToEmpty(dr.Item("copay_in_panel")) = "Y" Then
                    cbPatientCopay.Checked = True
                End If
                If sNullToEmpty(dr.Item("insurance_in_panel")) = "Y" Then
                    cbPatientInsurance.Checked = True
                End If
                If sNullToEmpty(dr.Item("visits_allowed_in_panel")) = "Y" Then
                    cbPatientVisitsAllowed.Checked = True
                End If
                If sNullToEmpty(dr.Item("renewal_dt_in_panel")) = "Y" Then
                    cbPatientRenewalDate.Checked = True
                End If
                If sNullToEmpty(dr.Item("case_description_panel")) = "Y" Then
                    cbCaseDescription.Checked = True
                End If
                If sNullToEmpty(dr.Item("enable_enotify")) = "Y" Then
                    cbEnableENotify.Checked = True
                End If
                ' The confirmed and reschedule colors are guarded by an empty-string test instead
                ' of IsDBNull, so a missing value keeps the current color. The "FFFFFF"
                ' transparency rule does not apply to them.
                If sNullToEmpty(dr.Item("confirmed_appointment_color")) <> "" Then
                    cmbConfirmedAppointmentColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("confirmed_appointment_color")))
                End If
                If sNullToEmpty(dr.Item("reschedule_appointment_color")) <> "" Then
                    cmbRescheduleAppointmentColor.Color = ColorTranslator.FromHtml("#" & sNullToEmpty(dr.Item("reschedule_appointment_color")))
                End If
                ' Grouping and interval numbers are shown in their combos as integer text.
                cmbGroupSize.Text = CStr(intNullToEmpty(dr.Item("groupby_size")))
                cmbGroupBy.Text = sNullToEmpty(dr.Item("groupby"))
                cmbAppointmentTimeInterval.Text = CStr(intNullToEmpty(dr.Item("appt_time_interval")))
                cmbScheduleTimeInterval.Text = CStr(intNullToEmpty(dr.Item("scheduler_time_interval")))
                ' Times use a two-digit 12-hour clock with an AM/PM designator, so 13:30 shows as
                ' "01:30 PM". Every day's start, end and break times below use the same format.
                cmbEndTime.Text = dtNullToEmpty(dr.Item("end_time")).ToString("hh:mm tt")
                cmbStartTime.Text = dtNullToEmpty(dr.Item("start_time")).ToString("hh:mm tt")

                ' Ordinal 82 is payment_category_id. Its position in CategoryId is the combo's
                ' SelectedIndex. NULL, or an id not listed, gives -1, which clears the selection.
                If Not dr.IsDBNull(82) Then
                    cmbCategories.SelectedIndex = CategoryId.IndexOf(dr.Item("payment_category_id"))
                Else
                    cmbCategories.SelectedIndex = -1
                End If

                'monday
                If sNullToEmpty(dr.Item("monday")) = "Y" Then
                    ' A day's times are loaded only when its flag is "Y", so a non-working day
                    ' leaves its checkbox and time combos untouched. Start and end times are read
                    ' without a NULL check. The break times at ordinals 11 and 12 are set only
                    ' when present, so a day with no break keeps whatever break text was already
                    ' there.
                    cbMonday.Checked = True
                    cmbMondayStartTime.Text = dtNullToEmpty(dr.Item("monday_start_time")).ToString("hh:mm tt")
                    cmbMondayEndTime.Text = dtNullToEmpty(dr.Item("monday_end_time")).ToString("hh:mm tt")
                    If Not dr.IsDBNull(11) Then
                        cmbMondayBreakStartTime.Text = dtNullToEmpty(dr.Item("monday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(12) Then
                        cmbMondayBreakEndTime.Text = dtNullToEmpty(dr.Item("monday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'tuesday
                If sNullToEmpty(dr.Item("tuesday")) = "Y" Then
                    ' Tuesday follows the Monday pattern with break ordinals 16 and 17. Wednesday
                    ' uses 21 and 22, Thursday 26 and 27, Friday 31 and 32, Saturday 36 and 37,
                    ' and Sunday 41 and 42.
                    cbTuesday.Checked = True
                    cmbTuesdayStartTime.Text = dtNullToEmpty(dr.Item("tuesday_start_time")).ToString("hh:mm tt")
                    cmbTuesdayEndTime.Text = dtNullToEmpty(dr.Item("tuesday_end_time")).ToString("hh:mm tt")

                    If Not dr.IsDBNull(16) Then
                        cmbTuesdayBreakStartTime.Text = dtNullToEmpty(dr.Item("tuesday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(17) Then
                        cmbTuesdayBreakEndTime.Text = dtNullToEmpty(dr.Item("tuesday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'wednesday
                If sNullToEmpty(dr.Item("wednesday")) = "Y" Then
                    cbWednesday.Checked = True
                    cmbWednesdayStartTime.Text = dtNullToEmpty(dr.Item("wednesday_start_time")).ToString("hh:mm tt")
                    cmbWednesdayEndTime.Text = dtNullToEmpty(dr.Item("wednesday_end_time")).ToString("hh:mm tt")

                    If Not dr.IsDBNull(21) Then
                        cmbWednesdayBreakStartTime.Text = dtNullToEmpty(dr.Item("wednesday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(22) Then
                        cmbWednesdayBreakEndTime.Text = dtNullToEmpty(dr.Item("wednesday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'thursday
                If sNullToEmpty(dr.Item("thursday")) = "Y" Then
                    cbThursday.Checked = True
                    cmbThursdayStartTime.Text = dtNullToEmpty(dr.Item("thursday_start_time")).ToString("hh:mm tt")
                    cmbThursdayEndTime.Text = dtNullToEmpty(dr.Item("thursday_end_time")).ToString("hh:mm tt")

                    If Not dr.IsDBNull(26) Then
                        cmbThursdayBreakStartTime.Text = dtNullToEmpty(dr.Item("thursday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(27) Then
                        cmbThursdayBreakEndTime.Text = dtNullToEmpty(dr.Item("thursday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'friday
                If sNullToEmpty(dr.Item("friday")) = "Y" Then
                    cbFriday.Checked = True
                    cmbFridayStartTime.Text = dtNullToEmpty(dr.Item("friday_start_time")).ToString("hh:mm tt")
                    cmbFridayEndTime.Text = dtNullToEmpty(dr.Item("friday_end_time")).ToString("hh:mm tt")


                    If Not dr.IsDBNull(31) Then
                        cmbFridayBreakStartTime.Text = dtNullToEmpty(dr.Item("friday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(32) Then
                        cmbFridayBreakEndTime.Text = dtNullToEmpty(dr.Item("friday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'saturday
                If sNullToEmpty(dr.Item("saturday")) = "Y" Then
                    cbSaturday.Checked = True
                    cmbSaturdayStartTime.Text = dtNullToEmpty(dr.Item("saturday_start_time")).ToString("hh:mm tt")
                    cmbSaturdayEndTime.Text = dtNullToEmpty(dr.Item("saturday_end_time")).ToString("hh:mm tt")
                    If Not dr.IsDBNull(36) Then
                        cmbSaturdayBreakStartTime.Text = dtNullToEmpty(dr.Item("saturday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(37) Then
                        cmbSaturdayBreakEndTime.Text = dtNullToEmpty(dr.Item("saturday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'sunday
                If sNullToEmpty(dr.Item("sunday")) = "Y" Then
                    cbSunday.Checked = True
                    cmbSundayStartTime.Text = dtNullToEmpty(dr.Item("sunday_start_time")).ToString("hh:mm tt")
                    cmbSundayEndTime.Text = dtNullToEmpty(dr.Item("sunday_end_time")).ToString("hh:mm tt")
                    If Not dr.IsDBNull(41) Then
                        cmbSundayBreakStartTime.Text = dtNullToEmpty(dr.Item("sunday_break_start_time")).ToString("hh:mm tt")
                    End If
                    If Not dr.IsDBNull(42) Then
                        cmbSundayBreakEndTime.Text = dtNullToEmpty(dr.Item("sunday_break_end_time")).ToString("hh:mm tt")
                    End If

                End If

                'XC
                If sNullToEmpty(dr.Item("xc_enabled")) = "Y" Then
                    cbEnableXC.Checked = True
                End If
                If sNullToEmpty(dr.Item("xc_enable_sig")) = "Y" Then
                    cbXCEnableSig.Checked = True
                End If
                ' Three stored strings map to the three tooltip choices. Any other value checks
                ' none of them and keeps the current radio state.
                If sNullToEmpty(dr.Item("appointment_tooltip")) = "Always" Then
                    rbAlways.Checked = True
                ElseIf sNullToEmpty(dr.Item("appointment_tooltip")) = "Only If Notes" Then
                    rbNoteOnly.Checked = True
                ElseIf sNullToEmpty(dr.Item("appointment_tooltip")) = "Never" Then
                    rbNever.Checked = True
                End If

                If sNullToEmpty(dr.Item("log_reminders")) = "Y" Then
                    cbLogSentMessages.Checked = True
                End If

                ' Only "Visits" or "Appointments" selects a radio button. Any other value leaves
                ' both buttons as they were.
                If sNullToEmpty(dr.Item("visits_left_by")) = "Visits" Then
                    rbVisits.Checked = True
                ElseIf sNullToEmpty(dr.Item("visits_left_by")) = "Appointments" Then
                    rbAppointments.Checked = True
                End If

                ' The threshold is shown as integer text. The attachment and receipt subjects and
                ' messages that follow are copied unchanged.
                txtVisitsThreshold.Text = CStr(intNullToEmpty(dr.Item("visits_left_threshold")))
                txtAttachment_msg.Text = sNullToEmpty(dr.Item("attachment_msg"))
                txtAttachment_subject.Text = sNullToEmpty(dr.Item("attachment_subject"))
                txtReceipt_msg.Text = sNullToEmpty(dr.Item("receipt_msg"))
                txtReceipt_subject.Text = sNullToEmpty(dr.Item("receipt_subject"))
                If sNullToEmpty(dr.Item("insur_dt_in_panel")) = "Y" Then
                    cbInsuranceExpiration.Checked = True
                End If
                If sNullToEmpty(dr.Item("policy_in_panel")) = "Y" Then
                    cbPolicyNumber.Checked = True
                End If

                ' The send time is copied as text into the combo, with no conversion to a time
                ' value.
                cmbTimeToSendReminders.Text = sNullToEmpty(dr.Item("time_to_send_reminders"))

                ' Unlike the three-way choices, this pair always ends with one button checked. "Y"
                ' picks the fixed send time, and anything else picks the lead-time option.
                If sNullToEmpty(dr.Item("reminders_default_time_method")) = "Y" Then
                    rbTimeToSendReminder.Checked = True
                Else
                    rbTimeBeforeReminder.Checked = True
                End If

                If sNullToEmpty(dr.Item("enable_google_sync")) = "Y" Then
                    cbEnableGoogleSync.Checked = True
                End If

                ' The token path is shown exactly as stored, and nothing here checks that it
                ' exists.
                txtAccessTokenPath.Text = sNullToEmpty(dr.Item("access_token_path"))
                cmbSubjectLine1_1.Text = sNullToEmpty(dr.Item("google_appt_line1_var1"))
                cmbSubjectLine1_2.Text = sNullToEmpty(dr.Item("google_appt_line1_var2"))
                cmbSubjectLine1_3.Text = sNullToEmpty(dr.Item("google_appt_line1_var3"))
                cmbSubjectLine2_1.Text = sNullToEmpty(dr.Item("google_appt_line2_var1"))
                cmbSubjectLine2_2.Text = sNullToEmpty(dr.Item("google_appt_line2_var2"))
                cmbSubjectLine2_3.Text = sNullToEmpty(dr.Item("google_appt_line2_var3"))
                cmbSubjectLine3_1.Text = sNullToEmpty(dr.Item("google_appt_summary_var1"))
                cmbSubjectLine3_2.Text = sNullToEmpty(dr.Item("google_appt_summary_var2"))
                cmbSubjectLine3_3.Text = sNullToEmpty(dr.Item("google_appt_summary_var3"))

                'monday
                If sNullToEmpty(dr.Item("send_monday_reminders_on")) = "Y" Then
                    ' The Monday reminder settings are independent of the Monday work-day block
                    ' above. The weekday and time are copied as text even when the flag is not
                    ' "Y".
                    cbSendMondayReminders.Checked = True
                End If
                cmbSendMondayRemindersWeekday.Text = sNullToEmpty(dr.Item("monday_reminders_weekday"))
                cmbSendMondayRemindersTime.Text = sNullToEmpty(dr.Item("monday_reminders_time"))

                If sNullToEmpty(dr.Item("no_warn_missing_notes")) = "Y" Then
                    cbNoWarnMissingNotes.Checked = True
                End If
                If sNullToEmpty(dr.Item("check_number_capture")) = "Y" Then
                    cbCheckNumberCapture.Checked = True
                End If
                If sNullToEmpty(dr.Item("warn_on_double_booking")) = "Y" Then
                    cbWarnWhenDoubleBooking.Checked = True
                End If

                ' Sets a floor of 15 on the refresh timer. A stored 30 shows as 30, while a stored
                ' 10 or 15 shows as 15.
                If intNullToEmpty(dr.Item("scheduler_refresh_timer")) > 15 Then
                    txtSchedulerRefreshTimer.Text = CStr(intNullToEmpty(dr.Item("scheduler_refresh_timer")))
                Else
                    txtSchedulerRefreshTimer.Text = CStr(15)
                End If

                If sNullToEmpty(dr.Item("fee_history_oldest_first")) = "Y" Then
                    cbFeeHistoryOldest.Checked = True
                End If
                If sNullToEmpty(dr.Item("fee_history_hide_headers")) = "Y" Then
                    cbFeeHistoryHideHeaders.Checked = True
                End If
                If sNullToEmpty(dr.Item("fee_history_running_bal")) = "Y" Then
                    cbFeeHistoryRunBal.Checked = True
                End If
                If sNullToEmpty(dr.Item("fee_history_latest_case")) = "Y" Then
                    cbFeeHistoryLatestCase.Checked = True
                End If
                If sNullToEmpty(dr.Item("case_desc_on_appt_rpt")) = "Y" Then
                    cbCaseDescriptionOnAppointmentReport.Checked = True
                End If
                If sNullToEmpty(dr.Item("appt_bdays")) = "Y" Then
                    cbAppointmentBirthdays.Checked = True
                End If

                ' The birthday type is written as combo text, not as a selection index.
                cmbAppointmentBirthdayTypes.Text = sNullToEmpty(dr.Item("appt_bday_type"))


                ' "ApptDate" selects the appointment-date option, and every other value selects
                ' today's date, so one of the two is always checked.
                If sNullToEmpty(dr.Item("bday_notify_based_on")) = "ApptDate" Then
                    rbBdayAppointmentDate.Checked = True
                Else
                    rbBdayTodaysDay.Checked = True
                End If

                If sNullToEmpty(dr.Item("dont_show_next_appt_on_rpt")) = "Y" Then
                    cbDontShowNextAppointmentOnAppointmentReport.Checked = True
                End If

                If sNullToEmpty(dr.Item("complete_on_transaction")) = "Y" Then
                    cbCompleteOnlyOnTransaction.Checked = True
                End If

                If sNullToEmpty(dr.Item("dont_prompt_tab_close")) = "Y" Then
                    cbDontPromptOnTabClose.Checked = True
                End If

                If sNullToEmpty(dr.Item("include_past_due_in_total_due")) = "Y" Then
                    cbIncludePastDue.Checked = True
                End If

                If sNullToEmpty(dr.Item("hide_balances_in_history_headers")) = "Y" Then
                    cbHideHeaderBalances.Checked = True
                End If

                If sNullToEmpty(dr.Item("exclude_cancelled_appt_stats")) = "Y" Then
                    cbExcludeCancelledAppointments.Checked = True
                End If

                If sNullToEmpty(dr.Item("include_ins_check_info_in_history")) = "Y" Then
                    cbIncludeInsInfoHistory.Checked = True
                End If

                If sNullToEmpty(dr.Item("hide_ins_balances_in_history_headers")) = "Y" Then
                    cbHideInsuranceBalInHistory.Checked = True
                End If

                If sNullToEmpty(dr.Item("enable_family_booking")) = "Y" Then
                    cbEnableFamilyBooking.Checked = True
                End If

                If sNullToEmpty(dr.Item("room_assign_on_appt")) = "Y" Then
                    cbShowRoomAssignmentsOnAppointment.Checked = True
                End If

                ' An empty value counts the same as "Default". "Current" and "Prior" select their
                ' own buttons, and any other text selects none of the three.
                If sNullToEmpty(dr.Item("patient_payment_post_order")) = "Default" Or sNullToEmpty(dr.Item("patient_payment_post_order")) = "" Then
                    rbPatPayDefault.Checked = True
                ElseIf sNullToEmpty(dr.Item("patient_payment_post_order")) = "Current" Then
                    rbPatPayCurrent.Checked = True
                ElseIf sNullToEmpty(dr.Item("patient_payment_post_order")) = "Prior" Then
                    rbPatPayPrior.Checked = True
                End If

                If sNullToEmpty(dr.Item("use_payment_dt_insur_payments")) = "Y" Then
                    cbUsePaymentDtInsurancePayments.Checked = True
                End If
                If sNullToEmpty(dr.Item("auto_select_case_provider")) = "Y" Then
                    cbAutoSelectCaseProvider.Checked = True
                End If
                If sNullToEmpty(dr.Item("show_pat_bal_in_history_headers")) = "Y" Then
                    cbShowPatBalInHeaders.Checked = True
                End If
                If sNullToEmpty(dr.Item("merge_charges_from_notes")) = "Y" Then
                    cbMergeChargesFromNotes.Checked = True
                End If
                If sNullToEmpty(dr.Item("auto_update_appts_payment_id")) = "Y" Then
                    cbAutoLinkPayments.Checked = True
                End If
                If sNullToEmpty(dr.Item("memberships_active_when_not_paid")) = "Y" Then
                    cbMembershipsActiveWhenNotPaid.Checked = True
                End If
                If sNullToEmpty(dr.Item("do_not_warn_duplicate_trans")) = "Y" Then
                    cbDoNotWarnDupTrans.Checked = True
                End If
                ' Print height is shown as integer text with no lower bound, unlike the refresh
                ' timer.
                txtSchedulerPrintHeight.Text = CStr(intNullToEmpty(dr.Item("scheduler_print_height")))
                If sNullToEmpty(dr.Item("enable_cpt_col_search")) = "Y" Then
                    cbEnableSearchOnPaymentScreen.Checked = True
                End If
                If sNullToEmpty(dr.Item("use_post_msg_open_pat_cw")) = "Y" Then
                    cbUsePostMsgOpenPatCW.Checked = True
                End If
                If sNullToEmpty(dr.Item("history_ins_detail_payment_dt")) = "Y" Then
                    cbHistoryInsDetailPaymentDt.Checked = True
                End If
                If sNullToEmpty(dr.Item("enable_appt_search")) = "Y" Then
                    cbEnableApptSearch.Checked = True
                End If
                If sNullToEmpty(dr.Item("dont_default_copay")) = "Y" Then
                    cbDontDefaultCopay.Checked = True
                End If
                If sNullToEmpty(dr.Item("do_not_verify_charges_on_copy")) = "Y" Then
                    cbDoNotVerifyChargesOnCopy.Checked = True
                End If
                If sNullToEmpty(dr.Item("do_not_multi_day_selection")) = "Y" Then
                    cbDontAllowMultiDaySelection.Checked = True
                End If
                If sNullToEmpty(dr.Item("dont_drag_drop")) = "Y" Then
                    cbDontAllowDragDrop.Checked = True
                End If
                If sNullToEmpty(dr.Item("open_office_alerts")) = "Y" Then
                    cbOpenOfficeAlerts.Checked = True
                End If
                ' A positive amount is shown, and zero or a negative amount leaves the box blank,
                ' so "0" is never displayed. CDbl is used only for the comparison; the displayed
                ' text comes from the decimal value itself.
                If CDbl(decNullToZero(dr.Item("prior_auth_alert_amt"))) > 0 Then
                    txtPriorAuthAlertAmt.Text = CStr(decNullToZero(dr.Item("prior_auth_alert_amt")))
                Else
                    txtPriorAuthAlertAmt.Text = ""
                End If
                If sNullToEmpty(dr.Item("default_task_list_to_pending")) = "Y" Then
                    cbDefaultTasListToPending.Checked = True
                End If
                If sNullToEmpty(dr.Item("alt_msg_panel_view")) = "Y" Then
                    cbAltMsgPanelView.Checked = True
                End If
                If sNullToEmpty(dr.Item("include_today_future_appts")) = "Y" Then
                    cbIncludeTodayFurtureAppts.Checked = True
                End If
                If sNullToEmpty(dr.Item("enable_patient_care_time")) = "Y" Then
                    cbEnablePatientCareTime.Checked = True
                End If
                If sNullToEmpty(dr.Item("enable_txt_confirmations")) = "Y" Then
                    cbEnableTextConfirmations.Checked = True
                End If
                ' The birthday subject, message and send day are copied as text.
                txtBirthdaySubject.Text = sNullToEmpty(dr.Item("birthday_subject"))
                txtBirthdayMessage.Text = sNullToEmpty(dr.Item("birthday_msg"))
                cmbSendBdayTextOn.Text = sNullToEmpty(dr.Item("send_bday_text_on"))
                If sNullToEmpty(dr.Item("zero_allowed_patient_resp")) = "Y" Then
                    cbZeroAllowedPatientResp.Checked = True
                End If
            Loop
            ' The first reader is closed before the next query opens another reader on the same
            ' connection. A SqlConnection allows only one open reader at a time unless multiple
            ' active result sets are enabled.
            dr.Close()

            'Populate the misc patient
            strSQL = "select patient_id, last_name+', '+first_name patient_name from patient a, scheduler_settings b where b.misc_patient_id=a.patient_id "
            ' Uses the same office filter as the settings query. It is appended with "and" because
            ' this statement already has a WHERE clause joining patient to scheduler_settings
            ' through misc_patient_id.
            If gEnableMultiOffice Then
                If gSystemOfficeId > 0 Then
                    strSQL += " and b.office_id = " & gSystemOfficeId.ToString & " "
                End If
            End If
            ' Reuses dr, so the Finally block closes whichever reader is still open.
            dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, strSQL)
            ' If no settings row names a patient, MiscPatientId and the name box keep their
            ' previous values, and with several rows the last one wins. The name is built in SQL
            ' as "last, first". In SQL Server, + on strings yields NULL when either part is NULL
            ' under the default setting.
            Do While dr.Read
                MiscPatientId = intNullToEmpty(dr.Item("patient_id"))
                txtMiscPatientName.Text = sNullToEmpty(dr.Item("patient_name"))
            Loop
            dr.Close()
        Catch ex As Exception
            ' A failure partway through leaves the controls partly filled. The user sees a general
            ' message and then the full exception text, and the method still returns normally.
            MessageBox.Show("Failed to initialize scheduler settings.")
            MessageBox.Show(ex.ToString)
        Finally
            ' Closes a reader left open when an exception interrupted reading. After a normal run
            ' both readers are already closed, so this does nothing.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then
                dr.Close()
            End If
        End Try

    End Sub

#End Region
End Class
