' Stand-in for the maker's room assignment window (SchedulerShared.CheckInAssign): puts an arrived appointment in one of the rooms.
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.StandIn
Imports Melralin.StandIn.Db

Namespace Global.SchedulerShared
    Public Class CheckInAssign
        Inherits Form

        Private ReadOnly _apptId As Integer
        Friend cmbRoom As New ComboBox With {.Name = "cmbRoom", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(70, 14), .Width = 200}
        Friend WithEvents btnOk As New Button With {.Name = "btnOk", .Text = "OK", .Location = New Point(100, 54), .Width = 80}
        Friend btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(190, 54), .Width = 80, .DialogResult = DialogResult.Cancel}

        ''' <summary>The rooms (rooms), with the appointment's own room chosen.</summary>
        Public Sub New(ByVal appointmentId As Object)
            _apptId = CInt(appointmentId)
            Name = "CheckInAssign"
            Text = "Assign Room"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(285, 92)
            Controls.AddRange({New Label With {.Text = "Room", .Location = New Point(12, 17), .AutoSize = True}, cmbRoom, btnOk, btnCancel})
            AcceptButton = btnOk
            CancelButton = btnCancel
            cmbRoom.Items.Add(New IdText With {.Id = 0, .Text = "(none)"})
            Dim current As Integer = intNullToEmpty(Scalar("select room_id from appointments where appointment_id = @a", "@a", _apptId))
            For Each r As DataRow In Table("select room_id, room_code from rooms order by room_code").Rows
                cmbRoom.Items.Add(New IdText With {.Id = CInt(r(0)), .Text = sNullToEmpty(r(1))})
            Next
            cmbRoom.SelectedItem = cmbRoom.Items.Cast(Of IdText).FirstOrDefault(Function(x) x.Id = current)
            If cmbRoom.SelectedIndex < 0 Then cmbRoom.SelectedIndex = 0
        End Sub

        Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
            Dim roomId As Integer = CType(cmbRoom.SelectedItem, IdText).Id
            Exec("update appointments set room_id = @r, update_dt = @now, update_employee_id = @emp where appointment_id = @a", "@r", If(roomId = 0, Nothing, CObj(roomId)), "@now", Now, "@emp", gnEmployeeId, "@a", _apptId)
            DialogResult = DialogResult.OK
            Close()
        End Sub
    End Class
End Namespace
