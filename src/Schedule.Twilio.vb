' Loads the Twilio account credentials and sending number from the database into shared globals,
' and when both credentials are present switches the form into SMS mode and starts a refresh
' timer. Each timer tick opens its own connection. On the reminder machine it fetches outbound
' status receipts and messages from Twilio since the last stored retrieval time, then refreshes
' the SMS panel. The stored time in scheduler_settings advances only when both fetches succeed, so
' a failed run's window is requested again next time.
Imports System.Data.SqlClient
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports SchedulerGlobals
Imports SchedulerGlobals.globals

Partial Public Class Schedule
    Inherits Form

#Region "Twilio"

    Private Sub InitTwilioGlobalVariables()
        Dim sSQL As String
        Dim ardr As SqlDataReader
        ' Stopping first means that if the reload finds Twilio disabled, no further ticks run; the
        ' timer restarts only in the enabled branch.
        tTwilioRefreshTimer.Stop()
        sSQL = "select a.provider_user_name, a.provider_user_password, a.phone "
        sSQL = sSQL & " from online_interfaces  a, online_vendor b "
        sSQL = sSQL & " where a.vendor_id = b.vendor_id and b.vendor_name = 'Twilio' "
        ardr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSQL)
        ' When several rows match, the last row's values win; when none match, the globals,
        ' including gTwilioEnabled, keep their previous values.
        While ardr.Read
            gTwilioAccountSID = sNullToEmpty(ardr("provider_user_name"))
            gTwilioAuthToken = sNullToEmpty(ardr("provider_user_password"))
            gTwilioNumber = sNullToEmpty(ardr("phone"))
            ' Only the SID is trimmed, so a whitespace-only token still counts as present; the
            ' phone number is not checked.
            gTwilioEnabled = CBool(gTwilioAuthToken <> "" And gTwilioAccountSID.Trim <> "")
        End While
        ardr.Close()
        If gTwilioEnabled Then
            gLogEmailTextReminders = True
            gRemindersTimeBeforeLastSent = 15
            gSMSMessageHistoryToolStripMenuItem.Visible = True
            gPatientSMSMessageHistoryToolStripMenuItem.Visible = True
            gMessagingLogStringMenuItem.Visible = True
            ' The grid takes the message box's position and sits in front of it, so it replaces
            ' the box on screen.
            fgSMSMessages.Location = tbMessageBox.Location
            tbMessageBox.SendToBack()
            fgSMSMessages.BringToFront()
            miGoToAppointment.Visible = False
            ' Only the reminder machine pulls from Twilio; other machines just refresh the panel.
            If gSchedulerReminderMachine Then GetReplyReceiptsFromTwilio(TmpConnection)
            UpdateSMSMesagesPanel(TmpConnection)
            tTwilioRefreshTimer.Start()
        Else
            gSMSMessageHistoryToolStripMenuItem.Visible = False
            gPatientSMSMessageHistoryToolStripMenuItem.Visible = False
            gMessagingLogStringMenuItem.Visible = False
            fgSMSMessages.SendToBack()
        End If
    End Sub

    Private Sub GetReplyReceiptsFromTwilio(ByRef pConnection As SqlConnection)
        Dim sSQL As String
        Dim ardr As SqlDataReader
        Dim tStart As Date
        Dim tEnd As Date
        Dim tSMSTimeLastRetrieved As Date
        Dim sStart As String
        Dim sEnd As String
        Dim sEndPast As String
        If gTwilioEnabled Then
            ' Captured before the fetches, so anything arriving during them falls inside the next
            ' run's window.
            tStart = Date.Now
            tSMSTimeLastRetrieved = tStart
            tEnd = tSMSTimeLastRetrieved
            Dim objTwilio As New Twilio(gTwilioAccountSID, gTwilioAuthToken)
            Try
                sSQL = "select touch_sms_time_last from scheduler_settings "
                ardr = dbHelper.ExecuteReader(pConnection, CommandType.Text, sSQL)
                While ardr.Read
                    ' A stored time whose year is 1 or less is ignored, leaving the lower bound at
                    ' the current time.
                    If dtNullToEmpty(ardr(0)).Year > 1 Then tSMSTimeLastRetrieved = dtNullToEmpty(ardr(0))
                End While
                ardr.Close()
                sStart = tStart.ToString("u").Substring(0, 19)
                ' Only this lower bound is converted to UTC; Substring(0, 19) drops the trailing Z
                ' of the "u" format, so a stored 14:30 local time at UTC+2 becomes 12:30:00.
                sEnd = tSMSTimeLastRetrieved.ToUniversalTime.ToString("u").Substring(0, 19)
                sEndPast = tSMSTimeLastRetrieved.AddDays(10).ToString("u").Substring(0, 19)
                objTwilio.GetOutboundStatusReceipts(gTwilioNumber, sEnd, False)
                ' Held in a local so that the success check below can test the receipts result
                ' together with the messages result.
                Dim sReceiptsError As String = objTwilio.LastErrorString
                If sReceiptsError <> "" Then LogErrorToFile(sReceiptsError)
                objTwilio.GetMessages(gTwilioNumber, sEnd)
                LogErrorToFile(objTwilio.LastErrorString)
                ' Reached only when both fetches return without an exception and report no error;
                ' otherwise the stored time is kept and the next tick asks for the same window again.
                If sReceiptsError = "" And objTwilio.LastErrorString = "" Then
                    ' Stores the run's start in local time; the next run converts it to UTC when
                    ' it reads it back.
                    sSQL = "update scheduler_settings set touch_sms_time_last ='" & sStart & "' "
                    dbHelper.ExecuteNonQuery(pConnection, Data.CommandType.Text, sSQL)
                End If
            Catch ex As Exception
                ' Message boxes appear only at a nonzero debug level, but the exception is always
                ' logged.
                If gSystemDebugLevel <> 0 Then
                    MessageBox.Show("There was a problem retrieving information from twilio. If this happens again please contact support at Privivo. ")
                    MessageBox.Show(ex.ToString)
                End If
                LogErrorToFile(ex.ToString)
            Finally
                If Not objTwilio Is Nothing Then
                    objTwilio = Nothing
                End If
            End Try
        End If
    End Sub

    Private Sub tTwilioRefreshTimer_Tick(sender As System.Object, e As System.EventArgs) Handles tTwilioRefreshTimer.Tick
        ' The tick uses its own connection rather than TmpConnection, opening and disposing it
        ' within each tick.
        Dim pConnection As New SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
        pConnection.Open()
        If gSchedulerReminderMachine Then GetReplyReceiptsFromTwilio(pConnection)
        UpdateSMSMesagesPanel(pConnection)
        If Not pConnection Is Nothing Then
            pConnection.Close()
            pConnection.Dispose()
            pConnection = Nothing
        End If
    End Sub

#End Region
End Class
