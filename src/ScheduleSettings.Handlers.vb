' Event handlers and helpers for a scheduler settings form. They save the send-reminders choice to
' the application config file, keep groups of radio buttons exclusive, fill the CPT category list,
' and queue appointments for Google sync. They also pick or clear a miscellaneous patient profile
' and manage the panel display options grid. LoadPanelOptions reads the panel columns in seq_no
' order and checks each one from either the database or the aPanelOptionMapping dictionary;
' bLoadComplete decides which source is used. The up and down buttons swap seq_no values in the
' database and then call LoadPanelOptions again. AfterEdit writes checkbox changes into the
' dictionary, so those changes survive the reload.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid


Imports Melralin.Solutions.swdbhelper
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.chirowrite.patient
Imports SchedulerGlobals
Imports System.Xml

Partial Public Class ScheduleSettings
    Inherits Melralin.Solutions.swfrmStandardSave.swfrmStandardSave

#Region "Private Declarations"

#End Region

#Region " Check XML file and updates if necisary."
    ''' <summary>
    ''' Loads the config file by a relative name, so it resolves against the current working
    ''' directory. The flag is applied in memory before the save, so globals.gSendReminders reflects
    ''' the checkbox even when writing the file fails.
    ''' </summary>
    Private Sub IsSendingReminders()
        Dim configXml As New XmlDocument()
        configXml.Load("chirowrite.exe.config")
        ' When no appSettings entry has the key ThisMachineSendReminders, one is created with
        ' value "N" so that the lookup below always finds a node.
        If configXml.SelectSingleNode("configuration/appSettings/add[@key = 'ThisMachineSendReminders']") Is Nothing Then
            Dim xeRoot As XmlNode = configXml.SelectSingleNode("//configuration/appSettings")
            Dim xeNewElement As XmlElement = configXml.CreateElement("add")
            xeNewElement.SetAttribute("key", "ThisMachineSendReminders")
            xeNewElement.SetAttribute("value", "N")
            xeRoot.AppendChild(xeNewElement)
        End If
        ' This second lookup finds either the existing entry or the one just appended, and only
        ' its value attribute is changed.
        Dim node As XmlAttribute = configXml.SelectSingleNode("configuration/appSettings/add[@key = 'ThisMachineSendReminders']").Attributes("value")
        If cbSendScheduleReminders.Checked Then
            node.Value = "Y"
            globals.gSendReminders = True
        Else
            node.Value = "N"
            globals.gSendReminders = False
        End If
        ' A save failure is reported in two message boxes, the generic text first and then the
        ' full exception text, and nothing is retried.
        Try
            configXml.Save("chirowrite.exe.config")
        Catch ex As Exception
            MessageBox.Show("An error has occurred when trying to update the application’s configuration settings. This can be due to the current user not having certain permission rights on this computer.  Contact technical support for any further questions.")
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
#End Region

#Region " Radio Button Check Changed "
    ''' <summary>
    ''' Each of these three handlers clears the other two buttons when its own becomes checked.
    ''' Clearing them fires their handlers with Checked False, which do nothing, so the chain stops
    ''' there.
    ''' </summary>
    Private Sub rbAlways_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAlways.CheckedChanged
        If rbAlways.Checked Then
            Me.rbNever.Checked = False
            Me.rbNoteOnly.Checked = False
        End If
    End Sub
    Private Sub rbNoteOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNoteOnly.CheckedChanged
        If rbNoteOnly.Checked Then
            Me.rbNever.Checked = False
            Me.rbAlways.Checked = False
        End If
    End Sub
    Private Sub rbNever_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNever.CheckedChanged
        If rbNever.Checked Then
            Me.rbAlways.Checked = False
            Me.rbNoteOnly.Checked = False
        End If
    End Sub
#End Region

