Imports Xunit
Imports C1.Win.C1FlexGrid

' Administration > Custom Time Blocks (main.4.vb): the block list and its editor, on a schedule of 30-minute steps.
Public Class TimeBlocksTests
    Public Sub New()
        TestDatabase.Start()
        If SchedulerGlobals.globals.gScheduler Is Nothing Then SchedulerGlobals.globals.gScheduler = New C1.Win.C1Schedule.C1Schedule
    End Sub

    Private Shared Function GridRow(ByVal list As Form, ByVal name As String) As Integer
        Dim grid = Find(Of C1FlexGrid)(list, "fgTimeBlocks")
        For r As Integer = 1 To grid.Rows.Count - 1
            If CStr(grid(r, "description")) = name Then Return r
        Next
        Return -1
    End Function

    <Fact> Public Sub AddABlockThenEditIt()
        Dim name = Unique("Staff meeting")
        Dim list As New RenlaRex.TimeBlocks
        list.StartPosition = FormStartPosition.CenterScreen
        list.Show()
        WhenShown(Of RenlaRex.TimeBlocksEdit)(Sub(dlg)
                                                   Find(Of TextBox)(dlg, "txtDescription").Text = name
                                                   Find(Of ComboBox)(dlg, "cmbWeekDays").Text = "Wednesday"
                                                   Find(Of ComboBox)(dlg, "cmbStartTime").Text = "12:00 PM"
                                                   Find(Of ComboBox)(dlg, "cmbEndTime").Text = "01:30 PM"
                                                   Find(Of Melralin.Solutions.swColorPicker.ColorPicker)(dlg, "cmbTimeBlockColor").Color = Color.Khaki
                                                   Click(dlg, "swButtonSave")
                                                   dlg.Close()
                                               End Sub)
        Click(list, "pbAdd")
        Dim grid = Find(Of C1FlexGrid)(list, "fgTimeBlocks")
        Dim r = GridRow(list, name)
        Assert.Equal({"Wednesday", "12:00 PM", "01:30 PM", "Active"}, {"week_day", "start_time", "end_time", "status"}.Select(Function(c) CStr(grid(r, c))).ToArray)
        Assert.Equal(Color.Khaki.ToArgb, grid.Rows(r).Style.BackColor.ToArgb)

        grid.Row = r
        Click(list, "pbEdit")
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.TimeBlocksEdit).Single
        Assert.Equal("Khaki", Find(Of Melralin.Solutions.swColorPicker.ColorPicker)(edit, "cmbTimeBlockColor").Color.Name)
        Find(Of ComboBox)(edit, "cmbEndTime").Text = "02:00 PM"
        Find(Of Melralin.Solutions.swColorPicker.ColorPicker)(edit, "cmbTimeBlockColor").Color = Color.LightPink
        Click(edit, "swButtonSave")
        edit.Close()
        r = GridRow(list, name)
        Dim endTime = CStr(grid(r, "end_time"))
        list.Close()
        Assert.Equal("02:00 PM", endTime)
        Assert.Equal("LightPink", Scalar("select color_code from scheduler_time_blocks where description = @p0", name))
    End Sub

    <Fact> Public Sub StartAndEndMayNotBeTheSame()
        Dim name = Unique("Lunch")
        Dim dlg As New RenlaRex.TimeBlocksEdit(0)
        dlg.Show()
        Find(Of TextBox)(dlg, "txtDescription").Text = name
        Find(Of ComboBox)(dlg, "cmbWeekDays").Text = "Monday"
        Find(Of ComboBox)(dlg, "cmbStartTime").Text = "12:00 PM"
        Find(Of ComboBox)(dlg, "cmbEndTime").Text = "12:00 PM"
        Dim msg = WhenMessage()
        Click(dlg, "swButtonSave")
        dlg.Close()
        Assert.Equal("Start and End times can not be the same.", msg.ToString)
        Assert.Equal(0, CInt(Scalar("select count(*) from scheduler_time_blocks where description = @p0", name)))
    End Sub
End Class
