Imports Xunit
Imports C1.C1Schedule
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports RenlaRex

''' <summary>The running program with today's appointments of patient 911 for both providers, and one on another day.</summary>
Public Class TodaysAppointments
    Inherits RunningProgram
    ''' <summary>
    ''' Ids returned by Booked for the three appointments the tests look up in the loaded schedule.
    ''' </summary>
    Public ReadOnly Today1, Today2, Other As Integer
    ''' <summary>
    ''' The other day always falls in the current month: a day before the 20th moves to at most the
    ''' 22nd, and from the 20th on it moves back to at least the 17th. The calendar-click test
    ''' depends on this, since it counts cells from the first of this month.
    ''' </summary>
    Public Shared ReadOnly OtherDay As Date = If(Today.Day < 20, Today.AddDays(3), Today.AddDays(-3))

    Public Sub New()
        ' The guarded inserts let the fixture run again against a database that already has
        ' patient and case 911.
        Exec("if not exists (select 1 from patient where patient_id = 911) insert into patient (patient_id, first_name, last_name, phone_1) values (911, 'Cora', 'Startfield', '(217) 555-0191')")
        Exec("if not exists (select 1 from cases where case_id = 911) insert into cases (case_id, patient_id, case_description) values (911, 911, 'Neck')")
        ' The second argument turns up as the first key of the appointment's first link: 1 here
        ' and 2 for the next appointment, as the first test checks.
        Today1 = Booked(911, 1, Today.AddHours(9), subject:="Startfield, Cora")
        Today2 = Booked(911, 2, Today.AddHours(10), serviceTypeId:=2, subject:="Startfield, Cora")
        Other = Booked(911, 2, OtherDay.AddHours(11), subject:="Startfield, Cora")
        ' Only today is loaded, so Other is not in the schedule until its day is shown.
        Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
    End Sub

    Public Function Item(ByVal name As String) As ToolStripItem
        ' Searches all nested menu items and takes the first match; it throws if none exists.
        Return Find(Of MenuStrip)(Schedule, "MenuStrip1").Items.Find(name, True)(0)
    End Function
End Class

' The Schedule tab's load, patient panel, navigation, views, grouping and provider filter (Schedule.FormAndToolbar/PatientPanel/CalendarEvents/LoadAppointments.vb).
<Collection("Program")>
Public Class ScheduleTests
    Implements IClassFixture(Of TodaysAppointments)
    Private ReadOnly run As TodaysAppointments
    Private ReadOnly sched As C1.Win.C1Schedule.C1Schedule

    Public Sub New(ByVal run As TodaysAppointments)
        Me.run = run
        sched = SchedulerGlobals.globals.gScheduler
        ' The fixture is shared by the tests in this class, so each test first resets to the day
        ' view of today.
        run.Item("DayViewToolStripMenuItem").PerformClick()
        run.Item("TodayToolStripMenuItem").PerformClick()
    End Sub

    <Fact> Public Sub TodaysAppointmentsLoadIntoTheirProvidersColumnsWithTheDaysCounts()
        Assert.Equal({Today}, sched.SelectedDates)
        ' The first link key carries the number given to Booked, 1 and 2, which places each
        ' appointment in its provider's column.
        Assert.Equal(1, CInt(run.Loaded(run.Today1).Links(0).Key(0)))
        Assert.Equal(2, CInt(run.Loaded(run.Today2).Links(0).Key(0)))
        Assert.Null(run.Loaded(run.Other))
        Assert.Contains("Lee, Jamie", sched.GroupItems.Select(Function(g) g.DisplayName))
        ' Counts every appointment in the database for today, not only the fixture's, and expects
        ' the label to show the same number.
        Dim count = Scalar("select count(*) from appointments where start_dt between @p0 and @p1", Today, Today.AddDays(1))
        Assert.Equal(count.ToString(), Find(Of Windows.Forms.Label)(run.Schedule, "lblScheduledCount").Text)
    End Sub

    <Fact> Public Sub ALoadThatFailsSaysSoThoughTheDebugLevelIsZero()
        Dim level As Integer = swglobals.gSystemDebugLevel
        swglobals.gSystemDebugLevel = 0
        ' Closing the shared connection makes the load fail.
        swglobals.gDBConnection1.Close()
        Try
            Dim texts = Answering(Sub() run.Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1))
            Assert.Equal({"Failed to load appointments into the scheduler."}, texts)
        Finally
            swglobals.gSystemDebugLevel = level
            swglobals.gDBConnection1.Open()
            ' Reopening and loading again brings today's appointments back for the other tests,
            ' which the check below shows.
            run.Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
        End Try
        Assert.NotNull(run.Loaded(run.Today1))
    End Sub

    <Fact> Public Sub SelectingAnAppointmentFillsThePatientPanel()
        ' UserSelect is non-public, so it is invoked through reflection, as a user selecting
        ' Today1 would trigger it.
        sched.GetType().GetMethod("UserSelect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sched, {run.Loaded(run.Today1)})
        Assert.Equal("Startfield, Cora", Find(Of TextBox)(run.Schedule, "txtPatientName").Text)
        Assert.Equal("(217) 555-0191", Find(Of Windows.Forms.Label)(run.Schedule, "lblPhone").Text)
        Assert.Equal(911, swglobals.gnCurrentPatientId)
    End Sub

    <Fact> Public Sub ClickingADayOnTheCalendarShowsThatDaysAppointments()
        Dim cal = Find(Of C1.Win.C1Schedule.C1Calendar)(run.Schedule, "C1Calendar1")
        Dim first As New Date(Today.Year, Today.Month, 1)
        ' Index of the day's cell in a Monday-first month grid. The offset of the 1st is (7 + its
        ' weekday − Monday) Mod 7; if the 1st is a Wednesday, that gives (7+3−1) Mod 7 = 2, and
        ' the 22nd then lands in cell 2+21 = 23, which is column 2, row 3.
        Dim cell As Integer = (7 + first.DayOfWeek - DayOfWeek.Monday) Mod 7 + TodaysAppointments.OtherDay.Day - 1
        ' x is the middle of the cell's column; y moves down 21 pixels for each week row.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt((cell Mod 7 + 0.5) * cal.ClientSize.Width / 7), 44 + (cell \ 7) * 21 + 10, 0)
        ' Both down and up are raised, so the calendar treats them as one click.
        Raise(cal, "OnMouseDown", e)
        Raise(cal, "OnMouseUp", e)
        Assert.Equal({TodaysAppointments.OtherDay}, sched.SelectedDates)
        Assert.NotNull(run.Loaded(run.Other))
        ' Showing the other day loads its appointments and drops today's.
        Assert.Null(run.Loaded(run.Today1))
    End Sub

    <Fact> Public Sub TodayGoesBackToTodaysAppointments()
        ' Moving to the other day first gives the Today item something to change back.
        sched.GoToDate(TodaysAppointments.OtherDay)
        run.Item("TodayToolStripMenuItem").PerformClick()
        Assert.Equal({Today}, sched.SelectedDates)
        Assert.NotNull(run.Loaded(run.Today1))
    End Sub

    <Fact> Public Sub TheViewButtonsShowADayAWorkWeekAWeekOrAMonth()
        ' Each view item with the number of dates it should select. The month view shows six rows
        ' of seven days, so 42.
        For Each v In {("WorkWeekViewToolStripMenuItem", 5), ("WeekViewToolStripMenuItem", 7), ("MonthViewToolStripMenuItem", 42), ("DayViewToolStripMenuItem", 1)}
            run.Item(v.Item1).PerformClick()
            Assert.Equal(v.Item2, sched.SelectedDates.Length)
        Next
        run.Item("WeekViewToolStripMenuItem").PerformClick()
        ' The week view includes today, so Today2 is loaded again after the switch.
        Assert.NotNull(run.Loaded(run.Today2))
    End Sub

    <Fact> Public Sub GroupingByServiceTypeMakesServiceColumns()
        Dim groupBy = CType(run.Item("tscmbGroupBy"), ToolStripComboBox)
        Try
            ' Index 1 groups by Category. The service types then become both the columns and the
            ' entries of the provider box.
            groupBy.SelectedIndex = 1
            Assert.Equal("Category", sched.GroupBy)
            Assert.Contains("Therapy", sched.GroupItems.Select(Function(g) g.DisplayName))
            Assert.Contains("Therapy", CType(run.Item("tsCmbProviders"), ToolStripComboBox).Items.Cast(Of Object).Select(Function(c) c.ToString()))
        Finally
            ' Index 0 goes back to grouping by Contact, even if an assert fails.
            groupBy.SelectedIndex = 0
        End Try
        Assert.Equal("Contact", sched.GroupBy)
    End Sub

    <Fact> Public Sub ChoosingOneProviderShowsOnlyTheirColumnAndAppointments()
        Dim providers = CType(run.Item("tsCmbProviders"), ToolStripComboBox)
        Try
            ' FindIndex returns -1 when the name is missing, which would make this selection fail.
            providers.SelectedIndex = providers.Items.Cast(Of Object).ToList().FindIndex(Function(c) c.ToString() = "Lee, Jamie")
            ' Lee, Jamie is provider 2's column: only their column stays checked, one column per
            ' page, and after a reload only Today2 is in the schedule.
            Assert.Equal({"Lee, Jamie"}, sched.GroupItems.Where(Function(g) g.IsChecked).Select(Function(g) g.DisplayName))
            Assert.Equal(1, sched.GroupPageSize)
            run.Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
            Assert.NotNull(run.Loaded(run.Today2))
            Assert.Null(run.Loaded(run.Today1))
        Finally
            ' The last entry of the provider box puts Morgan, Alex's column back, as the check
            ' after this block shows.
            providers.SelectedIndex = providers.Items.Count - 1
            run.Schedule.LoadAppointments(Today.ToString(), Today.AddDays(1).ToString(), 1)
        End Try
        Assert.True(sched.GroupItems.Where(Function(g) g.DisplayName = "Morgan, Alex").Single().IsChecked)
    End Sub
    <Fact> Public Sub AddNewPatientSavesThePatientWithAFirstCase()
        Dim last As String = Unique("Newpat")
        run.Item("AddPatientToolStripMenuItem").PerformClick()
        ' Add Patient opens its form inside a new selected page of the main tab; that page is
        ' removed once the patient is saved.
        Dim page = swglobals.gMdiMainTab.SelectedTab
        Dim frm = page.Controls.OfType(Of Form)().Single()
        Find(Of TextBox)(frm, "txt_last_name").Text = last
        Find(Of TextBox)(frm, "txt_first_name").Text = "Ana"
        Click(frm, "btnSave")
        swglobals.gMdiMainTab.TabPages.Remove(page)
        ' Saving a new patient also creates a first case described as "General".
        Assert.Equal("General", Scalar("select c.case_description from patient p join cases c on c.patient_id = p.patient_id where p.last_name = @p0 and p.first_name = 'Ana'", last))
    End Sub
End Class
