' The start: Main is the startup form of My.Application (MyType WindowsForms).
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RenlaRex.Main
        End Sub
    End Class
End Namespace
