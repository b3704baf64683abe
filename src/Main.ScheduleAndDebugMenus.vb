' Handles menu commands on the main form: some open settings forms as modal dialogs centred on
' screen, others add a form as a new tab through globals.AddNewTabPage, and a group passes
' straight through to layout and update calls on the shared scheduler control. Ctrl+F12 shows or
' hides globals.gDebugOptionsToolStripMenuItem. The three messaging commands each open their own
' SQL connection, hand it to a globals routine, then close and dispose it, showing any exception's
' full text in a message box. CustomExceptionHandler builds an error report for a thread
' exception, optionally logs it, and exits the application when the user picks Abort.
Imports melralin.solutions.globals.swglobals
Imports SchedulerGlobals
Imports SchedulerShared
Imports SchedulerBilling

Partial Public Class Main
    Inherits System.Windows.Forms.Form


    Private Sub VortexToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VortexToolStripMenuItem1.Click
        ' ShowDialog blocks until the dialog is closed, unlike the tabbed views, which stay open
        ' beside other tabs.
        Dim frmVortexSettings As New VortexSettings
        frmVortexSettings.StartPosition = FormStartPosition.CenterScreen
        frmVortexSettings.ShowDialog()
    End Sub

    Private Sub VortexPatientsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VortexPatientsToolStripMenuItem.Click
        ' Zero is passed where the messaging log tab passes a patient id.
        Dim frmVortexPatientList As New VortexPatientList(0)
        globals.AddNewTabPage(frmVortexPatientList, "Vortex Patients", 0, False)
    End Sub

    Private Sub CalendarHolidaysToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarHolidaysToolStripMenuItem.Click
        Dim frmCalendarHolidays As New CalendarHolidays
        frmCalendarHolidays.StartPosition = FormStartPosition.CenterScreen
        frmCalendarHolidays.ShowDialog()
    End Sub

    Private Sub CustomTimeBlocksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomTimeBlocksToolStripMenuItem.Click
        Dim frmTimeBlocks As New TimeBlocks
        frmTimeBlocks.StartPosition = FormStartPosition.CenterScreen
        frmTimeBlocks.ShowDialog()
    End Sub

    Private Sub MessagingLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessagingLogToolStripMenuItem.Click
        ' Defaults to the current patient, but when the selected tab carries a Tag that Tag is
        ' read as the patient id instead; the tab is still titled with gnCurrentPatientName.
        Dim patient_id As Int32 = gnCurrentPatientId
        If gMdiMainTab.SelectedTab.Tag <> Nothing Then patient_id = CInt(gMdiMainTab.SelectedTab.Tag)
        Dim frmMessagingLog As New MessagingLog(patient_id)
        globals.AddNewTabPage(frmMessagingLog, gnCurrentPatientName, patient_id, False)
    End Sub

    Private Sub EDI835ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EDI835ToolStripMenuItem.Click
        Dim frmBillingResponses As New BillingResponses
        globals.AddNewTabPage(frmBillingResponses, "Billing - EDI 835 Payments", 0, False)
    End Sub

    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Modifiers is compared for equality, so Control must be the only modifier held;
        ' Ctrl+Shift+F12 does not match.
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.F12 Then
            ' Each press flips the visibility, so a second press restores the earlier state.
            If globals.gDebugOptionsToolStripMenuItem.Visible = True Then
                globals.gDebugOptionsToolStripMenuItem.Visible = False
            Else
                globals.gDebugOptionsToolStripMenuItem.Visible = True
            End If
        End If
    End Sub

    Private Sub SuspendLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuspendLayoutToolStripMenuItem.Click
        ' SuspendLayout takes effect until the matching ResumeLayout item is used; BeginUpdate and
        ' EndUpdate are likewise issued from separate items.
        globals.gScheduler.SuspendLayout()
    End Sub

    Private Sub ResumeLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResumeLayoutToolStripMenuItem.Click
        globals.gScheduler.ResumeLayout()
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        globals.gScheduler.Refresh()
    End Sub

    Private Sub BeginUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeginUpdateToolStripMenuItem.Click
        globals.gScheduler.BeginUpdate()
    End Sub

    Private Sub EndUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndUpdateToolStripMenuItem.Click
        globals.gScheduler.EndUpdate()
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        globals.gScheduler.Update()
    End Sub
    Private Sub SendOffBirthdayTextsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendOffBirthdayTextsToolStripMenuItem.Click
        Dim dbCon As SqlClient.SqlConnection = Nothing
        Try
            ' A separate connection is opened here instead of reusing gDBConnection1; its string
            ' is the shared one with a password clause appended.
            dbCon = New SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
            dbCon.Open()
            ' On success the connection is closed and disposed; on an exception only Dispose runs,
            ' which also closes an open SqlConnection.
            globals.SendOffBirthdayTexts(dbCon)
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
                dbCon = Nothing
            End If
        Catch ex As Exception
            If Not dbCon Is Nothing Then dbCon.Dispose()
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub SendConfirmationTextsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendConfirmationTextsToolStripMenuItem.Click
        ' A set flag means a send is already in progress, so the click is refused instead of
        ' starting a second run.
        If globals.gSendConfirmationTextIsRunning Then
            MsgBox("SendConfirmationText is currently running")
            Return
        End If
        Dim dbCon As SqlClient.SqlConnection = Nothing
        Try
            dbCon = New SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
            dbCon.Open()
            globals.SendTwilioConfirmationRequest(dbCon)
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
                dbCon = Nothing
            End If
        Catch ex As Exception
            If Not dbCon Is Nothing Then dbCon.Dispose()
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub GetConfirmationRepliesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetConfirmationRepliesToolStripMenuItem.Click
        ' Refused while a previous fetch of replies is still in progress.
        If globals.gGetConfirmationRepliesIsRunning Then
            MsgBox("GetConfirmationReplies is currently running")
            Return
        End If
        Dim dbCon As SqlClient.SqlConnection = Nothing
        Try
            dbCon = New SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
            dbCon.Open()
            globals.GetConfirmationRequestResponse(dbCon)
            If Not dbCon Is Nothing Then
                dbCon.Close()
                dbCon.Dispose()
                dbCon = Nothing
            End If
        Catch ex As Exception
            If Not dbCon Is Nothing Then dbCon.Dispose()
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

