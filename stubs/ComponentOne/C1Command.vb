Namespace Global.C1.Win.C1Command
    Public Class C1DockingTab
        Inherits System.Windows.Forms.Control
        Public Property CanCloseTabs As Boolean
        Public Property CloseBox As CloseBoxPositionEnum
        Public Property KeepClosedPages As Boolean
        Public Property SelectedIndex As Integer
        Public Property SelectedTab As C1DockingTabPage
        Public Property TabAreaSpacing As Integer
        Public Property TabLayout As ButtonLayoutEnum
        Public ReadOnly Property TabPages As C1DockingTabPageCollection
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle
        Public Event SelectedIndexChanging As EventHandler(Of SelectedIndexChangingEventArgs)
        Public Event SelectedIndexChanged As EventHandler
        Public Event TabPageClosing As EventHandler(Of TabPageCancelEventArgs)
    End Class
    Public Class C1DockingTabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of C1DockingTabPage)
    End Class
    Public Class C1DockingTabPage
        Inherits System.Windows.Forms.Panel
    End Class
    Public Class SelectedIndexChangingEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Property NewIndex As Integer
    End Class
    Public Class TabPageCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Property TabPage As C1DockingTabPage
    End Class
    Public Enum TabStyleEnum
        [Default]
        Rounded
        LightRoundedAngled
    End Enum
    Public Enum CloseBoxPositionEnum
        [Default]
        Right
    End Enum
    Public Enum ButtonLayoutEnum
        FlowRight
    End Enum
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
