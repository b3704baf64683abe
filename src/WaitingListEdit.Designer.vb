<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitingListEdit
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
        Me.txtWaitingListId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtComments = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtPatientName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblDate = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbSearch = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.txtPatientId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtEntryDate = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtPhone = New Melralin.Solutions.swWindowControls.swTextBox
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbSearch)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 296)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbSearch, 0)
        '
        'txtWaitingListId
        '
        Me.txtWaitingListId.Location = New System.Drawing.Point(382, 230)
        Me.txtWaitingListId.MaxLength = 14
        Me.txtWaitingListId.Name = "txtWaitingListId"
        Me.txtWaitingListId.Size = New System.Drawing.Size(59, 24)
        Me.txtWaitingListId.TabIndex = 7
        Me.txtWaitingListId.Visible = False
        Me.txtWaitingListId.Z_Val_FieldReference = Nothing
        Me.txtWaitingListId.Z_Val_MaskEdit = ""
        Me.txtWaitingListId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoCheck
        Me.txtWaitingListId.Z_Val_Required = False
        Me.txtWaitingListId.Z_Val_ShowErrorIcon = False
        Me.txtWaitingListId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoCheck
        Me.txtWaitingListId.Z_Val_ValidText = Nothing
        Me.txtWaitingListId.ZColumnName = "waiting_list_id"
        Me.txtWaitingListId.ZControlId = 0
        Me.txtWaitingListId.ZDataType = "Number"
        Me.txtWaitingListId.ZIsKey = True
        Me.txtWaitingListId.ZNotesMiscKey = False
        Me.txtWaitingListId.ZScreenPartId = 0
        Me.txtWaitingListId.ZTableName = Nothing
        '
        'txtComments
        '
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Location = New System.Drawing.Point(100, 103)
        Me.txtComments.MaxLength = 300
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(360, 185)
        Me.txtComments.TabIndex = 3
        Me.txtComments.Z_Val_FieldReference = Nothing
        Me.txtComments.Z_Val_MaskEdit = ""
        Me.txtComments.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoCheck
        Me.txtComments.Z_Val_Required = False
        Me.txtComments.Z_Val_ShowErrorIcon = False
        Me.txtComments.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoCheck
        Me.txtComments.Z_Val_ValidText = Nothing
        Me.txtComments.ZColumnName = "comment"
        Me.txtComments.ZControlId = 0
        Me.txtComments.ZDataType = "Text"
        Me.txtComments.ZIsKey = False
        Me.txtComments.ZNotesMiscKey = False
        Me.txtComments.ZScreenPartId = 0
        Me.txtComments.ZTableName = Nothing
        '
        'txtPatientName
        '
        Me.txtPatientName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatientName.Location = New System.Drawing.Point(100, 35)
        Me.txtPatientName.MaxLength = 100
        Me.txtPatientName.Name = "txtPatientName"
        Me.txtPatientName.ReadOnly = True
        Me.txtPatientName.Size = New System.Drawing.Size(360, 24)
        Me.txtPatientName.TabIndex = 2
        Me.txtPatientName.Z_Val_FieldReference = Nothing
        Me.txtPatientName.Z_Val_MaskEdit = ""
        Me.txtPatientName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoCheck
        Me.txtPatientName.Z_Val_Required = False
        Me.txtPatientName.Z_Val_ShowErrorIcon = False
        Me.txtPatientName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoCheck
        Me.txtPatientName.Z_Val_ValidText = Nothing
        Me.txtPatientName.ZColumnName = ""
        Me.txtPatientName.ZControlId = 0
        Me.txtPatientName.ZDataType = ""
        Me.txtPatientName.ZIsKey = False
        Me.txtPatientName.ZNotesMiscKey = False
        Me.txtPatientName.ZScreenPartId = 0
        Me.txtPatientName.ZTableName = Nothing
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
        'pbSearch
        '
        Me.pbSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbSearch.Location = New System.Drawing.Point(8, 186)
        Me.pbSearch.Name = "pbSearch"
        Me.pbSearch.Size = New System.Drawing.Size(64, 64)
        Me.pbSearch.TabIndex = 4
        Me.pbSearch.Text = "Search"
        Me.pbSearch.ZControlId = 0
        '
        'txtPatientId
        '
        Me.txtPatientId.Location = New System.Drawing.Point(304, 230)
        Me.txtPatientId.MaxLength = 14
        Me.txtPatientId.Name = "txtPatientId"
        Me.txtPatientId.Size = New System.Drawing.Size(59, 24)
        Me.txtPatientId.TabIndex = 8
        Me.txtPatientId.Visible = False
        Me.txtPatientId.Z_Val_FieldReference = Nothing
        Me.txtPatientId.Z_Val_MaskEdit = ""
        Me.txtPatientId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoCheck
        Me.txtPatientId.Z_Val_Required = False
        Me.txtPatientId.Z_Val_ShowErrorIcon = False
        Me.txtPatientId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoCheck
        Me.txtPatientId.Z_Val_ValidText = Nothing
        Me.txtPatientId.ZColumnName = "patient_id"
        Me.txtPatientId.ZControlId = 0
        Me.txtPatientId.ZDataType = "Number"
        Me.txtPatientId.ZIsKey = False
        Me.txtPatientId.ZNotesMiscKey = False
        Me.txtPatientId.ZScreenPartId = 0
        Me.txtPatientId.ZTableName = Nothing
        '
        'txtEntryDate
        '
        Me.txtEntryDate.Location = New System.Drawing.Point(269, 7)
        Me.txtEntryDate.MaxLength = 50
        Me.txtEntryDate.Name = "txtEntryDate"
        Me.txtEntryDate.Size = New System.Drawing.Size(94, 24)
        Me.txtEntryDate.TabIndex = 186
        Me.txtEntryDate.Visible = False
        Me.txtEntryDate.Z_Val_FieldReference = Nothing
        Me.txtEntryDate.Z_Val_MaskEdit = ""
        Me.txtEntryDate.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoCheck
        Me.txtEntryDate.Z_Val_Required = False
        Me.txtEntryDate.Z_Val_ShowErrorIcon = False
        Me.txtEntryDate.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoCheck
        Me.txtEntryDate.Z_Val_ValidText = Nothing
        Me.txtEntryDate.ZColumnName = "entry_dt"
        Me.txtEntryDate.ZControlId = 0
        Me.txtEntryDate.ZDataType = ""
        Me.txtEntryDate.ZIsKey = False
        Me.txtEntryDate.ZNotesMiscKey = False
        Me.txtEntryDate.ZScreenPartId = 0
        Me.txtEntryDate.ZTableName = ""
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone.Location = New System.Drawing.Point(100, 69)
        Me.txtPhone.MaxLength = 100
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.ReadOnly = True
        Me.txtPhone.Size = New System.Drawing.Size(360, 24)
        Me.txtPhone.TabIndex = 187
        Me.txtPhone.Z_Val_FieldReference = Nothing
        Me.txtPhone.Z_Val_MaskEdit = ""
        Me.txtPhone.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoCheck
        Me.txtPhone.Z_Val_Required = False
        Me.txtPhone.Z_Val_ShowErrorIcon = False
        Me.txtPhone.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoCheck
        Me.txtPhone.Z_Val_ValidText = Nothing
        Me.txtPhone.ZColumnName = ""
        Me.txtPhone.ZControlId = 0
        Me.txtPhone.ZDataType = ""
        Me.txtPhone.ZIsKey = False
        Me.txtPhone.ZNotesMiscKey = False
        Me.txtPhone.ZScreenPartId = 0
        Me.txtPhone.ZTableName = Nothing
        '
        'WaitingListEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 296)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.txtEntryDate)
        Me.Controls.Add(Me.txtPatientId)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.txtPatientName)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.txtWaitingListId)
        Me.Name = "WaitingListEdit"
        Me.Text = "Waiting List Edit"
        Me.ZTableName = "patient_waiting_list"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtWaitingListId, 0)
        Me.Controls.SetChildIndex(Me.txtComments, 0)
        Me.Controls.SetChildIndex(Me.txtPatientName, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.lblDate, 0)
        Me.Controls.SetChildIndex(Me.txtPatientId, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDate, 0)
        Me.Controls.SetChildIndex(Me.txtPhone, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtWaitingListId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtComments As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtPatientName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblDate As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbSearch As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents txtPatientId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtEntryDate As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtPhone As Melralin.Solutions.swWindowControls.swTextBox
End Class
