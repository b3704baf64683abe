' Fills the schedule settings form's drop-down lists and handles the small interactions on its
' times and message-template tabs. LoadComboBoxes is the entry point: it loads the office and
' birthday lists, then calls the visit-type query, the two time-list builders and the
' reminder-hours list before adding fixed choices. Each weekday check box enables or disables that
' day's start, end and break time combos. Four Enter handlers and seven link-click handlers share
' four focus flags, so that clicking a link inserts its text into whichever reminder or birthday
' subject or message box was entered last.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports melralin.solutions.globals.swglobals
Imports Administration
Imports C1.Win.C1FlexGrid
Imports melralin.solutions.swform
Imports C1.Win.C1Schedule
Imports patient
Imports melralin.solutions.filters
Imports SchedulerGlobals.Globals
Partial Public Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    ''' <summary>
    ''' Builds the schedule start and end time lists in fixed 30-minute steps across the 24 hours
    ''' after CalendarInfo.FirstDate, so each list gets 48 entries whatever the TimeScale. For
    ''' example, if FirstDate falls at midnight, the lists run 12:00 AM, 12:30 AM and so on up to
    ''' 11:30 PM. The "hh:mm tt" format gives a zero-padded 12-hour time with the culture's AM/PM
    ''' marker, and the combos hold these strings rather than dates.
    ''' </summary>
    Private Sub LoadScheduleTimeInterval()
        Dim iTime As Date = _scheduler.CalendarInfo.FirstDate
        Dim iEndTime As Date
        Dim iSlotTime As Date = _scheduler.CalendarInfo.FirstDate
        ' The loop stops before FirstDate plus one day, so the time one full day later is never
        ' added and no entry is repeated.
        iEndTime = _scheduler.CalendarInfo.FirstDate.AddDays(1)
        While iSlotTime < iEndTime
            cmbStartTime.Items.Add(iSlotTime.ToString("hh:mm tt"))
            cmbEndTime.Items.Add(iSlotTime.ToString("hh:mm tt"))
            iTime += _scheduler.CalendarInfo.TimeScale
            iSlotTime = iSlotTime.AddMinutes(30)
        End While
    End Sub

    ''' <summary>
    ''' Builds the time lists for the reminder send time and for every weekday's start, end and
    ''' break combos, stepping by the scheduler's TimeScale over one day from FirstDate. With a
    ''' 15-minute TimeScale each list gets 96 entries; with 30 minutes it gets 48. TimeScale has to
    ''' be a positive span for iTime to reach the end time and the loop to finish.
    ''' </summary>
    Private Sub LoadTimeInterval()

        Dim iTime As Date = _scheduler.CalendarInfo.FirstDate
        Dim iEndTime As Date = _scheduler.CalendarInfo.FirstDate.AddDays(1)
        ' All of the combos are filled in the same pass, so a given time sits at the same index in
        ' each list, and a list's length depends on TimeScale at the moment this runs.
        While iTime < iEndTime
            'what for the reminder begins
            cmbTimeToSendReminders.Items.Add(iTime.ToString("hh:mm tt"))

            'now do all the times for all weekdays
            'Monday
            cmbSendMondayRemindersTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbMondayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbMondayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbMondayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbMondayEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            'Tuesday
            cmbTuesdayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbTuesdayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbTuesdayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbTuesdayEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            'Wednesday
            cmbWednesdayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbWednesdayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbWednesdayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbWednesdayEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            'Thursday
            cmbThursdayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbThursdayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbThursdayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbThursdayEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            'Friday
            cmbFridayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbFridayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbFridayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbFridayEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            'Saturday
            cmbSaturdayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbSaturdayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbSaturdayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbSaturdayEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            'Sunday
            cmbSundayStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbSundayBreakStartTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbSundayBreakEndTime.Items.Add(iTime.ToString("hh:mm tt"))
            cmbSundayEndTime.Items.Add(iTime.ToString("hh:mm tt"))

            'and now start another iteration
            iTime += _scheduler.CalendarInfo.TimeScale
        End While
        'add the blank
        'Monday
        cmbMondayBreakStartTime.Items.Add("")
        cmbMondayBreakEndTime.Items.Add("")
        'Tuesday
        cmbTuesdayBreakStartTime.Items.Add("")
        cmbTuesdayBreakEndTime.Items.Add("")
        'Wednesday
        cmbWednesdayBreakStartTime.Items.Add("")
        cmbWednesdayBreakEndTime.Items.Add("")
        'Thursday
        cmbThursdayBreakStartTime.Items.Add("")
        cmbThursdayBreakEndTime.Items.Add("")
        'Friday
        cmbFridayBreakStartTime.Items.Add("")
        cmbFridayBreakEndTime.Items.Add("")
        'Saturday
        cmbSaturdayBreakStartTime.Items.Add("")
        cmbSaturdayBreakEndTime.Items.Add("")
        'Sunday
        cmbSundayBreakStartTime.Items.Add("")
        cmbSundayBreakEndTime.Items.Add("")
        ' After the loop, a trailing blank goes only to the break combos and to
        ' cmbSendMondayRemindersTime, so only these can be left empty. cmbTimeToSendReminders and
        ' all start and end combos get no blank, and for those the blank-free lists end at the
        ' last time.
        cmbSendMondayRemindersTime.Items.Add("")
    End Sub

    ''' <summary>
    ''' Keeps a day's four time combos enabled only while that day is checked. CheckedChanged fires
    ''' whenever the value changes, whether the user or code changes it, so setting the check box
    ''' while loading settings is enough to bring the combos into line. Disabling a combo does not
    ''' clear its selected value.
    ''' </summary>
    Private Sub cbMonday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMonday.CheckedChanged
        'Make times grayed out if days aren't checked
        If cbMonday.Checked = True Then
            cmbMondayBreakEndTime.Enabled = True
            cmbMondayBreakStartTime.Enabled = True
            cmbMondayEndTime.Enabled = True
            cmbMondayStartTime.Enabled = True

        Else
            cmbMondayBreakEndTime.Enabled = False
            cmbMondayBreakStartTime.Enabled = False
            cmbMondayEndTime.Enabled = False
            cmbMondayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as Monday, applied to Tuesday's four combos.
    ''' </summary>
    Private Sub cbTuesday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTuesday.CheckedChanged
        If cbTuesday.Checked = True Then
            cmbTuesdayBreakEndTime.Enabled = True
            cmbTuesdayBreakStartTime.Enabled = True
            cmbTuesdayEndTime.Enabled = True
            cmbTuesdayStartTime.Enabled = True

        Else
            cmbTuesdayBreakEndTime.Enabled = False
            cmbTuesdayBreakStartTime.Enabled = False
            cmbTuesdayEndTime.Enabled = False
            cmbTuesdayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule, applied to Wednesday's four combos.
    ''' </summary>
    Private Sub cbWednesday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWednesday.CheckedChanged
        If cbWednesday.Checked = True Then
            cmbWednesdayBreakEndTime.Enabled = True
            cmbWednesdayBreakStartTime.Enabled = True
            cmbWednesdayEndTime.Enabled = True
            cmbWednesdayStartTime.Enabled = True

        Else
            cmbWednesdayBreakEndTime.Enabled = False
            cmbWednesdayBreakStartTime.Enabled = False
            cmbWednesdayEndTime.Enabled = False
            cmbWednesdayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule, applied to Thursday's four combos.
    ''' </summary>
    Private Sub cbThursday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbThursday.CheckedChanged
        If cbThursday.Checked = True Then
            cmbThursdayBreakEndTime.Enabled = True
            cmbThursdayBreakStartTime.Enabled = True
            cmbThursdayEndTime.Enabled = True
            cmbThursdayStartTime.Enabled = True

        Else
            cmbThursdayBreakEndTime.Enabled = False
            cmbThursdayBreakStartTime.Enabled = False
            cmbThursdayEndTime.Enabled = False
            cmbThursdayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule, applied to Friday's four combos.
    ''' </summary>
    Private Sub cbFriday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFriday.CheckedChanged
        If cbFriday.Checked = True Then
            cmbFridayBreakEndTime.Enabled = True
            cmbFridayBreakStartTime.Enabled = True
            cmbFridayEndTime.Enabled = True
            cmbFridayStartTime.Enabled = True

        Else
            cmbFridayBreakEndTime.Enabled = False
            cmbFridayBreakStartTime.Enabled = False
            cmbFridayEndTime.Enabled = False
            cmbFridayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule, applied to Saturday's four combos.
    ''' </summary>
    Private Sub cbSaturday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSaturday.CheckedChanged
        If cbSaturday.Checked = True Then
            cmbSaturdayBreakEndTime.Enabled = True
            cmbSaturdayBreakStartTime.Enabled = True
            cmbSaturdayEndTime.Enabled = True
            cmbSaturdayStartTime.Enabled = True

        Else
            cmbSaturdayBreakEndTime.Enabled = False
            cmbSaturdayBreakStartTime.Enabled = False
            cmbSaturdayEndTime.Enabled = False
            cmbSaturdayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule, applied to Sunday's four combos.
    ''' </summary>
    Private Sub cbSunday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSunday.CheckedChanged
        If cbSunday.Checked = True Then
            cmbSundayBreakEndTime.Enabled = True
            cmbSundayBreakStartTime.Enabled = True
            cmbSundayEndTime.Enabled = True
            cmbSundayStartTime.Enabled = True

        Else
            cmbSundayBreakEndTime.Enabled = False
            cmbSundayBreakStartTime.Enabled = False
            cmbSundayEndTime.Enabled = False
            cmbSundayStartTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts the link label's own text into the last entered of the four template boxes.
    ''' Assigning SelectedText replaces the current selection, or inserts at the caret when nothing
    ''' is selected. The flags are cleared and then Focus() is called; if focus had left the box,
    ''' its Enter handler runs and sets that box's flag again, so repeated clicks keep inserting
    ''' into the same box. If none of the four boxes has been entered yet, no flag is true and the
    ''' click does nothing.
    ''' </summary>
    Private Sub LnkFirstName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkFirstName.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkFirstName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkFirstName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        ' This is a separate If from the reminder pair above. Each Enter handler sets exactly one
        ' flag, so at most one of the four branches in this method inserts text.
        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkFirstName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkFirstName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same insertion rule as LnkFirstName_LinkClicked, but inserts the text of
    ''' LnkFirstLastName.
    ''' </summary>
    Private Sub LnkFirstLastName_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkFirstLastName.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkFirstLastName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkFirstLastName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkFirstLastName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkFirstLastName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Uses the same insertion rule as the first-name link, but inserts the text of
    ''' LnkTitleLastName.
    ''' </summary>
    Private Sub LnkTitleLastName_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkTitleLastName.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkTitleLastName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkTitleLastName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkTitleLastName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkTitleLastName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same insertion rule as the first-name link, but inserts the text of
    ''' LnkAppointmentDate.
    ''' </summary>
    Private Sub LnkAppointmentDate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkAppointmentDate.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkAppointmentDate.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkAppointmentDate.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkAppointmentDate.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkAppointmentDate.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same insertion rule as the first-name link, but inserts the text of LnkProvider.
    ''' </summary>
    Private Sub LnkProvider_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkProvider.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkProvider.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkProvider.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkProvider.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkProvider.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same insertion rule as the first-name link, but inserts the text of LnkServiceType.
    ''' </summary>
    Private Sub LnkServiceType_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkServiceType.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkServiceType.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkServiceType.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkServiceType.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkServiceType.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same insertion rule as the first-name link, but inserts the text of LnkOfficeName.
    ''' </summary>
    Private Sub LnkOfficeName_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkOfficeName.LinkClicked
        If bReminderSubjectFocused = True Then
            Me.txtReminderSubject.SelectedText = Me.LnkOfficeName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderSubject.Focus()
        ElseIf bReminderMessageFocused = True Then
            Me.txtReminderMessage.SelectedText = Me.LnkOfficeName.Text
            bReminderSubjectFocused = False
            bReminderMessageFocused = False
            Me.txtReminderMessage.Focus()
        End If

        If bBirthdaySubjectFocused = True Then
            Me.txtBirthdaySubject.SelectedText = Me.LnkOfficeName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdaySubject.Focus()
        ElseIf bBirthdayMessageFocused = True Then
            Me.txtBirthdayMessage.SelectedText = Me.LnkOfficeName.Text
            bBirthdaySubjectFocused = False
            bBirthdayMessageFocused = False
            Me.txtBirthdayMessage.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Each of the four Enter handlers sets its own flag and clears the other three, so at most one
    ''' flag is ever true. Entering any other control leaves the flags unchanged, so the last of
    ''' these four boxes entered stays the target for the link clicks.
    ''' </summary>
    Private Sub txtReminderSubject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReminderSubject.Enter
        bReminderSubjectFocused = True
        bReminderMessageFocused = False
        bBirthdaySubjectFocused = False
        bBirthdayMessageFocused = False
    End Sub

    ''' <summary>
    ''' Makes the reminder message box the target for link insertion.
    ''' </summary>
    Private Sub txtReminderMessage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReminderMessage.Enter
        bReminderMessageFocused = True
        bReminderSubjectFocused = False
        bBirthdaySubjectFocused = False
        bBirthdayMessageFocused = False
    End Sub

    ''' <summary>
    ''' Makes the birthday subject box the target for link insertion.
    ''' </summary>
    Private Sub txtBirthdaySubject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthdaySubject.Enter
        bReminderSubjectFocused = False
        bReminderMessageFocused = False
        bBirthdaySubjectFocused = True
        bBirthdayMessageFocused = False
    End Sub

    ''' <summary>
    ''' Makes the birthday message box the target for link insertion.
    ''' </summary>
    Private Sub txtBirthdayMessage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthdayMessage.Enter
        bReminderSubjectFocused = False
        bReminderMessageFocused = False
        bBirthdayMessageFocused = True
        bBirthdaySubjectFocused = False
    End Sub
