Imports System.Data.SqlClient
Imports C1.Win.C1Schedule
Imports C1.C1Schedule
Imports System.ComponentModel
Imports SchedulerGlobals
Imports SchedulerGlobals.globals
Imports SchedulerShared
Imports C1.Win.C1Input
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.chirowrite
Imports System.Linq

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

    Dim bloadComplete As Boolean = False
    Dim SchedulerStatusBar As New StatusBar
    Dim selectedAppointments As New ArrayList
    Dim aApptIDsToRemoveAlerts As New ArrayList
    Dim visits_left As Integer = -1

#Region "Toolbar and Menu Handling"
    Private Sub ShowEmptyGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowEmptyGroupToolStripMenuItem.Click
        C1Schedule1.ShowEmptyGroupItem = (ShowEmptyGroupToolStripMenuItem.CheckState = CheckState.Checked)
    End Sub


    Private Sub TodayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodayToolStripMenuItem.Click
        'Go to current day
        C1Schedule1.GoToDate(DateTime.Today)
    End Sub

    Private Sub MonthViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthViewToolStripMenuItem.Click
        ' 42 covers the six-week by seven-day month grid.
        C1Calendar1.MaxSelectionCount = 42
        C1Schedule1.ViewType = ScheduleViewEnum.MonthView
    End Sub

    Private Sub WeekViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekViewToolStripMenuItem.Click
        ' When multiple-day selection is disallowed, the selection limit matches the view's day
        ' count: 7 for week, 5 for work week, 1 for day.
        If gDontAllowMultipleDaySelection Then
            C1Calendar1.MaxSelectionCount = 7
        Else
            C1Calendar1.MaxSelectionCount = 42
        End If
        C1Schedule1.ViewType = ScheduleViewEnum.WeekView
    End Sub

    Private Sub WorkWeekViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkWeekViewToolStripMenuItem.Click
        If gDontAllowMultipleDaySelection Then
            C1Calendar1.MaxSelectionCount = 5
        Else
            C1Calendar1.MaxSelectionCount = 42
        End If
        C1Schedule1.ViewType = ScheduleViewEnum.WorkWeekView

    End Sub

    Private Sub DayViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayViewToolStripMenuItem.Click
        If gDontAllowMultipleDaySelection Then
            C1Calendar1.MaxSelectionCount = 1
        Else
            C1Calendar1.MaxSelectionCount = 42
        End If
        C1Schedule1.ViewType = ScheduleViewEnum.DayView
    End Sub


    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Dim Settings As New ScheduleSettings(C1Schedule1)
        Settings.StartPosition = FormStartPosition.CenterScreen
        Settings.TopMost = True
        Settings.Show()

    End Sub

    Private Sub mmuPendingTasks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuPendingTasks.Click
        Dim tasks As New Tasks()
        tasks.StartPosition = FormStartPosition.CenterScreen
        tasks.ShowDialog()
    End Sub

    Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchaseToolStripMenuItem.Click
        ' Purchases are recorded against gnMiscPatientId, not the current patient.
        Dim frm As New patient.PatientPayment(gnMiscPatientId, 0, 0, 0, 0, False, False)
        AddNewTabPage(frm, Nothing, 0, False)
    End Sub

    Private Sub AddPatientToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPatientToolStripMenuItem.Click
        If Not gSecurityAllowNewPatient Then
            MessageBox.Show("Access to this part of the system is not allowed.  See your system administrator for access.")
        Else
            Dim patientedit As New patient.PatientEdit(0, Nothing)
            AddNewTabPage(patientedit, "Add New Patient", 0, False)
        End If
    End Sub

    Private Sub PatientSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientSearchToolStripMenuItem.Click

        Dim patientSearch As System.Windows.Forms.Form
        ' Only one PatientSearch window is kept. An open one is brought forward, and the referral
        ' handler is attached only when a new window is created.
        patientSearch = System.Windows.Forms.Application.OpenForms("PatientSearch")

        If Not patientSearch Is Nothing Then
            patientSearch.BringToFront()
        Else
            Dim patient As New patient.PatientSearch(3)
            patient.StartPosition = FormStartPosition.CenterScreen
            AddHandler patient.PatientReferral, AddressOf PatientReferral
            patient.Show()
        End If

    End Sub

    Private Sub PatientReferral(ByVal PatientId As Integer, ByVal PatientName As String)
        ' Memberships are checked before any patient screen opens.
        CheckActiveWhenNotPaidMemberships(PatientId)

        If gStartPatientWithEditScreen Then
            Dim PatientMain As New patient.PatientEdit(PatientId, PatientName)
            ' Without edit permission the form is set to Nothing before AddNewTabPage is called.
            ' gnCurrentPatientId is still updated.
            If Not gSecurityAllowEditPatient Then PatientMain = Nothing
            gnCurrentPatientId = PatientId
            AddNewTabPage(PatientMain, PatientName, PatientId, False)
        Else
            Dim frm As New PatientQuickSummary(PatientId)
            If Not gSecurityAllowEditPatient Then frm = Nothing
            gnCurrentPatientId = PatientId
            AddNewTabPage(frm, PatientName, PatientId, False)
        End If
    End Sub

