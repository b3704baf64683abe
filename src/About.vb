' This program's About box (Help > About): the product name, its version and an OK button.
Public Class About
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblProduct As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents btnOk As Button

    Public Sub New()
        Text = "About Scheduler"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(320, 130)
        ' The title reuses the form's own font name at 12 points bold, so only size and weight
        ' differ from the version line.
        lblProduct = New Label With {.Text = "RenlaRex Scheduler", .Font = New Font(Font.Name, 12, FontStyle.Bold), .Location = New Point(16, 16), .AutoSize = True}
        lblVersion = New Label With {.Text = "Version " & My.Application.Info.Version.ToString(), .Location = New Point(16, 50), .AutoSize = True}
        btnOk = New Button With {.Text = "OK", .Location = New Point(228, 90), .DialogResult = DialogResult.OK}
        Controls.AddRange(New Control() {lblProduct, lblVersion, btnOk})
        ' Enter and Escape both go to the OK button, so either key closes the box.
        AcceptButton = btnOk
        CancelButton = btnOk
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' Main opens this box with Show, not ShowDialog, and a modeless form ignores the button's
        ' DialogResult, so this Close is what ends it.
        Close()
    End Sub
End Class
