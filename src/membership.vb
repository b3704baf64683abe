' Lists membership records in a list view and opens the edit and fee configuration forms for them.
' Populate reloads the list from the database, joining each membership to its CPT code description
' and ordering by status then description; the constructor calls it once and selects the first
' row. The new and edit forms are shown non-modally, so their Populate event is wired to this
' form's Populate, letting them refresh the list after a change. A row is identified by the
' membership id held in its first column.
Option Explicit On

Imports melralin.solutions.swdbhelper.dbHelper
Imports melralin.solutions.globals.swglobals

Public Class Membership
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Populate()

        If lvMembership.Items.Count > 0 Then
            lvMembership.Focus()
            lvMembership.Items(0).Selected = True
            lvMembership.Select()
        End If
    End Sub

    Public Sub Populate()
        ' Cleared first so repeated calls from the edit forms' Populate events do not duplicate
        ' rows.
        lvMembership.Items.Clear()
        Const cmd As String = "SELECT a.membership_id, a.description, a.amount, b.description AS cpt_description, a.status " & _
                            " FROM membership AS a " & _
                            " LEFT JOIN cpt_codes AS b ON a.cpt_code_id = b.cpt_code_id " & _
                            " ORDER BY a.status, a.description "
        ' Runs on the shared gDBConnection1; the reader is closed after the loop so the connection
        ' can serve later commands.
        Dim dr As SqlClient.SqlDataReader = ExecuteReader(gDBConnection1, CommandType.Text, cmd)
        Dim lvItem As ListViewItem
        While dr.Read
            lvItem = New ListViewItem(CStr(dr.Item("membership_id")))
            lvItem.SubItems.Add(dr.Item("description"))
            ' Null amounts show as 0 and null CPT descriptions or statuses as empty text; this
            ' column order is what the handlers read back, with 0 the id and 1 the description.
            lvItem.SubItems.Add(CStr(decNullToZero(dr.Item("amount"))))
            lvItem.SubItems.Add(sNullToEmpty(dr.Item("cpt_description")))
            lvItem.SubItems.Add(sNullToEmpty(dr.Item("status")))
            lvMembership.AddRow(lvItem)
        End While
        dr.Close()
    End Sub

    Private Sub pbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNew.Click
        ' -1 is passed in place of a selected membership id.
        Dim frm As New MembershipEdit(-1)
        AddHandler frm.Populate, AddressOf Populate
        CenterMdiWindow(frm)
        frm.Show()
    End Sub

    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click
        If lvMembership.SelectedItems.Count <= 0 Then
            MessageBox.Show("Please select a row before pressing Edit")
            Exit Sub
        End If
        Dim frm As New MembershipEdit(CInt(lvMembership.Items(lvMembership.SelectedIndices(0)).SubItems(0).Text))
        CenterMdiWindow(frm)
        AddHandler frm.Populate, AddressOf Populate
        frm.Show()
    End Sub

    Private Sub lvMembership_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMembership.DoubleClick
        pbEdit.PerformClick()
    End Sub

    Private Sub pbConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbConfig.Click
        If lvMembership.SelectedItems.Count <= 0 Then
            MessageBox.Show("Please select a row before pressing Config")
            Exit Sub
        End If
        ' Gets the id and description of the selected row; no Populate handler is attached, so
        ' changes made there do not reload this list.
        Dim frm As New MembershipFeeConfig(CInt(lvMembership.Items(lvMembership.SelectedIndices(0)).SubItems(0).Text), lvMembership.Items(lvMembership.SelectedIndices(0)).SubItems(1).Text)
        CenterMdiWindow(frm)
        frm.Show()
    End Sub
End Class
