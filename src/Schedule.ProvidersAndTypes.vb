' Loads the schedule form's lookup data from the database into the C1Schedule storages, the
' tsCmbProviders toolbar combo and several shared global collections. Each method builds a SQL
' text and runs it on the shared connection gDBConnection1. It then reads the rows with a
' SqlDataReader and, on success, closes that reader before another command uses the connection.
' LoadSchedulerProviders fills the schedule's contacts plus per-provider working hours and
' calendar-sync entries. LoadMMUProvidersCmb fills the combo with providers or service types
' depending on the schedule's grouping, and LoadVisitTypes and LoadStatusTypes fill labels and
' statuses. Failures are caught and reported in two message boxes, a general one and then the
' exception text, and are not rethrown.
Imports System.IO
Imports C1.Win.C1Schedule
Imports C1.C1Schedule
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports swfrmBase.swfrmBase
Imports SchedulerGlobals.globals
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports system.Threading
Imports System.Data
Imports C1.C1Report
Imports SchedulerShared.SharedFunctions
Imports C1.Win.C1FlexGrid

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

#Region "Private Functions"
#Region "Load CMB"

    ''' <summary>
    ''' Rebuilds the schedule's contact list and the per-provider working-day table from the
    ''' providers table, with active providers ahead of inactive ones. For each accepted row it adds
    ''' a Contact keyed by provider_id and records inactive names. It also builds a
    ''' StructProviderWorkDays entry and, when gEnableGoogleSync is set, a SyncProvider entry. Only
    ''' gProviderWorkingDays and the schedule's contacts are cleared here; gInActiveProviderList and
    ''' gSyncProviders are appended to.
    ''' </summary>
    Private Sub LoadSchedulerProviders()
        Dim sqlCommand1 As New SqlCommand()
        Dim dataReader1 As SqlDataReader = Nothing
        Dim lContact As Contact
        Dim sSqlText As String
        Dim iProviderId As Integer
        ' Fixed date prefix joined to each stored time so the text can be converted to a Date and
        ' only its TimeOfDay kept. The date part is discarded, and 01/01/2010 reads the same
        ' whether the culture puts day or month first.
        Dim sTempDate As String = "01/01/2010 "
        Try


            gProviderWorkingDays.Clear()
            Dim tempDate As Date


            ' Multi-office mode selects only active or null-status providers mapped to
            ' gSystemOfficeId, ordered by the mapping's sequence_no. Inactive providers are added
            ' later by a second query that gives them no working-day data. The constant sql_order
            ' keeps the column list in step with the single-office query.
            If gEnableMultiOffice Then
                sSqlText = "select a.provider_id, a.first_name, a.last_name, a.status, a.email_address, "
                sSqlText += " a.monday, a.monday_start_time, a.monday_end_time, a.monday_break_start_time, a.monday_break_end_time, "
                sSqlText += " a.tuesday, a.tuesday_start_time, a.tuesday_end_time, a.tuesday_break_start_time, a.tuesday_break_end_time, "
                sSqlText += " a.wednesday, a.wednesday_start_time, a.wednesday_end_time, a.wednesday_break_start_time, a.wednesday_break_end_time, "
                sSqlText += " a.thursday, a.thursday_start_time, a.thursday_end_time, a.thursday_break_start_time, a.thursday_break_end_time, "
                sSqlText += " a.friday, a.friday_start_time, a.friday_end_time, a.friday_break_start_time, a.friday_break_end_time, "
                sSqlText += " a.saturday, a.saturday_start_time, a.saturday_end_time, a.saturday_break_start_time, a.saturday_break_end_time, "
                sSqlText += " a.sunday, a.sunday_start_time, a.sunday_end_time, a.sunday_break_start_time, a.sunday_break_end_time, 1 sql_order, b.sequence_no seq_no "
                sSqlText += " from office_provider_mapping b, providers a "
                sSqlText += " where b.office_id = @office_id and b.provider_id = a.provider_id and (a.status = 'Active' or a.status is null) "
                sSqlText += " order by sql_order, seq_no ASC "
                sqlCommand1.Parameters.AddWithValue("@office_id", gSystemOfficeId)
            Else
                ' Single-office mode unions active and inactive providers, and the literal
                ' sql_order 1 or 2 makes every active row sort before any inactive row, each group
                ' by seq_no. A status other than Active, null or InActive is returned by neither
                ' part. Both branches share the column order that the ordinal IsDBNull checks
                ' below rely on: 0 provider_id, 1 first_name, 2 last_name, 3 status, 4
                ' email_address, then five columns per weekday starting at 5 for Monday.
                sSqlText = "select provider_id, first_name, last_name, status, email_address, "
                sSqlText += " monday, monday_start_time, monday_end_time, monday_break_start_time, monday_break_end_time, "
                sSqlText += " tuesday, tuesday_start_time, tuesday_end_time, tuesday_break_start_time, tuesday_break_end_time, "
                sSqlText += " wednesday, wednesday_start_time, wednesday_end_time, wednesday_break_start_time, wednesday_break_end_time, "
                sSqlText += " thursday, thursday_start_time, thursday_end_time, thursday_break_start_time, thursday_break_end_time, "
                sSqlText += " friday, friday_start_time, friday_end_time, friday_break_start_time, friday_break_end_time, "
                sSqlText += " saturday, saturday_start_time, saturday_end_time, saturday_break_start_time, saturday_break_end_time, "
                sSqlText += " sunday, sunday_start_time, sunday_end_time, sunday_break_start_time, sunday_break_end_time, 1 sql_order, seq_no "
                sSqlText += " from providers "
                sSqlText += " where (status = 'Active' or status is null) "
                sSqlText += " Union All "
                sSqlText += " select provider_id, first_name, last_name, status, email_address, "
                sSqlText += " monday, monday_start_time, monday_end_time, monday_break_start_time, monday_break_end_time, "
                sSqlText += " tuesday, tuesday_start_time, tuesday_end_time, tuesday_break_start_time, tuesday_break_end_time, "
                sSqlText += " wednesday, wednesday_start_time, wednesday_end_time, wednesday_break_start_time, wednesday_break_end_time, "
                sSqlText += " thursday, thursday_start_time, thursday_end_time, thursday_break_start_time, thursday_break_end_time, "
                sSqlText += " friday, friday_start_time, friday_end_time, friday_break_start_time, friday_break_end_time, "
                sSqlText += " saturday, saturday_start_time, saturday_end_time, saturday_break_start_time, saturday_break_end_time, "
                sSqlText += " sunday, sunday_start_time, sunday_end_time, sunday_break_start_time, sunday_break_end_time, 2 sql_order, seq_no "
                sSqlText += " from providers "
                sSqlText += " where (status = 'InActive') "
                sSqlText += " order by sql_order, seq_no ASC"
            End If


            With sqlCommand1
                .CommandTimeout = 90
                .CommandText = sSqlText
                .Connection = gDBConnection1
                .CommandType = CommandType.Text
            End With

            ' Contacts are cleared before the query runs, so a failed query leaves the schedule
            ' with no contacts, and a reload does not stack entries on old ones.
            C1Schedule1.DataStorage.ContactStorage.Contacts.Clear()
            dataReader1 = sqlCommand1.ExecuteReader()
            While dataReader1.Read()
                Dim lProvider As StructProviderWorkDays
                Dim sSyncCalendarProvider As SyncProvider

                ' Ordinals 1 and 2 are first_name and last_name. A row missing either one is
                ' skipped entirely, so that provider gets no contact, no working-day entry and no
                ' sync entry.
                If Not dataReader1.IsDBNull(1) And Not dataReader1.IsDBNull(2) Then
                    iProviderId = intNullToEmpty(dataReader1.Item("provider_id"))
                    lContact = New Contact(iProviderId)

                    lContact.MenuCaption = sNullToEmpty(dataReader1.Item("last_name")) & ", " & sNullToEmpty(dataReader1.Item("first_name"))
                    C1Schedule1.DataStorage.ContactStorage.Contacts.Add(lContact)

                    ' In multi-office mode this query filters out InActive rows, so this branch is
                    ' only reached in single-office mode; the second loop handles the multi-office
                    ' case.
                    If sNullToEmpty(dataReader1.Item("status")) = "InActive" Then
                        gInActiveProviderList.Add(sNullToEmpty(dataReader1.Item("last_name")) & ", " & sNullToEmpty(dataReader1.Item("first_name")))
                    End If

                    ' A fresh entry per row; days whose flag column is null or holds anything but
                    ' exactly Y keep their default values.
                    lProvider = New StructProviderWorkDays

                    lProvider.ProviderId = iProviderId
                    ' Monday block, ordinals 5 to 9: flag, start, end, break start, break end.
                    ' Example: a monday_start_time of 08:30 becomes the text 01/01/2010 08:30,
                    ' which converts to a Date whose TimeOfDay is 08:30:00.
                    If Not dataReader1.IsDBNull(5) Then
                        If sNullToEmpty(dataReader1.Item("monday")) = "Y" Then
                            lProvider.Monday = True
                            tempDate = sTempDate + dataReader1.Item("monday_start_time")
                            lProvider.MondayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("monday_end_time")
                            lProvider.MondayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(8) Then
                                tempDate = sTempDate + dataReader1.Item("monday_break_start_time")
                                lProvider.MondayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(9) Then
                                tempDate = sTempDate + dataReader1.Item("monday_break_end_time")
                                lProvider.MondayBreakEnd = tempDate.TimeOfDay
                            End If
                            ' A day counts as having no break when either break column is null,
                            ' even if the other one was stored above. So a break start of 12:00
                            ' with a null break end gives MondayBreakStart 12:00 and MondayNoBreak
                            ' True.
                            If dataReader1.IsDBNull(8) Or dataReader1.IsDBNull(9) Then
                                lProvider.MondayNoBreak = True
                            End If
                        End If
                    End If
                    ' Tuesday through Sunday repeat the Monday block, each shifted by five
                    ' ordinals (Tuesday 10 to 14, Wednesday 15 to 19 and so on); only the column
                    ' names and ordinals differ.
                    If Not dataReader1.IsDBNull(10) Then
                        If sNullToEmpty(dataReader1.Item("tuesday")) = "Y" Then
                            lProvider.Tuesday = True
                            tempDate = sTempDate + dataReader1.Item("tuesday_start_time")
                            lProvider.TuesdayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("tuesday_end_time")
                            lProvider.TuesdayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(13) Then
                                tempDate = sTempDate + dataReader1.Item("tuesday_break_start_time")
                                lProvider.TuesdayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(14) Then
                                tempDate = sTempDate + dataReader1.Item("tuesday_break_end_time")
                                lProvider.TuesdayBreakEnd = tempDate.TimeOfDay
                            End If
                            If dataReader1.IsDBNull(13) Or dataReader1.IsDBNull(14) Then
                                lProvider.TuesdayNoBreak = True
                            End If
                        End If
                    End If
                    If Not dataReader1.IsDBNull(15) Then
                        If sNullToEmpty(dataReader1.Item("wednesday")) = "Y" Then
                            lProvider.Wednesday = True
                            tempDate = sTempDate + dataReader1.Item("wednesday_start_time")
                            lProvider.WednesdayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("wednesday_end_time")
                            lProvider.WednesdayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(18) Then
                                tempDate = sTempDate + dataReader1.Item("wednesday_break_start_time")
                                lProvider.WednesdayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(19) Then
                                tempDate = sTempDate + dataReader1.Item("wednesday_break_end_time")
                                lProvider.WednesdayBreakEnd = tempDate.TimeOfDay
                            End If
                            If dataReader1.IsDBNull(18) Or dataReader1.IsDBNull(19) Then
                                lProvider.WednesdayNoBreak = True
                            End If
                        End If
                    End If
                    If Not dataReader1.IsDBNull(20) Then
                        If sNullToEmpty(dataReader1.Item("thursday")) = "Y" Then
                            lProvider.Thursday = True
                            tempDate = sTempDate + dataReader1.Item("thursday_start_time")
                            lProvider.ThursdayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("thursday_end_time")
                            lProvider.ThursdayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(23) Then
                                tempDate = sTempDate + dataReader1.Item("thursday_break_start_time")
                                lProvider.ThursdayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(24) Then
                                tempDate = sTempDate + dataReader1.Item("thursday_break_end_time")
                                lProvider.ThursdayBreakEnd = tempDate.TimeOfDay
                            End If
                            If dataReader1.IsDBNull(23) Or dataReader1.IsDBNull(24) Then
                                lProvider.ThursdayNoBreak = True
                            End If
                        End If
                    End If
                    If Not dataReader1.IsDBNull(25) Then
                        If sNullToEmpty(dataReader1.Item("friday")) = "Y" Then
                            lProvider.Friday = True
                            tempDate = sTempDate + dataReader1.Item("friday_start_time")
                            lProvider.FridayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("friday_end_time")
                            lProvider.FridayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(28) Then
                                tempDate = sTempDate + dataReader1.Item("friday_break_start_time")
                                lProvider.FridayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(29) Then
                                tempDate = sTempDate + dataReader1.Item("friday_break_end_time")
                                lProvider.FridayBreakEnd = tempDate.TimeOfDay
                            End If
                            If dataReader1.IsDBNull(28) Or dataReader1.IsDBNull(29) Then
                                lProvider.FridayNoBreak = True
                            End If
                        End If
                    End If
                    If Not dataReader1.IsDBNull(30) Then
                        If sNullToEmpty(dataReader1.Item("saturday")) = "Y" Then
                            lProvider.Saturday = True
                            tempDate = sTempDate + dataReader1.Item("saturday_start_time")
                            lProvider.SaturdayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("saturday_end_time")
                            lProvider.SaturdayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(33) Then
                                tempDate = sTempDate + dataReader1.Item("saturday_break_start_time")
                                lProvider.SaturdayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(34) Then
                                tempDate = sTempDate + dataReader1.Item("saturday_break_end_time")
                                lProvider.SaturdayBreakEnd = tempDate.TimeOfDay
                            End If
                            If dataReader1.IsDBNull(33) Or dataReader1.IsDBNull(34) Then
                                lProvider.SaturdayNoBreak = True
                            End If
                        End If
                    End If
                    ' Sunday's ordinals 35 to 39 are the last columns read by position; sql_order
                    ' and the sequence column that follow are used only for sorting.
                    If Not dataReader1.IsDBNull(35) Then
                        If sNullToEmpty(dataReader1.Item("sunday")) = "Y" Then
                            lProvider.Sunday = True
                            tempDate = sTempDate + dataReader1.Item("sunday_start_time")
                            lProvider.SundayStartTime = tempDate.TimeOfDay
                            tempDate = sTempDate + dataReader1.Item("sunday_end_time")
                            lProvider.SundayEndTime = tempDate.TimeOfDay
                            If Not dataReader1.IsDBNull(38) Then
                                tempDate = sTempDate + dataReader1.Item("sunday_break_start_time")
                                lProvider.SundayBreakStart = tempDate.TimeOfDay
                            End If
                            If Not dataReader1.IsDBNull(39) Then
                                tempDate = sTempDate + dataReader1.Item("sunday_break_end_time")
                                lProvider.SundayBreakEnd = tempDate.TimeOfDay
                            End If
                            If dataReader1.IsDBNull(38) Or dataReader1.IsDBNull(39) Then
                                lProvider.SundayNoBreak = True
                            End If
                        End If
                    End If
                    ' The table is keyed by provider id and was cleared at the start of the
                    ' method, so each reload fills it from empty.
                    gProviderWorkingDays.Add(iProviderId, lProvider)

                    ' Sync eligibility depends on a file under gAccessTokenPath whose name ends
                    ' with the provider's email, searched in every subfolder. For example, an
                    ' email X matches any file named with the pattern *X.
                    If gEnableGoogleSync Then

                        sSyncCalendarProvider = New SyncProvider
                        sSyncCalendarProvider.Email = sNullToEmpty(dataReader1.Item("email_address"))
                        sSyncCalendarProvider.ProviderId = intNullToEmpty(dataReader1.Item("provider_id"))
                        If sSyncCalendarProvider.Email <> "" Then
                            Dim CStatus() As String = Nothing
                            If Directory.Exists(gAccessTokenPath) Then
                                CStatus = Directory.GetFiles(gAccessTokenPath, "*" & sSyncCalendarProvider.Email, SearchOption.AllDirectories)
                            End If

                            ' A missing folder leaves CStatus Nothing and gives bCanSync False. An
                            ' existing folder with no matching file leaves bCanSync at whatever
                            ' New SyncProvider set.
                            If CStatus IsNot Nothing Then
                                If CStatus.Length > 0 Then
                                    sSyncCalendarProvider.bCanSync = True
                                End If
                            Else
                                sSyncCalendarProvider.bCanSync = False
                            End If
                        Else
                            ' Providers with an empty email are still added to gSyncProviders,
                            ' marked as unable to sync.
                            sSyncCalendarProvider.bCanSync = False
                        End If
                        gSyncProviders.Add(sSyncCalendarProvider)
                    End If
                End If
            End While
            ' Closed before the optional second query, which uses the same connection.
            dataReader1.Close()

            ' Multi-office mode then adds inactive providers from every office, with no
            ' working-day entry. Email is selected as an empty literal, so their sync entries
            ' always take the bCanSync False path.
            If gEnableMultiOffice Then
                sSqlText = " Select provider_id, first_name,last_name, status, '' email_address "
                sSqlText += " from providers "
                sSqlText += " where status = 'InActive' "
                sSqlText += " order by seq_no ASC "

                dataReader1 = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSqlText)

                While dataReader1.Read()
                    Dim sSyncCalendarProvider As SyncProvider

                    ' Same name check as the first loop; in this result, ordinals 1 and 2 are
                    ' again first_name and last_name.
                    If Not dataReader1.IsDBNull(1) And Not dataReader1.IsDBNull(2) Then
                        lContact = New Contact(CInt(dataReader1.Item("provider_id")))
                        lContact.MenuCaption = sNullToEmpty(dataReader1.Item("last_name")) & ", " & sNullToEmpty(dataReader1.Item("first_name"))
                        C1Schedule1.DataStorage.ContactStorage.Contacts.Add(lContact)
                        If sNullToEmpty(dataReader1.Item("status")) = "InActive" Then
                            gInActiveProviderList.Add(sNullToEmpty(dataReader1.Item("last_name")) & ", " & sNullToEmpty(dataReader1.Item("first_name")))
                        End If
                        If gEnableGoogleSync Then
                            sSyncCalendarProvider = New SyncProvider
                            sSyncCalendarProvider.Email = sNullToEmpty(dataReader1.Item("email_address"))
                            sSyncCalendarProvider.ProviderId = intNullToEmpty(dataReader1.Item("provider_id"))
                            If sSyncCalendarProvider.Email <> "" Then
                                Dim CStatus() As String = Nothing
                                If Directory.Exists(gAccessTokenPath) Then
                                    CStatus = Directory.GetFiles(gAccessTokenPath, "*" & sSyncCalendarProvider.Email, SearchOption.AllDirectories)
                                End If

                                If CStatus IsNot Nothing Then
                                    If CStatus.Length > 0 Then
                                        sSyncCalendarProvider.bCanSync = True
                                    End If
                                Else
                                    sSyncCalendarProvider.bCanSync = False
                                End If
                            Else
                                sSyncCalendarProvider.bCanSync = False
                            End If
                            gSyncProviders.Add(sSyncCalendarProvider)
                        End If
                    End If
                End While
                dataReader1.Close()

            End If

            sqlCommand1.Parameters.Clear()

        Catch ex As Exception
            ' On failure, an open reader is closed so the shared connection can serve later
            ' commands. A general message is shown first and then the full exception text.
            If dataReader1 IsNot Nothing AndAlso Not dataReader1.IsClosed Then
                dataReader1.Close()
            End If
            MessageBox.Show("There was a problem loading scheduler providers. Please contact support to resolve this issue.")
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Refills tsCmbProviders according to C1Schedule1.GroupBy. When grouped by Contact it lists
    ''' providers; otherwise it lists active service types. Each item is wrapped in a Contact whose
    ''' key is the row id and whose MenuCaption is the text shown, and a blank entry keyed -1 is
    ''' appended after the rows.
    ''' </summary>
    Private Sub LoadMMUProvidersCmb()

        Dim sqlCommand1 As New SqlCommand()
        Dim sSqlText As String
        Dim sWhere As String

        Dim dataReader1 As SqlDataReader
        Try
            sWhere = " and provider_id in (select provider_id from office_provider_mapping where office_id = " & gSystemOfficeId.ToString & ") "
            tsCmbProviders.Items.Clear()

            If C1Schedule1.GroupBy = "Contact" Then
                If gEnableMultiOffice Then
                    ' The first, unnamed column is 1 for active rows and 2 for inactive ones.
                    ' Order by 1,5 sorts by that column and then by sequence, so active providers
                    ' mapped to this office come before all inactive providers, which are not
                    ' filtered by office.
                    sSqlText = "select 1, a.provider_id, a.first_name, a.last_name, b.sequence_no from providers a, office_provider_mapping b  where (a.status='Active' or a.status is null) and b.provider_id=a.provider_id and b.office_id= @office_id  union all  select 2,provider_id, first_name,last_name, seq_no from providers where status='InActive'  order by 1,5 "
                    sqlCommand1.Parameters.AddWithValue("@office_id", gSystemOfficeId)
                Else
                    ' Same two-group order without the office mapping: active or null-status
                    ' providers first, then InActive ones, each by seq_no.
                    sSqlText = "select 1,provider_id, first_name, last_name, seq_no from providers where (status='Active' or status is null)  union all  select 2,provider_id, first_name, last_name, seq_no from providers where status='InActive'  order by 1, 5"
                End If
            Else
                ' Service types are sorted alphabetically by description, with no active/inactive
                ' grouping.
                sSqlText = "select service_type_id, description from service_type where (status='Active' or status is null) order by description"
            End If


            With sqlCommand1
                .CommandTimeout = 90
                .CommandText = sSqlText
                .Connection = gDBConnection1
                .CommandType = System.Data.CommandType.Text
            End With

            dataReader1 = sqlCommand1.ExecuteReader()
            Dim lContact As Contact
            While dataReader1.Read()
                If C1Schedule1.GroupBy = "Contact" Then
                    ' In the provider result the ordinals are 0 for the group constant, 1 for
                    ' provider_id, 2 for first_name and 3 for last_name. So this check tests
                    ' provider_id and first_name rather than both names.
                    If Not dataReader1.IsDBNull(1) And Not dataReader1.IsDBNull(2) Then
                        lContact = New Contact(CInt(dataReader1.Item("provider_id")))
                        lContact.MenuCaption = sNullToEmpty(dataReader1.Item("last_name")) & ", " & sNullToEmpty(dataReader1.Item("first_name"))
                        tsCmbProviders.Items.Add(lContact)
                    End If
                Else
                    If Not dataReader1.IsDBNull(0) Then
                        ' Service types reuse Contact as the combo item type, with service_type_id
                        ' as the key and the description as the caption.
                        lContact = New Contact(CInt(dataReader1.Item("service_type_id")))
                        lContact.MenuCaption = sNullToEmpty(dataReader1.Item("description"))
                        tsCmbProviders.Items.Add(lContact)
                    End If
                End If

            End While
            dataReader1.Close()

            ' On success the key -1 entry with an empty caption is added after all rows, so it is
            ' the last item even when the query returned nothing.
            lContact = New Contact(-1)
            lContact.MenuCaption = ""
            tsCmbProviders.Items.Add(lContact)

            sqlCommand1.Parameters.Clear()

        Catch ex As Exception
            MessageBox.Show("ERROR!! Failed to reload providers Selection Box.")
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the schedule's labels with active visit types in seq_no order; the query leaves out
    ''' visit_type_id zero and below. The ids of visit types whose dont_check_in is Y are added to
    ''' gVisitTypesIgnored.
    ''' </summary>
    Private Sub LoadVisitTypes()
        Dim sqlCommand1 As New SqlCommand()
        Dim dataReader1 As SqlDataReader
        Dim sSqlText As String
        Dim oRandom As Random = New Random()
        Dim iVisitTypeId As Integer


        Try
            sSqlText = "select visit_type_id, description, visit_type_color, dont_check_in from visit_type where status='Active' and visit_type_id > 0 order by seq_no ASC"


            With sqlCommand1
                .CommandTimeout = 90
                .CommandText = sSqlText
                .Connection = gDBConnection1
                .CommandType = System.Data.CommandType.Text
            End With


            ' Labels are cleared before the query runs, so a failed query leaves the schedule with
            ' no labels.
            C1Schedule1.DataStorage.LabelStorage.Labels.Clear()
            dataReader1 = sqlCommand1.ExecuteReader()

            While dataReader1.Read()

                iVisitTypeId = dataReader1.Item("visit_type_id")
                Dim lLabel As New C1.C1Schedule.Label(iVisitTypeId)
                lLabel.Text = sNullToEmpty(dataReader1.Item("description"))
                ' The stored color is a name. Color.FromName returns the matching known color,
                ' such as LightBlue, and for an unknown name returns a color whose ARGB components
                ' are all zero.
                lLabel.Color = System.Drawing.Color.FromName(sNullToEmpty(dataReader1.Item("visit_type_color")))
                C1Schedule1.DataStorage.LabelStorage.Labels.Add(lLabel)
                ' Only exactly Y marks a visit type as ignored; null or any other value leaves it
                ' out of gVisitTypesIgnored.
                If sNullToEmpty(dataReader1.Item("dont_check_in")) = "Y" Then
                    gVisitTypesIgnored.Add(iVisitTypeId)
                End If
            End While
            dataReader1.Close()

            sqlCommand1.Parameters.Clear()


        Catch ex As Exception
            MessageBox.Show("ERROR!! Failed to load visit types.")
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the schedule's statuses with every row of appointment_status, with no status filter
    ''' or ordering. Each status is keyed by status_id and takes the description as its text.
    ''' </summary>
    Private Sub LoadStatusTypes()
        Dim dataReader1 As SqlDataReader
        Dim sSqlText As String

        Try
            sSqlText = "select status_id, description from appointment_status"

            dataReader1 = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSqlText)

            ' Statuses are cleared only after the query has returned a reader, so a failed query
            ' leaves the previous statuses in place.
            C1Schedule1.DataStorage.StatusStorage.Statuses.Clear()

            While dataReader1.Read()

                Dim lStatus As New C1.C1Schedule.Status(intNullToEmpty(dataReader1.Item("status_id")))

                lStatus.Text = sNullToEmpty(dataReader1.Item("description"))
                C1Schedule1.DataStorage.StatusStorage.Statuses.Add(lStatus)

            End While
            dataReader1.Close()

        Catch ex As Exception
            MessageBox.Show("ERROR!! Failed to load status types.")
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

#End Region


#End Region

End Class
