' Stand-in for ComponentOne C1Input (C1.Win.C1Input): C1TextBox and C1PictureBox as plain WinForms TextBox and PictureBox.
Namespace Global.C1.Win.C1Input
    Public Class C1PictureBox
        Inherits System.Windows.Forms.PictureBox
    End Class
    Public Class C1TextBox
        Inherits System.Windows.Forms.TextBox
        Implements System.ComponentModel.ISupportInitialize
        Public Property BorderColor As System.Drawing.Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
    ' Same members and order as C1Command's VisualStyle, so a style copied between controls keeps its meaning.
    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
    End Enum
End Namespace