#End Region


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            gOriginalToolStripColor = MenuStrip1.BackColor

            gToolStrip1 = MenuStrip1
            gToolStrip2 = MenuStrip2

            If DataBaseConnected() Then

                InitChirowriteSettings()
                LoadComboBoxValues()
                LoadComboBoxStaticValues()
                gObdatorPhrase = New administration2.ObdatorPhrase

                If gEnableMultiOffice Then
                    Dim l As New LocationSelect
                    l.StartPosition = FormStartPosition.CenterScreen
                    l.ShowDialog()
                    ' Combo values are loaded again after the location dialog closes, so they are
                    ' read once before and once after the office choice.
                    LoadComboBoxValues()
                End If

                gReloadData = True
                SetSecurity(gSecurityId)


                ' These menu items are only disabled or hidden here, after SetSecurity has set the
                ' flags.
                If Not gSecurityAllowAdmin Then globals.gAdministrationToolStripMenuItem.Enabled = False
                If gDontAllowBillingCodesAccess Then globals.gBillingCodesToolStripMenuItem.Visible = False
                If gDontAllowEmployeeScreenAccess Then globals.gEmployeeToolStripMenuItem.Visible = False
                If gDontAllowSecurityScreenAccess Then globals.gSecurityToolStripMenuItem.Visible = False

                gMdiStatusBar = SchedulerStatusBar

                InitScheduleSettings()
                InitEmployeeSettings()
                InitReportSettings()

                LoadPreferences()
                LoadSchedulerProviders()
                HideInActiveProviders()
                LoadMMUProvidersCmb()
                InitMainProvider()

                LoadVisitTypes()
                LoadStatusTypes()
                LoadCategoryTypes()
                LoadOffices()

                InitTwilioGlobalVariables()

                ClearAppointmentSearchArray()
                ' The end is one day past the last selected date, so the final selected day is
                ' included. Example: selected 3rd to 7th loads 3rd to 8th.
                LoadAppointments(C1Schedule1.SelectedDates(0).ToString(), (C1Schedule1.SelectedDates(C1Schedule1.SelectedDates.Length - 1).AddDays(1)).ToString(), 2)

                '#12227 Update Schedule messagebox after loading appointments
                UpdateSchedulerMessageBox()
                UpdateStatusBar(Nothing)
                UpdatePendingTaskMenuItem()

                LoadInsurance()
                LoadBillingOptions()
                LoadVortexSettings()

            Else
                MessageBox.Show("Error. Failed to connect to Chirowrite Database.")
            End If

            ' This is set even when the database connection failed. It is set only after loading,
            ' so the selection-change handlers that check it ignore events raised while the combo
            ' boxes are being filled.
            bloadComplete = True

            Me.WindowState = FormWindowState.Maximized

            'timer reloads the calendar with any changes
            tRefreshTimer.Interval = gSchedulerRefreshTimeInterval * 1000
            tRefreshTimer.Start()

            If gEnableGoogleSync Then
                tGoogleSyncTimer.Start()
            Else
                tGoogleSyncTimer.Stop()
            End If

            Dim licence As New LicenceMgr(False)
            If licence.LicenseOk() Then
                gWebServiceProviderId = licence.LicenceInfo.ProviderId
            End If
            gWebServiceProviderId = licence.LicenceInfo.ProviderId

            CheckPaidOptions()

            If gSystemReadOnly Then
                MenuStrip1.BackColor = Color.Gold
                MenuStrip2.BackColor = Color.Gold
            End If

        Catch ex As Exception
            ' Any exception ends Load here and the full exception text is shown. Steps after the
            ' failing one, including the timers, do not run.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Sub cmbVisualStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVisualStyle.SelectedIndexChanged
        ' The selected item is converted through CInt into the VisualStyle enum.
        Dim visualStyle As C1.Win.C1Command.VisualStyle = CInt(cmbVisualStyle.SelectedItem)

        ' set visual style:

        C1Calendar1.VisualStyle = visualStyle
        C1Calendar1.Refresh()

        C1Schedule1.VisualStyle = visualStyle
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ' add visual styles
        For Each vs As C1.Win.C1Command.VisualStyle In System.Enum.GetValues(GetType(C1.Win.C1Command.VisualStyle))
            ' Custom is left out of the style list.
            If vs <> C1.Win.C1Command.VisualStyle.Custom Then
                cmbVisualStyle.Items.Add(vs)
            End If
        Next
        cmbVisualStyle.SelectedItem = C1.Win.C1Command.VisualStyle.Office2007Blue

        LoadGroupByTypes()

    End Sub

    Private Sub tscmbGroupBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmbGroupBy.SelectedIndexChanged
        tsCmbGroupSize.Text = gGroupBySize

        ' The index-to-name mapping follows the item order set by LoadGroupByTypes. Any other
        ' index leaves GroupBy unchanged.
        If tscmbGroupBy.SelectedIndex = 0 Then
            C1Schedule1.GroupBy = "Contact"
        ElseIf tscmbGroupBy.SelectedIndex = 1 Then
            C1Schedule1.GroupBy = "Category"
        End If

        If bloadComplete Then
            ' The provider list is rebuilt only after Load has finished. Changes made during
            ' startup rely on Load's own call.
            LoadMMUProvidersCmb()
            'when a new groupby item is chosen - blank out the mif tsgrpprovider
            tsCmbProviders.Text = ""
        End If

    End Sub


    Private Sub tsCmbGrouping_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCmbGroupSize.SelectedIndexChanged
        C1Schedule1.GroupPageSize = tsCmbGroupSize.SelectedItem
    End Sub
    Private Sub tscmbProviders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCmbProviders.SelectedIndexChanged
        If Not bloadComplete Then Exit Sub

        If tsCmbProviders.Text <> "" Then

            ' Group item 0 is always left unchecked, in both branches. With one provider chosen,
            ' the page size drops to 1 so only that provider's column shows.
            C1Schedule1.GroupItems.Item(0).IsChecked = False
            tsCmbGroupSize.Text = 1

            For Each gi As ScheduleGroupItem In C1Schedule1.GroupItems
                If tsCmbProviders.Text <> gi.DisplayName Then
                    If gi.IsChecked = False Then
                    Else
                        gi.IsChecked = False
                    End If
                Else
                    ' Item 0 stays unchecked even when its name matches the chosen provider.
                    If Not gi.Equals(C1Schedule1.GroupItems(0)) Then
                        gi.IsChecked = True
                    End If
                End If
            Next
        Else
            ' An empty provider box restores the full view. All items are checked, inactive
            ' providers are unchecked, item 0 is unchecked and the saved group size is put back.
            For Each gi As ScheduleGroupItem In C1Schedule1.GroupItems
                If tsCmbProviders.Text <> gi.DisplayName Then
                    gi.IsChecked = True
                End If
                If gInActiveProviderList.Count > 0 Then
                    If gInActiveProviderList.Contains(gi.DisplayName) Then
                        gi.IsChecked = False
                    End If
                End If
            Next
            C1Schedule1.GroupItems.Item(0).IsChecked = False
            tsCmbGroupSize.Text = gGroupBySize
        End If
    End Sub

    Private Sub c1Schedule1_BeforeAppointmentCreate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1Schedule1.BeforeAppointmentCreate

        gReloadData = True
        ' The built-in editor is always cancelled. Any early Exit Sub below therefore creates
        ' nothing, and a booking happens only through the Appointments dialog.
        e.Cancel = True

        If Not gAllowApptDuringBreak Then
            Dim date1 As Date = CDate(C1Schedule1.SelectedInterval.Start).Date
            Dim day1 As System.DayOfWeek = CDate(C1Schedule1.SelectedInterval.Start).DayOfWeek

            Dim evBreakStart, evBreakEnd, EmpStartTime, EmpEndTime As TimeSpan
            Dim bNoBreak As Boolean

            Select Case day1
                Case DayOfWeek.Monday
                    evBreakStart = gMondayBreakStart
                    evBreakEnd = gMondayBreakEnd
                    EmpStartTime = gMondayStartTime
                    EmpEndTime = gMondayEndTime
                    bNoBreak = gMondayNoBreak
                Case DayOfWeek.Tuesday
                    evBreakStart = gTuesdayBreakStart
                    evBreakEnd = gTuesdayBreakEnd
                    EmpStartTime = gTuesdayStartTime
                    EmpEndTime = gTuesdayEndTime
                    bNoBreak = gTuesdayNoBreak
                Case DayOfWeek.Wednesday
                    evBreakStart = gWednesdayBreakStart
                    evBreakEnd = gWednesdayBreakEnd
                    EmpStartTime = gWednesdayStartTime
                    EmpEndTime = gWednesdayEndTime
                    bNoBreak = gWednesdayNoBreak
                Case DayOfWeek.Thursday
                    evBreakStart = gThursdayBreakStart
                    evBreakEnd = gThursdayBreakEnd
                    EmpStartTime = gThursdayStartTime
                    EmpEndTime = gThursdayEndTime
                    bNoBreak = gThursdayNoBreak
                Case DayOfWeek.Friday
                    evBreakStart = gFridayBreakStart
                    evBreakEnd = gFridayBreakEnd
                    EmpStartTime = gFridayStartTime
                    EmpEndTime = gFridayEndTime
                    bNoBreak = gFridayNoBreak
                Case DayOfWeek.Saturday
                    evBreakStart = gSaturdayBreakStart
                    evBreakEnd = gSaturdayBreakEnd
                    EmpStartTime = gSaturdayStartTime
                    EmpEndTime = gSaturdayEndTime
                    bNoBreak = gSaturdayNoBreak

                Case DayOfWeek.Sunday
                    evBreakStart = gSundayBreakStart
                    evBreakEnd = gSundayBreakEnd
                    EmpStartTime = gSundayStartTime
                    EmpEndTime = gSundayEndTime
                    bNoBreak = gSundayNoBreak
            End Select

            ' Only the start time is tested, so a slot starting before the break may run into it.
            ' Example: break 12:00–13:00 blocks starts at 12:00 or 12:30, but allows 11:45 and
            ' 13:00. With hours 08:00–17:00, a 17:00 start is blocked. A blocked slot just returns
            ' with no message.
            If (Not bNoBreak And CDate(C1Schedule1.SelectedInterval.Start).TimeOfDay >= evBreakStart And CDate(C1Schedule1.SelectedInterval.Start).TimeOfDay < evBreakEnd) Or (CDate(C1Schedule1.SelectedInterval.Start).TimeOfDay < EmpStartTime) Or (CDate(C1Schedule1.SelectedInterval.Start).TimeOfDay >= EmpEndTime) Then Exit Sub

            ' Holidays are checked only inside this block. When gAllowApptDuringBreak is True,
            ' both the holiday check and the working-hours check are skipped.
            If gCalendarHolidays.Contains(date1) Then Exit Sub
        End If

        If Not (C1Schedule1.SelectedGroupItem Is Nothing) Then
            ' The inactive-provider check runs whatever the break setting is, but only when a
            ' group item is selected.
            If gInActiveProviderList.Contains(C1Schedule1.SelectedGroupItem.DisplayName) Then
                MessageBox.Show("This is an 'InActive' provider. To allow apointment booking for this provider, please change provider's status to 'Active'.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If


        ' The appointment is added to storage before the dialog opens, so anything other than OK
        ' must delete it. Its length is gAppointmentTimeInterval, e.g. 15 minutes gives a
        ' 15-minute slot.
        Dim app As C1.C1Schedule.Appointment = C1Schedule1.DataStorage.AppointmentStorage.Appointments.Add(C1Schedule1.CurrentDate, TimeSpan.FromMinutes(gAppointmentTimeInterval.TotalMinutes))
        Dim nm As New Appointments(1, C1Schedule1, app, False)
        nm.StartPosition = FormStartPosition.CenterScreen
        If nm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            app.Delete()
        End If

    End Sub

    Private Sub c1Schedule1_BeforeAppointmentShow(ByVal sender As Object, ByVal e As C1.C1Schedule.CancelAppointmentEventArgs) Handles C1Schedule1.BeforeAppointmentShow
        gReloadData = False
        ' The built-in appointment form is always cancelled and one of the Appointments dialogs
        ' opens instead.
        e.Cancel = True

        Dim appt As C1.C1Schedule.Appointment = e.Appointment
        ' For recurring items the user picks occurrence or series. Cancelling that choice opens
        ' nothing. If neither option is checked, the clicked occurrence is edited.
        If e.Appointment.RecurrenceState > RecurrenceStateEnum.NotRecurring Then
            Dim reccurApptMenu As New OpenRecurringItem(e.Appointment.Subject, False)
            reccurApptMenu.StartPosition = FormStartPosition.CenterScreen
            reccurApptMenu.TopMost = True

            If reccurApptMenu.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If reccurApptMenu.rbOccurrence.Checked Then
                    appt = e.Appointment
                ElseIf reccurApptMenu.rbSeries.Checked Then
                    appt = e.Appointment.ParentRecurrence
                End If

                Dim am As New Appointments(2, C1Schedule1, appt, False)
                am.StartPosition = FormStartPosition.CenterScreen
                am.ShowDialog()
            End If
        Else
            If Not appt.BusyStatus.Text Is "" Then
                Dim f As New Appointments(CInt(CType(appt.Key, Object())(0)))
                f.StartPosition = FormStartPosition.CenterScreen
                f.ShowDialog()
            Else
                Dim am As New Appointments(2, C1Schedule1, appt, False)
                am.StartPosition = FormStartPosition.CenterScreen
                am.ShowDialog()
            End If
        End If

    End Sub

    Private Sub C1Schedule1_BeforeAppointmentDelete(ByVal sender As Object, ByVal e As C1.C1Schedule.CancelAppointmentEventArgs) Handles C1Schedule1.BeforeAppointmentDelete
        ' The built-in delete is always cancelled. Every removal below is done explicitly, and a
        ' "No" or a closed dialog leaves the appointment in place.
        e.Cancel = True

        If Not e.Appointment.BusyStatus.Text Is "" Then Exit Sub

        If e.Appointment.RecurrenceState > RecurrenceStateEnum.NotRecurring Then

            Dim appt As C1.C1Schedule.Appointment = e.Appointment

            If Not e.Appointment.ParentRecurrence Is Nothing Then appt = e.Appointment.ParentRecurrence

            Dim rAppointments As C1.C1Schedule.AppointmentList
            ' Every occurrence of the series is collected, from the pattern's start date to its
            ' end date. Delete then works on the parent recurrence even if an occurrence was
            ' clicked.
            rAppointments = C1Schedule1.DataStorage.AppointmentStorage.Appointments.GetOccurrences(appt, appt.GetRecurrencePattern().PatternStartDate, appt.GetRecurrencePattern().PatternEndDate)

            Dim bcancel As Boolean
            ' If any occurrence passes the same BusyStatus.Text test used above, the
            ' occurrence/series choice is not offered. Only the clicked appointment can then be
            ' removed, after a Yes/No confirmation.
            For Each a As C1.C1Schedule.Appointment In rAppointments
                If Not a.BusyStatus.Text Is "" Then bcancel = True
            Next

            If bcancel Then
                If MessageBox.Show("Do you wish to remove the selected appointment?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    e.Appointment.Delete()
                    UpdateSelectedAppointment(e.Appointment)
                End If
            Else

                Dim reccurApptMenu As New OpenRecurringItem(e.Appointment.Subject, True)
                reccurApptMenu.StartPosition = FormStartPosition.CenterScreen
                reccurApptMenu.TopMost = True

                If reccurApptMenu.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If reccurApptMenu.rbOccurrence.Checked Then

                        'set customdata where it is empty sothat we can change shut off previous appointment alerts
                        If e.Appointment.CustomData = Nothing Then e.Appointment.CustomData = Guid.NewGuid.ToString
                        e.Appointment.Delete()
                        UpdateSelectedAppointment(e.Appointment)

                    ElseIf reccurApptMenu.rbSeries.Checked Then
                        e.Appointment.ParentRecurrence.Delete()
                        DeleteAppointment(e.Appointment.ParentRecurrence)
                    End If
                End If
            End If

        Else
            If MessageBox.Show("Do you wish to remove the selected appointment?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                e.Appointment.Delete()
                DeleteAppointment(e.Appointment)
            End If
        End If
    End Sub

End Class