#Region "Load Defaults Data"
    ''' <summary>
    ''' Reads active visit types with an id above zero, sorted by description. It fills the walk-in
    ''' and default visit type combos with the descriptions and adds the ids to visitTypeList in the
    ''' same order, so the description at a given index pairs with the id at the matching position.
    ''' It runs on the shared gDBConnection1, which has to be open already; otherwise ExecuteReader
    ''' throws and the Catch reports the error.
    ''' </summary>
    Private Sub LoadVisitTypes()
        Try
            Dim cmd As New SqlClient.SqlCommand
            Dim rst As SqlClient.SqlDataReader
            Dim randomrow As System.Random
            randomrow = New System.Random()
            Dim strSQL As String = "select visit_type_id, description from visit_type where status='Active' and visit_type_id > 0 order by description"

            cmd.CommandTimeout = 90
            cmd.CommandText = strSQL
            cmd.Connection = gDBConnection1
            cmd.CommandType = CommandType.Text
            ' Both combos are emptied before reading, so calling this again does not duplicate
            ' their descriptions.
            Me.cmbWalkInVisitType.Items.Clear()

            Me.cmbDefaultVisitType.Items.Clear()
            rst = cmd.ExecuteReader
            While rst.Read
                Me.cmbWalkInVisitType.Items.Add(sNullToEmpty(rst("description")))
                Me.cmbDefaultVisitType.Items.Add(sNullToEmpty(rst("description")))
                visitTypeList.Add(intNullToEmpty(rst("visit_type_id")))
            End While
            rst.Close()
            ' The blank lands after every loaded description, so its index has no matching
            ' visitTypeList entry. Only the default combo can be left empty; the walk-in combo
            ' gets no blank.
            Me.cmbDefaultVisitType.Items.Add("")

            cmd.Parameters.Clear()
        Catch ex As Exception
            ' On any failure the method shows a short message and then the full exception text,
            ' and returns. The combos keep whatever rows were read before the failure.
            MessageBox.Show("ERROR!! Failed to load visit types.")
            MessageBox.Show(ex.ToString)

            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Offers reminder lead times as strings, in hours before the appointment according to the
    ''' comment below, and sets the shown value to "24". Its items are not cleared first, so each
    ''' call adds the seven choices again.
    ''' </summary>
    Private Sub LoadTimeBeforeReminder()
        Me.cmbTimeBeforeReminder.Items.Add("1")
        Me.cmbTimeBeforeReminder.Items.Add("2")
        Me.cmbTimeBeforeReminder.Items.Add("3")
        Me.cmbTimeBeforeReminder.Items.Add("4")
        Me.cmbTimeBeforeReminder.Items.Add("5")
        Me.cmbTimeBeforeReminder.Items.Add("24")
        Me.cmbTimeBeforeReminder.Items.Add("48")
        Me.cmbTimeBeforeReminder.Text = "24"
        'hours before start'
    End Sub
