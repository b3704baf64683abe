Imports Xunit

' Administration > Memberships (Main.3.vb): the plan list and its modeless editor.
Public Class MembershipTests
    Private ReadOnly cptCodeId As Integer
    Private ReadOnly cptCode As String = Unique("97").Substring(0, 8)

    Public Sub New()
        TestDatabase.Start()
        cptCodeId = CInt(Scalar("select isnull(max(cpt_code_id), 0) + 1 from cpt_codes"))
        Exec("insert into cpt_codes (cpt_code_id, cpt_code, description, status, type) values (@p0, @p1, 'Therapeutic exercise', 'Active', 'Billing')", cptCodeId, cptCode)
    End Sub

    Private Shared Function ListItem(ByVal list As Form, ByVal name As String) As ListViewItem
        Return Find(Of ListView)(list, "lvMembership").Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(1).Text = name)
    End Function

    <Fact> Public Sub AddAPlanThenEditIt()
        Dim name = Unique("Wellness plan")
        Dim list As New RenlaRex.Membership
        list.StartPosition = FormStartPosition.CenterScreen
        list.Show()
        Click(list, "pbNew")
        Dim edit = Application.OpenForms.OfType(Of RenlaRex.MembershipEdit).Single
        Find(Of TextBox)(edit, "txtDescription").Text = name
        Find(Of TextBox)(edit, "txtAmount").Text = "49.50"
        Find(Of TextBox)(edit, "txtVisitsAllowed").Text = "10"
        Find(Of TextBox)(edit, "txtBilledEveryNo").Text = "1"
        Find(Of ComboBox)(edit, "cmbBilledEveryPeriod").Text = "Month"
        Find(Of ComboBox)(edit, "cmbFeeProfiles").Text = "Standard"
        Find(Of RadioButton)(edit, "rbEoM").Checked = True
        Dim cpt = Find(Of ComboBox)(edit, "cmbCptCodes")
        cpt.SelectedIndex = cpt.FindString(cptCode & "/")
        Find(Of CheckBox)(edit, "cbAutoFTP").Checked = True
        Click(edit, "swButtonSave")
        edit.Close()
        Dim item = ListItem(list, name)
        Assert.Equal("Therapeutic exercise", item.SubItems(3).Text)
        Assert.Equal("Active", item.SubItems(4).Text)

        item.Selected = True
        Click(list, "pbEdit")
        edit = Application.OpenForms.OfType(Of RenlaRex.MembershipEdit).Single
        Assert.True(Find(Of RadioButton)(edit, "rbEoM").Checked)
        Assert.True(Find(Of CheckBox)(edit, "cbAutoFTP").Checked)
        Find(Of TextBox)(edit, "txtAmount").Text = "55.00"
        Click(edit, "swButtonSave")
        edit.Close()
        Assert.Equal("55.0000", ListItem(list, name).SubItems(2).Text)
        list.Close()
        Using dr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(Melralin.Solutions.globals.gDBConnection1, CommandType.Text,
                "select month_recurrency, cpt_code_id, treat_as_prepaid, fee_profile_id, billed_every_period, visits_allowed from membership where description = @p0", New SqlClient.SqlParameter("@p0", name))
            Assert.True(dr.Read)
            Assert.Equal({"end_of_month", CStr(cptCodeId), "Y", "1", "Month", "10"}, Enumerable.Range(0, 6).Select(Function(i) CStr(dr(i))).ToArray)
        End Using
    End Sub

    <Fact> Public Sub DescriptionPriceAndVisitsAreRequired()
        Dim edit As New RenlaRex.MembershipEdit(-1)
        edit.Show()
        Dim msg = WhenMessage()
        Click(edit, "swButtonSave")
        edit.Close()
        Assert.Equal(String.Join(Environment.NewLine, {"Please enter a value for the Description field.", "Please enter a value for the Price field.",
                                                       "Please enter a value for the Visits Allowed field."}), msg.ToString)
    End Sub
End Class
