' ScheduleSettings' own SaveForm (called by SaveComplete): writes what the form shows back to scheduler_settings.
Imports System.Data.SqlClient
Imports Melralin.Solutions.swdbhelper
Imports Melralin.Solutions.globals.swglobals

Partial Public Class ScheduleSettings

    ''' <summary>
    ''' Writes every setting on the tabs, the panel grid's ticks and the misc patient to the settings
    ''' row Populate read (the office's row when multi-office is on; a missing row is added), then
    ''' has the Schedule read its settings again.
    ''' </summary>
    Private Sub SaveForm()
        ' Keys are scheduler_settings column names and values are what each column is set to; the
        ' ignore-case comparer means a key written twice, even in different case, replaces the
        ' first entry instead of producing the same column twice in the SQL built below.
        Dim s As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        'Scheduler
        s("groupby_size") = NumberOf(cmbGroupSize.Text)
        s("groupby") = cmbGroupBy.Text
        ' NumberOf stores NULL for any text that is not numeric, including an empty combo, instead
        ' of failing the save.
        s("scheduler_time_interval") = NumberOf(cmbScheduleTimeInterval.Text)
        s("appt_time_interval") = NumberOf(cmbAppointmentTimeInterval.Text)
        s("allow_appt_during_break") = yn(cbAllowApptDuringBreak.Checked)
        s("show_work_time") = yn(cbShowWorkTime.Checked)
        ' Only the time of day matters; TimeOf puts it on 1900-01-01, so "02:30 PM" is stored as
        ' 1900-01-01 14:30.
        s("start_time") = TimeOf(cmbStartTime.Text)
        s("end_time") = TimeOf(cmbEndTime.Text)

        'Office hours
        Dim days() As CheckBox = {cbMonday, cbTuesday, cbWednesday, cbThursday, cbFriday, cbSaturday, cbSunday}
        ' Rows follow the order of days (Monday first) and columns follow the order of parts
        ' below, so times(d, p) pairs with days(d) and parts(p).
        Dim times(,) As ComboBox = {{cmbMondayStartTime, cmbMondayEndTime, cmbMondayBreakStartTime, cmbMondayBreakEndTime},
                                    {cmbTuesdayStartTime, cmbTuesdayEndTime, cmbTuesdayBreakStartTime, cmbTuesdayBreakEndTime},
                                    {cmbWednesdayStartTime, cmbWednesdayEndTime, cmbWednesdayBreakStartTime, cmbWednesdayBreakEndTime},
                                    {cmbThursdayStartTime, cmbThursdayEndTime, cmbThursdayBreakStartTime, cmbThursdayBreakEndTime},
                                    {cmbFridayStartTime, cmbFridayEndTime, cmbFridayBreakStartTime, cmbFridayBreakEndTime},
                                    {cmbSaturdayStartTime, cmbSaturdayEndTime, cmbSaturdayBreakStartTime, cmbSaturdayBreakEndTime},
                                    {cmbSundayStartTime, cmbSundayEndTime, cmbSundayBreakStartTime, cmbSundayBreakEndTime}}
        Dim parts() As String = {"_start_time", "_end_time", "_break_start_time", "_break_end_time"}
        For d As Integer = 0 To 6
            ' (d + 1) Mod 7 maps row 0 to DayOfWeek 1 (Monday) and row 6 to 0 (Sunday), giving
            ' keys such as "monday" and "monday_break_end_time".
            Dim day As String = [Enum].GetName(GetType(DayOfWeek), (d + 1) Mod 7).ToLower
            s(day) = yn(days(d).Checked)
            For p As Integer = 0 To 3
                s(day & parts(p)) = TimeOf(times(d, p).Text)
            Next
        Next
        s("nonwork_time_color") = HexOf(cmbNonWorkTimeColor.Color)
        s("nonwork_day_color") = HexOf(cmbNonWorkDayColor.Color)
        s("calendar_holiday_color") = HexOf(cmbCalendarHolidaysColor.Color)

        s("patient_payment_on_complete") = yn(cbShowPatientPayment.Checked)
        ' The combo's index is looked up in the parallel visitTypeList; no selection gives NULL.
        s("walkin_visit_type_id") = ItemOf(visitTypeList, cmbWalkInVisitType.SelectedIndex)
        s("walkin_appointment_variance") = NumberOf(txtWalkinVariance.Text)
        s("default_visit_type_id") = ItemOf(visitTypeList, cmbDefaultVisitType.SelectedIndex)
        s("day_view") = cmbDayView.Text
        s("arrived_appointment_color") = HexOf(cmbArrivedAppointmentColor.Color)
        s("completed_appointment_color") = HexOf(cmbCompletedAppointmentColor.Color)
        s("cancelled_appointment_color") = HexOf(cmbCancelledAppointmentColor.Color)
        s("missed_appointment_color") = HexOf(cmbMissedAppointmentColor.Color)
        s("confirmed_appointment_color") = HexOf(cmbConfirmedAppointmentColor.Color)
        s("reschedule_appointment_color") = HexOf(cmbRescheduleAppointmentColor.Color)
        s("override_appointment_colors") = yn(cbOverrideAppointmentColors.Checked)
        s("auto_missed_appointments") = yn(cbAutoMarkMissedAppointments.Checked)
        s("auto_create_appointments") = yn(cbAutoCreateAppointments.Checked)
        s("xc_enabled") = yn(cbEnableXC.Checked)
        s("xc_enable_sig") = yn(cbXCEnableSig.Checked)
        s("payment_category_id") = ItemOf(CategoryId, cmbCategories.SelectedIndex)
        ' With none of the three buttons checked, an empty string is stored, not NULL.
        s("appointment_tooltip") = If(rbAlways.Checked, "Always", If(rbNoteOnly.Checked, "Only If Notes", If(rbNever.Checked, "Never", "")))
        s("no_warn_missing_notes") = yn(cbNoWarnMissingNotes.Checked)
        s("warn_on_double_booking") = yn(cbWarnWhenDoubleBooking.Checked)
        s("appt_bdays") = yn(cbAppointmentBirthdays.Checked)
        s("appt_bday_type") = cmbAppointmentBirthdayTypes.Text
        ' Any state other than the appointment-date button, including neither being checked, is
        ' stored as "Today".
        s("bday_notify_based_on") = If(rbBdayAppointmentDate.Checked, "ApptDate", "Today")
        s("show_appt_notes_check_in") = yn(cbShowAppointmentCommentsOnCheckIn.Checked)
        s("complete_on_transaction") = yn(cbCompleteOnlyOnTransaction.Checked)
        s("enable_family_booking") = yn(cbEnableFamilyBooking.Checked)
        s("room_assign_on_appt") = yn(cbShowRoomAssignmentsOnAppointment.Checked)
        s("auto_select_case_provider") = yn(cbAutoSelectCaseProvider.Checked)
        s("enable_appt_search") = yn(cbEnableApptSearch.Checked)
        s("do_not_multi_day_selection") = yn(cbDontAllowMultiDaySelection.Checked)
        s("dont_drag_drop") = yn(cbDontAllowDragDrop.Checked)

        'Text/Email reminders
        s("send_reminders") = yn(cbSendScheduleReminders.Checked)
        s("email_reminders_default") = yn(cbDefaultEmailReminders.Checked)
        s("log_reminders") = yn(cbLogSentMessages.Checked)
        s("time_before_reminder") = NumberOf(cmbTimeBeforeReminder.Text)
        s("time_to_send_reminders") = cmbTimeToSendReminders.Text
        ' "Y" means the time-to-send button is chosen; "N" covers every other choice.
        s("reminders_default_time_method") = yn(rbTimeToSendReminder.Checked)
        s("send_monday_reminders_on") = yn(cbSendMondayReminders.Checked)
        s("monday_reminders_weekday") = cmbSendMondayRemindersWeekday.Text
        s("monday_reminders_time") = cmbSendMondayRemindersTime.Text
        s("enable_txt_confirmations") = yn(cbEnableTextConfirmations.Checked)
        s("reminder_subject") = txtReminderSubject.Text
        s("reminder_msg") = txtReminderMessage.Text
        ' The Birthdays sub-tab is there only with Twilio (see New).
        If gTwilioEnabled Then
            ' Outside Twilio these three keys are never added, so the update leaves the stored
            ' values as they are and an insert leaves those columns to the table's defaults.
            s("birthday_subject") = txtBirthdaySubject.Text
            s("birthday_msg") = txtBirthdayMessage.Text
            s("send_bday_text_on") = cmbSendBdayTextOn.Text
        End If

        'Panel display: the hidden boxes first, then the grid's ticks for the columns it lists
        s("address_in_panel") = yn(cbPatientAddress.Checked)
        s("phone_in_panel") = yn(cbPatientPhone.Checked)
        s("last_appointment_in_panel") = yn(cbPatientLastAppt.Checked)
        s("next_appointment_in_panel") = yn(cbPatientNextAppt.Checked)
        s("patient_image_in_panel") = yn(cbPatientPhoto.Checked)
        s("credit_balance_in_panel") = yn(cbPatientBalance.Checked)
        s("renewal_dt_in_panel") = yn(cbPatientRenewalDate.Checked)
        s("copay_in_panel") = yn(cbPatientCopay.Checked)
        s("visits_allowed_in_panel") = yn(cbPatientVisitsAllowed.Checked)
        s("insurance_in_panel") = yn(cbPatientInsurance.Checked)
        s("case_description_panel") = yn(cbCaseDescription.Checked)
        s("insur_dt_in_panel") = yn(cbInsuranceExpiration.Checked)
        s("policy_in_panel") = yn(cbPolicyNumber.Checked)
        ' Coming after the fixed boxes, a mapping key equal (ignoring case) to one of the columns
        ' set above replaces that value, so the grid's tick wins.
        For Each item As KeyValuePair(Of String, Boolean) In aPanelOptionMapping
            s(item.Key) = yn(item.Value)
        Next
        s("alt_msg_panel_view") = yn(cbAltMsgPanelView.Checked)

        'Misc 1
        s("visits_left_by") = If(rbVisits.Checked, "Visits", If(rbAppointments.Checked, "Appointments", ""))
        s("visits_left_threshold") = NumberOf(txtVisitsThreshold.Text)
        s("attachment_subject") = txtAttachment_subject.Text
        s("attachment_msg") = txtAttachment_msg.Text
        s("receipt_subject") = txtReceipt_subject.Text
        s("receipt_msg") = txtReceipt_msg.Text
        s("check_number_capture") = yn(cbCheckNumberCapture.Checked)
        s("scheduler_refresh_timer") = NumberOf(txtSchedulerRefreshTimer.Text)
        ' CObj makes both branches Object; an id of 0 or less means no misc patient and is stored
        ' as NULL.
        s("misc_patient_id") = If(MiscPatientId > 0, CObj(MiscPatientId), DBNull.Value)
        s("insur_verified_apt_color") = HexOf(cpInsuranceVerified.Color)
        s("insur_unverified_apt_color") = HexOf(cpInsuranceUnverified.Color)
        s("use_post_msg_open_pat_cw") = yn(cbUsePostMsgOpenPatCW.Checked)
        s("open_office_alerts") = yn(cbOpenOfficeAlerts.Checked)
        s("default_task_list_to_pending") = yn(cbDefaultTasListToPending.Checked)

        'Misc 2
        s("fee_history_oldest_first") = yn(cbFeeHistoryOldest.Checked)
        s("fee_history_hide_headers") = yn(cbFeeHistoryHideHeaders.Checked)
        s("fee_history_running_bal") = yn(cbFeeHistoryRunBal.Checked)
        s("fee_history_latest_case") = yn(cbFeeHistoryLatestCase.Checked)
        s("case_desc_on_appt_rpt") = yn(cbCaseDescriptionOnAppointmentReport.Checked)
        s("dont_show_next_appt_on_rpt") = yn(cbDontShowNextAppointmentOnAppointmentReport.Checked)
        s("start_patient_with_edit_screen") = yn(cbShowEditScreen.Checked)
        s("dont_prompt_tab_close") = yn(cbDontPromptOnTabClose.Checked)
        s("include_past_due_in_total_due") = yn(cbIncludePastDue.Checked)
        s("hide_balances_in_history_headers") = yn(cbHideHeaderBalances.Checked)
        s("exclude_cancelled_appt_stats") = yn(cbExcludeCancelledAppointments.Checked)
        s("include_ins_check_info_in_history") = yn(cbIncludeInsInfoHistory.Checked)
        s("hide_ins_balances_in_history_headers") = yn(cbHideInsuranceBalInHistory.Checked)
        s("enable_enotify") = yn(cbEnableENotify.Checked)
        s("patient_payment_post_order") = If(rbPatPayCurrent.Checked, "Current", If(rbPatPayPrior.Checked, "Prior", "Default"))
        s("use_payment_dt_insur_payments") = yn(cbUsePaymentDtInsurancePayments.Checked)
        s("show_pat_bal_in_history_headers") = yn(cbShowPatBalInHeaders.Checked)
        s("merge_charges_from_notes") = yn(cbMergeChargesFromNotes.Checked)
        s("auto_update_appts_payment_id") = yn(cbAutoLinkPayments.Checked)
        s("memberships_active_when_not_paid") = yn(cbMembershipsActiveWhenNotPaid.Checked)
        s("do_not_warn_duplicate_trans") = yn(cbDoNotWarnDupTrans.Checked)
        s("scheduler_print_height") = NumberOf(txtSchedulerPrintHeight.Text)
        s("enable_cpt_col_search") = yn(cbEnableSearchOnPaymentScreen.Checked)
        s("history_ins_detail_payment_dt") = yn(cbHistoryInsDetailPaymentDt.Checked)
        s("dont_default_copay") = yn(cbDontDefaultCopay.Checked)
        s("do_not_verify_charges_on_copy") = yn(cbDoNotVerifyChargesOnCopy.Checked)
        ' Unlike NumberOf, non-numeric text stores 0 here, and CDec keeps decimals: "12.50"
        ' becomes 12.5.
        s("prior_auth_alert_amt") = If(IsNumeric(txtPriorAuthAlertAmt.Text), CDec(txtPriorAuthAlertAmt.Text), 0D)
        s("include_today_future_appts") = yn(cbIncludeTodayFurtureAppts.Checked)
        s("enable_patient_care_time") = yn(cbEnablePatientCareTime.Checked)
        s("zero_allowed_patient_resp") = yn(cbZeroAllowedPatientResp.Checked)

        'Google sync
        s("enable_google_sync") = yn(cbEnableGoogleSync.Checked)
        s("access_token_path") = txtAccessTokenPath.Text
        Dim lines() As ComboBox = {cmbSubjectLine1_1, cmbSubjectLine1_2, cmbSubjectLine1_3, cmbSubjectLine2_1, cmbSubjectLine2_2, cmbSubjectLine2_3, cmbSubjectLine3_1, cmbSubjectLine3_2, cmbSubjectLine3_3}
        Dim lineNames() As String = {"line1", "line2", "summary"}
        For i As Integer = 0 To 8
            ' i \ 3 picks the line and i Mod 3 + 1 the variable: i = 4 (cmbSubjectLine2_2) gives
            ' "google_appt_line2_var2", and i = 8 gives "google_appt_summary_var3".
            s("google_appt_" & lineNames(i \ 3) & "_var" & (i Mod 3 + 1).ToString) = lines(i).Text
        Next

        Try
            ' One snapshot of the keys fixes each column's index, so @pN names the same column in
            ' the update and in the insert; column names go into the SQL text as written above,
            ' and only the values are parameters.
            Dim cols As New List(Of String)(s.Keys)
            Dim params As New List(Of SqlParameter)
            Dim strSets As String = ""
            For i As Integer = 0 To cols.Count - 1
                If i > 0 Then strSets &= ", "
                strSets &= cols(i) & " = @p" & i.ToString
                ' A value of Nothing is sent as DBNull, since a parameter whose value is Nothing
                ' counts as not supplied.
                params.Add(New SqlParameter("@p" & i.ToString, If(s(cols(i)), DBNull.Value)))
            Next
            ' Always added, but only the office filter below refers to it.
            params.Add(New SqlParameter("@office_id", gSystemOfficeId))
            ' For instance "update scheduler_settings set groupby_size = @p0, groupby = @p1, ..."
            ' in the order of cols.
            Dim strSQL As String = "update scheduler_settings set " & strSets
            ' The same rows InitScheduleSettings selects: the office's own row, or every row when multi-office is off.
            If gEnableMultiOffice Then strSQL &= " where office_id = @office_id"
            ' The returned count is the number of rows changed; 0 means the office has no row, or,
            ' with multi-office off, the table is empty, and only then is a row inserted.
            If dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, strSQL, params.ToArray) = 0 Then
                ' A parameter belongs to one command only, so the insert gets its own.
                Dim insertParams As New List(Of SqlParameter)
                Dim strCols As String = ""
                Dim strValues As String = ""
                For i As Integer = 0 To cols.Count - 1
                    ' Each column is followed by ", " so office_id can close the list:
                    ' "(groupby_size, groupby, office_id) values (@p0, @p1, @office_id)".
                    strCols &= cols(i) & ", "
                    strValues &= "@p" & i.ToString & ", "
                    insertParams.Add(New SqlParameter("@p" & i.ToString, If(s(cols(i)), DBNull.Value)))
                Next
                insertParams.Add(New SqlParameter("@office_id", gSystemOfficeId))
                ' office_id is filled from gSystemOfficeId even when multi-office is off.
                strSQL = "insert into scheduler_settings (" & strCols & "office_id) values (" & strValues & "@office_id)"
                dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, strSQL, insertParams.ToArray)
            End If
        Catch ex As Exception
            ' On any error the user sees both messages and the method returns before
            ' RefreshSchedule, so the Schedule keeps the settings it had.
            MessageBox.Show("Failed to save scheduler settings.")
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try

        ' Reached only after the update, or the insert, has succeeded.
        RefreshSchedule()
    End Sub

    ''' <summary>The Schedule the scheduler control sits on reads its settings again, as at its start.</summary>
    Private Sub RefreshSchedule()
        ' Nothing happens when there is no scheduler, when it is on no form, or when that form is
        ' not a Schedule.
        Dim frm As Schedule = TryCast(If(_scheduler Is Nothing, Nothing, _scheduler.FindForm), Schedule)
        If frm IsNot Nothing Then frm.InitScheduleSettings()
    End Sub

    Private Shared Function yn(ByVal b As Boolean) As String
        If b Then Return "Y"
        Return "N"
    End Function

    ''' <summary>
    ''' CInt rounds halves to even, so "2.5" is stored as 2 and "3.5" as 4.
    ''' </summary>
    Private Shared Function NumberOf(ByVal text As String) As Object
        If IsNumeric(text) Then Return CInt(text)
        Return DBNull.Value
    End Function

    ''' <summary>A "hh:mm tt" list entry as a time of day on 1900-01-01; blank is NULL.</summary>
    Private Shared Function TimeOf(ByVal text As String) As Object
        Dim t As Date
        ' Date.TryParse reads the text with the current culture, and the parsed date part is
        ' dropped.
        If Date.TryParse(text, t) Then Return New Date(1900, 1, 1).Add(t.TimeOfDay)
        Return DBNull.Value
    End Function

    ''' <summary>Colours are stored as hex without "#", the way Populate reads them back.</summary>
    Private Shared Function HexOf(ByVal c As Color) As Object
        ' Color.Empty is stored as NULL; alpha is dropped, so RGB (255, 10, 200) becomes "FF0AC8".
        If c.IsEmpty Then Return DBNull.Value
        Return c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
    End Function

    ''' <summary>The id at a combo's index in its parallel id list; no selection or the trailing blank is NULL.</summary>
    Private Shared Function ItemOf(ByVal ids As ArrayList, ByVal index As Integer) As Object
        ' For a list of three ids, indexes 0 to 2 return an id, while -1 (nothing selected) or 3
        ' (an entry past the list) return NULL.
        If index >= 0 And index < ids.Count Then Return ids(index)
        Return DBNull.Value
    End Function

End Class
