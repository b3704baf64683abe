Imports Xunit
Imports C1.Win.C1FlexGrid

' Billing > Clearing Houses (Main.Menus.vb): the clearinghouse list and its edit dialog.
<Collection("Program")>
Public Class ClearinghousesTests
    ''' <summary>
    ''' Adds and edits a clearinghouse through the list's pbNew and pbEdit buttons, with each
    ''' EditClearingHouses dialog answered by a WhenShown handler set up before its click. The
    ''' stored columns are then read back with Scalar. A second test opens an empty dialog with id
    ''' -1 and checks that every missing required field is reported in one message.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
    End Sub

    <Fact> Public Sub AddAClearinghouseThenEditIt()
        Dim name = Unique("Office Ally")
        Dim list = Opened(New RenlaRex.Clearinghouses)
        WhenShown(Of RenlaRex.EditClearingHouses)(Sub(dlg)
                                                       Assert.Equal("Add New Clearinghouse", dlg.Text)
                                                       ' Values are paired with the text boxes by position
                                                       ' through Select's index, so both arrays must stay
                                                       ' in the same order. For example, index 5 puts
                                                       ' "(217) 555-0199" into txtFax.
                                                       Dim values = {name, "330897513", "RX1001", "Pat Claims", "edi@clearing.example", "(217) 555-0199", "(217) 555-0198"}
                                                       For Each box In {"txtClearinghousename", "txtReceiverCode", "txtSenderCode", "txtContactName", "txtEmail", "txtFax", "txtPhone"}.Select(Function(b, i) New With {b, i})
                                                           Find(Of TextBox)(dlg, box.b).Text = values(box.i)
                                                       Next
                                                       ' Only the part before the dash reaches the
                                                       ' database: the final query expects ZZ in
                                                       ' interchange_sender_id.
                                                       Find(Of ComboBox)(dlg, "cmbSenderQualifyer").Text = "ZZ - Mutually Defined"
                                                       Find(Of CheckBox)(dlg, "cbTestMode").Checked = True
                                                       SaveAndClose(dlg)
                                                   End Sub)
        Click(list, "pbNew")
        ' Selecting the saved row decides which clearinghouse pbEdit opens.
        Find(Of C1FlexGrid)(list, "fgClearingHouses").Row = GridRow(list, "fgClearingHouses", "clearinghouse_name", name)
        WhenShown(Of RenlaRex.EditClearingHouses)(Sub(dlg)
                                                       ' The edit dialog reloads the saved receiver code
                                                       ' and the test-mode box, which confirms the add
                                                       ' stored them.
                                                       Assert.Equal("330897513", Find(Of TextBox)(dlg, "txtReceiverCode").Text)
                                                       Assert.True(Find(Of CheckBox)(dlg, "cbTestMode").Checked)
                                                       Find(Of TextBox)(dlg, "txtClearinghousename").Text = name & " West"
                                                       Find(Of CheckBox)(dlg, "cbTestMode").Checked = False
                                                       SaveAndClose(dlg)
                                                   End Sub)
        Click(list, "pbEdit")
        ' The row is looked up before the list closes, and asserted only after, so a failure still
        ' closes the form.
        Dim row = GridRow(list, "fgClearingHouses", "clearinghouse_name", name & " West")
        list.Close()
        Assert.True(row > 0)
        ' Joining the two columns checks both in one query: the sender qualifier kept ZZ, and
        ' unchecking test mode stored N.
        Assert.Equal("ZZ|N", CStr(Scalar("select interchange_sender_id + '|' + test_mode from clearinghouses where clearinghouse_name = @p0", name & " West")))
    End Sub

    ' Fax and phone start out holding their blank masks, so five fields are missing on a new clearinghouse.
    <Fact> Public Sub MissingRequiredFieldsAreReportedTogether()
        Dim msg = SaveAndClose(Opened(New RenlaRex.EditClearingHouses(-1)))
        ' StringSplitOptions.None keeps empty entries, so exactly five lines means one line per
        ' missing field and no extras.
        Assert.Equal(5, msg.Split({Environment.NewLine}, StringSplitOptions.None).Length)
        Assert.StartsWith("Missing clearinghouse name", msg)
    End Sub
End Class
