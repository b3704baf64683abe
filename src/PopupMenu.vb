' Builds and handles the right-click menu for a scheduler appointment or an empty slot. The
' constructor turns the appointment's busy-status text and Tag details into flags. Opening then
' queries the appointments row for provider, case, visit type, payment and care start time, and
' enables items from those values. ItemClicked sends the chosen item to forms, tab pages or the
' status, copy/paste and confirm helpers, which write directly to the database. The copy buffer is
' the shared gAppointmentId_copy, and every click ends by reloading the selected date range so the
' grid shows the new state.
Imports melralin.solutions
Imports melralin.solutions.globals
Imports SchedulerGlobals
Imports C1.C1Schedule

Public Class PopupMenu

#Region "Local Variables"
    Private _scheduler As C1.Win.C1Schedule.C1Schedule
    Private _appt As Appointment
    ''' <summary>
    ''' Each status flag is set only when the busy-status text matches exactly, so at most one of
    ''' arrived, completed, cancelled and rescheduled is true. bIsConfirmed comes separately from
    ''' the Tag and can be true alongside any of them.
    ''' </summary>
    Private bIsArrived As Boolean
    Private bIsCompleted As Boolean
    Private bIsCancelled As Boolean
    Private bIsConfirmed As Boolean
    Private bIsRescheduled As Boolean
    Private appointmentStatus As String
    Private _patientId As Integer
    Private _patientName As String
    ''' <summary>
    ''' Provider, case and visit type are filled only when the menu opens, so the item handlers rely
    ''' on Opening having run on this instance first.
    ''' </summary>
    Private _providerId As Integer
    Private _caseId As Integer
    Private _visitTypeId As Integer
    ''' <summary>
    ''' Filled only when View Patient Payment is clicked, from the Tag rather than from the payment
    ''' id Opening queries.
    ''' </summary>
    Private _paymentId As Integer
    ''' <summary>
    ''' Set from Key(0) in the constructor and used for care-time updates and the fee slip's
    ''' appointment list.
    ''' </summary>
    Private _apptId As Integer
    ''' <summary>
    ''' Stays 0 unless the Tag holds a positive OfficeId. It is passed to the fee slip report.
    ''' </summary>
    Private _officeId As Integer
    ''' <summary>
    ''' Opening only ever sets this to True, and only when care_start_time is not null. Start
    ''' Patient Care then shows as checked and ignores clicks.
    ''' </summary>
    Private bIsCareTimeSet As Boolean
