' Lists scheduler tasks from the database in a list view, filtered by radio buttons for pending,
' all or completed status. Populate rebuilds the list from a query and runs on load, on each radio
' change, and when the edit dialog raises its Populate event. Pressing view or double-clicking a
' row opens that dialog for the selected task.
Option Strict Off
Option Explicit On 

Imports Melralin.Solutions
Imports Melralin.Solutions.swdbhelper
Imports Melralin.Solutions.globals
Imports System.Data
Imports System.Data.SqlClient

Public Class Tasks
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

Private Sub Tasks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    rbPending.Checked = True
    Me.Populate()
End Sub

Sub Populate()

    Dim dr As SqlDataReader
    Dim sqlSelect As String
    Dim limit As String = ""
    Dim _lvViewItem As ListViewItem
    Dim orderby As String

    lvTask.Items.Clear()

    ' If no button is checked, limit stays empty and every task is listed.
    If rbPending.Checked = True Then
        limit = " where status='Pending' "
    End If
    If rbAll.Checked = True Then
        limit = ""
    End If
    If rbCompleted.Checked = True Then
        limit = " where status='Completed' "
    End If

    orderby = " order by task_dt DESC "
    sqlSelect = "select task_id, task_message, status, external_task_id, task_dt from scheduler_tasks " & _
                limit & orderby

    dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sqlSelect)
    Try
        Do While dr.Read()
            ' Columns are task id, external id, message, short date and status; pbView_Click reads
            ' them by these indexes.
            _lvViewItem = New ListViewItem((intNullToEmpty(dr("task_id"))))

            _lvViewItem.SubItems.Add((intNullToEmpty(dr("external_task_id"))))
            _lvViewItem.SubItems.Add(sNullToEmpty(dr("task_message")))
            _lvViewItem.SubItems.Add(dtNullToEmpty(dr("task_dt")).ToShortDateString)
            _lvViewItem.SubItems.Add(sNullToEmpty(dr("status")))

            lvTask.AddRow(_lvViewItem)
        Loop
    Finally
        ' Closes the reader even if reading or adding a row throws.
        dr.Close()
    End Try

End Sub

Private Sub pbView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbView.Click
    If lvTask.SelectedItems.Count > 0 Then
        ' Passes subitems 0, 1 and 3, which are the task id, the external id and the date text.
        Dim mkTasks As New TasksEdit((lvTask.Items(lvTask.SelectedIndices(0)).SubItems(0).Text), lvTask.Items(lvTask.SelectedIndices(0)).SubItems(1).Text, lvTask.Items(lvTask.SelectedIndices(0)).SubItems(3).Text)
        ' Lets the dialog refresh this list while it is open; the handler is removed before
        ' Dispose.
        AddHandler mkTasks.Populate, AddressOf Populate
        mkTasks.StartPosition = FormStartPosition.CenterScreen
        mkTasks.ShowDialog()
        RemoveHandler mkTasks.Populate, AddressOf Populate
        mkTasks.Dispose()
    Else
        MessageBox.Show("Please select a row before pressing Edit")
    End If
End Sub

Private Sub lvTask_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTask.DoubleClick
    pbView.PerformClick()
End Sub


Private Sub rbPending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPending.CheckedChanged
    Populate()
End Sub


Private Sub rbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged
    Populate()
End Sub

Private Sub rbCompleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCompleted.CheckedChanged
    Populate()
End Sub

End Class
