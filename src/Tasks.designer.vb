<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tasks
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
        Me.lvTask = New Melralin.Solutions.swWindowControls.swListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.pbView = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlViewType = New System.Windows.Forms.Panel
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.rbCompleted = New System.Windows.Forms.RadioButton
        Me.rbPending = New System.Windows.Forms.RadioButton
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlViewType.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbView)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbView, 0)
        '
        'lvTask
        '
        Me.lvTask.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader3})
        Me.lvTask.FullRowSelect = True
        Me.lvTask.GridLines = True
        Me.lvTask.HideSelection = False
        Me.lvTask.Location = New System.Drawing.Point(86, 39)
        Me.lvTask.MultiSelect = False
        Me.lvTask.Name = "lvTask"
        Me.lvTask.Size = New System.Drawing.Size(453, 297)
        Me.lvTask.TabIndex = 2
        Me.lvTask.UseCompatibleStateImageBehavior = False
        Me.lvTask.View = System.Windows.Forms.View.Details
        Me.lvTask.ZAllowDelete = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "taskId"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "externalTaskId"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        Me.ColumnHeader2.Width = 241
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Date"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Status"
        Me.ColumnHeader3.Width = 97
        '
        'pbView
        '
        Me.pbView.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbView.Location = New System.Drawing.Point(8, 139)
        Me.pbView.Name = "pbView"
        Me.pbView.Size = New System.Drawing.Size(64, 64)
        Me.pbView.TabIndex = 1
        Me.pbView.Text = "View"
        Me.pbView.ZControlId = 0
        '
        'pnlViewType
        '
        Me.pnlViewType.BackColor = System.Drawing.Color.Transparent
        Me.pnlViewType.Controls.Add(Me.rbAll)
        Me.pnlViewType.Controls.Add(Me.rbCompleted)
        Me.pnlViewType.Controls.Add(Me.rbPending)
        Me.pnlViewType.Location = New System.Drawing.Point(86, 5)
        Me.pnlViewType.Name = "pnlViewType"
        Me.pnlViewType.Size = New System.Drawing.Size(450, 31)
        Me.pnlViewType.TabIndex = 1
        '
        'rbAll
        '
        Me.rbAll.AutoSize = True
        Me.rbAll.Location = New System.Drawing.Point(351, 6)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(41, 22)
        Me.rbAll.TabIndex = 2
        Me.rbAll.TabStop = True
        Me.rbAll.Text = "All"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'rbCompleted
        '
        Me.rbCompleted.AutoSize = True
        Me.rbCompleted.Location = New System.Drawing.Point(181, 6)
        Me.rbCompleted.Name = "rbCompleted"
        Me.rbCompleted.Size = New System.Drawing.Size(98, 22)
        Me.rbCompleted.TabIndex = 1
        Me.rbCompleted.TabStop = True
        Me.rbCompleted.Text = "Completed"
        Me.rbCompleted.UseVisualStyleBackColor = True
        '
        'rbPending
        '
        Me.rbPending.AutoSize = True
        Me.rbPending.Location = New System.Drawing.Point(30, 6)
        Me.rbPending.Name = "rbPending"
        Me.rbPending.Size = New System.Drawing.Size(79, 22)
        Me.rbPending.TabIndex = 0
        Me.rbPending.TabStop = True
        Me.rbPending.Text = "Pending"
        Me.rbPending.UseVisualStyleBackColor = True
        '
        'Tasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 342)
        Me.Controls.Add(Me.pnlViewType)
        Me.Controls.Add(Me.lvTask)
        Me.Name = "Tasks"
        Me.Text = "Task"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.lvTask, 0)
        Me.Controls.SetChildIndex(Me.pnlViewType, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlViewType.ResumeLayout(False)
        Me.pnlViewType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvTask As Melralin.Solutions.swWindowControls.swListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbView As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents pnlViewType As System.Windows.Forms.Panel
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbCompleted As System.Windows.Forms.RadioButton
    Friend WithEvents rbPending As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader

End Class
