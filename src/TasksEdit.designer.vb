<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TasksEdit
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
        Me.txtTaskId = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.cmbStatus = New Melralin.Solutions.swWindowControls.swComboBox()
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwTextBox13 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwTextBox17 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtExternalTaskId = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.lblDate = New Melralin.Solutions.swWindowControls.swLabel()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 262)
        '
        'txtTaskId
        '
        Me.txtTaskId.Location = New System.Drawing.Point(382, 230)
        Me.txtTaskId.MaxLength = 14
        Me.txtTaskId.Name = "txtTaskId"
        Me.txtTaskId.Size = New System.Drawing.Size(59, 24)
        Me.txtTaskId.TabIndex = 7
        Me.txtTaskId.Visible = False
        Me.txtTaskId.Z_Val_FieldReference = Nothing
        Me.txtTaskId.Z_Val_MaskEdit = ""
        Me.txtTaskId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtTaskId.Z_Val_Required = False
        Me.txtTaskId.Z_Val_ShowErrorIcon = False
        Me.txtTaskId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtTaskId.Z_Val_ValidText = Nothing
        Me.txtTaskId.ZColumnName = "task_id"
        Me.txtTaskId.ZControlId = 0
        Me.txtTaskId.ZDataType = "Number"
        Me.txtTaskId.ZIsKey = True
        Me.txtTaskId.ZNotesMiscKey = False
        Me.txtTaskId.ZScreenPartId = 0
        Me.txtTaskId.ZTableName = Nothing
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(160, 230)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(121, 26)
        Me.cmbStatus.TabIndex = 5
        Me.cmbStatus.ZColumnName = "status"
        Me.cmbStatus.ZComboBoxId = -55
        Me.cmbStatus.ZControlId = 0
        Me.cmbStatus.ZDataType = Nothing
        Me.cmbStatus.ZIsKey = False
        Me.cmbStatus.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(97, 230)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel3.TabIndex = 4
        Me.SwLabel3.Text = "Status:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'SwTextBox13
        '
        Me.SwTextBox13.BackColor = System.Drawing.SystemColors.Window
        Me.SwTextBox13.Location = New System.Drawing.Point(100, 65)
        Me.SwTextBox13.MaxLength = 300
        Me.SwTextBox13.Multiline = True
        Me.SwTextBox13.Name = "SwTextBox13"
        Me.SwTextBox13.ReadOnly = True
        Me.SwTextBox13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SwTextBox13.Size = New System.Drawing.Size(360, 159)
        Me.SwTextBox13.TabIndex = 3
        Me.SwTextBox13.Z_Val_FieldReference = Nothing
        Me.SwTextBox13.Z_Val_MaskEdit = ""
        Me.SwTextBox13.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.SwTextBox13.Z_Val_Required = False
        Me.SwTextBox13.Z_Val_ShowErrorIcon = False
        Me.SwTextBox13.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox13.Z_Val_ValidText = Nothing
        Me.SwTextBox13.ZColumnName = "task_message"
        Me.SwTextBox13.ZControlId = 0
        Me.SwTextBox13.ZDataType = "Text"
        Me.SwTextBox13.ZIsKey = False
        Me.SwTextBox13.ZNotesMiscKey = False
        Me.SwTextBox13.ZScreenPartId = 0
        Me.SwTextBox13.ZTableName = Nothing
        '
        'SwTextBox17
        '
        Me.SwTextBox17.BackColor = System.Drawing.SystemColors.Window
        Me.SwTextBox17.Location = New System.Drawing.Point(100, 35)
        Me.SwTextBox17.MaxLength = 100
        Me.SwTextBox17.Name = "SwTextBox17"
        Me.SwTextBox17.ReadOnly = True
        Me.SwTextBox17.Size = New System.Drawing.Size(360, 24)
        Me.SwTextBox17.TabIndex = 2
        Me.SwTextBox17.Z_Val_FieldReference = Nothing
        Me.SwTextBox17.Z_Val_MaskEdit = ""
        Me.SwTextBox17.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.SwTextBox17.Z_Val_Required = False
        Me.SwTextBox17.Z_Val_ShowErrorIcon = False
        Me.SwTextBox17.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox17.Z_Val_ValidText = Nothing
        Me.SwTextBox17.ZColumnName = "type_name"
        Me.SwTextBox17.ZControlId = 0
        Me.SwTextBox17.ZDataType = ""
        Me.SwTextBox17.ZIsKey = False
        Me.SwTextBox17.ZNotesMiscKey = False
        Me.SwTextBox17.ZScreenPartId = 0
        Me.SwTextBox17.ZTableName = Nothing
        '
        'txtExternalTaskId
        '
        Me.txtExternalTaskId.Location = New System.Drawing.Point(317, 230)
        Me.txtExternalTaskId.MaxLength = 14
        Me.txtExternalTaskId.Name = "txtExternalTaskId"
        Me.txtExternalTaskId.Size = New System.Drawing.Size(59, 24)
        Me.txtExternalTaskId.TabIndex = 6
        Me.txtExternalTaskId.Visible = False
        Me.txtExternalTaskId.Z_Val_FieldReference = Nothing
        Me.txtExternalTaskId.Z_Val_MaskEdit = ""
        Me.txtExternalTaskId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtExternalTaskId.Z_Val_Required = False
        Me.txtExternalTaskId.Z_Val_ShowErrorIcon = False
        Me.txtExternalTaskId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtExternalTaskId.Z_Val_ValidText = Nothing
        Me.txtExternalTaskId.ZColumnName = "external_task_id"
        Me.txtExternalTaskId.ZControlId = 0
        Me.txtExternalTaskId.ZDataType = "Number"
        Me.txtExternalTaskId.ZIsKey = True
        Me.txtExternalTaskId.ZNotesMiscKey = False
        Me.txtExternalTaskId.ZScreenPartId = 0
        Me.txtExternalTaskId.ZTableName = Nothing
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(97, 8)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel1.TabIndex = 0
        Me.SwLabel1.Text = "Date:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Location = New System.Drawing.Point(136, 8)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(100, 23)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDate.ZControlId = 0
        '
        'TasksEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 262)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.txtExternalTaskId)
        Me.Controls.Add(Me.SwTextBox17)
        Me.Controls.Add(Me.SwTextBox13)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.txtTaskId)
        Me.Name = "TasksEdit"
        Me.Text = "TaskEdit"
        Me.ZTableName = "scheduler_tasks"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtTaskId, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.cmbStatus, 0)
        Me.Controls.SetChildIndex(Me.SwTextBox13, 0)
        Me.Controls.SetChildIndex(Me.SwTextBox17, 0)
        Me.Controls.SetChildIndex(Me.txtExternalTaskId, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.lblDate, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTaskId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cmbStatus As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwTextBox13 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwTextBox17 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtExternalTaskId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblDate As Melralin.Solutions.swWindowControls.swLabel
End Class
