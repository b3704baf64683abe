Imports C1.C1Schedule


Public Class Reminders
    Inherits System.Windows.Forms.Form
    Private _reminder As C1.C1Schedule.Reminder

    Private _scheduler As C1.Win.C1Schedule.C1Schedule

    Public Sub New(ByVal reminder As C1.C1Schedule.Reminder, ByVal scheduler As C1.Win.C1Schedule.C1Schedule)

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        Me._reminder = reminder
        Me._scheduler = scheduler
    End Sub


    Private listViewItemRow As System.Windows.Forms.ListViewItem
    Private Sub Reminders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombox()
        Me.lblStartDate.Text = _reminder.OriginalReminderDate

        ' The first element of the appointment key becomes the item text, which sits in the
        ' zero-width appt_id column.
        listViewItemRow = New System.Windows.Forms.ListViewItem(CType(Me._reminder.ParentAppointment.Key, Object())(0).ToString)
        listViewItemRow.SubItems.Add(Me._reminder.ParentAppointment.Subject)
        listViewItemRow.SubItems.Add(Me._reminder.OriginalReminderDate.ToShortDateString)
        Me.lvReminders.Items.Add(listViewItemRow)

    End Sub


    ''' <summary>
    ''' Fills the snooze count (1 to 9) and unit lists.
    ''' </summary>
    Private Sub LoadCombox()
        Dim count As Integer
        For count = 1 To 9
            cmbReminderPeriodCount.Items.Add(count)
        Next

        cmbReminderPeriod.Items.Add("minute(s)")
        cmbReminderPeriod.Items.Add("hour(s)")
        cmbReminderPeriod.Items.Add("day(s)")
        cmbReminderPeriod.Items.Add("week(s)")
        cmbReminderPeriod.Items.Add("month(s)")
        cmbReminderPeriod.Items.Add("year(s)")
    End Sub

    Private Sub pbOpenItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbOpenItem.Click
        ' With nothing selected there is nothing to open.
        If lvReminders.SelectedIndices.Count = 0 Then Exit Sub
        ' The only row in the list is built from this reminder, so its parent appointment
        ' is the one to open.
        Me._scheduler.EditAppointment(Me._reminder.ParentAppointment)
    End Sub
End Class
