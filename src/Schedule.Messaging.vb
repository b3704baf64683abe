' This program's own reminder thread and SMS panel (Schedule's CheckForReminders and UpdateSMSMesagesPanel).
Imports melralin.solutions.globals.swglobals

Partial Public Class Schedule

    ''' <summary>The reminder thread UpdateReminders starts: reminders, confirmation requests and their replies, birthday texts, on its own connection.</summary>
    Private Sub CheckForReminders()
        Dim conn As SqlClient.SqlConnection = Nothing
        Try
            conn = New SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
            conn.Open()
            SchedulerGlobals.globals.SendAppointmentReminders(conn)
            SchedulerGlobals.globals.SendTwilioConfirmationRequest(conn)
            SchedulerGlobals.globals.GetConfirmationRequestResponse(conn)
            SchedulerGlobals.globals.SendOffBirthdayTexts(conn)
        Catch ex As Exception
            LogErrorToFile(ex.ToString)
        Finally
            If conn IsNot Nothing Then conn.Dispose()
            SchedulerGlobals.globals.gSendRemindersRunning = False
        End Try
    End Sub

    ''' <summary>Fills the SMS panel with the texts patients sent in the last week, newest first.</summary>
    Private Sub UpdateSMSMesagesPanel(ByRef conn As SqlClient.SqlConnection)
        Dim captions() As String = {"", "Received", "Patient", "Message"}
        Dim names() As String = {"message_sid", "sent_dt", "patient", "body"}
        Try
            fgSMSMessages.Cols.Count = names.Length
            For c As Integer = 0 To names.Length - 1
                fgSMSMessages.Cols(c).Name = names(c)
                fgSMSMessages.Cols(c).Caption = captions(c)
            Next
            fgSMSMessages.Cols(0).Visible = False
            fgSMSMessages.Rows.Count = fgSMSMessages.Rows.Fixed
            Using rdr = dbHelper.ExecuteReader(conn, CommandType.Text, "select m.message_sid, m.sent_dt, m.from_number, m.body, p.first_name, p.last_name from sms_messages m left join patient p on p.patient_id = m.patient_id where m.direction = 'inbound' and m.sent_dt >= @since order by m.sent_dt desc", New SqlClient.SqlParameter("@since", Today.AddDays(-7)))
                While rdr.Read
                    Dim r = fgSMSMessages.Rows.Add()
                    r("message_sid") = rdr("message_sid")
                    r("sent_dt") = dtNullToEmpty(rdr("sent_dt")).ToString("g")
                    r("patient") = If(IsDBNull(rdr("first_name")), sNullToEmpty(rdr("from_number")), sNullToEmpty(rdr("first_name")) & " " & sNullToEmpty(rdr("last_name")))
                    r("body") = sNullToEmpty(rdr("body"))
                End While
            End Using
        Catch ex As Exception
            LogErrorToFile(ex.ToString)
        End Try
    End Sub

End Class
