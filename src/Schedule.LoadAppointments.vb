' Loads appointments from the database into the scheduler's appointment storage, replacing
' everything it held before. One SELECT joins appointments with patient, cases and rooms. It is
' either unbounded or limited to a start-date range with provider or category and office filters,
' and it runs on one of two connections. Each row becomes an Appointment whose Tag holds a
' StructAppointmentDetails, with status, confirmation and insurance colors applied and kiosk
' check-in alert windows possibly shown. Stale alerts are then nulled in the table. All storage
' changes sit between BeginUpdate and EndUpdate, and the previous selection is restored
' afterwards.
Imports System.Runtime.InteropServices

Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms


Imports C1.C1Schedule

Imports SchedulerGlobals.globals
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports SchedulerShared

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Methods"

#Region "LoadAppointments"
    ''' <summary>
    ''' Both dates go through CDate, so each must parse as a date unless both are Nothing, which
    ''' selects the unbounded query. A connection of 1 uses gDBConnection1 and any other value uses
    ''' TmpConnection.
    ''' </summary>
    Sub LoadAppointments(ByVal startDate As String, _
                         ByVal endDate As String, _
                         ByVal connection As Integer)

        Dim oCmd As New SqlCommand
        Dim oDataReader As SqlDataReader = Nothing
        Dim appointment As Appointment
        Dim appointmentComments As AppointmentComments

        Dim results As Object
        Dim appointmentProperty As String = ""
        Dim sCmdText As String
        Dim serverTime As DateTime = Nothing, currentServerTime As DateTime = Nothing, timeDiff As String = ""
        ' These ids are overwritten for every row read, so no value carries over from one
        ' appointment to the next.
        Dim providerId As Integer = 0, serviceTypeId As Integer = 0, statusId As Integer = 0, visitTypeId As Integer = 0

        Dim isConfirmedAppointmentStatus As Boolean, limitAlertToThisTime As Boolean
        Dim apptID As Integer, strApptIDs As String
        Dim StructAppointmentDetails As StructAppointmentDetails
        Dim strKioskCheckinAlert As String
        Try

            'Since we will be loading the time server's Date time we wont stop refreshing the scheduler.
            gRefreshingSchedule = True

            '--- Patient kiosk checkin alerts
            Me.aApptIDsToRemoveAlerts.Clear()

            'Remove the upper limit date in the query.
            If startDate = Nothing And endDate = Nothing Then

                ' The unbounded query filters on nothing but the office. Its cases join also
                ' requires the case to belong to the appointment's patient, which the ranged query
                ' below does not.
                sCmdText = " SELECT a.body, a.end_dt, a.start_dt, a.visit_type_id, a.subject, a.properties, a.appointment_id, a.service_type_id, a.reminder, a.status_id, a.provider_id, a.payment_id, "
                sCmdText += " p.phone_1, a.confirmed, a.ext_event_id, p.general_note, a.reminder_sent, a.office_id, c.ins1_verification_status, c.ins2_verification_status, c.ins3_verification_status, "
                sCmdText += " c.insurance_id, c.insurance_id2, c.insurance_id3, p.patient_id, c.case_id, p.date_of_birth, r.room_code, p.card_on_file, a.sms_status, server_time, kiosk_checkin_alert, "
                ' curr_server_time is computed by dbo.offsetdate from gTimeOffset and is compared
                ' with server_time further down to decide whether a kiosk alert is still fresh.
                sCmdText += " dbo.offsetdate(" & gTimeOffset.ToString & ") curr_server_time, check_in_time, care_start_time, check_out_time "
                sCmdText += " FROM appointments a "
                sCmdText += " LEFT JOIN patient p ON a.patient_id = p.patient_id "
                sCmdText += " LEFT JOIN cases c ON a.case_id = c.case_id AND a.patient_id = c.patient_id "
                sCmdText += " LEFT JOIN rooms r ON a.room_id = r.room_id "
                If gEnableMultiOffice Then
                    sCmdText += " WHERE a.office_id = " & gSystemOfficeId.ToString & " "
                End If
            Else

                sCmdText = "SELECT a.body, a.end_dt, a.start_dt, a.visit_type_id, a.subject, a.properties, a.appointment_id, a.service_type_id, a.reminder, a.status_id, a.provider_id, a.payment_id, "
                sCmdText += " p.phone_1, a.confirmed, a.ext_event_id, p.general_note, a.reminder_sent, a.office_id, c.ins1_verification_status, c.ins2_verification_status, c.ins3_verification_status, "
                sCmdText += " c.insurance_id, c.insurance_id2, c.insurance_id3, p.patient_id, c.case_id, p.date_of_birth, r.room_code, p.card_on_file, a.sms_status, server_time, kiosk_checkin_alert, "
                sCmdText += " dbo.offsetdate(" & gTimeOffset.ToString & ") curr_server_time, check_in_time, care_start_time, check_out_time "
                sCmdText += " FROM  appointments a "
                sCmdText += " LEFT JOIN cases c ON a.case_id = c.case_id "
                sCmdText += " LEFT JOIN patient p ON a.patient_id = p.patient_id "
                sCmdText += " LEFT JOIN rooms r ON a.room_id = r.room_id "
                ' ToString("u") yields "yyyy-MM-dd HH:mm:ssZ" and Substring(0, 10) keeps only
                ' "yyyy-MM-dd". SQL Server reads each bound as midnight of that day, so a start_dt
                ' later in the day of endDate falls outside the range.
                sCmdText = sCmdText & " WHERE  (a.start_dt BETWEEN '" & CDate(startDate).ToString("u").Substring(0, 10) & "' and '" & CDate(endDate).ToString("u").Substring(0, 10) & "') "

                ' The selected combo item's key(0) filters by provider when grouped by Contact and
                ' by service type when grouped by Category. Any other GroupBy adds no filter.
                If tsCmbProviders.Text <> Nothing Then
                    If gScheduler.GroupBy = "Contact" Then
                        sCmdText += " and a.provider_id = " & Me.tsCmbProviders.SelectedItem.key(0).ToString & " "
                    ElseIf gScheduler.GroupBy = "Category" Then
                        sCmdText += " and a.service_type_id = " & Me.tsCmbProviders.SelectedItem.key(0).ToString & " "
                    End If
                End If

                If gEnableMultiOffice Then
                    sCmdText += " and a.office_id = " & gSystemOfficeId.ToString & " "
                End If

            End If

            ' The two branches differ only in the connection. Both allow the query 90 seconds.
            If connection = 1 Then
                oCmd.CommandTimeout = 90
                oCmd.CommandText = sCmdText
                oCmd.Connection = gDBConnection1
                oCmd.CommandType = CommandType.Text
            Else
                oCmd.CommandTimeout = 90
                oCmd.CommandText = sCmdText
                oCmd.Connection = TmpConnection
                oCmd.CommandType = CommandType.Text
            End If
            ' save selected appointments, because this code may end selection
            selectedAppointments.Clear()
            For Each selectedAppt As Appointment In gScheduler.SelectedAppointments
                If Not selectedAppt Is Nothing Then
                    selectedAppointments.Add(DirectCast(selectedAppt.Key, Object())(0))
                End If
            Next

            'gScheduler.UpdateView converted to gScheduler.EndUpdate()
            gScheduler.BeginUpdate()
            ' remove all appointments from Scheduler
            gScheduler.DataStorage.AppointmentStorage.Appointments.Clear()

            oDataReader = oCmd.ExecuteReader()

            'Reading the data
            While oDataReader.Read()
                '07-23-2012 - I need to add these lines because the updated c1schedule have a bug when creating appointments
                '             when using DbNull values for Label and Links.  It works great with a dimmed color but crashes with
                '             DbNull
                visitTypeId = intNullToEmpty(oDataReader.Item("visit_type_id"))
                ' A zero id is replaced by 1 so that the label, contact and category lookups below
                ' receive 1 instead of 0. statusId gets no such default, because 0 there means the
                ' status lookup is skipped.
                If visitTypeId = 0 Then
                    visitTypeId = 1
                End If
                providerId = intNullToEmpty(oDataReader.Item("provider_id"))
                If providerId = 0 Then
                    providerId = 1
                End If
                serviceTypeId = intNullToEmpty(oDataReader.Item("service_type_id"))
                If serviceTypeId = 0 Then
                    serviceTypeId = 1
                End If
                statusId = intNullToEmpty(oDataReader.Item("status_id"))

                isConfirmedAppointmentStatus = False
                ' isConfirmedAppointmentStatus is one of the three conditions for the kiosk alert
                ' below.
                If statusId = 1 Then ' confirm status
                    isConfirmedAppointmentStatus = True
                End If

                ' The appointment_id becomes the key. Later code reads it back as element 0 of the
                ' Key cast to Object().
                appointment = New Appointment(CInt(oDataReader.Item("appointment_id")))
                StructAppointmentDetails = New StructAppointmentDetails

                gScheduler.DataStorage.AppointmentStorage.Appointments.Add(appointment)

                ' Every property is set between BeginEdit and EndEdit, after the appointment is
                ' already in the storage.
                appointment.BeginEdit()

                appointment.Start = dtNullToEmpty(oDataReader.Item("start_dt"))
                appointment.End = dtNullToEmpty(oDataReader.Item("end_dt"))
                ' Ordinal 5 is a.properties in the SELECT list, just as ordinal 11 below is
                ' payment_id, so reordering the columns means updating these numbers. The stored
                ' properties are applied first and the recurrence pattern is cleared afterwards.
                If Not oDataReader.IsDBNull(5) Then
                    appointmentProperty = sNullToEmpty(oDataReader.Item("properties"))
                    appointment.SetAppointmentProperties(appointmentProperty)
                    appointment.ClearRecurrencePattern()
                End If
                appointment.Label = GetLabelCollectionItem(visitTypeId, gScheduler.DataStorage.LabelStorage.Labels)

                appointment.Links.Clear()
                appointment.Links.Add(GetCollectionItem(providerId, gScheduler.DataStorage.ContactStorage.Contacts))

                appointment.Categories.Clear()
                appointment.Categories.Add(GetCollectionItem(serviceTypeId, gScheduler.DataStorage.CategoryStorage.Categories))
                appointment.Subject = sNullToEmpty(oDataReader.Item("subject"))
                If Not appointment.IsRecurring Then
                    appointment.Body = sNullToEmpty(oDataReader.Item("body"))
                End If
                'colors status

                If Not oDataReader.IsDBNull(11) Then StructAppointmentDetails.PaymentId = intNullToEmpty(oDataReader.Item("payment_id"))

                ' PaymentId is set just above only when payment_id is not null, and otherwise
                ' keeps the new structure's default. The Completed color rule reads it.
                StructAppointmentDetails.Phone = sNullToEmpty(oDataReader.Item("phone_1"))
                StructAppointmentDetails.ConfirmedStatus = sNullToEmpty(oDataReader.Item("confirmed"))
                StructAppointmentDetails.ExternalId = sNullToEmpty(oDataReader.Item("ext_event_id"))
                StructAppointmentDetails.PatientGeneralNote = sNullToEmpty(oDataReader.Item("general_note"))
                StructAppointmentDetails.ReminderSent = sNullToEmpty(oDataReader.Item("reminder_sent"))
                StructAppointmentDetails.OfficeId = intNullToEmpty(oDataReader.Item("office_id"))
                StructAppointmentDetails.PatientId = intNullToEmpty(oDataReader.Item("patient_id"))
                StructAppointmentDetails.CaseId = intNullToEmpty(oDataReader.Item("case_id"))
                StructAppointmentDetails.DateOfBirth = dtNullToEmpty(oDataReader.Item("date_of_birth"))
                StructAppointmentDetails.RoomAssignment = sNullToEmpty(oDataReader.Item("room_code"))
                StructAppointmentDetails.CreditCardOnFile = sNullToEmpty(oDataReader.Item("card_on_file"))
                StructAppointmentDetails.SMSStatus = sNullToEmpty(oDataReader.Item("sms_status"))
                StructAppointmentDetails.CheckInTime = dtNullToEmpty(oDataReader.Item("check_in_time"))
                StructAppointmentDetails.CareStartTime = dtNullToEmpty(oDataReader.Item("care_start_time"))
                StructAppointmentDetails.CheckOutTime = dtNullToEmpty(oDataReader.Item("check_out_time"))

                appointment.Tag = StructAppointmentDetails
                ' A fresh Status gives the confirmation and insurance color assignments below an
                ' object to write to when the row has no status. It is replaced by the storage's
                ' status when statusId is above 0.
                appointment.BusyStatus = New Status()

                appointment.EndEdit()

                '--------------------------------------------------------------------------------------------

                If statusId > 0 Then

                    results = Nothing
                    ' The status text, not the id, picks the label color. Any text other than
                    ' these four leaves the label color as the label lookup returned it.
                    results = GetStatusCollectionItem(statusId, gScheduler.DataStorage.StatusStorage.Statuses)
                    appointment.BusyStatus = CType(results, Status)
                    ' change appointment label color and busy status color

                    If gOverrideAppointmentColors Then
                        Select Case CType(results, Status).Text
                            Case "Arrived"
                                ' A configured color whose Name is "ffffffff" leaves the label
                                ' color unchanged. The same check is made for each of the four
                                ' statuses.
                                If gArrivedAppointmentColor.Name = "ffffffff" Then Exit Select
                                appointment.Label.Color = gArrivedAppointmentColor
                            Case "Completed"
                                If gCompletedAppointmentColor.Name = "ffffffff" Then Exit Select
                                ' With gCompleteAppointmentsOnlyOnTransaction set, a Completed
                                ' appointment gets the color only when it has a payment_id above
                                ' 0.
                                If gCompleteAppointmentsOnlyOnTransaction Then
                                    If StructAppointmentDetails.PaymentId > 0 Then
                                        appointment.Label.Color = gCompletedAppointmentColor
                                    End If
                                Else
                                    appointment.Label.Color = gCompletedAppointmentColor
                                End If
                            Case "Cancelled"
                                If gCancelledAppointmentColor.Name = "ffffffff" Then Exit Select
                                appointment.Label.Color = gCancelledAppointmentColor
                            Case "Rescheduled"
                                If gRescheduleAppointmentColor.Name = "ffffffff" Then Exit Select
                                appointment.Label.Color = gRescheduleAppointmentColor
                        End Select
                    End If

                ElseIf gAutoMarkMissedAppointments Then
                    ' Missed marking applies only to rows with no status (statusId 0). It compares
                    ' the end time with the local clock, not the server time.
                    If appointment.End < Now Then
                        appointment.Label.Color = gMissedAppointmentColor
                    End If
                End If


                ' A confirmed value of "c" takes precedence over insurance coloring. Otherwise
                ' only the primary insurance_id and ins1_verification_status are checked, and any
                ' status other than Verified or Unverified leaves the color as it was.
                If StructAppointmentDetails.ConfirmedStatus = "c" Then
                    appointment.BusyStatus.Color = gConfirmedAppointmentColor
                Else
                    If gInsuredAppointmentColor <> Nothing Then
                        If intNullToEmpty(oDataReader.Item("insurance_id")) <> 0 Then
                            If sNullToEmpty(oDataReader.Item("ins1_verification_status")) = "Verified" Then
                                appointment.BusyStatus.Color = ColorTranslator.FromHtml("#" & gInsuredAppointmentColor)
                            ElseIf sNullToEmpty(oDataReader.Item("ins1_verification_status")) = "Unverified" Then
                                appointment.BusyStatus.Color = ColorTranslator.FromHtml("#" & gUninsuredAppointmentColor)
                            End If
                        End If
                    End If
                End If

                'Patient Kiosk Alert
                strKioskCheckinAlert = sNullToEmpty(oDataReader.Item("kiosk_checkin_alert"))

                ' An alert needs the feature enabled, status 1 and a non-empty
                ' kiosk_checkin_alert. Its age is curr_server_time minus server_time, compared
                ' against gSchedulerRefreshTimeInterval seconds. With an interval of 60 and
                ' server_time 45 seconds old, 45 <= 60, so the window is shown. At 90 seconds old
                ' the appointment is queued and its alert is nulled after the loop.
                If gEmployeeKioskCheckInAlertsEnabled And isConfirmedAppointmentStatus And strKioskCheckinAlert <> "" Then

                    serverTime = dtNullToEmpty(oDataReader.Item("server_time"))
                    currentServerTime = dtNullToEmpty(oDataReader.Item("curr_server_time"))
                    limitAlertToThisTime = currentServerTime.Subtract(serverTime) <= TimeSpan.FromSeconds(gSchedulerRefreshTimeInterval)

                    If limitAlertToThisTime Then

                        If strKioskCheckinAlert <> "" Then
                            ' The window is shown modeless and topmost, so reading continues while
                            ' the alert stays on screen.
                            appointmentComments = New AppointmentComments(StructAppointmentDetails.PatientId, strKioskCheckinAlert, 2, SchedulerAlertTypeEnum.KioskScreen, False)
                            appointmentComments.StartPosition = FormStartPosition.CenterScreen
                            appointmentComments.TopMost = True
                            appointmentComments.Show()
                        End If
                    Else
                        ' Only alerts older than the interval are queued. A fresh alert stays in
                        ' the table and is shown again on each later refresh that still falls
                        ' within the interval.
                        aApptIDsToRemoveAlerts.Add(DirectCast(appointment.Key, Object())(0))
                    End If

                End If

            End While

            ' The reader must be closed before the update below because that update reuses
            ' oCmd.Connection. An open SqlDataReader blocks further commands on the same
            ' connection unless multiple active result sets are enabled.
            oDataReader.Close()

            'deleting server time after displaying the alert.
            If Me.aApptIDsToRemoveAlerts.Count > 0 Then

                ' The queued ids are joined with ", ". For example, 12, 40 and 7 give "12, 40, 7"
                ' and the clause IN ( 12, 40, 7 ). The list is never empty here because the count
                ' was checked first.
                strApptIDs = ""
                For Each apptID In Me.aApptIDsToRemoveAlerts
                    If strApptIDs <> "" Then strApptIDs += ", "
                    strApptIDs += apptID.ToString
                Next

                sCmdText = " update appointments set kiosk_checkin_alert = null "
                sCmdText += "  where appointment_id IN ( " & strApptIDs & " )"
                dbHelper.ExecuteNonQuery(oCmd.Connection, CommandType.Text, sCmdText)

            End If

            oCmd.Parameters.Clear()

        Catch ex As Exception

            ' The Finally block closes the reader too. The failure is always shown, since the
            ' storage is already cleared; its details only when gSystemDebugLevel is above 0.
            If (oDataReader Is Nothing) = False Then
                ' The message box is modal, so the reader is closed before it appears rather than
                ' left open until the Finally block.
                If Not oDataReader.IsClosed Then oDataReader.Close()
            End If

            MessageBox.Show("Failed to load appointments into the scheduler.")
            If gSystemDebugLevel > 0 Then
                MessageBox.Show(ex.ToString)
            End If
        Finally
            ' gRefreshingSchedule is reset here so that it returns to False on both success and
            ' failure.
            gRefreshingSchedule = False

            If Not oDataReader Is Nothing Then
                If Not oDataReader.IsClosed Then
                    oDataReader.Close()
                End If
            End If

            ' The first reselection passes False and every later one passes True.
            Dim loadingContactsCollectionAux As Boolean = False

            ' reselect saved appointments selection
            If Not Me.selectedAppointments Is Nothing Then
                For Each obj As Integer In Me.selectedAppointments
                    ' Each saved appointment_id is looked up again in the refilled storage, so
                    ' only appointments that the new query returned can regain their selection.
                    gScheduler.SelectAppointment(GetCollectionItem(obj, gScheduler.DataStorage.AppointmentStorage.Appointments), loadingContactsCollectionAux)
                    loadingContactsCollectionAux = True
                Next
            End If

        End Try

        ' EndUpdate comes after Finally, so the scheduler redraws once with both the reloaded
        ' appointments and the restored selection.
        gScheduler.EndUpdate()


        If tsCmbProviders.Text <> Nothing Then
            ' The combo's selected index is used directly as the schedule group index, so the list
            ' order is assumed to match the scheduler's group order.
            gScheduler.NavigateToScheduleGroup(tsCmbProviders.SelectedIndex)
        End If
        gScheduler.Refresh()
        ' The status bar is refreshed last, after the scheduler has redrawn.
        UpdateStatusBar(Nothing)
    End Sub
#End Region

#End Region

End Class