#Region " Load Categories "
    ''' <summary>
    ''' Fills CategoryId and cmbCategories in step, so a combo index maps to the CategoryId entry at
    ''' the same position. The default category is preselected when its id matches a row.
    ''' </summary>
    Private Sub LoadCategories()
        Dim i As Integer
        Dim iSelectedIndex As Integer = -1
        Dim dr As SqlDataReader
        Dim sSQL As String = "select category_id, description from categories where cat_type = 'CPT' order by sequence_no"

        dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sSQL)
        While dr.Read()
            Me.CategoryId.Add(dr(0))
            Me.cmbCategories.Items.Add(swglobals.sNullToEmpty(dr(1)))
            ' A default id of zero or less means no default, so nothing is preselected. Example: a
            ' default of 7 found on the third row gives i = 2 and SelectedIndex 2.
            If swglobals.gDefaultChargesCategoryId > 0 Then
                If swglobals.gDefaultChargesCategoryId = swglobals.intNullToEmpty(dr(0)) Then
                    iSelectedIndex = i
                End If
            End If
            i += 1
        End While
        dr.Close()
        ' The blank item sits after all categories and has no CategoryId entry; its index equals
        ' the number of categories read.
        Me.cmbCategories.Items.Add("")              ' Add a blank at end of category list to allow  item to be de-selected.
        If iSelectedIndex <> -1 Then
            Me.cmbCategories.SelectedIndex = iSelectedIndex
        End If

    End Sub
#End Region

