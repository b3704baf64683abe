Imports Xunit
Imports C1.Win.C1FlexGrid

' Administration > Calendar Holidays (Main.ScheduleAndDebugMenus.vb): the list and its edit dialog on the test database.
<Collection("Program")>
Public Class CalendarHolidaysTests
    ''' <summary>
    ''' Drives the holiday list and its edit dialog through the FormsUi helpers, then checks the
    ''' calendar_holidays table directly with Scalar. Each row's description comes from Unique, so
    ''' rows left by other tests on the shared test database never match a lookup. Dialogs that a
    ''' list button opens are answered by a WhenShown handler set up before the click. Dialogs the
    ''' test creates itself are shown modeless with Opened and filled in directly.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
    End Sub

    <Fact> Public Sub AddTwoHolidaysAndEditOne()
        Dim names = {Unique("New Year"), Unique("Labour Day")}
        Dim list = Opened(New RenlaRex.CalendarHolidays)
        For Each n In names
            ' The handler is set up before the click, so its 50 ms timer finds the dialog once it
            ' is shown. Both holidays get the same date, so only their descriptions tell them
            ' apart.
            WhenShown(Of RenlaRex.CalendarHolidaysEdit)(Sub(dlg)
                                                             Find(Of TextBox)(dlg, "txtDescription").Text = n
                                                             Find(Of DateTimePicker)(dlg, "dtpCalendarDt").Value = #1/1/2031#
                                                             SaveAndClose(dlg)
                                                         End Sub)
            Click(list, "pbAdd")
        Next
        Dim grid = Find(Of C1FlexGrid)(list, "fgHolidays")
        ' GridRow gives -1 when no row matches, so a value above zero shows the saved holiday
        ' reached the grid.
        Assert.True(GridRow(list, "fgHolidays", "description", names(0)) > 0)
        Assert.Equal("Active", grid(GridRow(list, "fgHolidays", "description", names(1)), "status"))

        ' Setting the grid's row selects the holiday that pbEdit opens. Click returns with the
        ' editor still open, so Single finds it, and exactly one editor must be open.
        grid.Row = GridRow(list, "fgHolidays", "description", names(0))
        Click(list, "pbEdit")
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.CalendarHolidaysEdit).Single
        Assert.Equal(names(0), Find(Of TextBox)(edit, "txtDescription").Text)
        Find(Of TextBox)(edit, "txtDescription").Text = names(0) & " Day"
        SaveAndClose(edit)
        ' The row is read while the list is still open, and the asserts run after Close, so a
        ' failing assert does not leave the form open.
        Dim edited = GridRow(list, "fgHolidays", "description", names(0) & " Day")
        list.Close()
        Assert.True(edited > 0)
        ' Renaming through the editor leaves the date saved on add.
        Assert.Equal(#1/1/2031#, CDate(Scalar("select cal_dt from calendar_holidays where description = @p0", names(0) & " Day")))
        ' A count of two shows the edit changed the row in place rather than adding a third.
        Assert.Equal(2, CInt(Scalar("select count(*) from calendar_holidays where description in (@p0, @p1)", names(0) & " Day", names(1))))
    End Sub

    <Fact> Public Sub BlankDescriptionIsRefusedWithItsMessage()
        Dim before = CInt(Scalar("select count(*) from calendar_holidays"))
        ' A CalendarHolidaysEdit opened with 0 is a new holiday, as the next test shows.
        ' SaveAndClose returns the text of the message that Save raised.
        Dim msg = SaveAndClose(Opened(New RenlaRex.CalendarHolidaysEdit(0)))
        Assert.Equal("Please enter a value for the description field.", msg)
        Assert.Equal(before, CInt(Scalar("select count(*) from calendar_holidays")))
    End Sub

    <Fact> Public Sub NewHolidayTakesTheNextKeyAndSavingAgainUpdatesIt()
        ' This gives max plus one, or 1 on an empty table: with a highest id of 7 the new holiday
        ' gets 8.
        Dim nextKey = CInt(Scalar("select isnull(max(holiday_id), 0) + 1 from calendar_holidays"))
        Dim name = Unique("Founders Day")
        Dim dlg = Opened(New RenlaRex.CalendarHolidaysEdit(0))
        Find(Of TextBox)(dlg, "txtDescription").Text = name
        ' Clicking Save without closing keeps the dialog open, so a second save can be checked.
        Click(dlg, "swButtonSave")
        Assert.Equal(nextKey.ToString, Find(Of TextBox)(dlg, "txtHolidayID").Text)
        Find(Of TextBox)(dlg, "txtDescription").Text = name & " (moved)"
        SaveAndClose(dlg)
        Assert.Equal(name & " (moved)", Scalar("select description from calendar_holidays where holiday_id = @p0", nextKey))
        ' The pattern matches both the first and the moved description, so a count of one shows
        ' the second save updated the row rather than inserting another.
        Assert.Equal(1, CInt(Scalar("select count(*) from calendar_holidays where description like @p0", name & "%")))
    End Sub
End Class
