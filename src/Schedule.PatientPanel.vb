' When the user selects an appointment, this handler fills the patient side panel: it blanks every
' label, reads the patient, case and insurance row for the first selected appointment, and then
' runs further queries for the treatment plan, prior authorization, visit counts, memberships, and
' the last and next appointments, and finally works out the balance. It stores the patient id,
' name and case id in shared globals that toolbar actions read, and it enables or disables the
' patient menu items based on whether a patient id was found. Every query uses gDBConnection4, and
' each reader is closed before the next query runs on that connection.
Imports System.Data.SqlClient
Imports C1.Win.C1Schedule
Imports SchedulerGlobals
Imports melralin.solutions.globals
Imports melralin.solutions.swdbhelper

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

    ' Designer heights of the next appointment panel and label, taken before the first load.
    Private mnNextApptPanelHeight As Integer = 0
    ''' <summary>
    ''' A value of zero means the heights have not been captured yet. Both are recorded on the first
    ''' selection that reaches the reset step, and they are then reused to shrink the panel back
    ''' after a multi-line next-appointment list.
    ''' </summary>
    Private mnNextApptLabelHeight As Integer = 0

    ''' <summary>
    ''' The handler exits at once during a refresh or while the appointment form is open. On every
    ''' other path it recomputes the panel, and it ends by updating the patient menu items from
    ''' gnCurrentPatientId.
    ''' </summary>
    Private Sub C1Schedule1_SelectedAppointmentsChanged(ByVal sender As Object, ByVal e As C1.Win.C1Schedule.SelectedAppointmentsChangedEventArgs) Handles C1Schedule1.SelectedAppointmentsChanged
        'Used to prevent recursion during data refresh
        If globals.gRefreshingSchedule = True Or globals.gAppointmentFormOpen = True Then Exit Sub

        'Set the current patient Id to 0. This will prevent issues with buttons on the toolbar if a patient is not selected. Was causing exceptions opening from toolbars while a patient was not selected
        melralin.solutions.globals.gnCurrentPatientId = 0
        melralin.solutions.globals.gnCurrentPatientName = ""
        ' Only e.Appointments(0) is read, so when several appointments are selected the panel
        ' shows the first one only.
        If C1Schedule1.SelectedAppointments.Count > 0 Then
            If e.Appointments Is Nothing Then Exit Sub
            Dim sqlCmd As New SqlCommand
            If Not e.Appointments(0) Is Nothing Then
                Dim sSQL As String
                Dim oDR As SqlDataReader

                Try
                    Dim strTmp As String = Nothing
                    Dim dTmp As Decimal = 0.0
                    Dim strImagePath As String = ""

                    'Reset labels so they do not contain previous values
                    lblAddress.Text = ""
                    txtPatientName.Text = ""
                    lblLastAppt.Text = ""
                    ' The designer heights are captured only once. Later selections may have grown
                    ' both controls for extra future appointments, so restoring them from the
                    ' saved values returns the panel to single-line size.
                    If mnNextApptPanelHeight = 0 Then
                        mnNextApptPanelHeight = pnlNextAppt.Height
                        mnNextApptLabelHeight = lblNextAppt.Height
                    End If
                    ' AutoSize is switched off so the restored fixed height takes effect. It is
                    ' switched on again only when a second future appointment is appended below.
                    lblNextAppt.AutoSize = False
                    lblNextAppt.Height = mnNextApptLabelHeight
                    pnlNextAppt.Height = mnNextApptPanelHeight
                    lblNextAppt.Text = ""
                    lblPhone.Text = ""
                    lblCopay.Text = ""
                    lblInsurance.Text = ""
                    lblVisitsAllowed.Text = ""
                    lblRenewalDate.Text = ""
                    lblCasesDescription.Text = ""
                    lblInsuranceDate.Text = ""
                    lblPolicyNumber.Text = ""
                    gnCurrentPatientName = ""
                    lblPatientCashBalance.Text = ""
                    lbVisitsLeft.Text = ""
                    lblPriorAuth.Text = ""
                    lblPatientAge.Text = ""
                    lblPatientId.Text = ""
                    lblEmail.Text = ""
                    lblPlan.Text = ""


                    Dim nCaseId As Integer = 0
                    Dim nVisitsAllowed As Integer = 0
                    Dim nVisitCount As Integer = 0
                    Dim sDeductibleValue As String = ""
                    Dim strPlumSet As String = ""
                    Dim dtVisitDate As Date = Nothing
                    Dim alMemberships As New ArrayList
                    ' This value comes from a shared setting and is forced to at least 1 before it
                    ' is used in the TOP clause of the future-appointment query.
                    Dim nFutureApptsToShow As Integer = gNumberOfFutureAppointmentsToShow
                    Dim sPatientEmail As String = ""
                    Dim strFreqCount As String = ""
                    Dim strAltDescription As String = ""
                    Dim strFreq As String = ""
                    Dim strPlanAggregate As String = ""
                    Dim nCnt As Integer = 0

                    alMemberships.Clear()

                    'Get the patient information for the selected patient
                    sSQL = "SELECT p.address_1, p.city, p.state, p.zip, p.phone_1, p.patient_id, p.first_name, p.last_name, pat_i.image_path, c.insur_copay, c.visits_allowed, i.name insurance_name, "
                    ' The IsDBNull ordinals used below depend on this select-list order: 0 to 3
                    ' are the address parts, 5 is patient_id, 6 and 7 are the names, 8 is
                    ' image_path, 10 is visits_allowed, 14 is ins_thru_dt and 15 is
                    ' insur_policy_no. Adding a column before any of them shifts those checks onto
                    ' the wrong fields.
                    sSQL &= " c.case_description, ct.description, c.ins_thru_dt, c.insur_policy_no, p.phone_2, p.mobile_phone_1, c.case_id, p.general_note, c.coverage_percent, c.deductible, "
                    sSQL &= " c.deductible_start_dt, c.pay_type, a.start_dt, p.date_of_birth, p.email_address "
                    sSQL &= " FROM patient p "
                    sSQL &= " INNER JOIN appointments a ON p.patient_id = a.patient_id "
                    ' The left join keeps patients who have no image flagged as scheduler default;
                    ' image_path is then null and the picture box is cleared later.
                    sSQL &= " LEFT JOIN patient_images pat_i ON p.patient_id = pat_i.patient_id AND pat_i.scheduler_default = 'Y' "
                    ' Because both appointments and cases are inner joins, an appointment with no
                    ' case row for the same patient returns no rows. In that case the labels stay
                    ' blank and gnCurrentPatientId stays 0.
                    sSQL &= " INNER JOIN cases c ON a.case_id = c.case_id AND a.patient_id = c.patient_id "
                    sSQL &= " LEFT JOIN insurance i ON c.insurance_id = i.insurance_id "
                    sSQL &= " LEFT JOIN case_type ct ON c.case_type_id = ct.case_type_id "
                    ' The appointment Key is an object array whose first element is the
                    ' appointment_id, which is inserted directly into the WHERE clause.
                    sSQL &= " WHERE a.appointment_id = " & CType(e.Appointments(0).Key, Object())(0).ToString

                    ' The 90-second timeout stays on sqlCmd, which is reused later for the
                    ' last-visit query.
                    sqlCmd.CommandTimeout = 90

                    sqlCmd.CommandText = sSQL
                    sqlCmd.Connection = gDBConnection4
                    sqlCmd.CommandType = CommandType.Text

                    oDR = sqlCmd.ExecuteReader
                    While oDR.Read
                        ' The displayed name is the appointment Subject, while
                        ' gnCurrentPatientName is built separately from first_name and last_name.
                        txtPatientName.Text = e.Appointments(0).Subject

                        'Build up the address
                        If Not oDR.IsDBNull(0) Then
                            ' Null parts are skipped, but each separator belongs to the part after
                            ' it. For address_1 A, city C, state S and zip Z the result is "A",
                            ' then a new line, then "C, S Z"; with city null it becomes "A, S Z".
                            strTmp &= sNullToEmpty(oDR.Item("address_1"))
                        End If
                        If Not oDR.IsDBNull(1) Then
                            strTmp &= vbCrLf & sNullToEmpty(oDR.Item("city"))
                        End If
                        If Not oDR.IsDBNull(2) Then
                            strTmp &= ", " & sNullToEmpty(oDR.Item("state"))
                        End If
                        If Not oDR.IsDBNull(3) Then
                            strTmp &= " " & sNullToEmpty(oDR.Item("zip"))
                        End If

                        'Build up the phone number
                        If Not sNullToEmpty(oDR.Item("mobile_phone_1")) = "" And Not sNullToEmpty(oDR.Item("mobile_phone_1")) = "(___) ___-____" Then
                            lblPhone.Text = sNullToEmpty(oDR.Item("mobile_phone_1"))
                        Else
                            If Not sNullToEmpty(oDR.Item("phone_1")) = "" And Not sNullToEmpty(oDR.Item("phone_1")) = "(___) ___-____" Then
                                lblPhone.Text = sNullToEmpty(oDR.Item("phone_1"))
                            Else
                                If Not sNullToEmpty(oDR.Item("phone_2")) = "" And Not sNullToEmpty(oDR.Item("phone_2")) = "(___) ___-____" Then
                                    lblPhone.Text = sNullToEmpty(oDR.Item("phone_2"))
                                End If
                            End If
                        End If

                        If Not oDR.IsDBNull(5) Then
                            ' This id drives every later query, the membership and balance calls,
                            ' and the menu enabling at the end.
                            gnCurrentPatientId = intNullToEmpty(oDR.Item("patient_id"))
                        End If

                        If Not oDR.IsDBNull(6) Then
                            gnCurrentPatientName = sNullToEmpty(oDR.Item("first_name"))
                        End If
                        If Not oDR.IsDBNull(7) Then
                            ' If first_name is null, the name is just a space followed by
                            ' last_name.
                            gnCurrentPatientName = gnCurrentPatientName & " " & sNullToEmpty(oDR.Item("last_name"))
                        End If

                        If Not oDR.IsDBNull(8) Then
                            strImagePath = sNullToEmpty(oDR.Item("image_path"))
                        End If

                        If sNullToEmpty(oDR.Item("insurance_name")) <> "" Then
                            lblInsurance.Text = "Insurance: " & sNullToEmpty(oDR.Item("insurance_name"))
                        End If

                        ' pay_type picks the first line of lblCopay. With insur_copay 25 and
                        ' coverage_percent 80: "Copay" gives "Copay: 25" with no dollar sign;
                        ' "Payer %" gives "Ins Perc: 80%", and only when the percent is above
                        ' zero; "Copay + Payer %" gives "Copay/Ins Perc: $25 / 80%"; "Payer Fixed
                        ' Amount" gives "Fixed: $25".
                        If sNullToEmpty(oDR.Item("pay_type")).Trim = "Copay" Then
                            If sNullToEmpty(oDR.Item("insur_copay")) <> "" Then
                                strPlanAggregate = "Copay: " & sNullToEmpty(oDR.Item("insur_copay"))
                            End If
                        Else
                            If sNullToEmpty(oDR.Item("pay_type")).Trim = "Payer %" Then
                                If CType(decNullToZero(oDR.Item("coverage_percent")), Double) > 0.0 Then
                                    strPlanAggregate = "Ins Perc: " & decNullToZero(oDR.Item("coverage_percent")).ToString & "%"
                                End If
                            Else
                                If sNullToEmpty(oDR.Item("pay_type")).Trim = "Copay + Payer %" Then
                                    Dim sPayType As String = ""
                                    Dim sPayValue As String = ""
                                    Dim strCopay As String = ""
                                    Dim strCoveragePercent As String = ""
                                    strCopay = "Copay"
                                    strCoveragePercent = sNullToEmpty(oDR.Item("insur_copay"))
                                    If strCoveragePercent <> "" Then
                                        strCoveragePercent = "$" & strCoveragePercent
                                    End If
                                    sPayValue = "/Ins Perc"
                                    sPayType = " / " & decNullToZero(oDR.Item("coverage_percent")).ToString & "%"
                                    strPlanAggregate = strCopay & sPayValue & ": " & strCoveragePercent & sPayType
                                Else
                                    If sNullToEmpty(oDR.Item("pay_type")).Trim = "Payer Fixed Amount" Then
                                        Dim strInsurCopay As String = ""
                                        strInsurCopay = sNullToEmpty(oDR.Item("insur_copay"))
                                        If strInsurCopay <> "" Then
                                            strInsurCopay = "$" & strInsurCopay
                                        End If
                                        If sNullToEmpty(oDR.Item("insur_copay")) <> "" Then
                                            strPlanAggregate = "Fixed: " & strInsurCopay
                                        End If
                                    Else
                                        ' A "Cash" pay type, or any unmatched one, adds no plan
                                        ' line, so at most a deductible line can appear.
                                        If sNullToEmpty(oDR.Item("pay_type")).Trim = "Cash" Then
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' deductible update
                        If CType(decNullToZero(oDR.Item("deductible")), Double) > 0.0 Then
                            sDeductibleValue = decNullToZero(oDR.Item("deductible")).ToString
                        End If
                        'If a deductible start date is set then show the calculated deductible as well.
                        If dtNullToEmpty(oDR.Item("deductible_start_dt")).Year > 1 Then
                            ' A start date whose year is above 1 excludes Date.MinValue, so only a
                            ' set date triggers CalculateDeductible. With deductible 500 and a
                            ' calculated 320, the line reads "Deductible: $500 / $320".
                            strPlumSet = " / $" & CalculateDeductible(intNullToEmpty(oDR.Item("patient_id")), intNullToEmpty(oDR.Item("case_id")), dtNullToEmpty(oDR.Item("deductible_start_dt")), Date.MinValue, 0).ToString
                        End If

                        ' The deductible goes on its own line after any pay-type line; with
                        ' neither one, lblCopay is set to an empty string.
                        sDeductibleValue = sDeductibleValue & strPlumSet
                        If Not sDeductibleValue = "" Then
                            If Not strPlanAggregate = "" Then
                                strPlanAggregate &= vbCrLf
                            End If

                            strPlanAggregate &= "Deductible: $" & sDeductibleValue
                        End If

                        lblCopay.Text = strPlanAggregate

                        If Not oDR.IsDBNull(10) Then
                            ' A visits_allowed value of zero or null keeps nVisitsAllowed at 0,
                            ' and the visits label later shows "Visits: N/A".
                            nVisitsAllowed = smallintNullToEmpty(oDR.Item("visits_allowed"))
                        End If

                        'Case description
                        If sNullToEmpty(oDR.Item("case_description")) <> "" Then
                            lblCasesDescription.Text = "Case: " & sNullToEmpty(oDR.Item("case_description"))
                        Else
                            ' If the case has no description of its own, the case type description
                            ' is shown instead.
                            If sNullToEmpty(oDR.Item("description")) <> "" Then
                                lblCasesDescription.Text = "Case: " & sNullToEmpty(oDR.Item("description"))
                            End If
                        End If
                        If Not oDR.IsDBNull(14) Then
                            lblInsuranceDate.Text = "Expires: " & dtNullToEmpty(oDR.Item("ins_thru_dt")).ToShortDateString
                        End If
                        If Not oDR.IsDBNull(15) Then
                            lblPolicyNumber.Text = "Policy: " & sNullToEmpty(oDR.Item("insur_policy_no"))
                        End If

                        If sNullToEmpty(oDR.Item("general_note")) <> "" Then
                            txtGeneralNote.Text = sNullToEmpty(oDR.Item("general_note"))
                            ' A note expands the panel to 100 pixels only when it is currently
                            ' shorter than 99, so a taller height is kept. Without a note the
                            ' panel collapses to 23 pixels.
                            If pnlGeneralNote.Size.Height < 99 Then
                                pnlGeneralNote.Size = New System.Drawing.Size(pnlGeneralNote.Size.Width, 100)
                            End If
                        Else
                            txtGeneralNote.Text = ""
                            pnlGeneralNote.Size = New System.Drawing.Size(pnlGeneralNote.Size.Width, 23)
                        End If
                        ' The case id is kept locally for the plan and prior-authorization queries
                        ' and published in gnCurrentCaseId for other code.
                        nCaseId = intNullToEmpty(oDR.Item("case_id"))
                        gnCurrentCaseId = nCaseId
                        ' The appointment start is kept so the calendar can jump to that date at
                        ' the end when the schedule is not in day view.
                        dtVisitDate = dtNullToEmpty(oDR.Item("start_dt"))

                        'Get the patient's age if the birth date is set
                        If dtNullToEmpty(oDR.Item("date_of_birth")).Year > 1700 Then
                            ' Birth dates in year 1700 or earlier are treated as unset and shown
                            ' as N/A.
                            lblPatientAge.Text = "Age: " & swglobals.CalcAge(dtNullToEmpty(oDR.Item("date_of_birth")), Today)
                        Else
                            lblPatientAge.Text = "Age: N/A"
                        End If

                        'Show the patient id if it is set otherwise set patient id is not know
                        If gnCurrentPatientId > 0 Then
                            lblPatientId.Text = "Patient ID: " & intNullToEmpty(oDR.Item("patient_id")).ToString
                        Else
                            lblPatientId.Text = "Patient ID: N/A"
                        End If

                        'Check to see if the patient has an email address
                        sPatientEmail = sNullToEmpty(oDR.Item("email_address"))
                        If sPatientEmail <> "" Then
                            lblEmail.Text = "Email: " & sPatientEmail
                        Else
                            lblEmail.Text = "Email: N/A"
                        End If
                    End While
                    ' The reader must be closed here because the next queries run on the same
                    ' connection.
                    oDR.Close()

                    'Add the plan aggregate to the status panel
                    lblPlan.AutoSize = False
                    ' The plan label is reset to a fixed 10-point size on every selection, because
                    ' a multi-row plan below switches it to an auto-sized 8-point font.
                    lblPlan.Font = New System.Drawing.Font(lblPlan.Font.Name, 10, System.Drawing.FontStyle.Regular)
                    lblPlan.Text = "Plan: N/A"
                    sSQL = " select a.freq_count, a.freq, b.alt_description  "
                    sSQL &= " from phys_exam_treatments a, treatments b "
                    ' The plan comes from the treatments on the patient's latest visit for this
                    ' case. When two visits share the latest visit_date, max(visit_id) picks one,
                    ' so the = comparison always gets at most one visit.
                    sSQL &= " where a.visit_id = (select max(y.visit_id) from visits y where y.patient_id = " & gnCurrentPatientId.ToString
                    sSQL &= " and y.case_id = " & nCaseId.ToString
                    sSQL &= " and y.visit_date = (select max(z.visit_date) from visits z where z.patient_id = y.patient_id and z.case_id = y.case_id) ) "
                    sSQL &= " and a.treatment_id = b.treatment_id "
                    ' strPlanAggregate is reused here: its pay-type text has already been written
                    ' to lblCopay, so overwriting it does not affect that label.
                    oDR = dbHelper.ExecuteReader(gDBConnection4, CommandType.Text, sSQL)
                    While oDR.Read
                        Dim strPlanLine As String = ""
                        strAltDescription = sNullToEmpty(oDR.Item("alt_description"))
                        strFreqCount = sNullToEmpty(oDR.Item("freq_count"))
                        strFreq = sNullToEmpty(oDR.Item("freq"))

                        If strAltDescription <> "" Then
                            strPlanLine &= strAltDescription & " "
                        End If
                        If strFreqCount <> "" Then
                            strPlanLine &= strFreqCount & "x "
                        End If
                        If strFreq <> "" Then
                            strPlanLine &= strFreq
                        End If

                        ' Each treatment row becomes "alt_description freq_count x freq", where
                        ' empty parts are dropped; for example "Adjust", 3 and "week" give "Adjust
                        ' 3x week". Rows after the first go on new lines, indented with ten spaces
                        ' so they line up under the text after "Plan: ".
                        If nCnt = 0 Then
                            strPlanAggregate = strPlanLine
                        Else
                            If nCnt > 0 Then
                                strPlanAggregate &= vbCrLf & "          " & strPlanLine
                            End If
                        End If

                        nCnt += 1
                    End While
                    oDR.Close()

                    ' No rows leave "Plan: N/A" in place, and a single row keeps the fixed
                    ' 10-point label. Two or more rows switch to an auto-sized 8-point font and
                    ' resize pnlPlan to match the taller label.
                    If nCnt = 1 Then
                        lblPlan.Text = "Plan: " & strPlanAggregate
                    Else
                        If nCnt > 1 Then
                            lblPlan.AutoSize = True
                            lblPlan.Font = New System.Drawing.Font(lblPlan.Font.Name, 8, System.Drawing.FontStyle.Regular)

                            lblPlan.Text = "Plan: " & strPlanAggregate
                            pnlPlan.Height = lblPlan.Height
                        End If
                    End If

                    sSQL = " select a.auth_no from patient_prior_auth a "
                    ' For each authorization only the row with its latest start_dt is kept. Each
                    ' non-empty auth_no overwrites the label, so the last one the reader returns
                    ' is shown.
                    sSQL &= " where a.start_dt = (select max(b.start_dt) from patient_prior_auth b where b.prior_auth_id = a.prior_auth_id) "
                    sSQL &= " and a.patient_id = " & gnCurrentPatientId.ToString
                    sSQL &= " and a.case_id = " & nCaseId.ToString & " "
                    oDR = dbHelper.ExecuteReader(gDBConnection4, CommandType.Text, sSQL)
                    While oDR.Read
                        If sNullToEmpty(oDR.Item("auth_no")) <> "" Then
                            lblPriorAuth.Text = "Prior Auth: " & sNullToEmpty(oDR.Item("auth_no"))
                        End If
                    End While
                    oDR.Close()

                    '***********************************************************************************************
                    Call GetVisitCount(nCaseId, nVisitCount)
                    ' GetVisitCount fills nVisitCount through its argument. A count above the
                    ' allowed number turns the label red and adds a marker: 13 of 12 shows
                    ' "Visits: 13 / 12  ***", while 12 of 12 stays black.
                    lblVisitsAllowed.ForeColor = Color.Black
                    If nVisitsAllowed > 0 Then
                        lblVisitsAllowed.Text = "Visits: " & nVisitCount.ToString & " / " & nVisitsAllowed.ToString
                        If nVisitCount > nVisitsAllowed Then
                            lblVisitsAllowed.Text &= "  ***"
                            lblVisitsAllowed.ForeColor = Color.Red
                        End If
                    Else
                        lblVisitsAllowed.Text = "Visits: N/A"
                    End If

                    ' Memberships are looked up only once a patient id has been found; otherwise
                    ' the visits-left panel keeps its previous visibility.
                    If gnCurrentPatientId <> 0 Then
                        Dim strVisitsLeft As String = ""
                        Dim bMembershipFound As Boolean = False
                        Dim sTmp As String = ""
                        Dim structMembership As globals.StructMembership

                        'Active when not paid check
                        CheckActiveWhenNotPaidMemberships(gnCurrentPatientId)
                        'Add in the patient's active memberships to the label
                        GetPlanInformation(gnCurrentPatientId, alMemberships)

                        ' Each membership adds one line made of its description, or "Membership"
                        ' when the description is empty, followed by a colon, a tab and the number
                        ' of visits left.
                        For Each structMembership In alMemberships
                            sTmp = ""
                            bMembershipFound = True 'Flag set to indicate that a membership was found for the given patient
                            If strVisitsLeft <> "" Then
                                strVisitsLeft &= vbCrLf
                            End If
                            If structMembership.Description <> "" Then
                                sTmp = structMembership.Description & ":" & vbTab
                            Else
                                sTmp = "Membership:" & vbTab
                            End If
                            sTmp &= structMembership.VisitsLeft.ToString
                            strVisitsLeft &= sTmp
                        Next

                        'If a memberships where found then set the panel visible.
                        If bMembershipFound Then
                            ' The panel is docked to the top and shown only when at least one
                            ' membership is returned; otherwise it is hidden and its text is
                            ' cleared.
                            pnlVisitsLeft.Dock = DockStyle.Top
                            pnlVisitsLeft.Visible = True
                            lbVisitsLeft.Text = strVisitsLeft
                        Else
                            pnlVisitsLeft.Visible = False
                            lbVisitsLeft.Text = ""
                        End If
                    End If
                    ResetPlanInfo()

                    '***********************************************************************************************
                    ' get last visit
                    sSQL = " select max(start_dt) visit "
                    sSQL &= " from appointments "
                    sSQL &= " where patient_id = " & gnCurrentPatientId.ToString
                    ' The last visit is the latest appointment with status 1 or 2 that starts
                    ' before the value returned by dbo.offsetdate for gTimeOffset. This query
                    ' reuses sqlCmd with its connection and 90-second timeout.
                    sSQL &= " and start_dt < dbo.offsetdate(" & gTimeOffset.ToString & ") "
                    sSQL &= " and (status_id in (1,2)) "

                    sqlCmd.CommandText = sSQL
                    oDR = sqlCmd.ExecuteReader
                    While oDR.Read
                        If Not oDR.IsDBNull(0) Then
                            lblLastAppt.Text = "Last App:" & vbTab & dtNullToEmpty(oDR.Item("visit")).ToString("MM/dd/yy ddd hh:mm tt")
                        End If
                    End While
                    oDR.Close()
                    '***********************************************************************************************
                    '**********************************************************************
                    Dim bFirstFutureVisitFound As Boolean = True
                    ' ToString("u") begins with yyyy-MM-dd, so Substring(0, 10) keeps only the
                    ' date. With nDays 1 the cutoff is midnight tomorrow, which leaves out the
                    ' rest of today; with nDays 0 it is midnight today, so today's appointments
                    ' are included as well.
                    Dim nDays As Integer = 1
                    'If including today's appointments then get todays future appointments as well
                    If gIncludeTodayFutureAppts Then nDays = 0
                    ' This keeps the TOP clause at 1 or more, because a setting of 0 or below
                    ' would otherwise return no rows.
                    If nFutureApptsToShow < 1 Then nFutureApptsToShow = 1

                    sSQL = " select TOP(" & nFutureApptsToShow.ToString & ")  start_dt visit "
                    sSQL &= " from appointments "
                    sSQL &= " where patient_id = " & gnCurrentPatientId.ToString
                    sSQL &= " and start_dt > '" & Today.AddDays(nDays).ToString("u").Substring(0, 10) & "' " 'gets the first future appointment. 
                    ' Statuses 3 and 4 are excluded, but appointments with a null status are still
                    ' listed.
                    sSQL &= " and (status_id not in (3,4) or status_id is null) "
                    sSQL &= " order by start_dt ASC "

                    oDR = dbHelper.ExecuteReader(gDBConnection4, CommandType.Text, sSQL)
                    While oDR.Read
                        If Not oDR.IsDBNull(0) Then
                            'The first record is embeded in the label.
                            If bFirstFutureVisitFound Then
                                ' The first row fills the label. Each later row adds an indented
                                ' line, switches AutoSize on and grows the panel to the label's
                                ' new height, and the heights captured earlier undo this on the
                                ' next selection.
                                lblNextAppt.Text = "Next App:" & vbTab & dtNullToEmpty(oDR.Item("visit")).ToString("MM/dd/yy ddd hh:mm tt")
                            Else
                                lblNextAppt.AutoSize = True
                                lblNextAppt.Text &= vbCrLf & "                 " & dtNullToEmpty(oDR.Item("visit")).ToString("MM/dd/yy ddd hh:mm tt")
                                pnlNextAppt.Height = lblNextAppt.Height
                            End If
                            bFirstFutureVisitFound = False
                        End If
                    End While
                    oDR.Close()
                    '**********************************************************************

                    'Set the patient's address
                    If strTmp <> Nothing Then
                        ' In Visual Basic an empty string equals Nothing in this comparison, so an
                        ' address with no parts leaves the label blank.
                        lblAddress.Text = strTmp
                    End If

                    ' set patient image
                    If strImagePath <> "" Then
                        'Make sure the image still exists, otherwise set the patient image to nothing
                        If System.IO.File.Exists(strImagePath) Then
                            Dim oImage As System.Drawing.Image = Nothing
                            Try
                                ' The thumbnail is a separate image sized to the picture box, so
                                ' the full-size image can be disposed in Finally to release the
                                ' file. The previous picture is disposed only after it has been
                                ' replaced.
                                oImage = System.Drawing.Image.FromFile(strImagePath)
                                Dim oOldImage As System.Drawing.Image = pbPatientImage.Image
                                pbPatientImage.Image = oImage.GetThumbnailImage(pbPatientImage.Width, pbPatientImage.Height, Nothing, IntPtr.Zero)
                                If Not oOldImage Is Nothing Then oOldImage.Dispose()
                            Catch ex As Exception
                                'Image path is not valid so clear the image
                                pbPatientImage.Image = Nothing
                            Finally
                                If Not oImage Is Nothing Then
                                    oImage.Dispose()
                                    oImage = Nothing
                                End If
                            End Try
                        Else
                            ' A path that no longer exists on disk is handled the same way as an
                            ' empty path, and the picture is cleared.
                            GoTo Null_ImagePath
                        End If
                    Else
