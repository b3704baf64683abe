' Stand-in for the maker's scheduler functions that the appointment jobs call (SchedulerGlobals.globals): care time, double booking, visits left, patient alerts, insurance expiry, appointment search, time spans, membership dues and unpaid memberships.
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.StandIn

Namespace Global.SchedulerGlobals
    Partial Public Module globals
        ' Statuses 3 and 4 (Cancelled, Rescheduled) no longer hold their time.
        Private Const LiveStatus As String = "(status_id is null or status_id not in (3, 4))"

        ''' <summary>"In" stamps care_start_time once; "Reset" clears it.</summary>
        Public Sub SetPatientCareTime(ByVal appointmentId As Integer, ByVal action As String, ByVal dt As Date)
            If action = "In" Then
                Db.Exec("update appointments set care_start_time = @dt where appointment_id = @id and care_start_time is null", "@dt", dt, "@id", appointmentId)
            ElseIf action = "Reset" Then
                Db.Exec("update appointments set care_start_time = null where appointment_id = @id", "@id", appointmentId)
            End If
        End Sub

        ''' <summary>Whether the patient already has an appointment, neither cancelled nor rescheduled, that overlaps the time.</summary>
        Public Function HasExistingAppointments(ByVal patientId As Integer, ByVal startDt As Date, ByVal endDt As Date) As Boolean
            If patientId <= 0 Then Return False
            Return CInt(Db.Scalar("select count(*) from appointments where patient_id = @p and start_dt < @e and end_dt > @s and " & LiveStatus, "@p", patientId, "@s", startDt, "@e", endDt)) > 0
        End Function

        ''' <summary>Whether the case's insurance ran out (cases.ins_thru_dt) before the day.</summary>
        Public Function IsInsuranceBenefitsExpired(ByVal caseId As Integer, ByVal dt As Date) As Boolean
            Dim thru As Date = dtNullToEmpty(Db.Scalar("select ins_thru_dt from cases where case_id = @c", "@c", caseId))
            Return thru.Year > 1900 AndAlso thru.Date < dt.Date
        End Function

        ''' <summary>The patient's active alerts of one kind (1 on arrival, 2 on completion), one a line; "" when none.</summary>
        Public Function GetPatientSchedulerAlerts(ByVal patientId As Integer, ByVal alertType As Integer) As String
            Dim lines As New List(Of String)
            For Each r As DataRow In Db.Table("select alert_text from patient_scheduler_alerts where patient_id = @p and alert_type = @t and (status = 'Active' or status is null) order by alert_id", "@p", patientId, "@t", alertType).Rows
                lines.Add(sNullToEmpty(r(0)))
            Next
            Return String.Join(vbCrLf, lines)
        End Function

        ''' <summary>Tells the user when the case is down to the visits-left threshold: visits allowed less the visits
        ''' made, or less the appointments booked, as gVisitsLeftCountBy says.</summary>
        Public Sub CheckVisitsLeft(ByVal providerId As Integer, ByVal caseId As Integer)
            Dim allowed As Integer = intNullToEmpty(Db.Scalar("select visits_allowed from cases where case_id = @c", "@c", caseId))
            If allowed <= 0 Then Exit Sub
            Dim sql As String = "select count(*) from visits where case_id = @c"
            If gVisitsLeftCountBy = "Appointments" Then sql = "select count(*) from appointments where case_id = @c and " & LiveStatus
            Dim left As Integer = allowed - CInt(Db.Scalar(sql, "@c", caseId))
            If left <= gVisitsLeftThreshold Then
                MessageBox.Show("This case has " & left & " of " & allowed & " visits left.", "Visits Left", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

        ''' <summary>Selects, in the schedule, the next appointment of the dates searched whose patient has the last
        ''' name, first name (both as beginnings) or id: the first after the selected appointment, else the first.</summary>
        Public Sub SearchAppointment(ByVal lastName As String, ByVal firstName As String, ByVal patientId As String, ByVal startDate As String, ByVal endDate As String)
            Dim sql As String = "select a.appointment_id, a.start_dt from appointments a join patient p on p.patient_id = a.patient_id where a.start_dt >= @s and a.start_dt < @e"
            If lastName <> "" Then sql &= " and p.last_name like @last"
            If firstName <> "" Then sql &= " and p.first_name like @first"
            If Val(patientId) > 0 Then sql &= " and a.patient_id = @id"
            If gEnableMultiOffice Then sql &= " and a.office_id = @office"
            Dim found As DataTable = Db.Table(sql & " order by a.start_dt, a.appointment_id", "@s", CDate(startDate), "@e", CDate(endDate), "@last", lastName & "%", "@first", firstName & "%", "@id", CInt(Val(patientId)), "@office", gSystemOfficeId)
            If found.Rows.Count = 0 Then
                MessageBox.Show("No appointment was found.", "Find Appointment", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim pick As DataRow = found.Rows(0)
            If gScheduler.SelectedAppointments.Count > 0 Then
                Dim sel As C1.C1Schedule.Appointment = gScheduler.SelectedAppointments(0)
                Dim selId As Integer = If(TypeOf sel.Key(0) Is Integer, CInt(sel.Key(0)), 0)
                For Each r As DataRow In found.Rows
                    If CDate(r(1)) > sel.Start OrElse (CDate(r(1)) = sel.Start AndAlso CInt(r(0)) > selId) Then pick = r : Exit For
                Next
            End If
            Dim appt As C1.C1Schedule.Appointment = GetCollectionItem(CInt(pick(0)), gScheduler.DataStorage.AppointmentStorage.Appointments)
            If appt IsNot Nothing Then gScheduler.SelectAppointment(appt, False)
        End Sub

        ''' <summary>The time between two stamps, e.g. "25 min" or "1 h 05 min".</summary>
        Public Function FormatCalculatedTimeDiff(ByVal fromDt As Date, ByVal toDt As Date) As String
            Dim span As TimeSpan = toDt - fromDt
            If span.TotalMinutes < 0 Then Return "n/a"
            If span.TotalHours < 1 Then Return CInt(Math.Floor(span.TotalMinutes)) & " min"
            Return CInt(Math.Floor(span.TotalHours)) & " h " & span.Minutes.ToString("00") & " min"
        End Function

        ''' <summary>What the patient owes for active memberships whose next payment has come.</summary>
        Public Function GetMembershipBillDue(ByVal patientId As Integer, ByVal x As Integer) As Decimal
            Return decNullToZero(Db.Scalar("select sum(m.amount) from patient_membership pm join membership m on m.membership_id = pm.membership_id where pm.patient_id = @p and pm.status = 'Active' and pm.next_payment_dt <= @today", "@p", patientId, "@today", Today))
        End Function

        ''' <summary>Before the patient's active memberships are read: with memberships_active_when_not_paid on, a
        ''' membership waiting on its payment (Pending) counts as active; with it off, an active one never paid or
        ''' past its next payment date waits as Pending, and becomes active again once paid.</summary>
        Public Sub CheckActiveWhenNotPaidMemberships(ByVal patientId As Integer)
            Dim setting As String = sNullToEmpty(Db.Scalar("select memberships_active_when_not_paid from scheduler_settings where office_id = @o or @multi = 0", "@o", gSystemOfficeId, "@multi", If(gEnableMultiOffice, 1, 0)))
            If setting = "Y" Then
                Db.Exec("update patient_membership set status = 'Active' where patient_id = @p and status = 'Pending'", "@p", patientId)
            Else
                Db.Exec("update patient_membership set status = case when last_payment_dt is null or next_payment_dt < @today then 'Pending' else 'Active' end where patient_id = @p and status in ('Active', 'Pending')", "@p", patientId, "@today", Today)
            End If
        End Sub
    End Module
End Namespace
