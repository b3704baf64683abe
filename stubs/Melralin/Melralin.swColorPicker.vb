' Stand-in for the maker's colour picker (Melralin.Solutions.swColorPicker): a drop-down of named colours with swatches.
Namespace Global.Melralin.Solutions.swColorPicker
    Public Class ColorPicker
        Inherits System.Windows.Forms.UserControl
        Private WithEvents cmbColors As New System.Windows.Forms.ComboBox With {.Dock = System.Windows.Forms.DockStyle.Fill, .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, .DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed}
        Private _color As System.Drawing.Color
        Private _setting As Boolean
        Public Property Appearance As ColorPickerAppearance
        Public Enum ColorPickerAppearance
            ComboBox
            Button
            Classic
            Flat
            TextAndColor
        End Enum

        Public Sub New()
            For Each k As System.Drawing.KnownColor In [Enum].GetValues(GetType(System.Drawing.KnownColor))
                Dim c As System.Drawing.Color = System.Drawing.Color.FromKnownColor(k)
                If Not c.IsSystemColor Then cmbColors.Items.Add(c)
            Next
            Controls.Add(cmbColors)
            Height = cmbColors.Height
            Color = System.Drawing.Color.White
        End Sub

        ''' <summary>The chosen colour; a colour that is not in the list is added to it.</summary>
        Public Property Color As System.Drawing.Color
            Get
                Return _color
            End Get
            Set(ByVal value As System.Drawing.Color)
                _color = value
                Dim index As Integer = -1
                For i As Integer = 0 To cmbColors.Items.Count - 1
                    Dim c As System.Drawing.Color = CType(cmbColors.Items(i), System.Drawing.Color)
                    If c.ToArgb = value.ToArgb AndAlso (c.Name = value.Name OrElse Not value.IsNamedColor) Then index = i : Exit For
                Next
                If index < 0 AndAlso Not value.IsEmpty Then index = cmbColors.Items.Add(value)
                _setting = True
                cmbColors.SelectedIndex = index
                _setting = False
            End Set
        End Property

        Private Sub cmbColors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColors.SelectedIndexChanged
            If Not _setting AndAlso cmbColors.SelectedIndex >= 0 Then _color = CType(cmbColors.SelectedItem, System.Drawing.Color)
        End Sub

        Private Sub cmbColors_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cmbColors.DrawItem
            e.DrawBackground()
            If e.Index < 0 Then Return
            Dim c As System.Drawing.Color = CType(cmbColors.Items(e.Index), System.Drawing.Color)
            Dim box As New System.Drawing.Rectangle(e.Bounds.Left + 2, e.Bounds.Top + 2, 24, e.Bounds.Height - 4)
            Using b As New System.Drawing.SolidBrush(c)
                e.Graphics.FillRectangle(b, box)
            End Using
            e.Graphics.DrawRectangle(System.Drawing.Pens.Black, box)
            Dim name As String = If(c.IsNamedColor, c.Name, System.Drawing.ColorTranslator.ToHtml(c))
            Using b As New System.Drawing.SolidBrush(e.ForeColor)
                e.Graphics.DrawString(name, e.Font, b, box.Right + 4, e.Bounds.Top + 1)
            End Using
        End Sub
    End Class
End Namespace
