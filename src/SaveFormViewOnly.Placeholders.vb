' Declarations only, left to their owners: ScheduleSettings.SaveForm and ENotifyRegister.ViewOnly.
Partial Public Class ScheduleSettings
    Private Sub SaveForm()
    End Sub
End Class
Partial Public Class ENotifyRegister
    Private Sub ViewOnly()
    End Sub
End Class
