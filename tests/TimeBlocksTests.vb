Imports Xunit
Imports C1.Win.C1FlexGrid
Imports Melralin.Solutions.swColorPicker

' Administration > Custom Time Blocks (Main.ScheduleAndDebugMenus.vb): the block list and its editor, on a schedule of 30-minute steps.
<Collection("Program")>
Public Class TimeBlocksTests
    Public Sub New()
        TestDatabase.Start()
        ' The time block forms use a global scheduler. One is created only if no earlier test set
        ' it, and an existing one is never replaced.
        If SchedulerGlobals.globals.gScheduler Is Nothing Then SchedulerGlobals.globals.gScheduler = New C1.Win.C1Schedule.C1Schedule
    End Sub

    ''' <summary>
    ''' Zip pairs the four boxes with the values in order. Fewer values fill fewer boxes, and any
    ''' extra values are ignored.
    ''' </summary>
    Private Shared Sub Fill(ByVal dlg As Form, ParamArray values() As String)
        For Each box In {"txtDescription", "cmbWeekDays", "cmbStartTime", "cmbEndTime"}.Zip(values, Function(b, v) New With {b, v})
            Find(Of Control)(dlg, box.b).Text = box.v
        Next
    End Sub

    <Fact> Public Sub AddABlockThenEditIt()
        Dim name = Unique("Staff meeting")
        Dim list = Opened(New RenlaRex.TimeBlocks)
        WhenShown(Of RenlaRex.TimeBlocksEdit)(Sub(dlg)
                                                   ' 12:00 PM to 01:30 PM spans three 30-minute steps.
                                                   Fill(dlg, name, "Wednesday", "12:00 PM", "01:30 PM")
                                                   Find(Of ColorPicker)(dlg, "cmbTimeBlockColor").Color = Color.Khaki
                                                   SaveAndClose(dlg)
                                               End Sub)
        Click(list, "pbAdd")
        Dim grid = Find(Of C1FlexGrid)(list, "fgTimeBlocks")
        Dim r = GridRow(list, "fgTimeBlocks", "description", name)
        Assert.Equal({"Wednesday", "12:00 PM", "01:30 PM", "Active"}, {"week_day", "start_time", "end_time", "status"}.Select(Function(c) CStr(grid(r, c))).ToArray)
        ' The colors are compared as ARGB values because Color equality also compares how the
        ' color was named, so a known Khaki and a plain ARGB Khaki would differ.
        Assert.Equal(Color.Khaki.ToArgb, grid.Rows(r).Style.BackColor.ToArgb)

        ' Setting the current row chooses which block pbEdit opens.
        grid.Row = r
        Click(list, "pbEdit")
        ' Single fails if no editor is open or if more than one is.
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.TimeBlocksEdit).Single
        Assert.Equal("Khaki", Find(Of ColorPicker)(edit, "cmbTimeBlockColor").Color.Name)
        Find(Of ComboBox)(edit, "cmbEndTime").Text = "02:00 PM"
        Find(Of ColorPicker)(edit, "cmbTimeBlockColor").Color = Color.LightPink
        SaveAndClose(edit)
        Dim endTime = CStr(grid(GridRow(list, "fgTimeBlocks", "description", name), "end_time"))
        list.Close()
        Assert.Equal("02:00 PM", endTime)
        ' The color is stored by its name, not by its ARGB value.
        Assert.Equal("LightPink", Scalar("select color_code from scheduler_time_blocks where description = @p0", name))
    End Sub

    <Fact> Public Sub TheEndMayNotBeAtOrBeforeTheStart()
        Dim name = Unique("Lunch")
        ' An id of 0 is used for a block that is not yet saved.
        Dim dlg = Opened(New RenlaRex.TimeBlocksEdit(0))
        Fill(dlg, name, "Monday", "12:00 PM", "12:00 PM")
        ' Equal times get their own message, separate from reversed times.
        Assert.Equal("Start and End times can not be the same.", SaveAndClose(dlg))
        dlg = Opened(New RenlaRex.TimeBlocksEdit(0))
        Fill(dlg, name, "Monday", "01:00 PM", "12:00 PM")
        Assert.Equal("End time can not be earlier than Start time.", SaveAndClose(dlg))
        ' Neither refused save wrote a row.
        Assert.Equal(0, CInt(Scalar("select count(*) from scheduler_time_blocks where description = @p0", name)))
    End Sub
End Class
