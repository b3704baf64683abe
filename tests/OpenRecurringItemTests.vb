Imports Xunit

' The occurrence-or-series question Schedule asks before opening or removing a recurring appointment (Schedule.2.vb).
<Collection("Program")>
Public Class OpenRecurringItemTests
    <Fact> Public Sub ChooseTheSeriesToOpen()
        Dim dlg As New RenlaRex.OpenRecurringItem("Physio", False)
        WhenShown(Of RenlaRex.OpenRecurringItem)(Sub(f)
                                                      Assert.True(Find(Of RadioButton)(f, "rbOccurrence").Checked)
                                                      Find(Of RadioButton)(f, "rbSeries").Checked = True
                                                      Click(f, "OK_Button")
                                                  End Sub)
        Assert.Equal(DialogResult.OK, dlg.ShowDialog())
        Assert.True(Find(Of RadioButton)(dlg, "rbSeries").Checked)
        Assert.StartsWith("""Physio"" is a recurring appointment. Do you want to open only", Find(Of Label)(dlg, "lblDescription").Text)
    End Sub

    <Fact> Public Sub CancelRemovingAnOccurrence()
        Dim dlg As New RenlaRex.OpenRecurringItem("Physio", True)
        WhenShown(Of RenlaRex.OpenRecurringItem)(Sub(f) Click(f, "Cancel_Button"))
        Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
        Assert.Equal({"Remove Recurring Item", "Remove this occurrence."}, {dlg.Text, Find(Of RadioButton)(dlg, "rbOccurrence").Text})
    End Sub
End Class
