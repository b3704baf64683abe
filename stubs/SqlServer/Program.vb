' Stand-in for Microsoft SQL Server (for the RenlaRex tests and runs), not the real product.
' Usage: SqlServer.exe [port] [dbfile] [scriptFolder]; defaults come from App.config (paths relative to the exe folder).
Imports System.Configuration
Imports System.IO
Imports System.Threading

Namespace Global.SqlServerStandIn

    Module Program
        Sub Main(args As String())
            Dim dir = AppDomain.CurrentDomain.BaseDirectory
            Dim cfg = Function(key As String, def As String) If(ConfigurationManager.AppSettings(key), def)
            Dim port = CInt(If(args.Length > 0, args(0), cfg("port", "14333")))
            Dim db = If(args.Length > 1, args(1), Path.Combine(dir, cfg("database", "privivo.db")))
            Dim scripts = If(args.Length > 2, args(2), Path.Combine(dir, cfg("scripts", "Database")))
            Dim server As New TdsServer(db, scripts)
            server.Start(port)
            Console.WriteLine("listening on 127.0.0.1," & server.Port)
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

End Namespace
