' Handles the main window's menu commands by building the matching screen and showing it in one of
' three ways. Most become centered modal dialogs through ShowDialog, two schedule reports become
' centered, top-most previews through Show, and the rest become tabs passed to
' globals.AddNewTabPage with a caption and an id. Patient-specific commands pick the patient the
' same way: they start from gnCurrentPatientId and switch to the Tag of gMdiMainTab's selected tab
' when that Tag is not equal to Nothing. Global flags such as gSecurityAllowEditPatient,
' gRunStandAlone, gTouchSMSEnabled and gTwilioEnabled decide whether some commands act at all, and
' the kiosk toggle writes one of those flags back.
Imports System.Data.SqlClient
Imports swimplant
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports melralin.solutions.globals
Imports SchedulerGlobals
Imports SchedulerShared
Imports sw.licencing
Imports sw.errors
Imports C1.C1Report

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Menu Controls"
    ''' <summary>
    ''' Opens the daily schedule preview without blocking the main window. The report layout comes
    ''' from globals.gSchedulerReports for the same report type given to the viewer, so both
    ''' arguments must change together if the type is ever changed.
    ''' </summary>
    Private Sub PrintDailyScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim reportPreview As SchedulerShared.ReportViewer = New SchedulerShared.ReportViewer(0, Nothing, Nothing, SchedulerShared.ReportViewer.ReportType.DailySchedule, 0, Nothing, False, False, False, 0, globals.gSchedulerReports.GetC1Report(SchedulerShared.ReportViewer.ReportType.DailySchedule), False, False)

        reportPreview.StartPosition = FormStartPosition.CenterScreen
        ' Show returns at once and leaves the main form usable, so TopMost is what keeps this
        ' non-modal preview above it.
        reportPreview.TopMost = True

        reportPreview.Show()
    End Sub
    ''' <summary>
    ''' Same pattern as the daily schedule, with WeekSchedule used both as the viewer's report type
    ''' and as the key for the layout lookup.
    ''' </summary>
    Private Sub PrintWeekScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim reportPreview As SchedulerShared.ReportViewer = New SchedulerShared.ReportViewer(0, Nothing, Nothing, SchedulerShared.ReportViewer.ReportType.WeekSchedule, 0, Nothing, False, False, False, 0, globals.gSchedulerReports.GetC1Report(SchedulerShared.ReportViewer.ReportType.WeekSchedule), False, False)

        reportPreview.StartPosition = FormStartPosition.CenterScreen
        reportPreview.TopMost = True

        reportPreview.Show()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks this handler until the SMS provider screen is closed, as it does for every
    ''' dialog opened in this region.
    ''' </summary>
    Private Sub SMSProvidersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSProvidersToolStripMenuItem.Click
        Dim frmSmsProviders As New SchedulerShared.SmsProviders
        frmSmsProviders.StartPosition = FormStartPosition.CenterScreen
        frmSmsProviders.ShowDialog()
    End Sub

    ''' <summary>
    ''' Resolves the patient id, builds the transaction screen for that id, and opens it as a tab
    ''' rather than a dialog.
    ''' </summary>
    Private Sub TransactionBillingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransactionBillingToolStripMenuItem.Click
        Dim PatientTransactionForm As SchedulerShared.PatientTransactions
        Dim PatientId As Integer = gnCurrentPatientId
        ' Tag is an Object, so this comparison is late-bound, and under Visual Basic rules a Tag
        ' of 0 or an empty string also compares equal to Nothing. Example: with current patient
        ' 42, a selected tab tagged 17 gives 17, while a Tag of Nothing or 0 keeps 42.
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag
        PatientTransactionForm = New SchedulerShared.PatientTransactions(PatientId)
        ' The tab caption always uses gnCurrentPatientName, even when the id came from the tab
        ' Tag. The last argument is False in every AddNewTabPage call in this region.
        globals.AddNewTabPage(PatientTransactionForm, gnCurrentPatientName, PatientId, False)
    End Sub

    ''' <summary>
    ''' Opens the ENotifyRegister form from this project as a modal dialog; it takes no patient or
    ''' mode argument.
    ''' </summary>
    Private Sub ENotfyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ENotfyToolStripMenuItem.Click
        Dim ENotifyRegisterForm As New ENotifyRegister
        ENotifyRegisterForm.StartPosition = FormStartPosition.CenterScreen
        ENotifyRegisterForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The Tasks form here is a plain modal dialog. The patient and office task views further down
    ''' are OfficeTasks tabs instead.
    ''' </summary>
    Private Sub ToDoListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToDoListToolStripMenuItem.Click
        Dim ToDoForm As New Tasks
        ToDoForm.StartPosition = FormStartPosition.CenterScreen
        ToDoForm.ShowDialog()
    End Sub

    Private Sub ReportDesignerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Custom reports open as a modal dialog with no arguments. This differs from the report
    ''' previews above, which take a report type and a layout.
    ''' </summary>
    Private Sub CustomReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomReportsToolStripMenuItem.Click
        Dim CustomReportForm As SchedulerShared.CustomReports = New SchedulerShared.CustomReports
        CustomReportForm.StartPosition = FormStartPosition.CenterScreen
        CustomReportForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens this project's Membership form modally. MembershipsToolStripMenuItem below opens the
    ''' patient-specific SchedulerShared.PatientMembership as a tab instead.
    ''' </summary>
    Private Sub mmuMemberships_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuMemberships.Click
        Dim MembershipsMess As New Membership
        MembershipsMess.StartPosition = FormStartPosition.CenterScreen
        MembershipsMess.ShowDialog()

    End Sub
    ''' <summary>
    ''' Uses the same Tag-or-current-patient resolution as the other patient commands, then opens
    ''' the membership screen for that id as a tab.
    ''' </summary>
    Private Sub MembershipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MembershipsToolStripMenuItem.Click
        Dim MembershipsMess As SchedulerShared.PatientMembership
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag
        MembershipsMess = New SchedulerShared.PatientMembership(PatientId)
        globals.AddNewTabPage(MembershipsMess, gnCurrentPatientName, PatientId, False)
    End Sub

    ''' <summary>
    ''' The billing code, image type and service type editors take no arguments. Each blocks this
    ''' handler until it is closed.
    ''' </summary>
    Private Sub BillingCodesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillingCodesToolStripMenuItem.Click
        Dim frmCptcodes As New melralin.solutions.chirowrite.administration.CptCodes
        frmCptcodes.StartPosition = FormStartPosition.CenterScreen
        frmCptcodes.ShowDialog()
    End Sub

    Private Sub ImageTypesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageTypesToolStripMenuItem.Click
        Dim frmImageTypes As New melralin.solutions.chirowrite.administration.ImageType
        frmImageTypes.StartPosition = FormStartPosition.CenterScreen
        frmImageTypes.ShowDialog()
    End Sub

    Private Sub ServiceTypesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceTypesToolStripMenuItem.Click
        Dim ServiceTypes As New SchedulerShared.ServiceTypes()
        ServiceTypes.StartPosition = FormStartPosition.CenterScreen
        ServiceTypes.ShowDialog()
    End Sub

    ''' <summary>
    ''' The edit permission is checked before any patient state is read. When it is denied, the user
    ''' gets a message and no tab is created.
    ''' </summary>
    Private Sub PatientProfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientProfileToolStripMenuItem.Click
        If gSecurityAllowEditPatient = False Then
            MessageBox.Show("Access to this part of the system is not allowed.  See your system administrator for access.")
            Exit Sub
        End If
        Dim PeditID As Integer = gnCurrentPatientId
        Dim PName As String = gnCurrentPatientName

        ' Only the id may come from the tab Tag; PName stays the current patient's name and is
        ' passed both to PatientEdit and as the tab caption.
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PeditID = gMdiMainTab.SelectedTab.Tag
        globals.AddNewTabPage(New melralin.solutions.chirowrite.patient.PatientEdit(PeditID, PName), PName, PeditID, False)

    End Sub
    ''' <summary>
    ''' Membership payments open as an office-wide modal dialog with no patient argument.
    ''' </summary>
    Private Sub MembershipPaymentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MembershipPaymentsToolStripMenuItem.Click
        Dim MembershipPaymentsF As SchedulerShared.MembershipPayments = New SchedulerShared.MembershipPayments
        MembershipPaymentsF.StartPosition = FormStartPosition.CenterScreen
        MembershipPaymentsF.ShowDialog()

    End Sub

    ''' <summary>
    ''' The X-Charge account editor is always opened with its ADD method from this menu; no other
    ''' Method value is used here.
    ''' </summary>
    Private Sub XChargeSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XChargeSetupToolStripMenuItem.Click
        Dim XChargeE As SchedulerShared.XChargeAccountEdit
        XChargeE = New SchedulerShared.XChargeAccountEdit(XChargeAccountEdit.Method.ADD)
        XChargeE.StartPosition = FormStartPosition.CenterScreen
        XChargeE.ShowDialog()


    End Sub

    ''' <summary>
    ''' The Messenger is built first so that IsOkToShowForm can be asked whether it should appear.
    ''' The tab is added only when that returns True; otherwise the constructed form is just left
    ''' unshown.
    ''' </summary>
    Private Sub SendMessageNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMessageNowToolStripMenuItem.Click
        Dim frmMessenger As SchedulerShared.Messenger
        Dim PatientId As Integer = gnCurrentPatientId
        Dim PatientName As String = gnCurrentPatientName

        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag
        frmMessenger = New SchedulerShared.Messenger(PatientId)
        Dim showForm = frmMessenger.IsOkToShowForm()

        If showForm Then
            globals.AddNewTabPage(frmMessenger, PatientName, PatientId, False)
        End If
    End Sub

    ''' <summary>
    ''' The waiting list opens as a modal dialog, not as a tab.
    ''' </summary>
    Private Sub WishListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WishListToolStripMenuItem.Click
        Dim WaitingListsF As WaitingList
        WaitingListsF = New WaitingList
        WaitingListsF.StartPosition = FormStartPosition.CenterScreen
        WaitingListsF.ShowDialog()

    End Sub

    ''' <summary>
    ''' The employee, office, backup, security and system default administration screens below all
    ''' follow one pattern: construct, center, then ShowDialog.
    ''' </summary>
    Private Sub EmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesToolStripMenuItem.Click
        Dim frmEmployees As New melralin.solutions.chirowrite.administration.Employees()
        frmEmployees.StartPosition = FormStartPosition.CenterScreen
        frmEmployees.ShowDialog()
    End Sub

    Private Sub OfficesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficesToolStripMenuItem.Click
        Dim frmOffice As New melralin.solutions.chirowrite.administration.Office
        frmOffice.StartPosition = FormStartPosition.CenterScreen
        frmOffice.ShowDialog()

    End Sub

    Private Sub BackupRestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupRestoreToolStripMenuItem.Click
        Dim frmBackup As New melralin.solutions.chirowrite.administration.Backup
        frmBackup.StartPosition = FormStartPosition.CenterScreen
        frmBackup.ShowDialog()

    End Sub

    Private Sub SecurityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecurityToolStripMenuItem.Click
        Dim frmGSecurity As New melralin.solutions.chirowrite.administration.GroupSecurity
        frmGSecurity.StartPosition = FormStartPosition.CenterScreen
        frmGSecurity.ShowDialog()

    End Sub

    ''' <summary>
    ''' KioskSettings is constructed with 1 and Nothing, the only arguments this menu ever passes to
    ''' it.
    ''' </summary>
    Private Sub KioskSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KioskSettingsToolStripMenuItem.Click
        Dim frmKiosk As New melralin.solutions.chirowrite.administration.KioskSettings(1, Nothing)
        frmKiosk.StartPosition = FormStartPosition.CenterScreen
        frmKiosk.ShowDialog()

    End Sub

    Private Sub KioskFormsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KioskFormsToolStripMenuItem.Click
        Dim frmFormGroups As New melralin.solutions.chirowrite.administration.FormGroups

        frmFormGroups.StartPosition = FormStartPosition.CenterScreen
        frmFormGroups.ShowDialog()
    End Sub

    Private Sub SystemDefaultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemDefaultsToolStripMenuItem.Click
        Dim frmSysDefaults As New melralin.solutions.chirowrite.administration.SystemDefaults
        frmSysDefaults.StartPosition = FormStartPosition.CenterScreen
        frmSysDefaults.ShowDialog()

    End Sub

    Private Sub ProvidersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProvidersToolStripMenuItem.Click
        Dim frmProvider As New melralin.solutions.chirowrite.administration.Provider
        frmProvider.StartPosition = FormStartPosition.CenterScreen
        frmProvider.ShowDialog()

    End Sub

    ''' <summary>
    ''' This first statements screen is modal. PastDueStatements2 further down opens as a tab
    ''' instead.
    ''' </summary>
    Private Sub PastDueStatementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastDueStatementsToolStripMenuItem.Click
        Dim frmPastDueStatements As SchedulerShared.PastDueStatements
        frmPastDueStatements = New SchedulerShared.PastDueStatements()
        frmPastDueStatements.StartPosition = FormStartPosition.CenterScreen
        frmPastDueStatements.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the configuration editor in its Edit mode, chosen from ConfigEditor.EditModes.
    ''' </summary>
    Private Sub mmuUpdateConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuUpdateConfiguration.Click
        Dim frmConfigEdit As New melralin.solutions.chirowrite.administration.ConfigEditor(melralin.solutions.chirowrite.administration.ConfigEditor.EditModes.Edit)

        frmConfigEdit.StartPosition = FormStartPosition.CenterScreen
        frmConfigEdit.ShowDialog()

    End Sub

    ''' <summary>
    ''' The Receipts menu item opens the ReportSettings form as a modal dialog.
    ''' </summary>
    Private Sub ReceiptsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceiptsToolStripMenuItem.Click
        Dim frmReportSettings As SchedulerShared.ReportSettings
        frmReportSettings = New SchedulerShared.ReportSettings()

        frmReportSettings.StartPosition = FormStartPosition.CenterScreen
        frmReportSettings.ShowDialog()

    End Sub

    ''' <summary>
    ''' GridForms is this project's forms screen, shown modally like the other setup dialogs.
    ''' </summary>
    Private Sub FormsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormsToolStripMenuItem.Click
        Dim FormsF As New GridForms
        FormsF.StartPosition = FormStartPosition.CenterScreen
        FormsF.ShowDialog()


    End Sub
    ''' <summary>
    ''' The SchedulerBilling screens from here on open as tabs with fixed captions and id 0, because
    ''' they are not tied to one patient.
    ''' </summary>
    Private Sub SubmitClaimsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitClaimsToolStripMenuItem.Click
        Dim frmPrintSubmit As SchedulerBilling.SubmitPrintClaims = New SchedulerBilling.SubmitPrintClaims()
        globals.AddNewTabPage(frmPrintSubmit, "Billing - Submit/Print Claims", 0, False)
    End Sub

    Private Sub ManageClaimsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageClaimsToolStripMenuItem.Click
        Dim frmClaim As SchedulerBilling.ManageClaims = New SchedulerBilling.ManageClaims
        globals.AddNewTabPage(frmClaim, "Billing - Manage Claims", 0, False)
    End Sub

    ''' <summary>
    ''' Office-wide payments use the "Insurance" mode with id 0. PayClaimsToolStripMenuItem1 below
    ''' uses "Patient" with a resolved id.
    ''' </summary>
    Private Sub PayClaimsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayClaimsToolStripMenuItem.Click
        Dim frmPayClaim As SchedulerBilling.PayClaims = New SchedulerBilling.PayClaims("Insurance", 0)
        globals.AddNewTabPage(frmPayClaim, "Billing - Pay Claims", 0, False)
    End Sub

    Private Sub InsurancePaymentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsurancePaymentsToolStripMenuItem.Click
        Dim frmInsurancePayment As SchedulerBilling.InsurancePayment = New SchedulerBilling.InsurancePayment
        globals.AddNewTabPage(frmInsurancePayment, "Billing - Insurance Payments", 0, False)
    End Sub
    ''' <summary>
    ''' Clearinghouses and billing settings are setup dialogs, so they open modally rather than as
    ''' billing tabs.
    ''' </summary>
    Private Sub ClearingHousesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearingHousesToolStripMenuItem.Click
        Dim frmClearingHouses As New Clearinghouses
        frmClearingHouses.StartPosition = FormStartPosition.CenterScreen
        frmClearingHouses.ShowDialog()
    End Sub
    Private Sub ViewBatchSubmissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBatchSubmissionsToolStripMenuItem.Click
        Dim frmViewBatch As SchedulerBilling.ViewBatchSubmissions = New SchedulerBilling.ViewBatchSubmissions()
        globals.AddNewTabPage(frmViewBatch, "Billing - View Batch Submissions", 0, False)
    End Sub

    Private Sub SettingsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem1.Click
        Dim frmBilling As New BillingSettings()
        frmBilling.StartPosition = FormStartPosition.CenterScreen
        frmBilling.ShowDialog()
    End Sub

    ''' <summary>
    ''' Patient-specific variant of Manage Claims. It passes the resolved id and the current patient
    ''' name, while the office-wide version uses the constructor with no arguments.
    ''' </summary>
    Private Sub ManageClaimsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageClaimsToolStripMenuItem1.Click
        Dim frmClaim As SchedulerBilling.ManageClaims
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag
        frmClaim = New SchedulerBilling.ManageClaims(PatientId, gnCurrentPatientName)
        globals.AddNewTabPage(frmClaim, gnCurrentPatientName, PatientId, False)
    End Sub

    ''' <summary>
    ''' Same PayClaims screen as the office-wide command, switched to "Patient" mode with the
    ''' resolved patient id, and captioned with the patient name.
    ''' </summary>
    Private Sub PayClaimsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayClaimsToolStripMenuItem1.Click
        Dim frmPayClaim As SchedulerBilling.PayClaims
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag
        frmPayClaim = New SchedulerBilling.PayClaims("Patient", PatientId)
        globals.AddNewTabPage(frmPayClaim, gnCurrentPatientName, PatientId, False)
    End Sub

    Private Sub ViewElectronicResponsesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewElectronicResponsesToolStripMenuItem.Click
        Dim frmBilling As SchedulerBilling.BillingResponses = New SchedulerBilling.BillingResponses()
        globals.AddNewTabPage(frmBilling, "Billing - View Batch Payments", 0, False)
    End Sub

    ''' <summary>
    ''' Credit cards open as a modal dialog for the resolved patient, while most other patient
    ''' commands open tabs.
    ''' </summary>
    Private Sub CreditCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditCardToolStripMenuItem.Click
        Dim CreditCards As SchedulerShared.CreditCards
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag
        CreditCards = New SchedulerShared.CreditCards(PatientId)
        CreditCards.StartPosition = FormStartPosition.CenterScreen
        CreditCards.ShowDialog()
    End Sub

    Private Sub SuspendedBillingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuspendedBillingToolStripMenuItem.Click
        Dim frmSuspend As SchedulerBilling.SuspendedBilling = New SchedulerBilling.SuspendedBilling()
        globals.AddNewTabPage(frmSuspend, "Billing - View Suspended Billing", 0, False)
    End Sub

    ''' <summary>
    ''' Starts UnverifiedPatients with its Verification report type.
    ''' </summary>
    Private Sub VerifyPatientsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyPatientsToolStripMenuItem.Click
        Dim frmUPatients As SchedulerBilling.UnverifiedPatients = New SchedulerBilling.UnverifiedPatients(SchedulerBilling.UnverifiedPatients.ReportType.Verification)
        globals.AddNewTabPage(frmUPatients, "Billing - Verify Insurance", 0, False)
    End Sub
    Private Sub VerificationResponsesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerificationResponsesToolStripMenuItem.Click
        Dim frmVerification As SchedulerBilling.Insurance_Verification_Responses = New SchedulerBilling.Insurance_Verification_Responses()
        globals.AddNewTabPage(frmVerification, "Billing - Verify Insurance Responses", 0, False)
    End Sub

    ''' <summary>
    ''' Employee check-in is a modal dialog with no arguments. CheckInOut further down comes from
    ''' the officeactivities namespace instead.
    ''' </summary>
    Private Sub CheckInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckInToolStripMenuItem.Click
        Dim CheckInF As SchedulerShared.EmployeeCheckIn
        CheckInF = New SchedulerShared.EmployeeCheckIn()
        CheckInF.StartPosition = FormStartPosition.CenterScreen
        CheckInF.ShowDialog()


    End Sub


    Private Sub SendMessageTypesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMessageTypesToolStripMenuItem.Click
        Dim SendMessageTypes As SchedulerShared.SendMessageType = New SchedulerShared.SendMessageType
        SendMessageTypes.StartPosition = FormStartPosition.CenterScreen
        SendMessageTypes.ShowDialog()
    End Sub

    Private Sub GroupMessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupMessageToolStripMenuItem.Click
        Dim GroupMessage As SchedulerShared.MessageGroup = New SchedulerShared.MessageGroup
        GroupMessage.StartPosition = FormStartPosition.CenterScreen
        GroupMessage.ShowDialog()
    End Sub

    Private Sub ManufacturersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManufacturersToolStripMenuItem.Click
        Dim Manufacturers As SchedulerShared.Manufacturers = New SchedulerShared.Manufacturers
        Manufacturers.StartPosition = FormStartPosition.CenterScreen
        Manufacturers.ShowDialog()
    End Sub

    ''' <summary>
    ''' Notes come from the swnotes library, but the patient id is resolved exactly as for the
    ''' SchedulerShared screens.
    ''' </summary>
    Private Sub NotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotesToolStripMenuItem.Click
        Dim PatientNotes As swnotes.Notes
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag

        PatientNotes = New swnotes.Notes(PatientId)
        globals.AddNewTabPage(PatientNotes, gnCurrentPatientName, PatientId, False)
    End Sub

    ''' <summary>
    ''' The quick summary is constructed before the permission check. Without edit permission the
    ''' variable is reset to Nothing, so AddNewTabPage receives Nothing in place of the form, still
    ''' with the patient name and id.
    ''' </summary>
    Private Sub PatientSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientSummaryToolStripMenuItem.Click
        Dim PatientSummary As SchedulerShared.PatientQuickSummary
        Dim PatientId As Integer = gnCurrentPatientId
        Dim PatientName As String = gnCurrentPatientName
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag

        PatientSummary = New SchedulerShared.PatientQuickSummary(PatientId)
        If gSecurityAllowEditPatient = False Then
            PatientSummary = Nothing
        End If
        globals.AddNewTabPage(PatientSummary, PatientName, PatientId, False)
    End Sub

    ''' <summary>
    ''' Asks another application's window to open the current patient, and acts only when
    ''' gRunStandAlone is False.
    ''' </summary>
    Private Sub OpenInChirowriteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInChirowriteToolStripMenuItem.Click
        If gRunStandAlone = False Then
            ' Handle values 0 and 1 are both treated as having no target window, so nothing is
            ' sent.
            If gChirowriteHandle = 0 Then Exit Sub
            If gChirowriteHandle = 1 Then Exit Sub
            ' PostMessage queues the message and returns at once. SendMessage waits until the
            ' target window has processed it, so this handler blocks until then.
            ' gUsePostMsgOpenPatCW decides which one is used.
            If gUsePostMsgOpenPatCW Then
                ' Message 123123 carries gnCurrentPatientId as wParam and zero as lParam. This
                ' command uses the current patient directly and never looks at the selected tab's
                ' Tag.
                PostMessage(gChirowriteHandle, 123123, gnCurrentPatientId, IntPtr.Zero)
            Else
                SendMessage(gChirowriteHandle, 123123, gnCurrentPatientId, IntPtr.Zero)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the second statements screen as an office-wide tab captioned "Patient Statements" with
    ''' id 0.
    ''' </summary>
    Private Sub PastDueStatements2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastDueStatements2ToolStripMenuItem.Click
        Dim PastDueStatements As SchedulerShared.PastDueStatements2
        PastDueStatements = New SchedulerShared.PastDueStatements2
        globals.AddNewTabPage(PastDueStatements, "Patient Statements", 0, False)
    End Sub

    Private Sub CheckInOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckInOutToolStripMenuItem.Click
        Dim CheckInOutF As melralin.solutions.chirowrite.officeactivities.CheckInOut
        CheckInOutF = New melralin.solutions.chirowrite.officeactivities.CheckInOut
        CheckInOutF.StartPosition = FormStartPosition.CenterScreen
        CheckInOutF.ShowDialog()
    End Sub

    ''' <summary>
    ''' Patient lists, accounts receivable, setup checking and statistics are office-wide reports
    ''' opened as tabs with id 0.
    ''' </summary>
    Private Sub GeneratePatientListsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneratePatientListsToolStripMenuItem.Click
        Dim PatientListsF As SchedulerShared.PatientLists
        PatientListsF = New SchedulerShared.PatientLists
        globals.AddNewTabPage(PatientListsF, "Patient Lists", 0, False)
    End Sub

    Private Sub AccountsReceivableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountsReceivableToolStripMenuItem.Click
        Dim frmGBilling As SchedulerBilling.AccountsReceivable = New SchedulerBilling.AccountsReceivable()
        globals.AddNewTabPage(frmGBilling, "Accounts Receivable", 0, False)
    End Sub

    ''' <summary>
    ''' The Handles clause ties this method to SetupCombinedReportsToolStripMenuItem, not to a menu
    ''' item matching the method's name, so renaming that menu item means updating this clause.
    ''' </summary>
    Private Sub ReportPrintingTasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupCombinedReportsToolStripMenuItem.Click
        Dim ReportPrintingTasksF As SchedulerShared.ReportPrintingTasks
        ReportPrintingTasksF = New SchedulerShared.ReportPrintingTasks
        ReportPrintingTasksF.StartPosition = FormStartPosition.CenterScreen

        ReportPrintingTasksF.ShowDialog()
    End Sub

    Private Sub MissingSetupCheckingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MissingSetupCheckingToolStripMenuItem.Click
        Dim frmPatientListsEC As SchedulerBilling.PatientListsErrorChecking = New SchedulerBilling.PatientListsErrorChecking()
        globals.AddNewTabPage(frmPatientListsEC, "Missing/Setup Checking", 0, False)
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
        Dim frmOfficeVisits As SchedulerShared.OfficeStatistics = New SchedulerShared.OfficeStatistics()
        globals.AddNewTabPage(frmOfficeVisits, "Office Statistics", 0, False)
    End Sub
    ''' <summary>
    ''' TouchSMS is checked first, so when both providers are enabled the MessageHistory screen is
    ''' used. When neither is enabled the command does nothing. The 0 passed here stands where the
    ''' per-patient version below passes a patient id.
    ''' </summary>
    Private Sub SMSHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSHistoryToolStripMenuItem.Click
        If gTouchSMSEnabled Then
            Dim frmTextMessages As SchedulerShared.MessageHistory = New SchedulerShared.MessageHistory(0)

            globals.AddNewTabPage(frmTextMessages, "SMS - Message History", 0, False)
        ElseIf gTwilioEnabled Then
            Dim frmTextMessages As SchedulerShared.MessageHistory2 = New SchedulerShared.MessageHistory2(0)

            globals.AddNewTabPage(frmTextMessages, "SMS - Message History", 0, False)
        End If
    End Sub

    ''' <summary>
    ''' Resolves the patient before checking the providers, then follows the same
    ''' TouchSMS-then-Twilio order with that id.
    ''' </summary>
    Private Sub PatientSMSHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientSMSHistoryToolStripMenuItem.Click
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag

        If gTouchSMSEnabled Then
            Dim frmTextMessages As SchedulerShared.MessageHistory = New SchedulerShared.MessageHistory(PatientId)

            globals.AddNewTabPage(frmTextMessages, gnCurrentPatientName, PatientId, False)
        ElseIf gTwilioEnabled Then
            Dim frmTextMessages As SchedulerShared.MessageHistory2 = New SchedulerShared.MessageHistory2(PatientId)

            globals.AddNewTabPage(frmTextMessages, gnCurrentPatientName, PatientId, False)
        End If
    End Sub

    ''' <summary>
    ''' The fee slip editor is always constructed with 1 from this menu and shown modally.
    ''' </summary>
    Private Sub FeeSlipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeeSlipsToolStripMenuItem.Click
        Dim frmFeeSlip As New SchedulerShared.FeeSlipEdit(1)
        frmFeeSlip.StartPosition = FormStartPosition.CenterScreen
        frmFeeSlip.ShowDialog()
    End Sub

    ''' <summary>
    ''' Patient limits and patient membership lists are office-wide tabs with id 0 despite their
    ''' patient-oriented names.
    ''' </summary>
    Private Sub PatientLimitsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientLimitsToolStripMenuItem.Click
        Dim frmPatient As SchedulerShared.PatientLimits = New SchedulerShared.PatientLimits()
        globals.AddNewTabPage(frmPatient, "Patient Limits", 0, False)
    End Sub

    ''' <summary>
    ''' Flips the shared menu item's check mark and sets gEmployeeKioskCheckInAlertsEnabled to
    ''' match, so the two agree after every click. It uses the global menu reference
    ''' gListenForKioskCheckinToolStripMenuItem rather than sender.
    ''' </summary>
    Private Sub ListenForKioskCheckinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListenForKioskCheckinToolStripMenuItem.Click
        If Not gListenForKioskCheckinToolStripMenuItem.Checked Then
            gListenForKioskCheckinToolStripMenuItem.Checked = True
            gEmployeeKioskCheckInAlertsEnabled = True
        Else
            gListenForKioskCheckinToolStripMenuItem.Checked = False
            gEmployeeKioskCheckInAlertsEnabled = False
        End If
    End Sub

    Private Sub PatientMembershipListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientMembershipListsToolStripMenuItem.Click
        Dim frmPatient As SchedulerShared.PatientMembersipList = New SchedulerShared.PatientMembersipList()
        globals.AddNewTabPage(frmPatient, "Patient Memberships", 0, False)
    End Sub

    ''' <summary>
    ''' Office-wide task grid: ViewAllInGrid with patient id 0 and an empty name. Unlike the other
    ''' office-wide tabs, it is added with id -1 instead of 0.
    ''' </summary>
    Private Sub OfficeTasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeTasksToolStripMenuItem.Click
        Dim frmOTasks As SchedulerShared.OfficeTasks = New SchedulerShared.OfficeTasks(SchedulerShared.OfficeTasks.ReportType.ViewAllInGrid, 0, "")
        globals.AddNewTabPage(frmOTasks, "Office Tasks", -1, False)
    End Sub

    ''' <summary>
    ''' Patient task view: the resolved id and the current patient name go both to OfficeTasks, with
    ''' the PatientTasksToolStripMenuItem report type, and to the tab.
    ''' </summary>
    Private Sub TasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TasksToolStripMenuItem.Click
        Dim PatientId As Integer = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then PatientId = gMdiMainTab.SelectedTab.Tag

        Dim frmOTasks As SchedulerShared.OfficeTasks = New SchedulerShared.OfficeTasks(SchedulerShared.OfficeTasks.ReportType.PatientTasksToolStripMenuItem, PatientId, gnCurrentPatientName)
        globals.AddNewTabPage(frmOTasks, gnCurrentPatientName, PatientId, False)
    End Sub

#End Region 'Menu Controls

End Class
