' Stand-in for the maker's standard window (Melralin.Solutions.swfrmStandard): a left button panel with Close, a DataSet and collected error messages.
Namespace Global.Melralin.Solutions.swfrmStandard
    Public Class swfrmStandard
        Inherits System.Windows.Forms.Form
        Protected Friend pnlStandard As System.Windows.Forms.Panel
        Protected Friend WithEvents swButtonClose As Melralin.Solutions.swWindowControls.swButtonGeneric
        Protected Friend myDataset As System.Data.DataSet
        Private ReadOnly _errors As New List(Of String)

        Public Sub New()
            Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
            pnlStandard = New System.Windows.Forms.Panel With {.Name = "pnlStandard", .Dock = System.Windows.Forms.DockStyle.Left, .Width = 80}
            swButtonClose = StandardButton("swButtonClose", "Close", 11)
            pnlStandard.Controls.Add(swButtonClose)
            Controls.Add(pnlStandard)
            myDataset = New System.Data.DataSet("myDataset")
        End Sub

        ''' <summary>A 64x64 button of the panel's column at the given top.</summary>
        Protected Friend Function StandardButton(ByVal name As String, ByVal text As String, ByVal top As Integer) As Melralin.Solutions.swWindowControls.swButtonGeneric
            Return New Melralin.Solutions.swWindowControls.swButtonGeneric With {.Name = name, .Text = text, .Location = New System.Drawing.Point(8, top), .Size = New System.Drawing.Size(64, 64)}
        End Function

        Public Sub AddErrorMessage(ByVal message As String)
            _errors.Add(message)
        End Sub

        ''' <summary>Shows the collected messages, if any, in one dialog and forgets them; True when there were some.</summary>
        Protected Friend Function ShowErrorMessages() As Boolean
            If _errors.Count = 0 Then Return False
            Dim text As String = String.Join(Environment.NewLine, _errors)
            _errors.Clear()
            Using dlg As New System.Windows.Forms.Form With {.Name = "swErrorMessages", .Text = "Please correct the following", .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog,
                    .StartPosition = System.Windows.Forms.FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .ClientSize = New System.Drawing.Size(420, 200)}
                Dim ok As New System.Windows.Forms.Button With {.Name = "btnOk", .Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 32}
                Dim lbl As New System.Windows.Forms.Label With {.Name = "lblMessages", .Text = text, .Dock = System.Windows.Forms.DockStyle.Fill, .Padding = New System.Windows.Forms.Padding(10)}
                dlg.Controls.Add(lbl)
                dlg.Controls.Add(ok)
                dlg.AcceptButton = ok
                dlg.ShowDialog(Me)
            End Using
            Return True
        End Function

        Protected Friend Sub ClearErrorMessages()
            _errors.Clear()
        End Sub

        Private Sub swButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles swButtonClose.Click
            Close()
        End Sub
    End Class
End Namespace
