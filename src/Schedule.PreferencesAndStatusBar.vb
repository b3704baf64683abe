#Region "Imports"

Imports System
Imports System.Threading
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Schedule
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.IO.Stream
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Administration
Imports sw.Licencing
Imports melralin.solutions.swdbhelper
Imports melralin.solutions.globals
Imports SchedulerGlobals
Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.swColorPicker
Imports Melralin.Solutions.swScheduler.Controls
Imports SchedulerInterface
Imports sw.OfficeActivities
Imports System.Resources
Imports C1.Win.C1Command
Imports SchedulerShared
#End Region


Partial Public Class Schedule
    Inherits System.Windows.Forms.Form


    Private Sub LoadPreferences()
        Dim lPanelControlHash As New Dictionary(Of String, Object)
        Dim lOfficeId As String = gSystemOfficeId.ToString
        Dim ctlContol As Windows.Forms.Control = Nothing

        Dim cmdSPanel As SqlClient.SqlDataReader = Nothing
        Dim dtrPanelData As SqlClient.SqlDataReader = Nothing

        Try
            Me.lblAddress.Text = ""
            Me.lblLastAppt.Text = ""
            Me.lblNextAppt.Text = ""
            Me.lblPhone.Text = ""
            Me.lblCopay.Text = ""
            Me.lblInsurance.Text = ""
            Me.lblVisitsAllowed.Text = ""
            Me.lblRenewalDate.Text = ""
            Me.lblCasesDescription.Text = ""
            Me.lblInsuranceDate.Text = ""
            lblPolicyNumber.Text = ""
            Me.lblDate.Text = Today.ToLongDateString
            Me.txtGeneralNote.Text = ""

            Me.lblPriorAuth.Text = ""
            Me.lblPatientAge.Text = ""
            Me.lblPatientId.Text = ""
            Me.lblEmail.Text = ""
            lblPlan.Text = ""

            Me.tbMessageBox.VisualStyle = Me.C1Schedule1.VisualStyle

            '********************************************************************************
            '*************** Reset Patient Panel Infos **************************************

            Me.pbPatientImage.Image = Nothing
            lblPatientCashBalance.Text = ""

            lblPatientCashBalance.BackColor = Color.Transparent
            lbVisitsLeft.Text = ""

            '*********************************************************************************
            '******** Load Panel Information *************************************************

            For Each pnlPanel As Object In Me.pnlPatientInfo.Controls()
                ' Panels whose zColumnName is Nothing are hidden. Panels with an empty name are
                ' neither hashed nor hidden, and they drop out at Controls.Clear. A duplicate
                ' column name makes Dictionary.Add throw, which skips the rest of loading before
                ' the panel area is cleared.
                If TypeOf pnlPanel Is swPanel Then
                    If Not pnlPanel.zColumnName Is Nothing Then
                        If (pnlPanel.zColumnName <> "") Then
                            lPanelControlHash.Add(pnlPanel.zcolumnName, pnlPanel)
                        End If
                    Else
                        CType(pnlPanel, swPanel).Visible = False
                    End If
                End If
            Next

            'Clear pnlPatientInfo and add items from temp list
            Me.pnlPatientInfo.Controls.Clear()

            ' Docking applies in reverse add order, so rows are read highest seq_no first. The
            ' lowest seq_no is added last and docks at the top.
            Dim lSqlQuery As String = "select description, col_name, seq_no from scheduler_panel_seq  order by seq_no DESC"
            Dim lVal As Boolean = False

            Dim lColName As String

            dtrPanelData = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, lSqlQuery)
            While dtrPanelData.Read

                lVal = False

                lColName = sNullToEmpty(dtrPanelData.Item("col_name"))

                ' Interpolates col_name from the sequence table as a column name, one query per
                ' panel row. It uses gDBConnection2 because dtrPanelData is still open on
                ' gDBConnection1 for the whole loop.
                Dim lscheduler_setting_sqlQuery As String = "select " & lColName & " from scheduler_settings "
                ' Without multi-office, the first row returned from scheduler_settings decides
                ' every panel.
                If gEnableMultiOffice Then lscheduler_setting_sqlQuery = lscheduler_setting_sqlQuery & " where office_id=" & lOfficeId & " "
                Dim lscheduler_setting_Data As SqlClient.SqlDataReader = dbHelper.ExecuteReader(gDBConnection2, CommandType.Text, lscheduler_setting_sqlQuery)
                If lscheduler_setting_Data.Read Then
                    ' Only an exact "Y" shows the panel. A null value or no settings row leaves it
                    ' hidden.
                    If sNullToEmpty(lscheduler_setting_Data.Item(0)) = "Y" Then lVal = True
                End If
                lscheduler_setting_Data.Close()

                ' A column with no matching panel resets ctlContol to Nothing, so no earlier
                ' control is re-added. Panels never listed in scheduler_panel_seq are not re-added
                ' and vanish from pnlPatientInfo.
                lPanelControlHash.TryGetValue(lColName, ctlContol)

                'Add panel based on DB seq number
                Me.pnlPatientInfo.Controls.Add(ctlContol)
                If Not ctlContol Is Nothing Then
                    If lVal Then
                        ctlContol.Dock = DockStyle.Top
                    Else
                        ctlContol.Visible = False
                    End If
                End If
            End While

            'Close reader
            dtrPanelData.Close()
            ' Added after every panel, so it docks above all of them as the topmost item.
            Me.pnlPatientInfo.Controls.Add(txtPatientName)
            txtPatientName.Dock = DockStyle.Top

            If gENotifyEnabled = False Then
                'Hide where enotify and todo list display on UI
                Me.mmuPendingTasks.Visible = False
                gToDoListStripItem.Visible = False
            End If

            'sets the location/visible of the appt search text box and button
            If gEnableAppointmentSearch Then
                ' The text box's left edge goes right of the schedule's centre by half the
                ' combined box and button width. Example: schedule at X=0, width 800, box 150,
                ' button 50 gives 400 + 100 = 500.
                Me.txtSearch.Location = New Point(Me.C1Schedule1.Location.X + (Me.C1Schedule1.Width / 2) + ((Me.txtSearch.Width + Me.btnSearch.Width) / 2), Me.C1Schedule1.Location.Y + 6)
                Me.btnSearch.Location = New Point(Me.txtSearch.Location.X + Me.txtSearch.Width, Me.C1Schedule1.Location.Y + 3)
            Else
                Me.txtSearch.Visible = False
                Me.btnSearch.Visible = False
            End If

        Catch ex As Exception
            ' Errors are shown only when the debug level is above 0. Otherwise the panel stays as
            ' far as loading got.
            If gSystemDebugLevel > 0 Then
                MessageBox.Show("An error occured when trying to load panel display preferences. Error P0001")
                MessageBox.Show(ex.ToString)
            End If

        Finally
            ' Closes the panel reader if an exception left it open mid-loop.
            If dtrPanelData IsNot Nothing Then If Not dtrPanelData.IsClosed Then dtrPanelData.Close()
            If cmdSPanel IsNot Nothing Then If Not cmdSPanel.IsClosed Then cmdSPanel.Close()

            lPanelControlHash.Clear()
            lPanelControlHash = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Inactive Providers should be unchecked when we load up
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HideInActiveProviders()

        ' Providers are matched by DisplayName. An empty list skips the layout suspend and resume
        ' entirely.
        If gInActiveProviderList.Count > 0 Then

            C1Schedule1.SuspendLayout()
            Dim provider As C1.Win.C1Schedule.ScheduleGroupItem
            For Each provider In C1Schedule1.GroupItems
                If gInActiveProviderList.Contains(provider.DisplayName) Then

                    provider.IsChecked = False
                End If
            Next
            C1Schedule1.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Gets start time diff
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks>PGCS- 1410</remarks>
    Public Function GetAppointmentToolTipData(ByVal e As C1.Win.C1Schedule.BeforeAppointmentTooltipShowEventArgs) As String
        Dim s As String = ""
        Dim a As Appointment = e.Appointment
        ' "hh" is a 12-hour clock with a leading zero, such as 09:05 AM.
        Dim start_time As String = a.Start.ToString("hh:mm tt")
        Dim end_time As String = a.End.ToString("hh:mm tt")
        s = "<table><tr><td><b><parm>" & a.Subject & "</parm></b></tr></table>"
        ' A Body of Nothing equals "" in VB, so that also skips the body section.
        If a.Body <> "" Then
            s = s & "<parm><hr noshade size=1 style='margin:2' color=Darker></parm>" & _
            "<div style='margin:1 12'><parm>" & a.Body & "</parm></div>"
        End If

        s = s & "<parm><hr noshade size=1 style='margin:2' color=Darker></parm>" & _
        "<table><tr><td><parm></parm></td></tr>" & _
        "<tr><td><parm><b>Start: </b><t>&nbsp;</parm></td><td><parm>" & start_time & "</parm></td></tr>" & _
        "<tr><td><parm><b>End: </b><t>&nbsp;</parm></td><td><parm>" & end_time & "</parm></td></tr></table>"

        'Only show the General Patient Note if it's not empty
        If Not a.Tag Is Nothing Then
            ' Tag must hold a StructAppointmentDetails. Any other type throws InvalidCastException
            ' here and again in the care-time block.
            Dim app_det As StructAppointmentDetails = CType(a.Tag, StructAppointmentDetails)
            Dim g_note As String = app_det.PatientGeneralNote
            Dim w As String = ""
            If g_note <> "" Then
                'Make wrapping a little better
                If g_note.Length > 50 Then w = "width=300"
                s = s & "<parm><hr noshade size=1 style='margin:2' color=Darker></parm>" & _
                 "<table><tr><td><parm><b>General Note: </b></parm></td><td " & w & ">" & _
                     "<parm>" & g_note & "</parm></td></tr></table>"
            End If
        End If

        If gEnablePatientCareTime Then

            If Not a.Tag Is Nothing Then
                Dim app_det As StructAppointmentDetails = CType(a.Tag, StructAppointmentDetails)
                Dim CheckIn As DateTime = app_det.CheckInTime
                Dim CareTime As DateTime = app_det.CareStartTime
                Dim CheckOut As DateTime = app_det.CheckOutTime
                Dim grayStyle As String = "style='color: gray;'"

                Dim totalTime As String = "n/a"
                Dim waitTime As String = "n/a"
                Dim careTimeDiff As String = "n/a"


                ' A year of 0001 means the DateTime still holds its default, so that stamp was
                ' never recorded. Each span needs both of its ends, otherwise it shows "n/a".
                ' Example: check-in 9:00, care 9:15, check-out 9:45 gives wait 9:00–9:15, care
                ' 9:15–9:45 and total 9:00–9:45.
                If CheckIn.ToString("yyyy") <> "0001" And CareTime.ToString("yyyy") <> "0001" Then
                    waitTime = FormatCalculatedTimeDiff(CheckIn, CareTime)
                End If

                If CareTime.ToString("yyyy") <> "0001" And CheckOut.ToString("yyyy") <> "0001" Then
                    careTimeDiff = FormatCalculatedTimeDiff(CareTime, CheckOut)
                End If

                If CheckIn.ToString("yyyy") <> "0001" And CheckOut.ToString("yyyy") <> "0001" Then
                    totalTime = FormatCalculatedTimeDiff(CheckIn, CheckOut)
                End If

                s = s & "<parm><hr noshade size=1 style='margin:2' color=Darker></parm>" & _
                        "<table><tr><td><parm></parm></td></tr>" & _
                        "<tr><td><parm><b>Wait Time: </b><t>&nbsp;</parm></td><td><parm>" & waitTime & "</parm></td></tr>" & _
                        "<tr><td><parm><b>Care Time: </b><t>&nbsp;</parm></td><td><parm>" & careTimeDiff & "</parm></td></tr>" & _
                        "<tr><td><parm><b>Total Time: </b><t>&nbsp;</parm></td><td><parm>" & totalTime & "</parm></td></tr></table>"
            End If

        End If

        Return s
    End Function

    Private Sub InterfaceSample()
        '***********************************************
        'WARNING NEVER CALL InterfaceSample() during Form Load, 
        'Doing so can cause serious performance and locking issues
        '
        '
        'This subroutine demonstrates the use of the scheduler interface, 
        'read the schedulerinterface.vb class for a full set of interface functions
        'Note: This sample can be run from the Scheduler program via the debug menu
        'or alternatively can be setup as its own application.

        Dim sint As New SchedulerInterface.SchedulerInterface(True)

        'This interface clas allow you to have a persistent connection across calls instead 
        'of simple creating a connection on every call thereby saving time during runtime calls
        'However connecitons should be disposed when no longer in use via the sint.dispose() method

        'Also we are using the True parameter above to specify a non-gui call.  This means that no error 
        'will display to the user and that all errors will be thrown as excpetions to the calling program

        Dim result As Integer

        'Get List of offices names and office ids
        Dim OfficeNames As New ArrayList()

        Dim officeCount As Integer = sint.GetOffices(0, OfficeNames)

        'Update status of appointment

        Dim appt_id As Integer = 12
        Dim newStatus As Integer

        ' Appointment ids 12 and 13, office 1532 and the task ids below are sample values. Each
        ' call passes them straight to SchedulerInterface.
        newStatus = sint.UpdateAppointmentStatus(appt_id, SchedulerInterface.SchedulerInterface.AppointmentStatus.Arrived)

        appt_id = 13
        newStatus = sint.UpdateAppointmentStatus(appt_id, SchedulerInterface.SchedulerInterface.AppointmentStatus.None)

        'Get List of all patient ids and names

        Dim PatientNames As New ArrayList()

        Dim office_id As Integer = 1532
        Dim patient_count As Integer

        patient_count = sint.GetPatients(office_id, PatientNames)

        'Get List of providers that work in a specific office

        Dim ProviderNames As New ArrayList
        Dim provider_count As Integer

        provider_count = sint.GetProviders(0, ProviderNames)

        'Get Future Appointments for today

        Dim FutureAppts As New ArrayList()
        Dim appt_cnt As Integer

        appt_cnt = sint.GetAppointments(50, FutureAppts)

        'Get future appointments that have been modified since a given date

        Dim ModApptDetails As New ArrayList()
        Dim count As Integer

        ' The string-to-Date conversion uses the current culture, so this month-first text parses
        ' only under a month-first culture.
        Dim myDate As DateTime = "09/18/2015 8:00:00 AM"
        count = sint.GetUpdatedAppointments(myDate, ModApptDetails)

        'Get Appointments for a date range

        Dim ApptDetails As New ArrayList()
        Dim adCount As Integer
        Dim start_date As New DateTime
        Dim end_date As New DateTime


        end_date = "02/15/2012"
        ' A new DateTime is DateTime.MinValue, so the range starts at the earliest possible date
        ' and ends at end_date.
        adCount = sint.GetAppointments(New DateTime, end_date, ApptDetails)

        'The following methods add tasks and appointment notifications to the todo manager message
        'center in the scheduler, the properties are all optional so donot pass them if you are not
        'using them, again it will depend on who you are writing this interface routine for and their 
        'specific use case needs.  Review the full commented interface class for a full list of overloaded
        'methods.  

        'Add Message to the Todo List in the Scheduler.

        Dim task_id As Integer = 89
        Dim todoKey As String = "Your_Type_KEY" 'Optional: This field can be used to filter or verify integration code type entries
        Dim todoType As String = "TASK_TEST"  'Optional: A data code (72 characters or less) used to identify the message type
        Dim priority As Integer = 5 'Optional: A number between 1 and 10 that describes importance, 5 or 0 is normal
        Dim message As String = "This is a test" 'Optional: The message to show in the todo list
        Dim task_date As New DateTime()
        Dim tCount As Integer
        Dim SelectTasks As New ArrayList()

        'get all incomplete tasks before a certain date

        task_date = "02/15/2014"
        tCount = sint.GetTasks(Nothing, task_date, SchedulerInterface.SchedulerInterface.TaskStatus.Incomplete, SelectTasks)

        'update a task or task that is in todo list of scheduler

        Dim msg_id As Integer = 10000
        Dim msg_id_update As Integer = 1001

        result = sint.UpdateTask(msg_id, "Task_Test", Nothing, Nothing, "hello", Nothing, Nothing, SchedulerInterface.SchedulerInterface.TaskStatus.Incomplete)
        result = sint.UpdateTask(msg_id_update, "Task_Test", Nothing, Nothing, "New Task", Nothing, Nothing, SchedulerInterface.SchedulerInterface.TaskStatus.Incomplete)

        'Specific Example account the E-Notify process message sent to Scheduler Interface where tasks are output to the 
        'Todo list; these code and messages can be a tasks existing today (some more notify specific) or new tasks added 
        'in the future

        '1.	Patient Responded, Scheduled an Appointment
        '2.	Patient Responded, Appointment is Canceled
        '3.	Patient Responded, Asked To Reschedule
        '4.	Patient Canceled
        '5.	Patient Rescheduled
        '6.	Appointment Confirm
        '7.	Patient Responded, unknown response
        '8.  Response received from a notification number registered to a different patient.
        '9.  Linked patient responded to notification, receiving patient matched using e-Notify link data.
        '10.  New patient not matched to current patients, new patient record created. Included notification response text in patient note.
        '11.  One or more patients not matched to current patients, patient entered into e-Notify response processing queue
        '12. Patient canceled 

        'Valid codes are different for each type of task, these codes can be found in the table scheduler_message_types column message_type

        result = sint.UpdateTask(21, "EN_NOTIFICATION", "e-Notify Task", 0, "Recipient responded ""RESCHEDULE"".", "", "", SchedulerInterface.SchedulerInterface.TaskStatus.Read)

        'For new projects using this interface that may not need e-Notify legacy
        'support we recommend adding a task_type and type_description to scheduler_message_types
        'table for your specific application, so to track it with a key and description.


        'Other Credential Items (Note: None username or password just API Key information)

        Dim ClientAccesskeId As String = sint.GetClientAccessKeyID
        Dim SecretKey As String = sint.GetClientSecretKey


        If officeCount < 1 Then
        End If

        If provider_count < 1 Then
        End If

        If patient_count < 1 Then
        End If

        If appt_cnt < 1 Then
        End If

        If adCount < 1 Then
        End If

    End Sub

    Private Sub GetPlanInformation(ByVal patient_id As Integer, ByRef aMemberships As ArrayList)
        Dim lstrDescrption As String = ""
        Dim lcnnConnection As SqlClient.SqlDataReader
        Dim lstuserinfo As StructMembership

        'get patient membership info 
        Dim lstrSql As String = "SELECT pm.last_payment_dt, pm.next_payment_dt, pm.start_dt, m.visits_allowed, " &
                                    "m.fee_profile_id, m.plan_fee, pm.visits_left, m.alt_description " &
                                    "FROM patient_relationships pr, patient_membership pm, membership m " &
                                    "WHERE pr.relative_patient_id = " & patient_id.ToString() & " and " &
                                    "pr.patient_id = pm.patient_id AND " &
                                    "pm.status = 'Active' AND " &
                                    "pm.membership_id = m.membership_id AND " &
                                    "pm.include_relationships = 'Y' "

        lstrSql = lstrSql & " union all "

        lstrSql = lstrSql & "SELECT pm.last_payment_dt, pm.next_payment_dt, pm.start_dt, m.visits_allowed, " &
                                 "m.fee_profile_id, m.plan_fee, pm.visits_left, m.alt_description " &
                                 "FROM patient_membership pm, membership m " &
                                 "WHERE pm.patient_id = " & patient_id.ToString() & " AND " &
                                 "pm.status = 'Active' AND " &
                                 "pm.membership_id = m.membership_id "


        ' The first SELECT takes active plans of related patients that are shared through
        ' include_relationships = 'Y'. The second takes the patient's own active plans. UNION ALL
        ' keeps both, even when the same plan comes back twice.
        lcnnConnection = dbHelper.ExecuteReader(gDBConnection4, CommandType.Text, lstrSql)
        While lcnnConnection.Read()
            ' The member fields are overwritten on each row and end up holding the last row. With
            ' no rows they keep their earlier values, which ResetPlanInfo sets to known defaults.
            Me.last_payment = dtNullToEmpty(lcnnConnection.Item("last_payment_dt"))
            Me.next_payment = dtNullToEmpty(lcnnConnection.Item("next_payment_dt"))
            Me.start_date = dtNullToEmpty(lcnnConnection.Item("start_dt"))
            Me.visits_allowed = intNullToEmpty(lcnnConnection.Item("visits_allowed"))
            Me.fee_profile_id = intNullToEmpty(lcnnConnection.Item("fee_profile_id"))
            Me.plan_fee = decNullToZero(lcnnConnection.Item("plan_fee"))
            Me.visits_left = intNullToEmpty(lcnnConnection.Item("visits_left"))

            lstrDescrption = sNullToEmpty(lcnnConnection.Item("alt_description"))

            'set membership description
            lstuserinfo = New StructMembership
            lstuserinfo.Description = lstrDescrption
            lstuserinfo.VisitsLeft = visits_left
            lstuserinfo.VisitsAllowed = visits_allowed

            ' aMemberships must already exist. Each active plan adds one entry.
            aMemberships.Add(lstuserinfo)
        End While
        lcnnConnection.Close()
    End Sub

    Private Sub ResetPlanInfo()
        last_payment = Nothing
        next_payment = Nothing
        start_date = Nothing
        visits_allowed = 0
        fee_profile_id = 0
        plan_fee = 0.0
        ' visits_left resets to -1 while the other counters reset to 0.
        visits_left = -1
    End Sub

    Private Sub tGoogleSyncTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tGoogleSyncTimer.Tick
        ' Only the machine marked for sync runs the queue, and only while sync is enabled.
        If gGoogleSyncMachine = False Then Exit Sub

        If gEnableGoogleSync Then
            RunGoogleSyncQueue()
        End If

    End Sub

    Private Sub CheckPaidOptions()
        Dim lPaidOptionId As Integer
        Dim lPaidKey As String
        Dim lSelect As String = "select paid_option_id, paid_key from paid_options"
        Dim dtrPaidOptions As SqlClient.SqlDataReader
        'Get paid options from client
        dtrPaidOptions = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, lSelect)
        ' Only Billing (4) changes the menu here. A missing or non-matching key hides the three
        ' billing items. A valid key never shows them again, so one bad Billing row hides billing
        ' even if another row is valid. Options 1–3 only set their global flags through
        ' ValidPaidOption.
        While dtrPaidOptions.Read

            lPaidOptionId = intNullToEmpty(dtrPaidOptions.Item("paid_option_id"))
            lPaidKey = sNullToEmpty(dtrPaidOptions.Item("paid_key"))

            If lPaidOptionId = 1 Then
                'Certified
                If lPaidKey <> "" Then
                    If ValidPaidOption(lPaidOptionId, lPaidKey) = False Then
                    End If
                Else
                End If
            Else
                If lPaidOptionId = 2 Then
                    'Scheduler
                    If lPaidKey <> "" Then
                        If ValidPaidOption(lPaidOptionId, lPaidKey) = False Then
                        End If
                    Else
                    End If
                Else
                    If lPaidOptionId = 3 Then
                        'ICDTEN
                        If lPaidKey <> "" Then
                            If ValidPaidOption(lPaidOptionId, lPaidKey) = False Then
                            End If
                        Else
                        End If
                    Else
                        If lPaidOptionId = 4 Then
                            'Billing
                            If lPaidKey <> "" Then
                                If ValidPaidOption(lPaidOptionId, lPaidKey) = False Then
                                    'Hide billing menu item
                                    gBillingToolStripMenuItem.Visible = False
                                    gInsuranceBillingToolStripMenuItem.Visible = False
                                    gBillingPatientToolStripMenuItem.Visible = False
                                End If
                            Else
                                'Disable Billing because there is not paid key
                                gBillingToolStripMenuItem.Visible = False
                                gInsuranceBillingToolStripMenuItem.Visible = False
                                gBillingPatientToolStripMenuItem.Visible = False
                            End If
                        End If
                    End If
                End If
            End If

        End While
        dtrPaidOptions.Close()
    End Sub

    Private Function ValidPaidOption(ByVal PaidOptionId As Integer, ByVal PaidKey As String) As Boolean
        Dim lString As String
        Dim lResult As String
        If PaidOptionId = 1 Then
            'Certified
            lString = gWebServiceProviderId.ToString & "Certified@*"
            ' The key is the first 10 characters of CreateHash over the provider id plus a
            ' per-option suffix. A key therefore matches only for this gWebServiceProviderId.
            lResult = CreateHash(lString)
            lResult = lResult.Substring(0, 10)
            If lResult = PaidKey Then
                ' Flags are only ever set to True here. A valid key enables the option, and
                ' nothing in this method turns it off.
                gCertified = True
                Return True
            End If
        Else
            If PaidOptionId = 2 Then
                'Scheduler
                lString = gWebServiceProviderId.ToString & "Scheduler@*"
                lResult = CreateHash(lString)
                lResult = lResult.Substring(0, 10)
                If lResult = PaidKey Then
                    gSchedulerEnabled = True
                    Return True
                End If
            Else
                If PaidOptionId = 3 Then
                    'ICD10
                    lString = gWebServiceProviderId.ToString & "ICD10@*"
                    lResult = CreateHash(lString)
                    lResult = lResult.Substring(0, 10)
                    If lResult = PaidKey Then
                        gICD10Enabled = True
                        Return True
                    End If
                Else
                    If PaidOptionId = 4 Then
                        'Billing
                        lString = gWebServiceProviderId.ToString & "Billing@*"
                        lResult = CreateHash(lString)
                        lResult = lResult.Substring(0, 10)
                        If lResult = PaidKey Then
                            gInsuranceBillingEnabled = True
                            Return True
                        End If
                    End If
                End If
            End If
        End If
        Return False
    End Function

    Private Sub UpdateStatusBar(ByRef conn As SqlClient.SqlConnection)
        Dim tempConn As SqlClient.SqlConnection
        Dim selectedDate As DateTime = Me.dpCal.SelectionStart
        Dim startDate As DateTime

        Dim cancelled As Integer = 0
        Dim missed As Integer = 0
        Dim rescheduled As Integer = 0
        Dim scheduled As Integer = 0

        Dim arrived As Integer = 0
        Dim completed As Integer = 0

        Try

            'create a new conentionw ithout a timeout
            tempConn = New SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")

            tempConn.Open()

            ' Three row sets share the description column. The first counts each status by name.
            ' The second counts every appointment of the day as 'Scheduled', whatever its status.
            ' The third counts as 'Missed' those with no status that ended before
            ' dbo.offsetdate(gTimeOffset). Visit types flagged dont_count_as_appt = 'Y' are left
            ' out of all three. With NOT IN, an appointment whose visit_type_id is null is left
            ' out too.
            Dim sQuery As String = "select count(*), b.description " & _
                                      "from appointments a, appointment_status b " & _
                                      "where a.status_id = b.status_id " & _
                                      "and a.start_dt between '" & selectedDate.ToString("u").Substring(0, 10) & "' and '" & selectedDate.AddDays(1).ToString("u").Substring(0, 10) & "' " & _
                                      "and (not a.visit_type_id IN (select visit_type_id from visit_type where dont_count_as_appt = 'Y')) " & _
                                      "group by b.description " & _
                                      "union all " & _
                                      "select count(*), 'Scheduled' description " & _
                                      "from appointments a " & _
                                      "where a.start_dt between '" & selectedDate.ToString("u").Substring(0, 10) & "' and '" & selectedDate.AddDays(1).ToString("u").Substring(0, 10) & "' " & _
                                      "and (not a.visit_type_id IN (select visit_type_id from visit_type where dont_count_as_appt = 'Y')) " & _
                                      "union all " & _
                                      "select count(*), 'Missed' description " & _
                                      "from appointments a " & _
                                      "where a.end_dt <  dbo.offsetdate(" & gTimeOffset.ToString & ") " & _
                                      "and a.status_id is null " & _
                                      "and a.start_dt between '" & selectedDate.ToString("u").Substring(0, 10) & "' and '" & selectedDate.AddDays(1).ToString("u").Substring(0, 10) & "' " & _
                                      "and (not a.visit_type_id IN (select visit_type_id from visit_type where dont_count_as_appt = 'Y')) "


            Dim dtrAppts As SqlClient.SqlDataReader = dbHelper.ExecuteReader(tempConn, CommandType.Text, sQuery)
            ' If appointment_status also has a description of 'Scheduled' or 'Missed', two rows
            ' share that name. The one read last wins, and UNION ALL without ORDER BY fixes no
            ' order.
            While dtrAppts.Read
                If sNullToEmpty(dtrAppts("description")) = "Arrived" Then
                    arrived = intNullToEmpty(dtrAppts(0))
                End If

                If sNullToEmpty(dtrAppts("description")) = "Completed" Then
                    completed = intNullToEmpty(dtrAppts(0))
                End If

                If sNullToEmpty(dtrAppts("description")) = "Scheduled" Then
                    scheduled = intNullToEmpty(dtrAppts(0))
                End If

                If sNullToEmpty(dtrAppts("description")) = "Missed" Then
                    missed = intNullToEmpty(dtrAppts(0))
                End If

                If sNullToEmpty(dtrAppts("description")) = "Cancelled" Then
                    cancelled = intNullToEmpty(dtrAppts(0))
                End If

                If sNullToEmpty(dtrAppts("description")) = "Rescheduled" Then
                    rescheduled = intNullToEmpty(dtrAppts(0))
                End If

            End While

            dtrAppts.Close()

            lblCheckedInCount.Text = arrived.ToString
            lblCompleteCount.Text = completed.ToString

            ' Scheduled includes cancelled and rescheduled rows, so they are subtracted when
            ' excluded. Example: 20 scheduled, 3 cancelled, 2 rescheduled shows 15.
            lblScheduledCount.Text = If(gExcludeCancelledApptsFromStats, scheduled - cancelled - rescheduled, scheduled.ToString)

            lblMissedCount.Text = missed.ToString

        Catch ex As Exception
            If gSystemDebugLevel > 0 Then
                MessageBox.Show("There was a problem with updating the scheduler status bar.")
                MessageBox.Show(ex.ToString)
            End If

        Finally

            ' tempConn is created here, so it is closed here. Closing it also ends dtrAppts if the
            ' loop threw.
            If tempConn IsNot Nothing Then tempConn.Close()

        End Try

    End Sub


End Class
