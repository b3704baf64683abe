<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeBlocksEdit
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
        Me.txtTimeBlockID = New Melralin.Solutions.swWindowControls.swTextBox
        Me.cmbStatus = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtDescription = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbWeekDays = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbTimeBlockColor = New Melralin.Solutions.swColorPicker.ColorPicker
        Me.SwLabel34 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbStartTime = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cmbEndTime = New Melralin.Solutions.swWindowControls.swComboBox
        Me.txtColorName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 345)
        '
        'txtTimeBlockID
        '
        Me.txtTimeBlockID.EnableSpellChecking = False
        Me.txtTimeBlockID.Location = New System.Drawing.Point(336, 256)
        Me.txtTimeBlockID.MaxLength = 14
        Me.txtTimeBlockID.Name = "txtTimeBlockID"
        Me.txtTimeBlockID.Size = New System.Drawing.Size(59, 24)
        Me.txtTimeBlockID.TabIndex = 7
        Me.txtTimeBlockID.Visible = False
        Me.txtTimeBlockID.Z_Val_FieldReference = Nothing
        Me.txtTimeBlockID.Z_Val_MaskEdit = ""
        Me.txtTimeBlockID.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtTimeBlockID.Z_Val_Required = False
        Me.txtTimeBlockID.Z_Val_ShowErrorIcon = False
        Me.txtTimeBlockID.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtTimeBlockID.Z_Val_ValidText = Nothing
        Me.txtTimeBlockID.ZColumnName = "time_block_id"
        Me.txtTimeBlockID.ZControlId = 0
        Me.txtTimeBlockID.ZDataType = "Number"
        Me.txtTimeBlockID.ZIsKey = True
        Me.txtTimeBlockID.ZNotesMiscKey = False
        Me.txtTimeBlockID.ZScreenPartId = 0
        Me.txtTimeBlockID.ZTableName = Nothing
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(100, 310)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(208, 26)
        Me.cmbStatus.TabIndex = 5
        Me.cmbStatus.ZColumnName = "status"
        Me.cmbStatus.ZComboBoxId = -11
        Me.cmbStatus.ZControlId = 0
        Me.cmbStatus.ZDataType = Nothing
        Me.cmbStatus.ZIsKey = False
        Me.cmbStatus.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(97, 284)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel3.TabIndex = 4
        Me.SwLabel3.Text = "Status:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.EnableSpellChecking = False
        Me.txtDescription.Location = New System.Drawing.Point(100, 35)
        Me.txtDescription.MaxLength = 40
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(360, 24)
        Me.txtDescription.TabIndex = 0
        Me.txtDescription.Z_Val_FieldReference = Nothing
        Me.txtDescription.Z_Val_MaskEdit = ""
        Me.txtDescription.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtDescription.Z_Val_Required = False
        Me.txtDescription.Z_Val_ShowErrorIcon = False
        Me.txtDescription.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtDescription.Z_Val_ValidText = Nothing
        Me.txtDescription.ZColumnName = "description"
        Me.txtDescription.ZControlId = 0
        Me.txtDescription.ZDataType = ""
        Me.txtDescription.ZIsKey = False
        Me.txtDescription.ZNotesMiscKey = False
        Me.txtDescription.ZScreenPartId = 0
        Me.txtDescription.ZTableName = Nothing
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(97, 8)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(100, 23)
        Me.SwLabel1.TabIndex = 0
        Me.SwLabel1.Text = "Description:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(97, 62)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(154, 23)
        Me.SwLabel2.TabIndex = 14
        Me.SwLabel2.Text = "Day Of The Week:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'cmbWeekDays
        '
        Me.cmbWeekDays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeekDays.Location = New System.Drawing.Point(100, 88)
        Me.cmbWeekDays.Name = "cmbWeekDays"
        Me.cmbWeekDays.Size = New System.Drawing.Size(360, 26)
        Me.cmbWeekDays.TabIndex = 1
        Me.cmbWeekDays.ZColumnName = "week_day"
        Me.cmbWeekDays.ZComboBoxId = -143
        Me.cmbWeekDays.ZControlId = 0
        Me.cmbWeekDays.ZDataType = Nothing
        Me.cmbWeekDays.ZIsKey = False
        Me.cmbWeekDays.ZTableName = Nothing
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(97, 117)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(154, 23)
        Me.SwLabel4.TabIndex = 83
        Me.SwLabel4.Text = "Start Time:"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel4.ZControlId = 0
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(97, 172)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.Size = New System.Drawing.Size(154, 23)
        Me.SwLabel5.TabIndex = 84
        Me.SwLabel5.Text = "End Time:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel5.ZControlId = 0
        '
        'cmbTimeBlockColor
        '
        Me.cmbTimeBlockColor.Appearance = Melralin.Solutions.swColorPicker.ColorPicker.ColorPickerAppearance.Classic
        Me.cmbTimeBlockColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTimeBlockColor.Location = New System.Drawing.Point(100, 256)
        Me.cmbTimeBlockColor.Name = "cmbTimeBlockColor"
        Me.cmbTimeBlockColor.Size = New System.Drawing.Size(208, 26)
        Me.cmbTimeBlockColor.TabIndex = 4
        '
        'SwLabel34
        '
        Me.SwLabel34.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel34.Location = New System.Drawing.Point(97, 230)
        Me.SwLabel34.Name = "SwLabel34"
        Me.SwLabel34.Size = New System.Drawing.Size(211, 23)
        Me.SwLabel34.TabIndex = 85
        Me.SwLabel34.Text = "Time Block Color Code:"
        Me.SwLabel34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel34.ZControlId = 0
        '
        'cmbStartTime
        '
        Me.cmbStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartTime.Location = New System.Drawing.Point(100, 143)
        Me.cmbStartTime.Name = "cmbStartTime"
        Me.cmbStartTime.Size = New System.Drawing.Size(360, 26)
        Me.cmbStartTime.TabIndex = 86
        Me.cmbStartTime.ZColumnName = "start_time"
        Me.cmbStartTime.ZComboBoxId = -131
        Me.cmbStartTime.ZControlId = 0
        Me.cmbStartTime.ZDataType = "String"
        Me.cmbStartTime.ZIsKey = False
        Me.cmbStartTime.ZTableName = Nothing
        '
        'cmbEndTime
        '
        Me.cmbEndTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEndTime.Location = New System.Drawing.Point(100, 198)
        Me.cmbEndTime.Name = "cmbEndTime"
        Me.cmbEndTime.Size = New System.Drawing.Size(360, 26)
        Me.cmbEndTime.TabIndex = 87
        Me.cmbEndTime.ZColumnName = "end_time"
        Me.cmbEndTime.ZComboBoxId = -131
        Me.cmbEndTime.ZControlId = 0
        Me.cmbEndTime.ZDataType = "String"
        Me.cmbEndTime.ZIsKey = False
        Me.cmbEndTime.ZTableName = Nothing
        '
        'txtColorName
        '
        Me.txtColorName.EnableSpellChecking = False
        Me.txtColorName.Location = New System.Drawing.Point(401, 256)
        Me.txtColorName.MaxLength = 14
        Me.txtColorName.Name = "txtColorName"
        Me.txtColorName.Size = New System.Drawing.Size(59, 24)
        Me.txtColorName.TabIndex = 88
        Me.txtColorName.Z_Val_FieldReference = Nothing
        Me.txtColorName.Z_Val_MaskEdit = ""
        Me.txtColorName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtColorName.Z_Val_Required = False
        Me.txtColorName.Z_Val_ShowErrorIcon = False
        Me.txtColorName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtColorName.Z_Val_ValidText = Nothing
        Me.txtColorName.ZColumnName = "color_code"
        Me.txtColorName.ZControlId = 0
        Me.txtColorName.ZDataType = ""
        Me.txtColorName.ZIsKey = False
        Me.txtColorName.ZNotesMiscKey = False
        Me.txtColorName.ZScreenPartId = 0
        Me.txtColorName.ZTableName = Nothing
        '
        'TimeBlocksEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 345)
        Me.Controls.Add(Me.txtColorName)
        Me.Controls.Add(Me.cmbEndTime)
        Me.Controls.Add(Me.cmbStartTime)
        Me.Controls.Add(Me.cmbTimeBlockColor)
        Me.Controls.Add(Me.SwLabel34)
        Me.Controls.Add(Me.SwLabel5)
        Me.Controls.Add(Me.SwLabel4)
        Me.Controls.Add(Me.cmbWeekDays)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.txtTimeBlockID)
        Me.Name = "TimeBlocksEdit"
        Me.Text = "Custom Time Blocks Edit"
        Me.ZTableName = "scheduler_time_blocks"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtTimeBlockID, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.cmbStatus, 0)
        Me.Controls.SetChildIndex(Me.txtDescription, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.cmbWeekDays, 0)
        Me.Controls.SetChildIndex(Me.SwLabel4, 0)
        Me.Controls.SetChildIndex(Me.SwLabel5, 0)
        Me.Controls.SetChildIndex(Me.SwLabel34, 0)
        Me.Controls.SetChildIndex(Me.cmbTimeBlockColor, 0)
        Me.Controls.SetChildIndex(Me.cmbStartTime, 0)
        Me.Controls.SetChildIndex(Me.cmbEndTime, 0)
        Me.Controls.SetChildIndex(Me.txtColorName, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTimeBlockID As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cmbStatus As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtDescription As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbWeekDays As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel5 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbTimeBlockColor As Melralin.Solutions.swColorPicker.ColorPicker
    Friend WithEvents SwLabel34 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbStartTime As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents cmbEndTime As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents txtColorName As Melralin.Solutions.swWindowControls.swTextBox

End Class
