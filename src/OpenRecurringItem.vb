' Dialog that asks whether to act on a single occurrence of a recurring appointment or on its
' whole series. The constructor stores the subject and the mode. Load then sets the wording, and
' each button closes the form with OK or Cancel as its DialogResult.
Imports System.Windows.Forms

Public Class OpenRecurringItem
    Dim _isDeleting As Boolean
    Dim _subject As String

    Public Sub New(ByVal subject As String, ByVal isDeleting As Boolean)

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _isDeleting = isDeleting
        _subject = subject

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OpenRecurringItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The occurrence option is selected on every load, so pressing OK without changing it
        ' means this occurrence only.
        rbOccurrence.Checked = True
        If Me._isDeleting Then
            Me.Text = "Remove Recurring Item"
            ' Each doubled quote ("") puts a literal quote mark around the subject in the text.
            Me.lblDescription.Text = """" & Me._subject & """ is a recurring appointment. Do you want to remove only this occurrence or the series?"
            Me.rbOccurrence.Text = "Remove this occurrence."
            Me.rbSeries.Text = "Remove the series."
        Else
            Me.lblDescription.Text = """" & Me._subject & """ is a recurring appointment. Do you want to open only this occurrence or the series?"
        End If

    End Sub
End Class
