Imports Xunit

' Administration > Memberships (Main.Menus.vb): the plan list and its modeless editor.
<Collection("Program")>
Public Class MembershipTests
    Private ReadOnly cptCodeId As Integer
    ''' <summary>
    ''' The code is cut to its first 8 characters. FindString with a trailing "/" then matches only
    ''' combo entries that begin with this code.
    ''' </summary>
    Private ReadOnly cptCode As String = Unique("97").Substring(0, 8)

    Public Sub New()
        TestDatabase.Start()
        ' Like the fee tests, the id is max + 1, so the inserted CPT code is new.
        cptCodeId = CInt(Scalar("select isnull(max(cpt_code_id), 0) + 1 from cpt_codes"))
        Exec("insert into cpt_codes (cpt_code_id, cpt_code, description, status, type) values (@p0, @p1, 'Therapeutic exercise', 'Active', 'Billing')", cptCodeId, cptCode)
    End Sub

    ''' <summary>
    ''' Adds a plan through the editor, then reopens it. The radio button and checkbox must come
    ''' back as saved. After the amount is changed to 55.00, the list shows "55.0000". The row is
    ''' expected to hold end_of_month, the CPT id, Y, fee profile 1, Month and 10 visits.
    ''' </summary>
    <Fact> Public Sub AddAPlanThenEditIt()
        Dim name = Unique("Wellness plan")
        Dim list = Opened(New RenlaRex.Membership)
        Click(list, "pbNew")
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.MembershipEdit).Single
        ' Zip pairs each textbox name with the value at the same position: txtDescription with the
        ' name, txtAmount with "49.50", and so on.
        For Each box In {"txtDescription", "txtAmount", "txtVisitsAllowed", "txtBilledEveryNo"}.Zip({name, "49.50", "10", "1"}, Function(b, v) New With {b, v})
            Find(Of TextBox)(edit, box.b).Text = box.v
        Next
        Find(Of ComboBox)(edit, "cmbBilledEveryPeriod").Text = "Month"
        Find(Of ComboBox)(edit, "cmbFeeProfiles").Text = "Standard"
        Find(Of RadioButton)(edit, "rbEoM").Checked = True
        Dim cpt = Find(Of ComboBox)(edit, "cmbCptCodes")
        cpt.SelectedIndex = cpt.FindString(cptCode & "/")
        Find(Of CheckBox)(edit, "cbAutoFTP").Checked = True
        SaveAndClose(edit)
        Dim item = ListItem(list, "lvMembership", 1, name)
        ' In the new row, column 3 must show the CPT code's description and column 4 its status.
        Assert.Equal({"Therapeutic exercise", "Active"}, {item.SubItems(3).Text, item.SubItems(4).Text})

        item.Selected = True
        Click(list, "pbEdit")
        edit = Application.OpenForms.OfType(Of RenlaRex.MembershipEdit).Single
        Assert.True(Find(Of RadioButton)(edit, "rbEoM").Checked)
        Assert.True(Find(Of CheckBox)(edit, "cbAutoFTP").Checked)
        Find(Of TextBox)(edit, "txtAmount").Text = "55.00"
        SaveAndClose(edit)
        Dim amount = ListItem(list, "lvMembership", 1, name).SubItems(2).Text
        list.Close()
        Assert.Equal("55.0000", amount)
        Assert.Equal("end_of_month|" & cptCodeId & "|Y|1|Month|10", Scalar("select month_recurrency + '|' + convert(varchar(10), cpt_code_id) + '|' + treat_as_prepaid + '|' + convert(varchar(10), fee_profile_id) + '|' + billed_every_period + '|' + convert(varchar(10), visits_allowed) from membership where description = @p0", name))
    End Sub

    <Fact> Public Sub DescriptionPriceAndVisitsAreRequired()
        ' A new editor (-1) saved empty must report exactly three required fields, one per line,
        ' in this order.
        Dim msg = SaveAndClose(Opened(New RenlaRex.MembershipEdit(-1)))
        Assert.Equal(String.Join(Environment.NewLine, {"Please enter a value for the Description field.", "Please enter a value for the Price field.",
                                                       "Please enter a value for the Visits Allowed field."}), msg)
    End Sub
End Class
