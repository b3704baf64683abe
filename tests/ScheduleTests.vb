Imports Xunit
Imports C1.C1Schedule
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports RenlaRex

''' <summary>The running program's Scheduler tab with two providers and today's appointments for them.</summary>
Public Class OpenScheduler
    Implements IDisposable
    Public ReadOnly Main As Main
    Public ReadOnly Schedule As Schedule
    Public ReadOnly Today1, Today2, Other As Integer
    Public Shared ReadOnly OtherDay As Date = If(Today.Day < 20, Today.AddDays(3), Today.AddDays(-3))

    Public Sub New()
        TestDatabase.Start()
        FormsUi.Exec("if not exists (select 1 from providers where provider_id = 2) insert into providers (provider_id, first_name, last_name, status, seq_no) values (2, 'Jamie', 'Lee', 'Active', 2)")
        FormsUi.Exec("if not exists (select 1 from patient where patient_id = 911) insert into patient (patient_id, first_name, last_name, phone_1) values (911, 'Cora', 'Startfield', '(217) 555-0191')")
        FormsUi.Exec("if not exists (select 1 from cases where case_id = 911) insert into cases (case_id, patient_id, case_description) values (911, 911, 'Neck')")
        Today1 = Book(1, 1, Today.AddHours(9))
        Today2 = Book(2, 2, Today.AddHours(10))
        Other = Book(2, 1, OtherDay.AddHours(11))
        Main = MainMenuTests.OpenMain()
        Main.Size = New Size(1400, 900)
        Schedule = CType(SchedulerGlobals.globals.gSchedulerForm, Schedule)
        Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
        CType(Schedule.GetType().GetProperty("tRefreshTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Schedule), Timer).Stop()
    End Sub

    ''' <summary>A 30-minute appointment of patient 911 (case 911) in a provider's column, with a service type; its id.</summary>
    Private Shared Function Book(ByVal providerId As Integer, ByVal serviceTypeId As Integer, ByVal start As Date) As Integer
        Dim id As Integer = swglobals.GetKey("appointments", "appointment_id")
        FormsUi.Exec("insert into appointments (appointment_id, patient_id, case_id, provider_id, visit_type_id, service_type_id, office_id, start_dt, end_dt, subject, body) values (@p0, 911, 911, @p1, 1, @p2, 1, @p3, @p4, 'Startfield, Cora', '')",
            id, providerId, serviceTypeId, start, start.AddMinutes(30))
        Return id
    End Function

    Public Function Control(Of T)(ByVal name As String) As T
        Return CType(CObj(Schedule.Controls.Find(name, True)(0)), T)
    End Function

    Public Function Item(ByVal name As String) As ToolStripItem
        Return Control(Of MenuStrip)("MenuStrip1").Items.Find(name, True)(0)
    End Function

    Public Function Shown(ByVal id As Integer) As Appointment
        Return SchedulerGlobals.globals.gScheduler.DataStorage.AppointmentStorage.Appointments.FirstOrDefault(Function(a) CInt(a.Key(0)) = id)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SchedulerGlobals.globals.gScheduler.GoToDate(Today)
    End Sub
End Class

