''' <summary>
''' Shows the calendar holidays in a grid and opens an edit dialog to add or change one. Populate
''' clears the grid's data rows, reads every calendar_holidays record and adds one grid row per
''' record. It runs on load and again whenever an edit dialog raises its Populate event. Add passes
''' 0 and shows the dialog modally, disposing it afterwards; Edit passes the selected holiday_id and
''' shows the dialog without blocking.
''' </summary>
Public Class CalendarHolidays
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Private Sub Holidays_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Populate()
    End Sub
    Public Sub Populate()
        ' Row 0 is kept, so removing Count - 1 rows from index 1 leaves only the header; for
        ' example, 5 rows means 4 are removed.
        fgHolidays.Rows.RemoveRange(1, fgHolidays.Rows.Count - 1)
        Dim sSQL As String = "select holiday_id, description, " & _
            "cal_dt, status from calendar_holidays "
        Dim row As C1.Win.C1FlexGrid.Row
        Dim sr As SqlClient.SqlDataReader = _
            melralin.solutions.swdbhelper.dbHelper.ExecuteReader(melralin.solutions.Globals.swGlobals.gDBConnection1, _
            CommandType.Text, sSQL)
        Do While sr.Read
            row = fgHolidays.Rows.Add
            row("holiday_id") = _
                melralin.solutions.globals.swglobals.intNullToEmpty( _
                sr("holiday_id"))
            row("description") = _
                melralin.solutions.globals.swglobals.sNullToEmpty( _
                sr("description"))
            ' The date is stored as short-date text, not as a Date value.
            row("cal_dt") = _
                melralin.solutions.globals.swglobals.dtNullToEmpty( _
                sr("cal_dt")).ToShortDateString
            row("status") = _
                melralin.solutions.globals.swglobals.sNullToEmpty(sr("status"))
        Loop
        sr.Close()
    End Sub

    Private Sub lvTask_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        pbAdd.PerformClick()
    End Sub

    Private Sub pbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdd.Click
        Dim dlg As New CalendarHolidaysEdit(0)
        AddHandler dlg.Populate, AddressOf Me.Populate
        dlg.StartPosition = FormStartPosition.CenterScreen
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click
        ' Row 0 is the header, so any value of 0 or below means no data row is selected.
        If fgHolidays.Row <= 0 Then
            MessageBox.Show("Please select a row before pressing Edit.")
            Exit Sub
        End If
        Dim dlg As New CalendarHolidaysEdit(CInt(fgHolidays(fgHolidays.Row, "holiday_id")))
        AddHandler dlg.Populate, AddressOf Me.Populate
        Melralin.Solutions.globals.swglobals.CenterMdiWindow(dlg)
        dlg.Show()
    End Sub

    ''' <summary>
    ''' A double-click goes through Edit, so it gets the same selection check.
    ''' </summary>
    Private Sub fgQuestions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgHolidays.DoubleClick
        pbEdit.PerformClick()
    End Sub
End Class
