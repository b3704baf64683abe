' Lists the rows of the grid_forms table in a list view and opens GridFormsEdit windows to add or
' change them. The constructor fills the list and selects its last row. The New and Edit buttons
' subscribe each edit window's Populate event to this form's Populate, so the list reloads
' whenever that event is raised. Double-clicking a row goes through the Edit button.
Imports melralin.solutions.swdbhelper
Imports Melralin.Solutions.globals

Partial Public Class GridForms

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Populate must run after InitializeComponent, because it fills lvForms.
        Populate()

        If lvForms.Items.Count > 0 Then

            lvForms.Focus()
            ' Selects the last row in the order the query returned them, since the query has no
            ' ORDER BY.
            lvForms.Items.Item(lvForms.Items.Count - 1).Selected = True
            lvForms.Select()

        End If

    End Sub

    Sub Populate()

        ' Clearing first stops repeated reloads from duplicating rows.
        lvForms.Items.Clear()
        Dim lsSQL As String
        Dim lviTemp As System.Windows.Forms.ListViewItem
        Dim dr As SqlClient.SqlDataReader

        lsSQL = "select form_id, form_name, status" & _
            " from grid_forms"

        dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, lsSQL)
        Do While dr.Read

            ' The form_id becomes the item text, which pbEdit_Click reads back with CInt.
            lviTemp = New System.Windows.Forms.ListViewItem(CStr(dr.Item(0)))
            lviTemp.SubItems.Add(swglobals.sNullToEmpty(dr.Item("form_name")))
            lviTemp.SubItems.Add(swglobals.sNullToEmpty(dr.Item("status")))
            Me.lvForms.AddRow(lviTemp)

        Loop

        dr.Close()

    End Sub

    Private Sub pbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNew.Click

        Dim frmEdit As GridFormsEdit
        ' Passes 0 where pbEdit_Click passes a selected row's id.
        frmEdit = New GridFormsEdit(0)
        AddHandler frmEdit.Populate, AddressOf Populate
        swglobals.CenterMdiWindow(frmEdit)
        frmEdit.Show()

    End Sub

    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click

        If Me.lvForms.SelectedItems.Count > 0 Then
            Dim frmEdit As GridFormsEdit
            frmEdit = New GridFormsEdit(CInt(Me.lvForms.Items(Me.lvForms.SelectedIndices(0)).SubItems(0).Text))
            swglobals.CenterMdiWindow(frmEdit)
            AddHandler frmEdit.Populate, AddressOf Populate
            frmEdit.Show()

        Else

            MessageBox.Show("Please select a row before pressing Edit")

        End If


    End Sub

    Private Sub lvForms_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvForms.DoubleClick

        ' Uses the Edit handler, including its prompt when no row is selected.
        pbEdit.PerformClick()

    End Sub
End Class