' The Schedule tab's load, patient panel, navigation, views, grouping and provider filter (Schedule.2/3/4/9.vb).
<Collection("Program")>
Public Class ScheduleTests
    Implements IClassFixture(Of OpenScheduler)
    Private ReadOnly run As OpenScheduler
    Private ReadOnly sched As C1.Win.C1Schedule.C1Schedule

    Public Sub New(ByVal run As OpenScheduler)
        Me.run = run
        sched = SchedulerGlobals.globals.gScheduler
        run.Item("DayViewToolStripMenuItem").PerformClick()
        run.Item("TodayToolStripMenuItem").PerformClick()
    End Sub

    Private Shared Sub Raise(ByVal ctl As Object, ByVal method As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    <Fact> Public Sub TodaysAppointmentsLoadIntoTheirProvidersColumnsWithTheDaysCounts()
        Assert.Equal({Today}, sched.SelectedDates)
        Assert.Equal(1, CInt(run.Shown(run.Today1).Links(0).Key(0)))
        Assert.Equal(2, CInt(run.Shown(run.Today2).Links(0).Key(0)))
        Assert.Null(run.Shown(run.Other))
        Assert.Contains("Lee, Jamie", sched.GroupItems.Select(Function(g) g.DisplayName))
        Dim count = FormsUi.Scalar("select count(*) from appointments where start_dt between @p0 and @p1", Today, Today.AddDays(1))
        Assert.Equal(count.ToString(), run.Control(Of Windows.Forms.Label)("lblScheduledCount").Text)
    End Sub

    <Fact> Public Sub SelectingAnAppointmentFillsThePatientPanel()
        sched.GetType().GetMethod("UserSelect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sched, {run.Shown(run.Today1)})
        Assert.Equal("Startfield, Cora", run.Control(Of TextBox)("txtPatientName").Text)
        Assert.Equal("(217) 555-0191", run.Control(Of Windows.Forms.Label)("lblPhone").Text)
        Assert.Equal(911, swglobals.gnCurrentPatientId)
    End Sub

    <Fact> Public Sub ClickingADayOnTheCalendarShowsThatDaysAppointments()
        Dim cal = run.Control(Of C1.Win.C1Schedule.C1Calendar)("C1Calendar1")
        Dim first As New Date(Today.Year, Today.Month, 1)
        Dim cell As Integer = (7 + first.DayOfWeek - DayOfWeek.Monday) Mod 7 + OpenScheduler.OtherDay.Day - 1
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt((cell Mod 7 + 0.5) * cal.ClientSize.Width / 7), 44 + (cell \ 7) * 21 + 10, 0)
        Raise(cal, "OnMouseDown", e)
        Raise(cal, "OnMouseUp", e)
        Assert.Equal({OpenScheduler.OtherDay}, sched.SelectedDates)
        Assert.NotNull(run.Shown(run.Other))
        Assert.Null(run.Shown(run.Today1))
    End Sub

    <Fact> Public Sub TodayGoesBackToTodaysAppointments()
        sched.GoToDate(OpenScheduler.OtherDay)
        run.Item("TodayToolStripMenuItem").PerformClick()
        Assert.Equal({Today}, sched.SelectedDates)
        Assert.NotNull(run.Shown(run.Today1))
    End Sub

    <Fact> Public Sub TheViewButtonsShowADayAWorkWeekAWeekOrAMonth()
        For Each v In {("WorkWeekViewToolStripMenuItem", 5), ("WeekViewToolStripMenuItem", 7), ("MonthViewToolStripMenuItem", 42), ("DayViewToolStripMenuItem", 1)}
            run.Item(v.Item1).PerformClick()
            Assert.Equal(v.Item2, sched.SelectedDates.Length)
        Next
        run.Item("WeekViewToolStripMenuItem").PerformClick()
        Assert.NotNull(run.Shown(run.Today2))
    End Sub

    <Fact> Public Sub GroupingByServiceTypeMakesServiceColumns()
        Dim groupBy = CType(run.Item("tscmbGroupBy"), ToolStripComboBox)
        Try
            groupBy.SelectedIndex = 1
            Assert.Equal("Category", sched.GroupBy)
            Assert.Contains("Therapy", sched.GroupItems.Select(Function(g) g.DisplayName))
            Assert.Contains("Therapy", CType(run.Item("tsCmbProviders"), ToolStripComboBox).Items.Cast(Of Object).Select(Function(c) c.ToString()))
        Finally
            groupBy.SelectedIndex = 0
        End Try
        Assert.Equal("Contact", sched.GroupBy)
    End Sub

    <Fact> Public Sub ChoosingOneProviderShowsOnlyTheirColumnAndAppointments()
        Dim providers = CType(run.Item("tsCmbProviders"), ToolStripComboBox)
        Try
            providers.SelectedIndex = providers.Items.Cast(Of Object).ToList().FindIndex(Function(c) c.ToString() = "Lee, Jamie")
            Assert.Equal({"Lee, Jamie"}, sched.GroupItems.Where(Function(g) g.IsChecked).Select(Function(g) g.DisplayName))
            Assert.Equal(1, sched.GroupPageSize)
            run.Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
            Assert.NotNull(run.Shown(run.Today2))
            Assert.Null(run.Shown(run.Today1))
        Finally
            providers.SelectedIndex = providers.Items.Count - 1
            run.Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
        End Try
        Assert.True(sched.GroupItems.Where(Function(g) g.DisplayName = "Morgan, Alex").Single().IsChecked)
    End Sub
End Class
