' The start: Main is the startup form of My.Application (MyType WindowsForms). Whether it runs
' standalone (its own logon) or as the host program's scheduler comes from privivo.exe.config.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RenlaRex.Main
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Melralin.Solutions.globals.swglobals.gRunStandAlone = RunsStandAlone()
        End Sub
    End Class
End Namespace
