Namespace Global.Melralin.Solutions.swColorPicker
    Public Class ColorPicker
        Inherits System.Windows.Forms.UserControl
        Public Property Appearance As ColorPickerAppearance
        Public Property Color As System.Drawing.Color
        Public Enum ColorPickerAppearance
            ComboBox
            Button
            Classic
            Flat
            TextAndColor
        End Enum
    End Class
End Namespace
