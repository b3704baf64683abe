Namespace Global.C1.Win.C1FlexGrid
    Public Class C1FlexGrid
        Inherits System.Windows.Forms.Control
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowEditing As Boolean
        Public Property AllowSorting As AllowSortingEnum
        Public Property BorderStyle As C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum
        Public Property ColumnInfo As String
        Public Property ExtendLastCol As Boolean
        Public Property HighLight As HighLightEnum
        Public Property Row As Integer
        Public Property RowSel As Integer
        Public ReadOnly Property Rows As RowCollection
        Public Property ScrollBars As System.Windows.Forms.ScrollBars
        Public Property SelectionMode As SelectionModeEnum
        Public Property ShowCellLabels As Boolean
        Public Property StyleInfo As String
        Public ReadOnly Property Styles As CellStyleCollection
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return Nothing
            End Get
            Set(ByVal value As Object)
            End Set
        End Property
        Default Public Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                Return Nothing
            End Get
            Set(ByVal value As Object)
            End Set
        End Property
        Public Sub AutoSizeRows()
        End Sub
        Public Event AfterEdit As EventHandler(Of RowColEventArgs)
        Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer)
        End Sub
    End Class
    Public Class RowCollection
        Inherits System.Collections.ObjectModel.Collection(Of Row)
        Public Property DefaultSize As Integer
        Public Shadows Property Count As Integer
        Public Property Fixed As Integer
        Public Overloads Function Add() As Row
            Return Nothing
        End Function
        Public Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
        End Sub
    End Class
    Public Class Row
        Public ReadOnly Property Index As Integer
        Public Property Style As CellStyle
        Default Public Property Item(ByVal col As Integer) As Object
            Get
                Return Nothing
            End Get
            Set(ByVal value As Object)
            End Set
        End Property
        Default Public Property Item(ByVal colName As String) As Object
            Get
                Return Nothing
            End Get
            Set(ByVal value As Object)
            End Set
        End Property
    End Class
    Public Class RowColEventArgs
        Inherits System.EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
    End Class
    Public Class CellStyle
        Public Property BackColor As System.Drawing.Color
        Public Property WordWrap As Boolean
    End Class
    Public Class CellStyleCollection
        Public ReadOnly Property Normal As CellStyle
        Public Function Add(ByVal name As String, ByVal basedOn As CellStyle) As CellStyle
            Return Nothing
        End Function
    End Class
    Public Enum AllowDraggingEnum
        None
    End Enum
    Public Enum AllowSortingEnum
        None
    End Enum
    Public Enum HighLightEnum
        Always
    End Enum
    Public Enum SelectionModeEnum
        Row
    End Enum
End Namespace
Namespace Global.C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None
    End Enum
End Namespace
