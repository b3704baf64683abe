<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitingList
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
        Me.lvWaitingList = New Melralin.Solutions.swWindowControls.swListView
        Me.waitingListId = New System.Windows.Forms.ColumnHeader
        Me.patientId = New System.Windows.Forms.ColumnHeader
        Me.patientName = New System.Windows.Forms.ColumnHeader
        Me.entryDt = New System.Windows.Forms.ColumnHeader
        Me.comment = New System.Windows.Forms.ColumnHeader
        Me.pbRemove = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbAdd = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbEdit = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.phone = New System.Windows.Forms.ColumnHeader
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbEdit)
        Me.pnlStandard.Controls.Add(Me.pbAdd)
        Me.pnlStandard.Controls.Add(Me.pbRemove)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 460)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbRemove, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbAdd, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbEdit, 0)
        '
        'lvWaitingList
        '
        Me.lvWaitingList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.waitingListId, Me.patientId, Me.patientName, Me.entryDt, Me.comment, Me.phone})
        Me.lvWaitingList.FullRowSelect = True
        Me.lvWaitingList.GridLines = True
        Me.lvWaitingList.HideSelection = False
        Me.lvWaitingList.Location = New System.Drawing.Point(86, 8)
        Me.lvWaitingList.MultiSelect = False
        Me.lvWaitingList.Name = "lvWaitingList"
        Me.lvWaitingList.Size = New System.Drawing.Size(748, 443)
        Me.lvWaitingList.TabIndex = 6
        Me.lvWaitingList.UseCompatibleStateImageBehavior = False
        Me.lvWaitingList.View = System.Windows.Forms.View.Details
        Me.lvWaitingList.ZAllowDelete = False
        '
        'waitingListId
        '
        Me.waitingListId.DisplayIndex = 4
        Me.waitingListId.Text = "waitingListID"
        Me.waitingListId.Width = 0
        '
        'patientId
        '
        Me.patientId.DisplayIndex = 0
        Me.patientId.Text = ""
        Me.patientId.Width = 0
        '
        'patientName
        '
        Me.patientName.DisplayIndex = 1
        Me.patientName.Text = "Name"
        Me.patientName.Width = 188
        '
        'entryDt
        '
        Me.entryDt.DisplayIndex = 2
        Me.entryDt.Text = "Date"
        Me.entryDt.Width = 92
        '
        'comment
        '
        Me.comment.DisplayIndex = 3
        Me.comment.Text = "Comment"
        Me.comment.Width = 318
        '
        'pbRemove
        '
        Me.pbRemove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbRemove.Location = New System.Drawing.Point(8, 262)
        Me.pbRemove.Name = "pbRemove"
        Me.pbRemove.Size = New System.Drawing.Size(64, 64)
        Me.pbRemove.TabIndex = 2
        Me.pbRemove.Text = "Remove"
        Me.pbRemove.ZControlId = CType(0, Short)
        '
        'pbAdd
        '
        Me.pbAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbAdd.Location = New System.Drawing.Point(8, 112)
        Me.pbAdd.Name = "pbAdd"
        Me.pbAdd.Size = New System.Drawing.Size(64, 64)
        Me.pbAdd.TabIndex = 3
        Me.pbAdd.Text = "Add"
        Me.pbAdd.ZControlId = CType(0, Short)
        '
        'pbEdit
        '
        Me.pbEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbEdit.Location = New System.Drawing.Point(8, 187)
        Me.pbEdit.Name = "pbEdit"
        Me.pbEdit.Size = New System.Drawing.Size(64, 64)
        Me.pbEdit.TabIndex = 4
        Me.pbEdit.Text = "Edit"
        Me.pbEdit.ZControlId = CType(0, Short)
        '
        'phone
        '
        Me.phone.Text = "Telephone"
        Me.phone.Width = 130
        '
        'WaitingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 460)
        Me.Controls.Add(Me.lvWaitingList)
        Me.Name = "WaitingList"
        Me.Text = "Waiting List"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.lvWaitingList, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvWaitingList As Melralin.Solutions.swWindowControls.swListView
    Friend WithEvents patientId As System.Windows.Forms.ColumnHeader
    Friend WithEvents patientName As System.Windows.Forms.ColumnHeader
    Friend WithEvents entryDt As System.Windows.Forms.ColumnHeader
    Friend WithEvents comment As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbAdd As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents pbRemove As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents waitingListId As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbEdit As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents phone As System.Windows.Forms.ColumnHeader
End Class
