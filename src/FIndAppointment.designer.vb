<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindAppointment
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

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
        Me.txtSearch = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbPatientId = New System.Windows.Forms.RadioButton()
        Me.rbFirstName = New System.Windows.Forms.RadioButton()
        Me.rbLastName = New System.Windows.Forms.RadioButton()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.btnFind)
        Me.pnlStandard.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 170)
        Me.pnlStandard.TabIndex = 1
        Me.pnlStandard.Controls.SetChildIndex(Me.btnFind, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        '
        'swButtonClose
        '
        Me.swButtonClose.Location = New System.Drawing.Point(8, 11)
        Me.swButtonClose.Margin = New System.Windows.Forms.Padding(4)
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.EnableSpellChecking = False
        Me.txtSearch.Location = New System.Drawing.Point(11, 25)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.MaxLength = 15
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(334, 24)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.Z_Val_FieldReference = Nothing
        Me.txtSearch.Z_Val_MaskEdit = ""
        Me.txtSearch.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtSearch.Z_Val_Required = False
        Me.txtSearch.Z_Val_ShowErrorIcon = False
        Me.txtSearch.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtSearch.Z_Val_ValidText = Nothing
        Me.txtSearch.ZColumnName = ""
        Me.txtSearch.ZControlId = 0
        Me.txtSearch.ZDataType = Nothing
        Me.txtSearch.ZIsKey = False
        Me.txtSearch.ZNotesMiscKey = False
        Me.txtSearch.ZScreenPartId = 0
        Me.txtSearch.ZTableName = Nothing
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(88, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(356, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search Value"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(88, 86)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(356, 67)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Options"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbPatientId)
        Me.Panel1.Controls.Add(Me.rbFirstName)
        Me.Panel1.Controls.Add(Me.rbLastName)
        Me.Panel1.Location = New System.Drawing.Point(17, 26)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 33)
        Me.Panel1.TabIndex = 0
        '
        'rbPatientId
        '
        Me.rbPatientId.AutoSize = True
        Me.rbPatientId.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPatientId.Location = New System.Drawing.Point(221, 4)
        Me.rbPatientId.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPatientId.Name = "rbPatientId"
        Me.rbPatientId.Size = New System.Drawing.Size(85, 21)
        Me.rbPatientId.TabIndex = 2
        Me.rbPatientId.TabStop = True
        Me.rbPatientId.Text = "Patient Id"
        Me.rbPatientId.UseVisualStyleBackColor = True
        '
        'rbFirstName
        '
        Me.rbFirstName.AutoSize = True
        Me.rbFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFirstName.Location = New System.Drawing.Point(119, 4)
        Me.rbFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.rbFirstName.Name = "rbFirstName"
        Me.rbFirstName.Size = New System.Drawing.Size(94, 21)
        Me.rbFirstName.TabIndex = 1
        Me.rbFirstName.TabStop = True
        Me.rbFirstName.Text = "First Name"
        Me.rbFirstName.UseVisualStyleBackColor = True
        '
        'rbLastName
        '
        Me.rbLastName.AutoSize = True
        Me.rbLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLastName.Location = New System.Drawing.Point(17, 4)
        Me.rbLastName.Margin = New System.Windows.Forms.Padding(4)
        Me.rbLastName.Name = "rbLastName"
        Me.rbLastName.Size = New System.Drawing.Size(94, 21)
        Me.rbLastName.TabIndex = 0
        Me.rbLastName.TabStop = True
        Me.rbLastName.Text = "Last Name"
        Me.rbLastName.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(8, 93)
        Me.btnFind.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(64, 64)
        Me.btnFind.TabIndex = 1
        Me.btnFind.Text = "Find"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'FindAppointment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 170)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FindAppointment"
        Me.Text = "Find Appointment"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearch As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbPatientId As System.Windows.Forms.RadioButton
    Friend WithEvents rbFirstName As System.Windows.Forms.RadioButton
    Friend WithEvents rbLastName As System.Windows.Forms.RadioButton
    Friend WithEvents btnFind As System.Windows.Forms.Button
End Class
