' Handles the events of a schedule control and a month calendar on the scheduling form, and counts
' the visits made under a case. A right-click on an empty slot is checked against the weekday's
' global hours, break and holiday list before the custom popup menu is shown. Each time slot is
' shaded in layers: working hours, provider overrides, custom time blocks, then holidays.
' MouseDown stops the refresh timer and clears gReloadData, and MouseUp restarts both, so a
' periodic reload never runs during a drag. Timer ticks and selection changes reload appointments
' for the selected date range. GetVisitCount calls GetVisitCountFromStartDate whenever the case
' has a count start date set.
Imports System.Data.SqlClient
Imports C1.C1Schedule
Imports C1.Win.C1Schedule
Imports melralin.solutions.globals
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports SchedulerGlobals.globals

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form


#Region "Count the number of nursing visits in authorized period"

    ''' <summary>
    ''' Returns the visit count through the ByRef string VisitCount. The local tmpVC is written to
    ''' it at the end, so a CaseId of zero or less, or a case with no joined visit rows, comes back
    ''' as "0".
    ''' </summary>
    Private Sub GetVisitCount(ByVal CaseId As Int32, ByRef VisitCount As String)

        Dim rdr As SqlClient.SqlDataReader
        Dim strSQLSelect4 As String
        Dim tmpVC As Integer = 0

        If CaseId > 0 Then

            Dim start_visit_count_at As Integer
            Dim visit_count_start_dt As DateTime

            ' The inner join with visits means a case with no matching visits returns no rows.
            ' Ordinal 2 is min(b.visit_date), which the IsDBNull(2) test below reads.
            strSQLSelect4 = "select count(*) cnt, start_visit_count_at, " & _
                "min(b.visit_date) visit_date, " & _
                "max(b.visit_date) max_date, " & _
                "visit_count_start_dt  " & _
                "from cases a, visits b " & _
                "where a.case_id = b.case_id " & _
                "And a.patient_id = b.patient_id " & _
                "And a.case_id = " & CaseId.ToString & _
                " group by a.case_id, start_visit_count_at, visit_count_start_dt "

            rdr = dbHelper.ExecuteReader(swglobals.gDBConnection4, CommandType.Text, strSQLSelect4)

            ' Each row overwrites tmpVC, so if the grouping yields several rows, the last one read
            ' decides the result.
            Do While rdr.Read
                ' A single joined row with a null earliest visit date counts as zero visits. Both
                ' operands are evaluated because VB's And does not short-circuit.
                If intNullToEmpty(rdr("cnt")) = 1 And rdr.IsDBNull(2) Then
                    tmpVC = 0
                Else
                    ' A count start date whose "u" text begins with 0001-01-01, the date part of
                    ' DateTime.MinValue, is treated as not set. Any other date switches to
                    ' counting only visits on or after that date.
                    visit_count_start_dt = dtNullToEmpty(rdr("visit_count_start_dt"))
                    'don't consider visit date
                    If Not visit_count_start_dt.ToString("u").Substring(0, 10) = "0001-01-01" Then
                        ' This path ignores start_visit_count_at entirely; only visits dated on or
                        ' after the start date are counted.
                        tmpVC = GetVisitCountFromStartDate(CaseId)

                    Else
                        ' visit count start date not set
                        ' start visit count on first visit made within period
                        VisitCount = intNullToEmpty(rdr("cnt"))

                        ' if visit_date = 3 and start_visit_count_at = 1, the visit_date is already included in cnt.
                        ' To avoid duplicate counting, visit date count should start at visit_date -1.
                        start_visit_count_at = intNullToEmpty(rdr("start_visit_count_at"))
                        ' (-1) reduce visit date by 1 if it not less than one. If visit is scheduled for current day
                        ' it will be included in count
                        If start_visit_count_at > 0 Then start_visit_count_at -= 1

                        ' VisitCount briefly holds cnt as text here. Worked example: cnt = 5 and
                        ' start_visit_count_at = 3, decremented to 2, gives tmpVC = 7. With
                        ' start_visit_count_at = 0 no decrement happens, so the result is 5.
                        tmpVC = CDbl(VisitCount) + start_visit_count_at

                    End If

                End If

            Loop

            rdr.Close()

        End If

        ' Converts the Integer to its decimal text, replacing the interim cnt value written inside
        ' the loop.
        VisitCount = tmpVC


    End Sub

    ''' <summary>
    ''' Counts the rows of the cases/visits/patient join whose visit_date is on or after the case's
    ''' count start date by stepping through the reader one row at a time. The selected columns are
    ''' never read. It uses TmpConnection because its caller still has a reader open on
    ''' gDBConnection4 when it calls this.
    ''' </summary>
    Private Function GetVisitCountFromStartDate(ByVal CaseId As Int32) As Integer
        Dim strSQLSelectVC As String
        Dim rdr As SqlClient.SqlDataReader

        strSQLSelectVC = "SELECT  c.visits_allowed, c.visit_count_start_dt, p.first_name, p.last_name " & _
        "FROM cases c, visits v, patient p " & _
        "WHERE v.case_id = c.case_id and p.patient_id=c.patient_id and c.case_id=" & _
        CaseId.ToString & " and v.visit_date >= c.visit_count_start_dt"

        rdr = dbHelper.ExecuteReader(TmpConnection, CommandType.Text, strSQLSelectVC)

        Dim VisitCount As Integer

        ' Each row is one visit that meets the date condition. A case whose patient row does not
        ' join produces no rows and returns 0.
        Do While rdr.Read

            VisitCount += 1

        Loop

        rdr.Close()

        GetVisitCountFromStartDate = VisitCount

    End Function


#End Region

    ''' <summary>
    ''' Always cancels the control's built-in menu and shows the form's own PopupMenu instead,
    ''' unless an empty-slot click is blocked. Blocking applies only when gAllowApptDuringBreak is
    ''' False. Clicks on an existing appointment are never blocked by hours or holidays.
    ''' </summary>
    Private Sub C1Schedule1_BeforeContextMenuShow(ByVal sender As System.Object, ByVal e As C1.Win.C1Schedule.BeforeContextMenuShowEventArgs) Handles C1Schedule1.BeforeContextMenuShow
        '   Create instance of the Popup class
        Dim mnu As PopupMenu
        ' Cancelling first means every early Return below leaves no menu at all, not the default
        ' one.
        e.Cancel = True

        If Not SchedulerGlobals.globals.gAllowApptDuringBreak Then

            ' The start of the selected interval alone decides which weekday's hours and holiday
            ' check apply.
            Dim SchedDate As Date = C1Schedule1.SelectedInterval.Start.Date
            Dim SchedDay As DayOfWeek = C1Schedule1.SelectedInterval.Start.DayOfWeek

            Dim BreakStart As TimeSpan
            Dim BreakEnd As TimeSpan
            Dim lDayStartTime As TimeSpan
            Dim lDayEndTime As TimeSpan
            Dim lNoBreak As Boolean

            ' Only the global weekday settings are used here. The per-provider overrides applied
            ' in BeforeTimeFormat are not consulted.
            Select Case SchedDay

                Case DayOfWeek.Monday
                    BreakStart = SchedulerGlobals.globals.gMondayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gMondayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gMondayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gMondayEndTime
                    lNoBreak = SchedulerGlobals.globals.gMondayNoBreak

                Case DayOfWeek.Tuesday
                    BreakStart = SchedulerGlobals.globals.gTuesdayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gTuesdayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gTuesdayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gTuesdayEndTime
                    lNoBreak = SchedulerGlobals.globals.gTuesdayNoBreak

                Case DayOfWeek.Wednesday
                    BreakStart = SchedulerGlobals.globals.gWednesdayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gWednesdayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gWednesdayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gWednesdayEndTime
                    lNoBreak = SchedulerGlobals.globals.gWednesdayNoBreak

                Case DayOfWeek.Thursday
                    BreakStart = SchedulerGlobals.globals.gThursdayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gThursdayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gThursdayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gThursdayEndTime
                    lNoBreak = SchedulerGlobals.globals.gThursdayNoBreak

                Case DayOfWeek.Friday
                    BreakStart = SchedulerGlobals.globals.gFridayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gFridayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gFridayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gFridayEndTime
                    lNoBreak = SchedulerGlobals.globals.gFridayNoBreak

                Case DayOfWeek.Saturday
                    BreakStart = SchedulerGlobals.globals.gSaturdayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gSaturdayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gSaturdayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gSaturdayEndTime
                    lNoBreak = SchedulerGlobals.globals.gSaturdayNoBreak

                Case DayOfWeek.Sunday
                    BreakStart = SchedulerGlobals.globals.gSundayBreakStart
                    BreakEnd = SchedulerGlobals.globals.gSundayBreakEnd
                    lDayStartTime = SchedulerGlobals.globals.gSundayStartTime
                    lDayEndTime = SchedulerGlobals.globals.gSundayEndTime
                    lNoBreak = SchedulerGlobals.globals.gSundayNoBreak

            End Select

            If e.Appointment Is Nothing Then
                ' And binds tighter than Or, so the break test is one pair of comparisons.
                ' Example: day 08:00–17:00 with break 12:00–13:00. A click at 12:30 is blocked,
                ' 13:00 is allowed (the break end is exclusive), 17:00 is blocked and 07:45 is
                ' blocked. When lNoBreak is set, only the day bounds apply.
                If ((Not lNoBreak And C1Schedule1.SelectedInterval.Start.TimeOfDay >= BreakStart And C1Schedule1.SelectedInterval.Start.TimeOfDay < BreakEnd) Or
            C1Schedule1.SelectedInterval.Start.TimeOfDay < lDayStartTime Or C1Schedule1.SelectedInterval.Start.TimeOfDay >= lDayEndTime) Then
                    Return
                End If
                ' Holidays are matched on the date part only, so the whole day is blocked for
                ' empty slots.
                If SchedulerGlobals.globals.gCalendarHolidays.Contains(SchedDate) Then
                    Return
                End If
            End If
        End If
        ' An appointment menu receives the current patient id and name; an empty-slot menu
        ' receives 0 and vbNullString instead.
        If Not e.Appointment Is Nothing Then

            mnu = New PopupMenu(e.Appointment, C1Schedule1, gnCurrentPatientId, gnCurrentPatientName)
            mnu.cmPopupMenu.Show(Control.MousePosition)
        Else

            mnu = New PopupMenu(e.Appointment, C1Schedule1, 0, vbNullString)
            mnu.cmPopupMenu.Show(Control.MousePosition)


        End If

    End Sub

    ''' <summary>
    ''' Stores the snoozed reminder as a new offset before the appointment start, then rewrites the
    ''' appointment row. Example: a 10:00 appointment snoozed to 09:50 gets a 10-minute offset. The
    ''' offset is set before GetAppointmentProperties is read, so the saved properties text is taken
    ''' after the change.
    ''' </summary>
    Private Sub C1Schedule1_ReminderSnooze(ByVal sender As System.Object, ByVal e As C1.C1Schedule.ReminderEventArgs) Handles C1Schedule1.ReminderSnooze
        Dim cmd As New SqlClient.SqlCommand
        Dim strSql As String
        Dim numRows As Int32
        Dim reminder As C1.C1Schedule.Reminder
        Dim appt As C1.C1Schedule.Appointment

        reminder = e.Reminder
        appt = reminder.ParentAppointment
        appt.ReminderTimeBeforeStart = appt.Start - reminder.NextReminderDate
        strSql = "Update appointments set start_dt=@start_dt" &
            ",end_dt=@end_dt" &
            ", service_type_id=@service_type_id" &
            ",properties=@properties" &
            " ,provider_id=@provider_id" &
            " where appointment_id=@appointment_id"

        ' The "u" pattern gives a sortable date and time ending in Z without converting the
        ' DateTime's time zone. Substring(0, 19) drops that Z and keeps only the 19 characters of
        ' date and time.
        cmd.Parameters.AddWithValue("@start_dt", appt.Start.ToString("u").Substring(0, 19))
        cmd.Parameters.AddWithValue("@end_dt", appt.End.ToString("u").Substring(0, 19))
        ' The code expects the appointment to have at least one category and one link. Indexing an
        ' empty collection with (0) would throw before the update runs.
        cmd.Parameters.AddWithValue("@service_type_id", appt.Categories(0).Key(0).ToString)
        cmd.Parameters.AddWithValue("@properties", appt.GetAppointmentProperties.ToString)
        cmd.Parameters.AddWithValue("@provider_id", appt.Links(0).Key(0).ToString)
        cmd.Parameters.AddWithValue("@appointment_id", appt.Key(0).ToString)

        ' Allows 90 seconds for the update. The command runs on gDBConnection1, which must already
        ' be open.
        cmd.CommandTimeout = 90
        cmd.CommandText = strSql
        cmd.Connection = gDBConnection1
        cmd.CommandType = CommandType.Text

        ' The returned row count is stored but not checked, so an appointment_id that matches no
        ' row passes silently.
        numRows = cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

    End Sub

    ''' <summary>
    ''' Reloads appointments only after the form has finished loading, and only when the selected
    ''' first or last day differs from the range last loaded.
    ''' </summary>
    Private Sub C1Schedule1_SelectionChanged(ByVal sender As System.Object, ByVal e As C1.Win.C1Schedule.SelectionChangedEventArgs) Handles C1Schedule1.SelectionChanged
        If bloadComplete Then
            If SelectionStartDt = e.Selection(0) And SelectionEndDt = e.Selection(e.Selection.Length - 1) Then
                Exit Sub
            End If
            ' The end passed in is the day after the last selected day, so that day is fully
            ' covered. Example: a Monday–Friday selection passes Monday 00:00 and Saturday 00:00.
            LoadAppointments(e.Selection(0).ToString, e.Selection(e.Selection.Length - 1).AddDays(1).ToString, 1)
            ' The range is recorded only after LoadAppointments returns. A repeated identical
            ' selection is then skipped by the check above.
            SelectionStartDt = e.Selection(0)
            SelectionEndDt = e.Selection(e.Selection.Length - 1)
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer and clears the reload flag so that a tick cannot reload appointments while
    ''' the user is pressing or dragging in the schedule.
    ''' </summary>
    Private Sub C1Schedule1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1Schedule1.MouseDown
        If bloadComplete Then
            tRefreshTimer.Stop()
            SchedulerGlobals.globals.gReloadData = False
        End If

    End Sub


    ''' <summary>
    ''' Restores both the timer and the reload flag. If MouseUp never reaches this control, the
    ''' timer stays stopped until another MouseUp does.
    ''' </summary>
    Private Sub C1Schedule1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1Schedule1.MouseUp
        If bloadComplete Then
            tRefreshTimer.Start()
            SchedulerGlobals.globals.gReloadData = True
        End If
    End Sub

    ''' <summary>
    ''' Runs for each time slot and sets its background in layers; the last assignment wins. Order:
    ''' working hours and breaks, then days not worked, then a custom time block, then holidays.
    ''' Slots the control itself reports as non-work time are always shaded first.
    ''' </summary>
    Private Sub C1Schedule1_BeforeTimeFormat(ByVal sender As System.Object, ByVal e As C1.Win.C1Schedule.BeforeTimeFormatEventArgs) Handles C1Schedule1.BeforeTimeFormat

        Dim tcb As SchedulerGlobals.globals.StructCustomTimeBlock

        ' Shade Non-working time
        If e.WorkTime Then

            Dim lMonday As Boolean
            Dim lMondayNoBreak As Boolean
            Dim lMondayStartTime As TimeSpan
            Dim lMondayEndTime As TimeSpan
            Dim lMondayBreakStart As TimeSpan
            Dim lMondayBreakEnd As TimeSpan

            Dim lTuesday As Boolean
            Dim lTuesdayNoBreak As Boolean
            Dim lTuesdayStartTime As TimeSpan
            Dim lTuesdayEndTime As TimeSpan
            Dim lTuesdayBreakStart As TimeSpan
            Dim lTuesdayBreakEnd As TimeSpan

            Dim lWednesday As Boolean
            Dim lWednesdayNoBreak As Boolean
            Dim lWednesdayStartTime As TimeSpan
            Dim lWednesdayEndTime As TimeSpan
            Dim lWednesdayBreakStart As TimeSpan
            Dim lWednesdayBreakEnd As TimeSpan

            Dim lThursday As Boolean
            Dim lThursdayNoBreak As Boolean
            Dim lThursdayStartTime As TimeSpan
            Dim lThursdayEndTime As TimeSpan
            Dim lThursdayBreakStart As TimeSpan
            Dim lThursdayBreakEnd As TimeSpan

            Dim lFriday As Boolean
            Dim lFridayNoBreak As Boolean
            Dim lFridayStartTime As TimeSpan
            Dim lFridayEndTime As TimeSpan
            Dim lFridayBreakStart As TimeSpan
            Dim lFridayBreakEnd As TimeSpan

            Dim lSaturday As Boolean
            Dim lSaturdayNoBreak As Boolean
            Dim lSaturdayStartTime As TimeSpan
            Dim lSaturdayEndTime As TimeSpan
            Dim lSaturdayBreakStart As TimeSpan
            Dim lSaturdayBreakEnd As TimeSpan

            Dim lSunday As Boolean
            Dim lSundayNoBreak As Boolean
            Dim lSundayStartTime As TimeSpan
            Dim lSundayEndTime As TimeSpan
            Dim lSundayBreakStart As TimeSpan
            Dim lSundayBreakEnd As TimeSpan

            ' Copies the global weekday settings into locals so that a provider's own schedule can
            ' replace them without changing the globals.
            lMonday = gMonday
            lMondayNoBreak = gMondayNoBreak
            lMondayStartTime = gMondayStartTime
            lMondayEndTime = gMondayEndTime
            lMondayBreakStart = gMondayBreakStart
            lMondayBreakEnd = gMondayBreakEnd

            lTuesday = gTuesday
            lTuesdayNoBreak = gTuesdayNoBreak
            lTuesdayStartTime = gTuesdayStartTime
            lTuesdayEndTime = gTuesdayEndTime
            lTuesdayBreakStart = gTuesdayBreakStart
            lTuesdayBreakEnd = gTuesdayBreakEnd

            lWednesday = gWednesday
            lWednesdayNoBreak = gWednesdayNoBreak
            lWednesdayStartTime = gWednesdayStartTime
            lWednesdayEndTime = gWednesdayEndTime
            lWednesdayBreakStart = gWednesdayBreakStart
            lWednesdayBreakEnd = gWednesdayBreakEnd

            lThursday = gThursday
            lThursdayNoBreak = gThursdayNoBreak
            lThursdayStartTime = gThursdayStartTime
            lThursdayEndTime = gThursdayEndTime
            lThursdayBreakStart = gThursdayBreakStart
            lThursdayBreakEnd = gThursdayBreakEnd

            lFriday = gFriday
            lFridayNoBreak = gFridayNoBreak
            lFridayStartTime = gFridayStartTime
            lFridayEndTime = gFridayEndTime
            lFridayBreakStart = gFridayBreakStart
            lFridayBreakEnd = gFridayBreakEnd

            lSaturday = gSaturday
            lSaturdayNoBreak = gSaturdayNoBreak
            lSaturdayStartTime = gSaturdayStartTime
            lSaturdayEndTime = gSaturdayEndTime
            lSaturdayBreakStart = gSaturdayBreakStart
            lSaturdayBreakEnd = gSaturdayBreakEnd

            lSunday = gSunday
            lSundayNoBreak = gSundayNoBreak
            lSundayStartTime = gSundayStartTime
            lSundayEndTime = gSundayEndTime
            lSundayBreakStart = gSundayBreakStart
            lSundayBreakEnd = gSundayBreakEnd

            Dim lProviderId As Integer = 0
            ' The provider id comes from the key of the group owner. An ungrouped view has no
            ' owner, so the lookup uses key 0.
            If Not e.Group.Owner Is Nothing Then
                lProviderId = CType(CType(e.Group.Owner, C1.C1Schedule.BasePersistableObject).Key(0), Integer)
            End If

            ' Check if provider working schedule is enabled and update working day variables
            Dim lValues As SchedulerGlobals.globals.StructProviderWorkDays
            If SchedulerGlobals.globals.gProviderWorkingDays.TryGetValue(lProviderId, lValues) Then
                ' The override applies only if the provider works at least one day. An entry with
                ' every day False falls back to the global settings entirely.
                If lValues.Monday Or lValues.Tuesday Or lValues.Wednesday Or lValues.Thursday Or lValues.Friday Or lValues.Saturday _
                    Or lValues.Sunday Then
                    lMonday = lValues.Monday
                    lMondayNoBreak = lValues.MondayNoBreak
                    lMondayStartTime = lValues.MondayStartTime
                    lMondayEndTime = lValues.MondayEndTime
                    lMondayBreakStart = lValues.MondayBreakStart
                    lMondayBreakEnd = lValues.MondayBreakEnd

                    lTuesday = lValues.Tuesday
                    lTuesdayNoBreak = lValues.TuesdayNoBreak
                    lTuesdayStartTime = lValues.TuesdayStartTime
                    lTuesdayEndTime = lValues.TuesdayEndTime
                    lTuesdayBreakStart = lValues.TuesdayBreakStart
                    lTuesdayBreakEnd = lValues.TuesdayBreakEnd

                    lWednesday = lValues.Wednesday
                    lWednesdayNoBreak = lValues.WednesdayNoBreak
                    lWednesdayStartTime = lValues.WednesdayStartTime
                    lWednesdayEndTime = lValues.WednesdayEndTime
                    lWednesdayBreakStart = lValues.WednesdayBreakStart
                    lWednesdayBreakEnd = lValues.WednesdayBreakEnd

                    lThursday = lValues.Thursday
                    lThursdayNoBreak = lValues.ThursdayNoBreak
                    lThursdayStartTime = lValues.ThursdayStartTime
                    lThursdayEndTime = lValues.ThursdayEndTime
                    lThursdayBreakStart = lValues.ThursdayBreakStart
                    lThursdayBreakEnd = lValues.ThursdayBreakEnd

                    lFriday = lValues.Friday
                    lFridayNoBreak = lValues.FridayNoBreak
                    lFridayStartTime = lValues.FridayStartTime
                    lFridayEndTime = lValues.FridayEndTime
                    lFridayBreakStart = lValues.FridayBreakStart
                    lFridayBreakEnd = lValues.FridayBreakEnd

                    lSaturday = lValues.Saturday
                    lSaturdayNoBreak = lValues.SaturdayNoBreak
                    lSaturdayStartTime = lValues.SaturdayStartTime
                    lSaturdayEndTime = lValues.SaturdayEndTime
                    lSaturdayBreakStart = lValues.SaturdayBreakStart
                    lSaturdayBreakEnd = lValues.SaturdayBreakEnd

                    lSunday = lValues.Sunday
                    lSundayNoBreak = lValues.SundayNoBreak
                    lSundayStartTime = lValues.SundayStartTime
                    lSundayEndTime = lValues.SundayEndTime
                    lSundayBreakStart = lValues.SundayBreakStart
                    lSundayBreakEnd = lValues.SundayBreakEnd

                End If
            End If


            ' Each weekday uses the same rule. A slot is shaded if it falls inside the break
            ' (unless no-break is set), before the day start but not before the control's
            ' StartDayTime, or at or after the day end. Example: day 08:00–17:00 and StartDayTime
            ' 07:00. The 07:30 slot is shaded, while the 06:30 slot is not shaded by this test.
            Select Case e.Start.DayOfWeek
                Case DayOfWeek.Monday
                    If lMondayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lMondayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lMondayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lMondayBreakStart And e.Start.TimeOfDay < lMondayBreakEnd _
                        Or (e.Start.TimeOfDay < lMondayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lMondayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If
                Case DayOfWeek.Tuesday
                    If lTuesdayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lTuesdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lTuesdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If
                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lTuesdayBreakStart And e.Start.TimeOfDay < lTuesdayBreakEnd _
                        Or (e.Start.TimeOfDay < lTuesdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lTuesdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If
                Case DayOfWeek.Wednesday
                    If lWednesdayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lWednesdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lWednesdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If
                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lWednesdayBreakStart And e.Start.TimeOfDay < lWednesdayBreakEnd _
                        Or (e.Start.TimeOfDay < lWednesdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lWednesdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If
                Case DayOfWeek.Thursday
                    If lThursdayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lThursdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lThursdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If
                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lThursdayBreakStart And e.Start.TimeOfDay < lThursdayBreakEnd _
                        Or (e.Start.TimeOfDay < lThursdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lThursdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If
                Case DayOfWeek.Friday
                    If lFridayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lFridayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lFridayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If
                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lFridayBreakStart And e.Start.TimeOfDay < lFridayBreakEnd _
                        Or (e.Start.TimeOfDay < lFridayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lFridayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If
                Case DayOfWeek.Saturday
                    If lSaturdayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lSaturdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lSaturdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If
                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lSaturdayBreakStart And e.Start.TimeOfDay < lSaturdayBreakEnd _
                        Or (e.Start.TimeOfDay < lSaturdayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lSaturdayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If
                Case DayOfWeek.Sunday
                    If lSundayNoBreak Then
                        ' check no breaktime

                        If (e.Start.TimeOfDay < lSundayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) Or e.Start.TimeOfDay >= lSundayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If
                    Else
                        ' shade break time
                        If e.Start.TimeOfDay >= lSundayBreakStart And e.Start.TimeOfDay < lSundayBreakEnd _
                        Or (e.Start.TimeOfDay < lSundayStartTime And e.Start.TimeOfDay >= C1Schedule1.CalendarInfo.StartDayTime) _
                        Or e.Start.TimeOfDay >= lSundayEndTime Then
                            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
                        End If

                    End If

            End Select
            ' The array is indexed by the numeric DayOfWeek value, where Sunday is 0, so its order
            ' must start with Sunday. A day that is not worked is fully shaded, overriding the
            ' hour tests above.
            Dim lDayWorked() As Boolean = {lSunday, lMonday, lTuesday, lWednesday, lThursday, lFriday, lSaturday}
            If Not lDayWorked(CInt(e.Start.DayOfWeek)) Then
                e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
            End If
        Else
            ' A slot the control marks as non-work time is shaded whatever the configured hours
            ' say.
            e.Background = SchedulerGlobals.globals.gNoNWorkTimeColor
        End If


        ' Customized by patientid/time-block or log-off (overrides general working hours)
        tcb = New SchedulerGlobals.globals.StructCustomTimeBlock
        ' Time blocks are keyed by the English weekday name that DayOfWeek.ToString returns, so
        ' each weekday can have at most one block. The day bounds come from gScheduler's
        ' CalendarInfo and are exclusive at both ends. The block itself includes its start and
        ' excludes its end.
        If SchedulerGlobals.globals.gSchedulerTimeBlocks.TryGetValue(e.Start.DayOfWeek.ToString, tcb) Then
            If e.Start.TimeOfDay > SchedulerGlobals.globals.gScheduler.CalendarInfo.StartDayTime And e.Start.TimeOfDay < SchedulerGlobals.globals.gScheduler.CalendarInfo.EndDayTime Then
                If e.Start.TimeOfDay >= tcb.StartTime And e.Start.TimeOfDay < tcb.EndTime Then


                    e.Background = tcb.Color

                End If
            End If
        End If


        ' Checked last, so the holiday color overrides shading and time blocks alike.
        If SchedulerGlobals.globals.gCalendarHolidays.Contains(e.Start.Date) Then

            e.Background = SchedulerGlobals.globals.gCalendarHolidayColor


        End If

    End Sub

    ''' <summary>
    ''' Colors days in the month calendar. Days outside the control's WorkDays get the non-working
    ''' color, and holidays are applied after that so they win.
    ''' </summary>
    Private Sub C1Calendar1_BeforeDayFormat(ByVal sender As Object, ByVal e As C1.Win.C1Schedule.BeforeDayFormatEventArgs) Handles C1Calendar1.BeforeDayFormat
        If Not C1Schedule1.CalendarInfo.WorkDays.Contains(e.Date.DayOfWeek) Then
            e.Style.BackColor = SchedulerGlobals.globals.gNonWorkDayColor
        End If

        If SchedulerGlobals.globals.gCalendarHolidays.Contains(e.Date) Then

            e.Style.BackColor = SchedulerGlobals.globals.gCalendarHolidayColor

        End If

    End Sub

    ''' <summary>
    ''' Skips the whole refresh while a visible ReminderForm is the active form. Otherwise, if the
    ''' reload flag is set, it refreshes the message box, pending tasks, appointments, reminders and
    ''' office tasks, in that order.
    ''' </summary>
    Private Sub tRefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tRefreshTimer.Tick

        Dim f As System.Windows.Forms.Form

        For Each f In Application.OpenForms
            ' AndAlso stops at the first false test, so the active-form comparison runs only for a
            ' visible form named ReminderForm.
            If f.Name = "ReminderForm" AndAlso f.Visible AndAlso f.Equals(Form.ActiveForm) Then
                Exit Sub
            End If
        Next


        If SchedulerGlobals.globals.gReloadData Then
            UpdateSchedulerMessageBox()
            UpdatePendingTaskMenuItem()

            ' Reloads the currently selected dates, with the same extra day as SelectionChanged.
            ' It does not update SelectionStartDt or SelectionEndDt.
            LoadAppointments(C1Schedule1.SelectedDates(0).ToString, C1Schedule1.SelectedDates(C1Schedule1.SelectedDates.Length - 1).AddDays(1).ToString, 2)
            UpdateReminders()
            'update Activities
            ShowOfficeTasks()

        End If

    End Sub

    ''' <summary>
    ''' Saves the message text when the box loses focus. Empty text returns early, so clearing the
    ''' box never clears the stored message.
    ''' </summary>
    Private Sub tbMessageBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMessageBox.Leave

        If tbMessageBox.Text = "" Then
            Exit Sub
        End If
        Try
            Dim strSql As String

            ' The statement has no WHERE clause, so every row of scheduler_settings receives the
            ' text. Single quotes pass through FixQuotesForSql before being placed inside the
            ' literal.
            strSql = "update scheduler_settings set msg_box='" & swglobals.FixQuotesForSql(tbMessageBox.Text) & "'"
            dbHelper.ExecuteNonQuery(TmpConnection, CommandType.Text, strSql)
        Catch ex As Exception
            ' On failure the user sees a short notice first, then the full exception text in a
            ' second box.
            MessageBox.Show("Error. Failed to save scheduler message notes.")
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the current back color before highlighting so that MouseLeave can restore it. The two
    ''' handlers must stay paired.
    ''' </summary>
    Private Sub mmuPendingTasks_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuPendingTasks.MouseEnter
        pendingLabelColor = mmuPendingTasks.BackColor
        mmuPendingTasks.BackColor = Color.PaleTurquoise

    End Sub

    Private Sub mmuPendingTasks_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuPendingTasks.MouseLeave
        mmuPendingTasks.BackColor = pendingLabelColor

    End Sub

    ''' <summary>
    ''' gShowNotesInToolTip selects the behavior: "Never" cancels the tooltip, "Always" builds its
    ''' text, and "Only If Notes" builds it only when the appointment body is not empty. Any other
    ''' value, or an empty body, sets the text to an empty string without cancelling.
    ''' </summary>
    Private Sub C1Schedule1_BeforeAppointmentTooltipShow(ByVal sender As System.Object, ByVal e As C1.Win.C1Schedule.BeforeAppointmentTooltipShowEventArgs) Handles C1Schedule1.BeforeAppointmentTooltipShow


        If Not SchedulerGlobals.globals.gShowNotesInToolTip = "Never" Then

            Dim strTempToolTip As String = ""

            If SchedulerGlobals.globals.gShowNotesInToolTip = "Always" Then
                strTempToolTip = GetAppointmentToolTipData(e)
            ElseIf SchedulerGlobals.globals.gShowNotesInToolTip = "Only If Notes" Then
                If e.Appointment.Body <> "" Then
                    strTempToolTip = GetAppointmentToolTipData(e)
                End If
            End If

            e.Text = strTempToolTip


        Else
            e.Cancel = True

        End If

    End Sub

End Class
