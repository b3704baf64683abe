Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MdiMainTab = New C1.Win.C1Command.C1DockingTab()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListenForKioskCheckinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarHolidaysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomTimeBlocksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BillingCodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMSProvidersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageTypesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KioskFormsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KioskSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManufacturersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuMemberships = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfficesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProvidersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupCombinedReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeeSlipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceTypesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendMessageTypesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitReasonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VortexToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupRestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ENotfyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemDefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XChargeSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsuranceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearingHousesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfficeActivitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckInOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogInHistoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfficeReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MembershipPaymentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastDueStatementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastDueStatements2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSignaturesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientMembershipListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneratePatientListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VortexPatientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.WishListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfficeTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToDoListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMSHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageClaimsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubmitClaimsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsurancePaymentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PayClaimsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AccountsReceivableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBatchSubmissionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewElectronicResponsesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendedBillingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerifyPatientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificationResponsesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MissingSetupCheckingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientLimitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDI835ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientActivitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppointmentHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientLogInHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeeHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MembershipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientRelationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientPrintSignaturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionBillingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PatientPaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendMessageNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientSMSHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessagingLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillingPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageClaimsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PayClaimsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInChirowriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuJoinAMeetingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSchedulerOnlineHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuUpdateConfiguration = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchedulerUIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumeLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeginUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TasksToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendOffBirthdayTextsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendConfirmationTextsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetConfirmationRepliesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.MdiMainTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MdiMainTab
        '
        Me.MdiMainTab.CloseBox = C1.Win.C1Command.CloseBoxPositionEnum.Right
        Me.MdiMainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MdiMainTab.KeepClosedPages = False
        Me.MdiMainTab.Location = New System.Drawing.Point(0, 0)
        Me.MdiMainTab.Name = "MdiMainTab"
        Me.MdiMainTab.Size = New System.Drawing.Size(510, 357)
        Me.MdiMainTab.TabAreaSpacing = 24
        Me.MdiMainTab.TabIndex = 0
        Me.MdiMainTab.TabLayout = C1.Win.C1Command.ButtonLayoutEnum.FlowRight
        Me.MdiMainTab.TabsSpacing = -10
        Me.MdiMainTab.TabStyle = C1.Win.C1Command.TabStyleEnum.LightRoundedAngled
        Me.MdiMainTab.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AdministrationToolStripMenuItem, Me.OfficeActivitiesToolStripMenuItem, Me.PatientActivitiesToolStripMenuItem, Me.HelpToolStripMenuItem, Me.DebugOptionsToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(510, 24)
        Me.MenuStrip2.TabIndex = 5
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckInToolStripMenuItem, Me.ListenForKioskCheckinToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CheckInToolStripMenuItem
        '
        Me.CheckInToolStripMenuItem.Name = "CheckInToolStripMenuItem"
        Me.CheckInToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.CheckInToolStripMenuItem.Text = "Check In/Out"
        '
        'ListenForKioskCheckinToolStripMenuItem
        '
        Me.ListenForKioskCheckinToolStripMenuItem.Name = "ListenForKioskCheckinToolStripMenuItem"
        Me.ListenForKioskCheckinToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ListenForKioskCheckinToolStripMenuItem.Text = "Listen for Kiosk Check-in"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AdministrationToolStripMenuItem
        '
        Me.AdministrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScheduleSettingsToolStripMenuItem, Me.ToolStripMenuItem2, Me.BillingCodesToolStripMenuItem, Me.SMSProvidersToolStripMenuItem, Me.EmployeesToolStripMenuItem, Me.ImageTypesToolStripMenuItem, Me.KioskFormsToolStripMenuItem, Me.KioskSettingsToolStripMenuItem, Me.ManufacturersToolStripMenuItem, Me.mmuMemberships, Me.OfficesToolStripMenuItem, Me.ProvidersToolStripMenuItem, Me.RelationsToolStripMenuItem, Me.ReportsToolStripMenuItem1, Me.SecurityToolStripMenuItem, Me.ServiceTypesToolStripMenuItem, Me.SendMessageTypesToolStripMenuItem, Me.VisitReasonsToolStripMenuItem, Me.VortexToolStripMenuItem1, Me.ToolStripSeparator1, Me.BackupRestoreToolStripMenuItem, Me.OnlineAccountToolStripMenuItem, Me.SystemDefaultsToolStripMenuItem, Me.XChargeSetupToolStripMenuItem, Me.InsuranceToolStripMenuItem})
        Me.AdministrationToolStripMenuItem.Name = "AdministrationToolStripMenuItem"
        Me.AdministrationToolStripMenuItem.Size = New System.Drawing.Size(98, 20)
        Me.AdministrationToolStripMenuItem.Text = "Administration"
        '
        'ScheduleSettingsToolStripMenuItem
        '
        Me.ScheduleSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.CalendarHolidaysToolStripMenuItem, Me.CustomTimeBlocksToolStripMenuItem})
        Me.ScheduleSettingsToolStripMenuItem.Name = "ScheduleSettingsToolStripMenuItem"
        Me.ScheduleSettingsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ScheduleSettingsToolStripMenuItem.Text = "Schedule"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'CalendarHolidaysToolStripMenuItem
        '
        Me.CalendarHolidaysToolStripMenuItem.Name = "CalendarHolidaysToolStripMenuItem"
        Me.CalendarHolidaysToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CalendarHolidaysToolStripMenuItem.Text = "Calendar Holidays"
        '
        'CustomTimeBlocksToolStripMenuItem
        '
        Me.CustomTimeBlocksToolStripMenuItem.Name = "CustomTimeBlocksToolStripMenuItem"
        Me.CustomTimeBlocksToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CustomTimeBlocksToolStripMenuItem.Text = "Custom Time Blocks"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(221, 6)
        '
        'BillingCodesToolStripMenuItem
        '
        Me.BillingCodesToolStripMenuItem.Name = "BillingCodesToolStripMenuItem"
        Me.BillingCodesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.BillingCodesToolStripMenuItem.Text = "Billing Codes"
        '
        'SMSProvidersToolStripMenuItem
        '
        Me.SMSProvidersToolStripMenuItem.Name = "SMSProvidersToolStripMenuItem"
        Me.SMSProvidersToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SMSProvidersToolStripMenuItem.Text = "Cell Phone Providers"
        '
        'EmployeesToolStripMenuItem
        '
        Me.EmployeesToolStripMenuItem.Name = "EmployeesToolStripMenuItem"
        Me.EmployeesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.EmployeesToolStripMenuItem.Text = "Employees"
        '
        'ImageTypesToolStripMenuItem
        '
        Me.ImageTypesToolStripMenuItem.Name = "ImageTypesToolStripMenuItem"
        Me.ImageTypesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ImageTypesToolStripMenuItem.Text = "Image Types"
        '
        'KioskFormsToolStripMenuItem
        '
        Me.KioskFormsToolStripMenuItem.Name = "KioskFormsToolStripMenuItem"
        Me.KioskFormsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.KioskFormsToolStripMenuItem.Text = "Kiosk Forms"
        '
        'KioskSettingsToolStripMenuItem
        '
        Me.KioskSettingsToolStripMenuItem.Name = "KioskSettingsToolStripMenuItem"
        Me.KioskSettingsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.KioskSettingsToolStripMenuItem.Text = "Kiosk Settings"
        '
        'ManufacturersToolStripMenuItem
        '
        Me.ManufacturersToolStripMenuItem.Name = "ManufacturersToolStripMenuItem"
        Me.ManufacturersToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ManufacturersToolStripMenuItem.Text = "Manufacturers"
        '
        'mmuMemberships
        '
        Me.mmuMemberships.Name = "mmuMemberships"
        Me.mmuMemberships.Size = New System.Drawing.Size(224, 22)
        Me.mmuMemberships.Text = "Memberships / PrePay Plans"
        '
        'OfficesToolStripMenuItem
        '
        Me.OfficesToolStripMenuItem.Name = "OfficesToolStripMenuItem"
        Me.OfficesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.OfficesToolStripMenuItem.Text = "Offices"
        '
        'ProvidersToolStripMenuItem
        '
        Me.ProvidersToolStripMenuItem.Name = "ProvidersToolStripMenuItem"
        Me.ProvidersToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ProvidersToolStripMenuItem.Text = "Providers"
        '
        'RelationsToolStripMenuItem
        '
        Me.RelationsToolStripMenuItem.Name = "RelationsToolStripMenuItem"
        Me.RelationsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RelationsToolStripMenuItem.Text = "Relations"
        '
        'ReportsToolStripMenuItem1
        '
        Me.ReportsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReceiptsToolStripMenuItem, Me.FormsToolStripMenuItem, Me.SetupCombinedReportsToolStripMenuItem, Me.FeeSlipsToolStripMenuItem})
        Me.ReportsToolStripMenuItem1.Name = "ReportsToolStripMenuItem1"
        Me.ReportsToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.ReportsToolStripMenuItem1.Text = "Reports"
        '
        'ReceiptsToolStripMenuItem
        '
        Me.ReceiptsToolStripMenuItem.Name = "ReceiptsToolStripMenuItem"
        Me.ReceiptsToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ReceiptsToolStripMenuItem.Text = "Receipts"
        '
        'FormsToolStripMenuItem
        '
        Me.FormsToolStripMenuItem.Name = "FormsToolStripMenuItem"
        Me.FormsToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.FormsToolStripMenuItem.Text = "Forms"
        '
        'SetupCombinedReportsToolStripMenuItem
        '
        Me.SetupCombinedReportsToolStripMenuItem.Name = "SetupCombinedReportsToolStripMenuItem"
        Me.SetupCombinedReportsToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SetupCombinedReportsToolStripMenuItem.Text = "Setup Combined Reports"
        '
        'FeeSlipsToolStripMenuItem
        '
        Me.FeeSlipsToolStripMenuItem.Name = "FeeSlipsToolStripMenuItem"
        Me.FeeSlipsToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.FeeSlipsToolStripMenuItem.Text = "Fee Slips"
        '
        'SecurityToolStripMenuItem
        '
        Me.SecurityToolStripMenuItem.Name = "SecurityToolStripMenuItem"
        Me.SecurityToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SecurityToolStripMenuItem.Text = "Security"
        '
        'ServiceTypesToolStripMenuItem
        '
        Me.ServiceTypesToolStripMenuItem.Name = "ServiceTypesToolStripMenuItem"
        Me.ServiceTypesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ServiceTypesToolStripMenuItem.Text = "Service Types"
        '
        'SendMessageTypesToolStripMenuItem
        '
        Me.SendMessageTypesToolStripMenuItem.Name = "SendMessageTypesToolStripMenuItem"
        Me.SendMessageTypesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SendMessageTypesToolStripMenuItem.Text = "Send Message Types"
        '
        'VisitReasonsToolStripMenuItem
        '
        Me.VisitReasonsToolStripMenuItem.Name = "VisitReasonsToolStripMenuItem"
        Me.VisitReasonsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.VisitReasonsToolStripMenuItem.Text = "Visit Reasons"
        '
        'VortexToolStripMenuItem1
        '
        Me.VortexToolStripMenuItem1.Name = "VortexToolStripMenuItem1"
        Me.VortexToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.VortexToolStripMenuItem1.Text = "Vortex"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(221, 6)
        '
        'BackupRestoreToolStripMenuItem
        '
        Me.BackupRestoreToolStripMenuItem.Name = "BackupRestoreToolStripMenuItem"
        Me.BackupRestoreToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.BackupRestoreToolStripMenuItem.Text = "Backup / Restore"
        '
        'OnlineAccountToolStripMenuItem
        '
        Me.OnlineAccountToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ENotfyToolStripMenuItem})
        Me.OnlineAccountToolStripMenuItem.Name = "OnlineAccountToolStripMenuItem"
        Me.OnlineAccountToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.OnlineAccountToolStripMenuItem.Text = "Interfaces"
        '
        'ENotfyToolStripMenuItem
        '
        Me.ENotfyToolStripMenuItem.Name = "ENotfyToolStripMenuItem"
        Me.ENotfyToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ENotfyToolStripMenuItem.Text = "e-Notify"
        '
        'SystemDefaultsToolStripMenuItem
        '
        Me.SystemDefaultsToolStripMenuItem.Name = "SystemDefaultsToolStripMenuItem"
        Me.SystemDefaultsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SystemDefaultsToolStripMenuItem.Text = "System Defaults"
        '
        'XChargeSetupToolStripMenuItem
        '
        Me.XChargeSetupToolStripMenuItem.Name = "XChargeSetupToolStripMenuItem"
        Me.XChargeSetupToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.XChargeSetupToolStripMenuItem.Text = "XCharge Setup"
        '
        'InsuranceToolStripMenuItem
        '
        Me.InsuranceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearingHousesToolStripMenuItem, Me.SettingsToolStripMenuItem1})
        Me.InsuranceToolStripMenuItem.Name = "InsuranceToolStripMenuItem"
        Me.InsuranceToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.InsuranceToolStripMenuItem.Text = "Insurance Billing"
        '
        'ClearingHousesToolStripMenuItem
        '
        Me.ClearingHousesToolStripMenuItem.Name = "ClearingHousesToolStripMenuItem"
        Me.ClearingHousesToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ClearingHousesToolStripMenuItem.Text = "Clearinghouses"
        '
        'SettingsToolStripMenuItem1
        '
        Me.SettingsToolStripMenuItem1.Name = "SettingsToolStripMenuItem1"
        Me.SettingsToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.SettingsToolStripMenuItem1.Text = "Settings"
        '
        'OfficeActivitiesToolStripMenuItem
        '
        Me.OfficeActivitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckInOutToolStripMenuItem, Me.LogInHistoryToolStripMenuItem1, Me.CustomReportsToolStripMenuItem, Me.OfficeReportsToolStripMenuItem, Me.MembershipPaymentsToolStripMenuItem, Me.PastDueStatementsToolStripMenuItem, Me.PastDueStatements2ToolStripMenuItem, Me.PrintSignaturesToolStripMenuItem1, Me.PatientMembershipListsToolStripMenuItem, Me.GeneratePatientListsToolStripMenuItem, Me.TestToolStripMenuItem, Me.VortexPatientsToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.ToolStripSeparator2, Me.WishListToolStripMenuItem, Me.OfficeTasksToolStripMenuItem, Me.ToDoListToolStripMenuItem, Me.GroupMessageToolStripMenuItem, Me.SMSHistoryToolStripMenuItem, Me.BillingToolStripMenuItem})
        Me.OfficeActivitiesToolStripMenuItem.Name = "OfficeActivitiesToolStripMenuItem"
        Me.OfficeActivitiesToolStripMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.OfficeActivitiesToolStripMenuItem.Text = "Office Activities"
        '
        'CheckInOutToolStripMenuItem
        '
        Me.CheckInOutToolStripMenuItem.Name = "CheckInOutToolStripMenuItem"
        Me.CheckInOutToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CheckInOutToolStripMenuItem.Text = "Check In/Out"
        '
        'LogInHistoryToolStripMenuItem1
        '
        Me.LogInHistoryToolStripMenuItem1.Name = "LogInHistoryToolStripMenuItem1"
        Me.LogInHistoryToolStripMenuItem1.Size = New System.Drawing.Size(207, 22)
        Me.LogInHistoryToolStripMenuItem1.Text = "Checked In/Out List"
        '
        'CustomReportsToolStripMenuItem
        '
        Me.CustomReportsToolStripMenuItem.Name = "CustomReportsToolStripMenuItem"
        Me.CustomReportsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CustomReportsToolStripMenuItem.Text = "Custom Reports"
        '
        'OfficeReportsToolStripMenuItem
        '
        Me.OfficeReportsToolStripMenuItem.Name = "OfficeReportsToolStripMenuItem"
        Me.OfficeReportsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OfficeReportsToolStripMenuItem.Text = "Reports"
        '
        'MembershipPaymentsToolStripMenuItem
        '
        Me.MembershipPaymentsToolStripMenuItem.Name = "MembershipPaymentsToolStripMenuItem"
        Me.MembershipPaymentsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.MembershipPaymentsToolStripMenuItem.Text = "Membership Payments"
        '
        'PastDueStatementsToolStripMenuItem
        '
        Me.PastDueStatementsToolStripMenuItem.Name = "PastDueStatementsToolStripMenuItem"
        Me.PastDueStatementsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PastDueStatementsToolStripMenuItem.Text = "Past Due Notices"
        '
        'PastDueStatements2ToolStripMenuItem
        '
        Me.PastDueStatements2ToolStripMenuItem.Name = "PastDueStatements2ToolStripMenuItem"
        Me.PastDueStatements2ToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PastDueStatements2ToolStripMenuItem.Text = "Patient Statements"
        '
        'PrintSignaturesToolStripMenuItem1
        '
        Me.PrintSignaturesToolStripMenuItem1.Name = "PrintSignaturesToolStripMenuItem1"
        Me.PrintSignaturesToolStripMenuItem1.Size = New System.Drawing.Size(207, 22)
        Me.PrintSignaturesToolStripMenuItem1.Text = "Print Signatures"
        '
        'PatientMembershipListsToolStripMenuItem
        '
        Me.PatientMembershipListsToolStripMenuItem.Name = "PatientMembershipListsToolStripMenuItem"
        Me.PatientMembershipListsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PatientMembershipListsToolStripMenuItem.Text = "Patient Membership Lists"
        '
        'GeneratePatientListsToolStripMenuItem
        '
        Me.GeneratePatientListsToolStripMenuItem.Name = "GeneratePatientListsToolStripMenuItem"
        Me.GeneratePatientListsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.GeneratePatientListsToolStripMenuItem.Text = "Generate Patient Lists"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.TestToolStripMenuItem.Text = "test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'VortexPatientsToolStripMenuItem
        '
        Me.VortexPatientsToolStripMenuItem.Name = "VortexPatientsToolStripMenuItem"
        Me.VortexPatientsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.VortexPatientsToolStripMenuItem.Text = "Vortex Patients"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(204, 6)
        '
        'WishListToolStripMenuItem
        '
        Me.WishListToolStripMenuItem.Name = "WishListToolStripMenuItem"
        Me.WishListToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.WishListToolStripMenuItem.Text = "Waiting List"
        '
        'OfficeTasksToolStripMenuItem
        '
        Me.OfficeTasksToolStripMenuItem.Name = "OfficeTasksToolStripMenuItem"
        Me.OfficeTasksToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OfficeTasksToolStripMenuItem.Text = "Office Tasks"
        '
        'ToDoListToolStripMenuItem
        '
        Me.ToDoListToolStripMenuItem.Name = "ToDoListToolStripMenuItem"
        Me.ToDoListToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ToDoListToolStripMenuItem.Text = "To-Do List"
        '
        'GroupMessageToolStripMenuItem
        '
        Me.GroupMessageToolStripMenuItem.Name = "GroupMessageToolStripMenuItem"
        Me.GroupMessageToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.GroupMessageToolStripMenuItem.Text = "Group Message"
        '
        'SMSHistoryToolStripMenuItem
        '
        Me.SMSHistoryToolStripMenuItem.Name = "SMSHistoryToolStripMenuItem"
        Me.SMSHistoryToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SMSHistoryToolStripMenuItem.Text = "SMS History"
        '
        'BillingToolStripMenuItem
        '
        Me.BillingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageClaimsToolStripMenuItem, Me.SubmitClaimsToolStripMenuItem, Me.InsurancePaymentsToolStripMenuItem, Me.PayClaimsToolStripMenuItem, Me.ToolStripMenuItem1, Me.AccountsReceivableToolStripMenuItem, Me.ViewBatchSubmissionsToolStripMenuItem, Me.ViewElectronicResponsesToolStripMenuItem, Me.SuspendedBillingToolStripMenuItem, Me.VerifyPatientsToolStripMenuItem, Me.VerificationResponsesToolStripMenuItem, Me.MissingSetupCheckingToolStripMenuItem, Me.PatientLimitsToolStripMenuItem, Me.EDI835ToolStripMenuItem})
        Me.BillingToolStripMenuItem.Name = "BillingToolStripMenuItem"
        Me.BillingToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BillingToolStripMenuItem.Text = "Billing"
        '
        'ManageClaimsToolStripMenuItem
        '
        Me.ManageClaimsToolStripMenuItem.Name = "ManageClaimsToolStripMenuItem"
        Me.ManageClaimsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ManageClaimsToolStripMenuItem.Text = "1. Manage Claims"
        '
        'SubmitClaimsToolStripMenuItem
        '
        Me.SubmitClaimsToolStripMenuItem.Name = "SubmitClaimsToolStripMenuItem"
        Me.SubmitClaimsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SubmitClaimsToolStripMenuItem.Text = "2. Submit/Print Claims"
        '
        'InsurancePaymentsToolStripMenuItem
        '
        Me.InsurancePaymentsToolStripMenuItem.Name = "InsurancePaymentsToolStripMenuItem"
        Me.InsurancePaymentsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.InsurancePaymentsToolStripMenuItem.Text = "3. Insurance Payments"
        '
        'PayClaimsToolStripMenuItem
        '
        Me.PayClaimsToolStripMenuItem.Name = "PayClaimsToolStripMenuItem"
        Me.PayClaimsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PayClaimsToolStripMenuItem.Text = "4. Pay Claims"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(209, 6)
        '
        'AccountsReceivableToolStripMenuItem
        '
        Me.AccountsReceivableToolStripMenuItem.Name = "AccountsReceivableToolStripMenuItem"
        Me.AccountsReceivableToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.AccountsReceivableToolStripMenuItem.Text = "Accounts Receivable"
        '
        'ViewBatchSubmissionsToolStripMenuItem
        '
        Me.ViewBatchSubmissionsToolStripMenuItem.Name = "ViewBatchSubmissionsToolStripMenuItem"
        Me.ViewBatchSubmissionsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ViewBatchSubmissionsToolStripMenuItem.Text = "View Batch Submissions"
        '
        'ViewElectronicResponsesToolStripMenuItem
        '
        Me.ViewElectronicResponsesToolStripMenuItem.Name = "ViewElectronicResponsesToolStripMenuItem"
        Me.ViewElectronicResponsesToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ViewElectronicResponsesToolStripMenuItem.Text = "View Electronic Responses"
        '
        'SuspendedBillingToolStripMenuItem
        '
        Me.SuspendedBillingToolStripMenuItem.Name = "SuspendedBillingToolStripMenuItem"
        Me.SuspendedBillingToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SuspendedBillingToolStripMenuItem.Text = "Suspended Billing"
        '
        'VerifyPatientsToolStripMenuItem
        '
        Me.VerifyPatientsToolStripMenuItem.Name = "VerifyPatientsToolStripMenuItem"
        Me.VerifyPatientsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.VerifyPatientsToolStripMenuItem.Text = "Verify Patients"
        '
        'VerificationResponsesToolStripMenuItem
        '
        Me.VerificationResponsesToolStripMenuItem.Name = "VerificationResponsesToolStripMenuItem"
        Me.VerificationResponsesToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.VerificationResponsesToolStripMenuItem.Text = "Verification Responses"
        '
        'MissingSetupCheckingToolStripMenuItem
        '
        Me.MissingSetupCheckingToolStripMenuItem.Name = "MissingSetupCheckingToolStripMenuItem"
        Me.MissingSetupCheckingToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.MissingSetupCheckingToolStripMenuItem.Text = "Missing/Setup Checking"
        '
        'PatientLimitsToolStripMenuItem
        '
        Me.PatientLimitsToolStripMenuItem.Name = "PatientLimitsToolStripMenuItem"
        Me.PatientLimitsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PatientLimitsToolStripMenuItem.Text = "Patient Limits"
        '
        'EDI835ToolStripMenuItem
        '
        Me.EDI835ToolStripMenuItem.Name = "EDI835ToolStripMenuItem"
        Me.EDI835ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.EDI835ToolStripMenuItem.Text = "EDI 835"
        '
        'PatientActivitiesToolStripMenuItem
        '
        Me.PatientActivitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppointmentHistoryToolStripMenuItem, Me.PatientLogInHistoryToolStripMenuItem, Me.FeeHistoryToolStripMenuItem, Me.MembershipsToolStripMenuItem, Me.NotesToolStripMenuItem, Me.PatientImagesToolStripMenuItem, Me.PatientProfileToolStripMenuItem, Me.PatientRelationsToolStripMenuItem, Me.PatientPrintSignaturesToolStripMenuItem, Me.PatientSummaryToolStripMenuItem, Me.TransactionBillingToolStripMenuItem, Me.ToolStripSeparator3, Me.PatientPaymentToolStripMenuItem, Me.SendMessageNowToolStripMenuItem, Me.PatientSMSHistoryToolStripMenuItem, Me.MessagingLogToolStripMenuItem, Me.BillingPatientToolStripMenuItem, Me.CreditCardToolStripMenuItem, Me.TasksToolStripMenuItem, Me.OpenInChirowriteToolStripMenuItem})
        Me.PatientActivitiesToolStripMenuItem.Name = "PatientActivitiesToolStripMenuItem"
        Me.PatientActivitiesToolStripMenuItem.Size = New System.Drawing.Size(107, 20)
        Me.PatientActivitiesToolStripMenuItem.Text = "Patient Activities"
        '
        'AppointmentHistoryToolStripMenuItem
        '
        Me.AppointmentHistoryToolStripMenuItem.Name = "AppointmentHistoryToolStripMenuItem"
        Me.AppointmentHistoryToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.AppointmentHistoryToolStripMenuItem.Text = "Appointment History"
        '
        'PatientLogInHistoryToolStripMenuItem
        '
        Me.PatientLogInHistoryToolStripMenuItem.Name = "PatientLogInHistoryToolStripMenuItem"
        Me.PatientLogInHistoryToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientLogInHistoryToolStripMenuItem.Text = "Checked-In History"
        '
        'FeeHistoryToolStripMenuItem
        '
        Me.FeeHistoryToolStripMenuItem.Name = "FeeHistoryToolStripMenuItem"
        Me.FeeHistoryToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.FeeHistoryToolStripMenuItem.Text = "Fee History"
        '
        'MembershipsToolStripMenuItem
        '
        Me.MembershipsToolStripMenuItem.Name = "MembershipsToolStripMenuItem"
        Me.MembershipsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.MembershipsToolStripMenuItem.Text = "Memberships"
        '
        'NotesToolStripMenuItem
        '
        Me.NotesToolStripMenuItem.Name = "NotesToolStripMenuItem"
        Me.NotesToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.NotesToolStripMenuItem.Text = "Notes"
        '
        'PatientImagesToolStripMenuItem
        '
        Me.PatientImagesToolStripMenuItem.Name = "PatientImagesToolStripMenuItem"
        Me.PatientImagesToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientImagesToolStripMenuItem.Text = "Patient Images"
        '
        'PatientProfileToolStripMenuItem
        '
        Me.PatientProfileToolStripMenuItem.Name = "PatientProfileToolStripMenuItem"
        Me.PatientProfileToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientProfileToolStripMenuItem.Text = "Patient Profile"
        '
        'PatientRelationsToolStripMenuItem
        '
        Me.PatientRelationsToolStripMenuItem.Name = "PatientRelationsToolStripMenuItem"
        Me.PatientRelationsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientRelationsToolStripMenuItem.Text = "Patient Relations"
        '
        'PatientPrintSignaturesToolStripMenuItem
        '
        Me.PatientPrintSignaturesToolStripMenuItem.Name = "PatientPrintSignaturesToolStripMenuItem"
        Me.PatientPrintSignaturesToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientPrintSignaturesToolStripMenuItem.Text = "Print Signatures"
        '
        'PatientSummaryToolStripMenuItem
        '
        Me.PatientSummaryToolStripMenuItem.Name = "PatientSummaryToolStripMenuItem"
        Me.PatientSummaryToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientSummaryToolStripMenuItem.Text = "Patient Summary"
        '
        'TransactionBillingToolStripMenuItem
        '
        Me.TransactionBillingToolStripMenuItem.Name = "TransactionBillingToolStripMenuItem"
        Me.TransactionBillingToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TransactionBillingToolStripMenuItem.Text = "Transaction Billing Report"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(207, 6)
        '
        'PatientPaymentToolStripMenuItem
        '
        Me.PatientPaymentToolStripMenuItem.Name = "PatientPaymentToolStripMenuItem"
        Me.PatientPaymentToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientPaymentToolStripMenuItem.Text = "New Payment"
        '
        'SendMessageNowToolStripMenuItem
        '
        Me.SendMessageNowToolStripMenuItem.Name = "SendMessageNowToolStripMenuItem"
        Me.SendMessageNowToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SendMessageNowToolStripMenuItem.Text = "Send Message Now"
        '
        'PatientSMSHistoryToolStripMenuItem
        '
        Me.PatientSMSHistoryToolStripMenuItem.Name = "PatientSMSHistoryToolStripMenuItem"
        Me.PatientSMSHistoryToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PatientSMSHistoryToolStripMenuItem.Text = "SMS History"
        '
        'MessagingLogToolStripMenuItem
        '
        Me.MessagingLogToolStripMenuItem.Name = "MessagingLogToolStripMenuItem"
        Me.MessagingLogToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.MessagingLogToolStripMenuItem.Text = "Messaging Log"
        '
        'BillingPatientToolStripMenuItem
        '
        Me.BillingPatientToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageClaimsToolStripMenuItem1, Me.PayClaimsToolStripMenuItem1})
        Me.BillingPatientToolStripMenuItem.Name = "BillingPatientToolStripMenuItem"
        Me.BillingPatientToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.BillingPatientToolStripMenuItem.Text = "Billing"
        '
        'ManageClaimsToolStripMenuItem1
        '
        Me.ManageClaimsToolStripMenuItem1.Name = "ManageClaimsToolStripMenuItem1"
        Me.ManageClaimsToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.ManageClaimsToolStripMenuItem1.Text = "Manage Claims"
        '
        'PayClaimsToolStripMenuItem1
        '
        Me.PayClaimsToolStripMenuItem1.Name = "PayClaimsToolStripMenuItem1"
        Me.PayClaimsToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.PayClaimsToolStripMenuItem1.Text = "Pay Claims"
        '
        'CreditCardToolStripMenuItem
        '
        Me.CreditCardToolStripMenuItem.Name = "CreditCardToolStripMenuItem"
        Me.CreditCardToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CreditCardToolStripMenuItem.Text = "Credit Card"
        '
        'TasksToolStripMenuItem
        '
        Me.TasksToolStripMenuItem.Name = "TasksToolStripMenuItem"
        Me.TasksToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TasksToolStripMenuItem.Text = "Tasks"
        '
        'OpenInChirowriteToolStripMenuItem
        '
        Me.OpenInChirowriteToolStripMenuItem.Name = "OpenInChirowriteToolStripMenuItem"
        Me.OpenInChirowriteToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.OpenInChirowriteToolStripMenuItem.Text = "Open in Chirowrite"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.mmuJoinAMeetingToolStripMenuItem, Me.mmuSchedulerOnlineHelp, Me.mmuUpdateConfiguration})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'mmuJoinAMeetingToolStripMenuItem
        '
        Me.mmuJoinAMeetingToolStripMenuItem.Name = "mmuJoinAMeetingToolStripMenuItem"
        Me.mmuJoinAMeetingToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.mmuJoinAMeetingToolStripMenuItem.Text = "Join a Meeting"
        '
        'mmuSchedulerOnlineHelp
        '
        Me.mmuSchedulerOnlineHelp.Name = "mmuSchedulerOnlineHelp"
        Me.mmuSchedulerOnlineHelp.Size = New System.Drawing.Size(192, 22)
        Me.mmuSchedulerOnlineHelp.Text = "Scheduler Online Help"
        '
        'mmuUpdateConfiguration
        '
        Me.mmuUpdateConfiguration.Name = "mmuUpdateConfiguration"
        Me.mmuUpdateConfiguration.Size = New System.Drawing.Size(192, 22)
        Me.mmuUpdateConfiguration.Text = "Update Configuration"
        '
        'DebugOptionsToolStripMenuItem
        '
        Me.DebugOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UIToolStripMenuItem, Me.TasksToolStripMenuItem1})
        Me.DebugOptionsToolStripMenuItem.Name = "DebugOptionsToolStripMenuItem"
        Me.DebugOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.DebugOptionsToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.DebugOptionsToolStripMenuItem.Text = "Debug"
        Me.DebugOptionsToolStripMenuItem.Visible = False
        '
        'UIToolStripMenuItem
        '
        Me.UIToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchedulerUIToolStripMenuItem})
        Me.UIToolStripMenuItem.Name = "UIToolStripMenuItem"
        Me.UIToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.UIToolStripMenuItem.Text = "UI"
        '
        'SchedulerUIToolStripMenuItem
        '
        Me.SchedulerUIToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SuspendLayoutToolStripMenuItem, Me.ResumeLayoutToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.BeginUpdateToolStripMenuItem, Me.EndUpdateToolStripMenuItem, Me.UpdateToolStripMenuItem})
        Me.SchedulerUIToolStripMenuItem.Name = "SchedulerUIToolStripMenuItem"
        Me.SchedulerUIToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.SchedulerUIToolStripMenuItem.Text = "Scheduler UI"
        '
        'SuspendLayoutToolStripMenuItem
        '
        Me.SuspendLayoutToolStripMenuItem.Name = "SuspendLayoutToolStripMenuItem"
        Me.SuspendLayoutToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SuspendLayoutToolStripMenuItem.Text = "Suspend Layout"
        '
        'ResumeLayoutToolStripMenuItem
        '
        Me.ResumeLayoutToolStripMenuItem.Name = "ResumeLayoutToolStripMenuItem"
        Me.ResumeLayoutToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ResumeLayoutToolStripMenuItem.Text = "Resume Layout"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'BeginUpdateToolStripMenuItem
        '
        Me.BeginUpdateToolStripMenuItem.Name = "BeginUpdateToolStripMenuItem"
        Me.BeginUpdateToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BeginUpdateToolStripMenuItem.Text = "BeginUpdate"
        '
        'EndUpdateToolStripMenuItem
        '
        Me.EndUpdateToolStripMenuItem.Name = "EndUpdateToolStripMenuItem"
        Me.EndUpdateToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.EndUpdateToolStripMenuItem.Text = "EndUpdate"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.UpdateToolStripMenuItem.Text = "Update"
        '
        'TasksToolStripMenuItem1
        '
        Me.TasksToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendOffBirthdayTextsToolStripMenuItem, Me.SendConfirmationTextsToolStripMenuItem, Me.GetConfirmationRepliesToolStripMenuItem})
        Me.TasksToolStripMenuItem1.Name = "TasksToolStripMenuItem1"
        Me.TasksToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.TasksToolStripMenuItem1.Text = "Tasks"
        '
        'SendOffBirthdayTextsToolStripMenuItem
        '
        Me.SendOffBirthdayTextsToolStripMenuItem.Name = "SendOffBirthdayTextsToolStripMenuItem"
        Me.SendOffBirthdayTextsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SendOffBirthdayTextsToolStripMenuItem.Text = "SendOffBirthdayTexts"
        '
        'SendConfirmationTextsToolStripMenuItem
        '
        Me.SendConfirmationTextsToolStripMenuItem.Name = "SendConfirmationTextsToolStripMenuItem"
        Me.SendConfirmationTextsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SendConfirmationTextsToolStripMenuItem.Text = "SendConfirmationTexts"
        '
        'GetConfirmationRepliesToolStripMenuItem
        '
        Me.GetConfirmationRepliesToolStripMenuItem.Name = "GetConfirmationRepliesToolStripMenuItem"
        Me.GetConfirmationRepliesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GetConfirmationRepliesToolStripMenuItem.Text = "GetConfirmationReplies"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 357)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.MdiMainTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Main"
        Me.Text = "Scheduler"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.MdiMainTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
