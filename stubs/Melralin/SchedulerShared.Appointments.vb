' Stand-in for the maker's appointment dialog (SchedulerShared.Appointments): books, edits or modifies one appointments row and the calendar appointment it stands for, or shows a saved row.
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.StandIn
Imports Melralin.StandIn.Db
Imports SchedulerGlobals.globals

Namespace Global.SchedulerShared
    Public Class Appointments
        Inherits Form

        ' Mode 1 books the appointment placed in the calendar, 2 edits it (modify: a completed one); 0 only shows a saved row.
        Private ReadOnly _mode As Integer
        Private ReadOnly _scheduler As C1.Win.C1Schedule.C1Schedule
        Private ReadOnly _appt As C1.C1Schedule.Appointment
        Private _apptId As Integer
        Private _patientId As Integer
        Private _row As DataRow

        Friend WithEvents txtPatient As New TextBox With {.Name = "txtPatient", .ReadOnly = True}
        Friend WithEvents btnPatient As New Button With {.Name = "btnPatient", .Text = "Find...", .Width = 80}
        Friend cmbCase As New ComboBox With {.Name = "cmbCase", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend txtSubject As New TextBox With {.Name = "txtSubject"}
        Friend cmbProvider As New ComboBox With {.Name = "cmbProvider", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend cmbVisitType As New ComboBox With {.Name = "cmbVisitType", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend cmbServiceType As New ComboBox With {.Name = "cmbServiceType", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend dtpDate As New DateTimePicker With {.Name = "dtpDate", .Format = DateTimePickerFormat.Short, .Width = 120}
        Friend cmbStart As New ComboBox With {.Name = "cmbStart", .Width = 100}
        Friend nudLength As New NumericUpDown With {.Name = "nudLength", .Minimum = 5, .Maximum = 720, .Increment = 5, .Width = 70}
        Friend txtNotes As New TextBox With {.Name = "txtNotes", .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Height = 90}
        Friend lblStatus As New Label With {.Name = "lblStatus", .AutoSize = True}
        Friend WithEvents btnOk As New Button With {.Name = "btnOk", .Text = "OK", .Width = 90}
        Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Width = 90, .DialogResult = DialogResult.Cancel}

        ''' <summary>Shows the saved appointment, read-only.</summary>
        Public Sub New(ByVal appointmentId As Object)
            _apptId = CInt(appointmentId)
            Build("View Appointment")
        End Sub

        ''' <summary>Books (mode 1) or edits (mode 2) the calendar appointment; modify opens a completed one for change.</summary>
        Public Sub New(ByVal mode As Integer, ByVal scheduler As C1.Win.C1Schedule.C1Schedule, ByVal appt As C1.C1Schedule.Appointment, ByVal modify As Boolean)
            _mode = mode
            _scheduler = scheduler
            _appt = appt
            If appt IsNot Nothing AndAlso TypeOf appt.Key(0) Is Integer Then _apptId = CInt(appt.Key(0))
            Build(If(mode = 1, "New Appointment", If(modify, "Modify Appointment", "Edit Appointment")))
        End Sub

        Private Sub Build(ByVal title As String)
            Name = "Appointments"
            Text = title
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(500, 420)
            txtPatient.Width = 287
            AddRow("Patient", txtPatient, btnPatient)
            AddRow("Case", cmbCase)
            AddRow("Subject", txtSubject)
            AddRow("Provider", cmbProvider)
            AddRow("Visit type", cmbVisitType)
            AddRow("Service type", cmbServiceType)
            AddRow("Date / start", dtpDate, cmbStart, New Label With {.Text = "Minutes", .AutoSize = True, .Width = 60}, nudLength)
            AddRow("Notes", txtNotes)
            AddRow("", lblStatus)
            btnOk.Location = New Point(ClientSize.Width - 196, ClientSize.Height - 40)
            btnCancel.Location = New Point(ClientSize.Width - 102, ClientSize.Height - 40)
            Controls.AddRange({btnOk, btnCancel})
            AcceptButton = btnOk
            CancelButton = btnCancel
            For i As Integer = 0 To 95
                cmbStart.Items.Add(Date.Today.AddMinutes(i * 15).ToString("h:mm tt"))
            Next
        End Sub

        Private _rowTop As Integer = 12
        ' One line of the form: its caption, then the controls side by side (a single one takes the width).
        Private Sub AddRow(ByVal caption As String, ByVal ParamArray ctls() As Control)
            Controls.Add(New Label With {.Text = caption, .Location = New Point(12, _rowTop + 3), .AutoSize = True})
            Dim x As Integer = 110
            For Each c As Control In ctls
                c.Location = New Point(x, _rowTop)
                If ctls.Length = 1 AndAlso Not TypeOf c Is Label Then c.Width = 375
                x += c.Width + 8
                Controls.Add(c)
            Next
            _rowTop += Math.Max(30, ctls(0).Height + 8)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            If _mode > 0 Then gAppointmentFormOpen = True
            If _apptId > 0 Then
                Dim t As DataTable = Table("select a.patient_id, a.case_id, a.provider_id, a.visit_type_id, a.service_type_id, a.start_dt, a.end_dt, a.subject, a.body, a.properties, s.description status, p.last_name + ', ' + p.first_name patient_name " &
                    "from appointments a left join appointment_status s on s.status_id = a.status_id left join patient p on p.patient_id = a.patient_id where a.appointment_id = @id", "@id", _apptId)
                If t.Rows.Count > 0 Then _row = t.Rows(0)
            End If
            If _row Is Nothing AndAlso (_mode = 0 OrElse _appt Is Nothing) Then
                MessageBox.Show("The appointment no longer exists.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
                Return
            End If
            If _row IsNot Nothing Then
                _patientId = intNullToEmpty(_row("patient_id"))
                txtPatient.Text = sNullToEmpty(_row("patient_name"))
                txtSubject.Text = sNullToEmpty(_row("subject"))
                txtNotes.Text = sNullToEmpty(_row("body"))
                lblStatus.Text = If(sNullToEmpty(_row("status")) = "", "", "Status: " & sNullToEmpty(_row("status")))
                ShowTime(dtNullToEmpty(_row("start_dt")), dtNullToEmpty(_row("end_dt")))
                FillLists(intNullToEmpty(_row("provider_id")), intNullToEmpty(_row("visit_type_id")), intNullToEmpty(_row("service_type_id")), intNullToEmpty(_row("case_id")))
            Else
                ShowTime(_appt.Start, _appt.End)
                Dim providerId As Integer = OwnerId(_appt.Links, "Contact"), serviceId As Integer = OwnerId(_appt.Categories, "Category")
                FillLists(providerId, intNullToEmpty(Scalar("select default_visit_type_id from scheduler_settings")), serviceId, -1)
            End If
            If _mode = 0 Then
                For Each c As Control In Controls
                    If Not TypeOf c Is Label AndAlso c IsNot btnCancel Then c.Enabled = False
                Next
                btnOk.Visible = False
                btnCancel.Text = "Close"
            End If
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            If _mode > 0 Then gAppointmentFormOpen = False
            MyBase.OnFormClosed(e)
        End Sub

        ' The id of the appointment's first contact or category, else the one of the schedule column it was placed in.
        Private Function OwnerId(ByVal owners As IEnumerable(Of C1.C1Schedule.BasePersistableObject), ByVal groupBy As String) As Integer
            Dim o As C1.C1Schedule.BasePersistableObject = owners.FirstOrDefault(Function(x) x IsNot Nothing)
            If o Is Nothing AndAlso _scheduler IsNot Nothing AndAlso _scheduler.GroupBy = groupBy AndAlso _scheduler.SelectedGroupItem IsNot Nothing Then o = TryCast(_scheduler.SelectedGroupItem.Owner, C1.C1Schedule.BasePersistableObject)
            If o IsNot Nothing AndAlso TypeOf o.Key(0) Is Integer Then Return CInt(o.Key(0))
            Return 0
        End Function

        Private Sub ShowTime(ByVal startDt As Date, ByVal endDt As Date)
            dtpDate.Value = startDt.Date
            cmbStart.Text = startDt.ToString("h:mm tt")
            nudLength.Value = Math.Max(nudLength.Minimum, Math.Min(nudLength.Maximum, CDec((endDt - startDt).TotalMinutes)))
        End Sub

        Private Sub FillLists(ByVal providerId As Integer, ByVal visitTypeId As Integer, ByVal serviceTypeId As Integer, ByVal caseId As Integer)
            Fill(cmbProvider, "select provider_id, last_name + ', ' + first_name from providers where status = 'Active' or status is null or provider_id = @id order by seq_no", providerId)
            Fill(cmbVisitType, "select visit_type_id, description from visit_type where status = 'Active' or visit_type_id = @id order by seq_no", visitTypeId)
            Fill(cmbServiceType, "select service_type_id, description from service_type where status = 'Active' or status is null or service_type_id = @id order by service_type_id", serviceTypeId)
            FillCases(caseId)
        End Sub

        ' Lists id/text rows and selects the id, else the first.
        Private Sub Fill(ByVal cmb As ComboBox, ByVal sql As String, ByVal id As Integer)
            cmb.Items.Clear()
            For Each r As DataRow In Table(sql, "@id", id, "@p", _patientId).Rows
                cmb.Items.Add(New IdText With {.Id = CInt(r(0)), .Text = sNullToEmpty(r(1))})
            Next
            If cmb Is cmbCase Then cmb.Items.Add(New IdText With {.Id = 0, .Text = "(no case)"})
            cmb.SelectedItem = cmb.Items.Cast(Of IdText).FirstOrDefault(Function(i) i.Id = id)
            If cmb.SelectedIndex < 0 AndAlso cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
        End Sub

        Private Sub FillCases(ByVal caseId As Integer)
            Fill(cmbCase, "select c.case_id, isnull(c.case_description, isnull(ct.description, 'Case ' + convert(varchar(10), c.case_id))) from cases c left join case_type ct on ct.case_type_id = c.case_type_id where c.patient_id = @p order by c.case_id desc", caseId)
        End Sub

        Private Function SelectedId(ByVal cmb As ComboBox) As Integer
            Return If(cmb.SelectedItem Is Nothing, 0, CType(cmb.SelectedItem, IdText).Id)
        End Function

        Private Sub btnPatient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPatient.Click
            Dim search As New Melralin.Solutions.chirowrite.patient.PatientSearch(4)
            search.StartPosition = FormStartPosition.CenterScreen
            AddHandler search.PatientReferral, AddressOf PatientChosen
            search.ShowDialog(Me)
        End Sub

        Private Sub PatientChosen(ByVal patientId As Integer, ByVal patientName As String)
            If txtSubject.Text = "" OrElse txtSubject.Text = txtPatient.Text Then txtSubject.Text = patientName
            _patientId = patientId
            txtPatient.Text = patientName
            FillCases(-1)
        End Sub

        ' Closes a view opened with Show() as well (DialogResult alone closes only a modal one).
        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Close()
        End Sub

        Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
            Dim startTime As Date
            Dim problem As String = ""
            If Not Date.TryParse(cmbStart.Text, startTime) Then problem = "Please enter a valid start time."
            If _patientId = 0 AndAlso txtSubject.Text.Trim = "" Then problem = "Please choose a patient or enter a subject."
            If SelectedId(cmbServiceType) = 0 Then problem = "Please choose a service type."
            If SelectedId(cmbVisitType) = 0 Then problem = "Please choose a visit type."
            If SelectedId(cmbProvider) = 0 Then problem = "Please choose a provider."
            If problem <> "" Then
                MessageBox.Show(problem, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Dim startDt As Date = dtpDate.Value.Date + startTime.TimeOfDay
            Dim endDt As Date = startDt.AddMinutes(nudLength.Value)
            If gWarnOnCalendarHolidayBooking AndAlso gCalendarHolidays.Contains(startDt.Date) AndAlso
                MessageBox.Show(startDt.ToLongDateString & " is a calendar holiday. Would you like to continue?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            If _row Is Nothing AndAlso HasExistingAppointments(_patientId, startDt, endDt) AndAlso
                MessageBox.Show("This patient already has an existing appointment for the selected dates. Would you like to continue?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            If sNullToEmpty(Scalar("select warn_on_double_booking from scheduler_settings")) = "Y" AndAlso
                CInt(Scalar("select count(*) from appointments where provider_id = @p and start_dt < @e and end_dt > @s and appointment_id <> @id and (status_id is null or status_id not in (3, 4))", "@p", SelectedId(cmbProvider), "@s", startDt, "@e", endDt, "@id", _apptId)) > 0 AndAlso
                MessageBox.Show("The provider already has an appointment at this time. Would you like to continue?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            Try
                Save(startDt, endDt)
            Catch ex As Exception
                MessageBox.Show("Error. Failed to save the appointment." & vbCrLf & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            DialogResult = DialogResult.OK
            Close()
        End Sub

        ' Writes the row (a new key when it has none yet), then the calendar appointment, the audit, the Google queue and the visits-left notice.
        Private Sub Save(ByVal startDt As Date, ByVal endDt As Date)
            Dim providerId As Integer = SelectedId(cmbProvider), caseId As Integer = SelectedId(cmbCase)
            Dim visitTypeId As Integer = SelectedId(cmbVisitType), serviceTypeId As Integer = SelectedId(cmbServiceType)
            Dim isNew As Boolean = _row Is Nothing
            If _appt IsNot Nothing Then
                _appt.BeginEdit()
                _appt.Start = startDt
                _appt.End = endDt
                _appt.Subject = txtSubject.Text.Trim
                _appt.Body = txtNotes.Text
                If _scheduler IsNot Nothing Then
                    Dim st As C1.C1Schedule.C1ScheduleStorage = _scheduler.DataStorage
                    _appt.Label = GetLabelCollectionItem(visitTypeId, st.LabelStorage.Labels)
                    _appt.Links.Clear()
                    _appt.Links.Add(GetCollectionItem(providerId, st.ContactStorage.Contacts))
                    _appt.Categories.Clear()
                    _appt.Categories.Add(GetCollectionItem(serviceTypeId, st.CategoryStorage.Categories))
                End If
                Dim details As New StructAppointmentDetails
                If TypeOf _appt.Tag Is StructAppointmentDetails Then details = CType(_appt.Tag, StructAppointmentDetails)
                details.PatientId = _patientId
                details.CaseId = caseId
                details.OfficeId = gSystemOfficeId
                _appt.Tag = details
            End If
            Dim props As String = If(_appt IsNot Nothing, _appt.GetAppointmentProperties(), sNullToEmpty(_row("properties")))
            If isNew Then _apptId = GetKey("appointments", "appointment_id")
            Dim values() As Object = {"@id", _apptId, "@patient", _patientId, "@case", caseId, "@provider", providerId, "@vt", visitTypeId, "@st", serviceTypeId,
                "@start", startDt, "@end", endDt, "@subject", txtSubject.Text.Trim, "@body", txtNotes.Text, "@props", props, "@vtname", cmbVisitType.Text,
                "@office", gSystemOfficeId, "@offset", gTimeOffset, "@emp", gnEmployeeId}
            Dim newValues As String = "Appointment ID: " & _apptId & ", Visit Type: " & cmbVisitType.Text & ", Service Type: " & cmbServiceType.Text & ", Provider: " & cmbProvider.Text &
                ", Start Time: " & startDt.ToString("yyyy-MM-dd HH:mm:ss") & ", End Time: " & endDt.ToString("yyyy-MM-dd HH:mm:ss") & ", Comments: " & txtNotes.Text
            If isNew Then
                Exec("insert into appointments (appointment_id, patient_id, case_id, provider_id, visit_type_id, service_type_id, start_dt, end_dt, subject, body, properties, visit_type, office_id, recurring_id, create_dt, create_employee_id) " &
                     "values (@id, @patient, @case, @provider, @vt, @st, @start, @end, @subject, @body, @props, @vtname, @office, @id, dbo.offsetdate(@offset), @emp)", values)
                AuditInsert(0, _patientId, caseId, 0, "", newValues, "appointments", "Created Appointment", "C")
            Else
                Dim moved As String = If(dtNullToEmpty(_row("start_dt")) <> startDt, ", reminder_sent = null", "")
                Exec("update appointments set patient_id = @patient, case_id = @case, provider_id = @provider, visit_type_id = @vt, service_type_id = @st, start_dt = @start, end_dt = @end, " &
                     "subject = @subject, body = @body, properties = @props, visit_type = @vtname, update_dt = dbo.offsetdate(@offset), update_employee_id = @emp" & moved & " where appointment_id = @id", values)
                Dim oldValues As String = "Appointment ID: " & _apptId & ", Subject: " & sNullToEmpty(_row("subject")) & ", Start Time: " & dtNullToEmpty(_row("start_dt")).ToString("yyyy-MM-dd HH:mm:ss") &
                    ", End Time: " & dtNullToEmpty(_row("end_dt")).ToString("yyyy-MM-dd HH:mm:ss") & ", Comments: " & sNullToEmpty(_row("body"))
                AuditInsert(0, _patientId, caseId, 0, oldValues, newValues, "appointments", "Modified Appointment", "M")
            End If
            If _appt IsNot Nothing Then
                _appt.Key(0) = _apptId
                _appt.EndEdit()
            End If
            If gEnableGoogleSync Then
                Dim email As String = "XXX"
                For Each sp As SyncProvider In gSyncProviders
                    If sp.ProviderId = providerId Then
                        If sp.bCanSync Then email = sp.Email
                        Exit For
                    End If
                Next
                If isNew Then
                    QueueGoogleSyncAdd(email, _apptId.ToString, startDt.ToString("yyyy/MM/dd HH:mm:ss tt"), endDt.ToString("yyyy/MM/dd HH:mm:ss tt"))
                Else
                    QueueGoogleSyncUpdate(email, _apptId.ToString, String.Empty, startDt.ToString("yyyy/MM/dd HH:mm:ss tt"), endDt.ToString("yyyy/MM/dd HH:mm:ss tt"))
                End If
            End If
            If isNew AndAlso gVisitsLeftCountBy <> "" AndAlso gVisitsLeftThreshold > 0 Then CheckVisitsLeft(providerId, caseId)
        End Sub
    End Class
End Namespace
