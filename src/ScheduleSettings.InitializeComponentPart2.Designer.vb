Partial Public Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'cmbArrivedAppointmentColor
        '
        Me.cmbArrivedAppointmentColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbArrivedAppointmentColor.Location = New System.Drawing.Point(220, 352)
        Me.cmbArrivedAppointmentColor.Name = "cmbArrivedAppointmentColor"
        Me.cmbArrivedAppointmentColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbArrivedAppointmentColor.TabIndex = 39
        '
        'cmbMissedAppointmentColor
        '
        Me.cmbMissedAppointmentColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.ComboBox
        Me.cmbMissedAppointmentColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMissedAppointmentColor.Location = New System.Drawing.Point(220, 415)
        Me.cmbMissedAppointmentColor.Name = "cmbMissedAppointmentColor"
        Me.cmbMissedAppointmentColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbMissedAppointmentColor.TabIndex = 46
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel3.Location = New System.Drawing.Point(279, 418)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(231, 23)
        Me.SwLabel3.TabIndex = 23
        Me.SwLabel3.Text = "Missed Appointments:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.Visible = False
        Me.SwLabel3.ZControlId = 0
        '
        'cbAutoMarkMissedAppointments
        '
        Me.cbAutoMarkMissedAppointments.BackColor = System.Drawing.Color.Transparent
        Me.cbAutoMarkMissedAppointments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAutoMarkMissedAppointments.Location = New System.Drawing.Point(6, 416)
        Me.cbAutoMarkMissedAppointments.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAutoMarkMissedAppointments.Name = "cbAutoMarkMissedAppointments"
        Me.cbAutoMarkMissedAppointments.Size = New System.Drawing.Size(206, 21)
        Me.cbAutoMarkMissedAppointments.TabIndex = 45
        Me.cbAutoMarkMissedAppointments.Text = "Mark Missed Appointments"
        Me.cbAutoMarkMissedAppointments.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 238)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(206, 17)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Appointment Default Visit Type:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(459, 99)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 17)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Scheduler Day View:"
        '
        'cmbDefaultVisitType
        '
        Me.cmbDefaultVisitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultVisitType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDefaultVisitType.FormattingEnabled = True
        Me.cmbDefaultVisitType.Location = New System.Drawing.Point(220, 235)
        Me.cmbDefaultVisitType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDefaultVisitType.Name = "cmbDefaultVisitType"
        Me.cmbDefaultVisitType.Size = New System.Drawing.Size(141, 24)
        Me.cmbDefaultVisitType.TabIndex = 26
        '
        'cmbDayView
        '
        Me.cmbDayView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayView.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDayView.FormattingEnabled = True
        Me.cmbDayView.Location = New System.Drawing.Point(605, 93)
        Me.cmbDayView.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDayView.Name = "cmbDayView"
        Me.cmbDayView.Size = New System.Drawing.Size(141, 24)
        Me.cmbDayView.TabIndex = 10
        '
        'cbOverrideAppointmentColors
        '
        Me.cbOverrideAppointmentColors.AutoSize = True
        Me.cbOverrideAppointmentColors.BackColor = System.Drawing.Color.Transparent
        Me.cbOverrideAppointmentColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOverrideAppointmentColors.Location = New System.Drawing.Point(6, 327)
        Me.cbOverrideAppointmentColors.Margin = New System.Windows.Forms.Padding(4)
        Me.cbOverrideAppointmentColors.Name = "cbOverrideAppointmentColors"
        Me.cbOverrideAppointmentColors.Size = New System.Drawing.Size(326, 21)
        Me.cbOverrideAppointmentColors.TabIndex = 36
        Me.cbOverrideAppointmentColors.Text = "Override Appointment Colors on Status Change"
        Me.cbOverrideAppointmentColors.UseVisualStyleBackColor = False
        '
        'SwLabel7
        '
        Me.SwLabel7.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel7.Location = New System.Drawing.Point(142, 354)
        Me.SwLabel7.Name = "SwLabel7"
        Me.SwLabel7.Size = New System.Drawing.Size(61, 23)
        Me.SwLabel7.TabIndex = 38
        Me.SwLabel7.Text = "Arrived:"
        Me.SwLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel7.ZControlId = 0
        '
        'cmbCompletedAppointmentColor
        '
        Me.cmbCompletedAppointmentColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.ComboBox
        Me.cmbCompletedAppointmentColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompletedAppointmentColor.Location = New System.Drawing.Point(220, 384)
        Me.cmbCompletedAppointmentColor.Name = "cmbCompletedAppointmentColor"
        Me.cmbCompletedAppointmentColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbCompletedAppointmentColor.TabIndex = 43
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel5.Location = New System.Drawing.Point(142, 385)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.Size = New System.Drawing.Size(86, 23)
        Me.SwLabel5.TabIndex = 42
        Me.SwLabel5.Text = "Completed:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel5.ZControlId = 0
        '
        'cmbCancelledAppointmentColor
        '
        Me.cmbCancelledAppointmentColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.ComboBox
        Me.cmbCancelledAppointmentColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCancelledAppointmentColor.Location = New System.Drawing.Point(553, 352)
        Me.cmbCancelledAppointmentColor.Name = "cmbCancelledAppointmentColor"
        Me.cmbCancelledAppointmentColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbCancelledAppointmentColor.TabIndex = 41
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel2.Location = New System.Drawing.Point(459, 352)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(76, 23)
        Me.SwLabel2.TabIndex = 40
        Me.SwLabel2.Text = "Cancelled:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(341, 303)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 17)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "minutes passed"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 303)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(300, 17)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Adjust walk-in appointment to next time slot on"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 270)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(174, 17)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Walk-in Default Visit Type:"
        '
        'cmbWalkInVisitType
        '
        Me.cmbWalkInVisitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWalkInVisitType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWalkInVisitType.FormattingEnabled = True
        Me.cmbWalkInVisitType.Location = New System.Drawing.Point(220, 267)
        Me.cmbWalkInVisitType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbWalkInVisitType.Name = "cmbWalkInVisitType"
        Me.cmbWalkInVisitType.Size = New System.Drawing.Size(141, 24)
        Me.cmbWalkInVisitType.TabIndex = 29
        '
        'cbShowPatientPayment
        '
        Me.cbShowPatientPayment.AutoSize = True
        Me.cbShowPatientPayment.BackColor = System.Drawing.Color.Transparent
        Me.cbShowPatientPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowPatientPayment.Location = New System.Drawing.Point(462, 44)
        Me.cbShowPatientPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowPatientPayment.Name = "cbShowPatientPayment"
        Me.cbShowPatientPayment.Size = New System.Drawing.Size(251, 21)
        Me.cbShowPatientPayment.TabIndex = 4
        Me.cbShowPatientPayment.Text = "Show Patient Payment on Complete"
        Me.cbShowPatientPayment.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 174)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 17)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Scheduler Time Interval:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(306, 175)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 17)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "minutes"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(459, 130)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 17)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Group By Size:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(306, 208)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 17)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "minutes"
        '
        'cmbScheduleTimeInterval
        '
        Me.cmbScheduleTimeInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScheduleTimeInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbScheduleTimeInterval.FormattingEnabled = True
        Me.cmbScheduleTimeInterval.Location = New System.Drawing.Point(220, 171)
        Me.cmbScheduleTimeInterval.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbScheduleTimeInterval.Name = "cmbScheduleTimeInterval"
        Me.cmbScheduleTimeInterval.Size = New System.Drawing.Size(84, 24)
        Me.cmbScheduleTimeInterval.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 206)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 17)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Appointment Time Interval:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(459, 161)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 17)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Group By:"
        '
        'cmbAppointmentTimeInterval
        '
        Me.cmbAppointmentTimeInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAppointmentTimeInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAppointmentTimeInterval.FormattingEnabled = True
        Me.cmbAppointmentTimeInterval.Location = New System.Drawing.Point(220, 203)
        Me.cmbAppointmentTimeInterval.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAppointmentTimeInterval.Name = "cmbAppointmentTimeInterval"
        Me.cmbAppointmentTimeInterval.Size = New System.Drawing.Size(84, 24)
        Me.cmbAppointmentTimeInterval.TabIndex = 21
        '
        'cmbGroupSize
        '
        Me.cmbGroupSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGroupSize.FormattingEnabled = True
        Me.cmbGroupSize.Location = New System.Drawing.Point(605, 124)
        Me.cmbGroupSize.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbGroupSize.Name = "cmbGroupSize"
        Me.cmbGroupSize.Size = New System.Drawing.Size(141, 24)
        Me.cmbGroupSize.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 110)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Schedule Start Time:"
        '
        'cbAllowApptDuringBreak
        '
        Me.cbAllowApptDuringBreak.AutoSize = True
        Me.cbAllowApptDuringBreak.BackColor = System.Drawing.Color.Transparent
        Me.cbAllowApptDuringBreak.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAllowApptDuringBreak.Location = New System.Drawing.Point(6, 51)
        Me.cbAllowApptDuringBreak.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAllowApptDuringBreak.Name = "cbAllowApptDuringBreak"
        Me.cbAllowApptDuringBreak.Size = New System.Drawing.Size(236, 21)
        Me.cbAllowApptDuringBreak.TabIndex = 3
        Me.cbAllowApptDuringBreak.Text = "Allow Appointments During Break"
        Me.cbAllowApptDuringBreak.UseVisualStyleBackColor = False
        '
        'cmbGroupBy
        '
        Me.cmbGroupBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGroupBy.FormattingEnabled = True
        Me.cmbGroupBy.Location = New System.Drawing.Point(605, 155)
        Me.cmbGroupBy.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbGroupBy.Name = "cmbGroupBy"
        Me.cmbGroupBy.Size = New System.Drawing.Size(141, 24)
        Me.cmbGroupBy.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 142)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Schedule End Time:"
        '
        'cmbStartTime
        '
        Me.cmbStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStartTime.FormattingEnabled = True
        Me.cmbStartTime.Location = New System.Drawing.Point(220, 107)
        Me.cmbStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbStartTime.Name = "cmbStartTime"
        Me.cmbStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbStartTime.TabIndex = 8
        '
        'cmbEndTime
        '
        Me.cmbEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEndTime.FormattingEnabled = True
        Me.cmbEndTime.Location = New System.Drawing.Point(220, 139)
        Me.cmbEndTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbEndTime.Name = "cmbEndTime"
        Me.cmbEndTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbEndTime.TabIndex = 12
        '
        'SwLabel10
        '
        Me.SwLabel10.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel10.Location = New System.Drawing.Point(3, 535)
        Me.SwLabel10.Name = "SwLabel10"
        Me.SwLabel10.Size = New System.Drawing.Size(239, 23)
        Me.SwLabel10.TabIndex = 57
        Me.SwLabel10.Text = "Appointment Notes in Tooltip:"
        Me.SwLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel10.ZControlId = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rbBdayTodaysDay)
        Me.Panel4.Controls.Add(Me.rbBdayAppointmentDate)
        Me.Panel4.Location = New System.Drawing.Point(636, 478)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(164, 47)
        Me.Panel4.TabIndex = 54
        '
        'rbBdayTodaysDay
        '
        Me.rbBdayTodaysDay.AutoSize = True
        Me.rbBdayTodaysDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBdayTodaysDay.Location = New System.Drawing.Point(16, 23)
        Me.rbBdayTodaysDay.Name = "rbBdayTodaysDay"
        Me.rbBdayTodaysDay.Size = New System.Drawing.Size(110, 21)
        Me.rbBdayTodaysDay.TabIndex = 1
        Me.rbBdayTodaysDay.TabStop = True
        Me.rbBdayTodaysDay.Text = "Today's Date"
        Me.rbBdayTodaysDay.UseVisualStyleBackColor = True
        '
        'rbBdayAppointmentDate
        '
        Me.rbBdayAppointmentDate.AutoSize = True
        Me.rbBdayAppointmentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBdayAppointmentDate.Location = New System.Drawing.Point(16, 3)
        Me.rbBdayAppointmentDate.Name = "rbBdayAppointmentDate"
        Me.rbBdayAppointmentDate.Size = New System.Drawing.Size(139, 21)
        Me.rbBdayAppointmentDate.TabIndex = 0
        Me.rbBdayAppointmentDate.TabStop = True
        Me.rbBdayAppointmentDate.Text = "Appointment Date"
        Me.rbBdayAppointmentDate.UseVisualStyleBackColor = True
        '
        'SwLabel25
        '
        Me.SwLabel25.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel25.Location = New System.Drawing.Point(459, 470)
        Me.SwLabel25.Name = "SwLabel25"
        Me.SwLabel25.Size = New System.Drawing.Size(209, 42)
        Me.SwLabel25.TabIndex = 53
        Me.SwLabel25.Text = "Birthday Notifications Base on:"
        Me.SwLabel25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel25.ZControlId = 0
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.cmbCalendarHolidaysColor)
        Me.C1DockingTabPage2.Controls.Add(Me.SwLabel34)
        Me.C1DockingTabPage2.Controls.Add(Me.SwLabel4)
        Me.C1DockingTabPage2.Controls.Add(Me.cbMonday)
        Me.C1DockingTabPage2.Controls.Add(Me.cbTuesday)
        Me.C1DockingTabPage2.Controls.Add(Me.cbWednesday)
        Me.C1DockingTabPage2.Controls.Add(Me.cbThursday)
        Me.C1DockingTabPage2.Controls.Add(Me.cbFriday)
        Me.C1DockingTabPage2.Controls.Add(Me.cbSaturday)
        Me.C1DockingTabPage2.Controls.Add(Me.cbSunday)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbMondayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbMondayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbTuesdayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbTuesdayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbWednesdayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbWednesdayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbThursdayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbThursdayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbFridayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbFridayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSaturdayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSaturdayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbNonWorkTimeColor)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSundayStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.SwLabel1)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSundayBreakStartTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbNonWorkDayColor)
        Me.C1DockingTabPage2.Controls.Add(Me.Label2)
        Me.C1DockingTabPage2.Controls.Add(Me.SwLabel6)
        Me.C1DockingTabPage2.Controls.Add(Me.Label3)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbMondayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbMondayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbTuesdayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbTuesdayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbWednesdayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbWednesdayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbThursdayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbThursdayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbFridayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbFridayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSaturdayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSaturdayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSundayBreakEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.cmbSundayEndTime)
        Me.C1DockingTabPage2.Controls.Add(Me.Label7)
        Me.C1DockingTabPage2.Controls.Add(Me.Label6)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(2, 30)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(809, 593)
        Me.C1DockingTabPage2.TabIndex = 0
        Me.C1DockingTabPage2.Text = "Office Hours"
        '
        'cmbCalendarHolidaysColor
        '
        Me.cmbCalendarHolidaysColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.ComboBox
        Me.cmbCalendarHolidaysColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalendarHolidaysColor.Location = New System.Drawing.Point(223, 304)
        Me.cmbCalendarHolidaysColor.Name = "cmbCalendarHolidaysColor"
        Me.cmbCalendarHolidaysColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbCalendarHolidaysColor.TabIndex = 45
        '
        'SwLabel34
        '
        Me.SwLabel34.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel34.Location = New System.Drawing.Point(9, 304)
        Me.SwLabel34.Name = "SwLabel34"
        Me.SwLabel34.Size = New System.Drawing.Size(216, 23)
        Me.SwLabel34.TabIndex = 44
        Me.SwLabel34.Text = "Calendar Holidays Color Code:"
        Me.SwLabel34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel34.ZControlId = 0
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel4.Location = New System.Drawing.Point(348, 13)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(113, 24)
        Me.SwLabel4.TabIndex = 0
        Me.SwLabel4.Text = "Work Days"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel4.ZControlId = 0
        '
        'cbMonday
        '
        Me.cbMonday.AutoSize = True
        Me.cbMonday.BackColor = System.Drawing.Color.Transparent
        Me.cbMonday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbMonday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMonday.Location = New System.Drawing.Point(137, 44)
        Me.cbMonday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbMonday.Name = "cbMonday"
        Me.cbMonday.Size = New System.Drawing.Size(62, 35)
        Me.cbMonday.TabIndex = 1
        Me.cbMonday.Text = "Monday"
        Me.cbMonday.UseVisualStyleBackColor = False
        '
        'cbTuesday
        '
        Me.cbTuesday.AutoSize = True
        Me.cbTuesday.BackColor = System.Drawing.Color.Transparent
        Me.cbTuesday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbTuesday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTuesday.Location = New System.Drawing.Point(233, 44)
        Me.cbTuesday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTuesday.Name = "cbTuesday"
        Me.cbTuesday.Size = New System.Drawing.Size(67, 35)
        Me.cbTuesday.TabIndex = 10
        Me.cbTuesday.Text = "Tuesday"
        Me.cbTuesday.UseVisualStyleBackColor = False
        '
        'cbWednesday
        '
        Me.cbWednesday.AutoSize = True
        Me.cbWednesday.BackColor = System.Drawing.Color.Transparent
        Me.cbWednesday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbWednesday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWednesday.Location = New System.Drawing.Point(328, 44)
        Me.cbWednesday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbWednesday.Name = "cbWednesday"
        Me.cbWednesday.Size = New System.Drawing.Size(87, 35)
        Me.cbWednesday.TabIndex = 15
        Me.cbWednesday.Text = "Wednesday"
        Me.cbWednesday.UseVisualStyleBackColor = False
        '
        'cbThursday
        '
        Me.cbThursday.AutoSize = True
        Me.cbThursday.BackColor = System.Drawing.Color.Transparent
        Me.cbThursday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbThursday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbThursday.Location = New System.Drawing.Point(436, 44)
        Me.cbThursday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbThursday.Name = "cbThursday"
        Me.cbThursday.Size = New System.Drawing.Size(72, 35)
        Me.cbThursday.TabIndex = 20
        Me.cbThursday.Text = "Thursday"
        Me.cbThursday.UseVisualStyleBackColor = False
        '
        'cbFriday
        '
        Me.cbFriday.AutoSize = True
        Me.cbFriday.BackColor = System.Drawing.Color.Transparent
        Me.cbFriday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbFriday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFriday.Location = New System.Drawing.Point(546, 44)
        Me.cbFriday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFriday.Name = "cbFriday"
        Me.cbFriday.Size = New System.Drawing.Size(51, 35)
        Me.cbFriday.TabIndex = 25
        Me.cbFriday.Text = "Friday"
        Me.cbFriday.UseVisualStyleBackColor = False
        '
        'cbSaturday
        '
        Me.cbSaturday.AutoSize = True
        Me.cbSaturday.BackColor = System.Drawing.Color.Transparent
        Me.cbSaturday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbSaturday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSaturday.Location = New System.Drawing.Point(631, 44)
        Me.cbSaturday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbSaturday.Name = "cbSaturday"
        Me.cbSaturday.Size = New System.Drawing.Size(69, 35)
        Me.cbSaturday.TabIndex = 30
        Me.cbSaturday.Text = "Saturday"
        Me.cbSaturday.UseVisualStyleBackColor = False
        '
        'cbSunday
        '
        Me.cbSunday.AutoSize = True
        Me.cbSunday.BackColor = System.Drawing.Color.Transparent
        Me.cbSunday.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbSunday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSunday.Location = New System.Drawing.Point(730, 44)
        Me.cbSunday.Margin = New System.Windows.Forms.Padding(4)
        Me.cbSunday.Name = "cbSunday"
        Me.cbSunday.Size = New System.Drawing.Size(60, 35)
        Me.cbSunday.TabIndex = 35
        Me.cbSunday.Text = "Sunday"
        Me.cbSunday.UseVisualStyleBackColor = False
        '
        'cmbMondayStartTime
        '
        Me.cmbMondayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMondayStartTime.Enabled = False
        Me.cmbMondayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMondayStartTime.FormattingEnabled = True
        Me.cmbMondayStartTime.Location = New System.Drawing.Point(125, 86)
        Me.cmbMondayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMondayStartTime.Name = "cmbMondayStartTime"
        Me.cmbMondayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbMondayStartTime.TabIndex = 6
        '
        'cmbMondayBreakStartTime
        '
        Me.cmbMondayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMondayBreakStartTime.Enabled = False
        Me.cmbMondayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMondayBreakStartTime.FormattingEnabled = True
        Me.cmbMondayBreakStartTime.Location = New System.Drawing.Point(125, 118)
        Me.cmbMondayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMondayBreakStartTime.Name = "cmbMondayBreakStartTime"
        Me.cmbMondayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbMondayBreakStartTime.TabIndex = 7
        '
        'cmbTuesdayStartTime
        '
        Me.cmbTuesdayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuesdayStartTime.Enabled = False
        Me.cmbTuesdayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTuesdayStartTime.FormattingEnabled = True
        Me.cmbTuesdayStartTime.Location = New System.Drawing.Point(223, 86)
        Me.cmbTuesdayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTuesdayStartTime.Name = "cmbTuesdayStartTime"
        Me.cmbTuesdayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbTuesdayStartTime.TabIndex = 11
        '
        'cmbTuesdayBreakStartTime
        '
        Me.cmbTuesdayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuesdayBreakStartTime.Enabled = False
        Me.cmbTuesdayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTuesdayBreakStartTime.FormattingEnabled = True
        Me.cmbTuesdayBreakStartTime.Location = New System.Drawing.Point(223, 118)
        Me.cmbTuesdayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTuesdayBreakStartTime.Name = "cmbTuesdayBreakStartTime"
        Me.cmbTuesdayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbTuesdayBreakStartTime.TabIndex = 12
        '
        'cmbWednesdayStartTime
        '
        Me.cmbWednesdayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWednesdayStartTime.Enabled = False
        Me.cmbWednesdayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWednesdayStartTime.FormattingEnabled = True
        Me.cmbWednesdayStartTime.Location = New System.Drawing.Point(328, 86)
        Me.cmbWednesdayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbWednesdayStartTime.Name = "cmbWednesdayStartTime"
        Me.cmbWednesdayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbWednesdayStartTime.TabIndex = 16
        '
        'cmbWednesdayBreakStartTime
        '
        Me.cmbWednesdayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWednesdayBreakStartTime.Enabled = False
        Me.cmbWednesdayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWednesdayBreakStartTime.FormattingEnabled = True
        Me.cmbWednesdayBreakStartTime.Location = New System.Drawing.Point(328, 118)
        Me.cmbWednesdayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbWednesdayBreakStartTime.Name = "cmbWednesdayBreakStartTime"
        Me.cmbWednesdayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbWednesdayBreakStartTime.TabIndex = 17
        '
        'cmbThursdayStartTime
        '
        Me.cmbThursdayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThursdayStartTime.Enabled = False
        Me.cmbThursdayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbThursdayStartTime.FormattingEnabled = True
        Me.cmbThursdayStartTime.Location = New System.Drawing.Point(430, 86)
        Me.cmbThursdayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbThursdayStartTime.Name = "cmbThursdayStartTime"
        Me.cmbThursdayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbThursdayStartTime.TabIndex = 21
        '
        'cmbThursdayBreakStartTime
        '
        Me.cmbThursdayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThursdayBreakStartTime.Enabled = False
        Me.cmbThursdayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbThursdayBreakStartTime.FormattingEnabled = True
        Me.cmbThursdayBreakStartTime.Location = New System.Drawing.Point(430, 118)
        Me.cmbThursdayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbThursdayBreakStartTime.Name = "cmbThursdayBreakStartTime"
        Me.cmbThursdayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbThursdayBreakStartTime.TabIndex = 22
        '
        'cmbFridayStartTime
        '
        Me.cmbFridayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFridayStartTime.Enabled = False
        Me.cmbFridayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFridayStartTime.FormattingEnabled = True
        Me.cmbFridayStartTime.Location = New System.Drawing.Point(528, 86)
        Me.cmbFridayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFridayStartTime.Name = "cmbFridayStartTime"
        Me.cmbFridayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbFridayStartTime.TabIndex = 26
        '
        'cmbFridayBreakStartTime
        '
        Me.cmbFridayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFridayBreakStartTime.Enabled = False
        Me.cmbFridayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFridayBreakStartTime.FormattingEnabled = True
        Me.cmbFridayBreakStartTime.Location = New System.Drawing.Point(528, 118)
        Me.cmbFridayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFridayBreakStartTime.Name = "cmbFridayBreakStartTime"
        Me.cmbFridayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbFridayBreakStartTime.TabIndex = 27
        '
        'cmbSaturdayStartTime
        '
        Me.cmbSaturdayStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaturdayStartTime.Enabled = False
        Me.cmbSaturdayStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSaturdayStartTime.FormattingEnabled = True
        Me.cmbSaturdayStartTime.Location = New System.Drawing.Point(624, 86)
        Me.cmbSaturdayStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSaturdayStartTime.Name = "cmbSaturdayStartTime"
        Me.cmbSaturdayStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSaturdayStartTime.TabIndex = 31
        '
        'cmbSaturdayBreakStartTime
        '
        Me.cmbSaturdayBreakStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaturdayBreakStartTime.Enabled = False
        Me.cmbSaturdayBreakStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSaturdayBreakStartTime.FormattingEnabled = True
        Me.cmbSaturdayBreakStartTime.Location = New System.Drawing.Point(624, 118)
        Me.cmbSaturdayBreakStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSaturdayBreakStartTime.Name = "cmbSaturdayBreakStartTime"
        Me.cmbSaturdayBreakStartTime.Size = New System.Drawing.Size(84, 24)
        Me.cmbSaturdayBreakStartTime.TabIndex = 32
        '
        'cmbNonWorkTimeColor
        '
        Me.cmbNonWorkTimeColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.ComboBox
        Me.cmbNonWorkTimeColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNonWorkTimeColor.Location = New System.Drawing.Point(223, 265)
        Me.cmbNonWorkTimeColor.Name = "cmbNonWorkTimeColor"
    End Sub


End Class
