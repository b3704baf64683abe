<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MembershipEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtDescription = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtMembershipId = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.cmbStatus = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtAmount = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtVisitsAllowed = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtBilledEveryNo = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.cmbBilledEveryPeriod = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel42 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.cmbFeeProfiles = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel6 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.rbEoM = New System.Windows.Forms.RadioButton()
        Me.rbBoM = New System.Windows.Forms.RadioButton()
        Me.rbSpecificDay = New System.Windows.Forms.RadioButton()
        Me.txtMonthRecurrency = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtPlanFee = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel7 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.cmbCptCodes = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel9 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtCptCodeId = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.cbAutoFTP = New Melralin.Solutions.swWindowControls.swCheckBox()
        Me.txtBonus = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel8 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel10 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwTextBox1 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwCheckBox1 = New Melralin.Solutions.swWindowControls.swCheckBox()
        Me.SwCheckBox2 = New Melralin.Solutions.swWindowControls.swCheckBox()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 433)
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(88, 13)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel1.TabIndex = 0
        Me.SwLabel1.Text = "Description:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'txtDescription
        '
        Me.txtDescription.EnableSpellChecking = False
        Me.txtDescription.Location = New System.Drawing.Point(200, 13)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(393, 24)
        Me.txtDescription.TabIndex = 0
        Me.txtDescription.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtDescription.Z_Val_MaskEdit = ""
        Me.txtDescription.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtDescription.Z_Val_Required = False
        Me.txtDescription.Z_Val_ShowErrorIcon = False
        Me.txtDescription.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtDescription.Z_Val_ValidText = CType(Nothing, String)
        Me.txtDescription.ZColumnName = "description"
        Me.txtDescription.ZControlId = 0
        Me.txtDescription.ZDataType = CType(Nothing, String)
        Me.txtDescription.ZIsKey = False
        Me.txtDescription.ZNotesMiscKey = False
        Me.txtDescription.ZScreenPartId = 0
        Me.txtDescription.ZTableName = Nothing
        '
        'txtMembershipId
        '
        Me.txtMembershipId.EnableSpellChecking = False
        Me.txtMembershipId.Location = New System.Drawing.Point(534, 288)
        Me.txtMembershipId.MaxLength = 14
        Me.txtMembershipId.Name = "txtMembershipId"
        Me.txtMembershipId.Size = New System.Drawing.Size(59, 24)
        Me.txtMembershipId.TabIndex = 13
        Me.txtMembershipId.Visible = False
        Me.txtMembershipId.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtMembershipId.Z_Val_MaskEdit = ""
        Me.txtMembershipId.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtMembershipId.Z_Val_Required = False
        Me.txtMembershipId.Z_Val_ShowErrorIcon = False
        Me.txtMembershipId.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtMembershipId.Z_Val_ValidText = CType(Nothing, String)
        Me.txtMembershipId.ZColumnName = "membership_id"
        Me.txtMembershipId.ZControlId = 0
        Me.txtMembershipId.ZDataType = "Number"
        Me.txtMembershipId.ZIsKey = True
        Me.txtMembershipId.ZNotesMiscKey = False
        Me.txtMembershipId.ZScreenPartId = 0
        Me.txtMembershipId.ZTableName = Nothing
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(200, 288)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(121, 26)
        Me.cmbStatus.TabIndex = 7
        Me.cmbStatus.ZColumnName = "status"
        Me.cmbStatus.ZComboBoxId = -11
        Me.cmbStatus.ZControlId = 0
        Me.cmbStatus.ZDataType = CType(Nothing, String)
        Me.cmbStatus.ZIsKey = False
        Me.cmbStatus.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(88, 289)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(88, 23)
        Me.SwLabel3.TabIndex = 11
        Me.SwLabel3.Text = "Status:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'txtAmount
        '
        Me.txtAmount.EnableSpellChecking = False
        Me.txtAmount.Location = New System.Drawing.Point(200, 72)
        Me.txtAmount.MaxLength = 9
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(178, 24)
        Me.txtAmount.TabIndex = 1
        Me.txtAmount.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtAmount.Z_Val_MaskEdit = ""
        Me.txtAmount.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtAmount.Z_Val_Required = False
        Me.txtAmount.Z_Val_ShowErrorIcon = False
        Me.txtAmount.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtAmount.Z_Val_ValidText = CType(Nothing, String)
        Me.txtAmount.ZColumnName = "amount"
        Me.txtAmount.ZControlId = 0
        Me.txtAmount.ZDataType = "Decimal"
        Me.txtAmount.ZIsKey = False
        Me.txtAmount.ZNotesMiscKey = False
        Me.txtAmount.ZScreenPartId = 0
        Me.txtAmount.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(88, 72)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel2.TabIndex = 2
        Me.SwLabel2.Text = "Amount:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'txtVisitsAllowed
        '
        Me.txtVisitsAllowed.EnableSpellChecking = False
        Me.txtVisitsAllowed.Location = New System.Drawing.Point(200, 132)
        Me.txtVisitsAllowed.MaxLength = 4
        Me.txtVisitsAllowed.Name = "txtVisitsAllowed"
        Me.txtVisitsAllowed.Size = New System.Drawing.Size(178, 24)
        Me.txtVisitsAllowed.TabIndex = 3
        Me.txtVisitsAllowed.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtVisitsAllowed.Z_Val_MaskEdit = ""
        Me.txtVisitsAllowed.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtVisitsAllowed.Z_Val_Required = False
        Me.txtVisitsAllowed.Z_Val_ShowErrorIcon = False
        Me.txtVisitsAllowed.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtVisitsAllowed.Z_Val_ValidText = CType(Nothing, String)
        Me.txtVisitsAllowed.ZColumnName = "visits_allowed"
        Me.txtVisitsAllowed.ZControlId = 0
        Me.txtVisitsAllowed.ZDataType = "Number"
        Me.txtVisitsAllowed.ZIsKey = False
        Me.txtVisitsAllowed.ZNotesMiscKey = False
        Me.txtVisitsAllowed.ZScreenPartId = 0
        Me.txtVisitsAllowed.ZTableName = Nothing
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(88, 132)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(106, 23)
        Me.SwLabel4.TabIndex = 4
        Me.SwLabel4.Text = "Visits Allowed:"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel4.ZControlId = 0
        '
        'txtBilledEveryNo
        '
        Me.txtBilledEveryNo.EnableSpellChecking = False
        Me.txtBilledEveryNo.Location = New System.Drawing.Point(200, 192)
        Me.txtBilledEveryNo.MaxLength = 2
        Me.txtBilledEveryNo.Name = "txtBilledEveryNo"
        Me.txtBilledEveryNo.Size = New System.Drawing.Size(36, 24)
        Me.txtBilledEveryNo.TabIndex = 4
        Me.txtBilledEveryNo.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtBilledEveryNo.Z_Val_MaskEdit = ""
        Me.txtBilledEveryNo.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtBilledEveryNo.Z_Val_Required = False
        Me.txtBilledEveryNo.Z_Val_ShowErrorIcon = False
        Me.txtBilledEveryNo.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtBilledEveryNo.Z_Val_ValidText = CType(Nothing, String)
        Me.txtBilledEveryNo.ZColumnName = "billed_every_no"
        Me.txtBilledEveryNo.ZControlId = 0
        Me.txtBilledEveryNo.ZDataType = CType(Nothing, String)
        Me.txtBilledEveryNo.ZIsKey = False
        Me.txtBilledEveryNo.ZNotesMiscKey = False
        Me.txtBilledEveryNo.ZScreenPartId = 0
        Me.txtBilledEveryNo.ZTableName = Nothing
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(88, 193)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.Size = New System.Drawing.Size(106, 23)
        Me.SwLabel5.TabIndex = 6
        Me.SwLabel5.Text = "Billed Every:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel5.ZControlId = 0
        '
        'cmbBilledEveryPeriod
        '
        Me.cmbBilledEveryPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBilledEveryPeriod.Location = New System.Drawing.Point(242, 192)
        Me.cmbBilledEveryPeriod.Name = "cmbBilledEveryPeriod"
        Me.cmbBilledEveryPeriod.Size = New System.Drawing.Size(136, 26)
        Me.cmbBilledEveryPeriod.TabIndex = 5
        Me.cmbBilledEveryPeriod.ZColumnName = "billed_every_period"
        Me.cmbBilledEveryPeriod.ZComboBoxId = -43
        Me.cmbBilledEveryPeriod.ZControlId = 0
        Me.cmbBilledEveryPeriod.ZDataType = CType(Nothing, String)
        Me.cmbBilledEveryPeriod.ZIsKey = False
        Me.cmbBilledEveryPeriod.ZTableName = Nothing
        '
        'SwLabel42
        '
        Me.SwLabel42.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel42.Location = New System.Drawing.Point(88, 224)
        Me.SwLabel42.Name = "SwLabel42"
        Me.SwLabel42.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel42.TabIndex = 9
        Me.SwLabel42.Text = "Fee Profile:"
        Me.SwLabel42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel42.ZControlId = 0
        '
        'cmbFeeProfiles
        '
        Me.cmbFeeProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeeProfiles.Location = New System.Drawing.Point(200, 224)
        Me.cmbFeeProfiles.Name = "cmbFeeProfiles"
        Me.cmbFeeProfiles.Size = New System.Drawing.Size(393, 26)
        Me.cmbFeeProfiles.TabIndex = 6
        Me.cmbFeeProfiles.ZColumnName = "fee_profile_id"
        Me.cmbFeeProfiles.ZComboBoxId = 44
        Me.cmbFeeProfiles.ZControlId = 0
        Me.cmbFeeProfiles.ZDataType = "Number"
        Me.cmbFeeProfiles.ZIsKey = False
        Me.cmbFeeProfiles.ZTableName = Nothing
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Location = New System.Drawing.Point(88, 321)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.Size = New System.Drawing.Size(124, 23)
        Me.SwLabel6.TabIndex = 14
        Me.SwLabel6.Text = "Day of Charge:"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel6.ZControlId = 0
        '
        'rbEoM
        '
        Me.rbEoM.AutoSize = True
        Me.rbEoM.BackColor = System.Drawing.Color.Transparent
        Me.rbEoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEoM.Location = New System.Drawing.Point(352, 323)
        Me.rbEoM.Name = "rbEoM"
        Me.rbEoM.Size = New System.Drawing.Size(110, 21)
        Me.rbEoM.TabIndex = 9
        Me.rbEoM.Text = "End of Month"
        Me.rbEoM.UseVisualStyleBackColor = False
        '
        'rbBoM
        '
        Me.rbBoM.AutoSize = True
        Me.rbBoM.BackColor = System.Drawing.Color.Transparent
        Me.rbBoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBoM.Location = New System.Drawing.Point(200, 323)
        Me.rbBoM.Name = "rbBoM"
        Me.rbBoM.Size = New System.Drawing.Size(148, 21)
        Me.rbBoM.TabIndex = 8
        Me.rbBoM.Text = "Beginning of Month"
        Me.rbBoM.UseVisualStyleBackColor = False
        '
        'rbSpecificDay
        '
        Me.rbSpecificDay.AutoSize = True
        Me.rbSpecificDay.BackColor = System.Drawing.Color.Transparent
        Me.rbSpecificDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSpecificDay.Location = New System.Drawing.Point(489, 323)
        Me.rbSpecificDay.Name = "rbSpecificDay"
        Me.rbSpecificDay.Size = New System.Drawing.Size(104, 21)
        Me.rbSpecificDay.TabIndex = 10
        Me.rbSpecificDay.Text = "Specific Day"
        Me.rbSpecificDay.UseVisualStyleBackColor = False
        '
        'txtMonthRecurrency
        '
        Me.txtMonthRecurrency.Enabled = False
        Me.txtMonthRecurrency.EnableSpellChecking = False
        Me.txtMonthRecurrency.Location = New System.Drawing.Point(91, 433)
        Me.txtMonthRecurrency.MaxLength = 14
        Me.txtMonthRecurrency.Name = "txtMonthRecurrency"
        Me.txtMonthRecurrency.Size = New System.Drawing.Size(121, 24)
        Me.txtMonthRecurrency.TabIndex = 145
        Me.txtMonthRecurrency.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtMonthRecurrency.Z_Val_MaskEdit = ""
        Me.txtMonthRecurrency.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtMonthRecurrency.Z_Val_Required = False
        Me.txtMonthRecurrency.Z_Val_ShowErrorIcon = False
        Me.txtMonthRecurrency.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtMonthRecurrency.Z_Val_ValidText = CType(Nothing, String)
        Me.txtMonthRecurrency.ZColumnName = "month_recurrency"
        Me.txtMonthRecurrency.ZControlId = 0
        Me.txtMonthRecurrency.ZDataType = ""
        Me.txtMonthRecurrency.ZIsKey = False
        Me.txtMonthRecurrency.ZNotesMiscKey = False
        Me.txtMonthRecurrency.ZScreenPartId = 0
        Me.txtMonthRecurrency.ZTableName = Nothing
        '
        'txtPlanFee
        '
        Me.txtPlanFee.EnableSpellChecking = False
        Me.txtPlanFee.Location = New System.Drawing.Point(200, 102)
        Me.txtPlanFee.MaxLength = 9
        Me.txtPlanFee.Name = "txtPlanFee"
        Me.txtPlanFee.Size = New System.Drawing.Size(178, 24)
        Me.txtPlanFee.TabIndex = 2
        Me.txtPlanFee.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtPlanFee.Z_Val_MaskEdit = ""
        Me.txtPlanFee.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtPlanFee.Z_Val_Required = False
        Me.txtPlanFee.Z_Val_ShowErrorIcon = False
        Me.txtPlanFee.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtPlanFee.Z_Val_ValidText = CType(Nothing, String)
        Me.txtPlanFee.ZColumnName = "plan_fee"
        Me.txtPlanFee.ZControlId = 0
        Me.txtPlanFee.ZDataType = "Decimal"
        Me.txtPlanFee.ZIsKey = False
        Me.txtPlanFee.ZNotesMiscKey = False
        Me.txtPlanFee.ZScreenPartId = 0
        Me.txtPlanFee.ZTableName = Nothing
        '
        'SwLabel7
        '
        Me.SwLabel7.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel7.Location = New System.Drawing.Point(88, 103)
        Me.SwLabel7.Name = "SwLabel7"
        Me.SwLabel7.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel7.TabIndex = 147
        Me.SwLabel7.Text = "Max Fee"
        Me.SwLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel7.ZControlId = 0
        '
        'cmbCptCodes
        '
        Me.cmbCptCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCptCodes.Location = New System.Drawing.Point(200, 256)
        Me.cmbCptCodes.Name = "cmbCptCodes"
        Me.cmbCptCodes.Size = New System.Drawing.Size(393, 26)
        Me.cmbCptCodes.TabIndex = 149
        Me.cmbCptCodes.ZColumnName = ""
        Me.cmbCptCodes.ZComboBoxId = 0
        Me.cmbCptCodes.ZControlId = 0
        Me.cmbCptCodes.ZDataType = CType(Nothing, String)
        Me.cmbCptCodes.ZIsKey = False
        Me.cmbCptCodes.ZTableName = Nothing
        '
        'SwLabel9
        '
        Me.SwLabel9.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel9.Location = New System.Drawing.Point(88, 256)
        Me.SwLabel9.Name = "SwLabel9"
        Me.SwLabel9.Size = New System.Drawing.Size(88, 23)
        Me.SwLabel9.TabIndex = 148
        Me.SwLabel9.Text = "CPT Code:"
        Me.SwLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel9.ZControlId = 0
        '
        'txtCptCodeId
        '
        Me.txtCptCodeId.EnableSpellChecking = False
        Me.txtCptCodeId.Location = New System.Drawing.Point(534, 433)
        Me.txtCptCodeId.MaxLength = 1000
        Me.txtCptCodeId.Name = "txtCptCodeId"
        Me.txtCptCodeId.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCptCodeId.Size = New System.Drawing.Size(32, 24)
        Me.txtCptCodeId.TabIndex = 150
        Me.txtCptCodeId.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtCptCodeId.Z_Val_MaskEdit = ""
        Me.txtCptCodeId.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtCptCodeId.Z_Val_Required = False
        Me.txtCptCodeId.Z_Val_ShowErrorIcon = False
        Me.txtCptCodeId.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtCptCodeId.Z_Val_ValidText = CType(Nothing, String)
        Me.txtCptCodeId.ZColumnName = "cpt_code_id"
        Me.txtCptCodeId.ZControlId = 0
        Me.txtCptCodeId.ZDataType = "Number"
        Me.txtCptCodeId.ZIsKey = False
        Me.txtCptCodeId.ZNotesMiscKey = False
        Me.txtCptCodeId.ZScreenPartId = 0
        Me.txtCptCodeId.ZTableName = Nothing
        '
        'cbAutoFTP
        '
        Me.cbAutoFTP.BackColor = System.Drawing.Color.Transparent
        Me.cbAutoFTP.Location = New System.Drawing.Point(91, 347)
        Me.cbAutoFTP.Name = "cbAutoFTP"
        Me.cbAutoFTP.Size = New System.Drawing.Size(502, 24)
        Me.cbAutoFTP.TabIndex = 151
        Me.cbAutoFTP.Text = "Treat as PrePaid (keep balance on patient account to start)"
        Me.cbAutoFTP.UseVisualStyleBackColor = False
        Me.cbAutoFTP.ZCheckedColor = 0
        Me.cbAutoFTP.ZColumnName = "treat_as_prepaid"
        Me.cbAutoFTP.ZControlId = 0
        Me.cbAutoFTP.ZDatabaseValue = CType(Nothing, String)
        Me.cbAutoFTP.ZIsKey = False
        Me.cbAutoFTP.ZSaveValue = "Y"
        Me.cbAutoFTP.ZTableName = Nothing
        '
        'txtBonus
        '
        Me.txtBonus.EnableSpellChecking = False
        Me.txtBonus.Location = New System.Drawing.Point(200, 162)
        Me.txtBonus.MaxLength = 4
        Me.txtBonus.Name = "txtBonus"
        Me.txtBonus.Size = New System.Drawing.Size(178, 24)
        Me.txtBonus.TabIndex = 152
        Me.txtBonus.Z_Val_FieldReference = CType(Nothing, String)
        Me.txtBonus.Z_Val_MaskEdit = ""
        Me.txtBonus.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtBonus.Z_Val_Required = False
        Me.txtBonus.Z_Val_ShowErrorIcon = False
        Me.txtBonus.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtBonus.Z_Val_ValidText = CType(Nothing, String)
        Me.txtBonus.ZColumnName = "bonus_given"
        Me.txtBonus.ZControlId = 0
        Me.txtBonus.ZDataType = "Number"
        Me.txtBonus.ZIsKey = False
        Me.txtBonus.ZNotesMiscKey = False
        Me.txtBonus.ZScreenPartId = 0
        Me.txtBonus.ZTableName = Nothing
        '
        'SwLabel8
        '
        Me.SwLabel8.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel8.Location = New System.Drawing.Point(88, 162)
        Me.SwLabel8.Name = "SwLabel8"
        Me.SwLabel8.Size = New System.Drawing.Size(106, 23)
        Me.SwLabel8.TabIndex = 153
        Me.SwLabel8.Text = "Bonus:"
        Me.SwLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel8.ZControlId = 0
        '
        'SwLabel10
        '
        Me.SwLabel10.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel10.Location = New System.Drawing.Point(88, 44)
        Me.SwLabel10.Name = "SwLabel10"
        Me.SwLabel10.Size = New System.Drawing.Size(124, 23)
        Me.SwLabel10.TabIndex = 154
        Me.SwLabel10.Text = "Alt Description:"
        Me.SwLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel10.ZControlId = 0
        '
        'SwTextBox1
        '
        Me.SwTextBox1.EnableSpellChecking = False
        Me.SwTextBox1.Location = New System.Drawing.Point(200, 43)
        Me.SwTextBox1.MaxLength = 20
        Me.SwTextBox1.Name = "SwTextBox1"
        Me.SwTextBox1.Size = New System.Drawing.Size(178, 24)
        Me.SwTextBox1.TabIndex = 155
        Me.SwTextBox1.Z_Val_FieldReference = CType(Nothing, String)
        Me.SwTextBox1.Z_Val_MaskEdit = ""
        Me.SwTextBox1.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.SwTextBox1.Z_Val_Required = False
        Me.SwTextBox1.Z_Val_ShowErrorIcon = False
        Me.SwTextBox1.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.SwTextBox1.Z_Val_ValidText = CType(Nothing, String)
        Me.SwTextBox1.ZColumnName = "alt_description"
        Me.SwTextBox1.ZControlId = 0
        Me.SwTextBox1.ZDataType = CType(Nothing, String)
        Me.SwTextBox1.ZIsKey = False
        Me.SwTextBox1.ZNotesMiscKey = False
        Me.SwTextBox1.ZScreenPartId = 0
        Me.SwTextBox1.ZTableName = Nothing
        '
        'SwCheckBox1
        '
        Me.SwCheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.SwCheckBox1.Location = New System.Drawing.Point(91, 377)
        Me.SwCheckBox1.Name = "SwCheckBox1"
        Me.SwCheckBox1.Size = New System.Drawing.Size(502, 24)
        Me.SwCheckBox1.TabIndex = 156
        Me.SwCheckBox1.Text = "Do NOT reset Visits Left on recurring payments"
        Me.SwCheckBox1.UseVisualStyleBackColor = False
        Me.SwCheckBox1.ZCheckedColor = 0
        Me.SwCheckBox1.ZColumnName = "do_not_reset_visits_left"
        Me.SwCheckBox1.ZControlId = 0
        Me.SwCheckBox1.ZDatabaseValue = CType(Nothing, String)
        Me.SwCheckBox1.ZIsKey = False
        Me.SwCheckBox1.ZSaveValue = "Y"
        Me.SwCheckBox1.ZTableName = Nothing
        '
        'SwCheckBox2
        '
        Me.SwCheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.SwCheckBox2.Location = New System.Drawing.Point(91, 409)
        Me.SwCheckBox2.Name = "SwCheckBox2"
        Me.SwCheckBox2.Size = New System.Drawing.Size(502, 24)
        Me.SwCheckBox2.TabIndex = 157
        Me.SwCheckBox2.Text = "Count by units NOT visits"
        Me.SwCheckBox2.UseVisualStyleBackColor = False
        Me.SwCheckBox2.ZCheckedColor = 0
        Me.SwCheckBox2.ZColumnName = "count_by_units"
        Me.SwCheckBox2.ZControlId = 0
        Me.SwCheckBox2.ZDatabaseValue = CType(Nothing, String)
        Me.SwCheckBox2.ZIsKey = False
        Me.SwCheckBox2.ZSaveValue = "Y"
        Me.SwCheckBox2.ZTableName = Nothing
        '
        'MembershipEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 433)
        Me.Controls.Add(Me.SwCheckBox2)
        Me.Controls.Add(Me.SwCheckBox1)
        Me.Controls.Add(Me.SwTextBox1)
        Me.Controls.Add(Me.SwLabel10)
        Me.Controls.Add(Me.txtBonus)
        Me.Controls.Add(Me.SwLabel8)
        Me.Controls.Add(Me.cbAutoFTP)
        Me.Controls.Add(Me.txtCptCodeId)
        Me.Controls.Add(Me.cmbCptCodes)
        Me.Controls.Add(Me.SwLabel9)
        Me.Controls.Add(Me.SwLabel7)
        Me.Controls.Add(Me.txtPlanFee)
        Me.Controls.Add(Me.txtMonthRecurrency)
        Me.Controls.Add(Me.rbSpecificDay)
        Me.Controls.Add(Me.rbEoM)
        Me.Controls.Add(Me.rbBoM)
        Me.Controls.Add(Me.SwLabel6)
        Me.Controls.Add(Me.SwLabel42)
        Me.Controls.Add(Me.cmbFeeProfiles)
        Me.Controls.Add(Me.cmbBilledEveryPeriod)
        Me.Controls.Add(Me.txtBilledEveryNo)
        Me.Controls.Add(Me.SwLabel5)
        Me.Controls.Add(Me.txtVisitsAllowed)
        Me.Controls.Add(Me.SwLabel4)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.txtMembershipId)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.SwLabel1)
        Me.Name = "MembershipEdit"
        Me.Text = "Membership Edit"
        Me.ZScreenId = 507
        Me.ZTableName = "membership"
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.txtDescription, 0)
        Me.Controls.SetChildIndex(Me.txtMembershipId, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.cmbStatus, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.txtAmount, 0)
        Me.Controls.SetChildIndex(Me.SwLabel4, 0)
        Me.Controls.SetChildIndex(Me.txtVisitsAllowed, 0)
        Me.Controls.SetChildIndex(Me.SwLabel5, 0)
        Me.Controls.SetChildIndex(Me.txtBilledEveryNo, 0)
        Me.Controls.SetChildIndex(Me.cmbBilledEveryPeriod, 0)
        Me.Controls.SetChildIndex(Me.cmbFeeProfiles, 0)
        Me.Controls.SetChildIndex(Me.SwLabel42, 0)
        Me.Controls.SetChildIndex(Me.SwLabel6, 0)
        Me.Controls.SetChildIndex(Me.rbBoM, 0)
        Me.Controls.SetChildIndex(Me.rbEoM, 0)
        Me.Controls.SetChildIndex(Me.rbSpecificDay, 0)
        Me.Controls.SetChildIndex(Me.txtMonthRecurrency, 0)
        Me.Controls.SetChildIndex(Me.txtPlanFee, 0)
        Me.Controls.SetChildIndex(Me.SwLabel7, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel9, 0)
        Me.Controls.SetChildIndex(Me.cmbCptCodes, 0)
        Me.Controls.SetChildIndex(Me.txtCptCodeId, 0)
        Me.Controls.SetChildIndex(Me.cbAutoFTP, 0)
        Me.Controls.SetChildIndex(Me.SwLabel8, 0)
        Me.Controls.SetChildIndex(Me.txtBonus, 0)
        Me.Controls.SetChildIndex(Me.SwLabel10, 0)
        Me.Controls.SetChildIndex(Me.SwTextBox1, 0)
        Me.Controls.SetChildIndex(Me.SwCheckBox1, 0)
        Me.Controls.SetChildIndex(Me.SwCheckBox2, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtDescription As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtMembershipId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cmbStatus As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtAmount As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtVisitsAllowed As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtBilledEveryNo As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel5 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbBilledEveryPeriod As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel42 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbFeeProfiles As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel6 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents rbEoM As System.Windows.Forms.RadioButton
    Friend WithEvents rbBoM As System.Windows.Forms.RadioButton
    Friend WithEvents rbSpecificDay As System.Windows.Forms.RadioButton
    Friend WithEvents txtMonthRecurrency As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtPlanFee As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel7 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbCptCodes As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel9 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtCptCodeId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cbAutoFTP As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents txtBonus As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel8 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel10 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwTextBox1 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwCheckBox1 As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents SwCheckBox2 As Melralin.Solutions.swWindowControls.swCheckBox

End Class