#Region " Button Clicks "

    Private Sub pbSync_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbSync.Click
        ' Starts a sync run only when sync is enabled and no run is active; otherwise the user
        ' only gets the information box.
        If swglobals.gEnableGoogleSync And gGoogleSyncIsActive = False Then
            RunGoogleSyncQueue()
        Else
            MessageBox.Show("Sorry but Google Sync is either now in the middle of syncing or the feature is not yet enabled.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Queues every appointment that starts after the offset-adjusted current time and is not
    ''' already in google_sync_queue, joined to its provider's email. Appointments with status 3 or
    ''' 4 are skipped; those with a null status are included.
    ''' </summary>
    Private Sub pbSyncFutureAppointments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbSyncFutureAppointments.Click
        If MessageBox.Show("This feature of Google Sync is usually ran on first install of the Google feature. Would you like to continue?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Dim dr As SqlClient.SqlDataReader = Nothing
            Dim sSQL As String
            Try
                ' Four parallel lists are filled in reader order, so the same index identifies one
                ' appointment across all of them.
                Dim AppointmentIDs As New ArrayList
                Dim StartDates As New ArrayList
                Dim EndDates As New ArrayList
                Dim ProviderEmails As New ArrayList

                Dim GoogleEventID, EmailAddress, StartDate, EndDate As String
                Dim idx As Integer = 0

                sSQL = "select a.appointment_id, a.start_dt, a.end_dt, p.email_address "
                sSQL += "from appointments a, providers p "
                sSQL = sSQL & "where a.start_dt > dbo.offsetdate(" & gTimeOffset.ToString & ") and a.provider_id = p.provider_id "
                sSQL += "and not a.appointment_id IN (select appointment_id from google_sync_queue) "
                sSQL += " and (a.status_id is null OR a.status_id NOT IN (3, 4)) "

                dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sSQL)

                While dr.Read
                    AppointmentIDs.Add(intNullToEmpty(dr("appointment_id")).ToString)
                    ' The pattern mixes a 24-hour HH with the tt designator, so 2:30 PM becomes
                    ' "14:30:00 PM" in the time part.
                    StartDates.Add(dtNullToEmpty(dr("start_dt")).ToString("yyyy/MM/dd HH:mm:ss tt"))
                    EndDates.Add(dtNullToEmpty(dr("end_dt")).ToString("yyyy/MM/dd HH:mm:ss tt"))
                    ProviderEmails.Add(sNullToEmpty(dr("email_address")))
                End While
                dr.Close()

                If AppointmentIDs.Count > 0 Then
                    ' The loop variable ID is not read; idx walks the four lists together, and the
                    ' appointment id is passed as the event id argument.
                    For Each ID As String In AppointmentIDs
                        GoogleEventID = AppointmentIDs(idx)
                        EmailAddress = ProviderEmails(idx)
                        StartDate = StartDates(idx)
                        EndDate = EndDates(idx)

                        QueueGoogleSyncAdd(EmailAddress, GoogleEventID, StartDate, EndDate)

                        idx += 1
                    Next
                End If
            Catch ex As Exception
                ' The error details are shown only with a debug level above 0, and any
                ' appointments queued before the error stay queued.
                MessageBox.Show("An error occured when trying to sync future appointments. Error G0129")
                If gSystemDebugLevel > 0 Then
                    MessageBox.Show(ex.ToString)
                End If
            Finally
                ' Closes the reader when an exception was thrown before the normal Close inside
                ' the Try.
                If dr IsNot Nothing Then
                    If Not dr.IsClosed Then
                        dr.Close()
                    End If

                End If
            End Try
        Else
            ' Answering No leaves without touching the database.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the search dialog modally with argument 3. Its PatientReferral event calls
    ''' PatientSearched with the chosen id and name.
    ''' </summary>
    Private Sub pbPatientSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbPatientSearch.Click
        Dim Frm As PatientSearch = New PatientSearch(3)

        Frm.StartPosition = FormStartPosition.CenterScreen
        AddHandler Frm.PatientReferral, AddressOf Me.PatientSearched
        Frm.TopMost = False
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stores the selected patient as the miscellaneous profile, keeping the id and the displayed
    ''' name together.
    ''' </summary>
    Private Sub PatientSearched(ByVal PatientId As Integer, ByVal PatientName As String)

        MiscPatientId = PatientId
        Me.txtMiscPatientName.Text = PatientName

    End Sub

    ''' <summary>
    ''' On confirmation, sets the id to 0 and blanks the name; no Handles clause is attached to this
    ''' method.
    ''' </summary>
    Private Sub pbRemoveMiscPatient_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If MessageBox.Show("Are you sure you wish to remove this miscellaneous profile for miscellaneous purchases?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            MiscPatientId = 0
            Me.txtMiscPatientName.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid rows from scheduler_panel_seq. Grid column 0 holds the check, 1 the
    ''' description, 2 col_name and 3 seq_no; the other handlers read the latter two by name.
    ''' </summary>
    Private Sub LoadPanelOptions()

        Dim dr As SqlDataReader = Nothing
        Dim drInner As SqlDataReader = Nothing
        Dim sPanelColumns As String
        Dim iOfficeId As String = gSystemOfficeId.ToString
        Dim row As C1.Win.C1FlexGrid.Row
        Try
            ' On the first load the dictionary is emptied and rebuilt from the database. Later
            ' loads keep it and take check states from it, so unsaved checkbox edits survive a
            ' reorder.
            If bLoadComplete = False Then                                           'Clear mapping dictionary so that it doesn't get reinitialized when loading from setting page and anchors to respective treeView settings when loading form.
                aPanelOptionMapping.Clear()
            End If
            ' Removes every row except row 0, the header.
            fgPanelInformation.Rows.RemoveRange(1, fgPanelInformation.Rows.Count - 1)
            sPanelColumns = "select description, col_name, seq_no from scheduler_panel_seq " & _
                          " order by seq_no "
            dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sPanelColumns)
            While (dr.Read)
                ' Each col_name from scheduler_panel_seq is used as a column name to select from
                ' scheduler_settings, with the office filter added when multi-office is on.
                Dim sSQL As String = "select " & sNullToEmpty(dr("col_name")) & " from scheduler_settings "
                If gEnableMultiOffice Then
                    sSQL &= " where office_id=" & iOfficeId & " "
                End If
                ' Uses the second connection because the outer reader still holds the first
                ' connection open.
                drInner = dbHelper.ExecuteReader(swglobals.gDBConnection2, CommandType.Text, sSQL)
                ' A panel column gets a grid row only when scheduler_settings returns a row;
                ' otherwise it is skipped.
                If drInner.Read Then
                    row = fgPanelInformation.Rows.Add
                    If bLoadComplete Then               'Loading from settings page, based on treeview check anchor and the check box in the c1flex grid.
                        ' Item throws when col_name has no dictionary entry. The Catch then stops
                        ' the load, leaving only the rows added so far, with a message only at a
                        ' debug level above 0.
                        If aPanelOptionMapping.Item(sNullToEmpty(dr("col_name"))) = True Then
                            row(0) = True
                        End If
                    Else                'Loading initially from database.
                        ' Only the value "Y" counts as checked; any other value, including null,
                        ' maps to False.
                        If sNullToEmpty(drInner(0)) = "Y" Then
                            row(0) = True
                            ' Add throws on a col_name that appears twice, which also ends the
                            ' load through the Catch.
                            aPanelOptionMapping.Add(sNullToEmpty(dr("col_name")), True)
                        Else
                            aPanelOptionMapping.Add(sNullToEmpty(dr("col_name")), False)
                        End If
                    End If
                    row(1) = sNullToEmpty(dr("description"))
                    row(2) = sNullToEmpty(dr("col_name"))
                    row(3) = intNullToEmpty(dr("seq_no"))
                    fgPanelInformation.Styles.Normal.WordWrap = True
                    fgPanelInformation.AutoSizeRows()
                End If
                drInner.Close()
            End While


            dr.Close()
        Catch ex As Exception
            If gSystemDebugLevel > 0 Then
                MessageBox.Show("An error occured when trying to load panel display settings.")
                MessageBox.Show(ex.ToString)
            End If
        Finally
            If dr IsNot Nothing Then
                If Not dr.IsClosed Then
                    dr.Close()
                End If
            End If

            If drInner IsNot Nothing Then
                If Not drInner.IsClosed Then
                    drInner.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected panel column one place up by swapping its seq_no with the row above, then
    ''' reloads and reselects it. Example: row 3 with seq 30 and row 2 with seq 20 become 20 and 30,
    ''' and row 2 is selected.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If fgPanelInformation.Rows.Count > 0 Then
            If fgPanelInformation.RowSel > 0 Then
                Dim iCurrRowIdx As Integer
                Dim sCurrElem, sPrevElem As String

                Dim iCurrSeqNo, iPrevSeqNo As Integer
                iCurrRowIdx = fgPanelInformation.Row

                sCurrElem = fgPanelInformation.Item(iCurrRowIdx, "col_name")
                ' Row 1 is the first data row because row 0 is the header, so it cannot move up.
                If iCurrRowIdx = 1 Then Exit Sub            'If first row do nothing.
                sPrevElem = fgPanelInformation.Item(iCurrRowIdx - 1, "col_name")
                iCurrSeqNo = fgPanelInformation.Item(iCurrRowIdx, "seq_no")
                iPrevSeqNo = fgPanelInformation.Item(iCurrRowIdx - 1, "seq_no")
                '*********** INITIAL BACKEND UPDATES SO WE CAN DO THIS MORE QUICKLY WITHOUT CALL TO REFRESH ***********
                Dim sUpdateSql As String
                Try
                    'First update row being placed up a spot with the sequence of row it's replacing.
                    sUpdateSql = "update scheduler_panel_seq set seq_no = " & iPrevSeqNo.ToString & " where col_name = '" & sCurrElem.ToString.Replace("'", "''") & "' "
                    dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sUpdateSql)
                    'Then update row being pushed down a spot with the sequence of row it's replacing.
                    sUpdateSql = "update scheduler_panel_seq set seq_no = " & iCurrSeqNo.ToString & "where col_name = '" & sPrevElem.ToString.Replace("'", "''") & "' "
                    dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sUpdateSql)
                Catch ex As Exception
                    swglobals.GlobalErrorHandler(ex)
                End Try
                ' The grid is rebuilt from the database regardless of whether the updates
                ' succeeded, so it always shows the stored order.
                LoadPanelOptions()
                Me.fgPanelInformation.Focus()
                fgPanelInformation.Row = iCurrRowIdx - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors btnUp_Click with the row below: the selected row takes the next row's seq_no, the
    ''' next row takes the selected row's seq_no, and after the reload the selection follows the
    ''' moved row down.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If fgPanelInformation.Rows.Count > 0 Then
            If fgPanelInformation.RowSel > 0 Then
                Dim iCurrRowIdx As Integer
                Dim sCurrElem, sNextElem As String

                Dim iCurrSeqNo, iNextSeqNo As Integer
                iCurrRowIdx = fgPanelInformation.Row

                sCurrElem = fgPanelInformation.Item(iCurrRowIdx, "col_name")
                ' The last data row is Rows.Count - 1, since row 0 is the header.
                If iCurrRowIdx = fgPanelInformation.Rows.Count - 1 Then Exit Sub            'If last row do nothing.
                sNextElem = fgPanelInformation.Item(iCurrRowIdx + 1, "col_name")
                iCurrSeqNo = fgPanelInformation.Item(iCurrRowIdx, "seq_no")
                iNextSeqNo = fgPanelInformation.Item(iCurrRowIdx + 1, "seq_no")
                '*********** INITIAL BACKEND UPDATES SO WE CAN DO THIS MORE QUICKLY WITHOUT CALL TO REFRESH ***********
                Dim sUpdateSql As String
                Try
                    'First update row being placed down a spot with the sequence of row it's replacing.
                    sUpdateSql = "update scheduler_panel_seq set seq_no = " & iNextSeqNo.ToString & " where col_name = '" & sCurrElem.ToString.Replace("'", "''") & "' "
                    dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sUpdateSql)
                    'Then update row being pushed up a spot with the sequence of row it's replacing.
                    sUpdateSql = "update scheduler_panel_seq set seq_no = " & iCurrSeqNo.ToString & " where col_name = '" & sNextElem.ToString.Replace("'", "''") & "' "
                    dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sUpdateSql)
                Catch ex As Exception
                    swglobals.GlobalErrorHandler(ex)
                End Try
                LoadPanelOptions()
                Me.fgPanelInformation.Focus()
                fgPanelInformation.Row = iCurrRowIdx + 1
            End If
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Copies a checkbox edit from grid column 0 into the dictionary, keyed by the row's col_name.
    ''' Edits are ignored until the form has finished loading.
    ''' </summary>
    Private Sub fgPanelInformation_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPanelInformation.AfterEdit


        If bLoadComplete Then
            If e.Col = 0 Then
                Dim ReportPrefixOption As String
                Dim ReportPrefixOptionValue As Boolean
                Try

                    ReportPrefixOption = fgPanelInformation.Item(e.Row, "col_name")
                    ' TryGetValue only tests that the key exists; the value it returns is
                    ' overwritten at once with the grid's check state.
                    If aPanelOptionMapping.TryGetValue(ReportPrefixOption, ReportPrefixOptionValue) Then
                        ReportPrefixOptionValue = fgPanelInformation.Item(e.Row, "check_box")
                        aPanelOptionMapping.Item(ReportPrefixOption) = ReportPrefixOptionValue
                    End If
                Catch ex As Exception                                               'This shouldn't ever happen but if it does throw an error.
                    GlobalErrorHandler(ex)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' These two birthday handlers keep the pair exclusive: checking one clears the other.
    ''' </summary>
    Private Sub rbBdayAppointmentDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBdayAppointmentDate.CheckedChanged
        If rbBdayAppointmentDate.Checked = True Then
            Me.rbBdayTodaysDay.Checked = False
        End If
    End Sub

    Private Sub rbBdayTodaysDay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBdayTodaysDay.CheckedChanged
        If rbBdayTodaysDay.Checked = True Then
            Me.rbBdayAppointmentDate.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Disables the four link controls while the birthdays tab is selected and enables them on any
    ''' other tab. Tabs are matched by comparing TabIndex values.
    ''' </summary>
    Private Sub C1TextDockingTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TextDockingTab.SelectedIndexChanged
        If bLoadComplete Then
            If C1TextDockingTab.SelectedTab.TabIndex = tpBirthdays.TabIndex Then
                LnkOfficeName.Enabled = False
                LnkProvider.Enabled = False
                LnkServiceType.Enabled = False
                LnkAppointmentDate.Enabled = False
            Else
                LnkOfficeName.Enabled = True
                LnkProvider.Enabled = True
                LnkServiceType.Enabled = True
                LnkAppointmentDate.Enabled = True
            End If
        End If
    End Sub
End Class
