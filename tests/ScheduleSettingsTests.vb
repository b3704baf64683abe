Imports System.Data.SqlClient
Imports Xunit
Imports Melralin.Solutions.globals
Imports RenlaRex

' Schedule Settings, opened from the running Main's Administration > Schedule > Settings.
' Each test puts office 1's settings row back as it found it and has the Schedule read it again.
<Collection("Program")>
Public Class ScheduleSettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Snapshot of office 1's settings row, taken when the test class is constructed; Dispose
    ''' writes these values back and has the Schedule re-read them.
    ''' </summary>
    Private ReadOnly saved As New DataTable

    Public Sub New()
        OpenMain()
        ' Every column of office 1's row is loaded, so Dispose can restore the whole row; Dispose
        ' reads Rows(0), so the row must exist before any test runs.
        Using dr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, "select * from scheduler_settings where office_id = 1")
            saved.Load(dr)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' office_id is left out because it only picks the row in the where clause; every other
        ' column is written back.
        Dim cols = saved.Columns.Cast(Of DataColumn).Where(Function(c) c.ColumnName <> "office_id").ToList
        ' Builds "col = @pN" for each column, where N is its position in cols, and passes the
        ' saved values in that same order; for example, columns start_time and end_time give
        ' "start_time = @p0, end_time = @p1".
        Exec("update scheduler_settings set " & String.Join(", ", cols.Select(Function(c, i) c.ColumnName & " = @p" & i)) & " where office_id = 1", cols.Select(Function(c) saved.Rows(0)(c)).ToArray)
        ' The database row alone does not change the running Schedule. Its non-public
        ' InitScheduleSettings is called through reflection so it picks the restored values up
        ' again. Without this, a later test would still see this test's start time or time scale.
        Dim sched As Object = SchedulerGlobals.globals.gSchedulerForm
        sched.GetType.GetMethod("InitScheduleSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sched, Nothing)
    End Sub

    ''' <summary>Clicks Main's Administration > Schedule > Settings; use works on the Settings dialog, which is closed after.</summary>
    Private Shared Sub OpenSettings(ByVal use As Action(Of ScheduleSettings))
        ' Exceptions from use, including failed asserts, are kept here and rethrown at the end,
        ' after the menu click has returned.
        Dim failure As Exception = Nothing
        WhenShown(Of ScheduleSettings)(Sub(f)
                                            Try
                                                use(f)
                                            Catch ex As Exception
                                                failure = ex
                                            Finally
                                                ' Runs whether use passed or threw, so the dialog
                                                ' never stays open; a form that use has already
                                                ' disposed is left alone.
                                                If Not f.IsDisposed Then f.Close()
                                            End Try
                                        End Sub)
        ' A box nobody answers (the code going wrong) is closed after 20 s, so that no test hangs.
        Dim guard As New Timer With {.Interval = 20000}
        ' Every open modal form is closed, the Settings dialog included. ToList takes a copy
        ' first, because closing a form changes Application.OpenForms during the loop.
        AddHandler guard.Tick, Sub()
                                   For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                       m.Close()
                                   Next
                               End Sub
        ' The guard starts before the click because the click does not return until the dialog has
        ' closed.
        guard.Start()
        ' Single throws unless exactly one Settings item is found directly under the Schedule menu
        ' item.
        MenuItem("ScheduleSettingsToolStripMenuItem").DropDownItems.Find("SettingsToolStripMenuItem", False).Single.PerformClick()
        guard.Dispose()
        ' The original exception is kept as the inner exception so its stack stays visible.
        If failure IsNot Nothing Then Throw New Exception("In Settings: " & failure.Message, failure)
    End Sub

    ''' <summary>Brings the button's tab to the front, as a user does before clicking it, and clicks it.</summary>
    Private Shared Sub ClickOnItsTab(ByVal f As Form, ByVal name As String)
        ' Walks from the button up to the form. Each docking tab page passed on the way is made
        ' the selected tab of its parent, so nested tabs are all brought forward before the click.
        Dim p As Control = Find(Of Button)(f, name)
        Do Until p Is f
            If TypeOf p Is C1.Win.C1Command.C1DockingTabPage Then CType(p.Parent, C1.Win.C1Command.C1DockingTab).SelectedTab = p
            p = p.Parent
        Loop
        Click(f, name)
    End Sub

    Private Shared Function Setting(ByVal col As String) As Object
        ' col is pasted into the SQL text, so it must be a plain column name. The value is read
        ' straight from the database, not from the dialog.
        Return Scalar("select " & col & " from scheduler_settings where office_id = 1")
    End Function

    <Fact> Public Sub ChangedSettingsAreSavedAndShownOnReopenAndOnTheSchedule()
        Dim msg As String = Nothing
        OpenSettings(Sub(f)
                         Find(Of ComboBox)(f, "cmbStartTime").Text = "07:00 AM"
                         Find(Of ComboBox)(f, "cmbEndTime").Text = "08:00 PM"
                         Find(Of ComboBox)(f, "cmbScheduleTimeInterval").Text = "30"
                         Find(Of ComboBox)(f, "cmbMondayStartTime").Text = "09:00 AM"
                         Find(Of ComboBox)(f, "cmbMondayEndTime").Text = "05:00 PM"
                         Find(Of TextBox)(f, "txtReminderMessage").Text = "See you soon, <FirstName>"
                         msg = SaveAndClose(f)
                     End Sub)
        ' A save that nothing refused returns an empty message, as the refusal tests below show by
        ' contrast.
        Assert.Equal("", msg)
        ' Reopening reads the settings back from the database, so each field must show exactly
        ' what was typed before saving.
        OpenSettings(Sub(f)
                         Assert.Equal("07:00 AM", Find(Of ComboBox)(f, "cmbStartTime").Text)
                         Assert.Equal("08:00 PM", Find(Of ComboBox)(f, "cmbEndTime").Text)
                         Assert.Equal("30", Find(Of ComboBox)(f, "cmbScheduleTimeInterval").Text)
                         Assert.Equal("09:00 AM", Find(Of ComboBox)(f, "cmbMondayStartTime").Text)
                         Assert.Equal("05:00 PM", Find(Of ComboBox)(f, "cmbMondayEndTime").Text)
                         Assert.Equal("See you soon, <FirstName>", Find(Of TextBox)(f, "txtReminderMessage").Text)
                     End Sub)
        ' "07:00 AM" becomes a 7-hour StartDayTime and the interval "30" a 30-minute TimeScale on
        ' the live scheduler, with no restart.
        Assert.Equal(TimeSpan.FromHours(7), SchedulerGlobals.globals.gScheduler.CalendarInfo.StartDayTime)
        Assert.Equal(TimeSpan.FromMinutes(30), SchedulerGlobals.globals.gScheduler.CalendarInfo.TimeScale)
    End Sub

    <Fact> Public Sub RefreshIntervalUnder15SecondsIsRefused()
        Dim msg As String = Nothing
        OpenSettings(Sub(f)
                         Find(Of TextBox)(f, "txtSchedulerRefreshTimer").Text = "10"
                         msg = SaveAndClose(f)
                     End Sub)
        Assert.Equal("Please enter a scheduler refresh time at 15 seconds or greater before proceeding.", msg)
        ' A refused save leaves the refresh timer column equal to the snapshot taken before the
        ' test.
        Assert.Equal(saved.Rows(0)("scheduler_refresh_timer"), Setting("scheduler_refresh_timer"))
    End Sub

    <Fact> Public Sub CheckedWeekdayWithoutItsEndTimeIsRefused()
        Dim msg As String = Nothing
        OpenSettings(Sub(f)
                         Find(Of CheckBox)(f, "cbSaturday").Checked = True
                         Find(Of ComboBox)(f, "cmbSaturdayStartTime").Text = "09:00 AM"
                         msg = SaveAndClose(f)
                     End Sub)
        Assert.Equal("Please select an end time for Saturday before proceeding.", msg)
        ' Saturday stays "N" because the end time for Saturday was never chosen.
        Assert.Equal("N", Setting("saturday"))
    End Sub

    <Fact> Public Sub TemplateVariableGoesInAtTheCaret()
        OpenSettings(Sub(f)
                         Dim msg = Find(Of TextBox)(f, "txtReminderMessage")
                         msg.Text = "Dear , see you soon"
                         ' The form's Enter handling is raised by hand because the test never
                         ' gives the box real focus.
                         Raise(msg, "OnEnter", EventArgs.Empty)
                         ' Position 5 is just after "Dear " (four letters and a space), so the
                         ' variable lands before the comma.
                         msg.Select(5, 0)
                         Dim link = Find(Of LinkLabel)(f, "LnkFirstLastName")
                         Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                         Assert.Equal("Dear <FirstLastName>, see you soon", msg.Text)
                     End Sub)
    End Sub

    <Fact> Public Sub PanelItemsMoveAtOnceAndTicksAreSaved()
        ' Reads a panel item's position straight from scheduler_panel_seq, which is how the test
        ' shows that moves are written before any save.
        Dim seq = Function(col As String) Scalar("select seq_no from scheduler_panel_seq where col_name = @p0", col)
        Dim msg As String = Nothing
        OpenSettings(Sub(f)
                         Dim grid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "fgPanelInformation")
                         ' Row 0 is the header, so row 1 is the first item; it starts out as
                         ' address_in_panel.
                         Assert.Equal(1, GridRow(f, "fgPanelInformation", "col_name", "address_in_panel"))
                         grid.Select(1, 0)
                         ' Down swaps address and phone both in the grid and in the table: address
                         ' goes to 2 and phone to 1.
                         ClickOnItsTab(f, "btnDown")
                         Assert.Equal(1, GridRow(f, "fgPanelInformation", "col_name", "phone_in_panel"))
                         Assert.Equal(2, seq("address_in_panel"))
                         Assert.Equal(1, seq("phone_in_panel"))
                         grid.Select(2, 0)
                         ' Address now sits in row 2; Up puts it back to 1, which leaves the order
                         ' as it was before the test.
                         ClickOnItsTab(f, "btnUp")
                         Assert.Equal(1, seq("address_in_panel"))
                         grid.Select(1, 0)
                         ' Space on the selected row toggles its tick. The column reads "Y" at
                         ' once, and reads "N" after the dialog has saved.
                         Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Space))
                         Assert.Equal("Y", Setting("address_in_panel"))
                         msg = SaveAndClose(f)
                     End Sub)
        Assert.Equal("", msg)
        Assert.Equal("N", Setting("address_in_panel"))
    End Sub

    <Fact> Public Sub MiscPurchasePatientIsChosenThroughPatientSearch()
        ' A new key and a unique last name keep this patient apart from any other patient with the
        ' same name.
        Dim id As Integer = swglobals.GetKey("patient", "patient_id")
        Dim last = Unique("Inbuyer")
        Exec("insert into patient (patient_id, first_name, last_name) values (@p0, 'Walk', @p1)", id, last)
        Dim msg As String = Nothing
        OpenSettings(Sub(f)
                         ' The handler is registered before the picture button is clicked, because
                         ' the search dialog opens from inside that click.
                         WhenShown(Of Melralin.Solutions.chirowrite.patient.PatientSearch)(Sub(search)
                                                                                                   Find(Of TextBox)(search, "txtSearch").Text = last & ", Walk"
                                                                                                   Click(search, "btnSearch")
                                                                                                   Click(search, "btnSelect")
                                                                                               End Sub)
                         ClickOnItsTab(f, "pbPatientSearch")
                         ' The chosen patient comes back as "Last, First", the same form that was
                         ' typed into the search box.
                         Assert.Equal(last & ", Walk", Find(Of TextBox)(f, "txtMiscPatientName").Text)
                         msg = SaveAndClose(f)
                     End Sub)
        Assert.Equal("", msg)
        ' The saved setting holds the patient's id, not the name shown in the box.
        Assert.Equal(id, Setting("misc_patient_id"))
    End Sub

    <Fact> Public Sub WithMultiOfficeTheOfficesOwnRowIsSaved()
        Dim office As Integer = swglobals.gSystemOfficeId
        ' With multi-office on and office 902 as the system office, saving must write 902's row
        ' and leave office 1's row alone.
        swglobals.gEnableMultiOffice = True
        swglobals.gSystemOfficeId = 902
        Try
            OpenSettings(Sub(f)
                             Find(Of ComboBox)(f, "cmbStartTime").Text = "09:00 AM"
                             Find(Of ComboBox)(f, "cmbEndTime").Text = "03:00 PM"
                             ' A walk-in visit type is chosen before saving.
                             Find(Of ComboBox)(f, "cmbWalkInVisitType").SelectedIndex = 0
                             Assert.Equal("", SaveAndClose(f))
                         End Sub)
            ' Only the time of day is compared, whatever date part the stored start_time carries.
            Assert.Equal(#9:00:00 AM#.TimeOfDay, CDate(Scalar("select start_time from scheduler_settings where office_id = 902")).TimeOfDay)
            Assert.Equal(saved.Rows(0)("start_time"), Setting("start_time"))
        Finally
            swglobals.gEnableMultiOffice = False
            swglobals.gSystemOfficeId = office
            ' The globals are restored and 902's row removed even if an assert fails; Dispose
            ' restores office 1 only.
            Exec("delete from scheduler_settings where office_id = 902")
        End Try
    End Sub

    ''' <summary>A provider with an e-mail and an appointment of theirs tomorrow, removed (with their queue rows) after use.</summary>
    Private Shared Sub WithFutureAppointment(ByVal use As Action(Of Integer, String))
        Dim prov As Integer = swglobals.GetKey("providers", "provider_id"), appt As Integer = swglobals.GetKey("appointments", "appointment_id")
        ' Built from the new provider id, so each run gets its own address.
        Dim email As String = "sync" & prov & "@renlarex.example"
        Exec("insert into providers (provider_id, first_name, last_name, status, email_address) values (@p0, 'Sync', 'Tester', 'InActive', @p1)", prov, email)
        ' Tomorrow from 10:00 to 11:00, so the appointment counts as a future one.
        Exec("insert into appointments (appointment_id, provider_id, start_dt, end_dt, subject) values (@p0, @p1, @p2, @p3, 'Sync check')", appt, prov, Today.AddDays(1).AddHours(10), Today.AddDays(1).AddHours(11))
        swglobals.gSystemDebugLevel = 1
        swglobals.gGoogleSyncMachine = True
        Try
            use(appt, email)
        Finally
            swglobals.gSystemDebugLevel = 0
            swglobals.gGoogleSyncMachine = False
            ' Queue rows and the appointment are removed before the provider they name.
            Exec("delete from google_sync_queue where appointment_id = @p0", appt)
            Exec("delete from appointments where appointment_id = @p0", appt)
            Exec("delete from providers where provider_id = @p0", prov)
        End Try
    End Sub

    <Fact> Public Sub SyncFutureAppointmentsQueuesThemForGoogle()
        WithFutureAppointment(Sub(appt, email)
                                  Dim asked As Boolean
                                  OpenSettings(Sub(f)
                                                   ' Only forms whose type is named MessageBoxForm are
                                                   ' answered. Setting DialogResult to Yes answers the
                                                   ' confirmation and closes it, and asked proves it
                                                   ' was shown.
                                                   WhenShown(Of Form)(Sub(box)
                                                                          asked = True
                                                                          box.DialogResult = DialogResult.Yes
                                                                      End Sub, Function(x) x.GetType.Name = "MessageBoxForm")
                                                   ClickOnItsTab(f, "pbSyncFutureAppointments")
                                               End Sub)
                                  Assert.True(asked)
                                  ' Confirming queues the appointment as a Pending Add under the
                                  ' provider's e-mail.
                                  Assert.Equal(email, Scalar("select email from google_sync_queue where appointment_id = @p0 and action = 'Add' and status = 'Pending'", appt))
                              End Sub)
    End Sub

    <Fact> Public Sub SyncRunsTheQueueOnceGoogleSyncIsEnabled()
        ' A GUID makes the folder name unique for each run.
        Dim tokens = IO.Path.Combine(IO.Path.GetTempPath(), "renlarex-tokens-" & Guid.NewGuid.ToString("N"))
        WithFutureAppointment(Sub(appt, email)
                                  IO.Directory.CreateDirectory(tokens)
                                  ' An empty token file named after the e-mail is written into the
                                  ' token folder before syncing.
                                  IO.File.WriteAllText(IO.Path.Combine(tokens, "token-" & email), "")
                                  ' The appointment is queued by hand with the same 10:00 to 11:00
                                  ' times as the appointment row.
                                  SchedulerGlobals.globals.QueueGoogleSyncAdd(email, appt.ToString, Today.AddDays(1).AddHours(10).ToString("yyyy/MM/dd HH:mm:ss tt"), Today.AddDays(1).AddHours(11).ToString("yyyy/MM/dd HH:mm:ss tt"))
                                  Dim refused As Text.StringBuilder = Nothing
                                  OpenSettings(Sub(f)
                                                   ' The collector is set up before the first Sync
                                                   ' click, while sync is still off, so the refusal is
                                                   ' caught.
                                                   refused = WhenMessage()
                                                   ClickOnItsTab(f, "pbSync")
                                                   Find(Of CheckBox)(f, "cbEnableGoogleSync").Checked = True
                                                   Find(Of TextBox)(f, "txtAccessTokenPath").Text = tokens
                                                   Assert.Equal("", SaveAndClose(f))
                                               End Sub)
                                  ' A second open, with sync now enabled and the folder set, runs
                                  ' the queue.
                                  OpenSettings(Sub(f) ClickOnItsTab(f, "pbSync"))
                                  Assert.Equal("Sorry but Google Sync is either now in the middle of syncing or the feature is not yet enabled.", refused.ToString)
                                  ' Running the queue marks the row Done and writes an .ics file
                                  ' named after the e-mail into the token folder, holding the
                                  ' appointment's subject.
                                  Assert.Equal("Done", Scalar("select status from google_sync_queue where appointment_id = @p0", appt))
                                  Assert.Contains("SUMMARY:Sync check", IO.File.ReadAllText(IO.Path.Combine(tokens, email & ".ics")))
                              End Sub)
        IO.Directory.Delete(tokens, True)
    End Sub

End Class
