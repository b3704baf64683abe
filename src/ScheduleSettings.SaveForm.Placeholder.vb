' Declaration only, left to its owner: ScheduleSettings.SaveForm.
Partial Public Class ScheduleSettings
    Private Sub SaveForm()
    End Sub
End Class
