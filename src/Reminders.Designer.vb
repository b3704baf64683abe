<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reminders
    Inherits System.Windows.Forms.Form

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
        Me.lvReminders = New System.Windows.Forms.ListView
        Me.pbDismissAll = New System.Windows.Forms.Button
        Me.pbOpenItem = New System.Windows.Forms.Button
        Me.pbDismiss = New System.Windows.Forms.Button
        Me.pbSnooze = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.subject = New System.Windows.Forms.ColumnHeader
        Me.due_time = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbReminderPeriodCount = New System.Windows.Forms.ComboBox
        Me.cmbReminderPeriod = New System.Windows.Forms.ComboBox
        Me.appt_id = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lvReminders
        '
        Me.lvReminders.AutoArrange = False
        Me.lvReminders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.appt_id, Me.subject, Me.due_time})
        Me.lvReminders.Location = New System.Drawing.Point(12, 79)
        Me.lvReminders.Name = "lvReminders"
        Me.lvReminders.Size = New System.Drawing.Size(447, 140)
        Me.lvReminders.TabIndex = 0
        Me.lvReminders.UseCompatibleStateImageBehavior = False
        Me.lvReminders.View = System.Windows.Forms.View.Details
        '
        'pbDismissAll
        '
        Me.pbDismissAll.Location = New System.Drawing.Point(12, 225)
        Me.pbDismissAll.Name = "pbDismissAll"
        Me.pbDismissAll.Size = New System.Drawing.Size(75, 23)
        Me.pbDismissAll.TabIndex = 1
        Me.pbDismissAll.Text = "Dismiss All"
        Me.pbDismissAll.UseVisualStyleBackColor = True
        '
        'pbOpenItem
        '
        Me.pbOpenItem.Location = New System.Drawing.Point(302, 225)
        Me.pbOpenItem.Name = "pbOpenItem"
        Me.pbOpenItem.Size = New System.Drawing.Size(75, 23)
        Me.pbOpenItem.TabIndex = 2
        Me.pbOpenItem.Text = "Open Item"
        Me.pbOpenItem.UseVisualStyleBackColor = True
        '
        'pbDismiss
        '
        Me.pbDismiss.Location = New System.Drawing.Point(383, 225)
        Me.pbDismiss.Name = "pbDismiss"
        Me.pbDismiss.Size = New System.Drawing.Size(75, 23)
        Me.pbDismiss.TabIndex = 3
        Me.pbDismiss.Text = "Dismiss"
        Me.pbDismiss.UseVisualStyleBackColor = True
        '
        'pbSnooze
        '
        Me.pbSnooze.Location = New System.Drawing.Point(383, 265)
        Me.pbSnooze.Name = "pbSnooze"
        Me.pbSnooze.Size = New System.Drawing.Size(75, 23)
        Me.pbSnooze.TabIndex = 4
        Me.pbSnooze.Text = "Snooze"
        Me.pbSnooze.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Start Time:"
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(77, 37)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(62, 13)
        Me.lblStartDate.TabIndex = 7
        Me.lblStartDate.Text = "lblStartDate"
        '
        'subject
        '
        Me.subject.DisplayIndex = 0
        Me.subject.Text = "Subject"
        '
        'due_time
        '
        Me.due_time.DisplayIndex = 1
        Me.due_time.Text = "Due in"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Click snooze to be reminded again in:"
        '
        'cmbReminderPeriodCount
        '
        Me.cmbReminderPeriodCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReminderPeriodCount.FormattingEnabled = True
        Me.cmbReminderPeriodCount.Location = New System.Drawing.Point(12, 267)
        Me.cmbReminderPeriodCount.Name = "cmbReminderPeriodCount"
        Me.cmbReminderPeriodCount.Size = New System.Drawing.Size(36, 21)
        Me.cmbReminderPeriodCount.TabIndex = 37
        '
        'cmbReminderPeriod
        '
        Me.cmbReminderPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReminderPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReminderPeriod.FormattingEnabled = True
        Me.cmbReminderPeriod.Location = New System.Drawing.Point(54, 265)
        Me.cmbReminderPeriod.Name = "cmbReminderPeriod"
        Me.cmbReminderPeriod.Size = New System.Drawing.Size(149, 24)
        Me.cmbReminderPeriod.TabIndex = 36
        '
        'appt_id
        '
        Me.appt_id.Text = "appt_id"
        Me.appt_id.Width = 0
        '
        'Reminders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 298)
        Me.Controls.Add(Me.cmbReminderPeriodCount)
        Me.Controls.Add(Me.cmbReminderPeriod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbSnooze)
        Me.Controls.Add(Me.pbDismiss)
        Me.Controls.Add(Me.pbOpenItem)
        Me.Controls.Add(Me.pbDismissAll)
        Me.Controls.Add(Me.lvReminders)
        Me.Name = "Reminders"
        Me.Text = "Reminders"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvReminders As System.Windows.Forms.ListView
    Friend WithEvents pbDismissAll As System.Windows.Forms.Button
    Friend WithEvents pbOpenItem As System.Windows.Forms.Button
    Friend WithEvents pbDismiss As System.Windows.Forms.Button
    Friend WithEvents pbSnooze As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents subject As System.Windows.Forms.ColumnHeader
    Friend WithEvents due_time As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbReminderPeriodCount As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReminderPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents appt_id As System.Windows.Forms.ColumnHeader

End Class
