Namespace Global.C1.Win.C1Input
    Public Class C1PictureBox
        Inherits System.Windows.Forms.PictureBox
    End Class
    Public Class C1TextBox
        Inherits System.Windows.Forms.TextBox
        Public Property BorderColor As System.Drawing.Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class
    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
    End Enum
End Namespace
