' This program's own reminder thread and SMS panel (Schedule's CheckForReminders and UpdateSMSMesagesPanel).
Partial Public Class Schedule

    ''' <summary>The reminder thread UpdateReminders starts: reminders, confirmation requests and their replies, birthday texts, on its own connection.</summary>
    Private Sub CheckForReminders()
        Dim conn As SqlClient.SqlConnection = Nothing
        Try
            conn = New SqlClient.SqlConnection(melralin.solutions.globals.swglobals.gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
            conn.Open()
            SchedulerGlobals.globals.SendAppointmentReminders(conn)
            SchedulerGlobals.globals.SendTwilioConfirmationRequest(conn)
            SchedulerGlobals.globals.GetConfirmationRequestResponse(conn)
            SchedulerGlobals.globals.SendOffBirthdayTexts(conn)
        Catch ex As Exception
            melralin.solutions.globals.swglobals.LogErrorToFile(ex.ToString)
        Finally
            If conn IsNot Nothing Then conn.Dispose()
            SchedulerGlobals.globals.gSendRemindersRunning = False
        End Try
    End Sub

End Class