Null_ImagePath:
                        pbPatientImage.Image = Nothing
                    End If


                    'Update the patient cash total
                    Call melralin.solutions.globals.CalculateCurrentBalance(melralin.solutions.globals.gnCurrentPatientId, dTmp)
                    ' The membership bill due is subtracted from the current balance. A result of
                    ' zero shows "Due" on light blue, a negative result such as -70 shows "Due" on
                    ' red, and a positive result shows "Credit" on green, all in the current
                    ' culture's currency format.
                    dTmp = dTmp - GetMembershipBillDue(melralin.solutions.globals.gnCurrentPatientId, 0)
                    If dTmp = 0 Then
                        lblPatientCashBalance.Text = "Due: " & dTmp.ToString("c")
                        lblPatientCashBalance.BackColor = Color.LightBlue
                    Else
                        If dTmp < 0.0 Then
                            lblPatientCashBalance.Text = "Due: " & dTmp.ToString("c")
                            lblPatientCashBalance.BackColor = Color.PaleVioletRed
                        Else
                            If dTmp > 0.0 Then
                                lblPatientCashBalance.Text = "Credit: " & dTmp.ToString("c")
                                lblPatientCashBalance.BackColor = Color.PaleGreen
                            End If
                        End If
                    End If

                    ' 4/15/10 : Remove params after previous select, or get "1 or more query params must be supplied for..." error.
                    sqlCmd.Parameters.Clear()

                    ' Outside day view the date picker follows the selected appointment. A year of
                    ' 1 means no start date was read, and the calendar, date label and status bar
                    ' change only when the date differs from the current selection.
                    If globals.gScheduler.ViewType <> ScheduleViewEnum.DayView Then
                        'don't change appointment dates if switching views as in view > appointments
                        If dtVisitDate.Year > 1 Then
                            If dtVisitDate.ToShortDateString <> dpCal.SelectionStart.ToShortDateString Then
                                dpCal.SetDate(dtVisitDate)
                                lblDate.Text = dpCal.SelectionStart.ToLongDateString
                                Call UpdateStatusBar(Nothing)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' The reader is closed here before any message appears. Errors are shown only
                    ' when gSystemDebugLevel is above 0, so otherwise the panel keeps whatever
                    ' values were filled in before the failure.
                    If Not oDR Is Nothing Then
                        If Not oDR.IsClosed Then
                            oDR.Close()
                        End If
                    End If
                    If gSystemDebugLevel > 0 Then
                        MessageBox.Show("Error. Unable to retreive patient information. Patient:" & txtPatientName.Text)
                        MessageBox.Show(ex.ToString)
                    End If
                Finally
                    ' The reader is closed on every path, including success, which covers a reader
                    ' left open by an exception inside the image or balance steps.
                    If Not oDR Is Nothing Then
                        If Not oDR.IsClosed Then
                            oDR.Close()
                        End If
                    End If
                End Try
            End If
        End If

        ' Set feature menu settings
        If swglobals.gMdiMainTab.SelectedIndex = 0 Then
            ' The patient menu items change only while the first main tab is selected. They are
            ' disabled when nothing is selected in the shared scheduler or no patient id was
            ' found.
            If SchedulerGlobals.globals.gScheduler.SelectedAppointments.Count = 0 Or gnCurrentPatientId = 0 Then
                globals.gFeeHistoryToolStripItem.Enabled = False
                globals.gPatientPaymentToolStripItem.Enabled = False
                globals.gAppointmentHistoryStripItem.Enabled = False
                globals.gPatientImagesStripItem.Enabled = False
                globals.gPatientPrintSignaturesStripItem.Enabled = False
                globals.gPatientLogInHistoryStripItem.Enabled = False
                globals.gPatientTransactionsStripItem.Enabled = False
                globals.gPatientRelationsToolStripMenuItem.Enabled = False
                globals.gMembershipsToolStripMenuItem.Enabled = False
                globals.gPatientProfileStripItem.Enabled = False
                globals.gSendMessageNowToolStripItem.Enabled = False
                globals.gBillingPatientToolStripMenuItem.Enabled = False
                globals.gCreditCardToolStripMenuItem.Enabled = False
                globals.gNotesToolStripMenuItem.Enabled = False
                globals.gPatientSummaryToolStripMenuItem.Enabled = False
                globals.gOpenInChirowriteToolStripMenuItem.Enabled = False
                globals.gPatientSMSMessageHistoryToolStripMenuItem.Enabled = False
                globals.gTasksToolStripMenuItem.Enabled = False
                globals.gMessagingLogStringMenuItem.Enabled = False
            Else
                ' With an appointment selected and a patient id found, every patient-specific item
                ' is enabled again.
                globals.gAppointmentHistoryStripItem.Enabled = True
                globals.gPatientPaymentToolStripItem.Enabled = True
                globals.gFeeHistoryToolStripItem.Enabled = True
                globals.gPatientImagesStripItem.Enabled = True
                globals.gPatientPrintSignaturesStripItem.Enabled = True
                globals.gPatientLogInHistoryStripItem.Enabled = True
                globals.gPatientTransactionsStripItem.Enabled = True
                globals.gMembershipsToolStripMenuItem.Enabled = True
                globals.gPatientRelationsToolStripMenuItem.Enabled = True
                globals.gPatientProfileStripItem.Enabled = True
                globals.gSendMessageNowToolStripItem.Enabled = True
                globals.gBillingPatientToolStripMenuItem.Enabled = True
                globals.gCreditCardToolStripMenuItem.Enabled = True
                globals.gNotesToolStripMenuItem.Enabled = True
                globals.gPatientSummaryToolStripMenuItem.Enabled = True
                globals.gOpenInChirowriteToolStripMenuItem.Enabled = True
                globals.gPatientSMSMessageHistoryToolStripMenuItem.Enabled = True
                globals.gTasksToolStripMenuItem.Enabled = True
                globals.gMessagingLogStringMenuItem.Enabled = True
            End If
        End If
    End Sub

End Class
