Imports Xunit
Imports C1.C1Schedule
Imports Melralin.Solutions.globals
Imports RenlaRex

' The schedule's right-click menu: opened as the Schedule opens it on the clicked appointment or slot.
<Collection("Program")>
Public Class PopupMenuTests
    Inherits OnTheSchedule

    ''' <summary>
    ''' The running program is passed to the base class, which supplies run and sched.
    ''' </summary>
    Public Sub New(ByVal run As RunningProgram)
        MyBase.New(run)
    End Sub

    ''' <summary>Clicks the appointment (or the slot: provider, time), then opens the menu as the Schedule's right-click does.</summary>
    Private Function Opened(ByVal appt As Appointment, Optional ByVal provider As String = Nothing, Optional ByVal slot As Date = Nothing) As PopupMenu
        Dim mnu As PopupMenu
        If appt Is Nothing Then
            ClickSlot(sched, provider, slot)
            mnu = New PopupMenu(Nothing, sched, 0, vbNullString)
        Else
            ClickAppointment(sched, appt)
            mnu = New PopupMenu(appt, sched, swglobals.gnCurrentPatientId, swglobals.gnCurrentPatientName)
        End If
        ' Showing the strip is needed for Visible checks on its items. In WinForms, an item reads
        ' Visible only while its strip is shown.
        CType(Member(mnu, "cmPopupMenu"), ContextMenuStrip).Show(sched, Point.Empty)
        Return mnu
    End Function

    Private Shared Function Item(ByVal mnu As PopupMenu, ByVal name As String) As ToolStripMenuItem
        Return CType(Member(mnu, name), ToolStripMenuItem)
    End Function

    ''' <summary>Clicks an item of the open menu, as the mouse does (the menu's ItemClicked); it must be there to click.</summary>
    Private Shared Sub Choose(ByVal mnu As PopupMenu, ByVal name As String)
        Dim mi As ToolStripMenuItem = Item(mnu, name)
        Assert.True(mi.Enabled AndAlso mi.Available, name)
        Raise(Member(mnu, "cmPopupMenu"), "OnItemClicked", New ToolStripItemClickedEventArgs(mi))
    End Sub

    Private Shared Function Status(ByVal id As Integer, ByVal column As String) As Object
        ' The column name is put into the SQL text directly, so only the test's own column names
        ' go here.
        Return Scalar("select " & column & " from appointments where appointment_id = @p0", id)
    End Function

    Private Function Count(ByVal label As String) As Integer
        ' The label's text is parsed as a whole number. This throws if the label is not numeric.
        Return CInt(Find(Of Windows.Forms.Label)(run.Schedule, label).Text)
    End Function

    ''' <summary>
    ''' Arrived must set status 1, set a check-in time, add one visit and raise the checked-in count
    ''' by 1. Completed must set status 2 and a check-out time. It must also lower the checked-in
    ''' count back and raise the completed count by 1.
    ''' </summary>
    <Fact> Public Sub ArrivedThenCompletedWriteTheStatusTimesAndVisitAndUpdateTheStatusBar()
        sched.GoToDate(Today)
        Dim id As Integer = Booked(901, 1, Today.AddHours(8.25))
        Dim checkedIn As Integer = Count("lblCheckedInCount"), completed As Integer = Count("lblCompleteCount")
        Choose(Opened(run.Shown(id)), "miArrived")
        Assert.Equal(1, CInt(Status(id, "status_id")))
        Assert.False(IsDBNull(Status(id, "check_in_time")))
        Assert.Equal(1, CInt(Scalar("select count(*) from visits where appointment_id = @p0", id)))
        Assert.Equal(checkedIn + 1, Count("lblCheckedInCount"))
        ' The appointment is fetched again after the change so its busy status reflects the new
        ' state.
        Dim appt As Appointment = run.Shown(id)
        Assert.Equal("Arrived", appt.BusyStatus.Text)
        Choose(Opened(appt), "miCompleted")
        Assert.Equal(2, CInt(Status(id, "status_id")))
        Assert.False(IsDBNull(Status(id, "check_out_time")))
        Assert.Equal(checkedIn, Count("lblCheckedInCount"))
        Assert.Equal(completed + 1, Count("lblCompleteCount"))
    End Sub

    ''' <summary>
    ''' An active alert of type 1 must appear on arrival. The form's caption and comments are
    ''' captured and the form is closed. The alert is deleted in Finally whether or not the test
    ''' passes.
    ''' </summary>
    <Fact> Public Sub ArrivedShowsThePatientsArrivalAlert()
        Exec("insert into patient_scheduler_alerts (patient_id, alert_type, alert_text, status) values (902, 1, 'Collect the new insurance card', 'Active')")
        Try
            Dim id As Integer = Booked(902, 1, RunningProgram.Day.AddHours(8.5))
            Dim shown As String = ""
            Answering(Sub() Choose(Opened(run.Shown(id)), "miArrived"), other:=
                Sub(f)
                    shown = f.Text & ": " & Find(Of TextBox)(f, "txtComments").Text
                    f.Close()
                End Sub)
            Assert.Equal("Patient Alert - Arrived - Bob Testjones: Collect the new insurance card", shown)
        Finally
            Exec("delete from patient_scheduler_alerts where patient_id = 902")
        End Try
    End Sub

    ''' <summary>
    ''' The authorization in effect started 30 days ago with 100 allowed; the other does not start
    ''' for 60 days. Of the charges, only the 95 from yesterday falls after the start, and the 50
    ''' from 100 days ago falls before it. So the calculated use must be 95 in currency format.
    ''' </summary>
    <Fact> Public Sub ArrivedCountsThePriorAuthorizationsChargesOverTheAuthorizationInEffect()
        Dim mobile As String = ""
        Dim patient As Integer = NewPatient("Priya", New Date(1980, 5, 5), mobile)
        Dim day As Date = RunningProgram.Day
        ' The new patient id is reused as the case and authorization key. It is fresh, so no
        ' collision occurs.
        Exec("insert into cases (case_id, patient_id, case_description) values (@p0, @p0, 'Shoulder')", patient)
        Exec("insert into patient_prior_auth (prior_auth_id, patient_id, case_id, start_dt, allowed_amt) values (@p0, @p0, @p0, @p1, 100)", patient, day.AddDays(-30))
        Exec("insert into patient_prior_auth (prior_auth_id, patient_id, case_id, start_dt, allowed_amt) values (@p0, @p0, @p0, @p1, 500)", patient, day.AddDays(60))
        For Each charge In {(95D, day.AddDays(-1)), (50D, day.AddDays(-100))}
            Exec("insert into patient_payment (payment_id, patient_id, case_id, payment_dt, charge_amt) values (@p0, @p1, @p1, @p2, @p3)", GetKey("patient_payment", "payment_id"), patient, charge.Item2, charge.Item1)
        Next
        Dim id As Integer = Booked(patient, 1, day.AddHours(11))
        Dim shown As String = ""
        ' The alert amount is set to 10 for the arrival and put back to 0 in Finally.
        swglobals.gPriorAuthAlertAmt = 10
        Try
            Answering(Sub() Choose(Opened(run.Shown(id)), "miArrived"), other:=
                Sub(f)
                    shown = Find(Of TextBox)(f, "txtComments").Text
                    f.Close()
                End Sub)
        Finally
            swglobals.gPriorAuthAlertAmt = 0
        End Try
        Assert.Contains("Calculated Use:    " & 95D.ToString("c"), shown)
    End Sub

    ''' <summary>
    ''' The appointment is arrived and care is started with care time enabled. Undo Arrived must
    ''' then clear status, check-in, check-out and care start, and remove the visit. The care-time
    ''' flag is turned off again in Finally.
    ''' </summary>
    <Fact> Public Sub UndoArrivedClearsTheStatusTimesVisitAndCareTime()
        Dim id As Integer = Booked(901, 1, RunningProgram.Day.AddHours(9.5))
        Choose(Opened(run.Shown(id)), "miArrived")
        SchedulerGlobals.globals.gEnablePatientCareTime = True
        Try
            Choose(Opened(run.Shown(id)), "miStartPatientCare")
            Assert.False(IsDBNull(Status(id, "care_start_time")))
            Choose(Opened(run.Shown(id)), "miUndoArrived")
        Finally
            SchedulerGlobals.globals.gEnablePatientCareTime = False
        End Try
        For Each column As String In {"status_id", "check_in_time", "check_out_time", "care_start_time"}
            Assert.True(IsDBNull(Status(id, column)), column)
        Next
        Assert.Equal(0, CInt(Scalar("select count(*) from visits where appointment_id = @p0", id)))
    End Sub

    ''' <summary>
    ''' Cancel must set status 3, and Undo Cancel must clear it.
    ''' </summary>
    <Fact> Public Sub CancelAndUndoCancel()
        Dim id As Integer = Booked(902, 2, RunningProgram.Day.AddHours(8))
        Choose(Opened(run.Shown(id)), "miCancel")
        Assert.Equal(3, CInt(Status(id, "status_id")))
        Choose(Opened(run.Shown(id)), "miUndoCancel")
        Assert.True(IsDBNull(Status(id, "status_id")))
    End Sub

    ''' <summary>
    ''' Reschedule must set status 4 and keep the id for pasting. The same item then reads "Undo
    ''' Reschedule". Choosing it again must clear the status and set the copy id to 0.
    ''' </summary>
    <Fact> Public Sub RescheduleKeepsTheAppointmentForPastingAndUndoForgetsIt()
        Dim id As Integer = Booked(902, 2, RunningProgram.Day.AddHours(9))
        Choose(Opened(run.Shown(id)), "miReschedule")
        Assert.Equal(4, CInt(Status(id, "status_id")))
        Assert.Equal(id, SchedulerGlobals.globals.gAppointmentId_copy)
        Dim mnu As PopupMenu = Opened(run.Shown(id))
        Assert.Equal("Undo Reschedule", Item(mnu, "miReschedule").Text)
        Choose(mnu, "miReschedule")
        Assert.True(IsDBNull(Status(id, "status_id")))
        Assert.Equal(0, SchedulerGlobals.globals.gAppointmentId_copy)
    End Sub

    ''' <summary>
    ''' The confirm item toggles. The first choice stores "c", the text then reads "Undo Confirm",
    ''' and a second choice clears the value.
    ''' </summary>
    <Fact> Public Sub MarkConfirmedAndUndoConfirm()
        Dim id As Integer = Booked(901, 2, RunningProgram.Day.AddHours(10))
        Choose(Opened(run.Shown(id)), "miConfirmed")
        Assert.Equal("c", CStr(Status(id, "confirmed")))
        Dim mnu As PopupMenu = Opened(run.Shown(id))
        Assert.Equal("Undo Confirm", Item(mnu, "miConfirmed").Text)
        Choose(mnu, "miConfirmed")
        Assert.True(IsDBNull(Status(id, "confirmed")))
    End Sub

    ''' <summary>
    ''' The copy is pasted into another provider's column at 11:30. The query looks for provider 2
    ''' at that time, and the newest id is taken as the copy. The copy must end 30 minutes after the
    ''' slot, have no status, and appear in the schedule's storage.
    ''' </summary>
    <Fact> Public Sub CopyThenPasteOnAnEmptySlotBooksTheCopyThereInThatColumn()
        Dim id As Integer = Booked(902, 1, RunningProgram.Day.AddHours(8.75))
        Choose(Opened(run.Shown(id)), "miCopy")
        Dim slot As Date = RunningProgram.Day.AddHours(11.5)
        Dim mnu As PopupMenu = Opened(Nothing, "Lee, Jamie", slot)
        Assert.True(Item(mnu, "miPaste").Enabled)
        Choose(mnu, "miPaste")
        Dim copy As Integer = CInt(Scalar("select max(appointment_id) from appointments where patient_id = 902 and provider_id = 2 and start_dt = @p0", slot))
        Assert.Equal(slot.AddMinutes(30), CDate(Status(copy, "end_dt")))
        Assert.True(IsDBNull(Status(copy, "status_id")))
        Assert.NotNull(sched.DataStorage.AppointmentStorage.Appointments.FirstOrDefault(Function(a) Object.Equals(a.Key(0), copy)))
    End Sub

    <Fact> Public Sub AssignRoomPutsTheArrivedPatientInTheChosenRoom()
        ' The room is inserted only if missing, so this runs more than once without error.
        Exec("if not exists (select 1 from rooms where room_id = 901) insert into rooms (room_id, room_code) values (901, 'Room 1')")
        ' The fourth argument is the status; 1 books the appointment as arrived.
        Dim id As Integer = Booked(901, 2, RunningProgram.Day.AddHours(10.5), 1)
        Choose(Opened(run.Shown(id)), "miAssignRoom")
        Dim assign As Form = Application.OpenForms("CheckInAssign")
        Find(Of ComboBox)(assign, "cmbRoom").Text = "Room 1"
        Click(assign, "btnOk")
        Assert.Equal(901, CInt(Status(id, "room_id")))
        ' The appointment's details tag must also carry the room name, not only the database row.
        Assert.Equal("Room 1", CType(run.Shown(id).Tag, SchedulerGlobals.globals.StructAppointmentDetails).RoomAssignment)
    End Sub

    <Fact> Public Sub ModifyACompletedAppointmentMovesItAndItsPaymentDate()
        ' The appointment is booked completed (status 2). It is linked to a payment that reuses
        ' its id and is dated the same day.
        Dim id As Integer = Booked(901, 1, RunningProgram.Day.AddHours(11), 2)
        Exec("update appointments set payment_id = @p0 where appointment_id = @p0", id)
        Exec("insert into patient_payment (payment_id, patient_id, appointment_id, payment_dt) values (@p0, 901, @p0, @p1)", id, RunningProgram.Day)
        Dim mnu As PopupMenu = Opened(run.Shown(id))
        Assert.True(Item(mnu, "miModifyAppointment").Visible)
        Answering(Sub() Choose(mnu, "miModifyAppointment"), other:=
            Sub(f)
                Assert.Equal("Modify Appointment", f.Text)
                Find(Of DateTimePicker)(f, "dtpDate").Value = RunningProgram.Day.AddDays(1)
                Click(f, "btnOk")
            End Sub)
        ' Moving the date one day keeps the time: 11:00 on the day after.
        Assert.Equal(RunningProgram.Day.AddDays(1).AddHours(11), CDate(Status(id, "start_dt")))
        Assert.Equal(RunningProgram.Day.AddDays(1), CDate(Scalar("select payment_dt from patient_payment where payment_id = @p0", id)))
    End Sub

    ''' <summary>
    ''' Status Nothing means a booking not yet acted on. Each row lists the items expected enabled
    ''' and disabled for that status. Status 3 enables Undo Cancel, and status 4 enables Reschedule
    ''' as its undo.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, "Edit Appointment", "miArrived miCancel miRemove miReschedule miConfirmed miCopy", "miCompleted miUndoArrived miUndoCancel miAssignRoom")>
    <InlineData(1, "View Appointment", "miCompleted miUndoArrived miAssignRoom miConfirmed miCopy", "miArrived miCancel miRemove miReschedule miUndoCancel")>
    <InlineData(2, "View Appointment", "miConfirmed miCopy", "miCompleted miUndoArrived miCancel miRemove miReschedule miUndoCancel miAssignRoom")>
    <InlineData(3, "View Appointment", "miUndoCancel miConfirmed miCopy", "miArrived miCancel miRemove miReschedule miAssignRoom")>
    <InlineData(4, "View Appointment", "miReschedule miConfirmed miCopy", "miArrived miCancel miRemove miUndoCancel miAssignRoom")>
    Public Sub TheMenuFollowsTheStatus(ByVal statusId As Object, ByVal openText As String, ByVal enabled As String, ByVal disabled As String)
        Dim mnu As PopupMenu = Opened(run.Shown(Booked(901, 2, RunningProgram.Day.AddHours(12.75), statusId)))
        Assert.Equal(openText, Item(mnu, "miOpen").Text)
        For Each name As String In enabled.Split(" "c)
            Assert.True(Item(mnu, name).Enabled, name)
        Next
        For Each name As String In disabled.Split(" "c)
            Assert.False(Item(mnu, name).Enabled, name)
        Next
        ' Modify is visible only for status 2. With status 2, the payment item must read "Make
        ' Payment"; for every other status it reads "View Patient Payment".
        Assert.Equal(statusId IsNot Nothing AndAlso CInt(statusId) = 2, Item(mnu, "miModifyAppointment").Visible)
        Assert.Equal(If(statusId IsNot Nothing AndAlso CInt(statusId) = 2, "Make Payment", "View Patient Payment"), Item(mnu, "miViewPatientPayment").Text)
    End Sub

    <Fact> Public Sub OnAnEmptySlotOnlyAddAndPasteApply()
        ' The copy id is cleared so Paste has nothing to paste and must be disabled with the
        ' others.
        SchedulerGlobals.globals.gAppointmentId_copy = 0
        Dim mnu As PopupMenu = Opened(Nothing, "Morgan, Alex", RunningProgram.Day.AddHours(14))
        Assert.Equal("Add Appointment", Item(mnu, "miOpen").Text)
        For Each name As String In {"miArrived", "miCancel", "miRemove", "miCopy", "miPaste", "miViewPatientFile", "miViewPatientPayment", "miSendMessage"}
            Assert.False(Item(mnu, name).Enabled, name)
        Next
    End Sub

    <Theory>
    <InlineData("miViewPatientFile")>
    <InlineData("miViewPatientPayment")>
    <InlineData("miViewPatientFeeHistory")>
    <InlineData("miViewAppointmentHistory")>
    <InlineData("miViewPatientSummary")>
    <InlineData("miPrintFeeSlip")>
    <InlineData("miTasks")>
    Public Sub PatientItemsOpenTheirScreenInATab(ByVal name As String)
        ' Each patient item must add one tab, at index tabs, captioned with the patient's name.
        ' The tab is removed and tab 0 reselected so every case starts from the same tabs.
        Dim tabs As Integer = swglobals.gMdiMainTab.TabPages.Count
        Choose(Opened(run.Shown(Booked(901, 1, RunningProgram.Day.AddHours(13.5)))), name)
        Assert.Equal(tabs + 1, swglobals.gMdiMainTab.TabPages.Count)
        Assert.Equal("Ann Testsmith", swglobals.gMdiMainTab.TabPages(tabs).Text)
        swglobals.gMdiMainTab.TabPages.RemoveAt(tabs)
        swglobals.gMdiMainTab.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The message text comes from Unique, so a count of exactly 1 identifies this send. The stored
    ''' number is expected in +1 form. Finally turns Twilio off, reselects tab 0 and removes the
    ''' messenger's tab only if one was added.
    ''' </summary>
    <Fact> Public Sub SendMessageNowTextsThePatientFromATab()
        swglobals.gTwilioEnabled = True
        swglobals.gTwilioAccountSID = "AC-test"
        swglobals.gTwilioAuthToken = "token"
        swglobals.gTwilioNumber = "(217) 555-0100"
        Dim tabs As Integer = swglobals.gMdiMainTab.TabPages.Count
        Try
            Choose(Opened(run.Shown(Booked(902, 2, RunningProgram.Day.AddHours(14)))), "miSendMessage")
            Dim messenger As Form = swglobals.gMdiMainTab.TabPages(tabs).Controls.OfType(Of Form).Single
            Dim text As String = Unique("Please bring your insurance card")
            Find(Of TextBox)(messenger, "txtMessage").Text = text
            Click(messenger, "btnSend")
            Assert.Equal(1, CInt(Scalar("select count(*) from sms_messages where patient_id = 902 and to_number = '+12175550199' and body = @p0", text)))
        Finally
            swglobals.gTwilioEnabled = False
            swglobals.gMdiMainTab.SelectedIndex = 0
            If swglobals.gMdiMainTab.TabPages.Count > tabs Then swglobals.gMdiMainTab.TabPages.RemoveAt(tabs)
        End Try
    End Sub

    <Fact> Public Sub AddAppointmentOnAnEmptySlotOpensTheBookingDialog()
        Dim seen As String = ""
        ' The slot at hour 16 is why the booking dialog is expected to start at "4:00 PM" for that
        ' column's provider.
        Dim mnu As PopupMenu = Opened(Nothing, "Lee, Jamie", RunningProgram.Day.AddHours(16))
        Answering(Sub() Choose(mnu, "miOpen"), other:=Sub(f)
                                                             seen = f.Text & " " & Find(Of ComboBox)(f, "cmbProvider").Text & " " & Find(Of ComboBox)(f, "cmbStart").Text
                                                             f.Close()
                                                         End Sub)
        Assert.Equal("New Appointment Lee, Jamie 4:00 PM", seen)
    End Sub

    <Fact> Public Sub ViewAppointmentShowsAnArrivedOneReadOnly()
        ' The appointment is booked arrived (status 1), so Open must show the read-only view with
        ' its status.
        Choose(Opened(run.Shown(Booked(901, 2, RunningProgram.Day.AddHours(11.75), 1))), "miOpen")
        Dim view As Form = Application.OpenForms("Appointments")
        Assert.Equal("View Appointment", view.Text)
        Assert.Equal("Status: Arrived", Find(Of Windows.Forms.Label)(view, "lblStatus").Text)
        view.Close()
    End Sub

    ''' <summary>
    ''' Remove must ask exactly this one question. Answering Yes must delete the row.
    ''' </summary>
    <Fact> Public Sub RemoveAsksFirst()
        Dim id As Integer = Booked(901, 2, RunningProgram.Day.AddHours(15.75))
        Dim mnu As PopupMenu = Opened(run.Shown(id))
        Assert.Equal({"Do you wish to remove the selected appointment?"}, Answering(Sub() Choose(mnu, "miRemove"), DialogResult.Yes))
        Assert.Equal(0, CInt(Scalar("select count(*) from appointments where appointment_id = @p0", id)))
    End Sub
End Class
