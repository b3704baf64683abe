Imports Xunit

' Administration > Forms (Main.3.vb): the print-form list and its modeless editor.
Public Class GridFormsTests
    Public Sub New()
        TestDatabase.Start()
    End Sub

    Private Shared Function ListItem(ByVal list As Form, ByVal name As String) As ListViewItem
        Return Find(Of ListView)(list, "lvForms").Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(1).Text = name)
    End Function

    <Fact> Public Sub AddAFormThenEditIt()
        Dim name = Unique("CMS-1500")
        Dim list As New RenlaRex.GridForms
        list.StartPosition = FormStartPosition.CenterScreen
        list.Show()
        Click(list, "pbNew")
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.GridFormsEdit).Single
        Assert.Equal("Active", Find(Of ComboBox)(edit, "cmbStatus").Text)
        Find(Of TextBox)(edit, "txtDescription").Text = name
        Find(Of TextBox)(edit, "txtLinesPerPage").Text = "60"
        Find(Of TextBox)(edit, "txtTopMargin").Text = "0.5"
        Click(edit, "swButtonSave")
        edit.Close()
        Assert.Equal("Active", ListItem(list, name).SubItems(2).Text)

        ListItem(list, name).Selected = True
        Click(list, "pbEdit")
        edit = Application.OpenForms.OfType(Of RenlaRex.GridFormsEdit).Single
        Assert.Equal(60D, CDec(Find(Of TextBox)(edit, "txtLinesPerPage").Text))
        Find(Of ComboBox)(edit, "cmbStatus").Text = "InActive"
        Find(Of TextBox)(edit, "txtFontSize").Text = "10"
        Click(edit, "swButtonSave")
        edit.Close()
        Dim item = ListItem(list, name)
        list.Close()
        Assert.Equal("InActive", item.SubItems(2).Text)
        Assert.Equal(0.5D, CDec(Scalar("select top_margin from grid_forms where form_name = @p0", name)))
        Assert.Equal(10D, CDec(Scalar("select font_size from grid_forms where form_name = @p0", name)))
    End Sub

    <Fact> Public Sub AMarginThatIsNotANumberIsRefused()
        Dim name = Unique("Superbill")
        Dim edit As New RenlaRex.GridFormsEdit(0)
        edit.Show()
        Find(Of TextBox)(edit, "txtDescription").Text = name
        Find(Of TextBox)(edit, "txtLeftMargin").Text = "1 inch"
        Dim msg = WhenMessage()
        Click(edit, "swButtonSave")
        edit.Close()
        Assert.Contains("left margin", msg.ToString)
        Assert.Equal(0, CInt(Scalar("select count(*) from grid_forms where form_name = @p0", name)))
    End Sub
End Class