End Class

Public Class CustomExceptionHandler
    ''' <summary>
    ''' Has the ThreadExceptionEventHandler signature, so it can be attached to
    ''' Application.ThreadException.
    ''' </summary>
    Public Sub OnThreadException(ByVal sender As System.Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
        ' Starts as Cancel so the Abort check below does not fire when building or showing the
        ' dialog throws; that path exits in its own Finally.
        Dim result As DialogResult = Windows.Forms.DialogResult.Cancel
        Try
            result = ShowThreadExceptionDialog(t.Exception)
        Catch
            Try
                ' The button chosen here is ignored, and Finally makes Application.Exit run even
                ' if this message box throws.
                MessageBox.Show("Fatal Error", "Fatal Error", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Stop)
            Finally
                Application.Exit()
            End Try
        End Try

        If result = Windows.Forms.DialogResult.Abort Then
            Application.Exit()
        End If
    End Sub
    Private Function ShowThreadExceptionDialog(ByVal e As Exception) As DialogResult
        Dim errorMsg As New System.IO.StringWriter
        errorMsg.WriteLine("An error occurred please contact Melralin Solutions with the following information:")
        errorMsg.WriteLine("")
        errorMsg.WriteLine(e.Message)
        errorMsg.WriteLine("")
        errorMsg.WriteLine("Stack Trace:")
        errorMsg.WriteLine(e.StackTrace)
        ' When the report text contains "open DataReader" past index 1, the shared connection is
        ' closed, which also closes any reader still open on it.
        If errorMsg.ToString.IndexOf("open DataReader") > 1 Then
            gDBConnection1.Close()
        End If
        ' Logged before the dialog is shown, so the entry is written whichever button is chosen.
        If gLogAllErrors Then LogErrorToFile(errorMsg.ToString)
        ' The chosen button is returned so OnThreadException can exit on Abort; Retry and Ignore
        ' let the application keep running.
        Return MessageBox.Show(errorMsg.ToString, "Application Error", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Stop)
    End Function
End Class
