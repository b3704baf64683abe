Imports Xunit
Imports C1.Win.C1FlexGrid

' Billing > Clearing Houses (Main.3.vb): the clearinghouse list and its edit dialog.
Public Class ClearinghousesTests
    Public Sub New()
        TestDatabase.Start()
    End Sub

    Private Shared Function GridRow(ByVal list As Form, ByVal name As String) As Integer
        Dim grid = Find(Of C1FlexGrid)(list, "fgClearingHouses")
        For r As Integer = 1 To grid.Rows.Count - 1
            If CStr(grid(r, "clearinghouse_name")) = name Then Return r
        Next
        Return -1
    End Function

    Private Shared Sub Fill(ByVal dlg As Form, ByVal name As String)
        For Each f In {New With {.Box = "txtClearinghousename", .Value = name}, New With {.Box = "txtReceiverCode", .Value = "330897513"},
                       New With {.Box = "txtSenderCode", .Value = "RX1001"}, New With {.Box = "txtContactName", .Value = "Pat Claims"},
                       New With {.Box = "txtEmail", .Value = "edi@clearing.example"}, New With {.Box = "txtFax", .Value = "(217) 555-0199"},
                       New With {.Box = "txtPhone", .Value = "(217) 555-0198"}}
            Find(Of TextBox)(dlg, f.Box).Text = f.Value
        Next
        Find(Of ComboBox)(dlg, "cmbSenderQualifyer").SelectedIndex = 8
        Find(Of CheckBox)(dlg, "cbTestMode").Checked = True
    End Sub

    <Fact> Public Sub AddAClearinghouseThenEditIt()
        Dim name = Unique("Office Ally")
        Dim list As New RenlaRex.Clearinghouses
        list.StartPosition = FormStartPosition.CenterScreen
        list.Show()
        WhenShown(Of RenlaRex.EditClearingHouses)(Sub(dlg)
                                                       Assert.Equal("Add New Clearinghouse", dlg.Text)
                                                       Fill(dlg, name)
                                                       Click(dlg, "swButtonSave")
                                                       dlg.Close()
                                                   End Sub)
        Click(list, "pbNew")
        Assert.True(GridRow(list, name) > 0)

        Find(Of C1FlexGrid)(list, "fgClearingHouses").Row = GridRow(list, name)
        WhenShown(Of RenlaRex.EditClearingHouses)(Sub(dlg)
                                                       Assert.Equal("330897513", Find(Of TextBox)(dlg, "txtReceiverCode").Text)
                                                       Assert.True(Find(Of CheckBox)(dlg, "cbTestMode").Checked)
                                                       Find(Of TextBox)(dlg, "txtClearinghousename").Text = name & " West"
                                                       Find(Of CheckBox)(dlg, "cbTestMode").Checked = False
                                                       Click(dlg, "swButtonSave")
                                                       dlg.Close()
                                                   End Sub)
        Click(list, "pbEdit")
        Dim row = GridRow(list, name & " West")
        list.Close()
        Assert.True(row > 0)
        Assert.Equal("ZZ|N", CStr(Scalar("select interchange_sender_id + '|' + test_mode from clearinghouses where clearinghouse_name = @p0", name & " West")))
    End Sub

    ' Fax and phone start out holding their blank masks, so five fields are missing on a new clearinghouse.
    <Fact> Public Sub MissingRequiredFieldsAreReportedTogether()
        Dim dlg As New RenlaRex.EditClearingHouses(-1)
        dlg.Show()
        Dim msg = WhenMessage()
        Click(dlg, "swButtonSave")
        dlg.Close()
        Assert.Equal(5, msg.ToString.Split({Environment.NewLine}, StringSplitOptions.None).Length)
        Assert.StartsWith("Missing clearinghouse name", msg.ToString)
    End Sub
End Class
