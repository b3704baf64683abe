Partial Class Schedule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PrintStyle1 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle2 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle3 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle4 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim PrintStyle5 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Schedule))
        Me.C1Calendar1 = New C1.Win.C1Schedule.C1Calendar()
        Me.C1Schedule1 = New C1.Win.C1Schedule.C1Schedule()
        Me.NwindDataSet1 = New RenlaRex.NwindDataSet()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.AppointmentsTableAdapter1 = New RenlaRex.NwindDataSetTableAdapters.AppointmentsTableAdapter()
        Me.EmployeesTableAdapter1 = New RenlaRex.NwindDataSetTableAdapters.EmployeesTableAdapter()
        Me.tRefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DayViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkWeekViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbVisualStyle = New System.Windows.Forms.ToolStripComboBox()
        Me.GroupingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupPageSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbGroupPageSize = New System.Windows.Forms.ToolStripComboBox()
        Me.ShowEmptyGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsCmbOffices = New System.Windows.Forms.ToolStripComboBox()
        Me.tsCmbGroupSize = New System.Windows.Forms.ToolStripComboBox()
        Me.tscmbGroupBy = New System.Windows.Forms.ToolStripComboBox()
        Me.tsCmbProviders = New System.Windows.Forms.ToolStripComboBox()
        Me.xTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfficeActivitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtPatientName = New System.Windows.Forms.TextBox()
        Me.pbPatientImage = New C1.Win.C1Input.C1PictureBox()
        Me.lblLastAppt = New System.Windows.Forms.Label()
        Me.pnlPatientInfo = New System.Windows.Forms.Panel()
        Me.pnlPlan = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPlan = New System.Windows.Forms.Label()
        Me.pnlEmail = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.pnlPatientId = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPatientId = New System.Windows.Forms.Label()
        Me.pnlPatientAge = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPatientAge = New System.Windows.Forms.Label()
        Me.pnlPriorAuth = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPriorAuth = New System.Windows.Forms.Label()
        Me.pnlGeneralNote = New Melralin.Solutions.swWindowControls.swPanel()
        Me.txtGeneralNote = New System.Windows.Forms.TextBox()
        Me.pnlVisitsAllowed = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblVisitsAllowed = New System.Windows.Forms.Label()
        Me.pnlRenewalDate = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblRenewalDate = New System.Windows.Forms.Label()
        Me.pnlInsuranceDate = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblInsuranceDate = New System.Windows.Forms.Label()
        Me.pnlPolicyNumber = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPolicyNumber = New System.Windows.Forms.Label()
        Me.pnlInsurance = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblInsurance = New System.Windows.Forms.Label()
        Me.pnlNextAppt = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblNextAppt = New System.Windows.Forms.Label()
        Me.pnlLastAppt = New Melralin.Solutions.swWindowControls.swPanel()
        Me.pnlPatientPhone = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.pnlPatientAddress = New Melralin.Solutions.swWindowControls.swPanel()
        Me.pnlPhoto = New Melralin.Solutions.swWindowControls.swPanel()
        Me.pnlCopay = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblCopay = New System.Windows.Forms.Label()
        Me.pnlCaseDescription = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblCasesDescription = New System.Windows.Forms.Label()
        Me.pnlPatientBalance = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lblPatientCashBalance = New System.Windows.Forms.Label()
        Me.pnlVisitsLeft = New Melralin.Solutions.swWindowControls.swPanel()
        Me.lbVisitsLeft = New System.Windows.Forms.Label()
        Me.tbMessageBox = New C1.Win.C1Input.C1TextBox()
        Me.mmuPendingTasks = New System.Windows.Forms.Label()
        Me.tpAppointments = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.tGoogleSyncTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlSchedulerStats = New System.Windows.Forms.Panel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblScheduledCount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCheckedInCount = New System.Windows.Forms.Label()
        Me.lblMissedCount = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCompleteCount = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dpCal = New System.Windows.Forms.MonthCalendar()
        Me.fgSMSMessages = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmMessagesContext = New System.Windows.Forms.ContextMenu()
        Me.miGoToAppointment = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.miMarkRead = New System.Windows.Forms.MenuItem()
        Me.miPatientProfile = New System.Windows.Forms.MenuItem()
        Me.miViewMessageLog = New System.Windows.Forms.MenuItem()
        Me.txtSearch = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.tTwilioRefreshTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.C1Calendar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Schedule1.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NwindDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.pbPatientImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPatientInfo.SuspendLayout()
        Me.pnlPlan.SuspendLayout()
        Me.pnlEmail.SuspendLayout()
        Me.pnlPatientId.SuspendLayout()
        Me.pnlPatientAge.SuspendLayout()
        Me.pnlPriorAuth.SuspendLayout()
        Me.pnlGeneralNote.SuspendLayout()
        Me.pnlVisitsAllowed.SuspendLayout()
        Me.pnlRenewalDate.SuspendLayout()
        Me.pnlInsuranceDate.SuspendLayout()
        Me.pnlPolicyNumber.SuspendLayout()
        Me.pnlInsurance.SuspendLayout()
        Me.pnlNextAppt.SuspendLayout()
        Me.pnlLastAppt.SuspendLayout()
        Me.pnlPatientPhone.SuspendLayout()
        Me.pnlPatientAddress.SuspendLayout()
        Me.pnlPhoto.SuspendLayout()
        Me.pnlCopay.SuspendLayout()
        Me.pnlCaseDescription.SuspendLayout()
        Me.pnlPatientBalance.SuspendLayout()
        Me.pnlVisitsLeft.SuspendLayout()
        CType(Me.tbMessageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSchedulerStats.SuspendLayout()
        CType(Me.fgSMSMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Calendar1
        '
        Me.C1Calendar1.BoldedDates = New Date(-1) {}
        Me.C1Calendar1.CalendarDimensions = 2
        Me.C1Calendar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.C1Calendar1.Location = New System.Drawing.Point(0, 27)
        Me.C1Calendar1.Margin = New System.Windows.Forms.Padding(2)
        Me.C1Calendar1.Name = "C1Calendar1"
        Me.C1Calendar1.Schedule = Me.C1Schedule1
        Me.C1Calendar1.Size = New System.Drawing.Size(205, 761)
        Me.C1Calendar1.TabIndex = 2
        Me.C1Calendar1.CalendarInfo.CultureInfo = New System.Globalization.CultureInfo("en-US")
        Me.C1Calendar1.CalendarInfo.DateFormatString = "M/d/yyyy"
        Me.C1Calendar1.CalendarInfo.EndDayTime = System.TimeSpan.Parse("19:00:00")
        Me.C1Calendar1.CalendarInfo.FirstDate = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.C1Calendar1.CalendarInfo.LastDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.C1Calendar1.CalendarInfo.StartDayTime = System.TimeSpan.Parse("07:00:00")
        Me.C1Calendar1.CalendarInfo.TimeScale = System.TimeSpan.Parse("00:30:00")
        Me.C1Calendar1.CalendarInfo.WeekStart = System.DayOfWeek.Monday
        Me.C1Calendar1.CalendarInfo.WorkDays.AddRange(New System.DayOfWeek() {System.DayOfWeek.Monday, System.DayOfWeek.Tuesday, System.DayOfWeek.Wednesday, System.DayOfWeek.Thursday, System.DayOfWeek.Friday})
        '
        'C1Schedule1
        '
        Me.C1Schedule1.DataStorage.AppointmentStorage.DataMember = "Appointments"
        Me.C1Schedule1.DataStorage.AppointmentStorage.DataSource = Me.NwindDataSet1
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.AppointmentProperties.MappingName = "Properties"
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.Body.MappingName = "Body"
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.End.MappingName = "End"
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.IdMapping.MappingName = "Id"
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.Location.MappingName = "Location"
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.Start.MappingName = "Start"
        Me.C1Schedule1.DataStorage.AppointmentStorage.Mappings.Subject.MappingName = "Subject"
        Me.C1Schedule1.DataStorage.ContactStorage.DataMember = "Employees"
        Me.C1Schedule1.DataStorage.ContactStorage.DataSource = Me.NwindDataSet1
        Me.C1Schedule1.DataStorage.ContactStorage.Mappings.IndexMapping.MappingName = "EmployeeID"
        Me.C1Schedule1.DataStorage.ContactStorage.Mappings.TextMapping.MappingName = "FirstName"
        Me.C1Schedule1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Schedule1.EditOptions = CType(30, C1.Win.C1Schedule.EditOptions)
        Me.C1Schedule1.GroupPageSize = 2
        Me.C1Schedule1.Location = New System.Drawing.Point(207, 27)
        Me.C1Schedule1.Margin = New System.Windows.Forms.Padding(2)
        Me.C1Schedule1.Name = "C1Schedule1"
        Me.C1Schedule1.PrintInfo.IsPrintingEnabled = False
        PrintStyle1.Description = "Daily Style"
        PrintStyle1.StyleName = "Daily"
        PrintStyle1.StyleSource = "day.c1d"
        PrintStyle2.Description = "Weekly Style"
        PrintStyle2.StyleName = "Week"
        PrintStyle2.StyleSource = "week.c1d"
        PrintStyle3.Description = "Monthly Style"
        PrintStyle3.StyleName = "Month"
        PrintStyle3.StyleSource = "month.c1d"
        PrintStyle4.Description = "Details Style"
        PrintStyle4.StyleName = "Details"
        PrintStyle4.StyleSource = "details.c1d"
        PrintStyle5.Context = C1.C1Schedule.Printing.PrintContextType.Appointment
        PrintStyle5.Description = "Memo Style"
        PrintStyle5.StyleName = "Memo"
        PrintStyle5.StyleSource = "memo.c1d"
        Me.C1Schedule1.PrintInfo.PrintStyles.AddRange(New C1.C1Schedule.Printing.PrintStyle() {PrintStyle1, PrintStyle2, PrintStyle3, PrintStyle4, PrintStyle5})
        Me.C1Schedule1.Settings.AllowCategoriesEditing = False
        Me.C1Schedule1.Settings.AllowCategoriesMultiSelection = False
        Me.C1Schedule1.Settings.AllowContactsEditing = False
        Me.C1Schedule1.Settings.AllowContactsMultiSelection = False
        Me.C1Schedule1.Settings.AllowResourcesEditing = False
        Me.C1Schedule1.Settings.AllowResourcesMultiSelection = False
        Me.C1Schedule1.Settings.FirstVisibleTime = System.TimeSpan.Parse("07:00:00")
        Me.C1Schedule1.ShowContextMenu = False
        Me.C1Schedule1.Size = New System.Drawing.Size(424, 761)
        Me.C1Schedule1.TabIndex = 3
        Me.C1Schedule1.VisualStyle = C1.Win.C1Schedule.UI.VisualStyle.Office2010Black
        '
        'NwindDataSet1
        '
        Me.NwindDataSet1.DataSetName = "NwindDataSet"
        Me.NwindDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(205, 27)
        Me.Splitter1.Margin = New System.Windows.Forms.Padding(2)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(2, 761)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'AppointmentsTableAdapter1
        '
        Me.AppointmentsTableAdapter1.ClearBeforeFill = True
        '
        'EmployeesTableAdapter1
        '
        Me.EmployeesTableAdapter1.ClearBeforeFill = True
        '
        'tRefreshTimer
        '
        Me.tRefreshTimer.Interval = 15000
        '
        'DayViewToolStripMenuItem
        '
        Me.DayViewToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DayViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DayViewToolStripMenuItem.Image = CType(resources.GetObject("DayViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DayViewToolStripMenuItem.Name = "DayViewToolStripMenuItem"
        Me.DayViewToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayViewToolStripMenuItem.Size = New System.Drawing.Size(28, 23)
        Me.DayViewToolStripMenuItem.Text = "Day View"
        '
        'WorkWeekViewToolStripMenuItem
        '
        Me.WorkWeekViewToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.WorkWeekViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WorkWeekViewToolStripMenuItem.Image = CType(resources.GetObject("WorkWeekViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WorkWeekViewToolStripMenuItem.Name = "WorkWeekViewToolStripMenuItem"
        Me.WorkWeekViewToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WorkWeekViewToolStripMenuItem.Size = New System.Drawing.Size(28, 23)
        Me.WorkWeekViewToolStripMenuItem.Text = "Work Week View"
        '
        'WeekViewToolStripMenuItem
        '
        Me.WeekViewToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.WeekViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.WeekViewToolStripMenuItem.Image = CType(resources.GetObject("WeekViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WeekViewToolStripMenuItem.Name = "WeekViewToolStripMenuItem"
        Me.WeekViewToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WeekViewToolStripMenuItem.Size = New System.Drawing.Size(28, 23)
        Me.WeekViewToolStripMenuItem.Text = "Week View"
        '
        'MonthViewToolStripMenuItem
        '
        Me.MonthViewToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MonthViewToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MonthViewToolStripMenuItem.Image = CType(resources.GetObject("MonthViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MonthViewToolStripMenuItem.Name = "MonthViewToolStripMenuItem"
        Me.MonthViewToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthViewToolStripMenuItem.Size = New System.Drawing.Size(28, 23)
        Me.MonthViewToolStripMenuItem.Text = "Month View"
        '
        'TodayToolStripMenuItem
        '
        Me.TodayToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TodayToolStripMenuItem.Name = "TodayToolStripMenuItem"
        Me.TodayToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TodayToolStripMenuItem.Size = New System.Drawing.Size(52, 23)
        Me.TodayToolStripMenuItem.Text = "Today"
        '
        'VisualStyleToolStripMenuItem
        '
        Me.VisualStyleToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.VisualStyleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbVisualStyle})
        Me.VisualStyleToolStripMenuItem.Name = "VisualStyleToolStripMenuItem"
        Me.VisualStyleToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VisualStyleToolStripMenuItem.Size = New System.Drawing.Size(78, 23)
        Me.VisualStyleToolStripMenuItem.Text = "Visual Style"
        Me.VisualStyleToolStripMenuItem.Visible = False
        '
        'cmbVisualStyle
        '
        Me.cmbVisualStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVisualStyle.Name = "cmbVisualStyle"
        Me.cmbVisualStyle.Size = New System.Drawing.Size(121, 23)
        '
        'GroupingToolStripMenuItem
        '
        Me.GroupingToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.GroupingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoneToolStripMenuItem, Me.GroupPageSizeToolStripMenuItem, Me.ShowEmptyGroupToolStripMenuItem})
        Me.GroupingToolStripMenuItem.Name = "GroupingToolStripMenuItem"
        Me.GroupingToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupingToolStripMenuItem.Size = New System.Drawing.Size(69, 23)
        Me.GroupingToolStripMenuItem.Text = "Grouping"
        Me.GroupingToolStripMenuItem.Visible = False
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoneToolStripMenuItem1, Me.ContactToolStripMenuItem, Me.CategoryToolStripMenuItem, Me.ResourceToolStripMenuItem})
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NoneToolStripMenuItem.Text = "Group By"
        '
        'NoneToolStripMenuItem1
        '
        Me.NoneToolStripMenuItem1.Checked = True
        Me.NoneToolStripMenuItem1.CheckOnClick = True
        Me.NoneToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NoneToolStripMenuItem1.Name = "NoneToolStripMenuItem1"
        Me.NoneToolStripMenuItem1.Size = New System.Drawing.Size(122, 22)
        Me.NoneToolStripMenuItem1.Text = "None"
        '
        'ContactToolStripMenuItem
        '
        Me.ContactToolStripMenuItem.CheckOnClick = True
        Me.ContactToolStripMenuItem.Name = "ContactToolStripMenuItem"
        Me.ContactToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ContactToolStripMenuItem.Text = "Contact"
        '
        'CategoryToolStripMenuItem
        '
        Me.CategoryToolStripMenuItem.CheckOnClick = True
        Me.CategoryToolStripMenuItem.Name = "CategoryToolStripMenuItem"
        Me.CategoryToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CategoryToolStripMenuItem.Text = "Category"
        '
        'ResourceToolStripMenuItem
        '
        Me.ResourceToolStripMenuItem.CheckOnClick = True
        Me.ResourceToolStripMenuItem.Name = "ResourceToolStripMenuItem"
        Me.ResourceToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ResourceToolStripMenuItem.Text = "Resource"
        '
        'GroupPageSizeToolStripMenuItem
        '
        Me.GroupPageSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbGroupPageSize})
        Me.GroupPageSizeToolStripMenuItem.Name = "GroupPageSizeToolStripMenuItem"
        Me.GroupPageSizeToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.GroupPageSizeToolStripMenuItem.Text = "Group Page Size"
        '
        'cmbGroupPageSize
        '
        Me.cmbGroupPageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupPageSize.DropDownWidth = 30
        Me.cmbGroupPageSize.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbGroupPageSize.MaxLength = 2
        Me.cmbGroupPageSize.Name = "cmbGroupPageSize"
        Me.cmbGroupPageSize.Size = New System.Drawing.Size(75, 23)
        '
        'ShowEmptyGroupToolStripMenuItem
        '
        Me.ShowEmptyGroupToolStripMenuItem.CheckOnClick = True
        Me.ShowEmptyGroupToolStripMenuItem.Name = "ShowEmptyGroupToolStripMenuItem"
        Me.ShowEmptyGroupToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ShowEmptyGroupToolStripMenuItem.Text = "Show Empty Group"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCmbOffices, Me.tsCmbGroupSize, Me.tscmbGroupBy, Me.tsCmbProviders, Me.GroupingToolStripMenuItem, Me.VisualStyleToolStripMenuItem, Me.TodayToolStripMenuItem, Me.MonthViewToolStripMenuItem, Me.WeekViewToolStripMenuItem, Me.WorkWeekViewToolStripMenuItem, Me.DayViewToolStripMenuItem, Me.xTasksToolStripMenuItem, Me.PatientSearchToolStripMenuItem, Me.AddPatientToolStripMenuItem, Me.PurchaseToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuStrip1.Size = New System.Drawing.Size(631, 27)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsCmbOffices
        '
        Me.tsCmbOffices.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsCmbOffices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsCmbOffices.Enabled = False
        Me.tsCmbOffices.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsCmbOffices.Name = "tsCmbOffices"
        Me.tsCmbOffices.Size = New System.Drawing.Size(155, 23)
        '
        'tsCmbGroupSize
        '
        Me.tsCmbGroupSize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsCmbGroupSize.AutoSize = False
        Me.tsCmbGroupSize.BackColor = System.Drawing.SystemColors.Window
        Me.tsCmbGroupSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsCmbGroupSize.Name = "tsCmbGroupSize"
        Me.tsCmbGroupSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsCmbGroupSize.Size = New System.Drawing.Size(35, 23)
        '
        'tscmbGroupBy
        '
        Me.tscmbGroupBy.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscmbGroupBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscmbGroupBy.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscmbGroupBy.Name = "tscmbGroupBy"
        Me.tscmbGroupBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tscmbGroupBy.Size = New System.Drawing.Size(121, 23)
        '
        'tsCmbProviders
        '
        Me.tsCmbProviders.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsCmbProviders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsCmbProviders.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsCmbProviders.Name = "tsCmbProviders"
        Me.tsCmbProviders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsCmbProviders.Size = New System.Drawing.Size(155, 23)
        '
        'xTasksToolStripMenuItem
        '
        Me.xTasksToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.xTasksToolStripMenuItem.Name = "xTasksToolStripMenuItem"
        Me.xTasksToolStripMenuItem.Size = New System.Drawing.Size(95, 23)
        Me.xTasksToolStripMenuItem.Text = "Pending Tasks"
        Me.xTasksToolStripMenuItem.Visible = False
        '
        'PatientSearchToolStripMenuItem
        '
        Me.PatientSearchToolStripMenuItem.Image = CType(resources.GetObject("PatientSearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PatientSearchToolStripMenuItem.Name = "PatientSearchToolStripMenuItem"
        Me.PatientSearchToolStripMenuItem.Size = New System.Drawing.Size(110, 23)
        Me.PatientSearchToolStripMenuItem.Text = "Patient Search"
        '
        'AddPatientToolStripMenuItem
        '
        Me.AddPatientToolStripMenuItem.Image = Global.RenlaRex.My.Resources.Resources.id_card_add
        Me.AddPatientToolStripMenuItem.Name = "AddPatientToolStripMenuItem"
        Me.AddPatientToolStripMenuItem.Size = New System.Drawing.Size(124, 23)
        Me.AddPatientToolStripMenuItem.Text = "Add New Patient"
        Me.AddPatientToolStripMenuItem.ToolTipText = "Add New Patient Information"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.BackColor = System.Drawing.Color.PaleGreen
        Me.PurchaseToolStripMenuItem.Image = CType(resources.GetObject("PurchaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.Size = New System.Drawing.Size(83, 23)
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AdministrationToolStripMenuItem, Me.OfficeActivitiesToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(631, 24)
        Me.MenuStrip2.TabIndex = 4
        Me.MenuStrip2.Text = "MenuStrip2"
        Me.MenuStrip2.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AdministrationToolStripMenuItem
        '
        Me.AdministrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScheduleSettingsToolStripMenuItem})
        Me.AdministrationToolStripMenuItem.Name = "AdministrationToolStripMenuItem"
        Me.AdministrationToolStripMenuItem.Size = New System.Drawing.Size(98, 20)
        Me.AdministrationToolStripMenuItem.Text = "Administration"
        '
        'ScheduleSettingsToolStripMenuItem
        '
        Me.ScheduleSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem})
        Me.ScheduleSettingsToolStripMenuItem.Name = "ScheduleSettingsToolStripMenuItem"
        Me.ScheduleSettingsToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ScheduleSettingsToolStripMenuItem.Text = "Schedule"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'OfficeActivitiesToolStripMenuItem
        '
        Me.OfficeActivitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportsToolStripMenuItem})
        Me.OfficeActivitiesToolStripMenuItem.Name = "OfficeActivitiesToolStripMenuItem"
        Me.OfficeActivitiesToolStripMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.OfficeActivitiesToolStripMenuItem.Text = "Office Activities"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'lblAddress
        '
        Me.lblAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(5, 2)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(186, 39)
        Me.lblAddress.TabIndex = 0
        Me.lblAddress.Text = "address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtPatientName
        '
        Me.txtPatientName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPatientName.Enabled = False
        Me.txtPatientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPatientName.Location = New System.Drawing.Point(0, 0)
        Me.txtPatientName.Name = "txtPatientName"
        Me.txtPatientName.ReadOnly = True
        Me.txtPatientName.Size = New System.Drawing.Size(414, 23)
        Me.txtPatientName.TabIndex = 13
        Me.txtPatientName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pbPatientImage
        '
        Me.pbPatientImage.Location = New System.Drawing.Point(41, 3)
        Me.pbPatientImage.Name = "pbPatientImage"
        Me.pbPatientImage.Size = New System.Drawing.Size(114, 95)
        Me.pbPatientImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbPatientImage.TabIndex = 14
        Me.pbPatientImage.TabStop = False
        '
        'lblLastAppt
        '
        Me.lblLastAppt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastAppt.Location = New System.Drawing.Point(6, 3)
        Me.lblLastAppt.Name = "lblLastAppt"
        Me.lblLastAppt.Size = New System.Drawing.Size(191, 17)
        Me.lblLastAppt.TabIndex = 15
        Me.lblLastAppt.Text = "LastApptInfo"
        '
        'pnlPatientInfo
        '
        Me.pnlPatientInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlPatientInfo.AutoScroll = True
        Me.pnlPatientInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlPatientInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPatientInfo.Controls.Add(Me.pnlPlan)
        Me.pnlPatientInfo.Controls.Add(Me.pnlEmail)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPatientId)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPatientAge)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPriorAuth)
        Me.pnlPatientInfo.Controls.Add(Me.pnlGeneralNote)
        Me.pnlPatientInfo.Controls.Add(Me.pnlVisitsAllowed)
        Me.pnlPatientInfo.Controls.Add(Me.pnlRenewalDate)
        Me.pnlPatientInfo.Controls.Add(Me.pnlInsuranceDate)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPolicyNumber)
        Me.pnlPatientInfo.Controls.Add(Me.pnlInsurance)
        Me.pnlPatientInfo.Controls.Add(Me.pnlNextAppt)
        Me.pnlPatientInfo.Controls.Add(Me.pnlLastAppt)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPatientPhone)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPatientAddress)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPhoto)
        Me.pnlPatientInfo.Controls.Add(Me.pnlCopay)
        Me.pnlPatientInfo.Controls.Add(Me.pnlCaseDescription)
        Me.pnlPatientInfo.Controls.Add(Me.pnlPatientBalance)
        Me.pnlPatientInfo.Controls.Add(Me.txtPatientName)
        Me.pnlPatientInfo.Controls.Add(Me.pnlVisitsLeft)
        Me.pnlPatientInfo.Location = New System.Drawing.Point(2, 298)
        Me.pnlPatientInfo.Name = "pnlPatientInfo"
        Me.pnlPatientInfo.Size = New System.Drawing.Size(200, 386)
        Me.pnlPatientInfo.TabIndex = 5
        '
        'pnlPlan
        '
        Me.pnlPlan.BackColor = System.Drawing.Color.Transparent
        Me.pnlPlan.Controls.Add(Me.lblPlan)
        Me.pnlPlan.Location = New System.Drawing.Point(2, 533)
        Me.pnlPlan.Name = "pnlPlan"
        Me.pnlPlan.Size = New System.Drawing.Size(231, 20)
        Me.pnlPlan.TabIndex = 24
        Me.pnlPlan.ZColumnName = "plan_in_panel"
        Me.pnlPlan.ZPanelType = CType(1, Short)
        '
        'lblPlan
        '
        Me.lblPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlan.Location = New System.Drawing.Point(6, 3)
        Me.lblPlan.Name = "lblPlan"
        Me.lblPlan.Size = New System.Drawing.Size(213, 17)
        Me.lblPlan.TabIndex = 2
        Me.lblPlan.Text = "Plan"
        '
        'pnlEmail
        '
        Me.pnlEmail.BackColor = System.Drawing.Color.Transparent
        Me.pnlEmail.Controls.Add(Me.lblEmail)
        Me.pnlEmail.Location = New System.Drawing.Point(2, 514)
        Me.pnlEmail.Name = "pnlEmail"
        Me.pnlEmail.Size = New System.Drawing.Size(231, 20)
        Me.pnlEmail.TabIndex = 23
        Me.pnlEmail.ZColumnName = "email_in_panel"
        Me.pnlEmail.ZPanelType = CType(1, Short)
        '
        'lblEmail
        '
        Me.lblEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(6, 3)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(213, 17)
        Me.lblEmail.TabIndex = 2
        Me.lblEmail.Text = "Email"
        '
        'pnlPatientId
        '
        Me.pnlPatientId.BackColor = System.Drawing.Color.Transparent
        Me.pnlPatientId.Controls.Add(Me.lblPatientId)
        Me.pnlPatientId.Location = New System.Drawing.Point(2, 494)
        Me.pnlPatientId.Name = "pnlPatientId"
        Me.pnlPatientId.Size = New System.Drawing.Size(231, 20)
        Me.pnlPatientId.TabIndex = 22
        Me.pnlPatientId.ZColumnName = "patient_id_in_panel"
        Me.pnlPatientId.ZPanelType = CType(1, Short)
        '
        'lblPatientId
        '
        Me.lblPatientId.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatientId.Location = New System.Drawing.Point(6, 3)
        Me.lblPatientId.Name = "lblPatientId"
        Me.lblPatientId.Size = New System.Drawing.Size(213, 17)
        Me.lblPatientId.TabIndex = 2
        Me.lblPatientId.Text = "PatientId"
        '
        'pnlPatientAge
        '
        Me.pnlPatientAge.BackColor = System.Drawing.Color.Transparent
        Me.pnlPatientAge.Controls.Add(Me.lblPatientAge)
        Me.pnlPatientAge.Location = New System.Drawing.Point(183, 401)
        Me.pnlPatientAge.Name = "pnlPatientAge"
        Me.pnlPatientAge.Size = New System.Drawing.Size(231, 20)
        Me.pnlPatientAge.TabIndex = 21
        Me.pnlPatientAge.ZColumnName = "patient_age_in_panel"
        Me.pnlPatientAge.ZPanelType = CType(1, Short)
        '
        'lblPatientAge
        '
        Me.lblPatientAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatientAge.Location = New System.Drawing.Point(6, 3)
        Me.lblPatientAge.Name = "lblPatientAge"
        Me.lblPatientAge.Size = New System.Drawing.Size(213, 17)
        Me.lblPatientAge.TabIndex = 2
        Me.lblPatientAge.Text = "Patient Age"
        '
        'pnlPriorAuth
        '
        Me.pnlPriorAuth.BackColor = System.Drawing.Color.Transparent
        Me.pnlPriorAuth.Controls.Add(Me.lblPriorAuth)
        Me.pnlPriorAuth.Location = New System.Drawing.Point(2, 473)
        Me.pnlPriorAuth.Name = "pnlPriorAuth"
        Me.pnlPriorAuth.Size = New System.Drawing.Size(231, 20)
        Me.pnlPriorAuth.TabIndex = 20
        Me.pnlPriorAuth.ZColumnName = "prior_auth_in_panel"
        Me.pnlPriorAuth.ZPanelType = CType(1, Short)
        '
        'lblPriorAuth
        '
        Me.lblPriorAuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorAuth.Location = New System.Drawing.Point(6, 3)
        Me.lblPriorAuth.Name = "lblPriorAuth"
        Me.lblPriorAuth.Size = New System.Drawing.Size(213, 17)
        Me.lblPriorAuth.TabIndex = 2
        Me.lblPriorAuth.Text = "PriorAuth"
        '
        'pnlGeneralNote
        '
        Me.pnlGeneralNote.BackColor = System.Drawing.Color.Transparent
        Me.pnlGeneralNote.Controls.Add(Me.txtGeneralNote)
        Me.pnlGeneralNote.Location = New System.Drawing.Point(2, 446)
        Me.pnlGeneralNote.Name = "pnlGeneralNote"
        Me.pnlGeneralNote.Size = New System.Drawing.Size(175, 23)
        Me.pnlGeneralNote.TabIndex = 19
        Me.pnlGeneralNote.ZColumnName = "general_note_in_panel"
        Me.pnlGeneralNote.ZPanelType = CType(1, Short)
        '
        'txtGeneralNote
        '
        Me.txtGeneralNote.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtGeneralNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtGeneralNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGeneralNote.HideSelection = False
        Me.txtGeneralNote.Location = New System.Drawing.Point(0, 0)
        Me.txtGeneralNote.Multiline = True
        Me.txtGeneralNote.Name = "txtGeneralNote"
        Me.txtGeneralNote.ReadOnly = True
        Me.txtGeneralNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGeneralNote.Size = New System.Drawing.Size(175, 23)
        Me.txtGeneralNote.TabIndex = 0
        Me.txtGeneralNote.Text = "General Note"
        '
        'pnlVisitsAllowed
        '
        Me.pnlVisitsAllowed.BackColor = System.Drawing.Color.Transparent
        Me.pnlVisitsAllowed.Controls.Add(Me.lblVisitsAllowed)
        Me.pnlVisitsAllowed.Location = New System.Drawing.Point(1, 312)
        Me.pnlVisitsAllowed.Name = "pnlVisitsAllowed"
        Me.pnlVisitsAllowed.Size = New System.Drawing.Size(200, 24)
        Me.pnlVisitsAllowed.TabIndex = 7
        Me.pnlVisitsAllowed.ZColumnName = "visits_allowed_in_panel"
        Me.pnlVisitsAllowed.ZPanelType = CType(1, Short)
        '
        'lblVisitsAllowed
        '
        Me.lblVisitsAllowed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitsAllowed.Location = New System.Drawing.Point(6, 4)
        Me.lblVisitsAllowed.Name = "lblVisitsAllowed"
        Me.lblVisitsAllowed.Size = New System.Drawing.Size(191, 17)
        Me.lblVisitsAllowed.TabIndex = 2
        Me.lblVisitsAllowed.Text = "Visits:"
        '
        'pnlRenewalDate
        '
        Me.pnlRenewalDate.BackColor = System.Drawing.Color.Transparent
        Me.pnlRenewalDate.Controls.Add(Me.lblRenewalDate)
        Me.pnlRenewalDate.Location = New System.Drawing.Point(1, 264)
        Me.pnlRenewalDate.Name = "pnlRenewalDate"
        Me.pnlRenewalDate.Size = New System.Drawing.Size(193, 22)
        Me.pnlRenewalDate.TabIndex = 8
        Me.pnlRenewalDate.ZColumnName = "renewal_dt_in_panel"
        Me.pnlRenewalDate.ZPanelType = CType(1, Short)
        '
        'lblRenewalDate
        '
        Me.lblRenewalDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRenewalDate.Location = New System.Drawing.Point(6, 3)
        Me.lblRenewalDate.Name = "lblRenewalDate"
        Me.lblRenewalDate.Size = New System.Drawing.Size(191, 17)
        Me.lblRenewalDate.TabIndex = 2
        Me.lblRenewalDate.Text = "renewal"
        '
        'pnlInsuranceDate
        '
        Me.pnlInsuranceDate.BackColor = System.Drawing.Color.Transparent
        Me.pnlInsuranceDate.Controls.Add(Me.lblInsuranceDate)
        Me.pnlInsuranceDate.Location = New System.Drawing.Point(2, 427)
        Me.pnlInsuranceDate.Name = "pnlInsuranceDate"
        Me.pnlInsuranceDate.Size = New System.Drawing.Size(231, 20)
        Me.pnlInsuranceDate.TabIndex = 18
        Me.pnlInsuranceDate.ZColumnName = "insur_dt_in_panel"
        Me.pnlInsuranceDate.ZPanelType = CType(1, Short)
        '
        'lblInsuranceDate
        '
        Me.lblInsuranceDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInsuranceDate.Location = New System.Drawing.Point(6, 3)
        Me.lblInsuranceDate.Name = "lblInsuranceDate"
        Me.lblInsuranceDate.Size = New System.Drawing.Size(213, 17)
        Me.lblInsuranceDate.TabIndex = 2
        Me.lblInsuranceDate.Text = "Insurance Date"
        '
        'pnlPolicyNumber
        '
        Me.pnlPolicyNumber.BackColor = System.Drawing.Color.Transparent
        Me.pnlPolicyNumber.Controls.Add(Me.lblPolicyNumber)
        Me.pnlPolicyNumber.Location = New System.Drawing.Point(2, 359)
        Me.pnlPolicyNumber.Name = "pnlPolicyNumber"
        Me.pnlPolicyNumber.Size = New System.Drawing.Size(231, 20)
        Me.pnlPolicyNumber.TabIndex = 17
        Me.pnlPolicyNumber.ZColumnName = "policy_in_panel"
        Me.pnlPolicyNumber.ZPanelType = CType(1, Short)
        '
        'lblPolicyNumber
        '
        Me.lblPolicyNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPolicyNumber.Location = New System.Drawing.Point(6, 3)
        Me.lblPolicyNumber.Name = "lblPolicyNumber"
        Me.lblPolicyNumber.Size = New System.Drawing.Size(213, 17)
        Me.lblPolicyNumber.TabIndex = 2
        Me.lblPolicyNumber.Text = "Policy"
        '
        'pnlInsurance
        '
        Me.pnlInsurance.BackColor = System.Drawing.Color.Transparent
        Me.pnlInsurance.Controls.Add(Me.lblInsurance)
        Me.pnlInsurance.Location = New System.Drawing.Point(3, 289)
        Me.pnlInsurance.Name = "pnlInsurance"
        Me.pnlInsurance.Size = New System.Drawing.Size(231, 20)
        Me.pnlInsurance.TabIndex = 8
        Me.pnlInsurance.ZColumnName = "insurance_in_panel"
        Me.pnlInsurance.ZPanelType = CType(1, Short)
        '
        'lblInsurance
        '
        Me.lblInsurance.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInsurance.Location = New System.Drawing.Point(6, 3)
        Me.lblInsurance.Name = "lblInsurance"
        Me.lblInsurance.Size = New System.Drawing.Size(191, 17)
        Me.lblInsurance.TabIndex = 2
        Me.lblInsurance.Text = "insurance"
        '
        'pnlNextAppt
        '
        Me.pnlNextAppt.BackColor = System.Drawing.Color.Transparent
        Me.pnlNextAppt.Controls.Add(Me.lblNextAppt)
        Me.pnlNextAppt.Location = New System.Drawing.Point(0, 215)
        Me.pnlNextAppt.Name = "pnlNextAppt"
        Me.pnlNextAppt.Size = New System.Drawing.Size(195, 19)
        Me.pnlNextAppt.TabIndex = 9
        Me.pnlNextAppt.ZColumnName = "next_appointment_in_panel"
        Me.pnlNextAppt.ZPanelType = CType(1, Short)
        '
        'lblNextAppt
        '
        Me.lblNextAppt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextAppt.Location = New System.Drawing.Point(6, 3)
        Me.lblNextAppt.Name = "lblNextAppt"
        Me.lblNextAppt.Size = New System.Drawing.Size(191, 17)
        Me.lblNextAppt.TabIndex = 16
        Me.lblNextAppt.Text = "NextApptInfo"
        '
        'pnlLastAppt
        '
        Me.pnlLastAppt.BackColor = System.Drawing.Color.Transparent
        Me.pnlLastAppt.Controls.Add(Me.lblLastAppt)
        Me.pnlLastAppt.Location = New System.Drawing.Point(0, 193)
        Me.pnlLastAppt.Name = "pnlLastAppt"
        Me.pnlLastAppt.Size = New System.Drawing.Size(179, 19)
        Me.pnlLastAppt.TabIndex = 8
        Me.pnlLastAppt.ZColumnName = "last_appointment_in_panel"
        Me.pnlLastAppt.ZPanelType = CType(1, Short)
        '
        'pnlPatientPhone
        '
        Me.pnlPatientPhone.BackColor = System.Drawing.Color.Transparent
        Me.pnlPatientPhone.Controls.Add(Me.lblPhone)
        Me.pnlPatientPhone.Location = New System.Drawing.Point(1, 171)
        Me.pnlPatientPhone.Name = "pnlPatientPhone"
        Me.pnlPatientPhone.Size = New System.Drawing.Size(178, 22)
        Me.pnlPatientPhone.TabIndex = 8
        Me.pnlPatientPhone.ZColumnName = "phone_in_panel"
        Me.pnlPatientPhone.ZPanelType = CType(1, Short)
        '
        'lblPhone
        '
        Me.lblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(5, 3)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(191, 17)
        Me.lblPhone.TabIndex = 1
        Me.lblPhone.Text = "phone"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlPatientAddress
        '
        Me.pnlPatientAddress.BackColor = System.Drawing.Color.Transparent
        Me.pnlPatientAddress.Controls.Add(Me.lblAddress)
        Me.pnlPatientAddress.Location = New System.Drawing.Point(2, 134)
        Me.pnlPatientAddress.Name = "pnlPatientAddress"
        Me.pnlPatientAddress.Size = New System.Drawing.Size(175, 41)
        Me.pnlPatientAddress.TabIndex = 8
        Me.pnlPatientAddress.ZColumnName = "address_in_panel"
        Me.pnlPatientAddress.ZPanelType = CType(1, Short)
        '
        'pnlPhoto
        '
        Me.pnlPhoto.BackColor = System.Drawing.Color.Transparent
        Me.pnlPhoto.Controls.Add(Me.pbPatientImage)
        Me.pnlPhoto.Location = New System.Drawing.Point(0, 23)
        Me.pnlPhoto.Name = "pnlPhoto"
        Me.pnlPhoto.Size = New System.Drawing.Size(196, 100)
        Me.pnlPhoto.TabIndex = 8
        Me.pnlPhoto.ZColumnName = "patient_image_in_panel"
        Me.pnlPhoto.ZPanelType = CType(1, Short)
        '
        'pnlCopay
        '
        Me.pnlCopay.AutoSize = True
        Me.pnlCopay.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlCopay.BackColor = System.Drawing.Color.Transparent
        Me.pnlCopay.Controls.Add(Me.lblCopay)
        Me.pnlCopay.Location = New System.Drawing.Point(2, 240)
        Me.pnlCopay.Name = "pnlCopay"
        Me.pnlCopay.Size = New System.Drawing.Size(106, 20)
        Me.pnlCopay.TabIndex = 7
        Me.pnlCopay.ZColumnName = "copay_in_panel"
        Me.pnlCopay.ZPanelType = CType(1, Short)
        '
        'lblCopay
        '
        Me.lblCopay.AutoSize = True
        Me.lblCopay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopay.Location = New System.Drawing.Point(6, 3)
        Me.lblCopay.Name = "lblCopay"
        Me.lblCopay.Size = New System.Drawing.Size(97, 17)
        Me.lblCopay.TabIndex = 9
        Me.lblCopay.Text = "copay amount"
        '
        'pnlCaseDescription
        '
        Me.pnlCaseDescription.BackColor = System.Drawing.Color.Transparent
        Me.pnlCaseDescription.Controls.Add(Me.lblCasesDescription)
        Me.pnlCaseDescription.Location = New System.Drawing.Point(3, 336)
        Me.pnlCaseDescription.Name = "pnlCaseDescription"
        Me.pnlCaseDescription.Size = New System.Drawing.Size(231, 20)
        Me.pnlCaseDescription.TabIndex = 9
        Me.pnlCaseDescription.ZColumnName = "case_description_panel"
        Me.pnlCaseDescription.ZPanelType = CType(1, Short)
        '
        'lblCasesDescription
        '
        Me.lblCasesDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCasesDescription.Location = New System.Drawing.Point(6, 3)
        Me.lblCasesDescription.Name = "lblCasesDescription"
        Me.lblCasesDescription.Size = New System.Drawing.Size(213, 17)
        Me.lblCasesDescription.TabIndex = 2
        Me.lblCasesDescription.Text = "case Description"
        '
        'pnlPatientBalance
        '
        Me.pnlPatientBalance.BackColor = System.Drawing.Color.Transparent
        Me.pnlPatientBalance.Controls.Add(Me.lblPatientCashBalance)
        Me.pnlPatientBalance.Location = New System.Drawing.Point(0, 23)
        Me.pnlPatientBalance.Name = "pnlPatientBalance"
        Me.pnlPatientBalance.Size = New System.Drawing.Size(196, 17)
        Me.pnlPatientBalance.TabIndex = 7
        Me.pnlPatientBalance.ZColumnName = "credit_balance_in_panel"
        Me.pnlPatientBalance.ZPanelType = CType(1, Short)
        '
        'lblPatientCashBalance
        '
        Me.lblPatientCashBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatientCashBalance.Location = New System.Drawing.Point(0, 0)
        Me.lblPatientCashBalance.Name = "lblPatientCashBalance"
        Me.lblPatientCashBalance.Size = New System.Drawing.Size(196, 17)
        Me.lblPatientCashBalance.TabIndex = 17
        Me.lblPatientCashBalance.Text = "PatientCashDue"
        Me.lblPatientCashBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlVisitsLeft
        '
        Me.pnlVisitsLeft.BackColor = System.Drawing.Color.Transparent
        Me.pnlVisitsLeft.Controls.Add(Me.lbVisitsLeft)
        Me.pnlVisitsLeft.Location = New System.Drawing.Point(2, 387)
        Me.pnlVisitsLeft.Name = "pnlVisitsLeft"
        Me.pnlVisitsLeft.Size = New System.Drawing.Size(175, 53)
        Me.pnlVisitsLeft.TabIndex = 16
        Me.pnlVisitsLeft.ZColumnName = "visits_left_in_panel"
        Me.pnlVisitsLeft.ZPanelType = CType(1, Short)
        '
        'lbVisitsLeft
        '
        Me.lbVisitsLeft.AutoSize = True
        Me.lbVisitsLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVisitsLeft.Location = New System.Drawing.Point(6, 1)
        Me.lbVisitsLeft.Name = "lbVisitsLeft"
        Me.lbVisitsLeft.Size = New System.Drawing.Size(69, 17)
        Me.lbVisitsLeft.TabIndex = 1
        Me.lbVisitsLeft.Text = "Visits Left"
        '
        'tbMessageBox
        '
        Me.tbMessageBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbMessageBox.AutoSize = False
        Me.tbMessageBox.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.tbMessageBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMessageBox.Location = New System.Drawing.Point(6, 687)
        Me.tbMessageBox.Multiline = True
        Me.tbMessageBox.Name = "tbMessageBox"
        Me.tbMessageBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbMessageBox.Size = New System.Drawing.Size(196, 44)
        Me.tbMessageBox.TabIndex = 6
        Me.tbMessageBox.Tag = Nothing
        Me.tbMessageBox.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.tbMessageBox.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'mmuPendingTasks
        '
        Me.mmuPendingTasks.AutoSize = True
        Me.mmuPendingTasks.BackColor = System.Drawing.Color.Transparent
        Me.mmuPendingTasks.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.mmuPendingTasks.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mmuPendingTasks.Location = New System.Drawing.Point(405, 3)
        Me.mmuPendingTasks.Name = "mmuPendingTasks"
        Me.mmuPendingTasks.Size = New System.Drawing.Size(83, 15)
        Me.mmuPendingTasks.TabIndex = 1
        Me.mmuPendingTasks.Text = "Pending Tasks"
        Me.mmuPendingTasks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpAppointments
        '
        Me.tpAppointments.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tpAppointments.IsBalloon = True
        Me.tpAppointments.MaximumWidth = 200
        '
        'tGoogleSyncTimer
        '
        Me.tGoogleSyncTimer.Interval = 900000
        '
        'pnlSchedulerStats
        '
        Me.pnlSchedulerStats.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSchedulerStats.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pnlSchedulerStats.Controls.Add(Me.lblDate)
        Me.pnlSchedulerStats.Controls.Add(Me.lblScheduledCount)
        Me.pnlSchedulerStats.Controls.Add(Me.Label1)
        Me.pnlSchedulerStats.Controls.Add(Me.lblCheckedInCount)
        Me.pnlSchedulerStats.Controls.Add(Me.lblMissedCount)
        Me.pnlSchedulerStats.Controls.Add(Me.Label5)
        Me.pnlSchedulerStats.Controls.Add(Me.Label3)
        Me.pnlSchedulerStats.Controls.Add(Me.lblCompleteCount)
        Me.pnlSchedulerStats.Controls.Add(Me.Label4)
        Me.pnlSchedulerStats.Location = New System.Drawing.Point(6, 735)
        Me.pnlSchedulerStats.Name = "pnlSchedulerStats"
        Me.pnlSchedulerStats.Size = New System.Drawing.Size(196, 50)
        Me.pnlSchedulerStats.TabIndex = 10
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(0, 3)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(196, 17)
        Me.lblDate.TabIndex = 13
        Me.lblDate.Text = "Todays Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblScheduledCount
        '
        Me.lblScheduledCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScheduledCount.Location = New System.Drawing.Point(74, 19)
        Me.lblScheduledCount.Name = "lblScheduledCount"
        Me.lblScheduledCount.Size = New System.Drawing.Size(31, 16)
        Me.lblScheduledCount.TabIndex = 4
        Me.lblScheduledCount.Text = "0"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Appointments:"
        '
        'lblCheckedInCount
        '
        Me.lblCheckedInCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckedInCount.Location = New System.Drawing.Point(74, 35)
        Me.lblCheckedInCount.Name = "lblCheckedInCount"
        Me.lblCheckedInCount.Size = New System.Drawing.Size(31, 16)
        Me.lblCheckedInCount.TabIndex = 12
        Me.lblCheckedInCount.Text = "0"
        '
        'lblMissedCount
        '
        Me.lblMissedCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissedCount.Location = New System.Drawing.Point(167, 35)
        Me.lblMissedCount.Name = "lblMissedCount"
        Me.lblMissedCount.Size = New System.Drawing.Size(28, 16)
        Me.lblMissedCount.TabIndex = 8
        Me.lblMissedCount.Text = "0"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Checked-in:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(103, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Missed/Late:"
        '
        'lblCompleteCount
        '
        Me.lblCompleteCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompleteCount.Location = New System.Drawing.Point(167, 21)
        Me.lblCompleteCount.Name = "lblCompleteCount"
        Me.lblCompleteCount.Size = New System.Drawing.Size(28, 16)
        Me.lblCompleteCount.TabIndex = 6
        Me.lblCompleteCount.Text = "0"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(103, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Completed:"
        '
        'dpCal
        '
        Me.dpCal.Location = New System.Drawing.Point(318, 585)
        Me.dpCal.Name = "dpCal"
        Me.dpCal.TabIndex = 42
        Me.dpCal.Visible = False
        '
        'fgSMSMessages
        '
        Me.fgSMSMessages.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSMSMessages.AllowEditing = False
        Me.fgSMSMessages.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSMSMessages.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fgSMSMessages.BackColor = System.Drawing.Color.White
        Me.fgSMSMessages.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgSMSMessages.ColumnInfo = resources.GetString("fgSMSMessages.ColumnInfo")
        Me.fgSMSMessages.ExtendLastCol = True
        Me.fgSMSMessages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgSMSMessages.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
        Me.fgSMSMessages.Location = New System.Drawing.Point(4, 700)
        Me.fgSMSMessages.Name = "fgSMSMessages"
        Me.fgSMSMessages.Rows.DefaultSize = 20
        Me.fgSMSMessages.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fgSMSMessages.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgSMSMessages.ShowCellLabels = True
        Me.fgSMSMessages.Size = New System.Drawing.Size(196, 44)
        Me.fgSMSMessages.StyleInfo = resources.GetString("fgSMSMessages.StyleInfo")
        Me.fgSMSMessages.TabIndex = 7
        '
        'cmMessagesContext
        '
        Me.cmMessagesContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miGoToAppointment, Me.MenuItem1, Me.miMarkRead, Me.miPatientProfile, Me.miViewMessageLog})
        '
        'miGoToAppointment
        '
        Me.miGoToAppointment.Index = 0
        Me.miGoToAppointment.Text = "GoTo Appointment"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'miMarkRead
        '
        Me.miMarkRead.Index = 2
        Me.miMarkRead.Text = "Mark Read"
        '
        'miPatientProfile
        '
        Me.miPatientProfile.Index = 3
        Me.miPatientProfile.Text = "View Profile"
        '
        'miViewMessageLog
        '
        Me.miViewMessageLog.Index = 4
        Me.miViewMessageLog.Text = "View Message Log"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.EnableSpellChecking = False
        Me.txtSearch.ForeColor = System.Drawing.Color.LightGray
        Me.txtSearch.Location = New System.Drawing.Point(380, 32)
        Me.txtSearch.MaxLength = 15
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(224, 20)
        Me.txtSearch.TabIndex = 4
        Me.txtSearch.Text = "Find Appointment"
        Me.txtSearch.Z_Val_FieldReference = Nothing
        Me.txtSearch.Z_Val_MaskEdit = ""
        Me.txtSearch.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NotSet
        Me.txtSearch.Z_Val_Required = False
        Me.txtSearch.Z_Val_ShowErrorIcon = False
        Me.txtSearch.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NotSet
        Me.txtSearch.Z_Val_ValidText = Nothing
        Me.txtSearch.ZColumnName = ""
        Me.txtSearch.ZControlId = 0
        Me.txtSearch.ZDataType = Nothing
        Me.txtSearch.ZIsKey = False
        Me.txtSearch.ZNotesMiscKey = False
        Me.txtSearch.ZScreenPartId = 0
        Me.txtSearch.ZTableName = Nothing
        '
        'btnSearch
        '
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(604, 30)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(24, 26)
        Me.btnSearch.TabIndex = 5
        '
        'tTwilioRefreshTimer
        '
        Me.tTwilioRefreshTimer.Interval = 180000
        '
        'Schedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 788)
        Me.Controls.Add(Me.pnlPatientInfo)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.fgSMSMessages)
        Me.Controls.Add(Me.dpCal)
        Me.Controls.Add(Me.pnlSchedulerStats)
        Me.Controls.Add(Me.mmuPendingTasks)
        Me.Controls.Add(Me.tbMessageBox)
        Me.Controls.Add(Me.C1Schedule1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.C1Calendar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Schedule"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Scheduler"
        CType(Me.C1Calendar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Schedule1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NwindDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        CType(Me.pbPatientImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPatientInfo.ResumeLayout(False)
        Me.pnlPatientInfo.PerformLayout()
        Me.pnlPlan.ResumeLayout(False)
        Me.pnlEmail.ResumeLayout(False)
        Me.pnlPatientId.ResumeLayout(False)
        Me.pnlPatientAge.ResumeLayout(False)
        Me.pnlPriorAuth.ResumeLayout(False)
        Me.pnlGeneralNote.ResumeLayout(False)
        Me.pnlGeneralNote.PerformLayout()
        Me.pnlVisitsAllowed.ResumeLayout(False)
        Me.pnlRenewalDate.ResumeLayout(False)
        Me.pnlInsuranceDate.ResumeLayout(False)
        Me.pnlPolicyNumber.ResumeLayout(False)
        Me.pnlInsurance.ResumeLayout(False)
        Me.pnlNextAppt.ResumeLayout(False)
        Me.pnlLastAppt.ResumeLayout(False)
        Me.pnlPatientPhone.ResumeLayout(False)
        Me.pnlPatientAddress.ResumeLayout(False)
        Me.pnlPhoto.ResumeLayout(False)
        Me.pnlCopay.ResumeLayout(False)
        Me.pnlCopay.PerformLayout()
        Me.pnlCaseDescription.ResumeLayout(False)
        Me.pnlPatientBalance.ResumeLayout(False)
        Me.pnlVisitsLeft.ResumeLayout(False)
        Me.pnlVisitsLeft.PerformLayout()
        CType(Me.tbMessageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSchedulerStats.ResumeLayout(False)
        CType(Me.fgSMSMessages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
