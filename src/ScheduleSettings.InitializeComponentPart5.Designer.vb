Partial Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'txtAttachment_msg
        '
        Me.txtAttachment_msg.Location = New System.Drawing.Point(109, 124)
        Me.txtAttachment_msg.MaxLength = 300
        Me.txtAttachment_msg.Multiline = True
        Me.txtAttachment_msg.Name = "txtAttachment_msg"
        Me.txtAttachment_msg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAttachment_msg.Size = New System.Drawing.Size(537, 62)
        Me.txtAttachment_msg.TabIndex = 2
        Me.txtAttachment_msg.Z_Val_FieldReference = Nothing
        Me.txtAttachment_msg.Z_Val_MaskEdit = ""
        Me.txtAttachment_msg.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoneSelected
        Me.txtAttachment_msg.Z_Val_Required = False
        Me.txtAttachment_msg.Z_Val_ShowErrorIcon = False
        Me.txtAttachment_msg.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtAttachment_msg.Z_Val_ValidText = Nothing
        Me.txtAttachment_msg.ZColumnName = "attachment_msg"
        Me.txtAttachment_msg.ZControlId = 0
        Me.txtAttachment_msg.ZDataType = Nothing
        Me.txtAttachment_msg.ZIsKey = False
        Me.txtAttachment_msg.ZNotesMiscKey = False
        Me.txtAttachment_msg.ZScreenPartId = 0
        Me.txtAttachment_msg.ZTableName = Nothing
        '
        'SwLabel11
        '
        Me.SwLabel11.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel11.Location = New System.Drawing.Point(5, 3)
        Me.SwLabel11.Name = "SwLabel11"
        Me.SwLabel11.Size = New System.Drawing.Size(144, 24)
        Me.SwLabel11.TabIndex = 0
        Me.SwLabel11.Text = "Visits Left"
        Me.SwLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel11.ZControlId = 0I
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(309, 34)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 17)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Threshold:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Count By:"
        '
        'txtVisitsThreshold
        '
        Me.txtVisitsThreshold.EnableSpellChecking = False
        Me.txtVisitsThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisitsThreshold.Location = New System.Drawing.Point(392, 29)
        Me.txtVisitsThreshold.MaxLength = 2
        Me.txtVisitsThreshold.Name = "txtVisitsThreshold"
        Me.txtVisitsThreshold.Size = New System.Drawing.Size(36, 24)
        Me.txtVisitsThreshold.TabIndex = 0
        Me.txtVisitsThreshold.Z_Val_FieldReference = Nothing
        Me.txtVisitsThreshold.Z_Val_MaskEdit = ""
        Me.txtVisitsThreshold.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoneSelected
        Me.txtVisitsThreshold.Z_Val_Required = False
        Me.txtVisitsThreshold.Z_Val_ShowErrorIcon = False
        Me.txtVisitsThreshold.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NumericWholeNumbers
        Me.txtVisitsThreshold.Z_Val_ValidText = ""
        Me.txtVisitsThreshold.ZColumnName = ""
        Me.txtVisitsThreshold.ZControlId = 1
        Me.txtVisitsThreshold.ZDataType = Nothing
        Me.txtVisitsThreshold.ZIsKey = False
        Me.txtVisitsThreshold.ZNotesMiscKey = False
        Me.txtVisitsThreshold.ZScreenPartId = 0
        Me.txtVisitsThreshold.ZTableName = Nothing
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbAppointments)
        Me.Panel2.Controls.Add(Me.rbVisits)
        Me.Panel2.Location = New System.Drawing.Point(98, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(212, 31)
        Me.Panel2.TabIndex = 0
        '
        'rbAppointments
        '
        Me.rbAppointments.AutoSize = True
        Me.rbAppointments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAppointments.Location = New System.Drawing.Point(92, 9)
        Me.rbAppointments.Name = "rbAppointments"
        Me.rbAppointments.Size = New System.Drawing.Size(112, 21)
        Me.rbAppointments.TabIndex = 1
        Me.rbAppointments.TabStop = True
        Me.rbAppointments.Text = "Appointments"
        Me.rbAppointments.UseVisualStyleBackColor = True
        '
        'rbVisits
        '
        Me.rbVisits.AutoSize = True
        Me.rbVisits.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVisits.Location = New System.Drawing.Point(11, 9)
        Me.rbVisits.Name = "rbVisits"
        Me.rbVisits.Size = New System.Drawing.Size(59, 21)
        Me.rbVisits.TabIndex = 0
        Me.rbVisits.TabStop = True
        Me.rbVisits.Text = "Visits"
        Me.rbVisits.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage6
        '
        Me.C1DockingTabPage6.Controls.Add(Me.cbZeroAllowedPatientResp)
        Me.C1DockingTabPage6.Controls.Add(Me.cbEnablePatientCareTime)
        Me.C1DockingTabPage6.Controls.Add(Me.cbIncludeTodayFurtureAppts)
        Me.C1DockingTabPage6.Controls.Add(Me.txtPriorAuthAlertAmt)
        Me.C1DockingTabPage6.Controls.Add(Me.SwLabel32)
        Me.C1DockingTabPage6.Controls.Add(Me.cbDoNotVerifyChargesOnCopy)
        Me.C1DockingTabPage6.Controls.Add(Me.cbDontDefaultCopay)
        Me.C1DockingTabPage6.Controls.Add(Me.cbHistoryInsDetailPaymentDt)
        Me.C1DockingTabPage6.Controls.Add(Me.cbEnableSearchOnPaymentScreen)
        Me.C1DockingTabPage6.Controls.Add(Me.Label33)
        Me.C1DockingTabPage6.Controls.Add(Me.Label32)
        Me.C1DockingTabPage6.Controls.Add(Me.txtSchedulerPrintHeight)
        Me.C1DockingTabPage6.Controls.Add(Me.cbDoNotWarnDupTrans)
        Me.C1DockingTabPage6.Controls.Add(Me.cbMembershipsActiveWhenNotPaid)
        Me.C1DockingTabPage6.Controls.Add(Me.cbAutoLinkPayments)
        Me.C1DockingTabPage6.Controls.Add(Me.cbMergeChargesFromNotes)
        Me.C1DockingTabPage6.Controls.Add(Me.cbShowPatBalInHeaders)
        Me.C1DockingTabPage6.Controls.Add(Me.cbUsePaymentDtInsurancePayments)
        Me.C1DockingTabPage6.Controls.Add(Me.Label31)
        Me.C1DockingTabPage6.Controls.Add(Me.Panel5)
        Me.C1DockingTabPage6.Controls.Add(Me.cbEnableENotify)
        Me.C1DockingTabPage6.Controls.Add(Me.SwLabel14)
        Me.C1DockingTabPage6.Controls.Add(Me.cbHideInsuranceBalInHistory)
        Me.C1DockingTabPage6.Controls.Add(Me.cbIncludeInsInfoHistory)
        Me.C1DockingTabPage6.Controls.Add(Me.cbExcludeCancelledAppointments)
        Me.C1DockingTabPage6.Controls.Add(Me.SwLabel27)
        Me.C1DockingTabPage6.Controls.Add(Me.cbHideHeaderBalances)
        Me.C1DockingTabPage6.Controls.Add(Me.cbIncludePastDue)
        Me.C1DockingTabPage6.Controls.Add(Me.cbDontPromptOnTabClose)
        Me.C1DockingTabPage6.Controls.Add(Me.cbDontShowNextAppointmentOnAppointmentReport)
        Me.C1DockingTabPage6.Controls.Add(Me.cbShowEditScreen)
        Me.C1DockingTabPage6.Controls.Add(Me.SwLabel26)
        Me.C1DockingTabPage6.Controls.Add(Me.cbCaseDescriptionOnAppointmentReport)
        Me.C1DockingTabPage6.Controls.Add(Me.SwLabel24)
        Me.C1DockingTabPage6.Controls.Add(Me.cbFeeHistoryLatestCase)
        Me.C1DockingTabPage6.Controls.Add(Me.cbFeeHistoryRunBal)
        Me.C1DockingTabPage6.Controls.Add(Me.cbFeeHistoryHideHeaders)
        Me.C1DockingTabPage6.Controls.Add(Me.cbFeeHistoryOldest)
        Me.C1DockingTabPage6.Controls.Add(Me.SwLabel23)
        Me.C1DockingTabPage6.Location = New System.Drawing.Point(2, 30)
        Me.C1DockingTabPage6.Name = "C1DockingTabPage6"
        Me.C1DockingTabPage6.Size = New System.Drawing.Size(809, 593)
        Me.C1DockingTabPage6.TabIndex = 0
        Me.C1DockingTabPage6.Text = "Misc 2"
        '
        'cbZeroAllowedPatientResp
        '
        Me.cbZeroAllowedPatientResp.AutoSize = True
        Me.cbZeroAllowedPatientResp.BackColor = System.Drawing.Color.Transparent
        Me.cbZeroAllowedPatientResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZeroAllowedPatientResp.Location = New System.Drawing.Point(29, 187)
        Me.cbZeroAllowedPatientResp.Margin = New System.Windows.Forms.Padding(4)
        Me.cbZeroAllowedPatientResp.Name = "cbZeroAllowedPatientResp"
        Me.cbZeroAllowedPatientResp.Size = New System.Drawing.Size(338, 21)
        Me.cbZeroAllowedPatientResp.TabIndex = 71
        Me.cbZeroAllowedPatientResp.Text = "Zero allowed amounts mean patient responsibility"
        Me.cbZeroAllowedPatientResp.UseVisualStyleBackColor = False
        '
        'cbEnablePatientCareTime
        '
        Me.cbEnablePatientCareTime.AutoSize = True
        Me.cbEnablePatientCareTime.BackColor = System.Drawing.Color.Transparent
        Me.cbEnablePatientCareTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnablePatientCareTime.Location = New System.Drawing.Point(525, 512)
        Me.cbEnablePatientCareTime.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnablePatientCareTime.Name = "cbEnablePatientCareTime"
        Me.cbEnablePatientCareTime.Size = New System.Drawing.Size(188, 21)
        Me.cbEnablePatientCareTime.TabIndex = 28
        Me.cbEnablePatientCareTime.Text = "Enable Patient Care Time"
        Me.cbEnablePatientCareTime.UseVisualStyleBackColor = False
        '
        'cbIncludeTodayFurtureAppts
        '
        Me.cbIncludeTodayFurtureAppts.AutoSize = True
        Me.cbIncludeTodayFurtureAppts.BackColor = System.Drawing.Color.Transparent
        Me.cbIncludeTodayFurtureAppts.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIncludeTodayFurtureAppts.Location = New System.Drawing.Point(29, 532)
        Me.cbIncludeTodayFurtureAppts.Margin = New System.Windows.Forms.Padding(4)
        Me.cbIncludeTodayFurtureAppts.Name = "cbIncludeTodayFurtureAppts"
        Me.cbIncludeTodayFurtureAppts.Size = New System.Drawing.Size(354, 21)
        Me.cbIncludeTodayFurtureAppts.TabIndex = 27
        Me.cbIncludeTodayFurtureAppts.Text = "Include Today's Date For Future Appointment Dates"
        Me.cbIncludeTodayFurtureAppts.UseVisualStyleBackColor = False
        '
        'txtPriorAuthAlertAmt
        '
        Me.txtPriorAuthAlertAmt.EnableSpellChecking = False
        Me.txtPriorAuthAlertAmt.Location = New System.Drawing.Point(569, 347)
        Me.txtPriorAuthAlertAmt.MaxLength = 20
        Me.txtPriorAuthAlertAmt.Name = "txtPriorAuthAlertAmt"
        Me.txtPriorAuthAlertAmt.Size = New System.Drawing.Size(87, 24)
        Me.txtPriorAuthAlertAmt.TabIndex = 24
        Me.txtPriorAuthAlertAmt.Z_Val_FieldReference = Nothing
        Me.txtPriorAuthAlertAmt.Z_Val_MaskEdit = ""
        Me.txtPriorAuthAlertAmt.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoneSelected
        Me.txtPriorAuthAlertAmt.Z_Val_Required = False
        Me.txtPriorAuthAlertAmt.Z_Val_ShowErrorIcon = False
        Me.txtPriorAuthAlertAmt.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NumericWholeNumbers
        Me.txtPriorAuthAlertAmt.Z_Val_ValidText = Nothing
        Me.txtPriorAuthAlertAmt.ZColumnName = ""
        Me.txtPriorAuthAlertAmt.ZControlId = 0I
        Me.txtPriorAuthAlertAmt.ZDataType = ""
        Me.txtPriorAuthAlertAmt.ZIsKey = False
        Me.txtPriorAuthAlertAmt.ZNotesMiscKey = False
        Me.txtPriorAuthAlertAmt.ZScreenPartId = 0I
        Me.txtPriorAuthAlertAmt.ZTableName = Nothing
        '
        'SwLabel32
        '
        Me.SwLabel32.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel32.Location = New System.Drawing.Point(384, 348)
        Me.SwLabel32.Name = "SwLabel32"
        Me.SwLabel32.Size = New System.Drawing.Size(169, 24)
        Me.SwLabel32.TabIndex = 70
        Me.SwLabel32.Text = "Prior Auth Alert Amount:"
        Me.SwLabel32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel32.ZControlId = 0I
        '
        'cbDoNotVerifyChargesOnCopy
        '
        Me.cbDoNotVerifyChargesOnCopy.AutoSize = True
        Me.cbDoNotVerifyChargesOnCopy.BackColor = System.Drawing.Color.Transparent
        Me.cbDoNotVerifyChargesOnCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoNotVerifyChargesOnCopy.Location = New System.Drawing.Point(387, 166)
        Me.cbDoNotVerifyChargesOnCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDoNotVerifyChargesOnCopy.Name = "cbDoNotVerifyChargesOnCopy"
        Me.cbDoNotVerifyChargesOnCopy.Size = New System.Drawing.Size(330, 21)
        Me.cbDoNotVerifyChargesOnCopy.TabIndex = 16
        Me.cbDoNotVerifyChargesOnCopy.Text = "Do Not Verify Charges When Using Copy Button"
        Me.cbDoNotVerifyChargesOnCopy.UseVisualStyleBackColor = False
        '
        'cbDontDefaultCopay
        '
        Me.cbDontDefaultCopay.AutoSize = True
        Me.cbDontDefaultCopay.BackColor = System.Drawing.Color.Transparent
        Me.cbDontDefaultCopay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDontDefaultCopay.Location = New System.Drawing.Point(29, 166)
        Me.cbDontDefaultCopay.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDontDefaultCopay.Name = "cbDontDefaultCopay"
        Me.cbDontDefaultCopay.Size = New System.Drawing.Size(153, 21)
        Me.cbDontDefaultCopay.TabIndex = 15
        Me.cbDontDefaultCopay.Text = "Don't Default Copay"
        Me.cbDontDefaultCopay.UseVisualStyleBackColor = False
        '
        'cbHistoryInsDetailPaymentDt
        '
        Me.cbHistoryInsDetailPaymentDt.AutoSize = True
        Me.cbHistoryInsDetailPaymentDt.BackColor = System.Drawing.Color.Transparent
        Me.cbHistoryInsDetailPaymentDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbHistoryInsDetailPaymentDt.Location = New System.Drawing.Point(387, 146)
        Me.cbHistoryInsDetailPaymentDt.Margin = New System.Windows.Forms.Padding(4)
        Me.cbHistoryInsDetailPaymentDt.Name = "cbHistoryInsDetailPaymentDt"
        Me.cbHistoryInsDetailPaymentDt.Size = New System.Drawing.Size(365, 21)
        Me.cbHistoryInsDetailPaymentDt.TabIndex = 14
        Me.cbHistoryInsDetailPaymentDt.Text = "Show insurance payment date when insurance details"
        Me.cbHistoryInsDetailPaymentDt.UseVisualStyleBackColor = False
        '
        'cbEnableSearchOnPaymentScreen
        '
        Me.cbEnableSearchOnPaymentScreen.AutoSize = True
        Me.cbEnableSearchOnPaymentScreen.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableSearchOnPaymentScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableSearchOnPaymentScreen.Location = New System.Drawing.Point(29, 146)
        Me.cbEnableSearchOnPaymentScreen.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnableSearchOnPaymentScreen.Name = "cbEnableSearchOnPaymentScreen"
        Me.cbEnableSearchOnPaymentScreen.Size = New System.Drawing.Size(243, 21)
        Me.cbEnableSearchOnPaymentScreen.TabIndex = 13
        Me.cbEnableSearchOnPaymentScreen.Text = "Enable search on payment screen"
        Me.cbEnableSearchOnPaymentScreen.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(694, 268)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 17)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "(1200 Default)"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(470, 268)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(154, 17)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "Scheduler Print Height:"
        '
        'txtSchedulerPrintHeight
        '
        Me.txtSchedulerPrintHeight.EnableSpellChecking = False
        Me.txtSchedulerPrintHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchedulerPrintHeight.Location = New System.Drawing.Point(626, 265)
        Me.txtSchedulerPrintHeight.MaxLength = 4
        Me.txtSchedulerPrintHeight.Name = "txtSchedulerPrintHeight"
        Me.txtSchedulerPrintHeight.Size = New System.Drawing.Size(61, 24)
        Me.txtSchedulerPrintHeight.TabIndex = 20
        Me.txtSchedulerPrintHeight.Z_Val_FieldReference = Nothing
        Me.txtSchedulerPrintHeight.Z_Val_MaskEdit = ""
        Me.txtSchedulerPrintHeight.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoneSelected
        Me.txtSchedulerPrintHeight.Z_Val_Required = False
        Me.txtSchedulerPrintHeight.Z_Val_ShowErrorIcon = False
        Me.txtSchedulerPrintHeight.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NumericWholeNumbers
        Me.txtSchedulerPrintHeight.Z_Val_ValidText = ""
        Me.txtSchedulerPrintHeight.ZColumnName = ""
        Me.txtSchedulerPrintHeight.ZControlId = 1
        Me.txtSchedulerPrintHeight.ZDataType = Nothing
        Me.txtSchedulerPrintHeight.ZIsKey = False
        Me.txtSchedulerPrintHeight.ZNotesMiscKey = False
        Me.txtSchedulerPrintHeight.ZScreenPartId = 0
        Me.txtSchedulerPrintHeight.ZTableName = Nothing
        '
        'cbDoNotWarnDupTrans
        '
        Me.cbDoNotWarnDupTrans.AutoSize = True
        Me.cbDoNotWarnDupTrans.BackColor = System.Drawing.Color.Transparent
        Me.cbDoNotWarnDupTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoNotWarnDupTrans.Location = New System.Drawing.Point(387, 125)
        Me.cbDoNotWarnDupTrans.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDoNotWarnDupTrans.Name = "cbDoNotWarnDupTrans"
        Me.cbDoNotWarnDupTrans.Size = New System.Drawing.Size(288, 21)
        Me.cbDoNotWarnDupTrans.TabIndex = 12
        Me.cbDoNotWarnDupTrans.Text = "Do NOT warn about duplicate transaction"
        Me.cbDoNotWarnDupTrans.UseVisualStyleBackColor = False
        '
        'cbMembershipsActiveWhenNotPaid
        '
        Me.cbMembershipsActiveWhenNotPaid.AutoSize = True
        Me.cbMembershipsActiveWhenNotPaid.BackColor = System.Drawing.Color.Transparent
        Me.cbMembershipsActiveWhenNotPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMembershipsActiveWhenNotPaid.Location = New System.Drawing.Point(387, 322)
        Me.cbMembershipsActiveWhenNotPaid.Margin = New System.Windows.Forms.Padding(4)
        Me.cbMembershipsActiveWhenNotPaid.Name = "cbMembershipsActiveWhenNotPaid"
        Me.cbMembershipsActiveWhenNotPaid.Size = New System.Drawing.Size(317, 21)
        Me.cbMembershipsActiveWhenNotPaid.TabIndex = 22
        Me.cbMembershipsActiveWhenNotPaid.Text = "Memberships may be active when not yet paid"
        Me.cbMembershipsActiveWhenNotPaid.UseVisualStyleBackColor = False
        '
        'cbAutoLinkPayments
        '
        Me.cbAutoLinkPayments.AutoSize = True
        Me.cbAutoLinkPayments.BackColor = System.Drawing.Color.Transparent
        Me.cbAutoLinkPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAutoLinkPayments.Location = New System.Drawing.Point(29, 125)
        Me.cbAutoLinkPayments.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAutoLinkPayments.Name = "cbAutoLinkPayments"
        Me.cbAutoLinkPayments.Size = New System.Drawing.Size(316, 21)
        Me.cbAutoLinkPayments.TabIndex = 11
        Me.cbAutoLinkPayments.Text = "Auto link payments to same day appointments"
        Me.cbAutoLinkPayments.UseVisualStyleBackColor = False
        '
        'cbMergeChargesFromNotes
        '
        Me.cbMergeChargesFromNotes.AutoSize = True
        Me.cbMergeChargesFromNotes.BackColor = System.Drawing.Color.Transparent
        Me.cbMergeChargesFromNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMergeChargesFromNotes.Location = New System.Drawing.Point(387, 105)
        Me.cbMergeChargesFromNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.cbMergeChargesFromNotes.Name = "cbMergeChargesFromNotes"
        Me.cbMergeChargesFromNotes.Size = New System.Drawing.Size(344, 21)
        Me.cbMergeChargesFromNotes.TabIndex = 10
        Me.cbMergeChargesFromNotes.Text = "Merge Charges from Notes (Do not Erase All First)"
        Me.cbMergeChargesFromNotes.UseVisualStyleBackColor = False
        '
        'cbShowPatBalInHeaders
        '
        Me.cbShowPatBalInHeaders.AutoSize = True
        Me.cbShowPatBalInHeaders.BackColor = System.Drawing.Color.Transparent
        Me.cbShowPatBalInHeaders.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowPatBalInHeaders.Location = New System.Drawing.Point(29, 105)
        Me.cbShowPatBalInHeaders.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowPatBalInHeaders.Name = "cbShowPatBalInHeaders"
        Me.cbShowPatBalInHeaders.Size = New System.Drawing.Size(235, 21)
        Me.cbShowPatBalInHeaders.TabIndex = 9
        Me.cbShowPatBalInHeaders.Text = "Show Patient Balance in headers"
        Me.cbShowPatBalInHeaders.UseVisualStyleBackColor = False
        '
        'cbUsePaymentDtInsurancePayments
        '
        Me.cbUsePaymentDtInsurancePayments.AutoSize = True
        Me.cbUsePaymentDtInsurancePayments.BackColor = System.Drawing.Color.Transparent
        Me.cbUsePaymentDtInsurancePayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUsePaymentDtInsurancePayments.Location = New System.Drawing.Point(387, 240)
        Me.cbUsePaymentDtInsurancePayments.Margin = New System.Windows.Forms.Padding(4)
        Me.cbUsePaymentDtInsurancePayments.Name = "cbUsePaymentDtInsurancePayments"
        Me.cbUsePaymentDtInsurancePayments.Size = New System.Drawing.Size(300, 21)
        Me.cbUsePaymentDtInsurancePayments.TabIndex = 18
        Me.cbUsePaymentDtInsurancePayments.Text = "Use Payment Date On Insurance Payments"
        Me.cbUsePaymentDtInsurancePayments.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(26, 384)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(207, 17)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Patient Payment Posting Order:"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rbPatPayPrior)
        Me.Panel5.Controls.Add(Me.rbPatPayCurrent)
        Me.Panel5.Controls.Add(Me.rbPatPayDefault)
        Me.Panel5.Location = New System.Drawing.Point(22, 398)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(779, 94)
        Me.Panel5.TabIndex = 25
        '
        'rbPatPayPrior
        '
        Me.rbPatPayPrior.AutoSize = True
        Me.rbPatPayPrior.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPatPayPrior.Location = New System.Drawing.Point(7, 63)
        Me.rbPatPayPrior.Name = "rbPatPayPrior"
        Me.rbPatPayPrior.Size = New System.Drawing.Size(412, 21)
        Me.rbPatPayPrior.TabIndex = 2
        Me.rbPatPayPrior.TabStop = True
        Me.rbPatPayPrior.Text = "Pay All Prior (Pay off prior transactions first, oldest to newest)"
        Me.rbPatPayPrior.UseVisualStyleBackColor = True
        '
        'rbPatPayCurrent
        '
        Me.rbPatPayCurrent.AutoSize = True
        Me.rbPatPayCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPatPayCurrent.Location = New System.Drawing.Point(7, 36)
        Me.rbPatPayCurrent.Name = "rbPatPayCurrent"
        Me.rbPatPayCurrent.Size = New System.Drawing.Size(651, 21)
        Me.rbPatPayCurrent.TabIndex = 1
        Me.rbPatPayCurrent.TabStop = True
        Me.rbPatPayCurrent.Text = "Pay All Current (Pay off current transaction first, then apply any further money " & _
    "to prior transactions)"
        Me.rbPatPayCurrent.UseVisualStyleBackColor = True
        '
        'rbPatPayDefault
        '
        Me.rbPatPayDefault.AutoSize = True
        Me.rbPatPayDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPatPayDefault.Location = New System.Drawing.Point(7, 9)
        Me.rbPatPayDefault.Name = "rbPatPayDefault"
        Me.rbPatPayDefault.Size = New System.Drawing.Size(669, 21)
        Me.rbPatPayDefault.TabIndex = 0
        Me.rbPatPayDefault.TabStop = True
        Me.rbPatPayDefault.Text = "Default (Pay inventory items in current transaction, then apply any further money" & _
    " to prior transactions)"
        Me.rbPatPayDefault.UseVisualStyleBackColor = True
        '
        'cbEnableENotify
        '
        Me.cbEnableENotify.AutoSize = True
        Me.cbEnableENotify.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableENotify.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableENotify.Location = New System.Drawing.Point(29, 570)
        Me.cbEnableENotify.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnableENotify.Name = "cbEnableENotify"
        Me.cbEnableENotify.Size = New System.Drawing.Size(229, 21)
        Me.cbEnableENotify.TabIndex = 29
        Me.cbEnableENotify.Text = "Enable eNotify Texting Features"
        Me.cbEnableENotify.UseVisualStyleBackColor = False
        Me.cbEnableENotify.Visible = False
        '
        'SwLabel14
        '
        Me.SwLabel14.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel14.Location = New System.Drawing.Point(5, 547)
        Me.SwLabel14.Name = "SwLabel14"
        Me.SwLabel14.Size = New System.Drawing.Size(168, 23)
        Me.SwLabel14.TabIndex = 47
        Me.SwLabel14.Text = "eNotify Settings"
        Me.SwLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel14.Visible = False
        Me.SwLabel14.ZControlId = 0I
        '
        'cbHideInsuranceBalInHistory
        '
        Me.cbHideInsuranceBalInHistory.AutoSize = True
        Me.cbHideInsuranceBalInHistory.BackColor = System.Drawing.Color.Transparent
        Me.cbHideInsuranceBalInHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbHideInsuranceBalInHistory.Location = New System.Drawing.Point(387, 86)
        Me.cbHideInsuranceBalInHistory.Margin = New System.Windows.Forms.Padding(4)
        Me.cbHideInsuranceBalInHistory.Name = "cbHideInsuranceBalInHistory"
        Me.cbHideInsuranceBalInHistory.Size = New System.Drawing.Size(300, 21)
        Me.cbHideInsuranceBalInHistory.TabIndex = 8
        Me.cbHideInsuranceBalInHistory.Text = "Hide insurance balances in history headers"
        Me.cbHideInsuranceBalInHistory.UseVisualStyleBackColor = False
        '
        'cbIncludeInsInfoHistory
        '
        Me.cbIncludeInsInfoHistory.AutoSize = True
        Me.cbIncludeInsInfoHistory.BackColor = System.Drawing.Color.Transparent
        Me.cbIncludeInsInfoHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIncludeInsInfoHistory.Location = New System.Drawing.Point(29, 86)
        Me.cbIncludeInsInfoHistory.Margin = New System.Windows.Forms.Padding(4)
        Me.cbIncludeInsInfoHistory.Name = "cbIncludeInsInfoHistory"
        Me.cbIncludeInsInfoHistory.Size = New System.Drawing.Size(298, 21)
        Me.cbIncludeInsInfoHistory.TabIndex = 7
        Me.cbIncludeInsInfoHistory.Text = "Include insurance Check No/Date in history"
        Me.cbIncludeInsInfoHistory.UseVisualStyleBackColor = False
        '
        'cbExcludeCancelledAppointments
        '
        Me.cbExcludeCancelledAppointments.AutoSize = True
        Me.cbExcludeCancelledAppointments.BackColor = System.Drawing.Color.Transparent
        Me.cbExcludeCancelledAppointments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbExcludeCancelledAppointments.Location = New System.Drawing.Point(29, 512)
        Me.cbExcludeCancelledAppointments.Margin = New System.Windows.Forms.Padding(4)
        Me.cbExcludeCancelledAppointments.Name = "cbExcludeCancelledAppointments"
        Me.cbExcludeCancelledAppointments.Size = New System.Drawing.Size(419, 21)
        Me.cbExcludeCancelledAppointments.TabIndex = 26
        Me.cbExcludeCancelledAppointments.Text = "Exclude Cancelled and Rescheduled Appointments From Stats"
        Me.cbExcludeCancelledAppointments.UseVisualStyleBackColor = False
        '
        'SwLabel27
        '
        Me.SwLabel27.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel27.Location = New System.Drawing.Point(5, 488)
        Me.SwLabel27.Name = "SwLabel27"
        Me.SwLabel27.Size = New System.Drawing.Size(196, 24)
        Me.SwLabel27.TabIndex = 24
        Me.SwLabel27.Text = "Appointment Stats"
        Me.SwLabel27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel27.ZControlId = 0I
        '
        'cbHideHeaderBalances
        '
        Me.cbHideHeaderBalances.AutoSize = True
        Me.cbHideHeaderBalances.BackColor = System.Drawing.Color.Transparent
        Me.cbHideHeaderBalances.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbHideHeaderBalances.Location = New System.Drawing.Point(387, 67)
        Me.cbHideHeaderBalances.Margin = New System.Windows.Forms.Padding(4)
        Me.cbHideHeaderBalances.Name = "cbHideHeaderBalances"
        Me.cbHideHeaderBalances.Size = New System.Drawing.Size(234, 21)
        Me.cbHideHeaderBalances.TabIndex = 6
        Me.cbHideHeaderBalances.Text = "Hide balances in history headers"
        Me.cbHideHeaderBalances.UseVisualStyleBackColor = False
        '
        'cbIncludePastDue
        '
        Me.cbIncludePastDue.AutoSize = True
        Me.cbIncludePastDue.BackColor = System.Drawing.Color.Transparent
        Me.cbIncludePastDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIncludePastDue.Location = New System.Drawing.Point(29, 67)
        Me.cbIncludePastDue.Margin = New System.Windows.Forms.Padding(4)
        Me.cbIncludePastDue.Name = "cbIncludePastDue"
        Me.cbIncludePastDue.Size = New System.Drawing.Size(340, 21)
        Me.cbIncludePastDue.TabIndex = 5
        Me.cbIncludePastDue.Text = "Include Past Due in Total Due on payment screen"
        Me.cbIncludePastDue.UseVisualStyleBackColor = False
        '
        'cbDontPromptOnTabClose
        '
        Me.cbDontPromptOnTabClose.AutoSize = True
        Me.cbDontPromptOnTabClose.BackColor = System.Drawing.Color.Transparent
        Me.cbDontPromptOnTabClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDontPromptOnTabClose.Location = New System.Drawing.Point(29, 351)
        Me.cbDontPromptOnTabClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDontPromptOnTabClose.Name = "cbDontPromptOnTabClose"
        Me.cbDontPromptOnTabClose.Size = New System.Drawing.Size(259, 21)
        Me.cbDontPromptOnTabClose.TabIndex = 23
        Me.cbDontPromptOnTabClose.Text = "Dont Ask When Closing Patient Tabs"
        Me.cbDontPromptOnTabClose.UseVisualStyleBackColor = False
        '
        'cbDontShowNextAppointmentOnAppointmentReport
        '
        Me.cbDontShowNextAppointmentOnAppointmentReport.AutoSize = True
        Me.cbDontShowNextAppointmentOnAppointmentReport.BackColor = System.Drawing.Color.Transparent
        Me.cbDontShowNextAppointmentOnAppointmentReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDontShowNextAppointmentOnAppointmentReport.Location = New System.Drawing.Point(29, 269)
        Me.cbDontShowNextAppointmentOnAppointmentReport.Margin = New System.Windows.Forms.Padding(4)
        Me.cbDontShowNextAppointmentOnAppointmentReport.Name = "cbDontShowNextAppointmentOnAppointmentReport"
        Me.cbDontShowNextAppointmentOnAppointmentReport.Size = New System.Drawing.Size(399, 21)
        Me.cbDontShowNextAppointmentOnAppointmentReport.TabIndex = 19
        Me.cbDontShowNextAppointmentOnAppointmentReport.Text = "Do not show next appointment date on Appointment Report"
        Me.cbDontShowNextAppointmentOnAppointmentReport.UseVisualStyleBackColor = False
        '
        'cbShowEditScreen
        '
        Me.cbShowEditScreen.AutoSize = True
        Me.cbShowEditScreen.BackColor = System.Drawing.Color.Transparent
        Me.cbShowEditScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowEditScreen.Location = New System.Drawing.Point(29, 322)
        Me.cbShowEditScreen.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowEditScreen.Name = "cbShowEditScreen"
        Me.cbShowEditScreen.Size = New System.Drawing.Size(290, 21)
        Me.cbShowEditScreen.TabIndex = 21
        Me.cbShowEditScreen.Text = "Show edit screen when patient is selected"
        Me.cbShowEditScreen.UseVisualStyleBackColor = False
        '
        'SwLabel26
        '
        Me.SwLabel26.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel26.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel26.Location = New System.Drawing.Point(5, 294)
        Me.SwLabel26.Name = "SwLabel26"
        Me.SwLabel26.Size = New System.Drawing.Size(196, 24)
        Me.SwLabel26.TabIndex = 20
        Me.SwLabel26.Text = "Patients"
        Me.SwLabel26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel26.ZControlId = 0I
        '
        'cbCaseDescriptionOnAppointmentReport
        '
        Me.cbCaseDescriptionOnAppointmentReport.AutoSize = True
        Me.cbCaseDescriptionOnAppointmentReport.BackColor = System.Drawing.Color.Transparent
        Me.cbCaseDescriptionOnAppointmentReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCaseDescriptionOnAppointmentReport.Location = New System.Drawing.Point(29, 240)
        Me.cbCaseDescriptionOnAppointmentReport.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCaseDescriptionOnAppointmentReport.Name = "cbCaseDescriptionOnAppointmentReport"
        Me.cbCaseDescriptionOnAppointmentReport.Size = New System.Drawing.Size(325, 21)
        Me.cbCaseDescriptionOnAppointmentReport.TabIndex = 17
        Me.cbCaseDescriptionOnAppointmentReport.Text = "Show Case Description On Appointment Report"
        Me.cbCaseDescriptionOnAppointmentReport.UseVisualStyleBackColor = False
        '
        'SwLabel24
        '
        Me.SwLabel24.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel24.Location = New System.Drawing.Point(5, 212)
        Me.SwLabel24.Name = "SwLabel24"
        Me.SwLabel24.Size = New System.Drawing.Size(196, 24)
        Me.SwLabel24.TabIndex = 18
        Me.SwLabel24.Text = "Reports"
        Me.SwLabel24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel24.ZControlId = 0I
        '
        'cbFeeHistoryLatestCase
        '
        Me.cbFeeHistoryLatestCase.AutoSize = True
        Me.cbFeeHistoryLatestCase.BackColor = System.Drawing.Color.Transparent
        Me.cbFeeHistoryLatestCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFeeHistoryLatestCase.Location = New System.Drawing.Point(387, 49)
        Me.cbFeeHistoryLatestCase.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFeeHistoryLatestCase.Name = "cbFeeHistoryLatestCase"
        Me.cbFeeHistoryLatestCase.Size = New System.Drawing.Size(269, 21)
        Me.cbFeeHistoryLatestCase.TabIndex = 4
        Me.cbFeeHistoryLatestCase.Text = "Default to latest case with transactions"
        Me.cbFeeHistoryLatestCase.UseVisualStyleBackColor = False
        '
        'cbFeeHistoryRunBal
        '
        Me.cbFeeHistoryRunBal.AutoSize = True
        Me.cbFeeHistoryRunBal.BackColor = System.Drawing.Color.Transparent
        Me.cbFeeHistoryRunBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFeeHistoryRunBal.Location = New System.Drawing.Point(29, 49)
        Me.cbFeeHistoryRunBal.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFeeHistoryRunBal.Name = "cbFeeHistoryRunBal"
        Me.cbFeeHistoryRunBal.Size = New System.Drawing.Size(167, 21)
        Me.cbFeeHistoryRunBal.TabIndex = 3
        Me.cbFeeHistoryRunBal.Text = "Show running balance"
        Me.cbFeeHistoryRunBal.UseVisualStyleBackColor = False
        '
        'cbFeeHistoryHideHeaders
        '
        Me.cbFeeHistoryHideHeaders.AutoSize = True
        Me.cbFeeHistoryHideHeaders.BackColor = System.Drawing.Color.Transparent
        Me.cbFeeHistoryHideHeaders.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFeeHistoryHideHeaders.Location = New System.Drawing.Point(387, 31)
        Me.cbFeeHistoryHideHeaders.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFeeHistoryHideHeaders.Name = "cbFeeHistoryHideHeaders"
        Me.cbFeeHistoryHideHeaders.Size = New System.Drawing.Size(302, 21)
        Me.cbFeeHistoryHideHeaders.TabIndex = 2
        Me.cbFeeHistoryHideHeaders.Text = "Hide transaction headers (gold/yellow lines)"
        Me.cbFeeHistoryHideHeaders.UseVisualStyleBackColor = False
        '
        'cbFeeHistoryOldest
        '
        Me.cbFeeHistoryOldest.AutoSize = True
        Me.cbFeeHistoryOldest.BackColor = System.Drawing.Color.Transparent
        Me.cbFeeHistoryOldest.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFeeHistoryOldest.Location = New System.Drawing.Point(29, 31)
        Me.cbFeeHistoryOldest.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFeeHistoryOldest.Name = "cbFeeHistoryOldest"
        Me.cbFeeHistoryOldest.Size = New System.Drawing.Size(258, 21)
        Me.cbFeeHistoryOldest.TabIndex = 1
        Me.cbFeeHistoryOldest.Text = "Sort showing oldest transactions first"
        Me.cbFeeHistoryOldest.UseVisualStyleBackColor = False
        '
        'SwLabel23
        '
        Me.SwLabel23.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel23.Location = New System.Drawing.Point(5, 3)
        Me.SwLabel23.Name = "SwLabel23"
        Me.SwLabel23.Size = New System.Drawing.Size(283, 24)
        Me.SwLabel23.TabIndex = 0
        Me.SwLabel23.Text = "Fee History && Payment Options"
        Me.SwLabel23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel23.ZControlId = 0I
        '
        'TabPageGoogle
        '
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine3_3)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine3_2)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine3_1)
        Me.TabPageGoogle.Controls.Add(Me.SwLabel28)
        Me.TabPageGoogle.Controls.Add(Me.cbEnableGoogleSync)
        Me.TabPageGoogle.Controls.Add(Me.SwLabel16)
        Me.TabPageGoogle.Controls.Add(Me.pbSyncFutureAppointments)
        Me.TabPageGoogle.Controls.Add(Me.pbSync)
        Me.TabPageGoogle.Controls.Add(Me.SwFileOpen1)
        Me.TabPageGoogle.Controls.Add(Me.SwLabel17)
        Me.TabPageGoogle.Controls.Add(Me.txtAccessTokenPath)
        Me.TabPageGoogle.Controls.Add(Me.SwLabel31)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine2_3)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine2_2)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine2_1)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine1_3)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine1_2)
        Me.TabPageGoogle.Controls.Add(Me.cmbSubjectLine1_1)
        Me.TabPageGoogle.Controls.Add(Me.SwLabel30)
        Me.TabPageGoogle.Controls.Add(Me.SwLabel29)
        Me.TabPageGoogle.Location = New System.Drawing.Point(2, 30)
        Me.TabPageGoogle.Name = "TabPageGoogle"
        Me.TabPageGoogle.Size = New System.Drawing.Size(809, 593)
        Me.TabPageGoogle.TabIndex = 1
        Me.TabPageGoogle.Text = "Google Sync"
        '
        'cmbSubjectLine3_3
        '
        Me.cmbSubjectLine3_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine3_3.Location = New System.Drawing.Point(578, 221)
        Me.cmbSubjectLine3_3.Name = "cmbSubjectLine3_3"
        Me.cmbSubjectLine3_3.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine3_3.TabIndex = 35
        Me.cmbSubjectLine3_3.ZColumnName = ""
        Me.cmbSubjectLine3_3.ZComboBoxId = -133I
        Me.cmbSubjectLine3_3.ZControlId = 0I
        Me.cmbSubjectLine3_3.ZDataType = "String"
        Me.cmbSubjectLine3_3.ZIsKey = False
        Me.cmbSubjectLine3_3.ZTableName = Nothing
        '
        'cmbSubjectLine3_2
        '
        Me.cmbSubjectLine3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

End Class
