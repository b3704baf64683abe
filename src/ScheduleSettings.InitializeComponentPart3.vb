#Region "Imports"

Imports System.Data.SqlClient
Imports SchedulerGlobals
Imports swGlobals
Imports SchedulerBilling
Imports SchedulerShared
Imports Melralin.Solutions
Imports Melralin.Solutions.swWindowControls
Imports Administration
#End Region


Partial Public Class ScheduleSettings
    Inherits Global.melralin.solutions.swfrmStandardSave.swfrmStandardSave

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.cmbNonWorkTimeColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbNonWorkTimeColor.TabIndex = 43
        '
        'cmbSundayStartTime
        '
        Me.cmbSundayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSundayStartTime.Enabled = False
        Me.cmbSundayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSundayStartTime.FormattingEnabled = True
        Me.cmbSundayStartTime.Location = New System.Drawing.Point(719, 86)
        Me.cmbSundayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSundayStartTime.Name = "cmbSundayStartTime"
        Me.cmbSundayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSundayStartTime.TabIndex = 36
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel1.Location = New System.Drawing.Point(9, 265)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(216, 23)
        Me.SwLabel1.TabIndex = 42
        Me.SwLabel1.Text = "Non Working Times Color Code:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'cmbSundayBreakStartTime
        '
        Me.cmbSundayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSundayBreakStartTime.Enabled = False
        Me.cmbSundayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSundayBreakStartTime.FormattingEnabled = True
        Me.cmbSundayBreakStartTime.Location = New System.Drawing.Point(719, 118)
        Me.cmbSundayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSundayBreakStartTime.Name = "cmbSundayBreakStartTime"
        Me.cmbSundayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSundayBreakStartTime.TabIndex = 37
        '
        'cmbNonWorkDayColor
        '
        Me.cmbNonWorkDayColor.Appearance = Global.Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.TextAndColor
        Me.cmbNonWorkDayColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNonWorkDayColor.Location = New System.Drawing.Point(223, 227)
        Me.cmbNonWorkDayColor.Name = "cmbNonWorkDayColor"
        Me.cmbNonWorkDayColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbNonWorkDayColor.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 91)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Start Time:"
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel6.Location = New System.Drawing.Point(9, 227)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.Size = New System.Drawing.Size(231, 23)
        Me.SwLabel6.TabIndex = 40
        Me.SwLabel6.Text = "Non Working Days Color Code:"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel6.ZControlId = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 122)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Lunch Time:"
        '
        'cmbMondayBreakEndTime
        '
        Me.cmbMondayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMondayBreakEndTime.Enabled = False
        Me.cmbMondayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMondayBreakEndTime.FormattingEnabled = True
        Me.cmbMondayBreakEndTime.Location = New System.Drawing.Point(125, 151)
        Me.cmbMondayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMondayBreakEndTime.Name = "cmbMondayBreakEndTime"
        Me.cmbMondayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbMondayBreakEndTime.TabIndex = 8
        '
        'cmbMondayEndTime
        '
        Me.cmbMondayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMondayEndTime.Enabled = False
        Me.cmbMondayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMondayEndTime.FormattingEnabled = True
        Me.cmbMondayEndTime.Location = New System.Drawing.Point(125, 182)
        Me.cmbMondayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMondayEndTime.Name = "cmbMondayEndTime"
        Me.cmbMondayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbMondayEndTime.TabIndex = 9
        '
        'cmbTuesdayBreakEndTime
        '
        Me.cmbTuesdayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuesdayBreakEndTime.Enabled = False
        Me.cmbTuesdayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTuesdayBreakEndTime.FormattingEnabled = True
        Me.cmbTuesdayBreakEndTime.Location = New System.Drawing.Point(223, 151)
        Me.cmbTuesdayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTuesdayBreakEndTime.Name = "cmbTuesdayBreakEndTime"
        Me.cmbTuesdayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbTuesdayBreakEndTime.TabIndex = 13
        '
        'cmbTuesdayEndTime
        '
        Me.cmbTuesdayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuesdayEndTime.Enabled = False
        Me.cmbTuesdayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTuesdayEndTime.FormattingEnabled = True
        Me.cmbTuesdayEndTime.Location = New System.Drawing.Point(223, 182)
        Me.cmbTuesdayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTuesdayEndTime.Name = "cmbTuesdayEndTime"
        Me.cmbTuesdayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbTuesdayEndTime.TabIndex = 14
        '
        'cmbWednesdayBreakEndTime
        '
        Me.cmbWednesdayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWednesdayBreakEndTime.Enabled = False
        Me.cmbWednesdayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWednesdayBreakEndTime.FormattingEnabled = True
        Me.cmbWednesdayBreakEndTime.Location = New System.Drawing.Point(328, 151)
        Me.cmbWednesdayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbWednesdayBreakEndTime.Name = "cmbWednesdayBreakEndTime"
        Me.cmbWednesdayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbWednesdayBreakEndTime.TabIndex = 18
        '
        'cmbWednesdayEndTime
        '
        Me.cmbWednesdayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWednesdayEndTime.Enabled = False
        Me.cmbWednesdayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWednesdayEndTime.FormattingEnabled = True
        Me.cmbWednesdayEndTime.Location = New System.Drawing.Point(328, 182)
        Me.cmbWednesdayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbWednesdayEndTime.Name = "cmbWednesdayEndTime"
        Me.cmbWednesdayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbWednesdayEndTime.TabIndex = 19
        '
        'cmbThursdayBreakEndTime
        '
        Me.cmbThursdayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThursdayBreakEndTime.Enabled = False
        Me.cmbThursdayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbThursdayBreakEndTime.FormattingEnabled = True
        Me.cmbThursdayBreakEndTime.Location = New System.Drawing.Point(430, 151)
        Me.cmbThursdayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbThursdayBreakEndTime.Name = "cmbThursdayBreakEndTime"
        Me.cmbThursdayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbThursdayBreakEndTime.TabIndex = 23
        '
        'cmbThursdayEndTime
        '
        Me.cmbThursdayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThursdayEndTime.Enabled = False
        Me.cmbThursdayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbThursdayEndTime.FormattingEnabled = True
        Me.cmbThursdayEndTime.Location = New System.Drawing.Point(430, 182)
        Me.cmbThursdayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbThursdayEndTime.Name = "cmbThursdayEndTime"
        Me.cmbThursdayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbThursdayEndTime.TabIndex = 24
        '
        'cmbFridayBreakEndTime
        '
        Me.cmbFridayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFridayBreakEndTime.Enabled = False
        Me.cmbFridayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFridayBreakEndTime.FormattingEnabled = True
        Me.cmbFridayBreakEndTime.Location = New System.Drawing.Point(528, 151)
        Me.cmbFridayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFridayBreakEndTime.Name = "cmbFridayBreakEndTime"
        Me.cmbFridayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbFridayBreakEndTime.TabIndex = 28
        '
        'cmbFridayEndTime
        '
        Me.cmbFridayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFridayEndTime.Enabled = False
        Me.cmbFridayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFridayEndTime.FormattingEnabled = True
        Me.cmbFridayEndTime.Location = New System.Drawing.Point(528, 182)
        Me.cmbFridayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFridayEndTime.Name = "cmbFridayEndTime"
        Me.cmbFridayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbFridayEndTime.TabIndex = 29
        '
        'cmbSaturdayBreakEndTime
        '
        Me.cmbSaturdayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaturdayBreakEndTime.Enabled = False
        Me.cmbSaturdayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSaturdayBreakEndTime.FormattingEnabled = True
        Me.cmbSaturdayBreakEndTime.Location = New System.Drawing.Point(624, 151)
        Me.cmbSaturdayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSaturdayBreakEndTime.Name = "cmbSaturdayBreakEndTime"
        Me.cmbSaturdayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSaturdayBreakEndTime.TabIndex = 33
        '
        'cmbSaturdayEndTime
        '
        Me.cmbSaturdayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaturdayEndTime.Enabled = False
        Me.cmbSaturdayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSaturdayEndTime.FormattingEnabled = True
        Me.cmbSaturdayEndTime.Location = New System.Drawing.Point(624, 182)
        Me.cmbSaturdayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSaturdayEndTime.Name = "cmbSaturdayEndTime"
        Me.cmbSaturdayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSaturdayEndTime.TabIndex = 34
        '
        'cmbSundayBreakEndTime
        '
        Me.cmbSundayBreakEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSundayBreakEndTime.Enabled = False
        Me.cmbSundayBreakEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSundayBreakEndTime.FormattingEnabled = True
        Me.cmbSundayBreakEndTime.Location = New System.Drawing.Point(719, 151)
        Me.cmbSundayBreakEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSundayBreakEndTime.Name = "cmbSundayBreakEndTime"
        Me.cmbSundayBreakEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSundayBreakEndTime.TabIndex = 38
        '
        'cmbSundayEndTime
        '
        Me.cmbSundayEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSundayEndTime.Enabled = False
        Me.cmbSundayEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSundayEndTime.FormattingEnabled = True
        Me.cmbSundayEndTime.Location = New System.Drawing.Point(719, 182)
        Me.cmbSundayEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSundayEndTime.Name = "cmbSundayEndTime"
        Me.cmbSundayEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSundayEndTime.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 155)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Lunch End Time:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 186)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "End Time:"
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.C1TextDockingTab)
        Me.C1DockingTabPage3.Controls.Add(Me.cbEnableTextConfirmations)
        Me.C1DockingTabPage3.Controls.Add(Me.Label29)
        Me.C1DockingTabPage3.Controls.Add(Me.Label28)
        Me.C1DockingTabPage3.Controls.Add(Me.Label27)
        Me.C1DockingTabPage3.Controls.Add(Me.cbSendMondayReminders)
        Me.C1DockingTabPage3.Controls.Add(Me.cmbSendMondayRemindersTime)
        Me.C1DockingTabPage3.Controls.Add(Me.cmbSendMondayRemindersWeekday)
        Me.C1DockingTabPage3.Controls.Add(Me.Panel3)
        Me.C1DockingTabPage3.Controls.Add(Me.cbLogSentMessages)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkAppointmentDate)
        Me.C1DockingTabPage3.Controls.Add(Me.lblDate)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkOfficeName)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkServiceType)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkProvider)
        Me.C1DockingTabPage3.Controls.Add(Me.lblOfficeName)
        Me.C1DockingTabPage3.Controls.Add(Me.lblServiceType)
        Me.C1DockingTabPage3.Controls.Add(Me.lblProvider)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkTitleLastName)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkFirstLastName)
        Me.C1DockingTabPage3.Controls.Add(Me.LnkFirstName)
        Me.C1DockingTabPage3.Controls.Add(Me.lblTitleLastName)
        Me.C1DockingTabPage3.Controls.Add(Me.lblFirstLastName)
        Me.C1DockingTabPage3.Controls.Add(Me.lblFirstName)
        Me.C1DockingTabPage3.Controls.Add(Me.lblAvailableVariables)
        Me.C1DockingTabPage3.Controls.Add(Me.cbDefaultEmailReminders)
        Me.C1DockingTabPage3.Controls.Add(Me.cbSendScheduleReminders)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(2, 30)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(809, 593)
        Me.C1DockingTabPage3.TabIndex = 0
        Me.C1DockingTabPage3.Text = "Text/Email Reminders"
        '
        'C1TextDockingTab
        '
        Me.C1TextDockingTab.Controls.Add(Me.tpReminders)
        Me.C1TextDockingTab.Controls.Add(Me.tpBirthdays)
        Me.C1TextDockingTab.Location = New System.Drawing.Point(171, 184)
        Me.C1TextDockingTab.Name = "C1TextDockingTab"
        Me.C1TextDockingTab.Size = New System.Drawing.Size(466, 269)
        Me.C1TextDockingTab.TabIndex = 53
        Me.C1TextDockingTab.TabsSpacing = 0
        Me.C1TextDockingTab.TabStyle = CType(1, C1.Win.C1Command.TabStyleEnum)
        Me.C1TextDockingTab.VisualStyle = C1.Win.C1Command.VisualStyle.System
        Me.C1TextDockingTab.VisualStyleBase = C1.Win.C1Command.VisualStyle.System
        '
        'tpReminders
        '
        Me.tpReminders.Controls.Add(Me.Label19)
        Me.tpReminders.Controls.Add(Me.Label20)
        Me.tpReminders.Controls.Add(Me.txtReminderMessage)
        Me.tpReminders.Controls.Add(Me.txtReminderSubject)
        Me.tpReminders.Location = New System.Drawing.Point(2, 30)
        Me.tpReminders.Name = "tpReminders"
        Me.tpReminders.Size = New System.Drawing.Size(460, 235)
        Me.tpReminders.TabIndex = 0
        Me.tpReminders.Text = "Reminders"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(14, 10)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 17)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Subject:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(14, 35)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 17)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Message:"
        '
        'txtReminderMessage
        '
        Me.txtReminderMessage.EnableSpellChecking = False
        Me.txtReminderMessage.Location = New System.Drawing.Point(87, 35)
        Me.txtReminderMessage.MaxLength = 300
        Me.txtReminderMessage.Multiline = True
        Me.txtReminderMessage.Name = "txtReminderMessage"
        Me.txtReminderMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReminderMessage.Size = New System.Drawing.Size(357, 191)
        Me.txtReminderMessage.TabIndex = 13
        Me.txtReminderMessage.Z_Val_FieldReference = Nothing
        Me.txtReminderMessage.Z_Val_MaskEdit = ""
        Me.txtReminderMessage.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtReminderMessage.Z_Val_Required = False
        Me.txtReminderMessage.Z_Val_ShowErrorIcon = False
        Me.txtReminderMessage.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtReminderMessage.Z_Val_ValidText = Nothing
        Me.txtReminderMessage.ZColumnName = ""
        Me.txtReminderMessage.ZControlId = 0
        Me.txtReminderMessage.ZDataType = Nothing
        Me.txtReminderMessage.ZIsKey = False
        Me.txtReminderMessage.ZNotesMiscKey = False
        Me.txtReminderMessage.ZScreenPartId = 0
        Me.txtReminderMessage.ZTableName = Nothing
        '
        'txtReminderSubject
        '
        Me.txtReminderSubject.EnableSpellChecking = False
        Me.txtReminderSubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReminderSubject.Location = New System.Drawing.Point(87, 5)
        Me.txtReminderSubject.MaxLength = 50
        Me.txtReminderSubject.Name = "txtReminderSubject"
        Me.txtReminderSubject.Size = New System.Drawing.Size(357, 24)
        Me.txtReminderSubject.TabIndex = 11
        Me.txtReminderSubject.Z_Val_FieldReference = Nothing
        Me.txtReminderSubject.Z_Val_MaskEdit = ""
        Me.txtReminderSubject.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtReminderSubject.Z_Val_Required = False
        Me.txtReminderSubject.Z_Val_ShowErrorIcon = False
        Me.txtReminderSubject.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtReminderSubject.Z_Val_ValidText = Nothing
        Me.txtReminderSubject.ZColumnName = ""
        Me.txtReminderSubject.ZControlId = 1
        Me.txtReminderSubject.ZDataType = Nothing
        Me.txtReminderSubject.ZIsKey = False
        Me.txtReminderSubject.ZNotesMiscKey = False
        Me.txtReminderSubject.ZScreenPartId = 0
        Me.txtReminderSubject.ZTableName = Nothing
        '
        'tpBirthdays
        '
        Me.tpBirthdays.Controls.Add(Me.cmbSendBdayTextOn)
        Me.tpBirthdays.Controls.Add(Me.Label34)
        Me.tpBirthdays.Controls.Add(Me.SwLabel35)
        Me.tpBirthdays.Controls.Add(Me.Label35)
        Me.tpBirthdays.Controls.Add(Me.txtBirthdayMessage)
        Me.tpBirthdays.Controls.Add(Me.txtBirthdaySubject)
        Me.tpBirthdays.Location = New System.Drawing.Point(2, 30)
        Me.tpBirthdays.Name = "tpBirthdays"
        Me.tpBirthdays.Size = New System.Drawing.Size(460, 235)
        Me.tpBirthdays.TabIndex = 1
        Me.tpBirthdays.Text = "Birthdays"
        '
        'cmbSendBdayTextOn
        '
        Me.cmbSendBdayTextOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSendBdayTextOn.Location = New System.Drawing.Point(87, 201)
        Me.cmbSendBdayTextOn.Name = "cmbSendBdayTextOn"
        Me.cmbSendBdayTextOn.Size = New System.Drawing.Size(358, 26)
        Me.cmbSendBdayTextOn.TabIndex = 56
        Me.cmbSendBdayTextOn.ZColumnName = "send_bday_text_on"
        Me.cmbSendBdayTextOn.ZComboBoxId = -144
        Me.cmbSendBdayTextOn.ZControlId = 0
        Me.cmbSendBdayTextOn.ZDataType = "String"
        Me.cmbSendBdayTextOn.ZIsKey = False
        Me.cmbSendBdayTextOn.ZTableName = Nothing
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(14, 10)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 17)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "Subject:"
        Me.Label34.Visible = False
        '
        'SwLabel35
        '
        Me.SwLabel35.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel35.Location = New System.Drawing.Point(14, 193)
        Me.SwLabel35.Name = "SwLabel35"
        Me.SwLabel35.Size = New System.Drawing.Size(80, 42)
        Me.SwLabel35.TabIndex = 55
        Me.SwLabel35.Text = "Send on:"
        Me.SwLabel35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel35.ZControlId = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(14, 35)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(69, 17)
        Me.Label35.TabIndex = 16
        Me.Label35.Text = "Message:"
        '
        'txtBirthdayMessage
        '
        Me.txtBirthdayMessage.EnableSpellChecking = False
        Me.txtBirthdayMessage.Location = New System.Drawing.Point(87, 35)
        Me.txtBirthdayMessage.MaxLength = 300
        Me.txtBirthdayMessage.Multiline = True
        Me.txtBirthdayMessage.Name = "txtBirthdayMessage"
        Me.txtBirthdayMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBirthdayMessage.Size = New System.Drawing.Size(357, 160)
        Me.txtBirthdayMessage.TabIndex = 17
        Me.txtBirthdayMessage.Z_Val_FieldReference = Nothing
        Me.txtBirthdayMessage.Z_Val_MaskEdit = ""
        Me.txtBirthdayMessage.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtBirthdayMessage.Z_Val_Required = False
        Me.txtBirthdayMessage.Z_Val_ShowErrorIcon = False
        Me.txtBirthdayMessage.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtBirthdayMessage.Z_Val_ValidText = Nothing
        Me.txtBirthdayMessage.ZColumnName = ""
        Me.txtBirthdayMessage.ZControlId = 0
        Me.txtBirthdayMessage.ZDataType = Nothing
        Me.txtBirthdayMessage.ZIsKey = False
        Me.txtBirthdayMessage.ZNotesMiscKey = False
        Me.txtBirthdayMessage.ZScreenPartId = 0
        Me.txtBirthdayMessage.ZTableName = Nothing
        '
        'txtBirthdaySubject
        '
        Me.txtBirthdaySubject.EnableSpellChecking = False
        Me.txtBirthdaySubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBirthdaySubject.Location = New System.Drawing.Point(87, 5)
        Me.txtBirthdaySubject.MaxLength = 50
        Me.txtBirthdaySubject.Name = "txtBirthdaySubject"
        Me.txtBirthdaySubject.Size = New System.Drawing.Size(357, 24)
        Me.txtBirthdaySubject.TabIndex = 15
        Me.txtBirthdaySubject.Visible = False
        Me.txtBirthdaySubject.Z_Val_FieldReference = Nothing
        Me.txtBirthdaySubject.Z_Val_MaskEdit = ""
        Me.txtBirthdaySubject.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtBirthdaySubject.Z_Val_Required = False
        Me.txtBirthdaySubject.Z_Val_ShowErrorIcon = False
        Me.txtBirthdaySubject.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtBirthdaySubject.Z_Val_ValidText = Nothing
        Me.txtBirthdaySubject.ZColumnName = ""
        Me.txtBirthdaySubject.ZControlId = 1
        Me.txtBirthdaySubject.ZDataType = Nothing
        Me.txtBirthdaySubject.ZIsKey = False
        Me.txtBirthdaySubject.ZNotesMiscKey = False
        Me.txtBirthdaySubject.ZScreenPartId = 0
        Me.txtBirthdaySubject.ZTableName = Nothing
        '
        'cbEnableTextConfirmations
        '
        Me.cbEnableTextConfirmations.AutoSize = True
        Me.cbEnableTextConfirmations.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableTextConfirmations.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableTextConfirmations.Location = New System.Drawing.Point(6, 156)
        Me.cbEnableTextConfirmations.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnableTextConfirmations.Name = "cbEnableTextConfirmations"
        Me.cbEnableTextConfirmations.Size = New System.Drawing.Size(192, 21)
        Me.cbEnableTextConfirmations.TabIndex = 9
        Me.cbEnableTextConfirmations.Text = "Enable Text Confirmations"
        Me.cbEnableTextConfirmations.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(21, 93)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(559, 17)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "WARNING: Monday messages may be sent up to 30 minutes beyond the time specified."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(453, 118)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 17)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Time:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(225, 118)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 17)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Weekday:"
        '
        'cbSendMondayReminders
        '
        Me.cbSendMondayReminders.AutoSize = True
        Me.cbSendMondayReminders.BackColor = System.Drawing.Color.Transparent
        Me.cbSendMondayReminders.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSendMondayReminders.Location = New System.Drawing.Point(6, 117)
        Me.cbSendMondayReminders.Margin = New System.Windows.Forms.Padding(4)
        Me.cbSendMondayReminders.Name = "cbSendMondayReminders"
        Me.cbSendMondayReminders.Size = New System.Drawing.Size(213, 21)
        Me.cbSendMondayReminders.TabIndex = 3
        Me.cbSendMondayReminders.Text = "Send Monday Reminders On:"
        Me.cbSendMondayReminders.UseVisualStyleBackColor = False
        '
        'cmbSendMondayRemindersTime
        '
        Me.cmbSendMondayRemindersTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSendMondayRemindersTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSendMondayRemindersTime.FormattingEnabled = True
        Me.cmbSendMondayRemindersTime.Location = New System.Drawing.Point(497, 115)
        Me.cmbSendMondayRemindersTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSendMondayRemindersTime.Name = "cmbSendMondayRemindersTime"
        Me.cmbSendMondayRemindersTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSendMondayRemindersTime.TabIndex = 7
        '
        'cmbSendMondayRemindersWeekday
        '
        Me.cmbSendMondayRemindersWeekday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSendMondayRemindersWeekday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSendMondayRemindersWeekday.FormattingEnabled = True
        Me.cmbSendMondayRemindersWeekday.Location = New System.Drawing.Point(299, 115)
        Me.cmbSendMondayRemindersWeekday.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSendMondayRemindersWeekday.Name = "cmbSendMondayRemindersWeekday"
        Me.cmbSendMondayRemindersWeekday.Size = New System.Drawing.Size(141, 24)
        Me.cmbSendMondayRemindersWeekday.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.cmbTimeToSendReminders)
        Me.Panel3.Controls.Add(Me.rbTimeToSendReminder)
        Me.Panel3.Controls.Add(Me.rbTimeBeforeReminder)
        Me.Panel3.Controls.Add(Me.cmbTimeBeforeReminder)
        Me.Panel3.Controls.Add(Me.lblHours)
        Me.Panel3.Location = New System.Drawing.Point(30, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(673, 60)
        Me.Panel3.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(280, 34)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(258, 17)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "(Reminders for Next Day Appointments)"
        '
        'cmbTimeToSendReminders
        '
        Me.cmbTimeToSendReminders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeToSendReminders.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTimeToSendReminders.FormattingEnabled = True
        Me.cmbTimeToSendReminders.Location = New System.Drawing.Point(197, 30)
        Me.cmbTimeToSendReminders.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTimeToSendReminders.Name = "cmbTimeToSendReminders"
        Me.cmbTimeToSendReminders.Size = New System.Drawing.Size(84, 24)
        Me.cmbTimeToSendReminders.TabIndex = 4
        '
        'rbTimeToSendReminder
        '
        Me.rbTimeToSendReminder.AutoSize = True
        Me.rbTimeToSendReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTimeToSendReminder.Location = New System.Drawing.Point(11, 31)
        Me.rbTimeToSendReminder.Name = "rbTimeToSendReminder"
        Me.rbTimeToSendReminder.Size = New System.Drawing.Size(188, 21)
        Me.rbTimeToSendReminder.TabIndex = 3
        Me.rbTimeToSendReminder.TabStop = True
        Me.rbTimeToSendReminder.Text = "Set Default Time to Send:"
        Me.rbTimeToSendReminder.UseVisualStyleBackColor = True
        '
        'rbTimeBeforeReminder
        '
        Me.rbTimeBeforeReminder.AutoSize = True
        Me.rbTimeBeforeReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTimeBeforeReminder.Location = New System.Drawing.Point(11, 2)
        Me.rbTimeBeforeReminder.Name = "rbTimeBeforeReminder"
        Me.rbTimeBeforeReminder.Size = New System.Drawing.Size(190, 21)
        Me.rbTimeBeforeReminder.TabIndex = 0
        Me.rbTimeBeforeReminder.TabStop = True
        Me.rbTimeBeforeReminder.Text = "Time Before Appointment:"
        Me.rbTimeBeforeReminder.UseVisualStyleBackColor = True
        '
        'cmbTimeBeforeReminder
        '
        Me.cmbTimeBeforeReminder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeBeforeReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTimeBeforeReminder.FormattingEnabled = True
        Me.cmbTimeBeforeReminder.Location = New System.Drawing.Point(197, 1)
        Me.cmbTimeBeforeReminder.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTimeBeforeReminder.Name = "cmbTimeBeforeReminder"
        Me.cmbTimeBeforeReminder.Size = New System.Drawing.Size(56, 24)
        Me.cmbTimeBeforeReminder.TabIndex = 1
        '
        'lblHours
        '
        Me.lblHours.AutoSize = True
        Me.lblHours.BackColor = System.Drawing.Color.Transparent
        Me.lblHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHours.Location = New System.Drawing.Point(253, 4)
        Me.lblHours.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHours.Name = "lblHours"
        Me.lblHours.Size = New System.Drawing.Size(54, 17)
        Me.lblHours.TabIndex = 2
        Me.lblHours.Text = "hour(s)"
        '
        'cbLogSentMessages
        '
        Me.cbLogSentMessages.AutoSize = True
        Me.cbLogSentMessages.BackColor = System.Drawing.Color.Transparent
        Me.cbLogSentMessages.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLogSentMessages.Location = New System.Drawing.Point(366, 13)
        Me.cbLogSentMessages.Margin = New System.Windows.Forms.Padding(4)
        Me.cbLogSentMessages.Name = "cbLogSentMessages"
        Me.cbLogSentMessages.Size = New System.Drawing.Size(239, 21)
        Me.cbLogSentMessages.TabIndex = 1
        Me.cbLogSentMessages.Text = "Log All Messages And Reminders"
        Me.cbLogSentMessages.UseVisualStyleBackColor = False
        '
        'LnkAppointmentDate
        '
        Me.LnkAppointmentDate.BackColor = System.Drawing.Color.Transparent
        Me.LnkAppointmentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkAppointmentDate.Location = New System.Drawing.Point(541, 523)
        Me.LnkAppointmentDate.Name = "LnkAppointmentDate"
        Me.LnkAppointmentDate.Size = New System.Drawing.Size(156, 23)
        Me.LnkAppointmentDate.TabIndex = 21
        Me.LnkAppointmentDate.TabStop = True
        Me.LnkAppointmentDate.Text = "<AppointmentDate>"
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(415, 523)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(139, 24)
        Me.lblDate.TabIndex = 22
        Me.lblDate.Text = "Appointment Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDate.ZControlId = 0
        '
        'LnkOfficeName
        '
        Me.LnkOfficeName.BackColor = System.Drawing.Color.Transparent
        Me.LnkOfficeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkOfficeName.Location = New System.Drawing.Point(283, 547)
        Me.LnkOfficeName.Name = "LnkOfficeName"
        Me.LnkOfficeName.Size = New System.Drawing.Size(128, 23)
        Me.LnkOfficeName.TabIndex = 18
        Me.LnkOfficeName.TabStop = True
        Me.LnkOfficeName.Text = "<OfficeName>"
        '
        'LnkServiceType
        '
        Me.LnkServiceType.BackColor = System.Drawing.Color.Transparent
        Me.LnkServiceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkServiceType.Location = New System.Drawing.Point(541, 499)
        Me.LnkServiceType.Name = "LnkServiceType"
        Me.LnkServiceType.Size = New System.Drawing.Size(128, 23)
        Me.LnkServiceType.TabIndex = 20
        Me.LnkServiceType.TabStop = True
        Me.LnkServiceType.Text = "<ServiceType>"
        '
        'LnkProvider
        '
        Me.LnkProvider.BackColor = System.Drawing.Color.Transparent
        Me.LnkProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkProvider.Location = New System.Drawing.Point(541, 475)
        Me.LnkProvider.Name = "LnkProvider"
        Me.LnkProvider.Size = New System.Drawing.Size(128, 23)
        Me.LnkProvider.TabIndex = 19
        Me.LnkProvider.TabStop = True
        Me.LnkProvider.Text = "<Provider>"
        '
        'lblOfficeName
        '
        Me.lblOfficeName.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficeName.Location = New System.Drawing.Point(147, 547)
        Me.lblOfficeName.Name = "lblOfficeName"
        Me.lblOfficeName.Size = New System.Drawing.Size(128, 24)
        Me.lblOfficeName.TabIndex = 16
        Me.lblOfficeName.Text = "Office Name"
        Me.lblOfficeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOfficeName.ZControlId = 0
        '
        'lblServiceType
        '
        Me.lblServiceType.BackColor = System.Drawing.Color.Transparent
        Me.lblServiceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceType.Location = New System.Drawing.Point(415, 499)
        Me.lblServiceType.Name = "lblServiceType"
        Me.lblServiceType.Size = New System.Drawing.Size(136, 24)
        Me.lblServiceType.TabIndex = 20
        Me.lblServiceType.Text = "Service Type"
        Me.lblServiceType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblServiceType.ZControlId = 0
        '
        'lblProvider
        '
        Me.lblProvider.BackColor = System.Drawing.Color.Transparent
        Me.lblProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvider.Location = New System.Drawing.Point(415, 475)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(88, 24)
        Me.lblProvider.TabIndex = 18
        Me.lblProvider.Text = "Provider"
        Me.lblProvider.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProvider.ZControlId = 0
        '
        'LnkTitleLastName
        '
        Me.LnkTitleLastName.BackColor = System.Drawing.Color.Transparent
        Me.LnkTitleLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkTitleLastName.Location = New System.Drawing.Point(283, 523)
        Me.LnkTitleLastName.Name = "LnkTitleLastName"
        Me.LnkTitleLastName.Size = New System.Drawing.Size(128, 23)
        Me.LnkTitleLastName.TabIndex = 17
    End Sub


End Class
