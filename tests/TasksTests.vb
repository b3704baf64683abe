Imports Xunit

' Administration > To Do List (Main.Menus.vb): e-Notify tasks, filtered by status, and their update sent to the partner service.
<Collection("Program")>
Public Class TasksTests
    ''' <summary>
    ''' The two messages are what the list shows in its third column, so the assertions pick out
    ''' this test's own rows by them even when other rows share the database.
    ''' </summary>
    Private ReadOnly pending As String = Unique("Call back: reschedule")
    Private ReadOnly completed As String = Unique("Confirmed by text")
    ''' <summary>
    ''' The pending task takes this id and the completed one takes id + 1. Their external ids are
    ''' 5000 plus the task id, so a pendingId of 7 gives tasks 7 and 8 with external ids 5007 and
    ''' 5008.
    ''' </summary>
    Private ReadOnly pendingId As Integer

    Public Sub New()
        TestDatabase.Start()
        ' The next free key is max + 1, and isnull makes it 1 on an empty table. xUnit builds a
        ' new instance for each test, so every test adds its own two rows.
        pendingId = CInt(Scalar("select isnull(max(task_id), 0) + 1 from scheduler_tasks"))
        ' The two rows differ only in status ('Pending' here, 'Completed' below), so each radio
        ' filter should show exactly one of them.
        Exec("insert into scheduler_tasks (task_id, external_task_id, type_name, task_message, task_dt, status) values (@p0, @p1, 'Reply', @p2, @p3, 'Pending')", pendingId, 5000 + pendingId, pending, Today)
        Exec("insert into scheduler_tasks (task_id, external_task_id, type_name, task_message, task_dt, status) values (@p0, @p1, 'Reply', @p2, @p3, 'Completed')", pendingId + 1, 5001 + pendingId, completed, Today)
    End Sub

    ''' <summary>
    ''' Column index 2 of each row holds the task message. The result is a snapshot, so it has to be
    ''' taken again after every filter change.
    ''' </summary>
    Private Shared Function Messages(ByVal list As Form) As String()
        Return Find(Of ListView)(list, "lvTask").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray
    End Function

    <Fact> Public Sub ListTasksByStatus()
        Dim list = Opened(New RenlaRex.Tasks)
        Dim shown = Messages(list)
        Find(Of RadioButton)(list, "rbCompleted").Checked = True
        Dim done = Messages(list)
        Find(Of RadioButton)(list, "rbAll").Checked = True
        Dim all = Messages(list)
        ' The list is closed before the assertions so that a failing one does not leave the form
        ' open for later tests in the collection.
        list.Close()
        Assert.Contains(pending, shown)
        Assert.DoesNotContain(completed, shown)
        Assert.Equal({False, True}, {done.Contains(pending), done.Contains(completed)})
        Assert.Equal({True, True}, {all.Contains(pending), all.Contains(completed)})
    End Sub

    ''' <summary>
    ''' scheduler_interfaces row 1 holds the account keys that the update depends on. The last test
    ''' deletes that row and the update then fails.
    ''' </summary>
    <Fact> Public Sub CompleteATaskAndTellThePartner()
        Dim client As New XFrame.PartnerAPI.SDK.PartnerAPIClient("partner", "partner-secret")
        Dim request As New XFrame.PartnerAPI.SDK.Model.CreateAccountRequest
        request.Account.AccountName = "RenlaRex Medical"
        request.Account.Email = "office@renlarex.example"
        request.Account.Phone = "(217) 555-0100"
        Dim account = client.CreateAccount(request).Result.Account
        ' The row is deleted first so that the insert cannot collide with a row 1 left by another
        ' test.
        Exec("delete from scheduler_interfaces where scheduler_interface_id = 1")
        Exec("insert into scheduler_interfaces (scheduler_interface_id, status, client_access_key_id, client_secret_key) values (1, 'Pending', @p0, @p1)", account.AccessKeyId, account.SecretKey)

        Dim list = Opened(New RenlaRex.Tasks)
        ListItem(list, "lvTask", 2, pending).Selected = True
        Dim msg As String = Nothing
        ' The handler is set up before the click because the dialog opens during that click.
        WhenShown(Of RenlaRex.TasksEdit)(Sub(dlg)
                                              Find(Of ComboBox)(dlg, "cmbStatus").Text = "Completed"
                                              msg = SaveAndClose(dlg)
                                          End Sub)
        Click(list, "pbView")
        Dim shown = Messages(list)
        list.Close()
        ' The message uses the external id, not the task id. A pendingId of 7 gives "Task 5007
        ' updated: complete".
        Assert.Equal("Task " & (5000 + pendingId) & " updated: complete", msg)
        ' After the save the list refreshes under its opening filter, which leaves out completed
        ' tasks.
        Assert.DoesNotContain(pending, shown)
        Assert.Equal("Completed", Scalar("select status from scheduler_tasks where task_id = @p0", pendingId))
    End Sub

    <Fact> Public Sub WithoutARegisteredAccountTheUpdateFailsButTheStatusIsKept()
        Exec("delete from scheduler_interfaces where scheduler_interface_id = 1")
        Dim dlg = Opened(New RenlaRex.TasksEdit(pendingId, 5000 + pendingId, Today.ToShortDateString))
        Find(Of ComboBox)(dlg, "cmbStatus").Text = "Completed"
        ' The message is watched for before the click that raises it.
        Dim msg = WhenMessage(2)
        Click(dlg, "swButtonSave")
        dlg.Close()
        ' StartsWith is used because the message goes on past this fixed text.
        Assert.StartsWith("Connection Failed. Cannot update eNotify services. Error 222", msg.ToString)
        ' The new status is stored even though telling the partner failed.
        Assert.Equal("Completed", Scalar("select status from scheduler_tasks where task_id = @p0", pendingId))
    End Sub
End Class
