Imports Xunit

' Administration > Forms (Main.Menus.vb): the print-form list and its modeless editor.
<Collection("Program")>
Public Class GridFormsTests
    ''' <summary>
    ''' Adds a print form through the list's pbNew and pbEdit buttons, whose GridFormsEdit opens
    ''' modeless and is found in Application.OpenForms after the click. The ListView's subitems and
    ''' the grid_forms columns are then checked. A second test saves a non-numeric margin and
    ''' expects a refusal with no row written.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
    End Sub

    <Fact> Public Sub AddAFormThenEditIt()
        Dim name = Unique("CMS-1500")
        Dim list = Opened(New RenlaRex.GridForms)
        Click(list, "pbNew")
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.GridFormsEdit).Single
        ' A new form starts as Active before anything is typed.
        Assert.Equal("Active", Find(Of ComboBox)(edit, "cmbStatus").Text)
        Find(Of TextBox)(edit, "txtDescription").Text = name
        Find(Of TextBox)(edit, "txtLinesPerPage").Text = "60"
        Find(Of TextBox)(edit, "txtTopMargin").Text = "0.5"
        SaveAndClose(edit)
        ' ListItem matches the name in subitem 1, and subitem 2 holds the status. It returns
        ' Nothing when no item matches, so a missing row fails here with an exception.
        Assert.Equal("Active", ListItem(list, "lvForms", 1, name).SubItems(2).Text)

        ListItem(list, "lvForms", 1, name).Selected = True
        Click(list, "pbEdit")
        edit = Application.OpenForms.OfType(Of RenlaRex.GridFormsEdit).Single
        ' Comparing as a decimal makes the check independent of how the box formats the number.
        Assert.Equal(60D, CDec(Find(Of TextBox)(edit, "txtLinesPerPage").Text))
        Find(Of ComboBox)(edit, "cmbStatus").Text = "InActive"
        Find(Of TextBox)(edit, "txtFontSize").Text = "10"
        SaveAndClose(edit)
        Dim status = ListItem(list, "lvForms", 1, name).SubItems(2).Text
        list.Close()
        Assert.Equal("InActive", status)
        ' The top margin saved on add survives the second save, which only changed status and font
        ' size.
        Assert.Equal(0.5D, CDec(Scalar("select top_margin from grid_forms where form_name = @p0", name)))
        Assert.Equal(10D, CDec(Scalar("select font_size from grid_forms where form_name = @p0", name)))
    End Sub

    <Fact> Public Sub AMarginThatIsNotANumberIsRefused()
        Dim name = Unique("Superbill")
        Dim edit = Opened(New RenlaRex.GridFormsEdit(0))
        Find(Of TextBox)(edit, "txtDescription").Text = name
        Find(Of TextBox)(edit, "txtLeftMargin").Text = "1 inch"
        Assert.Contains("left margin", SaveAndClose(edit))
        ' A count of zero shows the refused save inserted nothing under that name.
        Assert.Equal(0, CInt(Scalar("select count(*) from grid_forms where form_name = @p0", name)))
    End Sub
End Class