#End Region

    ''' <summary>
    ''' Copies the arguments. Only when the scheduler has a selected appointment and appt is not
    ''' Nothing does it derive the flags, office and key; otherwise every flag stays False and the
    ''' ids stay 0.
    ''' </summary>
    Public Sub New(ByVal appt As Appointment, ByVal scheduler As C1.Win.C1Schedule.C1Schedule, ByVal patientId As Integer, ByVal patientName As String)

        InitializeComponent()
        _scheduler = scheduler
        _appt = appt
        _patientId = patientId
        _patientName = patientName

        Dim apptDetails As New SchedulerGlobals.globals.StructAppointmentDetails
        Dim apptProps As New SchedulerGlobals.globals.StructAppointmentDetails

        If _scheduler.SelectedAppointments.Count > 0 Then
            If Not _appt Is Nothing Then
                If Not _appt.BusyStatus.Text Is "" Then
                    If _appt.BusyStatus.Text = "Arrived" Then bIsArrived = True
                    If _appt.BusyStatus.Text = "Completed" Then bIsCompleted = True
                    If _appt.BusyStatus.Text = "Cancelled" Then bIsCancelled = True
                    If _appt.BusyStatus.Text = "Rescheduled" Then bIsRescheduled = True
                End If

                ' The Tag must hold a StructAppointmentDetails or the cast fails. Confirmation is
                ' stored as the single letter "c", the same value MarkedAsConfirmed writes.
                apptDetails = CType(_appt.Tag, SchedulerGlobals.globals.StructAppointmentDetails)
                If apptDetails.ConfirmedStatus = "c" Then bIsConfirmed = True

                apptProps = CType(_appt.Tag, SchedulerGlobals.globals.StructAppointmentDetails)
                If apptProps.OfficeId > 0 Then
                    _officeId = CType(_appt.Tag, SchedulerGlobals.globals.StructAppointmentDetails).OfficeId
                End If

                ' The first key element is the appointment id used in every SQL statement and form
                ' in this class.
                _apptId = _appt.Key(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs at every opening. It first resets the separator, the modify item, the payment caption
    ''' and the care item, then lets the status rules below enable or disable the rest. Other items
    ''' keep whatever state they already have.
    ''' </summary>
    Private Sub cmPopupMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmPopupMenu.Opening
        Dim paymentId As Integer = 0

        ToolStripSeparator3.Visible = False
        miModifyAppointment.Visible = False
        miViewPatientPayment.Text = "View Patient Payment"

        miStartPatientCare.Visible = False
        miStartPatientCare.Enabled = False
        ' The care item becomes visible when the feature is on, but it stays disabled unless the
        ' arrived-not-completed branch enables it.
        If SchedulerGlobals.globals.gEnablePatientCareTime Then
            miStartPatientCare.Visible = True
        End If

        If _scheduler.SelectedAppointments.Count > 0 Then
            Try
                Dim sqlSelect As String
                sqlSelect = "select provider_id, visit_type_id, case_id, payment_id, care_start_time "
                ' Looks up the row by the appointment's key. When no row exists, the ids keep
                ' their previous values (0 at the first opening) and paymentId stays 0.
                sqlSelect = sqlSelect & " from appointments where appointment_id=" & _appt.Key(0).ToString
                Dim rdr As SqlClient.SqlDataReader = swdbhelper.dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sqlSelect)
                While rdr.Read()
                    _providerId = swglobals.intNullToEmpty(rdr.Item("provider_id"))
                    _caseId = swglobals.intNullToEmpty(rdr.Item("case_id"))
                    _visitTypeId = swglobals.intNullToEmpty(rdr.Item("visit_type_id"))
                    paymentId = swglobals.intNullToEmpty(rdr.Item("payment_id"))
                    ' Ordinal 4 is care_start_time, the fifth column selected. Any non-null value
                    ' counts as care already started.
                    If Not rdr.IsDBNull(4) Then
                        bIsCareTimeSet = True
                    End If
                End While
                rdr.Close()

            Catch ex As Exception
                MessageBox.Show("Failed to retrieve appointment data")
                MessageBox.Show(ex.ToString)
            End Try

            miOpen.Text = "Edit Appointment"
            miRemove.Enabled = True
            miCopy.Enabled = True
            miPrintFeeSlip.Enabled = True

            ' The status branches run in this order and later ones override earlier ones. For
            ' example, a cancelled appointment first gets Arrived enabled here, and the cancelled
            ' branch then disables it.
            If Not bIsArrived Then
                miArrived.Enabled = True
                miCancel.Enabled = True
                miRemove.Enabled = True
                miAssignRoom.Enabled = False
                ' The caption is what ItemClicked tests to choose between rescheduling and undoing
                ' it, so both places must use the same text.
                If bIsRescheduled Then
                    miReschedule.Text = "Undo Reschedule"
                End If
                miReschedule.Enabled = True
                miConfirmed.Enabled = True
            End If

            ' Because a completed appointment never has bIsArrived set, this branch covers arrived
            ' appointments only. It is the only state that enables Completed, Undo Arrived, room
            ' assignment and starting patient care.
            If bIsArrived And Not bIsCompleted Then
                miOpen.Text = "View Appointment"
                miCompleted.Enabled = True
                miUndoArrived.Enabled = True
                miCancel.Enabled = False
                miRemove.Enabled = False
                miAssignRoom.Enabled = True
                miReschedule.Enabled = False
                miStartPatientCare.Enabled = True

                ' The check mark shows that care has already started. A click then does nothing,
                ' because the handler tests the same flag.
                If bIsCareTimeSet Then miStartPatientCare.Checked = True
            End If

            If bIsCancelled Then
                miOpen.Text = "View Appointment"
                miUndoCancel.Enabled = True
                miArrived.Enabled = False
                miCancel.Enabled = False
                miRemove.Enabled = False
                miAssignRoom.Enabled = False
                miConfirmed.Enabled = True
                miReschedule.Enabled = False
            End If

            If bIsRescheduled Then
                miOpen.Text = "View Appointment"
                miUndoCancel.Enabled = False
                miArrived.Enabled = False
                miCancel.Enabled = False
                miRemove.Enabled = False
                miAssignRoom.Enabled = False
                miConfirmed.Enabled = False
                miReschedule.Enabled = True
            End If

            ' Completed appointments lock most actions. Only users with admin security get the
            ' Modify Appointment item and its separator.
            If bIsCompleted Then
                miOpen.Text = "View Appointment"
                miUndoCancel.Enabled = False
                miRemove.Enabled = False
                miCancel.Enabled = False
                miAssignRoom.Enabled = False
                miConfirmed.Enabled = False
                miReschedule.Enabled = False

                If gSecurityAllowAdmin Then
                    ToolStripSeparator3.Visible = True
                    miModifyAppointment.Visible = True
                End If
                ' With a recorded payment, Arrived is disabled. Without one, the payment item is
                ' captioned Make Payment, but it still takes the same View Patient Payment path,
                ' which then opens with editing off.
                If paymentId > 0 Then
                    miArrived.Enabled = False
                Else
                    miViewPatientPayment.Text = "Make Payment"
                End If
            End If
            ' Confirm is enabled whenever an appointment is selected, whatever the rescheduled and
            ' completed branches set. Its caption offers Undo Confirm when the constructor found
            ' the confirmed flag.
            miConfirmed.Enabled = True
            If Me.bIsConfirmed Then miConfirmed.Text = "Undo Confirm"
            If gInsuranceBillingEnabled Then miCopayPayment.Visible = True
            ' Enabled only when the handle is neither 0 nor 1, the same test the click handler
            ' repeats before messaging it.
            If gChirowriteHandle <> 0 And gChirowriteHandle <> 1 Then
                miOpenPatientInChirowrite.Enabled = True
            End If
        End If


        ' Paste is enabled only if the copied appointment id still has a row. Query errors are
        ' ignored and leave Paste as it was.
        If gAppointmentId_copy <> Nothing And gAppointmentId_copy > 0 Then
            Try
                Dim sqlSelect As String
                sqlSelect = "select appointment_id from appointments where appointment_id=" & gAppointmentId_copy.ToString
                Dim rdr As SqlClient.SqlDataReader = swdbhelper.dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sqlSelect)
                While rdr.Read()
                    miPaste.Enabled = True
                End While
                rdr.Close()

            Catch ex As Exception
            End Try
        End If

        ' With no patient, every patient-based item is disabled. Otherwise, opening the patient
        ' file also needs edit-patient permission.
        If _patientId = 0 Then
            miViewPatientFile.Enabled = False
            miViewAppointmentHistory.Enabled = False
            miViewPatientFeeHistory.Enabled = False
            miViewPatientFile.Enabled = False
            miViewPatientPayment.Enabled = False
            miSendMessage.Enabled = False
        Else
            If Not gSecurityAllowEditPatient Then
                miViewPatientFile.Enabled = False
            End If
        End If


    End Sub


    ''' <summary>
    ''' Closes the menu, then acts on the clicked item. With no appointment selected, only Open
    ''' (which creates a new appointment) and Paste do anything; every other item needs a selection.
    ''' The handlers use the ids and flags collected by the constructor and Opening.
    ''' </summary>
    Private Sub cmPopupMenu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmPopupMenu.ItemClicked
        Dim menuItemClicked As System.Windows.Forms.ToolStripItem = e.ClickedItem
        cmPopupMenu.Close()

        If miOpen Is menuItemClicked And _scheduler.SelectedAppointments.Count = 0 Then
            _scheduler.CreateAppointment()

        ElseIf _scheduler.SelectedAppointments.Count > 0 Then
            If miOpen Is menuItemClicked Then
                ' Opening sets this caption to View Appointment for arrived, cancelled,
                ' rescheduled and completed appointments. Those open a separate Appointments form
                ' by key, and all others use the scheduler's own editor.
                If miOpen.Text = "View Appointment" Then
                    Dim popup As New SchedulerShared.Appointments(_appt.Key(0))
                    popup.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                    popup.Show()
                Else
                    _scheduler.EditAppointment(_scheduler.SelectedAppointments(0))
                End If

            ElseIf miRemove Is menuItemClicked Then
                _scheduler.RemoveAppointment(_scheduler.SelectedAppointments(0))

            ElseIf miArrived Is menuItemClicked Then
                ' The expiration form is modal but does not stop the check-in that follows.
                If SchedulerGlobals.globals.IsInsuranceBenefitsExpired(_caseId, _scheduler.SelectedDates(0)) Then
                    Dim expireForm As New SchedulerShared.InsuranceExpiration(_patientId, _caseId)
                    expireForm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                    expireForm.TopMost = True
                    expireForm.ShowDialog()
                End If

                'Check for prior auth amount allowed
                If gPriorAuthAlertAmt > 0.0 Then
                    ' Prior authorization is checked only when a positive alert amount is
                    ' configured.
                    Dim calculatedAmt As New Decimal
                    Dim bIncludeVoided As Boolean = False
                    Dim priorAuthStartDt As String = ""
                    Dim priorAuthEndDt As String = ""
                    Dim priorAuthAmtAllowed As New Decimal
                    priorAuthAmtAllowed = -1

                    ' The "u" format cut to 10 characters gives the yyyy-MM-dd date part, which
                    ' the helper parses with CDate. The amount starts at -1, so when no
                    ' authorization is in effect the check below is skipped.
                    GetEffectivePriorAuth(_appt.Start.ToString("u").Substring(0, 10), priorAuthStartDt, priorAuthEndDt, priorAuthAmtAllowed)
                    If priorAuthAmtAllowed > 0.0 Then
                        swglobals.CalculatePatientCharges(_patientId, calculatedAmt, _caseId, priorAuthStartDt, priorAuthEndDt, bIncludeVoided)
                        ' Example: allowed 1000 and charges 900 leave 100. With a threshold of
                        ' 150, 100 <= 150 shows the alert. Charges above the allowed amount give a
                        ' negative remainder, which also alerts.
                        If (priorAuthAmtAllowed - calculatedAmt) <= gPriorAuthAlertAmt Then
                            Dim txt As String = "Patient has reached the allowed prior authorization limit."
                            txt = txt & vbCrLf & vbCrLf
                            txt = txt & "Amount Allowed:   " & priorAuthAmtAllowed.ToString("c")
                            txt = txt & vbCrLf
                            txt = txt & "Calculated Use:    " & calculatedAmt.ToString("c")
                            txt = txt & vbCrLf + vbCrLf + vbCrLf
                            txt = txt & "Prior Auth Threshold: " & gPriorAuthAlertAmt.ToString("c")

                            ' The alert is modal, and check-in proceeds after it closes regardless
                            ' of the answer.
                            Dim msg As New SchedulerShared.AppointmentComments(_patientId, txt, 2, 0, True)
                            msg.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                            msg.TopMost = True
                            msg.ShowDialog()
                        End If
                    End If
                End If

                ' Status 1 records the arrival. The patient's scheduler alerts of kind 1 are then
                ' shown modally.
                UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 1)

                Dim alert As String = SchedulerGlobals.globals.GetPatientSchedulerAlerts(_patientId, 1)
                If alert <> "" Then
                    Dim printComments As New SchedulerShared.AppointmentComments(_patientId, alert, 2, 1, False)
                    printComments.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                    printComments.TopMost = True
                    printComments.ShowDialog()
                End If

                'ShowCommentsOnArrived
                If gShowAppointmentCommentsOnArrived Then
                    'Toggle setting to control whether this pops up
                    If Not _appt.Body = "" Then
                        ' Appointment comments open non-modally with Show, so they stay up while
                        ' the reload below runs.
                        Dim comments As New SchedulerShared.AppointmentComments(_patientId, _appt.Body, 1, 0, False)
                        comments.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                        comments.TopMost = True
                        comments.Show()
                    End If
                End If

            ElseIf miUndoArrived Is menuItemClicked Then
                UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 2)
                ' Undoing arrival also resets the care time, so Start Patient Care can be used
                ' again after the next arrival.
                SchedulerGlobals.globals.SetPatientCareTime(_apptId, "Reset", Now)

            ElseIf miCompleted Is menuItemClicked Then
                UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 3)

                Dim alert As String = SchedulerGlobals.globals.GetPatientSchedulerAlerts(_patientId, 2)
                If alert <> "" Then
                    Dim completeComments As New SchedulerShared.AppointmentComments(_patientId, alert, 2, 2, False)
                    completeComments.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                    completeComments.TopMost = True
                    completeComments.ShowDialog()
                End If

                'Launch make payment option
                If gShowPatientPaymentOnComplete Then
                    ' The global flag is set to True before the payment tab is created, and
                    ' nothing in this class resets it.
                    gLaunchFromAppointmentComplete = True
                    Dim pay As New melralin.solutions.chirowrite.patient.PatientPayment(_patientId, _caseId, 1, 0, _appt.Key(0), False, False)
                    SchedulerGlobals.globals.AddNewTabPage(pay, Me._patientName, _patientId, False)
                End If

                ' Disables Arrived on this menu instance after completion.
                miArrived.Enabled = False

            ElseIf miCancel Is menuItemClicked Then
                UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 4)

            ElseIf miUndoCancel Is menuItemClicked Then
                UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 5)

            ElseIf miConfirmed Is menuItemClicked Then
                MarkedAsConfirmed(_scheduler.SelectedAppointments(0))

            ElseIf miViewPatientFile Is menuItemClicked Then
                Dim patientProfile As New melralin.solutions.chirowrite.patient.PatientEdit(_patientId, _patientName)
                SchedulerGlobals.globals.AddNewTabPage(patientProfile, Me._patientName, _patientId, False)

            ElseIf miViewPatientPayment Is menuItemClicked Then
                Dim paymentProfileId As Integer
                Dim editTrans As Boolean = swglobals.gSecurityAllowEditTransactionsFromAppointment
                Dim sqlSelect As String = ""

                ' The payment id comes from the Tag, which may differ from the value Opening read
                ' from the database.
                _paymentId = CType(_appt.Tag, SchedulerGlobals.globals.StructAppointmentDetails).PaymentId
                If _paymentId > 0 Then
                    sqlSelect = "select fee_profile_id, claim_generated from patient_payment where payment_id = " & _paymentId.ToString
                    Dim rdr As SqlClient.SqlDataReader = swdbhelper.dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sqlSelect)
                    While rdr.Read()
                        paymentProfileId = intNullToEmpty(rdr.Item("fee_profile_id"))
                        ' A generated claim turns editing off whatever the security setting. With
                        ' no payment, editing is off too, and the profile id stays 0.
                        If sNullToEmpty(rdr.Item("claim_generated")) = "Y" Then editTrans = False
                    End While
                    rdr.Close()
                Else
                    editTrans = False
                End If
                Dim viewpatpayment As New melralin.solutions.chirowrite.patient.PatientPayment(_patientId, _caseId, paymentProfileId, _paymentId, _appt.Key(0), editTrans, False)
                SchedulerGlobals.globals.AddNewTabPage(viewpatpayment, Me._patientName, _patientId, False)

            ElseIf miViewPatientFeeHistory Is menuItemClicked Then
                Dim feeHist As New melralin.solutions.chirowrite.patient.PatientFeeHistory(_patientId, _caseId)
                SchedulerGlobals.globals.AddNewTabPage(feeHist, Me._patientName, _patientId, False)

            ElseIf miViewAppointmentHistory Is menuItemClicked Then
                Dim apptHist As New melralin.solutions.chirowrite.patient.ViewAppointments(_patientId)
                SchedulerGlobals.globals.AddNewTabPage(apptHist, Me._patientName, _patientId, False)

            ElseIf miCopy Is menuItemClicked Then
                CopyAppointment()

            ElseIf miAssignRoom Is menuItemClicked Then
                Dim checkIn As New SchedulerShared.CheckInAssign(_appt.Key(0))
                checkIn.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                checkIn.Show()

            ElseIf miSendMessage Is menuItemClicked Then
                Dim messageForm As New SchedulerShared.Messenger(_patientId)
                ' The tab is added only when the messenger's own check returns true.
                Dim permission As Object = messageForm.IsOkToShowForm()
                If permission Then SchedulerGlobals.globals.AddNewTabPage(messageForm, Me._patientName, _patientId, False)

            ElseIf miModifyAppointment Is menuItemClicked Then
                Dim appt As New SchedulerShared.Appointments(2, _scheduler, _appt, True)
                appt.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                appt.ShowDialog()

                ' After the modify dialog closes, the linked payment's date is moved to the
                ' appointment's end date. The Tag is read late-bound here.
                If _appt.Tag.PaymentId > 0 Then
                    UpdatePaymentDateToAppointmentDate(_appt.Tag.PaymentId)
                End If

            ElseIf miCopayPayment Is menuItemClicked Then
                Dim pay As New melralin.solutions.chirowrite.patient.PatientPayment(_patientId, _caseId, 0, 0, _appt.Key(0), False, True)
                SchedulerGlobals.globals.AddNewTabPage(pay, Me._patientName, _patientId, False)

            ElseIf miViewPatientSummary Is menuItemClicked Then
                ' The summary uses the global current patient and name, not this menu's
                ' _patientId.
                Dim patientId As Integer = melralin.solutions.globals.swglobals.gnCurrentPatientId
                Dim patientName As String = melralin.solutions.globals.swglobals.gnCurrentPatientName

                Dim summary As New SchedulerShared.PatientQuickSummary(patientId)
                If Not gSecurityAllowEditPatient Then summary = Nothing
                SchedulerGlobals.globals.AddNewTabPage(summary, patientName, patientId, False)

            ElseIf miOpenPatientInChirowrite Is menuItemClicked Then
                If gRunStandAlone = False Then
                    If gChirowriteHandle <> 0 And gChirowriteHandle <> 1 Then
                        If gUsePostMsgOpenPatCW Then
                            ' PostMessage returns without waiting, while SendMessage blocks until
                            ' the target window handles the message. Both pass the current patient
                            ' and case ids.
                            swglobals.PostMessage(gChirowriteHandle, 123123, melralin.solutions.globals.swglobals.gnCurrentPatientId, melralin.solutions.globals.swglobals.gnCurrentCaseId)
                        Else
                            swglobals.SendMessage(gChirowriteHandle, 123123, melralin.solutions.globals.swglobals.gnCurrentPatientId, melralin.solutions.globals.swglobals.gnCurrentCaseId)
                        End If
                    End If
                End If

            ElseIf miReschedule Is menuItemClicked Then
                ' Undo Reschedule clears the copy buffer and clears the status. Reschedule puts
                ' this appointment into the copy buffer so it can be pasted into a new slot, then
                ' marks it rescheduled.
                If miReschedule.Text = "Undo Reschedule" Then
                    UndoCopyAppointment()
                    UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 7) 'Undo status
                Else
                    CopyAppointment()
                    UpdateCheckInStatus(_scheduler.SelectedAppointments(0), 6) 'Reschedule status
                End If

            ElseIf miPrintFeeSlip Is menuItemClicked Then
                ' The fee slip report takes a list of appointment ids; only this appointment is
                ' added.
                Dim al As New ArrayList
                al.Add(_apptId)

                Dim rptViewer As New SchedulerShared.ReportViewer(SchedulerShared.ReportViewer.ReportType.FeeSlip, _patientId, Nothing, _officeId, "", "", _caseId, Nothing, Nothing, 0, 0, 0, 0, 0, 0, al, "")
                SchedulerGlobals.globals.AddNewTabPage(rptViewer, _patientName, _patientId, False)

            ElseIf miTasks Is menuItemClicked Then
                Dim tasksForm As New SchedulerShared.OfficeTasks(4, _patientId, _patientName)
                SchedulerGlobals.globals.AddNewTabPage(tasksForm, _patientName, _patientId, False)

            ElseIf miStartPatientCare Is menuItemClicked Then

                ' The care start is written once. Later clicks do nothing while bIsCareTimeSet is
                ' true.
                If Not bIsCareTimeSet Then
                    SchedulerGlobals.globals.SetPatientCareTime(_apptId, "In", Now())
                End If
            End If

        ElseIf miPaste Is menuItemClicked Then
            ' Reached only when no appointment is selected, because any selection is caught by the
            ' branch above.
            PasteAppointment()
        End If

        ' Reloads from the first selected date to the day after the last one. For example,
        ' selecting Monday to Wednesday loads Monday through Thursday. This runs after every
        ' click, even when a paste was abandoned.
        SchedulerGlobals.globals.gSchedulerForm.LoadAppointments(_scheduler.SelectedDates(0).ToString, _scheduler.SelectedDates(_scheduler.SelectedDates.Length - 1).AddDays(1).ToString, 1)
    End Sub

    ''' <summary>
    ''' Maps the menu status code to a status_id and writes it with the update time and employee,
    ''' then mirrors it in BusyStatus: 1 arrived to 1, 2 undo arrived to null, 3 completed to 2, 4
    ''' cancelled to 3, 5 undo cancel to null, 6 rescheduled to 4, 7 undo reschedule to null. Errors
    ''' are shown and swallowed.
    ''' </summary>
    Private Sub UpdateCheckInStatus(ByVal appt As Appointment, ByVal status As Integer)
        Try
            Dim sqlUpdate As String = String.Empty

            Dim cmd As New SqlClient.SqlCommand
            Dim checkinTime As Date = Nothing

            ' An appointment without CustomData gets a new GUID string before any status change.
            If appt.CustomData = Nothing Then
                Dim newGuid As Guid = Guid.NewGuid
                appt.CustomData = newGuid.ToString
            End If

            If status = 1 Then 'In
                Dim apptDate As String = ""
                ' Any appointment not dated today is checked in at its scheduled start rather than
                ' the server's offset time. The "u" text cut to 19 characters drops the trailing
                ' Z, leaving a yyyy-MM-dd HH:mm:ss literal. That start also goes to the check-in
                ' helper.
                If Not appt.Start.ToShortDateString = Today.ToShortDateString Then
                    'is past appt so force creation of check in time
                    apptDate = "'" & appt.Start.ToString("u").Substring(0, 19) & "'"
                    checkinTime = appt.Start
                Else
                    apptDate = "dbo.offsetdate(" & swglobals.gTimeOffset.ToString & ")"
                End If

                ' Arriving clears any earlier check-out time and stamps the update time and
                ' employee.
                sqlUpdate = "Update appointments set status_id = 1, " & _
                            "check_in_time = " & apptDate & ", " & _
                            "check_out_time=null, " & _
                            "update_dt=dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                            "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                            "where appointment_id=" & appt.Key(0).ToString
                ' The status item chosen from storage uses the same number as the status_id
                ' written.
                appt.BusyStatus = SchedulerGlobals.globals.GetStatusCollectionItem(1, _scheduler.DataStorage.StatusStorage.Statuses)

                'set ChiroWrite Check-In for this visit
                swglobals.CreateChiroWriteCheckin(_patientId, _caseId, _providerId, _visitTypeId, appt.Key(0), 0, "In", checkinTime, Nothing)

            ElseIf status = 2 Then 'Undo Arrived
                'Reset status_id, check_in_time and check_out_time
                sqlUpdate = "Update appointments set status_id = null, " & _
                                                    "check_in_time = null, " & _
                                                    "check_out_time = null, " & _
                                                    "update_dt = dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                                                    "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                                                    "where appointment_id=" & appt.Key(0).ToString
                ' Undo arrival clears the status and both times, clears the in-memory status and
                ' tells the check-in helper to remove the entry.
                appt.BusyStatus = Nothing

                swglobals.CreateChiroWriteCheckin(_patientId, _caseId, _providerId, _visitTypeId, appt.Key(0), 0, "Remove", Nothing, Nothing)

            ElseIf status = 3 Then 'Completed
                Dim outTime As String = ""
                ' A completion not dated today uses the scheduled end as the check-out time.
                ' checkinTime carries that end into the Out call's last argument, and it stays
                ' Nothing for today.
                If Not appt.Start.ToShortDateString = Today.ToShortDateString Then
                    'is past appt so force creation of check out time
                    outTime = "'" & appt.End.ToString("u").Substring(0, 19) & "'"
                    checkinTime = appt.End
                Else
                    outTime = "dbo.offsetdate(" & swglobals.gTimeOffset.ToString & ")"
                End If

                sqlUpdate = "Update appointments set status_id = 2, " & _
                            "check_out_time = " & outTime & ", " & _
                            "update_dt = dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                            "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                            "where appointment_id=" & appt.Key(0).ToString
                appt.BusyStatus = SchedulerGlobals.globals.GetStatusCollectionItem(2, _scheduler.DataStorage.StatusStorage.Statuses)

                outTime = outTime.Replace("'", "")
                swglobals.CreateChiroWriteCheckin(_patientId, _caseId, _providerId, _visitTypeId, appt.Key(0), 0, "Out", Nothing, checkinTime)

            ElseIf status = 4 Then 'Cancelled

                sqlUpdate = "Update appointments set status_id = 3, " & _
                        "update_dt = dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                        "update_employee_id =" & swglobals.gnEmployeeId.ToString & " " & _
                    "where appointment_id=" & appt.Key(0).ToString
                appt.BusyStatus = SchedulerGlobals.globals.GetStatusCollectionItem(3, _scheduler.DataStorage.StatusStorage.Statuses)

                ' The first sync provider whose id matches the appointment's provider decides
                ' whether to sync. A delete is queued only when that provider can sync, and
                ' nothing is queued when no provider matches.
                If swglobals.gEnableGoogleSync Then
                    Dim googleEmail As String = String.Empty
                    Dim bEnableGoogle As Boolean
                    Dim providerId As Integer = _providerId
                    For Each syncProvider As SchedulerGlobals.globals.SyncProvider In SchedulerGlobals.globals.gSyncProviders
                        If syncProvider.ProviderId = providerId Then
                            bEnableGoogle = syncProvider.bCanSync
                            googleEmail = syncProvider.Email
                            Exit For
                        End If
                    Next

                    If bEnableGoogle Then
                        SchedulerGlobals.globals.QueueGoogleSyncDelete(googleEmail, appt.Key(0).ToString, String.Empty)
                    End If
                End If

            ElseIf status = 5 Then 'Undo Cancel
                'Undo Cancelled
                'reset status_id to null
                sqlUpdate = "Update appointments set status_id = null, " & _
                            "update_dt=dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                            "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                            "where appointment_id=" & appt.Key(0).ToString
                appt.BusyStatus = Nothing

            ElseIf status = 6 Then 'Re-Schedule
                sqlUpdate = "Update appointments set status_id = 4, " & _
                            "update_dt = dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                            "update_employee_id =" & swglobals.gnEmployeeId.ToString & " " & _
                            "where appointment_id=" & appt.Key(0).ToString
                appt.BusyStatus = SchedulerGlobals.globals.GetStatusCollectionItem(4, _scheduler.DataStorage.StatusStorage.Statuses)

                If swglobals.gEnableGoogleSync Then
                    Dim googleEmail As String = String.Empty
                    Dim bEnableGoogle As Boolean
                    Dim providerId As Integer = _providerId
                    For Each syncProvider As SchedulerGlobals.globals.SyncProvider In SchedulerGlobals.globals.gSyncProviders
                        If syncProvider.ProviderId = providerId Then
                            bEnableGoogle = syncProvider.bCanSync
                            googleEmail = syncProvider.Email
                            Exit For
                        End If
                    Next

                    If bEnableGoogle Then
                        SchedulerGlobals.globals.QueueGoogleSyncDelete(googleEmail, appt.Key(0).ToString, String.Empty)
                    End If
                End If
            ElseIf status = 7 Then 'UndoReschedule

                sqlUpdate = "Update appointments set status_id = null, " & _
                            "update_dt=dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                            "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                            "where appointment_id=" & appt.Key(0).ToString
                appt.BusyStatus = Nothing

            End If

            ' One command serves every status code. It runs on the shared connection with a
            ' 90-second timeout.
            cmd.CommandTimeout = 90
            cmd.CommandText = sqlUpdate
            cmd.Connection = swglobals.gDBConnection1
            cmd.CommandType = CommandType.Text
            Dim num As Integer
            num = cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()


        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The buffer is cleared first, so when the appointment or its key is missing the buffer stays
    ''' 0 and Paste stays disabled at the next opening.
    ''' </summary>
    Private Sub CopyAppointment()
        UndoCopyAppointment()

        If Not _appt Is Nothing Then
            If Not _appt.Key(0) Is Nothing Then
                gAppointmentId_copy = _appt.Key(0)
            End If
        End If
    End Sub

    Private Sub UndoCopyAppointment()
        gAppointmentId_copy = 0
    End Sub

    ''' <summary>
    ''' Reads the copied appointment, keeps its length and moves it to the selected slot and group,
    ''' then inserts a new row with no status or check-in. After the insert it writes an audit
    ''' entry, queues a sync add and checks the remaining visits. The user can abandon it only at
    ''' the overlap question; errors are reported and swallowed.
    ''' </summary>
    Private Sub PasteAppointment()
        Dim providerId As Integer
        Dim caseId As Integer
        Dim visitTypeId As Integer

        Dim duration As New TimeSpan
        Dim startDt As Date
        Dim endDt As Date

        Dim visitProperties As String = ""
        Dim serviceTypeId As Integer
        Dim patientId As Integer
        Dim visitType As String = ""
        Dim body As String = ""
        Dim reminder As String = ""
        Dim reminderPeriod As String = ""
        Dim reminderPeriodCount As String = ""
        Dim recurringId As Integer
        Dim recurring As String = ""
        Dim subject As String = ""
        Dim location As String = ""


        Try
            ' If several rows are read the last one wins. If none is found, the values keep their
            ' defaults (0, empty text and the minimum date).
            Dim sqlSelect As String = "select patient_id,provider_id, case_id, visit_type_id,visit_type," & _
                                      "properties,service_type_id, body, recurring_id, reminder," & _
                                      "reminder_period_count, reminder_period,recurring_start_dt,recurring_end_dt, recurring, subject, location," & _
                                      "start_dt,end_dt  from appointments where appointment_id = " & gAppointmentId_copy.ToString

            Dim rdr As SqlClient.SqlDataReader = swdbhelper.dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sqlSelect)
            While rdr.Read()
                providerId = swglobals.intNullToEmpty(rdr("provider_id"))
                caseId = swglobals.intNullToEmpty(rdr("case_id"))
                visitTypeId = swglobals.intNullToEmpty(rdr("visit_type_id"))
                visitProperties = swglobals.sNullToEmpty(rdr("properties"))
                serviceTypeId = swglobals.intNullToEmpty(rdr("service_type_id"))
                patientId = swglobals.intNullToEmpty(rdr("patient_id"))
                visitType = swglobals.sNullToEmpty(rdr("visit_type"))
                body = swglobals.sNullToEmpty(rdr("body"))
                recurringId = swglobals.intNullToEmpty(rdr("recurring_id"))
                reminder = swglobals.sNullToEmpty(rdr("reminder"))
                reminderPeriod = swglobals.sNullToEmpty(rdr("reminder_period"))
                reminderPeriodCount = swglobals.intNullToEmpty(rdr("reminder_period_count"))
                recurring = swglobals.sNullToEmpty(rdr("recurring"))
                subject = swglobals.sNullToEmpty(rdr("subject"))
                location = swglobals.sNullToEmpty(rdr("location"))
                startDt = swglobals.dtNullToEmpty(rdr("start_dt"))
                endDt = swglobals.dtNullToEmpty(rdr("end_dt"))
            End While
            rdr.Close()


            'Need to reset check-in'
            If visitProperties <> "" Then
                Dim x As New Xml.XmlDocument
                x.XmlResolver = Nothing
                x.LoadXml(visitProperties)
                Dim attr As Xml.XmlAttribute = x.SelectSingleNode("AppointmentProps/BusyStatus").Attributes("Index")
                attr.Value = -1
                visitProperties = x.OuterXml.ToString
            End If

            'Duration
            duration = endDt - startDt

            'Start Dt
            startDt = _scheduler.SelectedInterval.Start
            ' The source length is kept. A source running 9:00 to 9:45 gives 45 minutes, so
            ' pasting into a slot starting at 14:00 ends at 14:45.
            endDt = startDt + duration

            ' Grouped by contact, the copy takes the selected group's provider. Grouped by
            ' category, it takes that group's service type. Otherwise the source values stay.
            If _scheduler.GroupBy = "Contact" Then
                providerId = _scheduler.SelectedGroupItem.Owner.Key(0)
            ElseIf _scheduler.GroupBy = "Category" Then
                serviceTypeId = _scheduler.SelectedGroupItem.Owner.Key(0)
            End If

            'Check if appointment exists in this time block
            If SchedulerGlobals.globals.HasExistingAppointments(patientId, startDt, endDt) Then
                ' Yes continues. Any other answer ends the paste before anything is written.
                If MessageBox.Show("This patient already has an existing appointment for the selected dates. Would you like to continue?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Else
                    Exit Sub
                End If
            End If

            ' The expiration form is modal but does not stop the paste.
            If SchedulerGlobals.globals.IsInsuranceBenefitsExpired(caseId, startDt) Then
                Dim expireForm As New SchedulerShared.InsuranceExpiration(patientId, caseId)
                expireForm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                expireForm.TopMost = True
                expireForm.ShowDialog()
            End If

            'Copy Appointment Data'
            Dim appointmentid As Integer = swglobals.GetKey("appointments", "appointment_id")
            ' The new key is used both as appointment_id and as recurring_id.
            Dim strAppointmentId As String = appointmentid.ToString
            ' The copy is inserted with an empty body and null status and check-in time, so it
            ' starts as a fresh, unarrived appointment.
            sqlSelect = "insert into appointments " & _
                    "(appointment_id, " & _
                    "patient_id, " & _
                    "body, " & _
                    "start_dt, " & _
                    "end_dt, " & _
                    "visit_type, " & _
                    "subject, " & _
                    "properties, " & _
                    "service_type_id, " & _
                    "provider_id, " & _
                    "create_dt, " & _
                    "case_id, " & _
                    "status_id, " & _
                    "visit_type_id, " & _
                    "check_in_time, " & _
                    "recurring_id, " & _
                    "create_employee_id) " & _
                    "values (" & _
                        strAppointmentId & "," & _
                        patientId.ToString & "," & _
                        "'','" & _
                        startDt.ToString("u").Substring(0, 19) & "','" & _
                        endDt.ToString("u").Substring(0, 19) & "', " & _
                        "'" & swglobals.FixQuotesForSql(visitType) & "', " & _
                        "'" & swglobals.FixQuotesForSql(subject) & "'," & _
                        "'" & swglobals.FixQuotesForSql(visitProperties) & "'," & _
                        serviceTypeId.ToString & "," & _
                        providerId.ToString & ", " & _
                        "dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                        caseId.ToString & ", " & _
                        "null, " & _
                        visitTypeId.ToString & ", " & _
                        "null ," & _
                        strAppointmentId & ", " & _
                        swglobals.gnEmployeeId.ToString & ") "

            swdbhelper.dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sqlSelect)

            ' The audit entry records the copied properties XML on both sides.
            swglobals.AuditInsert(0, patientId, caseId, 0, "Copied - " & visitProperties & " - " & Now.Date.ToString("u").Substring(0, 19), "Paste - " & visitProperties, "appointments", "Created Appointment - Copy/paste", "C")

            'sendToGoogle
            If swglobals.gEnableGoogleSync Then
                Dim googleEmail As String = ""
                For Each syncProvider As SchedulerGlobals.globals.SyncProvider In SchedulerGlobals.globals.gSyncProviders
                    If syncProvider.ProviderId = providerId Then
                        ' The search stops at the first matching provider. The email is taken only
                        ' when that provider can sync.
                        If syncProvider.bCanSync Then googleEmail = syncProvider.Email
                        Exit For
                    End If
                Next

                ' An empty email is replaced with the literal XXX, so an add is still queued when
                ' no provider can sync.
                If googleEmail = "" Then googleEmail = "XXX"
                SchedulerGlobals.globals.QueueGoogleSyncAdd(googleEmail, strAppointmentId, startDt.ToString("yyyy/MM/dd HH:mm:ss tt"), endDt.ToString("yyyy/MM/dd HH:mm:ss tt"))
            End If

            'Check the Visits Left based on "Option - VisitsLeftCountBy" to display notifications
            If Not gVisitsLeftCountBy = "" And gVisitsLeftThreshold > 0 Then
                ' Remaining visits are checked only when a counting method is set and the
                ' threshold is positive.
                SchedulerGlobals.globals.CheckVisitsLeft(providerId, caseId)
            End If

        Catch ex As Exception
            MessageBox.Show("Error. Failed to copy and paste appointment.")
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub MarkedAsConfirmed(ByVal appt As Appointment)
        Dim confirmedStr As String
        ' The stored value toggles: a confirmed appointment is set to null, and any other gets
        ' "c". The decision uses the flag read at construction.
        If bIsConfirmed Then confirmedStr = "null" Else confirmedStr = "'c'"

        Dim sqlUpdate As String

        sqlUpdate = "Update appointments set confirmed =" & confirmedStr & ", " & _
                                "update_dt=dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                                    "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                               "where appointment_id=" & appt.Key(0).ToString

        swdbhelper.dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sqlUpdate)
    End Sub

    Private Sub UpdatePaymentDateToAppointmentDate(ByVal paymentId As Integer)
        ' payment_dt becomes the appointment's end date converted with style 111, which gives
        ' yyyy/mm/dd text with no time part. The subquery reads this menu's appointment, not the
        ' appointment tied to the payment.
        Dim sqlUpdate As String = "Update patient_payment set payment_dt = ( " & _
                                    "select convert(varchar(10), end_dt, 111) " & _
                                    " from appointments where appointment_id=" & _appt.Key(0).ToString & _
                                                               "), update_dt=dbo.offsetdate(" & swglobals.gTimeOffset.ToString & "), " & _
                                                                    "update_employee_id=" & swglobals.gnEmployeeId.ToString & " " & _
                                                               "where payment_id=" & paymentId.ToString
        swdbhelper.dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sqlUpdate)
    End Sub

    ''' <summary>
    ''' Scans every prior authorization for this patient and case. A row is in effect when its start
    ''' is on or before the appointment date and its end is missing, in 1900 or earlier, or on or
    ''' after that date. A start in 1900 or earlier or a null start skips the row. Start, end and
    ''' amount are overwritten together only by rows in effect, so the last such row wins and the
    ''' caller's values, including the -1 amount, stay when none applies.
    ''' </summary>
    Private Sub GetEffectivePriorAuth(ByVal apptStartDt As String, ByRef Startdt As String, ByRef EndDt As String, ByRef PriorAuthAmtAllowed As Decimal)
        Dim bIsEffective As Boolean = False
        Dim rowStartDt As String = ""
        Dim rowEndDt As String = ""
        Dim sqlSelect As String = "select start_dt, end_dt, allowed_amt "
        sqlSelect = sqlSelect & " from patient_prior_auth a "
        sqlSelect = sqlSelect & " where a.patient_id = " & _patientId.ToString
        sqlSelect = sqlSelect & " and a.case_id = " & _caseId.ToString
        Dim rdr As SqlClient.SqlDataReader = swdbhelper.dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sqlSelect)
        While rdr.Read()
            ' Per-row values are reset so a skipped row cannot reuse the dates of the row before
            ' it.
            rowStartDt = ""
            rowEndDt = ""
            bIsEffective = False

            If Not rdr.IsDBNull(0) Then
                If dtNullToEmpty(rdr.Item("start_dt")).Year > 1900 Then
                    If dtNullToEmpty(rdr.Item("start_dt")) <= CDate(apptStartDt) Then
                        rowStartDt = dtNullToEmpty(rdr.Item("start_dt")).ToShortDateString
                        bIsEffective = True

                        ' A null end, or one in 1900 or earlier, leaves the row open-ended with an
                        ' empty end date.
                        If Not rdr.IsDBNull(1) Then
                            If dtNullToEmpty(rdr.Item("end_dt")).Year > 1900 Then
                                If dtNullToEmpty(rdr.Item("end_dt")) >= CDate(apptStartDt) Then
                                    rowEndDt = dtNullToEmpty(rdr.Item("end_dt")).ToShortDateString
                                    bIsEffective = True
                                Else
                                    ' An end before the appointment date rules the row out even
                                    ' though its start qualified.
                                    bIsEffective = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            If bIsEffective Then
                Startdt = rowStartDt
                EndDt = rowEndDt
                ' A null allowed amount becomes 0, and the caller treats that like no
                ' authorization because it checks for a value above 0.
                PriorAuthAmtAllowed = decNullToZero(rdr.Item("allowed_amt"))
            End If
        End While
        rdr.Close()

    End Sub

End Class
