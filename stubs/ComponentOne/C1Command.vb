' Stand-in for ComponentOne C1Command's docking tab (C1.Win.C1Command): a drawn tab strip over its pages, close box and middle click closing, cancellable selection/closing events.
Imports System.ComponentModel

Namespace Global.C1.Win.C1Command
    Public Class C1DockingTab
        Inherits System.Windows.Forms.Control
        Implements ISupportInitialize

        Private Const StripH As Integer = 26
        Private ReadOnly _pages As C1DockingTabPageCollection
        Private _index As Integer = -1, _canClose As Boolean
        Private tabRects As New List(Of Rectangle), closeRect As Rectangle

        Public Event SelectedIndexChanging As EventHandler(Of SelectedIndexChangingEventArgs)
        Public Event SelectedIndexChanged As EventHandler
        Public Event TabPageClosing As EventHandler(Of TabPageCancelEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            _pages = New C1DockingTabPageCollection(Me)
        End Sub

        Public Property CloseBox As CloseBoxPositionEnum
        Public Property KeepClosedPages As Boolean = True
        ''' <summary>Room above the tabs (Main leaves it for its menu strip, which lies over the tab control).</summary>
        Public Property TabAreaSpacing As Integer
        Private ReadOnly Property AreaH As Integer
            Get
                Return TabAreaSpacing + StripH
            End Get
        End Property
        Public Property TabLayout As ButtonLayoutEnum
        ''' <summary>
        ''' TabsSpacing and TabStyle are only stored in this stub: tabs are drawn as plain
        ''' rectangles placed edge to edge, while the ComponentOne docking tab spaces its tabs and
        ''' shapes them by these two properties.
        ''' </summary>
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom
        Public Property VisualStyleBase As VisualStyle = VisualStyle.Office2007Blue
        Public Property CanCloseTabs As Boolean
            Get
                Return _canClose
            End Get
            Set(ByVal value As Boolean)
                _canClose = value : Invalidate()
            End Set
        End Property
        Public ReadOnly Property TabPages As C1DockingTabPageCollection
            Get
                Return _pages
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(ByVal value As Integer)
                If value >= -1 AndAlso value < _pages.Count Then SelectCore(value, True)
            End Set
        End Property
        Public Property SelectedTab As C1DockingTabPage
            Get
                Return If(_index >= 0 AndAlso _index < _pages.Count, _pages(_index), Nothing)
            End Get
            Set(ByVal value As C1DockingTabPage)
                Dim i As Integer = _pages.IndexOf(value)
                If i >= 0 Then SelectCore(i, True)
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, AreaH, ClientSize.Width, Math.Max(0, ClientSize.Height - AreaH))
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Selecting raises SelectedIndexChanging (which may cancel when the user or code asked) and SelectedIndexChanged.
        Private Function SelectCore(ByVal i As Integer, ByVal cancellable As Boolean) As Boolean
            If i = _index Then Return True
            Dim e As New SelectedIndexChangingEventArgs(i)
            RaiseEvent SelectedIndexChanging(Me, e)
            If e.Cancel AndAlso cancellable Then Return False
            _index = i
            For k As Integer = 0 To _pages.Count - 1
                If k <> i Then _pages(k).Visible = False
            Next
            If i >= 0 Then _pages(i).Visible = True : _pages(i).BringToFront()
            Invalidate()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            Return True
        End Function

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p As C1DockingTabPage = TryCast(e.Control, C1DockingTabPage)
            If p Is Nothing Then Return
            If Not _pages.Contains(p) Then _pages.AddSilently(p)
            p.Dock = DockStyle.Fill
            p.Visible = False
            If _index >= 0 AndAlso _pages.IndexOf(p) <= _index Then _index += 1
            If _index < 0 Then SelectCore(_pages.IndexOf(p), False) Else Invalidate()
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim p As C1DockingTabPage = TryCast(e.Control, C1DockingTabPage)
            If p Is Nothing OrElse Disposing OrElse IsDisposed Then Return
            Dim i As Integer = _pages.IndexOf(p)
            If i >= 0 Then _pages.RemoveSilently(i) : PageRemoved(p, i)
        End Sub

        ' Called once p (at index i) has left TabPages.
        Friend Sub PageRemoved(ByVal p As C1DockingTabPage, ByVal i As Integer)
            If Controls.Contains(p) Then Controls.Remove(p)
            If i < _index Then
                _index -= 1
            ElseIf i = _index Then
                _index = -1
                SelectCore(Math.Min(i, _pages.Count - 1), False)
            End If
            Invalidate()
        End Sub

        Friend Sub PageAdded(ByVal p As C1DockingTabPage)
            If Not Controls.Contains(p) Then Controls.Add(p)
        End Sub

        ' The user's close: TabPageClosing may cancel; a closed page is disposed unless KeepClosedPages.
        Private Sub ClosePage(ByVal p As C1DockingTabPage)
            If Not _canClose OrElse p Is Nothing Then Return
            Dim e As New TabPageCancelEventArgs(p)
            RaiseEvent TabPageClosing(Me, e)
            If e.Cancel Then Return
            _pages.Remove(p)
            If Not KeepClosedPages Then p.Dispose()
        End Sub

        Private Sub LayoutTabs()
            tabRects.Clear()
            Dim avail As Integer = Width - 28, ws As New List(Of Integer), total As Integer = 0
            For Each p As C1DockingTabPage In _pages
                Dim w As Integer = Math.Min(220, TextRenderer.MeasureText(If(p.Text, ""), Font).Width + 24)
                ws.Add(w) : total += w
            Next
            Dim x As Integer = 2
            For Each w As Integer In ws
                If total > avail AndAlso total > 0 Then w = Math.Max(30, CInt(w * avail / total))
                tabRects.Add(New Rectangle(x, TabAreaSpacing + 3, w, StripH - 3)) : x += w
            Next
            closeRect = New Rectangle(Width - 22, TabAreaSpacing + 5, 16, 16)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            LayoutTabs()
            Dim g As Graphics = e.Graphics
            Dim style As VisualStyle = If(VisualStyle = VisualStyle.Custom, VisualStyleBase, VisualStyle)
            Dim sys As Boolean = style = VisualStyle.System
            Dim strip As Color = If(sys, SystemColors.Control, Color.FromArgb(208, 223, 242))
            Dim idle As Color = If(sys, SystemColors.ControlLight, Color.FromArgb(227, 236, 248))
            g.Clear(strip)
            For i As Integer = 0 To tabRects.Count - 1
                Dim rc As Rectangle = tabRects(i), sel As Boolean = i = _index
                If Not sel Then rc.Inflate(0, -1) : rc.Offset(0, 1)
                Using b As New SolidBrush(If(sel, SystemColors.Window, idle))
                    g.FillRectangle(b, rc)
                End Using
                g.DrawLines(SystemPens.ControlDark, New Point() {New Point(rc.Left, rc.Bottom), New Point(rc.Left, rc.Top), New Point(rc.Right - 1, rc.Top), New Point(rc.Right - 1, rc.Bottom)})
                TextRenderer.DrawText(g, _pages(i).Text, Font, rc, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
            Next
            g.DrawLine(SystemPens.ControlDark, 0, AreaH - 1, Width, AreaH - 1)
            If _index >= 0 AndAlso _index < tabRects.Count Then g.DrawLine(SystemPens.Window, tabRects(_index).Left + 1, AreaH - 1, tabRects(_index).Right - 2, AreaH - 1)
            If _canClose AndAlso _index >= 0 Then
                Using p As New Pen(SystemColors.ControlText, 2)
                    g.DrawLine(p, closeRect.Left + 4, closeRect.Top + 4, closeRect.Right - 4, closeRect.Bottom - 4)
                    g.DrawLine(p, closeRect.Right - 4, closeRect.Top + 4, closeRect.Left + 4, closeRect.Bottom - 4)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Y >= AreaH Then Return
            LayoutTabs()
            If e.Button = MouseButtons.Left AndAlso _canClose AndAlso closeRect.Contains(e.Location) Then ClosePage(SelectedTab) : Return
            Dim i As Integer = tabRects.FindIndex(Function(r) r.Contains(e.Location))
            If i < 0 Then Return
            ' A middle click selects the tab first, so the owner decides (CanCloseTabs) for that page.
            If SelectCore(i, True) AndAlso e.Button = MouseButtons.Middle Then ClosePage(_pages(i))
        End Sub
    End Class

    Public Class C1DockingTabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of C1DockingTabPage)
        Private ReadOnly owner As C1DockingTab
        Private silent As Boolean
        Friend Sub New(ByVal owner As C1DockingTab)
            Me.owner = owner
        End Sub
        Friend Sub AddSilently(ByVal p As C1DockingTabPage)
            silent = True : Add(p) : silent = False
        End Sub
        Friend Sub RemoveSilently(ByVal i As Integer)
            silent = True : RemoveAt(i) : silent = False
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1DockingTabPage)
            MyBase.InsertItem(index, item)
            If Not silent Then owner.PageAdded(item)
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim p As C1DockingTabPage = Me(index)
            MyBase.RemoveItem(index)
            If Not silent Then owner.PageRemoved(p, index)
        End Sub
        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveAt(Count - 1)
            End While
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits System.Windows.Forms.Panel
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    Public Class SelectedIndexChangingEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public Sub New(ByVal newIndex As Integer)
            Me.NewIndex = newIndex
        End Sub
        Public ReadOnly Property NewIndex As Integer
    End Class
    Public Class TabPageCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public Sub New(ByVal page As C1DockingTabPage)
            TabPage = page
        End Sub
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
