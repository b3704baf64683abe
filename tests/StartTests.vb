Imports Xunit
Imports Melralin.Solutions.globals
Imports RenlaRex

' The two ways the program starts (Main.New): standalone through its own Logon, and as the host
' program launches it with Mode4x4 arguments; and their refusals.
<Collection("Program")>
Public Class StartTests
    Implements IDisposable
    ''' <summary>
    ''' Set by each test when it constructs Main; Dispose disposes it when one was made.
    ''' </summary>
    Private main As Main
    ' The globals a start sets (windows, menus, connections...), put back afterwards for the other tests' running program.
    Private ReadOnly saved As List(Of Tuple(Of Reflection.FieldInfo, Object))

    Public Sub New()
        TestDatabase.Start()
        ' Records every public static field of both globals types, with its value at this moment.
        ' Dispose sets each one back so the other tests' running program keeps its windows and
        ' connections.
        saved = {GetType(swglobals), GetType(SchedulerGlobals.globals)}.SelectMany(Function(t) t.GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)).Select(Function(f) Tuple.Create(f, f.GetValue(Nothing))).ToList()
        ' Cleared so each test sees only the logon result of its own start.
        swglobals.gbLogonOk = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If main IsNot Nothing Then main.Dispose()
        For Each s In saved
            s.Item1.SetValue(Nothing, s.Item2)
        Next
    End Sub

    ''' <summary>The host's command line, as My.Application reads it.</summary>
    Private Shared Sub HostArguments(ByVal ParamArray args() As String)
        ' Reaches the project's non-public My.Application object and sets its internal command
        ' line to args, so the start code sees these arguments.
        Dim app As Object = GetType(Main).Assembly.GetType("RenlaRex.My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(args))
    End Sub

    Private Function SchedulerTab() As C1.Win.C1Command.C1DockingTabPage
        Dim tabs = CType(main.Controls.Find("MdiMainTab", True)(0), C1.Win.C1Command.C1DockingTab)
        ' The tests expect the scheduler to be the first page of the main tab.
        Return tabs.TabPages(0)
    End Function

    <Fact> Public Sub StandaloneLogonOpensMainWithTheSchedulerTab()
        TestDatabase.WriteProgramConfig(True)
        swglobals.gRunStandAlone = True
        ' No message boxes may appear; LogOn answers the logon window with these credentials.
        Assert.Empty(Answering(Sub() main = New Main(), other:=LogOn("admin", "admin")))
        Assert.True(swglobals.gbLogonOk)
        Assert.Equal(1, swglobals.gnEmployeeId)
        Assert.Equal(1, swglobals.gSecurityId)
        Assert.Empty(Answering(Sub() main.Show()))
        Assert.Equal("Scheduler", SchedulerTab().Text)
        Assert.IsType(Of Schedule)(SchedulerTab().Controls(0))
        Assert.True(swglobals.gSecurityAllowAdmin)
        Assert.True(main.Visible)
    End Sub

    <Fact> Public Sub LogonRefusesAWrongPassword()
        TestDatabase.WriteProgramConfig(True)
        swglobals.gRunStandAlone = True
        Dim messages = Answering(Sub() main = New Main(), other:=LogOn("admin", "wrong"))
        Assert.Equal({"The user name or password is not correct."}, messages)
        Assert.False(swglobals.gbLogonOk)
        ' A refused logon leaves Main without its main tab.
        Assert.Null(main.Controls.Find("MdiMainTab", True).FirstOrDefault())
    End Sub

    <Fact> Public Sub HostStartWithMode4x4ArgumentsConnectsAndOpensTheSchedulerTab()
        TestDatabase.WriteProgramConfig(False)
        swglobals.gRunStandAlone = False
        ' The values after "Mode4x4" yield employee 1 and office 1, as the asserts below check.
        HostArguments("Mode4x4", "1", "1", "1", "0")
        Assert.Empty(Answering(Sub() main = New Main()))
        Assert.Equal(1, swglobals.gnEmployeeId)
        Assert.Equal(1, swglobals.gSystemOfficeId)
        Dim before = swglobals.gDBConnection1
        Assert.Empty(Answering(Sub() main.Show()))
        ' Showing Main replaces the connection with a new, open one.
        Assert.NotSame(before, swglobals.gDBConnection1)
        Assert.Equal(ConnectionState.Open, swglobals.gDBConnection1.State)
        Assert.Equal("Scheduler", SchedulerTab().Text)
    End Sub

    <Fact> Public Sub AHostStartWithoutTheWindowHandleOpensTheSchedulerTab()
        TestDatabase.WriteProgramConfig(False)
        swglobals.gRunStandAlone = False
        ' Differs from the previous test only by leaving out the last argument.
        HostArguments("Mode4x4", "1", "1", "1")
        Assert.Empty(Answering(Sub() main = New Main()))
        Assert.Empty(Answering(Sub() main.Show()))
        Assert.Equal("Scheduler", SchedulerTab().Text)
    End Sub

    <Fact> Public Sub AnyOtherStartIsRefusedWithCode1125()
        swglobals.gRunStandAlone = False
        ' A first argument other than "Mode4x4" is refused with the code message, and no main tab
        ' is built.
        HostArguments("Scheduler", "1", "1", "1", "0")
        Assert.Equal({"Scheduler cannot be started. Code 1125."}, Answering(Sub() main = New Main()))
        Assert.Null(main.Controls.Find("MdiMainTab", True).FirstOrDefault())
        Application.DoEvents() ' takes the quit that Application.Exit posted, as the program's message loop would
    End Sub
End Class