#End Region


    ''' <summary>
    ''' Loads every list on the form, in order. The office and birthday-type combos load through
    ''' their own LoadComboBox first, because the office value can only be selected once its list
    ''' exists. After that come the visit types from the database, both time lists and the reminder
    ''' hours, then the fixed choices.
    ''' </summary>
    Private Sub LoadComboBoxes()

        Me.cmbOffice.LoadComboBox()
        Me.cmbAppointmentBirthdayTypes.LoadComboBox()

        ' With multi-office off, the office combo and its label are hidden. Otherwise the combo is
        ' set to the current system office through SelectedValue.
        If gEnableMultiOffice = False Then
            Me.cmbOffice.Visible = False
            Me.lblOfficeSettings.Visible = False
        Else
            Me.cmbOffice.SelectedValue = gSystemOfficeId
        End If

        Me.LoadVisitTypes()
        LoadTimeInterval()
        LoadScheduleTimeInterval()
        Me.LoadTimeBeforeReminder()


        ' Group sizes 1 through 20 are added as Integer values, unlike the string items in the
        ' other combos, so code that reads or matches these items works with numbers, not text.
        Me.cmbGroupSize.Items.Add(1)
        Me.cmbGroupSize.Items.Add(2)
        Me.cmbGroupSize.Items.Add(3)
        Me.cmbGroupSize.Items.Add(4)
        Me.cmbGroupSize.Items.Add(5)
        Me.cmbGroupSize.Items.Add(6)
        Me.cmbGroupSize.Items.Add(7)
        Me.cmbGroupSize.Items.Add(8)
        Me.cmbGroupSize.Items.Add(9)
        Me.cmbGroupSize.Items.Add(10)
        Me.cmbGroupSize.Items.Add(11)
        Me.cmbGroupSize.Items.Add(12)
        Me.cmbGroupSize.Items.Add(13)
        Me.cmbGroupSize.Items.Add(14)
        Me.cmbGroupSize.Items.Add(15)
        Me.cmbGroupSize.Items.Add(16)
        Me.cmbGroupSize.Items.Add(17)
        Me.cmbGroupSize.Items.Add(18)
        Me.cmbGroupSize.Items.Add(19)
        Me.cmbGroupSize.Items.Add(20)

        'group by parameter
        Me.cmbGroupBy.Items.Add("Provider")
        Me.cmbGroupBy.Items.Add("Service Type")

        'appointment time interval
        Me.cmbAppointmentTimeInterval.Items.Add("5")
        Me.cmbAppointmentTimeInterval.Items.Add("6")
        Me.cmbAppointmentTimeInterval.Items.Add("10")
        Me.cmbAppointmentTimeInterval.Items.Add("15")
        Me.cmbAppointmentTimeInterval.Items.Add("20")
        Me.cmbAppointmentTimeInterval.Items.Add("30")
        Me.cmbAppointmentTimeInterval.Items.Add("60")

        ' The schedule interval list repeats the appointment interval choices, in minutes as
        ' strings. For example, 6 splits an hour into 10 slots and 60 gives a single hourly slot.
        Me.cmbScheduleTimeInterval.Items.Add("5")
        Me.cmbScheduleTimeInterval.Items.Add("6")
        Me.cmbScheduleTimeInterval.Items.Add("10")
        Me.cmbScheduleTimeInterval.Items.Add("15")
        Me.cmbScheduleTimeInterval.Items.Add("20")
        Me.cmbScheduleTimeInterval.Items.Add("30")
        Me.cmbScheduleTimeInterval.Items.Add("60")

        'default day view
        Me.cmbDayView.Items.Add("Day View")
        Me.cmbDayView.Items.Add("Work Week View")
        Me.cmbDayView.Items.Add("Week View")
        ' The trailing blank lets the default view be left unset; it sits at index 3, after the
        ' three named views.
        Me.cmbDayView.Items.Add("")

        'default weekday for reminders
        Me.cmbSendMondayRemindersWeekday.Items.Add("Monday")
        Me.cmbSendMondayRemindersWeekday.Items.Add("Tuesday")
        Me.cmbSendMondayRemindersWeekday.Items.Add("Wednesday")
        Me.cmbSendMondayRemindersWeekday.Items.Add("Thursday")
        Me.cmbSendMondayRemindersWeekday.Items.Add("Friday")
        Me.cmbSendMondayRemindersWeekday.Items.Add("Saturday")
        Me.cmbSendMondayRemindersWeekday.Items.Add("Sunday")
        ' The trailing blank lets the reminder weekday be left unset; it sits at index 7, after
        ' the seven day names.
        Me.cmbSendMondayRemindersWeekday.Items.Add("")

        'Reminder Options
        Me.cmbSubjectLine1_1.LoadComboBox()
        Me.cmbSubjectLine1_2.LoadComboBox()
        Me.cmbSubjectLine1_3.LoadComboBox()
        Me.cmbSubjectLine2_1.LoadComboBox()
        Me.cmbSubjectLine2_2.LoadComboBox()
        Me.cmbSubjectLine2_3.LoadComboBox()
        Me.cmbSubjectLine3_1.LoadComboBox()
        Me.cmbSubjectLine3_2.LoadComboBox()
        Me.cmbSubjectLine3_3.LoadComboBox()
        ' The resets come after all nine loads, so each subject-line part starts with no item
        ' selected, whatever selection its load left.
        Me.cmbSubjectLine1_1.SelectedIndex = -1
        Me.cmbSubjectLine1_2.SelectedIndex = -1
        Me.cmbSubjectLine1_3.SelectedIndex = -1
        Me.cmbSubjectLine2_1.SelectedIndex = -1
        Me.cmbSubjectLine2_2.SelectedIndex = -1
        Me.cmbSubjectLine2_3.SelectedIndex = -1
        Me.cmbSubjectLine3_1.SelectedIndex = -1
        Me.cmbSubjectLine3_2.SelectedIndex = -1
        Me.cmbSubjectLine3_3.SelectedIndex = -1
        ' cmbSendBdayTextOn is loaded but not reset afterwards, so it keeps whatever selection its
        ' own load leaves.
        Me.cmbSendBdayTextOn.LoadComboBox()

    End Sub

End Class
