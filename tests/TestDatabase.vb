Imports System.IO
Imports Melralin.Solutions.globals

' Starts the SQL Server stand-in once per test run on a fresh database made from src/Database, and opens the program's connections.
Public Module TestDatabase
    Private server As SqlServerStandIn.TdsServer
    Public ConnectionString As String
    Public Port As Integer

    Public Sub Start()
        SyncLock GetType(TestDatabase)
            If server IsNot Nothing Then Return
            Dim dir = AppDomain.CurrentDomain.BaseDirectory
            Dim dbFile = Path.Combine(Path.GetTempPath(), "renlarex-test-" & Guid.NewGuid().ToString("N") & ".db")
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
            "<add key=""RunStandAlone"" value=""" & If(runStandAlone, "Y", "N") & """ /><add key=""DebugLevel"" value=""1"" /></appSettings></configuration>")
    End Sub

    Public Function Open() As SqlClient.SqlConnection
        Dim conn As New SqlClient.SqlConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function
End Module
