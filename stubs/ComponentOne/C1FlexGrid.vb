' Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid): a plainly drawn grid with fixed header rows/columns, row selection, checkbox and text editing.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Global.C1.Win.C1FlexGrid
    Public Class C1FlexGrid
        Inherits System.Windows.Forms.Control
        Implements ISupportInitialize

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _styles As New CellStyleCollection()
        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1
        Private _colInfo As String, _scrollBars As ScrollBars = ScrollBars.Both
        Private ReadOnly vbar As New VScrollBar(), hbar As New HScrollBar()
        Private editor As TextBox, editRow As Integer, editCol As Integer, hasFocus As Boolean

        Public Event AfterEdit As EventHandler(Of RowColEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _cols.Count = 10
            _rows.Count = 50
            vbar.Visible = False : hbar.Visible = False
            AddHandler vbar.ValueChanged, Sub() ScrollMoved()
            AddHandler hbar.ValueChanged, Sub() ScrollMoved()
            Controls.Add(vbar) : Controls.Add(hbar)
        End Sub

        ''' <summary>
        ''' The value is stored but never read, so users cannot drag columns or rows here, unlike
        ''' C1FlexGrid, where the default Columns setting lets users reorder columns by dragging
        ''' their headers.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum = AllowDraggingEnum.Columns
        Public Property AllowEditing As Boolean = True
        ''' <summary>
        ''' The value is stored but never read, so clicking a header never sorts, unlike C1FlexGrid,
        ''' where the default SingleColumn setting sorts by the clicked column.
        ''' </summary>
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public Property BorderStyle As Global.C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Public Property ExtendLastCol As Boolean
        Public Property HighLight As HighLightEnum = HighLightEnum.WithFocus
        Public Property SelectionMode As SelectionModeEnum
        ''' <summary>
        ''' The value is stored but never read, so cut-off cell text never gets a pop-up label,
        ''' unlike C1FlexGrid, which shows the full text of a truncated cell while the mouse rests
        ''' on it.
        ''' </summary>
        Public Property ShowCellLabels As Boolean
        ''' <summary>
        ''' The string is stored but never parsed, so styles saved here by the designer are not
        ''' restored into Styles, unlike C1FlexGrid, which rebuilds its cell styles from this
        ''' string.
        ''' </summary>
        Public Property StyleInfo As String
        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property
        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property
        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property
        Public Property ScrollBars As ScrollBars
            Get
                Return _scrollBars
            End Get
            Set(ByVal value As ScrollBars)
                _scrollBars = value : Invalidate()
            End Set
        End Property

        ' The cursor row; row 0.. Rows.Fixed-1 are the header rows, -1 means none.
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                [Select](value, If(_col < 0, Math.Min(_cols.Fixed, _cols.Count - 1), _col))
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(ByVal value As Integer)
                [Select](_row, value)
            End Set
        End Property
        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(ByVal value As Integer)
                _rowSel = Math.Max(-1, Math.Min(value, _rows.Count - 1)) : Invalidate()
            End Set
        End Property

        Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer)
            EndEdit(True)
            _row = Math.Max(-1, Math.Min(row, _rows.Count - 1))
            _col = Math.Max(-1, Math.Min(col, _cols.Count - 1))
            _rowSel = _row
            EnsureVisible(_row)
            Invalidate()
        End Sub

        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Dim v As Object = _rows(row)(col)
                If v Is Nothing AndAlso row < _rows.Fixed Then Return _cols(col).Caption
                Return v
            End Get
            Set(ByVal value As Object)
                _rows(row)(col) = value
            End Set
        End Property
        Default Public Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                Return Me(row, ColIndex(colName))
            End Get
            Set(ByVal value As Object)
                Me(row, ColIndex(colName)) = value
            End Set
        End Property

        Friend Function ColIndex(ByVal name As String) As Integer
            For c As Integer = 0 To _cols.Count - 1
                If String.Equals(_cols(c).Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Throw New ArgumentException("No column named '" & name & "' in the grid.")
        End Function

        ' Format as the designer stores it: "<cols>,<fixed cols>,...,Columns:0{Name:"id";Caption:"Id";Width:40;Visible:False;DataType:System.Int32;}<tab>1{...}".
        Public Property ColumnInfo As String
            Get
                Return _colInfo
            End Get
            Set(ByVal value As String)
                _colInfo = value
                If String.IsNullOrEmpty(value) Then Return
                Dim p As Integer = value.IndexOf("Columns:")
                Dim head() As String = If(p >= 0, value.Substring(0, p), value).Split(","c)
                Dim n As Integer
                _cols.Count = 0
                If Integer.TryParse(head(0).Trim, n) Then _cols.Count = n
                If head.Length > 1 AndAlso Integer.TryParse(head(1).Trim, n) Then _cols.Fixed = n
                If p < 0 Then Return
                For Each m As Match In Regex.Matches(value.Substring(p + 8), "(\d+)\{((?:""[^""]*""|[^}""])*)\}")
                    Dim i As Integer = CInt(m.Groups(1).Value)
                    If i >= _cols.Count Then _cols.Count = i + 1
                    ApplyColumnKeys(_cols(i), m.Groups(2).Value)
                Next
                Invalidate()
            End Set
        End Property

        Private Shared Sub ApplyColumnKeys(ByVal c As Column, ByVal keys As String)
            For Each kv As Match In Regex.Matches(keys, "(\w+):(""[^""]*""|[^;]*);?")
                Dim v As String = kv.Groups(2).Value.Trim().Trim(""""c)
                Select Case kv.Groups(1).Value.ToLowerInvariant()
                    Case "name" : c.Name = v
                    Case "caption" : c.Caption = v
                    Case "width" : c.Width = CInt(v)
                    Case "visible" : c.Visible = CBool(v)
                    Case "allowediting" : c.AllowEditing = CBool(v)
                    Case "datatype" : c.DataType = Type.GetType(v, False, True)
                    Case "style" : ApplyColumnKeys(c, v)
                End Select
            Next
        End Sub

        Public Sub AutoSizeRows()
            Dim w() As Integer = ColWidths(DataArea().Width)
            For r As Integer = 0 To _rows.Count - 1
                Dim h As Integer = _rows.DefaultSize
                Dim st As CellStyle = StyleOf(r)
                For c As Integer = 0 To _cols.Count - 1
                    If Not _cols(c).Visible Then Continue For
                    Dim flags As TextFormatFlags = If(st.WordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
                    Dim sz As Size = TextRenderer.MeasureText(CellText(r, c), If(st.Font, Font), New Size(Math.Max(1, w(c) - 4), 0), flags)
                    h = Math.Max(h, sz.Height + 4)
                Next
                _rows(r).Height = h
            Next
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' ---- layout ----
        Friend Sub RowsChanged()
            If _row >= _rows.Count Then _row = If(_rows.Count > _rows.Fixed, _rows.Count - 1, -1)
            If _rowSel >= _rows.Count Then _rowSel = _row
            If editor IsNot Nothing AndAlso editRow >= _rows.Count Then EndEdit(False)
            Invalidate()
        End Sub

        Private Function RowH(ByVal r As Integer) As Integer
            Dim h As Integer = _rows(r).Height
            Return If(h > 0, h, If(_rows.DefaultSize > 0, _rows.DefaultSize, 20))
        End Function

        Private Function ColWidths(ByVal avail As Integer) As Integer()
            Dim w(Math.Max(0, _cols.Count - 1)) As Integer, last As Integer = -1, total As Integer = 0
            For c As Integer = 0 To _cols.Count - 1
                If _cols(c).Visible Then
                    w(c) = If(_cols(c).Width >= 0, _cols(c).Width, _cols.DefaultSize)
                    total += w(c) : last = c
                End If
            Next
            If ExtendLastCol AndAlso last >= 0 AndAlso total < avail Then w(last) += avail - total
            Return w
        End Function

        Private Function DataArea() As Size
            Return New Size(ClientSize.Width - If(vbar.Visible, vbar.Width, 0), ClientSize.Height - If(hbar.Visible, hbar.Height, 0))
        End Function

        Private Sub UpdateScroll()
            Dim fixedH As Integer = 0, bodyH As Integer = 0, totalW As Integer = 0, fixedW As Integer = 0
            For r As Integer = 0 To _rows.Count - 1
                If r < _rows.Fixed Then fixedH += RowH(r) Else bodyH += RowH(r)
            Next
            Dim w() As Integer = ColWidths(0)
            For c As Integer = 0 To _cols.Count - 1
                totalW += w(c)
                If c < _cols.Fixed Then fixedW += w(c)
            Next
            Dim sz As Size = ClientSize
            Dim showV As Boolean = (_scrollBars And ScrollBars.Vertical) <> 0 AndAlso fixedH + bodyH > sz.Height
            Dim showH As Boolean = (_scrollBars And ScrollBars.Horizontal) <> 0 AndAlso totalW > sz.Width - If(showV, vbar.Width, 0)
            If showH AndAlso Not showV Then showV = (_scrollBars And ScrollBars.Vertical) <> 0 AndAlso fixedH + bodyH > sz.Height - hbar.Height
            Dim availH As Integer = sz.Height - If(showH, hbar.Height, 0) - fixedH
            Dim nBody As Integer = Math.Max(0, _rows.Count - _rows.Fixed), fit As Integer = 0, h As Integer = 0
            For r As Integer = _rows.Count - 1 To _rows.Fixed Step -1
                h += RowH(r)
                If h > availH Then Exit For
                fit += 1
            Next
            fit = Math.Max(1, fit)
            vbar.SetBounds(sz.Width - vbar.Width, 0, vbar.Width, sz.Height - If(showH, hbar.Height, 0))
            vbar.Maximum = Math.Max(0, nBody - 1) : vbar.LargeChange = fit : vbar.SmallChange = 1
            If vbar.Value > Math.Max(0, nBody - fit) Then vbar.Value = Math.Max(0, nBody - fit)
            Dim availW As Integer = Math.Max(1, sz.Width - If(showV, vbar.Width, 0) - fixedW)
            hbar.SetBounds(0, sz.Height - hbar.Height, sz.Width - If(showV, vbar.Width, 0), hbar.Height)
            hbar.Maximum = Math.Max(0, totalW - fixedW - 1) : hbar.LargeChange = availW : hbar.SmallChange = 20
            If hbar.Value > Math.Max(0, totalW - fixedW - availW) Then hbar.Value = Math.Max(0, totalW - fixedW - availW)
            If Not showV Then vbar.Value = 0
            If Not showH Then hbar.Value = 0
            vbar.Visible = showV : hbar.Visible = showH
        End Sub

        ' {row, y, height} of each row on screen, header rows first.
        Private Function VisibleRows() As List(Of Integer())
            Dim list As New List(Of Integer()), y As Integer = 0, maxY As Integer = DataArea().Height
            For r As Integer = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                list.Add(New Integer() {r, y, RowH(r)}) : y += RowH(r)
            Next
            Dim rr As Integer = _rows.Fixed + vbar.Value
            While rr < _rows.Count AndAlso y < maxY
                list.Add(New Integer() {rr, y, RowH(rr)}) : y += RowH(rr) : rr += 1
            End While
            Return list
        End Function

        ' {col, x, width} of each visible column, fixed columns first.
        Private Function VisibleCols() As List(Of Integer())
            Dim list As New List(Of Integer()), w() As Integer = ColWidths(DataArea().Width), x As Integer = 0
            For c As Integer = 0 To _cols.Count - 1
                If Not _cols(c).Visible Then Continue For
                list.Add(New Integer() {c, If(c < _cols.Fixed, x, x - hbar.Value), w(c)}) : x += w(c)
            Next
            Return list
        End Function

        Private Function CellRect(ByVal r As Integer, ByVal c As Integer) As Rectangle
            Dim rr = VisibleRows().Find(Function(a) a(0) = r), cc = VisibleCols().Find(Function(a) a(0) = c)
            If rr Is Nothing OrElse cc Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(cc(1), rr(1), cc(2), rr(2))
        End Function

        Private Sub HitTest(ByVal p As Point, ByRef r As Integer, ByRef c As Integer)
            r = -1 : c = -1
            For Each a In VisibleRows()
                If p.Y >= a(1) AndAlso p.Y < a(1) + a(2) Then r = a(0) : Exit For
            Next
            For Each a In VisibleCols()
                If p.X >= a(1) AndAlso p.X < a(1) + a(2) Then c = a(0) : Exit For
            Next
        End Sub

        Private Sub EnsureVisible(ByVal r As Integer)
            If r < _rows.Fixed Then Return
            UpdateScroll()
            If Not vbar.Visible Then Return
            Dim i As Integer = r - _rows.Fixed
            If i < vbar.Value Then
                vbar.Value = i
            ElseIf i >= vbar.Value + vbar.LargeChange Then
                vbar.Value = Math.Min(i - vbar.LargeChange + 1, Math.Max(0, vbar.Maximum - vbar.LargeChange + 1))
            End If
        End Sub

        Private Sub ScrollMoved()
            EndEdit(True)
            Invalidate()
        End Sub

        ' ---- painting ----
        Private Function StyleOf(ByVal r As Integer) As CellStyle
            Dim st As CellStyle = _rows(r).Style
            Return If(st, _styles.Normal)
        End Function

        Private Function IsBool(ByVal c As Integer) As Boolean
            Return _cols(c).DataType Is GetType(Boolean)
        End Function

        Private Function CellText(ByVal r As Integer, ByVal c As Integer) As String
            Dim v As Object = Me(r, c)
            If v Is Nothing AndAlso r < _rows.Fixed Then v = _cols(c).Name
            Return If(v Is Nothing OrElse IsBool(c), "", Convert.ToString(v))
        End Function

        Private Function IsSelected(ByVal r As Integer, ByVal c As Integer) As Boolean
            If _row < _rows.Fixed OrElse HighLight = HighLightEnum.Never Then Return False
            Select Case SelectionMode
                Case SelectionModeEnum.Row, SelectionModeEnum.RowRange, SelectionModeEnum.ListBox
                    Return r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel)
                Case Else
                    Return r = _row AndAlso c = _col
            End Select
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            UpdateScroll()
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim rows = VisibleRows(), cols = VisibleCols()
            Dim focused As Boolean = hasFocus OrElse editor IsNot Nothing
            For pass As Integer = 0 To 1
                For Each cc In cols
                    If (cc(0) < _cols.Fixed) <> (pass = 1) Then Continue For
                    For Each rr In rows
                        PaintCell(g, rr(0), cc(0), New Rectangle(cc(1), rr(1), cc(2), rr(2)), focused)
                    Next
                Next
            Next
            ' Fixed3D and FixedSingle draw the same flat single-pixel line, unlike C1FlexGrid,
            ' where Fixed3D gives a three-dimensional border.
            If BorderStyle <> Util.BaseControls.BorderStyleEnum.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle, ByVal focused As Boolean)
            Dim fixedCell As Boolean = r < _rows.Fixed OrElse c < _cols.Fixed
            Dim st As CellStyle = StyleOf(r)
            Dim back As Color = If(st.BackColor.IsEmpty, BackColor, st.BackColor)
            Dim fore As Color = If(st.ForeColor.IsEmpty, ForeColor, st.ForeColor)
            If fixedCell Then
                back = SystemColors.Control : fore = SystemColors.ControlText
            ElseIf IsSelected(r, c) Then
                If focused OrElse HighLight = HighLightEnum.Always Then
                    back = SystemColors.Highlight : fore = SystemColors.HighlightText
                Else
                    back = Color.FromArgb(210, 220, 235)
                End If
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            Using p As New Pen(If(fixedCell, SystemColors.ControlDark, Color.FromArgb(220, 220, 220)))
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            If IsBool(c) AndAlso Not fixedCell Then
                Dim v As Object = _rows(r)(c)
                Dim isOn As Boolean = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
                ControlPaint.DrawCheckBox(g, New Rectangle(rc.Left + (rc.Width - 13) \ 2, rc.Top + (rc.Height - 13) \ 2, 13, 13), If(isOn, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            Else
                Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or If(st.WordWrap AndAlso Not fixedCell, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
                TextRenderer.DrawText(g, CellText(r, c), If(st.Font, Font), New Rectangle(rc.Left + 2, rc.Top, rc.Width - 4, rc.Height), fore, flags)
            End If
        End Sub

        ' ---- mouse and keys ----
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not hasFocus Then Focus()
            EndEdit(True)
            Dim r, c As Integer
            HitTest(e.Location, r, c)
            If r >= _rows.Fixed AndAlso c >= _cols.Fixed Then
                [Select](r, c)
                If e.Button = MouseButtons.Left AndAlso e.Clicks = 1 AndAlso IsBool(c) AndAlso CanEdit(r, c) Then ToggleCheck(r, c)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If vbar.Visible Then vbar.Value = Math.Max(0, Math.Min(vbar.Value - Math.Sign(e.Delta) * 3, vbar.Maximum - vbar.LargeChange + 1))
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            hasFocus = True : Invalidate() : MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            hasFocus = False : Invalidate() : MyBase.OnLostFocus(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            Dim first As Integer = _rows.Fixed, last As Integer = _rows.Count - 1
            Dim r As Integer = Math.Max(_row, first - 1), c As Integer = Math.Max(_col, _cols.Fixed)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.PageUp : r -= Math.Max(1, vbar.LargeChange)
                Case Keys.PageDown : r += Math.Max(1, vbar.LargeChange)
                Case Keys.Home : r = first
                Case Keys.End : r = last
                Case Keys.Left : c = Math.Max(_cols.Fixed, c - 1)
                Case Keys.Right : c = Math.Min(_cols.Count - 1, c + 1)
                Case Keys.F2
                    If CanEdit(_row, _col) AndAlso Not IsBool(_col) Then BeginEdit(Nothing)
                    MyBase.OnKeyDown(e) : Return
                Case Keys.Space
                    If CanEdit(_row, _col) AndAlso IsBool(_col) Then ToggleCheck(_row, _col) : e.Handled = True
                    MyBase.OnKeyDown(e) : Return
                Case Else
                    MyBase.OnKeyDown(e) : Return
            End Select
            If last >= first Then [Select](Math.Max(first, Math.Min(last, r)), c)
            e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> " "c AndAlso CanEdit(_row, _col) AndAlso Not IsBool(_col) Then
                BeginEdit(e.KeyChar.ToString()) : e.Handled = True
            End If
        End Sub

        ' ---- editing ----
        Private Function CanEdit(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return AllowEditing AndAlso r >= _rows.Fixed AndAlso r < _rows.Count AndAlso c >= _cols.Fixed AndAlso c < _cols.Count AndAlso _cols(c).AllowEditing
        End Function

        Private Sub ToggleCheck(ByVal r As Integer, ByVal c As Integer)
            Dim v As Object = _rows(r)(c)
            _rows(r)(c) = Not (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v))
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        Private Sub BeginEdit(ByVal startText As String)
            EnsureVisible(_row)
            Dim rc As Rectangle = CellRect(_row, _col)
            If rc.IsEmpty Then Return
            editRow = _row : editCol = _col
            editor = New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.None, .Font = Font}
            editor.SetBounds(rc.Left + 2, rc.Top + Math.Max(0, (rc.Height - editor.Height) \ 2), rc.Width - 4, editor.Height)
            editor.Text = If(startText, CellText(_row, _col))
            AddHandler editor.KeyDown, AddressOf EditorKeyDown
            AddHandler editor.LostFocus, Sub() EndEdit(True)
            Controls.Add(editor)
            editor.Focus()
            editor.SelectionStart = editor.Text.Length
        End Sub

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Tab : EndEdit(True) : Focus() : e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Escape : EndEdit(False) : Focus() : e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Up, Keys.Down : EndEdit(True) : Focus() : OnKeyDown(e)
            End Select
        End Sub

        Private Sub EndEdit(ByVal commit As Boolean)
            If editor Is Nothing Then Return
            Dim ed As TextBox = editor, text As String = editor.Text
            editor = Nothing
            Controls.Remove(ed) : ed.Dispose()
            If commit AndAlso editRow < _rows.Count AndAlso editCol < _cols.Count Then
                Dim v As Object = text, t As Type = _cols(editCol).DataType
                If text = "" Then
                    v = Nothing
                ElseIf t IsNot Nothing AndAlso t IsNot GetType(String) Then
                    Try
                        v = Convert.ChangeType(text, t)
                    Catch ex As Exception
                        v = text
                    End Try
                End If
                _rows(editRow)(editCol) = v
                RaiseEvent AfterEdit(Me, New RowColEventArgs(editRow, editCol))
            End If
            Invalidate()
        End Sub
    End Class

    ''' <summary>A grid's rows or columns: Count set adds new ones at the end or drops the last.</summary>
    Public MustInherit Class RowColCollection(Of T As New)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Protected ReadOnly grid As C1FlexGrid
        Friend Sub New(ByVal owner As C1FlexGrid, ByVal size As Integer)
            grid = owner : DefaultSize = size
        End Sub
        Public Property DefaultSize As Integer
        Public Property Fixed As Integer = 1
        Public Shadows Property Count As Integer
            Get
                Return MyBase.Count
            End Get
            Set(ByVal value As Integer)
                While MyBase.Count < value
                    Add(New T())
                End While
                While MyBase.Count > Math.Max(0, value)
                    RemoveAt(MyBase.Count - 1)
                End While
                grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)
        Friend Sub New(ByVal owner As C1FlexGrid)
            MyBase.New(owner, 20)
        End Sub
        Public Overloads Function Add() As Row
            Dim r As New Row()
            MyBase.Add(r)
            Return r
        End Function
        Public Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            For i As Integer = 1 To count
                RemoveAt(index)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Row)
            item.Grid = grid
            MyBase.InsertItem(index, item)
            grid.RowsChanged()
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Row)
            item.Grid = grid
            MyBase.SetItem(index, item)
            grid.RowsChanged()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me.Items(index).Grid = Nothing
            MyBase.RemoveItem(index)
            grid.RowsChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            grid.RowsChanged()
        End Sub
    End Class

    Public Class Row
        Private ReadOnly values As New List(Of Object)
        Friend Grid As C1FlexGrid
        Public Property Height As Integer = -1
        Public Property Style As CellStyle
        Public ReadOnly Property Index As Integer
            Get
                Return If(Grid Is Nothing, -1, Grid.Rows.IndexOf(Me))
            End Get
        End Property
        Default Public Property Item(ByVal col As Integer) As Object
            Get
                CheckCol(col)
                Return If(col < values.Count, values(col), Nothing)
            End Get
            Set(ByVal value As Object)
                CheckCol(col)
                While values.Count <= col
                    values.Add(Nothing)
                End While
                values(col) = value
                If Grid IsNot Nothing Then Grid.Invalidate()
            End Set
        End Property
        Default Public Property Item(ByVal colName As String) As Object
            Get
                Return Me(Grid.ColIndex(colName))
            End Get
            Set(ByVal value As Object)
                Me(Grid.ColIndex(colName)) = value
            End Set
        End Property
        Private Sub CheckCol(ByVal col As Integer)
            If col < 0 OrElse (Grid IsNot Nothing AndAlso col >= Grid.Cols.Count) Then Throw New ArgumentOutOfRangeException("col")
        End Sub
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Caption As String
        Public Property Width As Integer = -1
        Public Property Visible As Boolean = True
        Public Property AllowEditing As Boolean = True
        Public Property DataType As Type
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)
        Friend Sub New(ByVal owner As C1FlexGrid)
            MyBase.New(owner, 75)
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Column
            Get
                Return Me(grid.ColIndex(name))
            End Get
        End Property
    End Class

    Public Class RowColEventArgs
        Inherits System.EventArgs
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
    End Class

    Public Class CellStyle
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property WordWrap As Boolean
    End Class

    Public Class CellStyleCollection
        Private ReadOnly map As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Public Sub New()
            map("Normal") = New CellStyle("Normal")
        End Sub
        Public ReadOnly Property Normal As CellStyle
            Get
                Return map("Normal")
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                Return If(map.TryGetValue(name, s), s, Nothing)
            End Get
        End Property
        ' A new style named name, starting from basedOn's settings (an existing one of that name is replaced).
        Public Function Add(ByVal name As String, ByVal basedOn As CellStyle) As CellStyle
            Dim s As New CellStyle(name)
            If basedOn IsNot Nothing Then
                s.BackColor = basedOn.BackColor : s.ForeColor = basedOn.ForeColor : s.Font = basedOn.Font : s.WordWrap = basedOn.WordWrap
            End If
            map(name) = s
            Return s
        End Function
    End Class

    Public Enum AllowDraggingEnum
        None
        Columns
        Rows
        Both
    End Enum
    Public Enum AllowSortingEnum
        None
        SingleColumn
        MultiColumn
    End Enum
    Public Enum HighLightEnum
        Never
        Always
        WithFocus
    End Enum
    Public Enum SelectionModeEnum
        [Default]
        Cell
        CellRange
        Row
        RowRange
        ListBox
    End Enum
End Namespace
Namespace Global.C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None
        Fixed3D
        FixedSingle
    End Enum
End Namespace
