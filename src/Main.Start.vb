Imports melralin.solutions.swdbhelper.dbHelper
Imports melralin.solutions.globals
Imports melralin.solutions.forms.utilities.DbHelp
Imports System.Data.SqlClient
Imports melralin.solutions.chirowrite
Imports SchedulerShared
Imports SchedulerGlobals

Partial Public Class Main

  ''' <summary>
  ''' Created with Main before the constructor body runs; its C1Schedule1 control becomes gScheduler
  ''' during setup below.
  ''' </summary>
  Dim frmScheduler As New Schedule
  ''' <summary>
  ''' WithEvents on the current AppDomain lets m_appDomain_UnhandledException see exceptions from
  ''' any thread, not only those raised on the UI thread that CustomExceptionHandler receives.
  ''' </summary>
  Dim WithEvents m_appDomain As AppDomain = AppDomain.CurrentDomain

  Public Sub New()
    ' Register the custom handler
    Dim eh As New CustomExceptionHandler
    ' Registered before the logon dialog and InitializeComponent, so exceptions thrown in the
    ' logon dialog's event handlers already reach the custom dialog.
    AddHandler Application.ThreadException, AddressOf eh.OnThreadException

    'logon
    If gRunStandAlone Then
      ' The logon opens the shared connections and sets the employee, security and office globals;
      ' its outcome reaches this constructor only through gbLogonOk.
      Dim logonForm As New RenlaRex.Logon

      logonForm.StartPosition = FormStartPosition.CenterScreen
      ' ShowDialog blocks until the logon closes, whether by Logon, Cancel or the title-bar close
      ' box.
      logonForm.ShowDialog()

    Else
      'get passed in command line values from chirowrite
      'relevant only for chirowrite integration
      Dim strArg As String

      ' Arguments are positional: 0 is the mode word, 1 the employee id, 2 the security id, 3 the
      ' office id and 4 a handle; each later one is read only if present, and a non-numeric value
      ' leaves its global unchanged.
      If My.Application.CommandLineArgs.Count > 0 Then
        strArg = My.Application.CommandLineArgs.Item(0).ToString()

        'allow access to parameter or 4x4 mode
        If strArg = "Mode4x4" Then
          ' Only this exact first argument sets bOkToContinue; without it a non-standalone start
          ' is refused below.
          bOkToContinue = True
        End If

        If My.Application.CommandLineArgs.Count > 1 Then
          strArg = My.Application.CommandLineArgs.Item(1).ToString()
          If IsNumeric(strArg) Then
            ' IsNumeric accepts values Convert.ToInt32 rejects, e.g. "3000000000" (overflow) or
            ' "1.5" (format), so such an argument throws here.
            gnEmployeeId = Convert.ToInt32(strArg)
          End If
        End If

        If My.Application.CommandLineArgs.Count > 2 Then
          strArg = My.Application.CommandLineArgs.Item(2).ToString()
          If IsNumeric(strArg) Then
            gSecurityId = Convert.ToInt32(strArg)
          End If
        End If

        If My.Application.CommandLineArgs.Count > 3 Then
          strArg = My.Application.CommandLineArgs.Item(3).ToString()
          If IsNumeric(strArg) Then
            gSystemOfficeId = Convert.ToInt32(strArg)
          End If
        End If

        'new system (rev 2.17) parameter passed in from Chirowrite
        'which holds chirowrite handle for cross application calls
        ' only care if there is a valid number in the arguement
        If My.Application.CommandLineArgs.Count > 4 Then
          strArg = My.Application.CommandLineArgs.Item(4).ToString()
          If IsNumeric(strArg) Then
            gChirowriteHandle = Convert.ToInt32(strArg)
          End If
        End If

      End If
    End If

    ' Standalone runs skip this check; their gate is gbLogonOk instead.
    If Not gRunStandAlone Then
      If Not bOkToContinue Then
        MessageBox.Show("Scheduler cannot be started. Code 1125.")
        ' Application.Exit returns to this constructor, which carries on; the flag test below then
        ' skips all setup because neither flag is set.
        Application.Exit()
      End If
    End If

    'continue from logon screen
    If bOkToContinue Or gbLogonOk Then
      InitializeComponent()

      ' The trailing backslash lets file names be appended directly, e.g. a start path C:\App
      ' becomes C:\App\.
      gApplicationExeDirectory = Application.StartupPath & "\"
      LoadTabColors()

      ' Copying the menu items into globals lets other code, including the tab-change handler
      ' below, enable or hide them without a reference to this form.
      gAdministrationToolStripMenuItem = AdministrationToolStripMenuItem

      gFeeHistoryToolStripItem = FeeHistoryToolStripMenuItem
      gPatientPaymentToolStripItem = PatientPaymentToolStripMenuItem
      gAppointmentHistoryStripItem = AppointmentHistoryToolStripMenuItem
      gPatientImagesStripItem = PatientImagesToolStripMenuItem
      gPatientPrintSignaturesStripItem = PatientPrintSignaturesToolStripMenuItem
      gPatientLogInHistoryStripItem = PatientLogInHistoryToolStripMenuItem
      gPatientTransactionsStripItem = TransactionBillingToolStripMenuItem
      gToDoListStripItem = ToDoListToolStripMenuItem

      gPatientRelationsToolStripMenuItem = PatientRelationsToolStripMenuItem
      gMembershipsToolStripMenuItem = MembershipsToolStripMenuItem
      gPatientProfileStripItem = PatientProfileToolStripMenuItem
      gSendMessageNowToolStripItem = SendMessageNowToolStripMenuItem

      gSecurityToolStripMenuItem = SecurityToolStripMenuItem
      gSystemDefaultsToolStripMenuItem = SystemDefaultsToolStripMenuItem
      gBackupRestoreToolStripMenuItem = BackupRestoreToolStripMenuItem
      gOnlineAccountToolStripMenuItem = OnlineAccountToolStripMenuItem
      gBillingToolStripMenuItem = BillingToolStripMenuItem
      gInsuranceBillingToolStripMenuItem = InsuranceToolStripMenuItem
      gBillingPatientToolStripMenuItem = BillingPatientToolStripMenuItem
      gCreditCardToolStripMenuItem = CreditCardToolStripMenuItem

      gNotesToolStripMenuItem = NotesToolStripMenuItem
      gPatientSummaryToolStripMenuItem = PatientSummaryToolStripMenuItem
      gOpenInChirowriteToolStripMenuItem = OpenInChirowriteToolStripMenuItem
      gEmployeeToolStripMenuItem = EmployeesToolStripMenuItem
      gBillingCodesToolStripMenuItem = BillingCodesToolStripMenuItem
      gSMSMessageHistoryToolStripMenuItem = SMSHistoryToolStripMenuItem
      gPatientSMSMessageHistoryToolStripMenuItem = PatientSMSHistoryToolStripMenuItem
      gListenForKioskCheckinToolStripMenuItem = ListenForKioskCheckinToolStripMenuItem
      gTasksToolStripMenuItem = TasksToolStripMenuItem
      gMessagingLogStringMenuItem = MessagingLogToolStripMenuItem

      ' Ctrl+F12 in Main_KeyDown toggles the debug menu through this global.
      gDebugOptionsToolStripMenuItem = DebugOptionsToolStripMenuItem

      ' When launched by another program, security, defaults and backup are hidden and the open-in
      ' item is shown; standalone runs keep the designer's visibility.
      If Not gRunStandAlone Then
        gSecurityToolStripMenuItem.Visible = False
        gSystemDefaultsToolStripMenuItem.Visible = False
        gBackupRestoreToolStripMenuItem.Visible = False
        gOpenInChirowriteToolStripMenuItem.Visible = True
      End If

      ' Must be set before AddNewTabPage below and before any tab change, since
      ' MdiMainTab_SelectedIndexChanging and the patient menu handlers read gMdiMainTab.
      gMdiMainTab = MdiMainTab

      gSchedulerForm = frmScheduler
      ' The same control object reaches the settings dialog, the debug menu items and the
      ' tab-change handler.
      gScheduler = frmScheduler.C1Schedule1
      gSchedulerReports = New SchedulerReports()

      ' The schedule form goes in as a tab with patient id 0; the tab-change handler treats index
      ' 0 and the text "Scheduler" as this tab.
      AddNewTabPage(gSchedulerForm, Nothing, 0, False)
    End If

  End Sub

  Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    Me.Close()
  End Sub

  Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
    ' The settings dialog receives gScheduler itself rather than the Schedule form.
    Dim frmPrefrences As New ScheduleSettings(gScheduler)

    frmPrefrences.StartPosition = FormStartPosition.CenterScreen
    frmPrefrences.ShowDialog()

  End Sub

  ''' <summary>
  ''' Wired to the office reports item by its Handles clause, whatever the method name says.
  ''' </summary>
  Private Sub ReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeReportsToolStripMenuItem.Click
    Dim sr As SchedulerShared.Reports = New SchedulerShared.Reports

    sr.StartPosition = FormStartPosition.CenterScreen
    sr.ShowDialog()

  End Sub

  Private Sub VisitReasonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitReasonsToolStripMenuItem.Click
    Dim vt As New melralin.solutions.chirowrite.administration.VisitType

    vt.StartPosition = FormStartPosition.CenterScreen
    vt.ShowDialog()

  End Sub

  Private Sub FeeHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeeHistoryToolStripMenuItem.Click
    Dim cPatientId As Integer

    'set patient id to current id but if a patient tab is selected use the patients id
    cPatientId = gnCurrentPatientId

    ' Tag is compared late-bound, so a Tag of 0 or an empty string also equals Nothing and keeps
    ' gnCurrentPatientId; e.g. Tag 42 opens patient 42, Tag 0 keeps the current patient.
    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    ' The tab title comes from gnCurrentPatientName while the id may come from the Tag.
    Dim pFeeHistory = New melralin.solutions.chirowrite.patient.PatientFeeHistory(cPatientId, 0)

    AddNewTabPage(pFeeHistory, gnCurrentPatientName, cPatientId, False)
  End Sub

  Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
    Dim ab As About = New About

    ' Shown modeless and TopMost, so it stays above the main window while that window remains
    ' usable.
    ab.TopMost = True
    ab.StartPosition = FormStartPosition.CenterScreen
    ab.Show()
  End Sub

  Private Sub PatientPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientPaymentToolStripMenuItem.Click
    Dim cPatientId As Integer = gnCurrentPatientId
    Dim cCaseId As Integer = 0

    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    ' The case passed in is the global current case, not one derived from the tab.
    Dim pPatientPayment = New melralin.solutions.chirowrite.patient.PatientPayment(cPatientId, gnCurrentCaseId, 0, 0, 0, False, False)

    AddNewTabPage(pPatientPayment, gnCurrentPatientName, cPatientId, False)

  End Sub

  Private Sub AppointmentHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppointmentHistoryToolStripMenuItem.Click
    Dim cPatientId As Integer = gnCurrentPatientId

    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    Dim pAppointments = New melralin.solutions.chirowrite.patient.ViewAppointments(cPatientId)

    AddNewTabPage(pAppointments, gnCurrentPatientName, cPatientId, False)

  End Sub

  Private Sub PatientImagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientImagesToolStripMenuItem.Click
    Dim cPatientId As Integer = gnCurrentPatientId

    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    Dim pPatientImages = New melralin.solutions.chirowrite.patient.PatientImages(cPatientId, 0)

    AddNewTabPage(pPatientImages, gnCurrentPatientName, cPatientId, False)

  End Sub

  ''' <summary>
  ''' Runs while the selection is still changing, so the incoming tab is read through e.NewIndex
  ''' rather than SelectedTab.
  ''' </summary>
  Private Sub MdiMainTab_SelectedIndexChanging(ByVal sender As Object, ByVal e As C1.Win.C1Command.SelectedIndexChangingEventArgs) Handles MdiMainTab.SelectedIndexChanging
    'this checks the new selected index and adjusts the 
    '   any patient related menu options or toolbar buttons 
    'under scheduler tab switch then sets current patient to 0 and hides any patient info accordingly

    Dim dReader As SqlDataReader
    Dim cSQL As String

    ' A negative index is ignored, so patient globals and menu states keep their previous values.
    If e.NewIndex < 0 Then Exit Sub

    ' The scheduler tab is found here by its text, while the menu block below keys on index 0; the
    ' two agree only while the scheduler tab is first and titled "Scheduler".
    If gMdiMainTab.TabPages(e.NewIndex).Text = "Scheduler" Then
      'scheduler tab prevent closing
      gMdiMainTab.CanCloseTabs = False

      ' CInt turns a Nothing Tag into 0, so with no single appointment selected there is no
      ' current patient.
      gnCurrentPatientId = CInt(gMdiMainTab.TabPages(e.NewIndex).Tag)
      ' The name is the tab text until a selected appointment replaces it.
      gnCurrentPatientName = gMdiMainTab.TabPages(e.NewIndex).Text

      'determine the current selected patient from the selected appointment 
      'if there is a selected appointment then use the patient to populate the patient tab stuff
      If gScheduler.SelectedAppointments.Count = 1 Then
        If Not gScheduler.SelectedAppointments(0) Is Nothing Then
          Try
            ' The appointment's first key value is used as appointment_id, and CInt keeps the
            ' value spliced into the query an integer; the join returns that appointment's patient
            ' id and first and last names.
            cSQL = "select a.patient_id, b.first_name, b.last_name from appointments a, patient b where a.appointment_id=" & CInt(gScheduler.SelectedAppointments(0).Key(0)).ToString & " and b.patient_id=a.patient_id "
            dReader = ExecuteReader(gDBConnection1, CommandType.Text, cSQL)
            ' If several rows come back, the last one sets the patient.
            While dReader.Read
              gnCurrentPatientId = intNullToEmpty(dReader("patient_id"))
              gnCurrentPatientName = sNullToEmpty(dReader("first_name")) & " " & sNullToEmpty(dReader("last_name"))
            End While
            ' Closing the reader frees gDBConnection1 for the next command on it.
            dReader.Close()
          Catch ex As Exception
            ' Both messages appear, the second with the full exception text; the patient values
            ' from the tab are kept.
            MessageBox.Show("Unable to update selected patient. Error 1104.")
            MessageBox.Show(ex.ToString)
          End Try
        End If
      End If
    Else
      ' Tabs other than the scheduler may be closed, and MdiMainTab_TabPageClosing may still ask
      ' first.
      gMdiMainTab.CanCloseTabs = True

      gnCurrentPatientId = CInt(gMdiMainTab.TabPages(e.NewIndex).Tag)
      gnCurrentPatientName = gMdiMainTab.TabPages(e.NewIndex).Text
    End If
    'rearrange tool strip buttons and menu options for patient/appointments
    If e.NewIndex = 0 Then
      If gScheduler.SelectedAppointments.Count = 0 Then
        'fees
        gFeeHistoryToolStripItem.Enabled = False
        gPatientPaymentToolStripItem.Enabled = False
        gAppointmentHistoryStripItem.Enabled = False
        gPatientImagesStripItem.Enabled = False
        gPatientPrintSignaturesStripItem.Enabled = False
        gPatientLogInHistoryStripItem.Enabled = False
        gPatientTransactionsStripItem.Enabled = False
        gPatientRelationsToolStripMenuItem.Enabled = False
        gPatientProfileStripItem.Enabled = False
        gMembershipsToolStripMenuItem.Enabled = False
        gSendMessageNowToolStripItem.Enabled = False
        gBillingPatientToolStripMenuItem.Enabled = False
        gCreditCardToolStripMenuItem.Enabled = False
        gNotesToolStripMenuItem.Enabled = False
        gPatientSummaryToolStripMenuItem.Enabled = False
        gOpenInChirowriteToolStripMenuItem.Enabled = False
        gPatientSMSMessageHistoryToolStripMenuItem.Enabled = False
        gTasksToolStripMenuItem.Enabled = False
        gMessagingLogStringMenuItem.Enabled = False
      Else
        gAppointmentHistoryStripItem.Enabled = True
        gPatientPaymentToolStripItem.Enabled = True
        gFeeHistoryToolStripItem.Enabled = True
        gPatientImagesStripItem.Enabled = True
        gPatientPrintSignaturesStripItem.Enabled = True
        gPatientLogInHistoryStripItem.Enabled = True
        gPatientTransactionsStripItem.Enabled = True
        gPatientRelationsToolStripMenuItem.Enabled = True
        gPatientProfileStripItem.Enabled = True
        gMembershipsToolStripMenuItem.Enabled = True
        gSendMessageNowToolStripItem.Enabled = True
        gBillingPatientToolStripMenuItem.Enabled = True
        gCreditCardToolStripMenuItem.Enabled = True
        gNotesToolStripMenuItem.Enabled = True
        gPatientSummaryToolStripMenuItem.Enabled = True
        gOpenInChirowriteToolStripMenuItem.Enabled = True
        gPatientSMSMessageHistoryToolStripMenuItem.Enabled = True
        gTasksToolStripMenuItem.Enabled = True
        gMessagingLogStringMenuItem.Enabled = True
      End If
    ElseIf (gMdiMainTab.TabPages(e.NewIndex).Tag = Nothing) Or (gMdiMainTab.TabPages(e.NewIndex).Tag = 0) Then
      'fees
      gFeeHistoryToolStripItem.Enabled = False
      ' This branch is for a later tab whose Tag equals Nothing or 0 under late binding, so a
      ' missing, empty or zero Tag disables every patient item.
      gPatientPaymentToolStripItem.Enabled = False
      gAppointmentHistoryStripItem.Enabled = False
      gPatientImagesStripItem.Enabled = False
      gPatientPrintSignaturesStripItem.Enabled = False
      gPatientLogInHistoryStripItem.Enabled = False
      gPatientTransactionsStripItem.Enabled = False
      gPatientRelationsToolStripMenuItem.Enabled = False
      gPatientProfileStripItem.Enabled = False
      gMembershipsToolStripMenuItem.Enabled = False
      gSendMessageNowToolStripItem.Enabled = False
      gBillingPatientToolStripMenuItem.Enabled = False
      gCreditCardToolStripMenuItem.Enabled = False
      gNotesToolStripMenuItem.Enabled = False
      gPatientSummaryToolStripMenuItem.Enabled = False
      gOpenInChirowriteToolStripMenuItem.Enabled = False
      gPatientSMSMessageHistoryToolStripMenuItem.Enabled = False
      gTasksToolStripMenuItem.Enabled = False
      gMessagingLogStringMenuItem.Enabled = False
    Else
      'any other tab
      gAppointmentHistoryStripItem.Enabled = True
      ' Any other tab has a Tag that is neither Nothing nor 0, so every patient item is enabled.
      gPatientPaymentToolStripItem.Enabled = True
      gFeeHistoryToolStripItem.Enabled = True
      gPatientImagesStripItem.Enabled = True
      gPatientPrintSignaturesStripItem.Enabled = True
      gPatientLogInHistoryStripItem.Enabled = True
      gPatientTransactionsStripItem.Enabled = True
      gPatientRelationsToolStripMenuItem.Enabled = True
      gPatientProfileStripItem.Enabled = True
      gMembershipsToolStripMenuItem.Enabled = True
      gSendMessageNowToolStripItem.Enabled = True
      gBillingPatientToolStripMenuItem.Enabled = True
      gCreditCardToolStripMenuItem.Enabled = True
      gNotesToolStripMenuItem.Enabled = True
      gPatientSummaryToolStripMenuItem.Enabled = True
      gOpenInChirowriteToolStripMenuItem.Enabled = True
      gPatientSMSMessageHistoryToolStripMenuItem.Enabled = True
      gTasksToolStripMenuItem.Enabled = True
      gMessagingLogStringMenuItem.Enabled = True
    End If
  End Sub

  Public Sub m_appDomain_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs) Handles m_appDomain.UnhandledException
    Dim x As Exception

    x = DirectCast(e.ExceptionObject, Exception)
    ' Shows the full exception text, stack trace included; this handler does not end the
    ' application itself.
    MessageBox.Show(x.ToString, "MyAppDomainUEHandler")
  End Sub

  Private Sub MdiMainTab_TabPageClosing(ByVal sender As Object, ByVal e As C1.Win.C1Command.TabPageCancelEventArgs) Handles MdiMainTab.TabPageClosing
    'prompt only if ...
    '   a.e.TabPage.Tag=nothing means that it is not a patient tab (scheduler)
    '     it is 0 if its a patient tab with new patient...
    '   b.is applicaple form open 
    '   c.global option is set to true
    Dim dr As Windows.Forms.DialogResult

    ' A prompt needs all three: the option on, a Tag above 0, and gDontAskToCloseTab off; e.g. Tag
    ' 42 prompts, while Tag 0 or Nothing closes without asking.
    If gPromptTabClosing Then
      ' Under late binding a Nothing Tag also compares as 0 here, so tabs without a patient fail
      ' both tests.
      If Not e.TabPage.Tag = Nothing And
         Not e.TabPage.Tag <= 0 Then
        'patient tab closing
        If Not gDontAskToCloseTab Then
          dr = MessageBox.Show("Do you wish to leave this patient and close this patient's tab?", "Validation?", MessageBoxButtons.YesNo)

          If DialogResult.No = dr Then
            ' No keeps the tab open; Yes lets the close go ahead.
            e.Cancel = True
          End If
        End If
      End If
    End If

  End Sub

  Private Sub PatientLogInHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientLogInHistoryToolStripMenuItem.Click
    Dim ps As SchedulerShared.PatientSignatues
    Dim cPatientId As Integer = gnCurrentPatientId

    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    ' The second argument picks the view: the log-in history items pass 2 and the print-signature
    ' items pass 1, while the modal versions opened from the other menus pass patient 0.
    ps = New SchedulerShared.PatientSignatues(cPatientId, 2)

    AddNewTabPage(ps, gnCurrentPatientName, cPatientId, False)
  End Sub

  Private Sub LogInHistoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogInHistoryToolStripMenuItem1.Click
    Dim ps As SchedulerShared.PatientSignatues = New SchedulerShared.PatientSignatues(0, 2)

    ps.StartPosition = FormStartPosition.CenterScreen
    ps.ShowDialog()
  End Sub

  Private Sub PatientPrintSignaturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientPrintSignaturesToolStripMenuItem.Click
    Dim ps As SchedulerShared.PatientSignatues
    Dim cPatientId As Integer = gnCurrentPatientId

    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    ps = New SchedulerShared.PatientSignatues(cPatientId, 1)

    AddNewTabPage(ps, gnCurrentPatientName, cPatientId, False)
  End Sub

  Private Sub PrintSignaturesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSignaturesToolStripMenuItem1.Click
    Dim ps As SchedulerShared.PatientSignatues = New SchedulerShared.PatientSignatues(0, 1)

    ps.StartPosition = FormStartPosition.CenterScreen
    ps.ShowDialog()
  End Sub

  Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Forces Cancel to False, so this handler never blocks closing.
    e.Cancel = False
  End Sub

  Private Sub PatientRelationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientRelationsToolStripMenuItem.Click
    Dim pr As SchedulerShared.PatientRelations
    Dim cPatientId As Integer = gnCurrentPatientId

    If gMdiMainTab.SelectedTab.Tag <> Nothing Then
      cPatientId = CInt(gMdiMainTab.SelectedTab.Tag)
    End If

    ' The name is read from the global before the form is built, and the same global titles the
    ' tab.
    Dim sPatientName As String = gnCurrentPatientName

    pr = New SchedulerShared.PatientRelations(cPatientId, sPatientName)

    AddNewTabPage(pr, gnCurrentPatientName, cPatientId, False)
  End Sub

  Private Sub RelationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelationsToolStripMenuItem.Click
    Dim srl As New SchedulerShared.Relations

    srl.StartPosition = FormStartPosition.CenterScreen
    srl.ShowDialog()

  End Sub

  Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Close does not leave this handler, so the title, auditing and kiosk steps below still run.
    If Not bOkToContinue And Not gbLogonOk Then
      Me.Close()
    End If

    ' A non-empty override is appended to the title, e.g. title X becomes "X - Test" for an
    ' override of Test.
    If gDBNameOverride <> "" Then
      Me.Text = Me.Text & " - " & gDBNameOverride
    End If

    ' Auditing is switched on only here, once start-up has finished.
    gEnableAuditing = True

    If gEmployeeKioskCheckInAlertsEnabled Then
      ' PerformClick runs the kiosk listener's menu handler as a click would, so automatic and
      ' manual starts share one path.
      ListenForKioskCheckinToolStripMenuItem.PerformClick()
    End If

  End Sub

  Private Sub mmuSchedulerOnlineHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuSchedulerOnlineHelp.Click
    ' Process.Start with a web address opens it in the default browser.
    System.Diagnostics.Process.Start("http://www.scheduler-vendor.example/scheduler/index.htm")
  End Sub

  Private Sub mmuJoinAMeetingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuJoinAMeetingToolStripMenuItem.Click
    System.Diagnostics.Process.Start("http://www.gotomeeting.com")
  End Sub

  Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click

  End Sub

End Class
