<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ENotifyRegister
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbOffice = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbProvider = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel13 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel14 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtAccountName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtInterfaceId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblStatus = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtStatus = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtClientAccessKeyId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtEmail = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtPhone = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtClientSecretKey = New Melralin.Solutions.swWindowControls.swTextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 390)
        '
        'cmbOffice
        '
        Me.cmbOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice.Location = New System.Drawing.Point(212, 265)
        Me.cmbOffice.Name = "cmbOffice"
        Me.cmbOffice.Size = New System.Drawing.Size(496, 26)
        Me.cmbOffice.TabIndex = 6
        Me.cmbOffice.ZColumnName = "office_id"
        Me.cmbOffice.ZComboBoxId = CType(6, Short)
        Me.cmbOffice.ZControlId = CType(0, Short)
        Me.cmbOffice.ZDataType = "Number"
        Me.cmbOffice.ZIsKey = False
        Me.cmbOffice.ZTableName = Nothing
        '
        'cmbProvider
        '
        Me.cmbProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProvider.Location = New System.Drawing.Point(212, 297)
        Me.cmbProvider.Name = "cmbProvider"
        Me.cmbProvider.Size = New System.Drawing.Size(496, 26)
        Me.cmbProvider.TabIndex = 8
        Me.cmbProvider.ZColumnName = "provider_id"
        Me.cmbProvider.ZComboBoxId = CType(5, Short)
        Me.cmbProvider.ZControlId = CType(0, Short)
        Me.cmbProvider.ZDataType = "Number"
        Me.cmbProvider.ZIsKey = False
        Me.cmbProvider.ZTableName = Nothing
        '
        'SwLabel13
        '
        Me.SwLabel13.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel13.Location = New System.Drawing.Point(86, 297)
        Me.SwLabel13.Name = "SwLabel13"
        Me.SwLabel13.Size = New System.Drawing.Size(129, 24)
        Me.SwLabel13.TabIndex = 7
        Me.SwLabel13.Text = "Provider Contact:"
        Me.SwLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel13.ZControlId = CType(0, Short)
        '
        'SwLabel14
        '
        Me.SwLabel14.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel14.Location = New System.Drawing.Point(86, 265)
        Me.SwLabel14.Name = "SwLabel14"
        Me.SwLabel14.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel14.TabIndex = 5
        Me.SwLabel14.Text = "Office:"
        Me.SwLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel14.ZControlId = CType(0, Short)
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(86, 236)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel1.TabIndex = 3
        Me.SwLabel1.Text = "Account Name:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = CType(0, Short)
        '
        'txtAccountName
        '
        Me.txtAccountName.EnableSpellChecking = False
        Me.txtAccountName.Location = New System.Drawing.Point(212, 235)
        Me.txtAccountName.MaxLength = 40
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(496, 24)
        Me.txtAccountName.TabIndex = 4
        Me.txtAccountName.Z_Val_FieldReference = Nothing
        Me.txtAccountName.Z_Val_MaskEdit = ""
        Me.txtAccountName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtAccountName.Z_Val_Required = False
        Me.txtAccountName.Z_Val_ShowErrorIcon = False
        Me.txtAccountName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtAccountName.Z_Val_ValidText = Nothing
        Me.txtAccountName.ZColumnName = "account_name"
        Me.txtAccountName.ZControlId = CType(0, Short)
        Me.txtAccountName.ZDataType = Nothing
        Me.txtAccountName.ZIsKey = False
        Me.txtAccountName.ZNotesMiscKey = False
        Me.txtAccountName.ZScreenPartId = CType(0, Short)
        Me.txtAccountName.ZTableName = Nothing
        '
        'txtInterfaceId
        '
        Me.txtInterfaceId.EnableSpellChecking = False
        Me.txtInterfaceId.Location = New System.Drawing.Point(630, 280)
        Me.txtInterfaceId.MaxLength = 40
        Me.txtInterfaceId.Name = "txtInterfaceId"
        Me.txtInterfaceId.Size = New System.Drawing.Size(56, 24)
        Me.txtInterfaceId.TabIndex = 19
        Me.txtInterfaceId.Visible = False
        Me.txtInterfaceId.Z_Val_FieldReference = Nothing
        Me.txtInterfaceId.Z_Val_MaskEdit = ""
        Me.txtInterfaceId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtInterfaceId.Z_Val_Required = False
        Me.txtInterfaceId.Z_Val_ShowErrorIcon = False
        Me.txtInterfaceId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtInterfaceId.Z_Val_ValidText = Nothing
        Me.txtInterfaceId.ZColumnName = "scheduler_interface_id"
        Me.txtInterfaceId.ZControlId = CType(0, Short)
        Me.txtInterfaceId.ZDataType = Nothing
        Me.txtInterfaceId.ZIsKey = True
        Me.txtInterfaceId.ZNotesMiscKey = False
        Me.txtInterfaceId.ZScreenPartId = CType(0, Short)
        Me.txtInterfaceId.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(86, 208)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(56, 23)
        Me.SwLabel3.TabIndex = 1
        Me.SwLabel3.Text = "Status:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = CType(0, Short)
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(209, 207)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(112, 24)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.ZControlId = CType(0, Short)
        '
        'txtStatus
        '
        Me.txtStatus.EnableSpellChecking = False
        Me.txtStatus.Location = New System.Drawing.Point(630, 310)
        Me.txtStatus.MaxLength = 40
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(56, 24)
        Me.txtStatus.TabIndex = 24
        Me.txtStatus.Visible = False
        Me.txtStatus.Z_Val_FieldReference = Nothing
        Me.txtStatus.Z_Val_MaskEdit = ""
        Me.txtStatus.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtStatus.Z_Val_Required = False
        Me.txtStatus.Z_Val_ShowErrorIcon = False
        Me.txtStatus.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtStatus.Z_Val_ValidText = Nothing
        Me.txtStatus.ZColumnName = "status"
        Me.txtStatus.ZControlId = CType(0, Short)
        Me.txtStatus.ZDataType = Nothing
        Me.txtStatus.ZIsKey = False
        Me.txtStatus.ZNotesMiscKey = False
        Me.txtStatus.ZScreenPartId = CType(0, Short)
        Me.txtStatus.ZTableName = Nothing
        '
        'txtClientAccessKeyId
        '
        Me.txtClientAccessKeyId.EnableSpellChecking = False
        Me.txtClientAccessKeyId.Location = New System.Drawing.Point(630, 249)
        Me.txtClientAccessKeyId.MaxLength = 32
        Me.txtClientAccessKeyId.Name = "txtClientAccessKeyId"
        Me.txtClientAccessKeyId.Size = New System.Drawing.Size(56, 24)
        Me.txtClientAccessKeyId.TabIndex = 25
        Me.txtClientAccessKeyId.Visible = False
        Me.txtClientAccessKeyId.Z_Val_FieldReference = Nothing
        Me.txtClientAccessKeyId.Z_Val_MaskEdit = ""
        Me.txtClientAccessKeyId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtClientAccessKeyId.Z_Val_Required = False
        Me.txtClientAccessKeyId.Z_Val_ShowErrorIcon = False
        Me.txtClientAccessKeyId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtClientAccessKeyId.Z_Val_ValidText = Nothing
        Me.txtClientAccessKeyId.ZColumnName = "client_access_key_id"
        Me.txtClientAccessKeyId.ZControlId = CType(0, Short)
        Me.txtClientAccessKeyId.ZDataType = Nothing
        Me.txtClientAccessKeyId.ZIsKey = False
        Me.txtClientAccessKeyId.ZNotesMiscKey = False
        Me.txtClientAccessKeyId.ZScreenPartId = CType(0, Short)
        Me.txtClientAccessKeyId.ZTableName = Nothing
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(86, 330)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel4.TabIndex = 9
        Me.SwLabel4.Text = "Phone:"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel4.ZControlId = CType(0, Short)
        '
        'txtEmail
        '
        Me.txtEmail.EnableSpellChecking = False
        Me.txtEmail.Location = New System.Drawing.Point(212, 359)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(496, 24)
        Me.txtEmail.TabIndex = 12
        Me.txtEmail.Z_Val_FieldReference = Nothing
        Me.txtEmail.Z_Val_MaskEdit = ""
        Me.txtEmail.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtEmail.Z_Val_Required = False
        Me.txtEmail.Z_Val_ShowErrorIcon = False
        Me.txtEmail.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtEmail.Z_Val_ValidText = Nothing
        Me.txtEmail.ZColumnName = "email"
        Me.txtEmail.ZControlId = CType(0, Short)
        Me.txtEmail.ZDataType = Nothing
        Me.txtEmail.ZIsKey = False
        Me.txtEmail.ZNotesMiscKey = False
        Me.txtEmail.ZScreenPartId = CType(0, Short)
        Me.txtEmail.ZTableName = Nothing
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(86, 360)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel5.TabIndex = 11
        Me.SwLabel5.Text = "Email:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel5.ZControlId = CType(0, Short)
        '
        'txtPhone
        '
        Me.txtPhone.EnableSpellChecking = False
        Me.txtPhone.Location = New System.Drawing.Point(212, 329)
        Me.txtPhone.MaxLength = 50
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(496, 24)
        Me.txtPhone.TabIndex = 10
        Me.txtPhone.Text = "(___) ___-____"
        Me.txtPhone.Z_Val_FieldReference = Nothing
        Me.txtPhone.Z_Val_MaskEdit = "(###) ###-####"
        Me.txtPhone.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtPhone.Z_Val_Required = False
        Me.txtPhone.Z_Val_ShowErrorIcon = False
        Me.txtPhone.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Phone
        Me.txtPhone.Z_Val_ValidText = Nothing
        Me.txtPhone.ZColumnName = "phone1"
        Me.txtPhone.ZControlId = CType(0, Short)
        Me.txtPhone.ZDataType = Nothing
        Me.txtPhone.ZIsKey = False
        Me.txtPhone.ZNotesMiscKey = False
        Me.txtPhone.ZScreenPartId = CType(0, Short)
        Me.txtPhone.ZTableName = Nothing
        '
        'txtClientSecretKey
        '
        Me.txtClientSecretKey.EnableSpellChecking = False
        Me.txtClientSecretKey.Location = New System.Drawing.Point(630, 204)
        Me.txtClientSecretKey.MaxLength = 64
        Me.txtClientSecretKey.Name = "txtClientSecretKey"
        Me.txtClientSecretKey.Size = New System.Drawing.Size(56, 24)
        Me.txtClientSecretKey.TabIndex = 26
        Me.txtClientSecretKey.Visible = False
        Me.txtClientSecretKey.Z_Val_FieldReference = Nothing
        Me.txtClientSecretKey.Z_Val_MaskEdit = ""
        Me.txtClientSecretKey.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.All_Email
        Me.txtClientSecretKey.Z_Val_Required = False
        Me.txtClientSecretKey.Z_Val_ShowErrorIcon = False
        Me.txtClientSecretKey.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtClientSecretKey.Z_Val_ValidText = Nothing
        Me.txtClientSecretKey.ZColumnName = "client_secret_key"
        Me.txtClientSecretKey.ZControlId = CType(0, Short)
        Me.txtClientSecretKey.ZDataType = Nothing
        Me.txtClientSecretKey.ZIsKey = False
        Me.txtClientSecretKey.ZNotesMiscKey = False
        Me.txtClientSecretKey.ZScreenPartId = CType(0, Short)
        Me.txtClientSecretKey.ZTableName = Nothing
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.RenlaRex.My.Resources.Resources.eNotifyBanner
        Me.PictureBox1.Location = New System.Drawing.Point(81, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(635, 200)
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'ENotifyRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 390)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtClientSecretKey)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.SwLabel5)
        Me.Controls.Add(Me.SwLabel4)
        Me.Controls.Add(Me.txtClientAccessKeyId)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtInterfaceId)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.cmbOffice)
        Me.Controls.Add(Me.cmbProvider)
        Me.Controls.Add(Me.SwLabel13)
        Me.Controls.Add(Me.SwLabel14)
        Me.Name = "ENotifyRegister"
        Me.Text = "ENotify Account"
        Me.ZTableName = "scheduler_interfaces"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel14, 0)
        Me.Controls.SetChildIndex(Me.SwLabel13, 0)
        Me.Controls.SetChildIndex(Me.cmbProvider, 0)
        Me.Controls.SetChildIndex(Me.cmbOffice, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.txtAccountName, 0)
        Me.Controls.SetChildIndex(Me.txtInterfaceId, 0)
        Me.Controls.SetChildIndex(Me.lblStatus, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.txtStatus, 0)
        Me.Controls.SetChildIndex(Me.txtClientAccessKeyId, 0)
        Me.Controls.SetChildIndex(Me.SwLabel4, 0)
        Me.Controls.SetChildIndex(Me.SwLabel5, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.txtPhone, 0)
        Me.Controls.SetChildIndex(Me.txtClientSecretKey, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbOffice As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents cmbProvider As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel13 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel14 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtAccountName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtInterfaceId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblStatus As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtStatus As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtClientAccessKeyId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtEmail As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel5 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtPhone As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtClientSecretKey As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
