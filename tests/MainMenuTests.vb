Imports Xunit
Imports Melralin.Solutions.globals
Imports SchedulerGlobals

' Main's menus on the running program: each item opens its screen (as a dialog, or as a tab for the selected patient), the patient items' enabling, the Debug menu, Open in Chirowrite.
<Collection("Program")>
Public Class MainMenuTests
    ''' <summary>
    ''' Creates a patient and opens a tab for it so the patient menu items have a selected patient
    ''' to work on. The tab is captioned with the current patient name, name &amp; " Tester", and
    ''' receives the new id. The id is returned so callers can check that a screen opened for this
    ''' same patient.
    ''' </summary>
    Private Shared Function NewPatientTab(ByVal name As String) As Integer
        Dim mobile As String = ""
        ' mobile is passed to NewPatient as a variable. The messaging tests read it back after the
        ' same call as the patient's number.
        Dim id As Integer = NewPatient(name, #5/6/1977#, mobile)
        gnCurrentPatientName = name & " Tester"
        globals.AddNewTabPage(New Form With {.Text = "patient"}, gnCurrentPatientName, id, False)
        Return id
    End Function

    ''' <summary>
    ''' Each test instance gets its Main form from OpenMain. The Ctrl+F12 test sends its key presses
    ''' to this instance.
    ''' </summary>
    Private ReadOnly main As RenlaRex.Main = OpenMain()

    ' menu item, the screen it opens, and whether in a tab (else a dialog)
    Private Shared ReadOnly Screens(,) As Object = {
        {"CheckInToolStripMenuItem", GetType(SchedulerShared.EmployeeCheckIn), False},
        {"BillingCodesToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.CptCodes), False},
        {"SMSProvidersToolStripMenuItem", GetType(SchedulerShared.SmsProviders), False},
        {"EmployeesToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.Employees), False},
        {"ImageTypesToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.ImageType), False},
        {"KioskFormsToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.FormGroups), False},
        {"KioskSettingsToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.KioskSettings), False},
        {"ManufacturersToolStripMenuItem", GetType(SchedulerShared.Manufacturers), False},
        {"OfficesToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.Office), False},
        {"ProvidersToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.Provider), False},
        {"RelationsToolStripMenuItem", GetType(SchedulerShared.Relations), False},
        {"ReceiptsToolStripMenuItem", GetType(SchedulerShared.ReportSettings), False},
        {"SetupCombinedReportsToolStripMenuItem", GetType(SchedulerShared.ReportPrintingTasks), False},
        {"FeeSlipsToolStripMenuItem", GetType(SchedulerShared.FeeSlipEdit), False},
        {"SecurityToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.GroupSecurity), False},
        {"ServiceTypesToolStripMenuItem", GetType(SchedulerShared.ServiceTypes), False},
        {"SendMessageTypesToolStripMenuItem", GetType(SchedulerShared.SendMessageType), False},
        {"VisitReasonsToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.VisitType), False},
        {"VortexToolStripMenuItem1", GetType(SchedulerShared.VortexSettings), False},
        {"BackupRestoreToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.Backup), False},
        {"SystemDefaultsToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.administration.SystemDefaults), False},
        {"XChargeSetupToolStripMenuItem", GetType(SchedulerShared.XChargeAccountEdit), False},
        {"SettingsToolStripMenuItem1", GetType(SchedulerShared.BillingSettings), False},
        {"CheckInOutToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.officeactivities.CheckInOut), False},
        {"LogInHistoryToolStripMenuItem1", GetType(SchedulerShared.PatientSignatues), False},
        {"CustomReportsToolStripMenuItem", GetType(SchedulerShared.CustomReports), False},
        {"OfficeReportsToolStripMenuItem", GetType(SchedulerShared.Reports), False},
        {"MembershipPaymentsToolStripMenuItem", GetType(SchedulerShared.MembershipPayments), False},
        {"PastDueStatementsToolStripMenuItem", GetType(SchedulerShared.PastDueStatements), False},
        {"PrintSignaturesToolStripMenuItem1", GetType(SchedulerShared.PatientSignatues), False},
        {"GroupMessageToolStripMenuItem", GetType(SchedulerShared.MessageGroup), False},
        {"mmuUpdateConfiguration", GetType(Melralin.Solutions.chirowrite.administration.ConfigEditor), False},
        {"CreditCardToolStripMenuItem", GetType(SchedulerShared.CreditCards), False},
        {"PastDueStatements2ToolStripMenuItem", GetType(SchedulerShared.PastDueStatements2), True},
        {"PatientMembershipListsToolStripMenuItem", GetType(SchedulerShared.PatientMembersipList), True},
        {"GeneratePatientListsToolStripMenuItem", GetType(SchedulerShared.PatientLists), True},
        {"VortexPatientsToolStripMenuItem", GetType(SchedulerShared.VortexPatientList), True},
        {"StatisticsToolStripMenuItem", GetType(SchedulerShared.OfficeStatistics), True},
        {"OfficeTasksToolStripMenuItem", GetType(SchedulerShared.OfficeTasks), True},
        {"ManageClaimsToolStripMenuItem", GetType(SchedulerBilling.ManageClaims), True},
        {"SubmitClaimsToolStripMenuItem", GetType(SchedulerBilling.SubmitPrintClaims), True},
        {"InsurancePaymentsToolStripMenuItem", GetType(SchedulerBilling.InsurancePayment), True},
        {"PayClaimsToolStripMenuItem", GetType(SchedulerBilling.PayClaims), True},
        {"AccountsReceivableToolStripMenuItem", GetType(SchedulerBilling.AccountsReceivable), True},
        {"ViewBatchSubmissionsToolStripMenuItem", GetType(SchedulerBilling.ViewBatchSubmissions), True},
        {"ViewElectronicResponsesToolStripMenuItem", GetType(SchedulerBilling.BillingResponses), True},
        {"SuspendedBillingToolStripMenuItem", GetType(SchedulerBilling.SuspendedBilling), True},
        {"VerifyPatientsToolStripMenuItem", GetType(SchedulerBilling.UnverifiedPatients), True},
        {"VerificationResponsesToolStripMenuItem", GetType(SchedulerBilling.Insurance_Verification_Responses), True},
        {"MissingSetupCheckingToolStripMenuItem", GetType(SchedulerBilling.PatientListsErrorChecking), True},
        {"PatientLimitsToolStripMenuItem", GetType(SchedulerShared.PatientLimits), True},
        {"EDI835ToolStripMenuItem", GetType(SchedulerBilling.BillingResponses), True},
        {"AppointmentHistoryToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.patient.ViewAppointments), True},
        {"PatientLogInHistoryToolStripMenuItem", GetType(SchedulerShared.PatientSignatues), True},
        {"FeeHistoryToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.patient.PatientFeeHistory), True},
        {"MembershipsToolStripMenuItem", GetType(SchedulerShared.PatientMembership), True},
        {"NotesToolStripMenuItem", GetType(swnotes.Notes), True},
        {"PatientImagesToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.patient.PatientImages), True},
        {"PatientProfileToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.patient.PatientEdit), True},
        {"PatientRelationsToolStripMenuItem", GetType(SchedulerShared.PatientRelations), True},
        {"PatientPrintSignaturesToolStripMenuItem", GetType(SchedulerShared.PatientSignatues), True},
        {"PatientSummaryToolStripMenuItem", GetType(SchedulerShared.PatientQuickSummary), True},
        {"TransactionBillingToolStripMenuItem", GetType(SchedulerShared.PatientTransactions), True},
        {"PatientPaymentToolStripMenuItem", GetType(Melralin.Solutions.chirowrite.patient.PatientPayment), True},
        {"MessagingLogToolStripMenuItem", GetType(SchedulerShared.MessagingLog), True},
        {"ManageClaimsToolStripMenuItem1", GetType(SchedulerBilling.ManageClaims), True},
        {"PayClaimsToolStripMenuItem1", GetType(SchedulerBilling.PayClaims), True},
        {"TasksToolStripMenuItem", GetType(SchedulerShared.OfficeTasks), True}}

    ''' <summary>
    ''' Runs every row of Screens, from row 0 to GetLength(0) - 1, each on a fresh patient tab. For
    ''' a tab row, no dialog may open, a new tab must be selected, and that tab's first control must
    ''' be the expected type. For a dialog row, exactly one screen of the expected type must open.
    ''' </summary>
    <Fact> Public Sub EachMenuItemOpensItsScreenForTheSelectedPatient()
        ' With edit permission off, the PatientProfile item would show a refusal instead of its
        ' screen (see PatientProfileNeedsEditPermission).
        gSecurityAllowEditPatient = True
        For i As Integer = 0 To Screens.GetLength(0) - 1
            ' Names run "Menu0", "Menu1" and so on. The patient tab is remembered so the test can
            ' tell whether a separate tab was opened rather than the same one reused.
            Dim patientId As Integer = NewPatientTab("Menu" & i)
            Dim patientTab = gMdiMainTab.SelectedTab
            ' ClickMenu returns the screens the click opened as dialogs. For items that open a
            ' tab, this list is expected to be empty.
            Dim opened = ClickMenu(CStr(Screens(i, 0)))
            If CBool(Screens(i, 2)) Then
                Assert.Empty(opened)
                Assert.NotSame(patientTab, gMdiMainTab.SelectedTab)
                Assert.IsType(CType(Screens(i, 1), Type), gMdiMainTab.SelectedTab.Controls(0))
                ' Tabs tagged "0" or "-1" are not checked against the patient. Any other tag must
                ' equal the patient's id: for patient 57, the tag must be "57".
                If CStr(gMdiMainTab.SelectedTab.Tag) <> "0" AndAlso CStr(gMdiMainTab.SelectedTab.Tag) <> "-1" Then Assert.Equal(patientId, CInt(gMdiMainTab.SelectedTab.Tag))
            Else
                ' Comparing with a one-element array checks both that exactly one dialog opened
                ' and that it has the expected type.
                Assert.Equal(New Type() {CType(Screens(i, 1), Type)}, opened.ToArray())
            End If
        Next
    End Sub
    ''' <summary>
    ''' These items depend on a selected patient. OpenInChirowrite is not in Screens because it
    ''' opens no screen.
    ''' </summary>
    Private Shared ReadOnly PatientItems() As String = {"FeeHistoryToolStripMenuItem", "PatientPaymentToolStripMenuItem", "AppointmentHistoryToolStripMenuItem", "PatientImagesToolStripMenuItem", "PatientProfileToolStripMenuItem", "NotesToolStripMenuItem", "OpenInChirowriteToolStripMenuItem", "MessagingLogToolStripMenuItem", "TasksToolStripMenuItem"}

    ''' <summary>
    ''' With a patient tab selected, every item must be enabled. After the scheduler's selected
    ''' appointments are cleared and tab 0 is selected, every item must be disabled. The name n is
    ''' passed as the message, so a failure shows which item broke the rule.
    ''' </summary>
    <Fact> Public Sub PatientItemsFollowTheSelectedTab()
        NewPatientTab("Tab")
        Assert.All(PatientItems, Sub(n) Assert.True(MenuItem(n).Enabled, n))
        gScheduler.SelectedAppointments.Clear()
        gMdiMainTab.SelectedIndex = 0
        Assert.All(PatientItems, Sub(n) Assert.False(MenuItem(n).Enabled, n))
        ' Tab 0 must not offer closing.
        Assert.False(gMdiMainTab.CanCloseTabs)
    End Sub

    ''' <summary>
    ''' The prompt is switched on and "don't ask" is switched off, so closing must ask first.
    ''' ClosePage is a non-public instance method of C1DockingTab, so it is reached by reflection.
    ''' Answering No must show exactly one question and keep the page. Answering Yes must remove the
    ''' page.
    ''' </summary>
    <Fact> Public Sub ClosingAPatientTabAsksFirstAndNoKeepsIt()
        gPromptTabClosing = True
        gDontAskToCloseTab = False
        NewPatientTab("Close")
        Dim page = gMdiMainTab.SelectedTab
        Dim closePage = GetType(C1.Win.C1Command.C1DockingTab).GetMethod("ClosePage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim asked = Answering(Sub() closePage.Invoke(gMdiMainTab, {page}), DialogResult.No)
        Assert.Contains("Do you wish to leave this patient and close this patient's tab?", Assert.Single(asked))
        Assert.True(gMdiMainTab.TabPages.Contains(page))
        Answering(Sub() closePage.Invoke(gMdiMainTab, {page}), DialogResult.Yes)
        Assert.False(gMdiMainTab.TabPages.Contains(page))
    End Sub

    ''' <summary>
    ''' Each click flips the alerts flag, and the item's check mark must follow it. The second click
    ''' brings the flag back to its starting value, so the test works from either state and leaves
    ''' the flag as it found it.
    ''' </summary>
    <Fact> Public Sub KioskCheckInListeningToggles()
        Dim was As Boolean = gEmployeeKioskCheckInAlertsEnabled
        ClickMenu("ListenForKioskCheckinToolStripMenuItem")
        Assert.Equal(Not was, gEmployeeKioskCheckInAlertsEnabled)
        Assert.Equal(gEmployeeKioskCheckInAlertsEnabled, MenuItem("ListenForKioskCheckinToolStripMenuItem").Checked)
        ClickMenu("ListenForKioskCheckinToolStripMenuItem")
        Assert.Equal(was, gEmployeeKioskCheckInAlertsEnabled)
    End Sub

    ''' <summary>
    ''' OnKeyDown is protected on Form, so it is called by reflection on this test's Main. Ctrl+F12
    ''' flips the Debug menu's visibility. Ctrl+Shift+F12 must leave it as it is. A second Ctrl+F12
    ''' restores the starting state.
    ''' </summary>
    <Fact> Public Sub CtrlF12ShowsAndHidesTheDebugMenu()
        Dim keyDown = GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim was As Boolean = gDebugOptionsToolStripMenuItem.Visible
        keyDown.Invoke(main, {New KeyEventArgs(Keys.Control Or Keys.F12)})
        Assert.Equal(Not was, gDebugOptionsToolStripMenuItem.Visible)
        keyDown.Invoke(main, {New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.F12)})
        Assert.Equal(Not was, gDebugOptionsToolStripMenuItem.Visible)
        keyDown.Invoke(main, {New KeyEventArgs(Keys.Control Or Keys.F12)})
        Assert.Equal(was, gDebugOptionsToolStripMenuItem.Visible)
    End Sub

    ''' <summary>
    ''' gRunStandAlone is set to False for this test and set back to True in Finally. The message
    ''' log file keeps text from earlier runs. Only the text written after the length in before is
    ''' examined.
    ''' </summary>
    <Fact> Public Sub OpenInChirowriteRecordsTheWindowMessageForTheCurrentPatient()
        gRunStandAlone = False
        ' Only what this test adds to the log counts (the file outlives the run).
        Dim before As Integer = If(IO.File.Exists(WindowMessageLog), IO.File.ReadAllText(WindowMessageLog).Length, 0)
        ' Substring(before) keeps only what this test appended to the log.
        Dim written = Function() IO.File.ReadAllText(WindowMessageLog).Substring(before)
        Try
            ' With handle 4242, the PostMessage flag chooses the call. True must log a PostMessage
            ' line and False must log a SendMessage line. Both lines carry the patient id as
            ' wParam.
            gChirowriteHandle = 4242
            Dim patientId As Integer = NewPatientTab("Chiro")
            gUsePostMsgOpenPatCW = True
            ClickMenu("OpenInChirowriteToolStripMenuItem")
            gUsePostMsgOpenPatCW = False
            ClickMenu("OpenInChirowriteToolStripMenuItem")
            Dim log As String = written()
            ' The trailing space after the id stops a shorter id from matching a longer one:
            ' "wParam=12 " does not match "wParam=123".
            Assert.Contains("PostMessage hWnd=4242 msg=123123 wParam=" & patientId & " ", log)
            Assert.Contains("SendMessage hWnd=4242 msg=123123 wParam=" & patientId & " ", log)
            ' With handle 1, clicking for a new patient must log nothing carrying that patient's
            ' id.
            gChirowriteHandle = 1
            NewPatientTab("NoChiro")
            ClickMenu("OpenInChirowriteToolStripMenuItem")
            Assert.DoesNotContain("wParam=" & gnCurrentPatientId & " ", written())
        Finally
            gRunStandAlone = True
        End Try
    End Sub

    ''' <summary>
    ''' With edit permission off, the profile item must show exactly one refusal message and leave
    ''' the same tab selected. The permission is restored in Finally so later tests see it on.
    ''' </summary>
    <Fact> Public Sub PatientProfileNeedsEditPermission()
        gSecurityAllowEditPatient = False
        Try
            NewPatientTab("NoEdit")
            Dim page = gMdiMainTab.SelectedTab
            Assert.Contains("Access to this part of the system is not allowed.", Assert.Single(Answering(Sub() MenuItem("PatientProfileToolStripMenuItem").PerformClick())))
            Assert.Same(page, gMdiMainTab.SelectedTab)
        Finally
            gSecurityAllowEditPatient = True
        End Try
    End Sub

    ''' <summary>
    ''' Both provider flags are saved first and restored in Finally. With only Twilio on, a
    ''' MessageHistory2 tab is expected. With both on, MessageHistory is expected, so TouchSMS takes
    ''' precedence. With neither on, the tab count must not change.
    ''' </summary>
    <Fact> Public Sub SmsHistoryOpensTheEnabledProvidersHistory()
        Dim touch As Boolean = gTouchSMSEnabled, twilio As Boolean = gTwilioEnabled
        Try
            gTouchSMSEnabled = False : gTwilioEnabled = True
            ClickMenu("SMSHistoryToolStripMenuItem")
            Assert.IsType(Of SchedulerShared.MessageHistory2)(gMdiMainTab.SelectedTab.Controls(0))
            gTouchSMSEnabled = True
            ClickMenu("SMSHistoryToolStripMenuItem")
            Assert.IsType(Of SchedulerShared.MessageHistory)(gMdiMainTab.SelectedTab.Controls(0))
            gTouchSMSEnabled = False : gTwilioEnabled = False
            Dim count As Integer = gMdiMainTab.TabPages.Count
            ClickMenu("SMSHistoryToolStripMenuItem")
            Assert.Equal(count, gMdiMainTab.TabPages.Count)
        Finally
            gTouchSMSEnabled = touch : gTwilioEnabled = twilio
        End Try
    End Sub

    ''' <summary>
    ''' The exception handler is called directly with no sender, and its dialog is answered Ignore.
    ''' The exception text must appear in exactly one shown message. With gLogAllErrors on, the text
    ''' must also appear in errors.log in the application's base directory. That file may hold older
    ''' entries, so only containment is checked.
    ''' </summary>
    <Fact> Public Sub UnexpectedErrorIsShownAndLogged()
        gLogAllErrors = True
        Dim shown = Answering(Sub() Call New RenlaRex.CustomExceptionHandler().OnThreadException(Nothing, New Threading.ThreadExceptionEventArgs(New InvalidOperationException("menu test failure 77"))), DialogResult.Ignore)
        Assert.Contains("menu test failure 77", Assert.Single(shown))
        Assert.Contains("menu test failure 77", IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "errors.log")))
    End Sub

    ''' <summary>
    ''' While a confirmation run is flagged as running, the menu item must answer with exactly one
    ''' message saying so. The flag is cleared in Finally.
    ''' </summary>
    <Fact> Public Sub ConfirmationTextsAreRefusedWhileARunIsGoingOn()
        gSendConfirmationTextIsRunning = True
        Try
            Assert.Contains("SendConfirmationText is currently running", Assert.Single(Answering(Sub() MenuItem("SendConfirmationTextsToolStripMenuItem").PerformClick())))
        Finally
            gSendConfirmationTextIsRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' Single fails if zero or more than one About form is open. The form is closed afterwards so
    ''' later lookups by type still find a single form.
    ''' </summary>
    <Fact> Public Sub AboutOpensOnTop()
        ClickMenu("AboutToolStripMenuItem")
        Dim about = Application.OpenForms.OfType(Of RenlaRex.About)().Single()
        Assert.True(about.TopMost)
        about.Close()
    End Sub
End Class
