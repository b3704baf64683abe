Imports System.IO
Imports Melralin.Solutions.globals

' Starts the SQL Server stand-in once per test run on a fresh database made from src/Database, and opens the program's connections.
Public Module TestDatabase
    Private server As SqlServerStandIn.TdsServer
    Public ConnectionString As String

    Public Sub Start()
        SyncLock GetType(TestDatabase)
            If server IsNot Nothing Then Return
            Dim dir = AppDomain.CurrentDomain.BaseDirectory
            Dim dbFile = Path.Combine(Path.GetTempPath(), "renlarex-test-" & Guid.NewGuid().ToString("N") & ".db")
            server = New SqlServerStandIn.TdsServer(dbFile, Path.Combine(dir, "Database"))
            server.Start(0)
            ConnectionString = "Server=127.0.0.1," & server.Port & ";Database=privivo;UID=sa;Password=test"
            gDBConnection1 = Open()
            gDBConnection2 = Open()
            gDBConnection3 = Open()
            gDBConnection4 = Open()
        End SyncLock
    End Sub

    Public Function Open() As SqlClient.SqlConnection
        Dim conn As New SqlClient.SqlConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function
End Module
