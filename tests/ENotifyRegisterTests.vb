Imports Xunit

' Administration > eNotify (Main.Menus.vb): registering the office's e-Notify account with the partner service.
<Collection("Program")>
Public Class ENotifyRegisterTests
    ''' <summary>
    ''' Registers the e-Notify account and then checks the scheduler_interfaces row and the form's
    ''' view-only state on reopening. Both tests need the registration row absent, so the
    ''' constructor deletes row 1 before each test.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
        ' Without a row the form opens in the InActive state and editable, as the first assert
        ' expects.
        Exec("delete from scheduler_interfaces where scheduler_interface_id = 1")
    End Sub

    <Fact> Public Sub RegisterTheAccountThenItOpensViewOnly()
        Dim frm = Opened(New RenlaRex.ENotifyRegister)
        Assert.Equal("InActive", Find(Of Label)(frm, "lblStatus").Text)
        ' Picking the first office fills the phone box, and also the email that the saved row
        ' later shows, from that office.
        Find(Of ComboBox)(frm, "cmbOffice").SelectedIndex = 0
        Assert.Equal("(217) 555-0100", Find(Of TextBox)(frm, "txtPhone").Text)
        Find(Of ComboBox)(frm, "cmbProvider").SelectedValue = 1
        Find(Of TextBox)(frm, "txtAccountName").Text = "RenlaRex Medical"
        ' Save is clicked without closing, so the status label and read-only boxes can be checked
        ' on the same form.
        Click(frm, "swButtonSave")
        Assert.Equal("Pending", Find(Of Label)(frm, "lblStatus").Text)
        Assert.True(Find(Of TextBox)(frm, "txtAccountName").ReadOnly)
        frm.Close()
        Using dr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(Melralin.Solutions.globals.gDBConnection1, CommandType.Text,
                "select status, office_id, provider_id, email, client_access_key_id, client_secret_key from scheduler_interfaces where scheduler_interface_id = 1")
            Assert.True(dr.Read)
            ' The first four columns are compared as strings, so the numeric office and provider
            ' ids read as "1".
            Assert.Equal({"Pending", "1", "1", "office@renlarex.example"}, Enumerable.Range(0, 4).Select(Function(i) CStr(dr(i))).ToArray)
            ' The generated keys are only checked for being non-empty, not for any value.
            Assert.NotEqual("", CStr(dr("client_access_key_id")))
            Assert.NotEqual("", CStr(dr("client_secret_key")))
        End Using

        frm = Opened(New RenlaRex.ENotifyRegister)
        ' Values are collected before Close and asserted after it, in the order ReadOnly, office
        ' Enabled, Save Enabled.
        Dim viewOnly = {Find(Of TextBox)(frm, "txtAccountName").ReadOnly, Find(Of ComboBox)(frm, "cmbOffice").Enabled, Find(Of Button)(frm, "swButtonSave").Enabled}
        Dim office = Find(Of ComboBox)(frm, "cmbOffice").Text
        frm.Close()
        Assert.Equal({True, False, False}, viewOnly)
        Assert.Equal("RenlaRex Medical Office", office)
    End Sub

    <Fact> Public Sub AccountNameOfficeAndProviderAreRequired()
        Dim frm = Opened(New RenlaRex.ENotifyRegister)
        Find(Of TextBox)(frm, "txtEmail").Text = "office@renlarex.example"
        ' The three required-field messages arrive as one text, one per line, in form order.
        Dim msg = SaveAndClose(frm)
        Assert.Equal(String.Join(Environment.NewLine, {"Please enter a value for the Account Name field.", "Please enter a value for the Office field.",
                                                       "Please enter a value for the Provider Contact field."}), msg)
        ' Scalar returns Nothing when no row exists, so Null shows the refused save wrote nothing.
        Assert.Null(Scalar("select status from scheduler_interfaces where scheduler_interface_id = 1"))
    End Sub
End Class
