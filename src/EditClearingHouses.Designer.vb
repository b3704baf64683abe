<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditClearingHouses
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditClearingHouses))
        Me.txtClearinghousename = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtReceiverCode = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtContactName = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtExt = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel6 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel7 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel8 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel9 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel10 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtClearinghousesId = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel12 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtSenderCode = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel15 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel16 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel17 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel18 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel19 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtFtpSite = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtFtpUser = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtFtp = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtFtpPort = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel20 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwFileOpen1 = New Melralin.Solutions.swWindowControls.swFileOpen()
        Me.txtExportFolderPath = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel21 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwTextBox1 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.cbTestMode = New Melralin.Solutions.swWindowControls.swCheckBox()
        Me.SwFileOpen2 = New Melralin.Solutions.swWindowControls.swFileOpen()
        Me.txtRemotePath = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmbStatus = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel11 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwTextBox3 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel14 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwTextBox2 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel13 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.cmbSenderQualifyer = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.cmbReceiverQualifyer = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtFax = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtPhone = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtEmail = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SwCheckBox1 = New Melralin.Solutions.swWindowControls.swCheckBox()
        Me.SwCheckBox2 = New Melralin.Solutions.swWindowControls.swCheckBox()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 346)
        '
        'txtClearinghousename
        '
        Me.txtClearinghousename.BackColor = System.Drawing.SystemColors.Window
        Me.txtClearinghousename.EnableSpellChecking = False
        Me.txtClearinghousename.Location = New System.Drawing.Point(212, 6)
        Me.txtClearinghousename.MaxLength = 40
        Me.txtClearinghousename.Name = "txtClearinghousename"
        Me.txtClearinghousename.Size = New System.Drawing.Size(393, 24)
        Me.txtClearinghousename.TabIndex = 1
        Me.txtClearinghousename.Z_Val_FieldReference = Nothing
        Me.txtClearinghousename.Z_Val_MaskEdit = ""
        Me.txtClearinghousename.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtClearinghousename.Z_Val_Required = False
        Me.txtClearinghousename.Z_Val_ShowErrorIcon = False
        Me.txtClearinghousename.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtClearinghousename.Z_Val_ValidText = Nothing
        Me.txtClearinghousename.ZColumnName = "clearinghouse_name"
        Me.txtClearinghousename.ZControlId = 0
        Me.txtClearinghousename.ZDataType = ""
        Me.txtClearinghousename.ZIsKey = False
        Me.txtClearinghousename.ZNotesMiscKey = False
        Me.txtClearinghousename.ZScreenPartId = 0
        Me.txtClearinghousename.ZTableName = Nothing
        '
        'txtReceiverCode
        '
        Me.txtReceiverCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtReceiverCode.EnableSpellChecking = False
        Me.txtReceiverCode.Location = New System.Drawing.Point(212, 131)
        Me.txtReceiverCode.MaxLength = 15
        Me.txtReceiverCode.Name = "txtReceiverCode"
        Me.txtReceiverCode.Size = New System.Drawing.Size(170, 24)
        Me.txtReceiverCode.TabIndex = 9
        Me.txtReceiverCode.Z_Val_FieldReference = Nothing
        Me.txtReceiverCode.Z_Val_MaskEdit = ""
        Me.txtReceiverCode.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtReceiverCode.Z_Val_Required = False
        Me.txtReceiverCode.Z_Val_ShowErrorIcon = False
        Me.txtReceiverCode.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtReceiverCode.Z_Val_ValidText = Nothing
        Me.txtReceiverCode.ZColumnName = "application_receiver_code"
        Me.txtReceiverCode.ZControlId = 0
        Me.txtReceiverCode.ZDataType = ""
        Me.txtReceiverCode.ZIsKey = False
        Me.txtReceiverCode.ZNotesMiscKey = False
        Me.txtReceiverCode.ZScreenPartId = 0
        Me.txtReceiverCode.ZTableName = Nothing
        '
        'txtContactName
        '
        Me.txtContactName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactName.EnableSpellChecking = False
        Me.txtContactName.Location = New System.Drawing.Point(210, 13)
        Me.txtContactName.MaxLength = 40
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.Size = New System.Drawing.Size(266, 24)
        Me.txtContactName.TabIndex = 1
        Me.txtContactName.Z_Val_FieldReference = Nothing
        Me.txtContactName.Z_Val_MaskEdit = ""
        Me.txtContactName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtContactName.Z_Val_Required = False
        Me.txtContactName.Z_Val_ShowErrorIcon = False
        Me.txtContactName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtContactName.Z_Val_ValidText = Nothing
        Me.txtContactName.ZColumnName = "contact_name"
        Me.txtContactName.ZControlId = 0
        Me.txtContactName.ZDataType = ""
        Me.txtContactName.ZIsKey = False
        Me.txtContactName.ZNotesMiscKey = False
        Me.txtContactName.ZScreenPartId = 0
        Me.txtContactName.ZTableName = Nothing
        '
        'txtExt
        '
        Me.txtExt.BackColor = System.Drawing.SystemColors.Window
        Me.txtExt.EnableSpellChecking = False
        Me.txtExt.Location = New System.Drawing.Point(418, 43)
        Me.txtExt.MaxLength = 5
        Me.txtExt.Name = "txtExt"
        Me.txtExt.Size = New System.Drawing.Size(58, 24)
        Me.txtExt.TabIndex = 4
        Me.txtExt.Z_Val_FieldReference = Nothing
        Me.txtExt.Z_Val_MaskEdit = ""
        Me.txtExt.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtExt.Z_Val_Required = False
        Me.txtExt.Z_Val_ShowErrorIcon = False
        Me.txtExt.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtExt.Z_Val_ValidText = Nothing
        Me.txtExt.ZColumnName = "ext"
        Me.txtExt.ZControlId = 0
        Me.txtExt.ZDataType = ""
        Me.txtExt.ZIsKey = False
        Me.txtExt.ZNotesMiscKey = False
        Me.txtExt.ZScreenPartId = 0
        Me.txtExt.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(8, 7)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel3.TabIndex = 0
        Me.SwLabel3.Text = "Name:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(8, 100)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(145, 23)
        Me.SwLabel1.TabIndex = 6
        Me.SwLabel1.Text = "Receiver Qualifier:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(8, 71)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(127, 23)
        Me.SwLabel4.TabIndex = 4
        Me.SwLabel4.Text = "Sender Id:"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel4.ZControlId = 0
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Location = New System.Drawing.Point(7, 14)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.Size = New System.Drawing.Size(123, 23)
        Me.SwLabel6.TabIndex = 0
        Me.SwLabel6.Text = "Contact Name:"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel6.ZControlId = 0
        '
        'SwLabel7
        '
        Me.SwLabel7.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel7.Location = New System.Drawing.Point(6, 44)
        Me.SwLabel7.Name = "SwLabel7"
        Me.SwLabel7.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel7.TabIndex = 2
        Me.SwLabel7.Text = "Phone:"
        Me.SwLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel7.ZControlId = 0
        '
        'SwLabel8
        '
        Me.SwLabel8.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel8.Location = New System.Drawing.Point(6, 104)
        Me.SwLabel8.Name = "SwLabel8"
        Me.SwLabel8.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel8.TabIndex = 7
        Me.SwLabel8.Text = "E-Mail:"
        Me.SwLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel8.ZControlId = 0
        '
        'SwLabel9
        '
        Me.SwLabel9.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel9.Location = New System.Drawing.Point(7, 74)
        Me.SwLabel9.Name = "SwLabel9"
        Me.SwLabel9.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel9.TabIndex = 5
        Me.SwLabel9.Text = "Fax: "
        Me.SwLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel9.ZControlId = 0
        '
        'SwLabel10
        '
        Me.SwLabel10.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel10.Location = New System.Drawing.Point(381, 44)
        Me.SwLabel10.Name = "SwLabel10"
        Me.SwLabel10.Size = New System.Drawing.Size(33, 23)
        Me.SwLabel10.TabIndex = 25
        Me.SwLabel10.Text = "Ext:"
        Me.SwLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel10.ZControlId = 0
        '
        'txtClearinghousesId
        '
        Me.txtClearinghousesId.EnableSpellChecking = False
        Me.txtClearinghousesId.Location = New System.Drawing.Point(86, 651)
        Me.txtClearinghousesId.Name = "txtClearinghousesId"
        Me.txtClearinghousesId.Size = New System.Drawing.Size(100, 24)
        Me.txtClearinghousesId.TabIndex = 84
        Me.txtClearinghousesId.Visible = False
        Me.txtClearinghousesId.Z_Val_FieldReference = Nothing
        Me.txtClearinghousesId.Z_Val_MaskEdit = ""
        Me.txtClearinghousesId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtClearinghousesId.Z_Val_Required = False
        Me.txtClearinghousesId.Z_Val_ShowErrorIcon = False
        Me.txtClearinghousesId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtClearinghousesId.Z_Val_ValidText = Nothing
        Me.txtClearinghousesId.ZColumnName = "clearinghouse_id"
        Me.txtClearinghousesId.ZControlId = 0
        Me.txtClearinghousesId.ZDataType = "Number"
        Me.txtClearinghousesId.ZIsKey = True
        Me.txtClearinghousesId.ZNotesMiscKey = False
        Me.txtClearinghousesId.ZScreenPartId = 0
        Me.txtClearinghousesId.ZTableName = ""
        '
        'SwLabel12
        '
        Me.SwLabel12.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel12.Location = New System.Drawing.Point(8, 132)
        Me.SwLabel12.Name = "SwLabel12"
        Me.SwLabel12.Size = New System.Drawing.Size(164, 23)
        Me.SwLabel12.TabIndex = 8
        Me.SwLabel12.Text = "Receiver Id:"
        Me.SwLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel12.ZControlId = 0
        '
        'txtSenderCode
        '
        Me.txtSenderCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenderCode.EnableSpellChecking = False
        Me.txtSenderCode.Location = New System.Drawing.Point(214, 70)
        Me.txtSenderCode.MaxLength = 15
        Me.txtSenderCode.Name = "txtSenderCode"
        Me.txtSenderCode.Size = New System.Drawing.Size(170, 24)
        Me.txtSenderCode.TabIndex = 5
        Me.txtSenderCode.Z_Val_FieldReference = Nothing
        Me.txtSenderCode.Z_Val_MaskEdit = ""
        Me.txtSenderCode.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtSenderCode.Z_Val_Required = False
        Me.txtSenderCode.Z_Val_ShowErrorIcon = False
        Me.txtSenderCode.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtSenderCode.Z_Val_ValidText = Nothing
        Me.txtSenderCode.ZColumnName = "application_sender_code"
        Me.txtSenderCode.ZControlId = 0
        Me.txtSenderCode.ZDataType = ""
        Me.txtSenderCode.ZIsKey = False
        Me.txtSenderCode.ZNotesMiscKey = False
        Me.txtSenderCode.ZScreenPartId = 0
        Me.txtSenderCode.ZTableName = Nothing
        '
        'SwLabel15
        '
        Me.SwLabel15.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel15.Location = New System.Drawing.Point(3, 13)
        Me.SwLabel15.Name = "SwLabel15"
        Me.SwLabel15.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel15.TabIndex = 0
        Me.SwLabel15.Text = "FTP Site:"
        Me.SwLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel15.ZControlId = 0
        '
        'SwLabel16
        '
        Me.SwLabel16.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel16.Location = New System.Drawing.Point(3, 42)
        Me.SwLabel16.Name = "SwLabel16"
        Me.SwLabel16.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel16.TabIndex = 2
        Me.SwLabel16.Text = "FTP User:"
        Me.SwLabel16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel16.ZControlId = 0
        '
        'SwLabel17
        '
        Me.SwLabel17.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel17.Location = New System.Drawing.Point(3, 103)
        Me.SwLabel17.Name = "SwLabel17"
        Me.SwLabel17.Size = New System.Drawing.Size(140, 23)
        Me.SwLabel17.TabIndex = 6
        Me.SwLabel17.Text = "FTP Remote Path:"
        Me.SwLabel17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel17.ZControlId = 0
        '
        'SwLabel18
        '
        Me.SwLabel18.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel18.Location = New System.Drawing.Point(4, 73)
        Me.SwLabel18.Name = "SwLabel18"
        Me.SwLabel18.Size = New System.Drawing.Size(140, 23)
        Me.SwLabel18.TabIndex = 4
        Me.SwLabel18.Text = "FTP Password:"
        Me.SwLabel18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel18.ZControlId = 0
        '
        'SwLabel19
        '
        Me.SwLabel19.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel19.Location = New System.Drawing.Point(3, 132)
        Me.SwLabel19.Name = "SwLabel19"
        Me.SwLabel19.Size = New System.Drawing.Size(140, 23)
        Me.SwLabel19.TabIndex = 9
        Me.SwLabel19.Text = "FTP Port:"
        Me.SwLabel19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel19.ZControlId = 0
        '
        'txtFtpSite
        '
        Me.txtFtpSite.BackColor = System.Drawing.SystemColors.Window
        Me.txtFtpSite.EnableSpellChecking = False
        Me.txtFtpSite.Location = New System.Drawing.Point(207, 12)
        Me.txtFtpSite.MaxLength = 40
        Me.txtFtpSite.Name = "txtFtpSite"
        Me.txtFtpSite.Size = New System.Drawing.Size(523, 24)
        Me.txtFtpSite.TabIndex = 1
        Me.txtFtpSite.Z_Val_FieldReference = Nothing
        Me.txtFtpSite.Z_Val_MaskEdit = ""
        Me.txtFtpSite.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtFtpSite.Z_Val_Required = False
        Me.txtFtpSite.Z_Val_ShowErrorIcon = False
        Me.txtFtpSite.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtFtpSite.Z_Val_ValidText = Nothing
        Me.txtFtpSite.ZColumnName = "ftp_site"
        Me.txtFtpSite.ZControlId = 0
        Me.txtFtpSite.ZDataType = ""
        Me.txtFtpSite.ZIsKey = False
        Me.txtFtpSite.ZNotesMiscKey = False
        Me.txtFtpSite.ZScreenPartId = 0
        Me.txtFtpSite.ZTableName = Nothing
        '
        'txtFtpUser
        '
        Me.txtFtpUser.BackColor = System.Drawing.SystemColors.Window
        Me.txtFtpUser.EnableSpellChecking = False
        Me.txtFtpUser.Location = New System.Drawing.Point(207, 42)
        Me.txtFtpUser.MaxLength = 40
        Me.txtFtpUser.Name = "txtFtpUser"
        Me.txtFtpUser.Size = New System.Drawing.Size(266, 24)
        Me.txtFtpUser.TabIndex = 3
        Me.txtFtpUser.Z_Val_FieldReference = Nothing
        Me.txtFtpUser.Z_Val_MaskEdit = ""
        Me.txtFtpUser.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtFtpUser.Z_Val_Required = False
        Me.txtFtpUser.Z_Val_ShowErrorIcon = False
        Me.txtFtpUser.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtFtpUser.Z_Val_ValidText = Nothing
        Me.txtFtpUser.ZColumnName = "ftp_user"
        Me.txtFtpUser.ZControlId = 0
        Me.txtFtpUser.ZDataType = ""
        Me.txtFtpUser.ZIsKey = False
        Me.txtFtpUser.ZNotesMiscKey = False
        Me.txtFtpUser.ZScreenPartId = 0
        Me.txtFtpUser.ZTableName = Nothing
        '
        'txtFtp
        '
        Me.txtFtp.BackColor = System.Drawing.SystemColors.Window
        Me.txtFtp.EnableSpellChecking = False
        Me.txtFtp.Location = New System.Drawing.Point(207, 73)
        Me.txtFtp.MaxLength = 40
        Me.txtFtp.Name = "txtFtp"
        Me.txtFtp.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFtp.Size = New System.Drawing.Size(266, 24)
        Me.txtFtp.TabIndex = 5
        Me.txtFtp.Z_Val_FieldReference = Nothing
        Me.txtFtp.Z_Val_MaskEdit = ""
        Me.txtFtp.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtFtp.Z_Val_Required = False
        Me.txtFtp.Z_Val_ShowErrorIcon = False
        Me.txtFtp.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtFtp.Z_Val_ValidText = Nothing
        Me.txtFtp.ZColumnName = "ftp_password"
        Me.txtFtp.ZControlId = 0
        Me.txtFtp.ZDataType = ""
        Me.txtFtp.ZIsKey = False
        Me.txtFtp.ZNotesMiscKey = False
        Me.txtFtp.ZScreenPartId = 0
        Me.txtFtp.ZTableName = Nothing
        '
        'txtFtpPort
        '
        Me.txtFtpPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtFtpPort.EnableSpellChecking = False
        Me.txtFtpPort.Location = New System.Drawing.Point(207, 132)
        Me.txtFtpPort.MaxLength = 40
        Me.txtFtpPort.Name = "txtFtpPort"
        Me.txtFtpPort.Size = New System.Drawing.Size(60, 24)
        Me.txtFtpPort.TabIndex = 10
        Me.txtFtpPort.Z_Val_FieldReference = Nothing
        Me.txtFtpPort.Z_Val_MaskEdit = ""
        Me.txtFtpPort.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtFtpPort.Z_Val_Required = False
        Me.txtFtpPort.Z_Val_ShowErrorIcon = False
        Me.txtFtpPort.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtFtpPort.Z_Val_ValidText = Nothing
        Me.txtFtpPort.ZColumnName = "ftp_port"
        Me.txtFtpPort.ZControlId = 0
        Me.txtFtpPort.ZDataType = ""
        Me.txtFtpPort.ZIsKey = False
        Me.txtFtpPort.ZNotesMiscKey = False
        Me.txtFtpPort.ZScreenPartId = 0
        Me.txtFtpPort.ZTableName = Nothing
        '
        'SwLabel20
        '
        Me.SwLabel20.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel20.Location = New System.Drawing.Point(121, 636)
        Me.SwLabel20.Name = "SwLabel20"
        Me.SwLabel20.Size = New System.Drawing.Size(140, 23)
        Me.SwLabel20.TabIndex = 103
        Me.SwLabel20.Text = "Export Folder:"
        Me.SwLabel20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel20.Visible = False
        Me.SwLabel20.ZControlId = 0
        '
        'SwFileOpen1
        '
        Me.SwFileOpen1.Image = CType(resources.GetObject("SwFileOpen1.Image"), System.Drawing.Image)
        Me.SwFileOpen1.Location = New System.Drawing.Point(560, 635)
        Me.SwFileOpen1.MyFieldToUpdate = Me.txtExportFolderPath
        Me.SwFileOpen1.Name = "SwFileOpen1"
        Me.SwFileOpen1.Size = New System.Drawing.Size(32, 23)
        Me.SwFileOpen1.TabIndex = 105
        Me.SwFileOpen1.Visible = False
        Me.SwFileOpen1.ZFolderOnly = True
        '
        'txtExportFolderPath
        '
        Me.txtExportFolderPath.EnableSpellChecking = False
        Me.txtExportFolderPath.Location = New System.Drawing.Point(325, 635)
        Me.txtExportFolderPath.Name = "txtExportFolderPath"
        Me.txtExportFolderPath.Size = New System.Drawing.Size(229, 24)
        Me.txtExportFolderPath.TabIndex = 104
        Me.txtExportFolderPath.Visible = False
        Me.txtExportFolderPath.Z_Val_FieldReference = Nothing
        Me.txtExportFolderPath.Z_Val_MaskEdit = ""
        Me.txtExportFolderPath.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtExportFolderPath.Z_Val_Required = False
        Me.txtExportFolderPath.Z_Val_ShowErrorIcon = False
        Me.txtExportFolderPath.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtExportFolderPath.Z_Val_ValidText = Nothing
        Me.txtExportFolderPath.ZColumnName = "export_folder"
        Me.txtExportFolderPath.ZControlId = 0
        Me.txtExportFolderPath.ZDataType = Nothing
        Me.txtExportFolderPath.ZIsKey = False
        Me.txtExportFolderPath.ZNotesMiscKey = False
        Me.txtExportFolderPath.ZScreenPartId = 0
        Me.txtExportFolderPath.ZTableName = Nothing
        '
        'SwLabel21
        '
        Me.SwLabel21.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel21.Location = New System.Drawing.Point(9, 133)
        Me.SwLabel21.Name = "SwLabel21"
        Me.SwLabel21.Size = New System.Drawing.Size(139, 23)
        Me.SwLabel21.TabIndex = 9
        Me.SwLabel21.Text = "Place Number:"
        Me.SwLabel21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel21.ZControlId = 0
        '
        'SwTextBox1
        '
        Me.SwTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.SwTextBox1.EnableSpellChecking = False
        Me.SwTextBox1.Location = New System.Drawing.Point(212, 133)
        Me.SwTextBox1.MaxLength = 5
        Me.SwTextBox1.Name = "SwTextBox1"
        Me.SwTextBox1.Size = New System.Drawing.Size(58, 24)
        Me.SwTextBox1.TabIndex = 10
        Me.SwTextBox1.Z_Val_FieldReference = Nothing
        Me.SwTextBox1.Z_Val_MaskEdit = ""
        Me.SwTextBox1.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.SwTextBox1.Z_Val_Required = False
        Me.SwTextBox1.Z_Val_ShowErrorIcon = False
        Me.SwTextBox1.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox1.Z_Val_ValidText = Nothing
        Me.SwTextBox1.ZColumnName = "place_number"
        Me.SwTextBox1.ZControlId = 0
        Me.SwTextBox1.ZDataType = ""
        Me.SwTextBox1.ZIsKey = False
        Me.SwTextBox1.ZNotesMiscKey = False
        Me.SwTextBox1.ZScreenPartId = 0
        Me.SwTextBox1.ZTableName = Nothing
        '
        'cbTestMode
        '
        Me.cbTestMode.BackColor = System.Drawing.Color.Transparent
        Me.cbTestMode.Location = New System.Drawing.Point(635, 7)
        Me.cbTestMode.Name = "cbTestMode"
        Me.cbTestMode.Size = New System.Drawing.Size(129, 24)
        Me.cbTestMode.TabIndex = 18
        Me.cbTestMode.Text = "Test Mode"
        Me.cbTestMode.UseVisualStyleBackColor = False
        Me.cbTestMode.ZCheckedColor = 0
        Me.cbTestMode.ZColumnName = "test_mode"
        Me.cbTestMode.ZControlId = 0
        Me.cbTestMode.ZDatabaseValue = Nothing
        Me.cbTestMode.ZIsKey = False
        Me.cbTestMode.ZSaveValue = "Y"
        Me.cbTestMode.ZTableName = Nothing
        '
        'SwFileOpen2
        '
        Me.SwFileOpen2.Image = CType(resources.GetObject("SwFileOpen2.Image"), System.Drawing.Image)
        Me.SwFileOpen2.Location = New System.Drawing.Point(442, 103)
        Me.SwFileOpen2.MyFieldToUpdate = Me.txtRemotePath
        Me.SwFileOpen2.Name = "SwFileOpen2"
        Me.SwFileOpen2.Size = New System.Drawing.Size(32, 23)
        Me.SwFileOpen2.TabIndex = 8
        Me.SwFileOpen2.ZFolderOnly = True
        '
        'txtRemotePath
        '
        Me.txtRemotePath.EnableSpellChecking = False
        Me.txtRemotePath.Location = New System.Drawing.Point(207, 103)
        Me.txtRemotePath.Name = "txtRemotePath"
        Me.txtRemotePath.Size = New System.Drawing.Size(229, 24)
        Me.txtRemotePath.TabIndex = 7
        Me.txtRemotePath.Z_Val_FieldReference = Nothing
        Me.txtRemotePath.Z_Val_MaskEdit = ""
        Me.txtRemotePath.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtRemotePath.Z_Val_Required = False
        Me.txtRemotePath.Z_Val_ShowErrorIcon = False
        Me.txtRemotePath.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtRemotePath.Z_Val_ValidText = Nothing
        Me.txtRemotePath.ZColumnName = "ftp_remote_path"
        Me.txtRemotePath.ZControlId = 0
        Me.txtRemotePath.ZDataType = Nothing
        Me.txtRemotePath.ZIsKey = False
        Me.txtRemotePath.ZNotesMiscKey = False
        Me.txtRemotePath.ZScreenPartId = 0
        Me.txtRemotePath.ZTableName = Nothing
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(80, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(770, 346)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.SwCheckBox2)
        Me.TabPage1.Controls.Add(Me.SwCheckBox1)
        Me.TabPage1.Controls.Add(Me.cmbStatus)
        Me.TabPage1.Controls.Add(Me.SwLabel11)
        Me.TabPage1.Controls.Add(Me.SwTextBox3)
        Me.TabPage1.Controls.Add(Me.SwLabel14)
        Me.TabPage1.Controls.Add(Me.SwTextBox2)
        Me.TabPage1.Controls.Add(Me.SwLabel13)
        Me.TabPage1.Controls.Add(Me.cmbSenderQualifyer)
        Me.TabPage1.Controls.Add(Me.SwLabel2)
        Me.TabPage1.Controls.Add(Me.cmbReceiverQualifyer)
        Me.TabPage1.Controls.Add(Me.SwLabel1)
        Me.TabPage1.Controls.Add(Me.txtClearinghousename)
        Me.TabPage1.Controls.Add(Me.cbTestMode)
        Me.TabPage1.Controls.Add(Me.txtReceiverCode)
        Me.TabPage1.Controls.Add(Me.SwLabel3)
        Me.TabPage1.Controls.Add(Me.SwLabel4)
        Me.TabPage1.Controls.Add(Me.txtSenderCode)
        Me.TabPage1.Controls.Add(Me.SwLabel12)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(762, 315)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General Settings"
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(212, 221)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(128, 26)
        Me.cmbStatus.TabIndex = 15
        Me.cmbStatus.ZColumnName = "status"
        Me.cmbStatus.ZComboBoxId = -11
        Me.cmbStatus.ZControlId = 0
        Me.cmbStatus.ZDataType = Nothing
        Me.cmbStatus.ZIsKey = False
        Me.cmbStatus.ZTableName = Nothing
        '
        'SwLabel11
        '
        Me.SwLabel11.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel11.Location = New System.Drawing.Point(8, 221)
        Me.SwLabel11.Name = "SwLabel11"
        Me.SwLabel11.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel11.TabIndex = 14
        Me.SwLabel11.Text = "Status: "
        Me.SwLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel11.ZControlId = 0
        '
        'SwTextBox3
        '
        Me.SwTextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.SwTextBox3.EnableSpellChecking = False
        Me.SwTextBox3.Location = New System.Drawing.Point(212, 191)
        Me.SwTextBox3.MaxLength = 10
        Me.SwTextBox3.Name = "SwTextBox3"
        Me.SwTextBox3.Size = New System.Drawing.Size(114, 24)
        Me.SwTextBox3.TabIndex = 13
        Me.SwTextBox3.Z_Val_FieldReference = Nothing
        Me.SwTextBox3.Z_Val_MaskEdit = ""
        Me.SwTextBox3.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.SwTextBox3.Z_Val_Required = False
        Me.SwTextBox3.Z_Val_ShowErrorIcon = False
        Me.SwTextBox3.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox3.Z_Val_ValidText = Nothing
        Me.SwTextBox3.ZColumnName = "password"
        Me.SwTextBox3.ZControlId = 0
        Me.SwTextBox3.ZDataType = ""
        Me.SwTextBox3.ZIsKey = False
        Me.SwTextBox3.ZNotesMiscKey = False
        Me.SwTextBox3.ZScreenPartId = 0
        Me.SwTextBox3.ZTableName = Nothing
        '
        'SwLabel14
        '
        Me.SwLabel14.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel14.Enabled = False
        Me.SwLabel14.Location = New System.Drawing.Point(8, 192)
        Me.SwLabel14.Name = "SwLabel14"
        Me.SwLabel14.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel14.TabIndex = 12
        Me.SwLabel14.Text = "Password:"
        Me.SwLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel14.ZControlId = 0
        '
        'SwTextBox2
        '
        Me.SwTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.SwTextBox2.EnableSpellChecking = False
        Me.SwTextBox2.Location = New System.Drawing.Point(212, 161)
        Me.SwTextBox2.MaxLength = 10
        Me.SwTextBox2.Name = "SwTextBox2"
        Me.SwTextBox2.Size = New System.Drawing.Size(114, 24)
        Me.SwTextBox2.TabIndex = 11
        Me.SwTextBox2.Z_Val_FieldReference = Nothing
        Me.SwTextBox2.Z_Val_MaskEdit = ""
        Me.SwTextBox2.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.SwTextBox2.Z_Val_Required = False
        Me.SwTextBox2.Z_Val_ShowErrorIcon = False
        Me.SwTextBox2.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox2.Z_Val_ValidText = Nothing
        Me.SwTextBox2.ZColumnName = "user_name"
        Me.SwTextBox2.ZControlId = 0
        Me.SwTextBox2.ZDataType = ""
        Me.SwTextBox2.ZIsKey = False
        Me.SwTextBox2.ZNotesMiscKey = False
        Me.SwTextBox2.ZScreenPartId = 0
        Me.SwTextBox2.ZTableName = Nothing
        '
        'SwLabel13
        '
        Me.SwLabel13.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel13.Enabled = False
        Me.SwLabel13.Location = New System.Drawing.Point(8, 162)
        Me.SwLabel13.Name = "SwLabel13"
        Me.SwLabel13.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel13.TabIndex = 10
        Me.SwLabel13.Text = "User Name:"
        Me.SwLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel13.ZControlId = 0
        '
        'cmbSenderQualifyer
        '
        Me.cmbSenderQualifyer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSenderQualifyer.Location = New System.Drawing.Point(214, 37)
        Me.cmbSenderQualifyer.Name = "cmbSenderQualifyer"
        Me.cmbSenderQualifyer.Size = New System.Drawing.Size(542, 26)
        Me.cmbSenderQualifyer.TabIndex = 3
        Me.cmbSenderQualifyer.ZColumnName = "interchange_sender_id"
        Me.cmbSenderQualifyer.ZComboBoxId = -119
        Me.cmbSenderQualifyer.ZControlId = 0
        Me.cmbSenderQualifyer.ZDataType = Nothing
        Me.cmbSenderQualifyer.ZIsKey = False
        Me.cmbSenderQualifyer.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(8, 40)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(145, 23)
        Me.SwLabel2.TabIndex = 2
        Me.SwLabel2.Text = "Sender Qualifier:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'cmbReceiverQualifyer
        '
        Me.cmbReceiverQualifyer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReceiverQualifyer.Location = New System.Drawing.Point(214, 99)
        Me.cmbReceiverQualifyer.Name = "cmbReceiverQualifyer"
        Me.cmbReceiverQualifyer.Size = New System.Drawing.Size(542, 26)
        Me.cmbReceiverQualifyer.TabIndex = 7
        Me.cmbReceiverQualifyer.ZColumnName = "interchange_receiver_id"
        Me.cmbReceiverQualifyer.ZComboBoxId = -119
        Me.cmbReceiverQualifyer.ZControlId = 0
        Me.cmbReceiverQualifyer.ZDataType = Nothing
        Me.cmbReceiverQualifyer.ZIsKey = False
        Me.cmbReceiverQualifyer.ZTableName = Nothing
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtFax)
        Me.TabPage2.Controls.Add(Me.txtPhone)
        Me.TabPage2.Controls.Add(Me.SwLabel6)
        Me.TabPage2.Controls.Add(Me.txtExt)
        Me.TabPage2.Controls.Add(Me.SwTextBox1)
        Me.TabPage2.Controls.Add(Me.txtContactName)
        Me.TabPage2.Controls.Add(Me.SwLabel21)
        Me.TabPage2.Controls.Add(Me.txtEmail)
        Me.TabPage2.Controls.Add(Me.SwLabel7)
        Me.TabPage2.Controls.Add(Me.SwLabel8)
        Me.TabPage2.Controls.Add(Me.SwLabel9)
        Me.TabPage2.Controls.Add(Me.SwLabel10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(762, 315)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contact Info"
        '
        'txtFax
        '
        Me.txtFax.EnableSpellChecking = False
        Me.txtFax.Location = New System.Drawing.Point(210, 73)
        Me.txtFax.MaxLength = 50
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(121, 24)
        Me.txtFax.TabIndex = 6
        Me.txtFax.Text = "(___) ___-____"
        Me.txtFax.Z_Val_FieldReference = Nothing
        Me.txtFax.Z_Val_MaskEdit = "(###) ###-####"
        Me.txtFax.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtFax.Z_Val_Required = False
        Me.txtFax.Z_Val_ShowErrorIcon = False
        Me.txtFax.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.CustomMaskEdit
        Me.txtFax.Z_Val_ValidText = Nothing
        Me.txtFax.ZColumnName = "fax"
        Me.txtFax.ZControlId = 0
        Me.txtFax.ZDataType = Nothing
        Me.txtFax.ZIsKey = False
        Me.txtFax.ZNotesMiscKey = False
        Me.txtFax.ZScreenPartId = 0
        Me.txtFax.ZTableName = Nothing
        '
        'txtPhone
        '
        Me.txtPhone.EnableSpellChecking = False
        Me.txtPhone.Location = New System.Drawing.Point(210, 43)
        Me.txtPhone.MaxLength = 50
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(121, 24)
        Me.txtPhone.TabIndex = 3
        Me.txtPhone.Text = "(___) ___-____"
        Me.txtPhone.Z_Val_FieldReference = Nothing
        Me.txtPhone.Z_Val_MaskEdit = "(###) ###-####"
        Me.txtPhone.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtPhone.Z_Val_Required = False
        Me.txtPhone.Z_Val_ShowErrorIcon = False
        Me.txtPhone.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.CustomMaskEdit
        Me.txtPhone.Z_Val_ValidText = Nothing
        Me.txtPhone.ZColumnName = "phone"
        Me.txtPhone.ZControlId = 0
        Me.txtPhone.ZDataType = Nothing
        Me.txtPhone.ZIsKey = False
        Me.txtPhone.ZNotesMiscKey = False
        Me.txtPhone.ZScreenPartId = 0
        Me.txtPhone.ZTableName = Nothing
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.EnableSpellChecking = False
        Me.txtEmail.Location = New System.Drawing.Point(210, 103)
        Me.txtEmail.MaxLength = 40
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(533, 24)
        Me.txtEmail.TabIndex = 8
        Me.txtEmail.Z_Val_FieldReference = Nothing
        Me.txtEmail.Z_Val_MaskEdit = ""
        Me.txtEmail.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.RegExPattern_None
        Me.txtEmail.Z_Val_Required = False
        Me.txtEmail.Z_Val_ShowErrorIcon = False
        Me.txtEmail.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtEmail.Z_Val_ValidText = Nothing
        Me.txtEmail.ZColumnName = "email"
        Me.txtEmail.ZControlId = 0
        Me.txtEmail.ZDataType = ""
        Me.txtEmail.ZIsKey = False
        Me.txtEmail.ZNotesMiscKey = False
        Me.txtEmail.ZScreenPartId = 0
        Me.txtEmail.ZTableName = Nothing
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.SwLabel15)
        Me.TabPage3.Controls.Add(Me.SwFileOpen2)
        Me.TabPage3.Controls.Add(Me.SwLabel16)
        Me.TabPage3.Controls.Add(Me.txtRemotePath)
        Me.TabPage3.Controls.Add(Me.SwLabel17)
        Me.TabPage3.Controls.Add(Me.SwLabel18)
        Me.TabPage3.Controls.Add(Me.SwLabel19)
        Me.TabPage3.Controls.Add(Me.txtFtpSite)
        Me.TabPage3.Controls.Add(Me.txtFtpUser)
        Me.TabPage3.Controls.Add(Me.txtFtpPort)
        Me.TabPage3.Controls.Add(Me.txtFtp)
        Me.TabPage3.Location = New System.Drawing.Point(4, 27)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(762, 315)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "FTP Settings"
        '
        'SwCheckBox1
        '
        Me.SwCheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.SwCheckBox1.Location = New System.Drawing.Point(211, 253)
        Me.SwCheckBox1.Name = "SwCheckBox1"
        Me.SwCheckBox1.Size = New System.Drawing.Size(394, 24)
        Me.SwCheckBox1.TabIndex = 19
        Me.SwCheckBox1.Text = "Do NOT put leading zeros in batch number"
        Me.SwCheckBox1.UseVisualStyleBackColor = False
        Me.SwCheckBox1.ZCheckedColor = 0
        Me.SwCheckBox1.ZColumnName = "no_leading_zeroes_batch"
        Me.SwCheckBox1.ZControlId = 0
        Me.SwCheckBox1.ZDatabaseValue = Nothing
        Me.SwCheckBox1.ZIsKey = False
        Me.SwCheckBox1.ZSaveValue = "Y"
        Me.SwCheckBox1.ZTableName = Nothing
        '
        'SwCheckBox2
        '
        Me.SwCheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.SwCheckBox2.Location = New System.Drawing.Point(211, 285)
        Me.SwCheckBox2.Name = "SwCheckBox2"
        Me.SwCheckBox2.Size = New System.Drawing.Size(383, 24)
        Me.SwCheckBox2.TabIndex = 20
        Me.SwCheckBox2.Text = "Trim trailing spaces from Sender Id and Receiver Id"
        Me.SwCheckBox2.UseVisualStyleBackColor = False
        Me.SwCheckBox2.ZCheckedColor = 0
        Me.SwCheckBox2.ZColumnName = "trim_trailing_spaces"
        Me.SwCheckBox2.ZControlId = 0
        Me.SwCheckBox2.ZDatabaseValue = Nothing
        Me.SwCheckBox2.ZIsKey = False
        Me.SwCheckBox2.ZSaveValue = "Y"
        Me.SwCheckBox2.ZTableName = Nothing
        '
        'EditClearingHouses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 346)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.SwFileOpen1)
        Me.Controls.Add(Me.txtExportFolderPath)
        Me.Controls.Add(Me.SwLabel20)
        Me.Controls.Add(Me.txtClearinghousesId)
        Me.Name = "EditClearingHouses"
        Me.Text = "Edit Clearinghouses"
        Me.ZTableName = "clearinghouses"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtClearinghousesId, 0)
        Me.Controls.SetChildIndex(Me.SwLabel20, 0)
        Me.Controls.SetChildIndex(Me.txtExportFolderPath, 0)
        Me.Controls.SetChildIndex(Me.SwFileOpen1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtClearinghousename As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtReceiverCode As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtContactName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtExt As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel6 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel7 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel8 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel9 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel10 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtClearinghousesId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel12 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtSenderCode As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel15 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel16 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel17 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel18 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel19 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtFtpSite As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtFtpUser As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtFtp As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtFtpPort As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel20 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwFileOpen1 As Melralin.Solutions.swWindowControls.swFileOpen
    Friend WithEvents txtExportFolderPath As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel21 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwTextBox1 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cbTestMode As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents SwFileOpen2 As Melralin.Solutions.swWindowControls.swFileOpen
    Friend WithEvents txtRemotePath As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SwTextBox3 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel14 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwTextBox2 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel13 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbSenderQualifyer As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbReceiverQualifyer As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents cmbStatus As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel11 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtFax As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtPhone As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtEmail As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwCheckBox2 As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents SwCheckBox1 As Melralin.Solutions.swWindowControls.swCheckBox
End Class
