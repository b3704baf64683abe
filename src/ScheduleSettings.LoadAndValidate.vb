' Sets up and checks a scheduling-settings form that holds a reference to a C1Schedule control.
' The constructor stores the scheduler, loads categories and shows or hides sync and reminder
' controls based on global flags. The Load handler then fills the combo boxes, populates the form
' and loads panel options, and only after that sets bLoadComplete. ValidateForm fills blank fields
' with defaults, then checks its rules in a fixed order, showing a message and returning False at
' the first one that fails. SaveComplete delegates to SaveForm.
Imports C1.Win.C1Schedule
Imports melralin.solutions.swWindowControls
Imports melralin.solutions.globals
Imports melralin.database
Imports melralin.solutions.dbleveluser
Imports melralin.database.adminsettings

Partial Public Class ScheduleSettings

    Private visitTypeList As ArrayList = New ArrayList
    Private CategoryId As ArrayList = New ArrayList
    Private aPanelOptionMapping As New Dictionary(Of String, Boolean)

    Public Sub New(ByRef scheduler As C1.Win.C1Schedule.C1Schedule)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        bManualSave = True
        ' The scheduler reference is kept in _scheduler for the class's other members, because the
        ' form's settings apply to that control.
        _scheduler = scheduler
        LoadCategories()

        ' Or evaluates both operands. The sync controls stay visible only when gSystemDebugLevel
        ' is above zero and gGoogleSyncMachine is True, so a debug level of 0 hides them even on a
        ' sync machine.
        If (gSystemDebugLevel <= 0 Or Not gGoogleSyncMachine) Then
            pbSync.Visible = False
            pbSyncFutureAppointments.Enabled = False
        End If
        ' When gTwilioEnabled is set, the reminder message can hold up to 1600 characters and two
        ' extra checkboxes are shown. Otherwise the confirmation checkbox is hidden and the
        ' birthdays page is removed.
        If gTwilioEnabled Then
            Me.txtReminderMessage.MaxLength = 1600
            Me.cbAltMsgPanelView.Visible = True
            Me.cbEnableTextConfirmations.Visible = True
        Else
            Me.cbEnableTextConfirmations.Visible = False
            ' The page is removed at the position given by tpBirthdays.TabIndex, so this depends
            ' on that index matching the page's position in the docking tab.
            Me.C1TextDockingTab.TabPages.RemoveAt(Me.tpBirthdays.TabIndex)
        End If
    End Sub

    Private Sub SchedulerSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadComboBoxes runs before Populate, so the combo boxes already have their items when
        ' Populate runs. bLoadComplete is set only after all three steps finish.
        LoadComboBoxes()
        Populate()
        LoadPanelOptions()
        bLoadComplete = True
    End Sub

    ''' <summary>
    ''' The bnew argument is ignored. The method always sets ZTableName and reports success.
    ''' </summary>
    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        ZTableName = "XXX"
        Return True
    End Function

    Public Overrides Function SaveComplete() As Boolean
        SaveForm()
        Return True
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim duration As Integer

        ' Blank fields get defaults before any check runs, so an empty box never fails by itself.
        ' The integer 1 is implicitly converted to the text "1".
        If txtWalkinVariance.Text = "" Then txtWalkinVariance.Text = 1
        If cmbScheduleTimeInterval.Text = "" Then cmbScheduleTimeInterval.Text = "5"
        If cmbAppointmentTimeInterval.Text = "" Then cmbAppointmentTimeInterval.Text = "5"
        If cmbGroupBy.Text = "" Then cmbGroupBy.Text = "Provider"
        If cmbGroupSize.Text = "" Then cmbGroupSize.Text = "1"

        ' Checks run in this order and stop at the first failure. For example, a variance of 10
        ' with a schedule interval of "5" gives 10 > 5 and is rejected, while a variance of 5
        ' passes this check.
        If CInt(txtWalkinVariance.Text) <= 0 Then
            MessageBox.Show("Time variance for walk-in appointments cannot be less than or equal to zero.")
            Return False
        ElseIf CInt(txtWalkinVariance.Text) > CInt(cmbScheduleTimeInterval.Text) Then
            MessageBox.Show("Time variance for walk-in appointments cannot be greater than the schedule time interval.")
            Return False
        ElseIf cmbWalkInVisitType.Text = "" Or cmbWalkInVisitType.Text = Nothing Then
            MessageBox.Show("Please select a default visit type for walk-in appiontments.")
            Return False
        End If

        ' When the start and end times are equal, including when both are blank, the Else branch
        ' rejects the form. The per-day and reminder checks run only when the two times differ.
        If Not cmbStartTime.Text = cmbEndTime.Text Then
            'Are both default times are present

            'Monday
            If cbMonday.Checked Then
                ' A checked day passes if both of its times are blank. It fails only when exactly
                ' one of start or end is filled, and the start time is reported first. For
                ' example, Monday with only an end time fails with the start-time message.
                If Not (cmbMondayStartTime.Text = Nothing) Or Not (cmbMondayEndTime.Text = Nothing) Then
                    If cmbMondayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Monday before proceeding.")
                        Return False
                    End If

                    If cmbMondayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Monday before proceeding.")
                        Return False
                    End If
                End If
            End If

            'Tuesday
            If cbTuesday.Checked Then
                If Not (cmbTuesdayStartTime.Text = Nothing) Or Not (cmbTuesdayEndTime.Text = Nothing) Then
                    If cmbTuesdayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Tuesday before proceeding.")
                        Return False
                    End If

                    If cmbTuesdayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Tuesday before proceeding.")
                        Return False
                    End If
                End If
            End If

            'Wednesday
            If cbWednesday.Checked Then
                If Not (cmbWednesdayStartTime.Text = Nothing) Or Not (cmbWednesdayEndTime.Text = Nothing) Then
                    If cmbWednesdayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Wednesday before proceeding.")
                        Return False
                    End If

                    If cmbWednesdayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Wednesday before proceeding.")
                        Return False
                    End If
                End If
            End If

            'Thursday
            If cbThursday.Checked Then
                If Not (cmbThursdayStartTime.Text = Nothing) Or Not (cmbThursdayEndTime.Text = Nothing) Then
                    If cmbThursdayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Thursday before proceeding.")
                        Return False
                    End If

                    If cmbThursdayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Thursday before proceeding.")
                        Return False
                    End If
                End If
            End If

            'Friday
            If cbFriday.Checked Then
                If Not (cmbFridayStartTime.Text = Nothing) Or Not (cmbFridayEndTime.Text = Nothing) Then
                    If cmbFridayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Friday before proceeding.")
                        Return False
                    End If

                    If cmbFridayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Friday before proceeding.")
                        Return False
                    End If
                End If
            End If

            'Saturday
            If cbSaturday.Checked Then
                If Not (cmbSaturdayStartTime.Text = Nothing) Or Not (cmbSaturdayEndTime.Text = Nothing) Then
                    If cmbSaturdayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Saturday before proceeding.")
                        Return False
                    End If

                    If cmbSaturdayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Saturday before proceeding.")
                        Return False
                    End If
                End If
            End If

            'Sunday
            If cbSunday.Checked Then
                If Not (cmbSundayStartTime.Text = Nothing) Or Not (cmbSundayEndTime.Text = Nothing) Then
                    If cmbSundayStartTime.Text = Nothing Then
                        MessageBox.Show("Please select a start time for Sunday before proceeding.")
                        Return False
                    End If

                    If cmbSundayEndTime.Text = Nothing Then
                        MessageBox.Show("Please select an end time for Sunday before proceeding.")
                        Return False
                    End If
                End If
            End If

            ' When Monday reminders are enabled, both a weekday and a time must be chosen, and the
            ' weekday is checked first.
            If cbSendMondayReminders.Checked Then
                If cmbSendMondayRemindersWeekday.Text = Nothing Then
                    MessageBox.Show("Please select a weekday for monday reminders to be sent before proceeding.")
                    Return False
                End If
                If cmbSendMondayRemindersTime.Text = Nothing Then
                    MessageBox.Show("Please select a time for monday reminders to be sent before proceeding.")
                    Return False
                End If
            End If

        Else
            MessageBox.Show("Schedule start and end times cannot be the same.")
            Return False
        End If
        ' A blank or "0" refresh timer becomes "15". Any other value is converted to an integer
        ' and must be at least 15, so "10" is rejected and "15" passes.
        If txtSchedulerRefreshTimer.Text = String.Empty Or txtSchedulerRefreshTimer.Text = "0" Then
            txtSchedulerRefreshTimer.Text = "15"
        ElseIf txtSchedulerRefreshTimer.Text <> String.Empty Then
            duration = CType(txtSchedulerRefreshTimer.Text, Integer)
            If duration < 15 Then
                MessageBox.Show("Please enter a scheduler refresh time at 15 seconds or greater before proceeding.")
                Return False
            End If
        End If

        ' Reached only after every rule above has passed. Default values may have been written
        ' into the controls along the way.
        Return True
    End Function

End Class
