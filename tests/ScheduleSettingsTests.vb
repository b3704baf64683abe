Imports System.Data.SqlClient
Imports Xunit
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports RenlaRex

' Schedule Settings (jobs.md section 4), opened from the running Main's Administration > Schedule > Settings.
' Each test puts office 1's settings row back as it found it and has the Schedule read it again.
<Collection("Main window")>
Public Class ScheduleSettingsTests
    Implements IDisposable

    Private ReadOnly saved As New DataTable

    Public Sub New()
        MainMenuTests.OpenMain()
        Using dr = dbHelper.ExecuteReader(swglobals.gDBConnection3, CommandType.Text, "select * from scheduler_settings where office_id = 1")
            saved.Load(dr)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim cols = saved.Columns.Cast(Of DataColumn).Where(Function(c) c.ColumnName <> "office_id").ToList
        dbHelper.ExecuteNonQuery(swglobals.gDBConnection3, CommandType.Text, "update scheduler_settings set " & String.Join(", ", cols.Select(Function(c, i) c.ColumnName & " = @p" & i)) & " where office_id = 1",
                                 cols.Select(Function(c, i) New SqlParameter("@p" & i, saved.Rows(0)(c))).ToArray)
        Dim sched As Object = SchedulerGlobals.globals.gSchedulerForm
        sched.GetType.GetMethod("InitScheduleSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sched, Nothing)
    End Sub

    ''' <summary>Clicks Main's Administration > Schedule > Settings; use works on the Settings dialog, which is closed after.</summary>
    Private Shared Sub OpenSettings(ByVal use As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of ScheduleSettings).FirstOrDefault(Function(x) x.Visible)
                               If f Is Nothing Then Return
                               t.Stop()
                               Try
                                   use(f)
                               Catch ex As Exception
                                   failure = ex
                               Finally
                                   f.Close()
                               End Try
                           End Sub
        t.Start()
        Dim menu = MainMenuTests.OpenMain().Controls.OfType(Of MenuStrip).SelectMany(Function(m) m.Items.OfType(Of ToolStripMenuItem))
        For Each name In {"AdministrationToolStripMenuItem", "ScheduleSettingsToolStripMenuItem", "SettingsToolStripMenuItem"}
            Dim item = menu.Single(Function(i) i.Name = name)
            If name = "SettingsToolStripMenuItem" Then item.PerformClick() Else menu = item.DropDownItems.OfType(Of ToolStripMenuItem)()
        Next
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("In Settings: " & failure.Message, failure)
    End Sub

    Private Shared Function C(ByVal f As Control, ByVal name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Brings the button's tab to the front, as a user does before clicking it, and clicks it.</summary>
    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        Dim b As Button = C(f, name)
        Dim p As Control = b
        Do Until p Is f
            If TypeOf p Is C1.Win.C1Command.C1DockingTabPage Then CType(p.Parent, Object).SelectedTab = p
            p = p.Parent
        Loop
        b.PerformClick()
    End Sub

    ''' <summary>Calls a control's protected On... method, as a user's key or click would.</summary>
    Private Shared Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal e As EventArgs)
        ctl.GetType.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>Runs act while a timer answers each dialog it opens: message boxes with reply (their texts are
    ''' returned), any other modal form with other.</summary>
    Private Shared Function Answering(ByVal act As Action, Optional ByVal reply As DialogResult = DialogResult.OK, Optional ByVal other As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList.Where(Function(x) x.Modal AndAlso Not TypeOf x Is ScheduleSettings)
                                   Dim text = d.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If text IsNot Nothing Then
                                       texts.Add(CStr(text.GetValue(d)))
                                       d.DialogResult = reply
                                   ElseIf other IsNot Nothing Then
                                       other(d)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function

    Private Shared Function Value(ByVal sql As String, ByVal ParamArray p() As SqlParameter) As Object
        Using dr = dbHelper.ExecuteReader(swglobals.gDBConnection3, CommandType.Text, sql, p)
            dr.Read()
            Return dr(0)
        End Using
    End Function

    Private Shared Function Setting(ByVal col As String) As Object
        Return Value("select " & col & " from scheduler_settings where office_id = 1")
    End Function

    Private Shared Function Save(ByVal f As Form) As List(Of String)
        Return Answering(Sub() CType(C(f, "swButtonSave"), Button).PerformClick())
    End Function

    <Fact> Public Sub ChangedSettingsAreSavedAndShownOnReopenAndOnTheSchedule()
        Dim messages As List(Of String) = Nothing
        OpenSettings(Sub(f)
                         C(f, "cmbStartTime").Text = "07:00 AM"
                         C(f, "cmbEndTime").Text = "08:00 PM"
                         C(f, "cmbScheduleTimeInterval").Text = "30"
                         C(f, "cmbMondayStartTime").Text = "09:00 AM"
                         C(f, "cmbMondayEndTime").Text = "05:00 PM"
                         C(f, "txtReminderMessage").Text = "See you soon, <FirstName>"
                         messages = Save(f)
                     End Sub)
        Assert.Empty(messages)
        OpenSettings(Sub(f)
                         Assert.Equal("07:00 AM", C(f, "cmbStartTime").Text)
                         Assert.Equal("08:00 PM", C(f, "cmbEndTime").Text)
                         Assert.Equal("30", C(f, "cmbScheduleTimeInterval").Text)
                         Assert.Equal("09:00 AM", C(f, "cmbMondayStartTime").Text)
                         Assert.Equal("05:00 PM", C(f, "cmbMondayEndTime").Text)
                         Assert.Equal("See you soon, <FirstName>", C(f, "txtReminderMessage").Text)
                     End Sub)
        Assert.Equal(TimeSpan.FromHours(7), SchedulerGlobals.globals.gScheduler.CalendarInfo.StartDayTime)
        Assert.Equal(TimeSpan.FromMinutes(30), SchedulerGlobals.globals.gScheduler.CalendarInfo.TimeScale)
    End Sub

    <Fact> Public Sub RefreshIntervalUnder15SecondsIsRefused()
        Dim messages As List(Of String) = Nothing
        OpenSettings(Sub(f)
                         C(f, "txtSchedulerRefreshTimer").Text = "10"
                         messages = Save(f)
                     End Sub)
        Assert.Equal({"Please enter a scheduler refresh time at 15 seconds or greater before proceeding."}, messages)
        Assert.Equal(saved.Rows(0)("scheduler_refresh_timer"), Setting("scheduler_refresh_timer"))
    End Sub

    <Fact> Public Sub CheckedWeekdayWithoutItsEndTimeIsRefused()
        Dim messages As List(Of String) = Nothing
        OpenSettings(Sub(f)
                         C(f, "cbSaturday").Checked = True
                         C(f, "cmbSaturdayStartTime").Text = "09:00 AM"
                         messages = Save(f)
                     End Sub)
        Assert.Equal({"Please select an end time for Saturday before proceeding."}, messages)
        Assert.Equal("N", Setting("saturday"))
    End Sub

    <Fact> Public Sub TemplateVariableGoesInAtTheCaret()
        OpenSettings(Sub(f)
                         Dim msg As TextBox = C(f, "txtReminderMessage")
                         msg.Text = "Dear , see you soon"
                         Raise(msg, "OnEnter", EventArgs.Empty)
                         msg.Select(5, 0)
                         Dim link As LinkLabel = C(f, "LnkFirstLastName")
                         Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                         Assert.Equal("Dear <FirstLastName>, see you soon", msg.Text)
                     End Sub)
    End Sub

    <Fact> Public Sub PanelItemsMoveAtOnceAndTicksAreSaved()
        Dim seq = Function(col As String) Value("select seq_no from scheduler_panel_seq where col_name = @c", New SqlParameter("@c", col))
        OpenSettings(Sub(f)
                         Dim grid As Object = C(f, "fgPanelInformation")
                         Assert.Equal("address_in_panel", grid(1, "col_name"))
                         grid.Select(1, 0)
                         Click(f, "btnDown")
                         Assert.Equal("phone_in_panel", grid(1, "col_name"))
                         Assert.Equal(2, seq("address_in_panel"))
                         Assert.Equal(1, seq("phone_in_panel"))
                         grid.Select(2, 0)
                         Click(f, "btnUp")
                         Assert.Equal(1, seq("address_in_panel"))
                         grid.Select(1, 0)
                         Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Space))
                         Assert.Equal("Y", Setting("address_in_panel"))
                         Assert.Empty(Save(f))
                     End Sub)
        Assert.Equal("N", Setting("address_in_panel"))
    End Sub

    <Fact> Public Sub MiscPurchasePatientIsChosenThroughPatientSearch()
        Dim id As Integer = swglobals.GetKey("patient", "patient_id")
        dbHelper.ExecuteNonQuery(swglobals.gDBConnection3, CommandType.Text, "insert into patient (patient_id, first_name, last_name) values (@id, 'Walk', 'Inbuyer')", New SqlParameter("@id", id))
        OpenSettings(Sub(f)
                         Answering(Sub() Click(f, "pbPatientSearch"), other:=Sub(search)
                                                                                 C(search, "txtSearch").Text = "Inbuyer, Walk"
                                                                                 CType(C(search, "btnSearch"), Button).PerformClick()
                                                                                 CType(C(search, "btnSelect"), Button).PerformClick()
                                                                             End Sub)
                         Assert.Equal("Inbuyer, Walk", C(f, "txtMiscPatientName").Text)
                         Assert.Empty(Save(f))
                     End Sub)
        Assert.Equal(id, Setting("misc_patient_id"))
    End Sub

    <Fact> Public Sub WithMultiOfficeTheOfficesOwnRowIsSaved()
        Dim office As Integer = swglobals.gSystemOfficeId
        swglobals.gEnableMultiOffice = True
        swglobals.gSystemOfficeId = 902
        Try
            OpenSettings(Sub(f)
                             C(f, "cmbStartTime").Text = "09:00 AM"
                             C(f, "cmbEndTime").Text = "03:00 PM"
                             C(f, "cmbWalkInVisitType").SelectedIndex = 0
                             Assert.Empty(Save(f))
                         End Sub)
            Assert.Equal(#9:00:00 AM#.TimeOfDay, CDate(Value("select start_time from scheduler_settings where office_id = 902")).TimeOfDay)
            Assert.Equal(saved.Rows(0)("start_time"), Setting("start_time"))
        Finally
            swglobals.gEnableMultiOffice = False
            swglobals.gSystemOfficeId = office
            dbHelper.ExecuteNonQuery(swglobals.gDBConnection3, CommandType.Text, "delete from scheduler_settings where office_id = 902")
        End Try
    End Sub

    ''' <summary>A provider with an e-mail and an appointment of theirs tomorrow, removed (with their queue rows) after use.</summary>
    Private Shared Sub WithFutureAppointment(ByVal use As Action(Of Integer, String))
        Dim prov As Integer = swglobals.GetKey("providers", "provider_id"), appt As Integer = swglobals.GetKey("appointments", "appointment_id")
        Dim email As String = "sync" & prov & "@renlarex.example"
        dbHelper.ExecuteNonQuery(swglobals.gDBConnection3, CommandType.Text, "insert into providers (provider_id, first_name, last_name, status, email_address) values (@p, 'Sync', 'Tester', 'InActive', @e)", New SqlParameter("@p", prov), New SqlParameter("@e", email))
        dbHelper.ExecuteNonQuery(swglobals.gDBConnection3, CommandType.Text, "insert into appointments (appointment_id, provider_id, start_dt, end_dt, subject) values (@a, @p, @s, @e, 'Sync check')",
                                 New SqlParameter("@a", appt), New SqlParameter("@p", prov), New SqlParameter("@s", Today.AddDays(1).AddHours(10)), New SqlParameter("@e", Today.AddDays(1).AddHours(11)))
        swglobals.gSystemDebugLevel = 1
        swglobals.gGoogleSyncMachine = True
        Try
            use(appt, email)
        Finally
            swglobals.gSystemDebugLevel = 0
            swglobals.gGoogleSyncMachine = False
            For Each cmd In {"delete from google_sync_queue where appointment_id = @a", "delete from appointments where appointment_id = @a", "delete from providers where provider_id = @p"}
                dbHelper.ExecuteNonQuery(swglobals.gDBConnection3, CommandType.Text, cmd, New SqlParameter("@a", appt), New SqlParameter("@p", prov))
            Next
        End Try
    End Sub

    <Fact> Public Sub SyncFutureAppointmentsQueuesThemForGoogle()
        WithFutureAppointment(Sub(appt, email)
                                  Dim messages As List(Of String) = Nothing
                                  OpenSettings(Sub(f) messages = Answering(Sub() Click(f, "pbSyncFutureAppointments"), DialogResult.Yes))
                                  Assert.Equal(1, messages.Count)
                                  Assert.Equal(email, Value("select email from google_sync_queue where appointment_id = @a and action = 'Add' and status = 'Pending'", New SqlParameter("@a", appt)))
                              End Sub)
    End Sub

    <Fact> Public Sub SyncRunsTheQueueOnceGoogleSyncIsEnabled()
        Dim tokens = IO.Path.Combine(IO.Path.GetTempPath(), "renlarex-tokens-" & Guid.NewGuid.ToString("N"))
        WithFutureAppointment(Sub(appt, email)
                                  IO.Directory.CreateDirectory(tokens)
                                  IO.File.WriteAllText(IO.Path.Combine(tokens, "token-" & email), "")
                                  SchedulerGlobals.globals.QueueGoogleSyncAdd(email, appt.ToString, Today.AddDays(1).AddHours(10).ToString("yyyy/MM/dd HH:mm:ss tt"), Today.AddDays(1).AddHours(11).ToString("yyyy/MM/dd HH:mm:ss tt"))
                                  Dim refused As List(Of String) = Nothing
                                  OpenSettings(Sub(f)
                                                   refused = Answering(Sub() Click(f, "pbSync"))
                                                   C(f, "cbEnableGoogleSync").Checked = True
                                                   C(f, "txtAccessTokenPath").Text = tokens
                                                   Assert.Empty(Save(f))
                                                   Click(f, "pbSync")
                                               End Sub)
                                  Assert.Equal({"Sorry but Google Sync is either now in the middle of syncing or the feature is not yet enabled."}, refused)
                                  Assert.Equal("Done", Value("select status from google_sync_queue where appointment_id = @a", New SqlParameter("@a", appt)))
                                  Assert.Contains("SUMMARY:Sync check", IO.File.ReadAllText(IO.Path.Combine(tokens, email & ".ics")))
                              End Sub)
        IO.Directory.Delete(tokens, True)
    End Sub

End Class
