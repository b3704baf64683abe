' Stand-in for ComponentOne C1SuperTooltip (C1.Win.C1SuperTooltip): a component over a WinForms ToolTip.
Namespace Global.C1.Win.C1SuperTooltip
    Public Class C1SuperTooltip
        Inherits System.ComponentModel.Component
        Private ReadOnly tip As New ToolTip()
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        ''' <summary>
        ''' Font and MaximumWidth are only stored; C1SuperTooltip lays tips out with them.
        ''' </summary>
        Public Property Font As System.Drawing.Font
        Public Property MaximumWidth As Integer
        Public Property IsBalloon As Boolean
            Get
                Return tip.IsBalloon
            End Get
            Set(ByVal value As Boolean)
                tip.IsBalloon = value
            End Set
        End Property
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
