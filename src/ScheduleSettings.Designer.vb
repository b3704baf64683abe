Partial Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage
        Me.cbDontAllowDragDrop = New System.Windows.Forms.CheckBox
        Me.cbDontAllowMultiDaySelection = New System.Windows.Forms.CheckBox
        Me.cbEnableApptSearch = New System.Windows.Forms.CheckBox
        Me.cbAutoSelectCaseProvider = New System.Windows.Forms.CheckBox
        Me.cbShowRoomAssignmentsOnAppointment = New System.Windows.Forms.CheckBox
        Me.cbEnableFamilyBooking = New System.Windows.Forms.CheckBox
        Me.cbCompleteOnlyOnTransaction = New System.Windows.Forms.CheckBox
        Me.cbShowAppointmentCommentsOnCheckIn = New System.Windows.Forms.CheckBox
        Me.cmbAppointmentBirthdayTypes = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cbAppointmentBirthdays = New System.Windows.Forms.CheckBox
        Me.cbWarnWhenDoubleBooking = New System.Windows.Forms.CheckBox
        Me.lblOfficeSettings = New System.Windows.Forms.Label
        Me.cmbOffice = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cbNoWarnMissingNotes = New System.Windows.Forms.CheckBox
        Me.cmbCategories = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel12 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbNever = New System.Windows.Forms.RadioButton
        Me.rbNoteOnly = New System.Windows.Forms.RadioButton
        Me.rbAlways = New System.Windows.Forms.RadioButton
        Me.cbXCEnableSig = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbEnableXC = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cmbRescheduleAppointmentColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel9 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbConfirmedAppointmentColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel8 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtWalkinVariance = New Melralin.Solutions.swWindowControls.swTextBox
        Me.cbShowWorkTime = New System.Windows.Forms.CheckBox
        Me.cbAutoCreateAppointments = New System.Windows.Forms.CheckBox
        Me.cmbArrivedAppointmentColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.cmbMissedAppointmentColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbAutoMarkMissedAppointments = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbDefaultVisitType = New System.Windows.Forms.ComboBox
        Me.cmbDayView = New System.Windows.Forms.ComboBox
        Me.cbOverrideAppointmentColors = New System.Windows.Forms.CheckBox
        Me.SwLabel7 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbCompletedAppointmentColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbCancelledAppointmentColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbWalkInVisitType = New System.Windows.Forms.ComboBox
        Me.cbShowPatientPayment = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbScheduleTimeInterval = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbAppointmentTimeInterval = New System.Windows.Forms.ComboBox
        Me.cmbGroupSize = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbAllowApptDuringBreak = New System.Windows.Forms.CheckBox
        Me.cmbGroupBy = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbStartTime = New System.Windows.Forms.ComboBox
        Me.cmbEndTime = New System.Windows.Forms.ComboBox
        Me.SwLabel10 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.rbBdayTodaysDay = New System.Windows.Forms.RadioButton
        Me.rbBdayAppointmentDate = New System.Windows.Forms.RadioButton
        Me.SwLabel25 = New Melralin.Solutions.swWindowControls.swLabel
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage
        Me.cmbCalendarHolidaysColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel34 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbMonday = New System.Windows.Forms.CheckBox
        Me.cbTuesday = New System.Windows.Forms.CheckBox
        Me.cbWednesday = New System.Windows.Forms.CheckBox
        Me.cbThursday = New System.Windows.Forms.CheckBox
        Me.cbFriday = New System.Windows.Forms.CheckBox
        Me.cbSaturday = New System.Windows.Forms.CheckBox
        Me.cbSunday = New System.Windows.Forms.CheckBox
        Me.cmbMondayStartTime = New System.Windows.Forms.ComboBox
        Me.cmbMondayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbTuesdayStartTime = New System.Windows.Forms.ComboBox
        Me.cmbTuesdayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbWednesdayStartTime = New System.Windows.Forms.ComboBox
        Me.cmbWednesdayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbThursdayStartTime = New System.Windows.Forms.ComboBox
        Me.cmbThursdayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbFridayStartTime = New System.Windows.Forms.ComboBox
        Me.cmbFridayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbSaturdayStartTime = New System.Windows.Forms.ComboBox
        Me.cmbSaturdayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbNonWorkTimeColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.cmbSundayStartTime = New System.Windows.Forms.ComboBox
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbSundayBreakStartTime = New System.Windows.Forms.ComboBox
        Me.cmbNonWorkDayColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.SwLabel6 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbMondayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbMondayEndTime = New System.Windows.Forms.ComboBox
        Me.cmbTuesdayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbTuesdayEndTime = New System.Windows.Forms.ComboBox
        Me.cmbWednesdayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbWednesdayEndTime = New System.Windows.Forms.ComboBox
        Me.cmbThursdayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbThursdayEndTime = New System.Windows.Forms.ComboBox
        Me.cmbFridayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbFridayEndTime = New System.Windows.Forms.ComboBox
        Me.cmbSaturdayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbSaturdayEndTime = New System.Windows.Forms.ComboBox
        Me.cmbSundayBreakEndTime = New System.Windows.Forms.ComboBox
        Me.cmbSundayEndTime = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage
        Me.C1TextDockingTab = New C1.Win.C1Command.C1DockingTab
        Me.tpReminders = New C1.Win.C1Command.C1DockingTabPage
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtReminderMessage = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtReminderSubject = New Melralin.Solutions.swWindowControls.swTextBox
        Me.tpBirthdays = New C1.Win.C1Command.C1DockingTabPage
        Me.cmbSendBdayTextOn = New Melralin.Solutions.swWindowControls.swComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.SwLabel35 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtBirthdayMessage = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtBirthdaySubject = New Melralin.Solutions.swWindowControls.swTextBox
        Me.cbEnableTextConfirmations = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cbSendMondayReminders = New System.Windows.Forms.CheckBox
        Me.cmbSendMondayRemindersTime = New System.Windows.Forms.ComboBox
        Me.cmbSendMondayRemindersWeekday = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmbTimeToSendReminders = New System.Windows.Forms.ComboBox
        Me.rbTimeToSendReminder = New System.Windows.Forms.RadioButton
        Me.rbTimeBeforeReminder = New System.Windows.Forms.RadioButton
        Me.cmbTimeBeforeReminder = New System.Windows.Forms.ComboBox
        Me.lblHours = New System.Windows.Forms.Label
        Me.cbLogSentMessages = New System.Windows.Forms.CheckBox
        Me.LnkAppointmentDate = New System.Windows.Forms.LinkLabel
        Me.lblDate = New Melralin.Solutions.swWindowControls.swLabel
        Me.LnkOfficeName = New System.Windows.Forms.LinkLabel
        Me.LnkServiceType = New System.Windows.Forms.LinkLabel
        Me.LnkProvider = New System.Windows.Forms.LinkLabel
        Me.lblOfficeName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblServiceType = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblProvider = New Melralin.Solutions.swWindowControls.swLabel
        Me.LnkTitleLastName = New System.Windows.Forms.LinkLabel
        Me.LnkFirstLastName = New System.Windows.Forms.LinkLabel
        Me.LnkFirstName = New System.Windows.Forms.LinkLabel
        Me.lblTitleLastName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblFirstLastName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblFirstName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblAvailableVariables = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbDefaultEmailReminders = New System.Windows.Forms.CheckBox
        Me.cbSendScheduleReminders = New System.Windows.Forms.CheckBox
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage
        Me.cbAltMsgPanelView = New System.Windows.Forms.CheckBox
        Me.fgPanelInformation = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnDown = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.btnUp = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.cbPolicyNumber = New System.Windows.Forms.CheckBox
        Me.cbInsuranceExpiration = New System.Windows.Forms.CheckBox
        Me.cbCaseDescription = New System.Windows.Forms.CheckBox
        Me.SwLabel33 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbPatientRenewalDate = New System.Windows.Forms.CheckBox
        Me.cbPatientVisitsAllowed = New System.Windows.Forms.CheckBox
        Me.cbPatientInsurance = New System.Windows.Forms.CheckBox
        Me.cbPatientCopay = New System.Windows.Forms.CheckBox
        Me.cbPatientLastAppt = New System.Windows.Forms.CheckBox
        Me.cbPatientBalance = New System.Windows.Forms.CheckBox
        Me.cbPatientNextAppt = New System.Windows.Forms.CheckBox
        Me.cbPatientPhoto = New System.Windows.Forms.CheckBox
        Me.cbPatientPhone = New System.Windows.Forms.CheckBox
        Me.cbPatientAddress = New System.Windows.Forms.CheckBox
        Me.C1DockingTabPage5 = New C1.Win.C1Command.C1DockingTabPage
        Me.cbDefaultTasListToPending = New System.Windows.Forms.CheckBox
        Me.cbOpenOfficeAlerts = New System.Windows.Forms.CheckBox
        Me.cbUsePostMsgOpenPatCW = New System.Windows.Forms.CheckBox
        Me.SwLabel22 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cpInsuranceVerified = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel20 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cpInsuranceUnverified = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel21 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel19 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbRemoveMiscPatient = New System.Windows.Forms.Button
        Me.pbPatientSearch = New System.Windows.Forms.Button
        Me.txtMiscPatientName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel18 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtSchedulerRefreshTimer = New Melralin.Solutions.swWindowControls.swTextBox
        Me.cbCheckNumberCapture = New System.Windows.Forms.CheckBox
        Me.SwLabel15 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtReceipt_subject = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtReceipt_msg = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel13 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtAttachment_subject = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtAttachment_msg = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel11 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtVisitsThreshold = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rbAppointments = New System.Windows.Forms.RadioButton
        Me.rbVisits = New System.Windows.Forms.RadioButton
        Me.C1DockingTabPage6 = New C1.Win.C1Command.C1DockingTabPage
        Me.cbZeroAllowedPatientResp = New System.Windows.Forms.CheckBox
        Me.cbEnablePatientCareTime = New System.Windows.Forms.CheckBox
        Me.cbIncludeTodayFurtureAppts = New System.Windows.Forms.CheckBox
        Me.txtPriorAuthAlertAmt = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel32 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbDoNotVerifyChargesOnCopy = New System.Windows.Forms.CheckBox
        Me.cbDontDefaultCopay = New System.Windows.Forms.CheckBox
        Me.cbHistoryInsDetailPaymentDt = New System.Windows.Forms.CheckBox
        Me.cbEnableSearchOnPaymentScreen = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSchedulerPrintHeight = New Melralin.Solutions.swWindowControls.swTextBox
        Me.cbDoNotWarnDupTrans = New System.Windows.Forms.CheckBox
        Me.cbMembershipsActiveWhenNotPaid = New System.Windows.Forms.CheckBox
        Me.cbAutoLinkPayments = New System.Windows.Forms.CheckBox
        Me.cbMergeChargesFromNotes = New System.Windows.Forms.CheckBox
        Me.cbShowPatBalInHeaders = New System.Windows.Forms.CheckBox
        Me.cbUsePaymentDtInsurancePayments = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.rbPatPayPrior = New System.Windows.Forms.RadioButton
        Me.rbPatPayCurrent = New System.Windows.Forms.RadioButton
        Me.rbPatPayDefault = New System.Windows.Forms.RadioButton
        Me.cbEnableENotify = New System.Windows.Forms.CheckBox
        Me.SwLabel14 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbHideInsuranceBalInHistory = New System.Windows.Forms.CheckBox
        Me.cbIncludeInsInfoHistory = New System.Windows.Forms.CheckBox
        Me.cbExcludeCancelledAppointments = New System.Windows.Forms.CheckBox
        Me.SwLabel27 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbHideHeaderBalances = New System.Windows.Forms.CheckBox
        Me.cbIncludePastDue = New System.Windows.Forms.CheckBox
        Me.cbDontPromptOnTabClose = New System.Windows.Forms.CheckBox
        Me.cbDontShowNextAppointmentOnAppointmentReport = New System.Windows.Forms.CheckBox
        Me.cbShowEditScreen = New System.Windows.Forms.CheckBox
        Me.SwLabel26 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbCaseDescriptionOnAppointmentReport = New System.Windows.Forms.CheckBox
        Me.SwLabel24 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbFeeHistoryLatestCase = New System.Windows.Forms.CheckBox
        Me.cbFeeHistoryRunBal = New System.Windows.Forms.CheckBox
        Me.cbFeeHistoryHideHeaders = New System.Windows.Forms.CheckBox
        Me.cbFeeHistoryOldest = New System.Windows.Forms.CheckBox
        Me.SwLabel23 = New Melralin.Solutions.swWindowControls.swLabel
        Me.TabPageGoogle = New C1.Win.C1Command.C1DockingTabPage
        Me.cmbSubjectLine3_3 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine3_2 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine3_1 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel28 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbEnableGoogleSync = New System.Windows.Forms.CheckBox
        Me.SwLabel16 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbSyncFutureAppointments = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbSync = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.SwFileOpen1 = New Melralin.Solutions.swWindowControls.swFileOpen
        Me.txtAccessTokenPath = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel17 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel31 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbSubjectLine2_3 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine2_2 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine2_1 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine1_3 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine1_2 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbSubjectLine1_1 = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel30 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel29 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        CType(Me.C1TextDockingTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1TextDockingTab.SuspendLayout()
        Me.tpReminders.SuspendLayout()
        Me.tpBirthdays.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.C1DockingTabPage4.SuspendLayout()
        CType(Me.fgPanelInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.C1DockingTabPage6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPageGoogle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 627)
        '
        'swButtonClose
        '
        Me.swButtonClose.Location = New System.Drawing.Point(8, 93)
        Me.swButtonClose.Margin = New System.Windows.Forms.Padding(4)
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage4)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage5)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage6)
        Me.C1DockingTab1.Controls.Add(Me.TabPageGoogle)
        Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DockingTab1.Location = New System.Drawing.Point(80, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(815, 627)
        Me.C1DockingTab1.TabIndex = 0
        Me.C1DockingTab1.TabsSpacing = 0
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Rounded
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.System
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.System
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(cbDontAllowDragDrop)
        Me.C1DockingTabPage1.Controls.Add(cbDontAllowMultiDaySelection)
        Me.C1DockingTabPage1.Controls.Add(cbEnableApptSearch)
        Me.C1DockingTabPage1.Controls.Add(cbAutoSelectCaseProvider)
        Me.C1DockingTabPage1.Controls.Add(cbShowRoomAssignmentsOnAppointment)
        Me.C1DockingTabPage1.Controls.Add(cbEnableFamilyBooking)
        Me.C1DockingTabPage1.Controls.Add(cbCompleteOnlyOnTransaction)
        Me.C1DockingTabPage1.Controls.Add(cbShowAppointmentCommentsOnCheckIn)
        Me.C1DockingTabPage1.Controls.Add(cmbAppointmentBirthdayTypes)
        Me.C1DockingTabPage1.Controls.Add(cbAppointmentBirthdays)
        Me.C1DockingTabPage1.Controls.Add(cbWarnWhenDoubleBooking)
        Me.C1DockingTabPage1.Controls.Add(lblOfficeSettings)
        Me.C1DockingTabPage1.Controls.Add(cmbOffice)
        Me.C1DockingTabPage1.Controls.Add(cbNoWarnMissingNotes)
        Me.C1DockingTabPage1.Controls.Add(cmbCategories)
        Me.C1DockingTabPage1.Controls.Add(SwLabel12)
        Me.C1DockingTabPage1.Controls.Add(Panel1)
        Me.C1DockingTabPage1.Controls.Add(cbXCEnableSig)
        Me.C1DockingTabPage1.Controls.Add(cbEnableXC)
        Me.C1DockingTabPage1.Controls.Add(cmbRescheduleAppointmentColor)
        Me.C1DockingTabPage1.Controls.Add(SwLabel9)
        Me.C1DockingTabPage1.Controls.Add(cmbConfirmedAppointmentColor)
        Me.C1DockingTabPage1.Controls.Add(SwLabel8)
        Me.C1DockingTabPage1.Controls.Add(txtWalkinVariance)
        Me.C1DockingTabPage1.Controls.Add(cbShowWorkTime)
        Me.C1DockingTabPage1.Controls.Add(cbAutoCreateAppointments)
        Me.C1DockingTabPage1.Controls.Add(cmbArrivedAppointmentColor)
        Me.C1DockingTabPage1.Controls.Add(cmbMissedAppointmentColor)
        Me.C1DockingTabPage1.Controls.Add(SwLabel3)
        Me.C1DockingTabPage1.Controls.Add(cbAutoMarkMissedAppointments)
        Me.C1DockingTabPage1.Controls.Add(Label18)
        Me.C1DockingTabPage1.Controls.Add(Label17)
        Me.C1DockingTabPage1.Controls.Add(cmbDefaultVisitType)
        Me.C1DockingTabPage1.Controls.Add(cmbDayView)
        Me.C1DockingTabPage1.Controls.Add(cbOverrideAppointmentColors)
        Me.C1DockingTabPage1.Controls.Add(SwLabel7)
        Me.C1DockingTabPage1.Controls.Add(cmbCompletedAppointmentColor)
        Me.C1DockingTabPage1.Controls.Add(SwLabel5)
        Me.C1DockingTabPage1.Controls.Add(cmbCancelledAppointmentColor)
        Me.C1DockingTabPage1.Controls.Add(SwLabel2)
        Me.C1DockingTabPage1.Controls.Add(Label16)
        Me.C1DockingTabPage1.Controls.Add(Label15)
        Me.C1DockingTabPage1.Controls.Add(Label14)
        Me.C1DockingTabPage1.Controls.Add(cmbWalkInVisitType)
        Me.C1DockingTabPage1.Controls.Add(cbShowPatientPayment)
        Me.C1DockingTabPage1.Controls.Add(Label10)
        Me.C1DockingTabPage1.Controls.Add(Label12)
        Me.C1DockingTabPage1.Controls.Add(Label9)
        Me.C1DockingTabPage1.Controls.Add(Label13)
        Me.C1DockingTabPage1.Controls.Add(cmbScheduleTimeInterval)
        Me.C1DockingTabPage1.Controls.Add(Label11)
        Me.C1DockingTabPage1.Controls.Add(Label8)
        Me.C1DockingTabPage1.Controls.Add(cmbAppointmentTimeInterval)
        Me.C1DockingTabPage1.Controls.Add(cmbGroupSize)
        Me.C1DockingTabPage1.Controls.Add(Label5)
        Me.C1DockingTabPage1.Controls.Add(cbAllowApptDuringBreak)
        Me.C1DockingTabPage1.Controls.Add(cmbGroupBy)
        Me.C1DockingTabPage1.Controls.Add(Label4)
        Me.C1DockingTabPage1.Controls.Add(cmbStartTime)
        Me.C1DockingTabPage1.Controls.Add(cmbEndTime)
        Me.C1DockingTabPage1.Controls.Add(SwLabel10)
        Me.C1DockingTabPage1.Controls.Add(Panel4)
        Me.C1DockingTabPage1.Controls.Add(SwLabel25)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(2, 30)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(809, 593)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "Scheduler"
        '
        'cbDontAllowDragDrop
        '
        Me.cbDontAllowDragDrop.AutoSize = True
        Me.cbDontAllowDragDrop.BackColor = System.Drawing.Color.Transparent
        Me.cbDontAllowDragDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDontAllowDragDrop.Location = New System.Drawing.Point(462, 327)
        Me.cbDontAllowDragDrop.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDontAllowDragDrop.Name = "cbDontAllowDragDrop"
        Me.cbDontAllowDragDrop.Size = New System.Drawing.Size(272, 21)
        Me.cbDontAllowDragDrop.TabIndex = 37
        Me.cbDontAllowDragDrop.Text = "Don't Allow Drag/Drop On Appointment"
        Me.cbDontAllowDragDrop.UseVisualStyleBackColor = False
        '
        'cbDontAllowMultiDaySelection
        '
        Me.cbDontAllowMultiDaySelection.AutoSize = True
        Me.cbDontAllowMultiDaySelection.BackColor = System.Drawing.Color.Transparent
        Me.cbDontAllowMultiDaySelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDontAllowMultiDaySelection.Location = New System.Drawing.Point(462, 304)
        Me.cbDontAllowMultiDaySelection.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDontAllowMultiDaySelection.Name = "cbDontAllowMultiDaySelection"
        Me.cbDontAllowMultiDaySelection.Size = New System.Drawing.Size(332, 21)
        Me.cbDontAllowMultiDaySelection.TabIndex = 35
        Me.cbDontAllowMultiDaySelection.Text = "Don't Allow MultiDay Selection In SingleDay View"
        Me.cbDontAllowMultiDaySelection.UseVisualStyleBackColor = False
        '
        'cbEnableApptSearch
        '
        Me.cbEnableApptSearch.AutoSize = True
        Me.cbEnableApptSearch.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableApptSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableApptSearch.Location = New System.Drawing.Point(462, 280)
        Me.cbEnableApptSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnableApptSearch.Name = "cbEnableApptSearch"
        Me.cbEnableApptSearch.Size = New System.Drawing.Size(203, 21)
        Me.cbEnableApptSearch.TabIndex = 34
        Me.cbEnableApptSearch.Text = "Enable Appointment Search"
        Me.cbEnableApptSearch.UseVisualStyleBackColor = False
        '
        'cbAutoSelectCaseProvider
        '
        Me.cbAutoSelectCaseProvider.AutoSize = True
        Me.cbAutoSelectCaseProvider.BackColor = System.Drawing.Color.Transparent
        Me.cbAutoSelectCaseProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAutoSelectCaseProvider.Location = New System.Drawing.Point(462, 257)
        Me.cbAutoSelectCaseProvider.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAutoSelectCaseProvider.Name = "cbAutoSelectCaseProvider"
        Me.cbAutoSelectCaseProvider.Size = New System.Drawing.Size(191, 21)
        Me.cbAutoSelectCaseProvider.TabIndex = 30
        Me.cbAutoSelectCaseProvider.Text = "Auto-select Case Provider"
        Me.cbAutoSelectCaseProvider.UseVisualStyleBackColor = False
        '
        'cbShowRoomAssignmentsOnAppointment
        '
        Me.cbShowRoomAssignmentsOnAppointment.AutoSize = True
        Me.cbShowRoomAssignmentsOnAppointment.BackColor = System.Drawing.Color.Transparent
        Me.cbShowRoomAssignmentsOnAppointment.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowRoomAssignmentsOnAppointment.Location = New System.Drawing.Point(462, 234)
        Me.cbShowRoomAssignmentsOnAppointment.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowRoomAssignmentsOnAppointment.Name = "cbShowRoomAssignmentsOnAppointment"
        Me.cbShowRoomAssignmentsOnAppointment.Size = New System.Drawing.Size(285, 21)
        Me.cbShowRoomAssignmentsOnAppointment.TabIndex = 27
        Me.cbShowRoomAssignmentsOnAppointment.Text = "Show Room Assignment On Appointment"
        Me.cbShowRoomAssignmentsOnAppointment.UseVisualStyleBackColor = False
        '
        'cbEnableFamilyBooking
        '
        Me.cbEnableFamilyBooking.AutoSize = True
        Me.cbEnableFamilyBooking.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableFamilyBooking.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableFamilyBooking.Location = New System.Drawing.Point(630, 569)
        Me.cbEnableFamilyBooking.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnableFamilyBooking.Name = "cbEnableFamilyBooking"
        Me.cbEnableFamilyBooking.Size = New System.Drawing.Size(170, 21)
        Me.cbEnableFamilyBooking.TabIndex = 61
        Me.cbEnableFamilyBooking.Text = "Enable Family Booking"
        Me.cbEnableFamilyBooking.UseVisualStyleBackColor = False
        '
        'cbCompleteOnlyOnTransaction
        '
        Me.cbCompleteOnlyOnTransaction.AutoSize = True
        Me.cbCompleteOnlyOnTransaction.BackColor = System.Drawing.Color.Transparent
        Me.cbCompleteOnlyOnTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCompleteOnlyOnTransaction.Location = New System.Drawing.Point(462, 387)
        Me.cbCompleteOnlyOnTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCompleteOnlyOnTransaction.Name = "cbCompleteOnlyOnTransaction"
        Me.cbCompleteOnlyOnTransaction.Size = New System.Drawing.Size(327, 21)
        Me.cbCompleteOnlyOnTransaction.TabIndex = 44
        Me.cbCompleteOnlyOnTransaction.Text = "Mark Complete Only On Completed Transaction"
        Me.cbCompleteOnlyOnTransaction.UseVisualStyleBackColor = False
        '
        'cbShowAppointmentCommentsOnCheckIn
        '
        Me.cbShowAppointmentCommentsOnCheckIn.AutoSize = True
        Me.cbShowAppointmentCommentsOnCheckIn.BackColor = System.Drawing.Color.Transparent
        Me.cbShowAppointmentCommentsOnCheckIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowAppointmentCommentsOnCheckIn.Location = New System.Drawing.Point(462, 211)
        Me.cbShowAppointmentCommentsOnCheckIn.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowAppointmentCommentsOnCheckIn.Name = "cbShowAppointmentCommentsOnCheckIn"
        Me.cbShowAppointmentCommentsOnCheckIn.Size = New System.Drawing.Size(296, 21)
        Me.cbShowAppointmentCommentsOnCheckIn.TabIndex = 24
        Me.cbShowAppointmentCommentsOnCheckIn.Text = "Show Appointment Comments On Check-in"
        Me.cbShowAppointmentCommentsOnCheckIn.UseVisualStyleBackColor = False
        '
        'cmbAppointmentBirthdayTypes
        '
        Me.cmbAppointmentBirthdayTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAppointmentBirthdayTypes.Location = New System.Drawing.Point(221, 478)
        Me.cmbAppointmentBirthdayTypes.Name = "cmbAppointmentBirthdayTypes"
        Me.cmbAppointmentBirthdayTypes.Size = New System.Drawing.Size(207, 26)
        Me.cmbAppointmentBirthdayTypes.TabIndex = 52
        Me.cmbAppointmentBirthdayTypes.ZColumnName = ""
        Me.cmbAppointmentBirthdayTypes.ZComboBoxId = -128
        Me.cmbAppointmentBirthdayTypes.ZControlId = 0
        Me.cmbAppointmentBirthdayTypes.ZDataType = "Number"
        Me.cmbAppointmentBirthdayTypes.ZIsKey = False
        Me.cmbAppointmentBirthdayTypes.ZTableName = Nothing
        '
        'cbAppointmentBirthdays
        '
        Me.cbAppointmentBirthdays.AutoSize = True
        Me.cbAppointmentBirthdays.BackColor = System.Drawing.Color.Transparent
        Me.cbAppointmentBirthdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAppointmentBirthdays.Location = New System.Drawing.Point(6, 482)
        Me.cbAppointmentBirthdays.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAppointmentBirthdays.Name = "cbAppointmentBirthdays"
        Me.cbAppointmentBirthdays.Size = New System.Drawing.Size(204, 21)
        Me.cbAppointmentBirthdays.TabIndex = 51
        Me.cbAppointmentBirthdays.Text = "Mark Birthday Appointments"
        Me.cbAppointmentBirthdays.UseVisualStyleBackColor = False
        '
        'cbWarnWhenDoubleBooking
        '
        Me.cbWarnWhenDoubleBooking.AutoSize = True
        Me.cbWarnWhenDoubleBooking.BackColor = System.Drawing.Color.Transparent
        Me.cbWarnWhenDoubleBooking.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWarnWhenDoubleBooking.Location = New System.Drawing.Point(462, 188)
        Me.cbWarnWhenDoubleBooking.Margin = New System.Windows.Forms.Padding(4)
        Me.cbWarnWhenDoubleBooking.Name = "cbWarnWhenDoubleBooking"
        Me.cbWarnWhenDoubleBooking.Size = New System.Drawing.Size(295, 21)
        Me.cbWarnWhenDoubleBooking.TabIndex = 23
        Me.cbWarnWhenDoubleBooking.Text = "Show Conflict Resolver on Double Booking"
        Me.cbWarnWhenDoubleBooking.UseVisualStyleBackColor = False
        '
        'lblOfficeSettings
        '
        Me.lblOfficeSettings.AutoSize = True
        Me.lblOfficeSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficeSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficeSettings.Location = New System.Drawing.Point(367, 11)
        Me.lblOfficeSettings.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOfficeSettings.Name = "lblOfficeSettings"
        Me.lblOfficeSettings.Size = New System.Drawing.Size(120, 17)
        Me.lblOfficeSettings.TabIndex = 0
        Me.lblOfficeSettings.Text = "Office Settings:"
        '
        'cmbOffice
        '
        Me.cmbOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice.Location = New System.Drawing.Point(491, 6)
        Me.cmbOffice.Name = "cmbOffice"
        Me.cmbOffice.Size = New System.Drawing.Size(309, 26)
        Me.cmbOffice.TabIndex = 1
        Me.cmbOffice.ZColumnName = "office_id"
        Me.cmbOffice.ZComboBoxId = 6
        Me.cmbOffice.ZControlId = 0
        Me.cmbOffice.ZDataType = "Number"
        Me.cmbOffice.ZIsKey = False
        Me.cmbOffice.ZTableName = Nothing
        '
        'cbNoWarnMissingNotes
        '
        Me.cbNoWarnMissingNotes.AutoSize = True
        Me.cbNoWarnMissingNotes.BackColor = System.Drawing.Color.Transparent
        Me.cbNoWarnMissingNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNoWarnMissingNotes.Location = New System.Drawing.Point(462, 70)
        Me.cbNoWarnMissingNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.cbNoWarnMissingNotes.Name = "cbNoWarnMissingNotes"
        Me.cbNoWarnMissingNotes.Size = New System.Drawing.Size(233, 21)
        Me.cbNoWarnMissingNotes.TabIndex = 6
        Me.cbNoWarnMissingNotes.Text = "Do not warn about missing notes"
        Me.cbNoWarnMissingNotes.UseVisualStyleBackColor = False
        '
        'cmbCategories
        '
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.Location = New System.Drawing.Point(220, 565)
        Me.cmbCategories.Name = "cmbCategories"
        Me.cmbCategories.Size = New System.Drawing.Size(240, 26)
        Me.cmbCategories.TabIndex = 60
        Me.cmbCategories.ZColumnName = "bill_code_category"
        Me.cmbCategories.ZComboBoxId = 0
        Me.cmbCategories.ZControlId = 0
        Me.cmbCategories.ZDataType = Nothing
        Me.cmbCategories.ZIsKey = False
        Me.cmbCategories.ZTableName = "scheduler_settings"
        '
        'SwLabel12
        '
        Me.SwLabel12.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel12.Location = New System.Drawing.Point(3, 565)
        Me.SwLabel12.Name = "SwLabel12"
        Me.SwLabel12.Size = New System.Drawing.Size(155, 24)
        Me.SwLabel12.TabIndex = 59
        Me.SwLabel12.Text = "Payment Category:"
        Me.SwLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel12.ZControlId = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbNever)
        Me.Panel1.Controls.Add(Me.rbNoteOnly)
        Me.Panel1.Controls.Add(Me.rbAlways)
        Me.Panel1.Location = New System.Drawing.Point(210, 527)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(347, 31)
        Me.Panel1.TabIndex = 58
        '
        'rbNever
        '
        Me.rbNever.AutoSize = True
        Me.rbNever.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNever.Location = New System.Drawing.Point(207, 9)
        Me.rbNever.Name = "rbNever"
        Me.rbNever.Size = New System.Drawing.Size(64, 21)
        Me.rbNever.TabIndex = 2
        Me.rbNever.TabStop = True
        Me.rbNever.Text = "Never"
        Me.rbNever.UseVisualStyleBackColor = True
        '
        'rbNoteOnly
        '
        Me.rbNoteOnly.AutoSize = True
        Me.rbNoteOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNoteOnly.Location = New System.Drawing.Point(92, 9)
        Me.rbNoteOnly.Name = "rbNoteOnly"
        Me.rbNoteOnly.Size = New System.Drawing.Size(107, 21)
        Me.rbNoteOnly.TabIndex = 1
        Me.rbNoteOnly.TabStop = True
        Me.rbNoteOnly.Text = "Only If Notes"
        Me.rbNoteOnly.UseVisualStyleBackColor = True
        '
        'rbAlways
        '
        Me.rbAlways.AutoSize = True
        Me.rbAlways.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAlways.Location = New System.Drawing.Point(11, 9)
        Me.rbAlways.Name = "rbAlways"
        Me.rbAlways.Size = New System.Drawing.Size(69, 21)
        Me.rbAlways.TabIndex = 0
        Me.rbAlways.TabStop = True
        Me.rbAlways.Text = "Always"
        Me.rbAlways.UseVisualStyleBackColor = True
        '
        'cbXCEnableSig
        '
        Me.cbXCEnableSig.BackColor = System.Drawing.Color.Transparent
        Me.cbXCEnableSig.Location = New System.Drawing.Point(220, 509)
        Me.cbXCEnableSig.Name = "cbXCEnableSig"
        Me.cbXCEnableSig.Size = New System.Drawing.Size(254, 24)
        Me.cbXCEnableSig.TabIndex = 56
        Me.cbXCEnableSig.Text = "Enable XCharge Signature"
        Me.cbXCEnableSig.UseVisualStyleBackColor = False
        Me.cbXCEnableSig.ZCheckedColor = 0
        Me.cbXCEnableSig.ZColumnName = "xc_enable_sig"
        Me.cbXCEnableSig.ZControlId = 0
        Me.cbXCEnableSig.ZDatabaseValue = Nothing
        Me.cbXCEnableSig.ZIsKey = False
        Me.cbXCEnableSig.ZSaveValue = "Y"
        Me.cbXCEnableSig.ZTableName = Nothing
        '
        'cbEnableXC
        '
        Me.cbEnableXC.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableXC.Location = New System.Drawing.Point(6, 509)
        Me.cbEnableXC.Name = "cbEnableXC"
        Me.cbEnableXC.Size = New System.Drawing.Size(176, 24)
        Me.cbEnableXC.TabIndex = 55
        Me.cbEnableXC.Text = "Enable XCharge"
        Me.cbEnableXC.UseVisualStyleBackColor = False
        Me.cbEnableXC.ZCheckedColor = 0
        Me.cbEnableXC.ZColumnName = "xc_enabled"
        Me.cbEnableXC.ZControlId = 0
        Me.cbEnableXC.ZDatabaseValue = Nothing
        Me.cbEnableXC.ZIsKey = False
        Me.cbEnableXC.ZSaveValue = "Y"
        Me.cbEnableXC.ZTableName = Nothing
        '
        'cmbRescheduleAppointmentColor
        '
        Me.cmbRescheduleAppointmentColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.Flat
        Me.cmbRescheduleAppointmentColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRescheduleAppointmentColor.Location = New System.Drawing.Point(553, 446)
        Me.cmbRescheduleAppointmentColor.Name = "cmbRescheduleAppointmentColor"
        Me.cmbRescheduleAppointmentColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbRescheduleAppointmentColor.TabIndex = 50
        '
        'SwLabel9
        '
        Me.SwLabel9.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel9.Location = New System.Drawing.Point(459, 448)
        Me.SwLabel9.Name = "SwLabel9"
        Me.SwLabel9.Size = New System.Drawing.Size(106, 23)
        Me.SwLabel9.TabIndex = 49
        Me.SwLabel9.Text = "Rescheduled:"
        Me.SwLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel9.ZControlId = 0
        '
        'cmbConfirmedAppointmentColor
        '
        Me.cmbConfirmedAppointmentColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.Flat
        Me.cmbConfirmedAppointmentColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConfirmedAppointmentColor.Location = New System.Drawing.Point(220, 446)
        Me.cmbConfirmedAppointmentColor.Name = "cmbConfirmedAppointmentColor"
        Me.cmbConfirmedAppointmentColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbConfirmedAppointmentColor.TabIndex = 48
        '
        'SwLabel8
        '
        Me.SwLabel8.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel8.Location = New System.Drawing.Point(142, 448)
        Me.SwLabel8.Name = "SwLabel8"
        Me.SwLabel8.Size = New System.Drawing.Size(81, 23)
        Me.SwLabel8.TabIndex = 47
        Me.SwLabel8.Text = "Confirmed:"
        Me.SwLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel8.ZControlId = 0
        '
        'txtWalkinVariance
        '
        Me.txtWalkinVariance.EnableSpellChecking = False
        Me.txtWalkinVariance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWalkinVariance.Location = New System.Drawing.Point(303, 298)
        Me.txtWalkinVariance.MaxLength = 2
        Me.txtWalkinVariance.Name = "txtWalkinVariance"
        Me.txtWalkinVariance.Size = New System.Drawing.Size(36, 24)
        Me.txtWalkinVariance.TabIndex = 32
        Me.txtWalkinVariance.Z_Val_FieldReference = Nothing
        Me.txtWalkinVariance.Z_Val_MaskEdit = ""
        Me.txtWalkinVariance.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NotSet
        Me.txtWalkinVariance.Z_Val_Required = False
        Me.txtWalkinVariance.Z_Val_ShowErrorIcon = False
        Me.txtWalkinVariance.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Numeric
        Me.txtWalkinVariance.Z_Val_ValidText = ""
        Me.txtWalkinVariance.ZColumnName = ""
        Me.txtWalkinVariance.ZControlId = 1
        Me.txtWalkinVariance.ZDataType = Nothing
        Me.txtWalkinVariance.ZIsKey = False
        Me.txtWalkinVariance.ZNotesMiscKey = False
        Me.txtWalkinVariance.ZScreenPartId = 0
        Me.txtWalkinVariance.ZTableName = Nothing
        '
        'cbShowWorkTime
        '
        Me.cbShowWorkTime.AutoSize = True
        Me.cbShowWorkTime.BackColor = System.Drawing.Color.Transparent
        Me.cbShowWorkTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowWorkTime.Location = New System.Drawing.Point(6, 24)
        Me.cbShowWorkTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowWorkTime.Name = "cbShowWorkTime"
        Me.cbShowWorkTime.Size = New System.Drawing.Size(133, 21)
        Me.cbShowWorkTime.TabIndex = 2
        Me.cbShowWorkTime.Text = "Show Work Time"
        Me.cbShowWorkTime.UseVisualStyleBackColor = False
        '
        'cbAutoCreateAppointments
        '
        Me.cbAutoCreateAppointments.AutoSize = True
        Me.cbAutoCreateAppointments.BackColor = System.Drawing.Color.Transparent
        Me.cbAutoCreateAppointments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAutoCreateAppointments.Location = New System.Drawing.Point(6, 80)
        Me.cbAutoCreateAppointments.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAutoCreateAppointments.Name = "cbAutoCreateAppointments"
        Me.cbAutoCreateAppointments.Size = New System.Drawing.Size(271, 21)
        Me.cbAutoCreateAppointments.TabIndex = 5
        Me.cbAutoCreateAppointments.Text = "Auto Create Appointments on Check-In"
        Me.cbAutoCreateAppointments.UseVisualStyleBackColor = False
        '
        'cmbArrivedAppointmentColor
        '
        Me.cmbArrivedAppointmentColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.Flat
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
