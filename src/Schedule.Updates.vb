' Saves schedule-form changes to the database and refreshes status items on the form. Updating or
' deleting an appointment reads its key, Tag, first category and first link, runs SQL built mostly
' by string concatenation, clears its confirmation requests, queues Google calendar sync work when
' sync is enabled, and writes an audit record. The other routines refresh the message box text and
' the pending-task menu caption. They also decide when to start a background reminder thread,
' using the shared flag gSendRemindersRunning and the tick count LastTimeRemindersSent.
Imports C1.C1Schedule
Imports C1.Win.C1Input
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Threading
Imports System.Net.Mail


Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports SchedulerGlobals.globals


Partial Public Class Schedule


	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reads the stored row first to capture the old values and provider, then writes the new
	''' values, clears confirmations, queues sync work and audits the old and new text. Any failure
	''' is caught and shown in two message boxes.
	''' </summary>
	Private Sub UpdateSelectedAppointment(ByVal appt As Appointment)
		Dim cmdUpdateApp As SqlClient.SqlCommand
		Dim patientId, caseId, rowsAffected As Integer
		Dim ProviderName, ServiceDesc, VisitDesc, StartDateStr, EndDateStr, PrevComments As String
		Dim sel, apptProperties As String
		Dim dr As SqlClient.SqlDataReader
		Dim comments As String
		Dim origSchedKey As Integer
		Dim provKey1 As Integer


		' An appointment whose first key element is a Guid, or whose Location is "Return", is
		' neither saved nor audited. Or evaluates both sides, so the key cast always runs.
		If TypeOf CType(appt.Key, Object())(0) Is System.Guid Or appt.Location = "Return" Then
			Exit Sub
		End If

		Try
			cmdUpdateApp = New SqlClient.SqlCommand
			Dim sOldEmail As String = String.Empty
			Dim sNewEmail As String = String.Empty

			' Tag must hold a StructAppointmentDetails; a failed cast ends up in the Catch block.
			patientId = CType(appt.Tag, StructAppointmentDetails).PatientId
			caseId = CType(appt.Tag, StructAppointmentDetails).CaseId
			'get prev appointment details
			ProviderName = ""
			VisitDesc = ""
			ServiceDesc = ""
			StartDateStr = ""
			EndDateStr = ""
			PrevComments = ""
			'end get

			If appt.RecurrenceState = RecurrenceStateEnum.NotRecurring Then
				apptProperties = appt.GetAppointmentProperties

			Else
				' A recurring occurrence stores its parent recurrence's properties rather than its
				' own.
				apptProperties = appt.ParentRecurrence.GetAppointmentProperties

			End If

			' The inner joins need matching visit type, provider and service rows. If any is
			' missing, no row comes back, the old-value strings stay empty and origSchedKey stays
			' 0.
			sel = "select a.provider_id, a.start_dt, a.end_dt, a.body, b.description visit_desc, c.last_name + ', ' + c.first_name prov_name, " & _
				"d.description service_desc  from appointments a, visit_type b, providers c, service_type d where a.appointment_id = " & _
				CType(appt.Key, Object())(0).ToString & " and a.visit_type_id = b.visit_type_id and " & _
				"a.provider_id = c.provider_id and a.service_type_id = d.service_type_id "

			dr = dbHelper.ExecuteReader(gDBConnection2, CommandType.Text, sel)

			While dr.Read
				' origSchedKey is the provider stored before this edit, and provKey1 is the
				' provider on the edited appointment. Comparing them later decides between a sync
				' move and a sync update.
				origSchedKey = melralin.solutions.globals.swglobals.intNullToEmpty(dr("provider_id"))
				provKey1 = CInt(CType(CType(appt.Links(0), Contact).Key, Object())(0))

				VisitDesc = sNullToEmpty(dr("visit_desc"))
				ProviderName = sNullToEmpty(dr("prov_name"))
				ServiceDesc = sNullToEmpty(dr("service_desc"))
				' The "u" format gives 20 characters ending in "Z"; Substring(0, 19) keeps the
				' date and time without the Z.
				StartDateStr = dtNullToEmpty(dr("start_dt")).ToString("u").Substring(0, 19)
				EndDateStr = dtNullToEmpty(dr("end_dt")).ToString("u").Substring(0, 19)
				PrevComments = sNullToEmpty(dr("body"))
			End While
			dr.Close()

			sel = ""

			' Only properties is passed as a parameter. Dates, service, provider and employee ids
			' are concatenated in, using the same 19-character "u" form for the dates.
			sel = "Update appointments set start_dt='" & CType(appt.Start, DateTime).ToString("u").Substring(0, 19) & "'," & _
			"end_dt='" & CType(appt.End, DateTime).ToString("u").Substring(0, 19) & "', " & _
			"service_type_id=" & CType(CType(appt.Categories(0), Category).Key, Object())(0).ToString & ",properties=@properties ," & _
			"provider_id=" & CType(CType(appt.Links(0), Contact).Key, Object())(0).ToString & ", " & _
			"update_dt=dbo.offsetdate(" & gTimeOffset.ToString & "), update_employee_id=" & gnEmployeeId.ToString & " "

			' Today.AddDays(1) is midnight at the start of tomorrow. An appointment moved to 09:00
			' tomorrow is after it, so reminder_sent is cleared. One moved to later today keeps
			' its flag.
			If CType(appt.Start, DateTime) > (Today.AddDays(1)) Then
				sel &= ", reminder_sent=null "
			End If

			sel &= " where appointment_id=" & CType(appt.Key, Object())(0).ToString & " "

			cmdUpdateApp.CommandTimeout = 90
			cmdUpdateApp.CommandText = sel
			cmdUpdateApp.Connection = gDBConnection2
			cmdUpdateApp.CommandType = CommandType.Text
			' A Nothing properties string is stored as an empty string.
			cmdUpdateApp.Parameters.AddWithValue("@properties", If(apptProperties, String.Empty))
			rowsAffected = cmdUpdateApp.ExecuteNonQuery()

			cmdUpdateApp.Parameters.Clear()

			' Pending confirmation requests for the appointment are deleted after every update
			' that reaches this point.
			sel = "Delete from confirmation_request where appointment_id = " & CType(appt.Key, Object())(0).ToString
			dbHelper.ExecuteNonQuery(gDBConnection2, CommandType.Text, sel)

			If gEnableGoogleSync = True Then
				'google sync changed
				Dim NewGoogleProviderId As String = String.Empty
				Dim NewSyncProvId As Integer

				NewSyncProvId = CInt(CType(CType(appt.Links(0), Contact).Key, Object())(0))
				' If no old row was read, both keys stay 0 and the change is treated as
				' same-provider.
				If Not origSchedKey = provKey1 Then 'provider changed
					' The old provider's email is used only when that provider has bCanSync set.
					' The search stops at the first matching ProviderId.
					For Each provSync As SyncProvider In gSyncProviders
						If provSync.ProviderId = origSchedKey Then
							If provSync.bCanSync Then
								sOldEmail = provSync.Email
							End If
							Exit For
						End If
					Next

					' An empty email becomes "XXX", so the delete is queued in every case.
					If sOldEmail = "" Then
						sOldEmail = "XXX"
					End If

					QueueGoogleSyncDelete(sOldEmail, CType(appt.Key, Object())(0).ToString, String.Empty)
					NewGoogleProviderId = ""

					'add new appt
					For Each provSync As SyncProvider In gSyncProviders
						If provSync.ProviderId = provKey1 Then
							If provSync.bCanSync Then
								sNewEmail = provSync.Email
							End If
							Exit For
						End If
					Next

					If sNewEmail = "" Then
						sNewEmail = "XXX"
					End If
					' The sync queue gets times as "yyyy/MM/dd HH:mm:ss tt", unlike the "u" form
					' written to the database.
					QueueGoogleSyncAdd(sNewEmail, CType(appt.Key, Object())(0).ToString, CType(appt.Start, DateTime).ToString("yyyy/MM/dd HH:mm:ss tt"), CType(appt.End, DateTime).ToString("yyyy/MM/dd HH:mm:ss tt"))
				Else
					Dim IsProvSyncEnabled As Boolean

					' Here the email is taken whether or not bCanSync is set, unlike in the
					' provider-change branch.
					For Each provSync As SyncProvider In gSyncProviders
						If provSync.ProviderId = NewSyncProvId Then
							IsProvSyncEnabled = provSync.bCanSync
							sNewEmail = provSync.Email
							Exit For
						End If
					Next

					If sNewEmail = "" Then
						sNewEmail = "XXX"
					End If
					QueueGoogleSyncUpdate(sNewEmail, CType(appt.Key, Object())(0).ToString, String.Empty, CType(appt.Start, DateTime).ToString("yyyy/MM/dd HH:mm:ss tt"), CType(appt.End, DateTime).ToString("yyyy/MM/dd HH:mm:ss tt"))
				End If
			End If

			' comments holds the before text built from the database read. sel is then reused for
			' the after text built from the appointment object.
			comments = "Appointment ID: " & CType(appt.Key, Object())(0).ToString & ", "

			comments &= "Visit Type: " & VisitDesc & ", "
			comments &= "Service Type: " & ServiceDesc & ", "
			comments &= "Provider: " & ProviderName & ", "
			comments &= "Start Time: " & StartDateStr & ", "
			comments &= "End Time: " & EndDateStr & ", "
			comments &= "Comments: " & PrevComments

			sel = "Appointment ID: " & CType(appt.Key, Object())(0).ToString & ", "

			sel &= "Visit Type: " & appt.Label.Text & ", "
			sel &= "Service Type: " & CType(appt.Categories(0), Category).ToString & ", "
			sel &= "Provider: " & CType(appt.Links(0), Contact).ToString & ", "
			sel &= "Start Time: " & CType(appt.Start, DateTime).ToString("u").Substring(0, 19) & ", "
			sel &= "End Time: " & CType(appt.End, DateTime).ToString("u").Substring(0, 19) & ", "
			sel &= "Comments: " & appt.Body


			' The audit record gets the old text then the new text, with action "M".
			AuditInsert(0, patientId, caseId, 0, comments, sel, "appointments", "Modified Appointment", "M")
		Catch ex As Exception
			' dr has no initial value, so it is Nothing if the failure came before ExecuteReader.
			If dr IsNot Nothing Then
				If Not dr.IsClosed Then dr.Close()
			End If
			MessageBox.Show("Error. Could not update select appointment.")
			MessageBox.Show(ex.ToString)
		End Try

	End Sub

	''' <summary>
	''' Skips the refresh while the user is typing in the message box or another main tab is
	''' selected. If several settings rows exist, the last one read wins.
	''' </summary>
	Private Sub UpdateSchedulerMessageBox()
		Dim dr As SqlDataReader = Nothing
		Dim sel As String

		If (tbMessageBox.Focused) Or gMdiMainTab.SelectedIndex <> 0 Then Exit Sub

		Try
			sel = "select msg_box from scheduler_settings"
			dr = dbHelper.ExecuteReader(TmpConnection, CommandType.Text, sel)
			While dr.Read
				tbMessageBox.Text = sNullToEmpty(dr(0))
			End While
			dr.Close()
		Catch ex As Exception
			If dr IsNot Nothing Then
				If Not dr.IsClosed Then dr.Close()
			End If
			MessageBox.Show("Error. Failed to update scheduler message notes.")
			MessageBox.Show(ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' Shows the pending task count in yellow and red when above zero, otherwise the plain caption.
	''' Nothing is queried when gENotifyEnabled is off.
	''' </summary>
	Private Sub UpdatePendingTaskMenuItem()
		Dim normalBackColor As Color
		Dim dr As SqlDataReader = Nothing
		Dim sel As String
		Dim caption As String
		Dim nTasksCount As Integer = 0

		caption = "Pending Tasks"

		If gENotifyEnabled Then
			Try
				'count pending tasks
				sel = "Select count(st.status) from scheduler_tasks st where st.status='Pending'"
				dr = dbHelper.ExecuteReader(TmpConnection, CommandType.Text, sel)
				While dr.Read
					nTasksCount = CInt(dr(0))
				End While
				dr.Close()
				If nTasksCount > 0 Then
					mmuPendingTasks.Text = nTasksCount.ToString & " " & caption
					mmuPendingTasks.BackColor = Color.Yellow
					mmuPendingTasks.ForeColor = Color.Red
				Else
					mmuPendingTasks.Text = caption
					mmuPendingTasks.ForeColor = Color.Black
					' normalBackColor is never assigned, so this sets the default Color value,
					' Color.Empty.
					mmuPendingTasks.BackColor = normalBackColor
				End If

			Catch ex As Exception
				If dr IsNot Nothing Then
					If Not dr.IsClosed Then dr.Close()
				End If
				MessageBox.Show("Connection Error. Failed to update pending tasks.")
				MessageBox.Show(ex.ToString)
			End Try
		End If
	End Sub

	''' <summary>
	''' Runs only on the machine flagged to send reminders. It starts CheckForReminders on a new
	''' thread once at least gRemindersTimeBeforeLastSent minutes have passed since
	''' LastTimeRemindersSent.
	''' </summary>
	Private Sub UpdateReminders()
		Dim sLogMsg As String = ""
		Dim tsDateDiff As TimeSpan
		Dim TimeToSendReminders As Date
		Dim thrdCheckForReminders As System.Threading.Thread

		sLogMsg = "TimeStamp:" & Now.ToShortDateString & " " & Now.ToLongTimeString & ", This Machine sends reminders: " & gSchedulerReminderMachine.ToString

		If gSchedulerReminderMachine Then
			' LastTimeRemindersSent is in ticks, so the difference becomes a TimeSpan measured
			' from the last start.
			tsDateDiff = New TimeSpan(Now.Ticks - LastTimeRemindersSent)
			sLogMsg &= ", timeDiff: " & tsDateDiff.TotalMinutes.ToString

			If gSendReminders Then
				If Not gRemindersTimeToSend = "" Then

					' gRemindersTimeToSend is parsed with CDate, and only its time of day is
					' compared later.
					TimeToSendReminders = CDate(gRemindersTimeToSend)

				Else
					TimeToSendReminders = Now()
				End If
				If gLogEmailTextReminders And gSystemDebugLevel _
				 Then
					sLogMsg &= ", SchedulerUsingSetTime: " & gSendRemindersUsingSetTime.ToString
					sLogMsg &= ", gRemindersTimeBeforeLastSent: " & gRemindersTimeBeforeLastSent.ToString
					sLogMsg &= ", LastTimeRemindersSent: " & LastTimeRemindersSent.ToString
					sLogMsg &= ", Now: " & Now.TimeOfDay.ToString
					sLogMsg &= ", timeSet: " & TimeToSendReminders.TimeOfDay.ToString
					sLogMsg &= ", gSendRemindersRunning: " & gSendRemindersRunning.ToString

					LogErrorToFile(sLogMsg)
				End If


				' A stored value of 0 means no run yet, so the first call can start at once. For
				' example, with a 60-minute interval, a run 45 minutes ago blocks a new start, and
				' one 60 minutes ago allows it.
				If tsDateDiff.TotalMinutes >= gRemindersTimeBeforeLastSent Or LastTimeRemindersSent = 0 Then
					' With set-time sending on, a start also waits until the current time of day
					' reaches the configured time. Otherwise the interval alone decides.
					If Not gSendRemindersUsingSetTime Or (gSendRemindersUsingSetTime And TimeToSendReminders.TimeOfDay <= Now.TimeOfDay) Then
						' gSendRemindersRunning prevents a second reminder thread while one is
						' still running. It is set before Start, together with the new timestamp.
						If gSendRemindersRunning Then
							Exit Sub
						End If

						thrdCheckForReminders = New Thread(New ThreadStart(AddressOf CheckForReminders))
						gSendRemindersRunning = True
						LastTimeRemindersSent = Now().Ticks
						If gLogEmailTextReminders And gSystemDebugLevel _
								 Then
							sLogMsg &= ", LastTimeRemindersSent: " & LastTimeRemindersSent.ToString
							sLogMsg &= ", -----START CheckRemingders Thread()---: "
							LogErrorToFile(sLogMsg)
						End If
						thrdCheckForReminders.Start()
					End If
				End If
			Else
				' When sending is off, the timestamp still moves forward once each interval
				' passes.
				If tsDateDiff.TotalMinutes >= gRemindersTimeBeforeLastSent Then
					LastTimeRemindersSent = Now().Ticks
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Each statement runs on its own, so an exception stops the sequence with earlier statements
	''' already applied and shows a message.
	''' </summary>
	Private Sub DeleteAppointment(ByVal appt As Appointment)
		Dim cmdDelete As SqlClient.SqlCommand
		Dim comments, sel As String
		Dim rowsAffected, patientId, caseId As Integer

		Try
			cmdDelete = New SqlClient.SqlCommand
			patientId = CType(appt.Tag, StructAppointmentDetails).PatientId
			caseId = CType(appt.Tag, StructAppointmentDetails).CaseId

			' The archive copy must be inserted before the delete, because it is selected from the
			' appointments row.
			If gENotifyEnabled Then
				'update visitTracking if gEnotifyEnabled
				sel = "insert into appointments_removed (appointment_id, patient_id, case_id, properties, create_dt, update_dt) " & _
				 " select appointment_id, patient_id, case_id, properties, create_dt, dbo.offsetdate(" & gTimeOffset.ToString & ") from appointments where " & _
				 "appointment_id=" & CType(appt.Key, Object())(0).ToString

				dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sel)
			End If

			sel = "Delete from appointments where appointment_id=" & CType(appt.Key, Object())(0).ToString
			cmdDelete.CommandTimeout = 90
			cmdDelete.CommandText = sel
			cmdDelete.Connection = gDBConnection1
			cmdDelete.CommandType = CommandType.Text
			rowsAffected = cmdDelete.ExecuteNonQuery()
			cmdDelete.Parameters.Clear()

			'remove appointment_id links from visits, PatientPayment
			sel = "Update visits set appointment_id =null where appointment_id=" & CType(appt.Key, Object())(0).ToString
			dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sel)

			sel = "Update patient_payment set appointment_id =null where appointment_id=" & CType(appt.Key, Object())(0).ToString
			dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sel)

			sel = "Delete from confirmation_request where appointment_id = " & CType(appt.Key, Object())(0).ToString
			dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sel)

			'Remove google appointment
			If gEnableGoogleSync = True Then
				Dim GoogleProvId As String = String.Empty
				Dim SyncProvId As Integer
				Dim IsProvSyncEnabled As Boolean


				' The sync delete uses the provider currently linked to the appointment. An
				' unmatched provider or an empty email gives "XXX".
				SyncProvId = CInt(CType(CType(appt.Links(0), Contact).Key, Object())(0))

				For Each provSync As SyncProvider In gSyncProviders
					If provSync.ProviderId = SyncProvId Then
						IsProvSyncEnabled = provSync.bCanSync
						GoogleProvId = provSync.Email
						Exit For
					End If
				Next
				If GoogleProvId = "" Then
					GoogleProvId = "XXX"
				End If
				QueueGoogleSyncDelete(GoogleProvId, CType(appt.Key, Object())(0).ToString, String.Empty)
			End If

			' The description comes from the in-memory appointment, because the database row is
			' already gone.
			comments = "Appointment ID: " & CType(appt.Key, Object())(0).ToString & ", "

			comments &= "Visit Type: " & appt.Label.Text & ", "
			comments &= "Service Type: " & CType(appt.Categories(0), Category).ToString & ", "
			comments &= "Provider: " & CType(appt.Links(0), Contact).ToString & ", "
			comments &= "Start Time: " & CType(appt.Start, DateTime).ToString("u").Substring(0, 19) & ", "
			comments &= "End Time: " & CType(appt.End, DateTime).ToString("u").Substring(0, 19) & ", "
			comments &= "Comments: " & appt.Body

			' The delete audit has an empty first text, the description as the second text, and
			' action "D".
			AuditInsert(0, patientId, caseId, 0, "", comments, "appointments", "Deleted Appointment", "D")
		Catch ex As Exception
			MessageBox.Show("Error. Unable to remove appointment")
			MessageBox.Show(ex.ToString)
		End Try
	End Sub


End Class
