Imports System.IO
Imports Melralin.Solutions.globals

' Starts the SQL Server stand-in once per test run on a fresh database made from src/Database, and opens the program's connections.
Public Module TestDatabase
    Private server As SqlServerStandIn.TdsServer, dbFile As String
    Public ConnectionString As String
    Public Port As Integer

    Public Sub Start()
        SyncLock GetType(TestDatabase)
            If server IsNot Nothing Then Return
            Dim dir = AppDomain.CurrentDomain.BaseDirectory
            dbFile = Path.Combine(Path.GetTempPath(), "renlarex-test-" & Guid.NewGuid().ToString("N") & ".db")
            server = New SqlServerStandIn.TdsServer(dbFile, Path.Combine(dir, "Database"))
            server.Start(0)
            Port = server.Port
            ConnectionString = "Server=127.0.0.1," & Port & ";Database=privivo;UID=sa;Password=test"
            gDBConnection1 = Open()
            gDBConnection2 = Open()
            gDBConnection3 = Open()
            gDBConnection4 = Open()
        End SyncLock
    End Sub

    ''' <summary>The program's privivo.exe.config in its folder (the test host's), pointing at the stand-in.</summary>
    Public Sub WriteProgramConfig(ByVal runStandAlone As Boolean)
        File.WriteAllText(Path.Combine(Windows.Forms.Application.StartupPath, "privivo.exe.config"),
            "<configuration><appSettings><add key=""dbserver"" value=""127.0.0.1," & Port & """ /><add key=""password"" value=""test"" />" &
            "<add key=""RunStandAlone"" value=""" & If(runStandAlone, "Y", "N") & """ /></appSettings></configuration>")
    End Sub

    Public Sub [Stop]()
        If server Is Nothing Then Return
        For Each c In {gDBConnection1, gDBConnection2, gDBConnection3, gDBConnection4}
            If c IsNot Nothing Then c.Close()
        Next
        server.Stop()
        server = Nothing
        File.Delete(dbFile)
    End Sub

    Public Function Open() As SqlClient.SqlConnection
        Dim conn As New SqlClient.SqlConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function
End Module

' Every test class drives the program's forms (one open-forms list, one database), so all are one collection, run one after another; its fixture ends the run.
<Xunit.CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements Xunit.ICollectionFixture(Of EndOfRun)
End Class

''' <summary>Ends the run once the last test is done: every window (with its timers) disposed, the program's globals let go of its
''' controls and their fonts finalized now, and the database stopped. Left to the test domain's unload, those fonts and string formats
''' were finalized there and libgdiplus now and then freed one twice; Mono's crash handler then hung in fork, and so did the test host.</summary>
Public Class EndOfRun
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
            f.Dispose()
        Next
        TestDatabase.Stop()
        Dim flags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        For Each fld In {GetType(swglobals), GetType(SchedulerGlobals.globals), GetType(FormsUi)}.SelectMany(Function(t) t.GetFields(flags))
            If Not fld.IsInitOnly AndAlso (GetType(ComponentModel.Component).IsAssignableFrom(fld.FieldType) OrElse fld.FieldType Is GetType(Drawing.Font)) Then fld.SetValue(Nothing, Nothing)
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub
End Class
