Imports Xunit
Imports C1.C1Schedule
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports RenlaRex

''' <summary>Tests on the running program's schedule, which shows both providers' columns on RunningProgram.Day when each starts.</summary>
Public MustInherit Class OnTheSchedule
    Implements IClassFixture(Of RunningProgram)
    Protected ReadOnly run As RunningProgram
    Protected ReadOnly sched As C1.Win.C1Schedule.C1Schedule

    Protected Sub New(ByVal run As RunningProgram)
        Me.run = run
        sched = SchedulerGlobals.globals.gScheduler
        sched.GroupPageSize = 2
        sched.GoToDate(RunningProgram.Day)
    End Sub
End Class

' The Schedule tab's appointment jobs on the running program.
<Collection("Program")>
Public Class AppointmentTests
    Inherits OnTheSchedule

    Public Sub New(ByVal run As RunningProgram)
        MyBase.New(run)
    End Sub

    ''' <summary>
    ''' The handler below is handed each form that opens while the double-click runs. It tells the
    ''' patient search form apart from the booking form by name, so a single handler can answer
    ''' both.
    ''' </summary>
    <Fact> Public Sub DoubleClickOnAnEmptySlotBooksThePatientInThatProvidersColumn()
        Dim start As Date = RunningProgram.Day.AddHours(9)
        ' The same handler answers the search form that btnPatient brings up from inside the
        ' booking form, which is why the two branches share one lambda.
        Answering(Sub() ClickSlot(sched, "Lee, Jamie", start, twice:=True), other:=
            Sub(f)
                If f.Name = "PatientSearch" Then
                    ' The search text has to be typed before searching, and the search run before
                    ' a result can be selected.
                    Find(Of TextBox)(f, "txtSearch").Text = "Testsmith"
                    Click(f, "btnSearch")
                    Click(f, "btnSelect")
                Else
                    ' The booking form's provider must already be filled in from the column that
                    ' was clicked, so this checks that the column maps to the right provider.
                    Assert.Equal("Lee, Jamie", Find(Of ComboBox)(f, "cmbProvider").Text)
                    Click(f, "btnPatient")
                    Click(f, "btnOk")
                End If
            End Sub)
        ' The row is looked up by patient, provider and the exact start time of the clicked slot.
        ' A conversion error here means no row was written for provider_id 2 at that time.
        Dim id As Integer = CInt(Scalar("select appointment_id from appointments where patient_id = 901 and provider_id = 2 and start_dt = @p0", start))
        ' The case id asserted is the same number as the patient id in this data.
        Assert.Equal(901, CInt(Scalar("select case_id from appointments where appointment_id = @p0", id)))
        ' Single throws on zero or several matches, so this also proves the new booking was loaded
        ' into the control exactly once, with Key(0) holding the database id.
        Dim appt As Appointment = sched.DataStorage.AppointmentStorage.Appointments.Single(Function(a) Object.Equals(a.Key(0), id))
        Assert.Equal("Testsmith, Ann", appt.Subject)
        ' The first resource link's key is expected to equal the provider_id written to the table.
        Assert.Equal(2, CInt(appt.Links(0).Key(0)))
    End Sub

    ''' <summary>
    ''' The three slots are 12:15 on the test day (12.25 hours), 7:30 on the same day (7.5 hours)
    ''' and 9:00 on a holiday two days later.
    ''' </summary>
    <Fact> Public Sub ABookingInTheBreakOutsideHoursOrOnAHolidayIsRefusedWithoutAWord()
        Dim holiday As Date = RunningProgram.Day.AddDays(2)
        ' The holiday is added to the global list for this test only. The Finally block removes it
        ' again so other tests see the usual calendar.
        SchedulerGlobals.globals.gCalendarHolidays.Add(holiday)
        Try
            For Each slot As Date In {RunningProgram.Day.AddHours(12.25), RunningProgram.Day.AddHours(7.5), holiday.AddHours(9)}
                ' Moving to the slot's own date is needed for the holiday slot, which is not on
                ' RunningProgram.Day.
                sched.GoToDate(slot.Date)
                Dim count As Integer = sched.DataStorage.AppointmentStorage.Appointments.Count
                Dim opened As New List(Of String)
                ' Only the 7:30 slot has an hour below 8, so only it scrolls by one wheel notch
                ' (delta 120). The matching negative delta afterwards puts the view back.
                Dim wheel As Integer = If(slot.Hour < 8, 120, 0)
                Raise(sched, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, wheel))
                ' Answering's result is empty, so no message box was shown. The handler records
                ' any form that opens, so the next assert catches a form appearing.
                Assert.Empty(Answering(Sub() ClickSlot(sched, "Morgan, Alex", slot, twice:=True), other:=Sub(f) opened.Add(f.Name)))
                Raise(sched, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, -wheel))
                Assert.Empty(opened)
                ' An unchanged count means nothing was booked silently either.
                Assert.Equal(count, sched.DataStorage.AppointmentStorage.Appointments.Count)
            Next
        Finally
            SchedulerGlobals.globals.gCalendarHolidays.Remove(holiday)
        End Try
        ' With this flag set, the same 12:15 slot is expected to open a form. This ties the
        ' earlier refusal at 12:15 to the break rule.
        SchedulerGlobals.globals.gMondayNoBreak = True
        Try
            Dim opened As New List(Of String)
            sched.GoToDate(RunningProgram.Day)
            Answering(Sub() ClickSlot(sched, "Morgan, Alex", RunningProgram.Day.AddHours(12.25), twice:=True), other:=Sub(f)
                                                                                                                        opened.Add(f.Name)
                                                                                                                        ' Each form is closed unanswered so the booking is
                                                                                                                        ' abandoned.
                                                                                                                        f.Close()
                                                                                                                    End Sub)
            Assert.NotEmpty(opened)
        Finally
            SchedulerGlobals.globals.gMondayNoBreak = False
        End Try
    End Sub

    <Fact> Public Sub DoubleClickOnAnAppointmentEditsItsTimeAndMovesIt()
        ' The 10:00 appointment is for patient 902, provider 1.
        Dim appt As Appointment = run.Shown(Booked(902, 1, RunningProgram.Day.AddHours(10)))
        Answering(Sub() ClickAppointment(sched, appt, twice:=True), other:=
            Sub(f)
                Assert.Equal("Edit Appointment", f.Text)
                ' 2:30 PM is 14.5 hours, the value checked against start_dt below.
                Find(Of ComboBox)(f, "cmbStart").Text = "2:30 PM"
                Click(f, "btnOk")
            End Sub)
        Assert.Equal(RunningProgram.Day.AddHours(14.5), CDate(Scalar("select start_dt from appointments where appointment_id = @p0", appt.Key(0))))
        ' The end is expected at 15:00, half an hour after the new start.
        Assert.Equal(RunningProgram.Day.AddHours(15), CDate(Scalar("select end_dt from appointments where appointment_id = @p0", appt.Key(0))))
        ' The in-memory appointment must move as well, not only the database row.
        Assert.Equal(RunningProgram.Day.AddHours(14.5), appt.Start)
    End Sub

    <Fact> Public Sub AnAppointmentWithAStatusOpensReadOnly()
        ' Booked's fourth argument gives this appointment a status, which is what makes the form
        ' open read-only.
        Dim appt As Appointment = run.Shown(Booked(902, 1, RunningProgram.Day.AddHours(8), 1))
        Dim seen As String = ""
        Answering(Sub() sched.EditAppointment(appt), other:=
            Sub(f)
                seen = f.Text
                ' In read-only mode OK is hidden and the start time cannot be changed, so the form
                ' is closed rather than confirmed.
                Assert.False(Find(Of Button)(f, "btnOk").Visible)
                Assert.False(Find(Of ComboBox)(f, "cmbStart").Enabled)
                f.Close()
            End Sub)
        ' The title is copied out of the handler and checked only after Answering returns.
        Assert.Equal("View Appointment", seen)
    End Sub

    <Fact> Public Sub ARecurringAppointmentAsksOccurrenceOrSeriesBeforeEditing()
        Dim appt As Appointment = run.Shown(Booked(902, 1, RunningProgram.Day.AddHours(11)))
        ' Calling GetRecurrencePattern gives the appointment a recurrence pattern, so the
        ' scheduler treats it as recurring.
        appt.GetRecurrencePattern()
        Dim seen As New List(Of String)
        Answering(Sub() sched.EditAppointment(appt), other:=
            Sub(f)
                seen.Add(f.Text)
                ' The occurrence-or-series prompt is confirmed with OK, and the editor that
                ' follows is simply closed.
                If TypeOf f Is OpenRecurringItem Then Click(f, "OK_Button") Else f.Close()
            End Sub)
        ' The order is checked as well: the prompt must come before the editor.
        Assert.Equal({"Open Recurring Item", "Edit Appointment"}, seen)
    End Sub

    <Fact> Public Sub DeleteKeyRemovesTheAppointmentOnlyWhenConfirmed()
        Dim id As Integer = Booked(902, 1, RunningProgram.Day.AddHours(10.5))
        Dim appt As Appointment = run.Shown(id)
        ' A single click selects the appointment, so the Delete key acts on it.
        ClickAppointment(sched, appt)
        ' The second argument is the reply given to each message box, and the result is the list
        ' of texts asked. The first attempt answers No.
        Dim asked = Answering(Sub() Raise(sched, "OnKeyDown", New KeyEventArgs(Keys.Delete)), DialogResult.No)
        Assert.Equal({"Do you wish to remove the selected appointment?"}, asked)
        ' After a No the row must still exist.
        Assert.Equal(1, CInt(Scalar("select count(*) from appointments where appointment_id = @p0", id)))
        swglobals.gEnableAuditing = True
        Answering(Sub() Raise(sched, "OnKeyDown", New KeyEventArgs(Keys.Delete)), DialogResult.Yes)
        Assert.Equal(0, CInt(Scalar("select count(*) from appointments where appointment_id = @p0", id)))
        ' The LIKE pattern needs the comma after the id, so that for id 57 a log entry for
        ' appointment 570 does not match.
        Assert.Equal(1, CInt(Scalar("select count(*) from audit_log where description = 'Deleted Appointment' and new_values like @p0", "Appointment ID: " & id & ",%")))
    End Sub

    <Fact> Public Sub AnAppointmentWithAStatusIsNotRemoved()
        Dim id As Integer = Booked(902, 1, RunningProgram.Day.AddHours(16), 2)
        ' The confirmation reply is Yes, but no question is expected to be asked at all, and the
        ' row stays.
        Dim asked = Answering(Sub() sched.RemoveAppointment(run.Shown(id)), DialogResult.Yes)
        Assert.Empty(asked)
        Assert.Equal(1, CInt(Scalar("select count(*) from appointments where appointment_id = @p0", id)))
    End Sub

    <Fact> Public Sub ClickingAnAppointmentMakesItsPatientCurrentForMainsPatientMenus()
        ' The menu item is disabled first, so its Enabled state afterwards proves the click turned
        ' it on.
        SchedulerGlobals.globals.gPatientProfileStripItem.Enabled = False
        Dim appt As Appointment = run.Shown(Booked(901, 1, RunningProgram.Day.AddHours(13)))
        ClickAppointment(sched, appt)
        ' The current patient name is held as first then last, while appointment subjects use
        ' "last, first".
        Assert.Equal("Ann Testsmith", swglobals.gnCurrentPatientName)
        Assert.Equal("12 Oak Road" & vbCrLf & "Springfield, IL 62702", Find(Of Windows.Forms.Label)(run.Schedule, "lblAddress").Text)
        Assert.True(SchedulerGlobals.globals.gPatientProfileStripItem.Enabled)
    End Sub

    <Fact> Public Sub TheOfficeMessageIsSavedWhenTheBoxIsLeft()
        Dim box As Control = Find(Of Control)(run.Schedule, "tbMessageBox")
        Dim note As String = Unique("Staff meeting at noon")
        box.Text = note
        ' Leaving the box is the event that saves its text.
        Raise(box, "OnLeave", EventArgs.Empty)
        Assert.Equal(note, CStr(Scalar("select msg_box from scheduler_settings where office_id = 1")))
        ' This update has no WHERE clause, so it clears the message for every office and leaves
        ' later runs blank.
        Exec("update scheduler_settings set msg_box = ''")
    End Sub

    <Fact> Public Sub ThePendingTasksLabelOpensTheTasksAndLightsUpUnderTheMouse()
        Dim label As Control = Find(Of Control)(run.Schedule, "mmuPendingTasks")
        ' The original colour is kept so the mouse-leave check can compare against it.
        Dim before As Color = label.BackColor
        Raise(label, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal(Color.PaleTurquoise, label.BackColor)
        Raise(label, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(before, label.BackColor)
        Dim opened As New List(Of String)
        Answering(Sub() Raise(label, "OnClick", EventArgs.Empty), other:=Sub(f)
                                                                                 ' The form's type name is recorded rather than its
                                                                                 ' title.
                                                                                 opened.Add(f.GetType.Name)
                                                                                 f.Close()
                                                                             End Sub)
        Assert.Equal({"Tasks"}, opened)
    End Sub

    <Fact> Public Sub TheTooltipShowsNotesAndTheWaitCareAndTotalTimes()
        Dim id As Integer = Booked(902, 2, RunningProgram.Day.AddHours(9.75))
        ' Check-in is at 9:45, care start at 10:00 and check-out at 11:06 (11.1 hours). That gives
        ' a 15-minute wait, 1 h 06 min of care (11:06 − 10:00) and 1 h 21 min in total (11:06 −
        ' 9:45).
        Exec("update appointments set check_in_time = @p1, care_start_time = @p2, check_out_time = @p3 where appointment_id = @p0", id, RunningProgram.Day.AddHours(9.75), RunningProgram.Day.AddHours(10), RunningProgram.Day.AddHours(11.1))
        SchedulerGlobals.globals.gEnablePatientCareTime = True
        Try
            Dim appt As Appointment = run.Shown(id)
            ' The tooltip text is built by calling the handler directly rather than by hovering
            ' over the appointment.
            Dim tip As String = run.Schedule.GetAppointmentToolTipData(New C1.Win.C1Schedule.BeforeAppointmentTooltipShowEventArgs(appt, appt.Subject))
            ' The wait-time fragment includes the markup around it, so "15 min" is matched in its
            ' own cell and not inside another figure.
            For Each part As String In {"Patient 902", "notes", "09:45 AM", "10:15 AM", "Wait Time: </b><t>&nbsp;</parm></td><td><parm>15 min", "1 h 06 min", "1 h 21 min"}
                Assert.Contains(part, tip)
            Next
        Finally
            SchedulerGlobals.globals.gEnablePatientCareTime = False
        End Try
    End Sub

    <Fact> Public Sub TheRefreshTimerShowsWhatAnotherStationBooked()
        ' Writing the row straight to the database stands for a booking made at another station.
        Dim id As Integer = Booked(901, 2, RunningProgram.Day.AddHours(16.5))
        ' The reload flag is set before the tick so the timer handler reloads the data.
        SchedulerGlobals.globals.gReloadData = True
        ' Member reaches the private timer so its Tick can be raised without waiting.
        Raise(Member(run.Schedule, "tRefreshTimer"), "OnTick", EventArgs.Empty)
        Assert.Contains(sched.DataStorage.AppointmentStorage.Appointments, Function(a) Object.Equals(a.Key(0), id))
    End Sub

    <Fact> Public Sub AFreshKioskCheckInPopsUpAndAStaleOneIsCleared()
        Dim fresh As Integer = Booked(901, 1, RunningProgram.Day.AddHours(17), 1)
        Dim stale As Integer = Booked(902, 1, RunningProgram.Day.AddHours(17), 1)
        ' The fresh alert is stamped now and the stale one an hour earlier. Both appointments are
        ' at 17:00.
        Exec("update appointments set kiosk_checkin_alert = 'Checked in at the kiosk', server_time = @p1 where appointment_id = @p0", fresh, Now)
        Exec("update appointments set kiosk_checkin_alert = 'Checked in at the kiosk', server_time = @p1 where appointment_id = @p0", stale, Now.AddHours(-1))
        SchedulerGlobals.globals.gEmployeeKioskCheckInAlertsEnabled = True
        Try
            ' Only this load runs with alerts enabled. The alert form stays open after the flag is
            ' reset.
            run.Shown(fresh)
        Finally
            SchedulerGlobals.globals.gEmployeeKioskCheckInAlertsEnabled = False
        End Try
        ' Single requires exactly one alert form, so the stale alert must not have opened one.
        Dim alert As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Kiosk Check-In - Ann Testsmith")
        Assert.True(alert.TopMost)
        Assert.Equal("Checked in at the kiosk", Find(Of TextBox)(alert, "txtComments").Text)
        alert.Close()
        ' The stale alert's text is expected to be cleared to NULL instead of being shown.
        Assert.True(IsDBNull(Scalar("select kiosk_checkin_alert from appointments where appointment_id = @p0", stale)))
    End Sub

    <Fact> Public Sub TheSearchButtonFindsThePatientsAppointmentsOneAfterAnother()
        Booked(902, 2, RunningProgram.Day.AddHours(15))
        Booked(902, 2, RunningProgram.Day.AddHours(15.5))
        ' Shown(0) is used here to bring the control up to date with the two new rows.
        run.Shown(0)
        ' The patient's appointments are sorted by start, then by id, so ties have a fixed order.
        ' The list may also hold earlier appointments for this patient, so the test uses its own
        ' expected order instead of assuming the new rows come first.
        Dim theirs As List(Of Appointment) = sched.DataStorage.AppointmentStorage.Appointments.Where(Function(a) CType(a.Tag, SchedulerGlobals.globals.StructAppointmentDetails).PatientId = 902).OrderBy(Function(a) a.Start).ThenBy(Function(a) CInt(a.Key(0))).ToList
        ClickSlot(sched, "Lee, Jamie", RunningProgram.Day.AddHours(13.25))
        Dim search As Button = Find(Of Button)(run.Schedule, "btnSearch")
        ' Button.PerformClick only raises Click when the button can be selected, so the button is
        ' made visible first.
        search.Visible = True
        Answering(Sub() search.PerformClick(), other:=Sub(f)
                                                             Find(Of TextBox)(f, "txtSearch").Text = "testjones"
                                                             Click(f, "btnFind")
                                                         End Sub)
        ' The dialog's search text is copied back into the main search box.
        Assert.Equal("testjones", Find(Of TextBox)(run.Schedule, "txtSearch").Text)
        Assert.Same(theirs(0), sched.SelectedAppointments(0))
        Assert.Equal(902, swglobals.gnCurrentPatientId)
        ' The second click reuses the text already in the box and is expected to move to the next
        ' appointment.
        search.PerformClick()
        Assert.Same(theirs(1), sched.SelectedAppointments(0))
    End Sub

    <Fact> Public Sub APatientIdSearchThatIsNoWholeNumberSearchesNothing()
        Dim search As Button = Find(Of Button)(run.Schedule, "btnSearch")
        search.Visible = True
        ' The main box is emptied first so any text copied back would show up in the final assert.
        Find(Of TextBox)(run.Schedule, "txtSearch").Text = ""
        Dim stillOpen As Boolean
        Answering(Sub() search.PerformClick(), other:=Sub(f)
                                                             Find(Of RadioButton)(f, "rbPatientId").Checked = True
                                                             ' 12345678901 is larger than Integer.MaxValue
                                                             ' (2147483647), so it cannot be read as a
                                                             ' whole-number id of that type.
                                                             Find(Of TextBox)(f, "txtSearch").Text = "12345678901"
                                                             Click(f, "btnFind")
                                                             ' A dialog still visible after Find shows the search
                                                             ' was refused.
                                                             stillOpen = f.Visible
                                                             f.Close()
                                                         End Sub)
        Assert.True(stillOpen)
        Assert.Equal("", Find(Of TextBox)(run.Schedule, "txtSearch").Text)
    End Sub

    <Fact> Public Sub TheStatusBarCountsTodaysMissedAppointmentsAndCanLeaveOutCancelledOnes()
        ' The status bar counts today's appointments, so the view moves to today.
        sched.GoToDate(Today)
        Dim count = Function(label As String) CInt(Find(Of Windows.Forms.Label)(run.Schedule, label).Text)
        run.Shown(0)
        ' Baselines are read before booking so the test does not depend on existing rows.
        Dim missed As Integer = count("lblMissedCount"), scheduled As Integer = count("lblScheduledCount")
        Booked(902, 2, Today.AddMinutes(1))
        ' The second booking carries the fourth argument 3. With the flag set, it is expected to
        ' add to neither count, so each total grows by one.
        Booked(902, 2, Today.AddMinutes(2), 3)
        SchedulerGlobals.globals.gExcludeCancelledApptsFromStats = True
        Try
            run.Shown(0)
        Finally
            SchedulerGlobals.globals.gExcludeCancelledApptsFromStats = False
        End Try
        Assert.Equal(missed + 1, count("lblMissedCount"))
        Assert.Equal(scheduled + 1, count("lblScheduledCount"))
    End Sub

    <Fact> Public Sub TheTwilioTimerReadsRepliesIntoTheMessagesPanel()
        swglobals.gTwilioEnabled = True
        swglobals.gTwilioAccountSID = "AC-test"
        swglobals.gTwilioAuthToken = "token"
        SchedulerGlobals.globals.gSchedulerReminderMachine = True
        Dim text As String = Unique("See you Monday")
        IO.Directory.CreateDirectory(Administration.busobjTwilio.Twilio.InboxFolder)
        ' The message file holds a From header, a blank line, then the body. The random file name
        ' keeps runs from overwriting each other.
        IO.File.WriteAllText(IO.Path.Combine(Administration.busobjTwilio.Twilio.InboxFolder, Guid.NewGuid.ToString("N") & ".txt"), "From: (217) 555-0199" & vbCrLf & vbCrLf & text)
        Try
            ' Only the enable flags are reset in Finally. The account settings stay as set.
            Raise(Member(run.Schedule, "tTwilioRefreshTimer"), "OnTick", EventArgs.Empty)
        Finally
            swglobals.gTwilioEnabled = False
            SchedulerGlobals.globals.gSchedulerReminderMachine = False
        End Try
        ' The sender's number is expected to be matched to patient 902, and the unique body picks
        ' out this run's row.
        Assert.Equal(902, CInt(Scalar("select patient_id from sms_messages where direction = 'inbound' and body = @p0", text)))
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(run.Schedule, "fgSMSMessages")
        ' The check flattens every non-fixed row across all columns into strings, so the text may
        ' sit in any cell.
        Assert.Contains(text, Enumerable.Range(grid.Rows.Fixed, grid.Rows.Count - grid.Rows.Fixed).SelectMany(Function(r) Enumerable.Range(0, grid.Cols.Count).Select(Function(c) CStr(grid(r, c)))))
        Assert.False(IsDBNull(Scalar("select touch_sms_time_last from scheduler_settings where office_id = 1")))
    End Sub

    <Fact> Public Sub RemovingARecurringAppointmentAsksOccurrenceOrSeriesAndRemovesTheSeries()
        Dim id As Integer = Booked(902, 2, RunningProgram.Day.AddHours(11.25))
        Dim appt As Appointment = run.Shown(id)
        appt.GetRecurrencePattern()
        Answering(Sub() sched.RemoveAppointment(appt), other:=Sub(f)
                                                                   Assert.Equal("Remove Recurring Item", f.Text)
                                                                   ' Choosing the series means the row itself must be
                                                                   ' deleted, not just one occurrence.
                                                                   Find(Of RadioButton)(f, "rbSeries").Checked = True
                                                                   Click(f, "OK_Button")
                                                               End Sub)
        Assert.Equal(0, CInt(Scalar("select count(*) from appointments where appointment_id = @p0", id)))
    End Sub
End Class
