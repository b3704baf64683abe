<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridFormsEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtDescription As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtFormId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label17 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtOffset As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label18 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtLinesPerPage As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label16 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtBottomMargin As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label15 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtRightMargin As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label14 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtTopMargin As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label13 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtLeftMargin As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents Label12 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtFontSize As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cmbStatus As Melralin.Solutions.swWindowControls.swComboBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbStatus = New Melralin.Solutions.swWindowControls.swComboBox
        Me.txtDescription = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtFormId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label17 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtOffset = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label18 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtLinesPerPage = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label16 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtBottomMargin = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label15 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtRightMargin = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label14 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtTopMargin = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label13 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtLeftMargin = New Melralin.Solutions.swWindowControls.swTextBox
        Me.Label12 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtFontSize = New Melralin.Solutions.swWindowControls.swTextBox
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 299)
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(86, 264)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel3.TabIndex = 16
        Me.SwLabel3.Text = "Status:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(211, 264)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(121, 26)
        Me.cmbStatus.TabIndex = 17
        Me.cmbStatus.ZColumnName = "status"
        Me.cmbStatus.ZComboBoxId = -11
        Me.cmbStatus.ZControlId = 0
        Me.cmbStatus.ZDataType = Nothing
        Me.cmbStatus.ZIsKey = False
        Me.cmbStatus.ZTableName = Nothing
        '
        'txtDescription
        '
        Me.txtDescription.EnableSpellChecking = False
        Me.txtDescription.Location = New System.Drawing.Point(211, 21)
        Me.txtDescription.MaxLength = 60
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(344, 24)
        Me.txtDescription.TabIndex = 1
        Me.txtDescription.Z_Val_FieldReference = Nothing
        Me.txtDescription.Z_Val_MaskEdit = ""
        Me.txtDescription.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtDescription.Z_Val_Required = False
        Me.txtDescription.Z_Val_ShowErrorIcon = False
        Me.txtDescription.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.All
        Me.txtDescription.Z_Val_ValidText = Nothing
        Me.txtDescription.ZColumnName = "form_name"
        Me.txtDescription.ZControlId = 0
        Me.txtDescription.ZDataType = Nothing
        Me.txtDescription.ZIsKey = False
        Me.txtDescription.ZNotesMiscKey = False
        Me.txtDescription.ZScreenPartId = 0
        Me.txtDescription.ZTableName = Nothing
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(86, 21)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel1.TabIndex = 0
        Me.SwLabel1.Text = "Description:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'txtFormId
        '
        Me.txtFormId.EnableSpellChecking = False
        Me.txtFormId.Location = New System.Drawing.Point(491, 89)
        Me.txtFormId.MaxLength = 14
        Me.txtFormId.Name = "txtFormId"
        Me.txtFormId.Size = New System.Drawing.Size(59, 24)
        Me.txtFormId.TabIndex = 21
        Me.txtFormId.Visible = False
        Me.txtFormId.Z_Val_FieldReference = Nothing
        Me.txtFormId.Z_Val_MaskEdit = ""
        Me.txtFormId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtFormId.Z_Val_Required = False
        Me.txtFormId.Z_Val_ShowErrorIcon = False
        Me.txtFormId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.All
        Me.txtFormId.Z_Val_ValidText = Nothing
        Me.txtFormId.ZColumnName = "form_id"
        Me.txtFormId.ZControlId = 0
        Me.txtFormId.ZDataType = "Number"
        Me.txtFormId.ZIsKey = True
        Me.txtFormId.ZNotesMiscKey = False
        Me.txtFormId.ZScreenPartId = 0
        Me.txtFormId.ZTableName = Nothing
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(86, 234)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 23)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Offset:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.ZControlId = 0
        '
        'txtOffset
        '
        Me.txtOffset.EnableSpellChecking = False
        Me.txtOffset.Location = New System.Drawing.Point(211, 233)
        Me.txtOffset.MaxLength = 5
        Me.txtOffset.Name = "txtOffset"
        Me.txtOffset.Size = New System.Drawing.Size(43, 24)
        Me.txtOffset.TabIndex = 15
        Me.txtOffset.Text = "0"
        Me.txtOffset.Z_Val_FieldReference = Nothing
        Me.txtOffset.Z_Val_MaskEdit = ""
        Me.txtOffset.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtOffset.Z_Val_Required = False
        Me.txtOffset.Z_Val_ShowErrorIcon = False
        Me.txtOffset.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtOffset.Z_Val_ValidText = "0123456789."
        Me.txtOffset.ZColumnName = "offset"
        Me.txtOffset.ZControlId = 0
        Me.txtOffset.ZDataType = "Decimal"
        Me.txtOffset.ZIsKey = False
        Me.txtOffset.ZNotesMiscKey = False
        Me.txtOffset.ZScreenPartId = 0
        Me.txtOffset.ZTableName = Nothing
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(86, 204)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(126, 23)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Lines Per Page:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.ZControlId = 0
        '
        'txtLinesPerPage
        '
        Me.txtLinesPerPage.EnableSpellChecking = False
        Me.txtLinesPerPage.Location = New System.Drawing.Point(211, 203)
        Me.txtLinesPerPage.MaxLength = 4
        Me.txtLinesPerPage.Name = "txtLinesPerPage"
        Me.txtLinesPerPage.Size = New System.Drawing.Size(43, 24)
        Me.txtLinesPerPage.TabIndex = 13
        Me.txtLinesPerPage.Text = "0"
        Me.txtLinesPerPage.Z_Val_FieldReference = Nothing
        Me.txtLinesPerPage.Z_Val_MaskEdit = ""
        Me.txtLinesPerPage.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtLinesPerPage.Z_Val_Required = False
        Me.txtLinesPerPage.Z_Val_ShowErrorIcon = False
        Me.txtLinesPerPage.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtLinesPerPage.Z_Val_ValidText = "0123456789."
        Me.txtLinesPerPage.ZColumnName = "lines_per_page"
        Me.txtLinesPerPage.ZControlId = 0
        Me.txtLinesPerPage.ZDataType = "Decimal"
        Me.txtLinesPerPage.ZIsKey = False
        Me.txtLinesPerPage.ZNotesMiscKey = False
        Me.txtLinesPerPage.ZScreenPartId = 0
        Me.txtLinesPerPage.ZTableName = Nothing
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(86, 174)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(114, 23)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Bottom Margin:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.ZControlId = 0
        '
        'txtBottomMargin
        '
        Me.txtBottomMargin.EnableSpellChecking = False
        Me.txtBottomMargin.Location = New System.Drawing.Point(211, 173)
        Me.txtBottomMargin.MaxLength = 4
        Me.txtBottomMargin.Name = "txtBottomMargin"
        Me.txtBottomMargin.Size = New System.Drawing.Size(43, 24)
        Me.txtBottomMargin.TabIndex = 11
        Me.txtBottomMargin.Text = "0"
        Me.txtBottomMargin.Z_Val_FieldReference = Nothing
        Me.txtBottomMargin.Z_Val_MaskEdit = ""
        Me.txtBottomMargin.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtBottomMargin.Z_Val_Required = False
        Me.txtBottomMargin.Z_Val_ShowErrorIcon = False
        Me.txtBottomMargin.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtBottomMargin.Z_Val_ValidText = "0123456789."
        Me.txtBottomMargin.ZColumnName = "bottom_margin"
        Me.txtBottomMargin.ZControlId = 0
        Me.txtBottomMargin.ZDataType = "Decimal"
        Me.txtBottomMargin.ZIsKey = False
        Me.txtBottomMargin.ZNotesMiscKey = False
        Me.txtBottomMargin.ZScreenPartId = 0
        Me.txtBottomMargin.ZTableName = Nothing
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(86, 144)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(114, 23)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Right Margin:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.ZControlId = 0
        '
        'txtRightMargin
        '
        Me.txtRightMargin.EnableSpellChecking = False
        Me.txtRightMargin.Location = New System.Drawing.Point(211, 143)
        Me.txtRightMargin.MaxLength = 4
        Me.txtRightMargin.Name = "txtRightMargin"
        Me.txtRightMargin.Size = New System.Drawing.Size(43, 24)
        Me.txtRightMargin.TabIndex = 9
        Me.txtRightMargin.Text = "0"
        Me.txtRightMargin.Z_Val_FieldReference = Nothing
        Me.txtRightMargin.Z_Val_MaskEdit = ""
        Me.txtRightMargin.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtRightMargin.Z_Val_Required = False
        Me.txtRightMargin.Z_Val_ShowErrorIcon = False
        Me.txtRightMargin.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtRightMargin.Z_Val_ValidText = "0123456789."
        Me.txtRightMargin.ZColumnName = "right_margin"
        Me.txtRightMargin.ZControlId = 0
        Me.txtRightMargin.ZDataType = "Decimal"
        Me.txtRightMargin.ZIsKey = False
        Me.txtRightMargin.ZNotesMiscKey = False
        Me.txtRightMargin.ZScreenPartId = 0
        Me.txtRightMargin.ZTableName = Nothing
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(86, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 23)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Top Margin:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.ZControlId = 0
        '
        'txtTopMargin
        '
        Me.txtTopMargin.EnableSpellChecking = False
        Me.txtTopMargin.Location = New System.Drawing.Point(211, 114)
        Me.txtTopMargin.MaxLength = 4
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Size = New System.Drawing.Size(43, 24)
        Me.txtTopMargin.TabIndex = 7
        Me.txtTopMargin.Text = "0"
        Me.txtTopMargin.Z_Val_FieldReference = Nothing
        Me.txtTopMargin.Z_Val_MaskEdit = ""
        Me.txtTopMargin.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtTopMargin.Z_Val_Required = False
        Me.txtTopMargin.Z_Val_ShowErrorIcon = False
        Me.txtTopMargin.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtTopMargin.Z_Val_ValidText = "0123456789."
        Me.txtTopMargin.ZColumnName = "top_margin"
        Me.txtTopMargin.ZControlId = 0
        Me.txtTopMargin.ZDataType = "Decimal"
        Me.txtTopMargin.ZIsKey = False
        Me.txtTopMargin.ZNotesMiscKey = False
        Me.txtTopMargin.ZScreenPartId = 0
        Me.txtTopMargin.ZTableName = Nothing
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(86, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(114, 23)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Left Margin:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.ZControlId = 0
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.EnableSpellChecking = False
        Me.txtLeftMargin.Location = New System.Drawing.Point(211, 84)
        Me.txtLeftMargin.MaxLength = 4
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Size = New System.Drawing.Size(43, 24)
        Me.txtLeftMargin.TabIndex = 5
        Me.txtLeftMargin.Text = "0"
        Me.txtLeftMargin.Z_Val_FieldReference = Nothing
        Me.txtLeftMargin.Z_Val_MaskEdit = ""
        Me.txtLeftMargin.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtLeftMargin.Z_Val_Required = False
        Me.txtLeftMargin.Z_Val_ShowErrorIcon = False
        Me.txtLeftMargin.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtLeftMargin.Z_Val_ValidText = "0123456789."
        Me.txtLeftMargin.ZColumnName = "left_margin"
        Me.txtLeftMargin.ZControlId = 0
        Me.txtLeftMargin.ZDataType = "Decimal"
        Me.txtLeftMargin.ZIsKey = False
        Me.txtLeftMargin.ZNotesMiscKey = False
        Me.txtLeftMargin.ZScreenPartId = 0
        Me.txtLeftMargin.ZTableName = Nothing
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(86, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 23)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Font Size:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.ZControlId = 0
        '
        'txtFontSize
        '
        Me.txtFontSize.EnableSpellChecking = False
        Me.txtFontSize.Location = New System.Drawing.Point(211, 51)
        Me.txtFontSize.MaxLength = 5
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(43, 24)
        Me.txtFontSize.TabIndex = 3
        Me.txtFontSize.Text = "0"
        Me.txtFontSize.Z_Val_FieldReference = Nothing
        Me.txtFontSize.Z_Val_MaskEdit = ""
        Me.txtFontSize.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtFontSize.Z_Val_Required = False
        Me.txtFontSize.Z_Val_ShowErrorIcon = False
        Me.txtFontSize.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Custom
        Me.txtFontSize.Z_Val_ValidText = "0123456789."
        Me.txtFontSize.ZColumnName = "font_size"
        Me.txtFontSize.ZControlId = 0
        Me.txtFontSize.ZDataType = "Decimal"
        Me.txtFontSize.ZIsKey = False
        Me.txtFontSize.ZNotesMiscKey = False
        Me.txtFontSize.ZScreenPartId = 0
        Me.txtFontSize.ZTableName = ""
        '
        'GridFormsEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(562, 299)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtOffset)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtLinesPerPage)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtBottomMargin)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtRightMargin)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtTopMargin)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtLeftMargin)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtFontSize)
        Me.Controls.Add(Me.txtFormId)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.SwLabel3)
        Me.Name = "GridFormsEdit"
        Me.Text = "Forms Edit"
        Me.ZTableName = "grid_forms"
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.cmbStatus, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.txtDescription, 0)
        Me.Controls.SetChildIndex(Me.txtFormId, 0)
        Me.Controls.SetChildIndex(Me.txtFontSize, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.txtLeftMargin, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.txtTopMargin, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.txtRightMargin, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.txtBottomMargin, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.txtLinesPerPage, 0)
        Me.Controls.SetChildIndex(Me.Label18, 0)
        Me.Controls.SetChildIndex(Me.txtOffset, 0)
        Me.Controls.SetChildIndex(Me.Label17, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
