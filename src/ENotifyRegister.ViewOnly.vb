Partial Public Class ENotifyRegister
    ''' <summary>
    ''' Shows the registered account without letting it be changed or sent again: the entry
    ''' fields become read-only and only the panel's Close button stays enabled.
    ''' </summary>
    Private Sub ViewOnly()
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).ReadOnly = True
            ElseIf TypeOf ctl Is ComboBox Then
                ctl.Enabled = False
            End If
        Next
        For Each ctl As Control In Me.pnlStandard.Controls
            ctl.Enabled = ctl Is Me.swButtonClose
        Next
    End Sub
End Class
