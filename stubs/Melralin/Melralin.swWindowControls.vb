' Stand-in for the maker's window controls (Melralin.Solutions.swWindowControls): WinForms controls carrying the Z* binding properties.
Namespace Global.Melralin.Solutions.swWindowControls
    Public Class swTextBox
        Inherits System.Windows.Forms.TextBox
        Public Property EnableSpellChecking As Boolean
        Public Property ZColumnName As String
        Public Property ZControlId As Integer
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZNotesMiscKey As Boolean
        Public Property ZScreenPartId As Integer
        Public Property ZTableName As String
        Public Property Z_Val_FieldReference As Object
        Public Property Z_Val_MaskEdit As String
        Public Property Z_Val_RegExPattern As RegularExpressionModes
        Public Property Z_Val_Required As Boolean
        Public Property Z_Val_ShowErrorIcon As Boolean
        Public Property Z_Val_ValidText As String
        Public Property Z_Val_ValidationMode As ValidationModes
        Public Enum RegularExpressionModes
            None
            All_Email
            NoCheck
            NoneSelected
            NotSet
            RegExPattern_None
            pattern_default
        End Enum
        Public Enum ValidationModes
            None
            All
            Custom
            CustomMaskEdit
            [Integer]
            NoCheck
            NoValidation
            NotSet
            Numeric
            NumericWholeNumbers
            Phone
            validate_lostfocus
        End Enum

        ''' <summary>With a Z_Val_MaskEdit, a typed digit fills the mask's next # place (blank: _) and Backspace empties the last filled one;
        ''' other typed characters are ignored (all the text selected: typing starts again).</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If String.IsNullOrEmpty(Z_Val_MaskEdit) OrElse Me.ReadOnly OrElse e.Handled OrElse (Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back) Then Return
            e.Handled = True
            If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then Return
            Dim digits As String = If(SelectionLength > 0 AndAlso SelectionLength = TextLength, "", New String(Text.Where(AddressOf Char.IsDigit).ToArray()))
            digits = If(Char.IsDigit(e.KeyChar), digits & e.KeyChar, digits.Substring(0, Math.Max(0, digits.Length - 1)))
            Dim masked As New System.Text.StringBuilder, n As Integer = 0, caret As Integer = 0
            For Each c As Char In Z_Val_MaskEdit
                If c <> "#"c Then
                    masked.Append(c)
                ElseIf n < digits.Length Then
                    masked.Append(digits(n))
                    n += 1
                    caret = masked.Length
                Else
                    masked.Append("_"c)
                End If
            Next
            Text = masked.ToString()
            SelectionStart = caret
        End Sub

        ''' <summary>The message for a value this box does not accept (required, numeric or allowed characters), or "".</summary>
        Friend Function ValidationError(ByVal label As String) As String
            Dim t As String = Text.Trim
            If t = "" Then Return If(Z_Val_Required, "Please enter a value for the " & label & " field.", "")
            Select Case Z_Val_ValidationMode
                Case ValidationModes.Numeric
                    If Not IsNumeric(t) Then Return "Please enter a number for the " & label & " field."
                Case ValidationModes.Integer, ValidationModes.NumericWholeNumbers
                    Dim n As Long
                    If Not Long.TryParse(t, n) Then Return "Please enter a whole number for the " & label & " field."
                Case ValidationModes.Custom
                    If Not String.IsNullOrEmpty(Z_Val_ValidText) AndAlso t.Any(Function(c) Z_Val_ValidText.IndexOf(c) < 0) Then
                        Return "The " & label & " field may only hold the characters " & Z_Val_ValidText
                    End If
            End Select
            Return ""
        End Function
    End Class

    ''' <summary>One entry of a swComboBox list: the stored value and the text shown.</summary>
    Public Class swComboItem
        Public Property Value As Object
        Public Property Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class swComboBox
        Inherits System.Windows.Forms.ComboBox
        Public Property ZColumnName As String
        Public Property ZComboBoxId As Short
        Public Property ZControlId As Short
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String
        Private _list As System.ComponentModel.BindingList(Of swComboItem)

        ''' <summary>The value list, bound as the DataSource on first use so SelectedValue works.</summary>
        Private ReadOnly Property List As System.ComponentModel.BindingList(Of swComboItem)
            Get
                If _list Is Nothing Then
                    _list = New System.ComponentModel.BindingList(Of swComboItem)
                    DisplayMember = "Text"
                    ValueMember = "Value"
                    DataSource = _list
                End If
                Return _list
            End Get
        End Property

        ''' <summary>Fills the list named by ZComboBoxId from the program's loaded lists (Melralin.Solutions.comboboxes).</summary>
        Public Sub LoadComboBox()
            Dim items = Melralin.Solutions.comboboxes.GetComboBoxList(ZComboBoxId)
            BeginUpdate()
            List.Clear()
            For Each item In items
                List.Add(item)
            Next
            SelectedIndex = -1
            EndUpdate()
        End Sub
        Public Sub AddItem(ByVal value As Integer, ByVal text As String)
            List.Add(New swComboItem With {.Value = value, .Text = text})
        End Sub
        Public Sub AddItemString(ByVal value As String, ByVal text As String)
            List.Add(New swComboItem With {.Value = value, .Text = text})
        End Sub
        Public Sub RemoveStaticItem(ByVal value As String)
            For i As Integer = List.Count - 1 To 0 Step -1
                If CStr(List(i).Value) = value Then List.RemoveAt(i)
            Next
        End Sub

        ''' <summary>Selects the entry whose value matches (as text, ignoring case); none when there is none.</summary>
        Friend Sub SelectValue(ByVal value As Object)
            Dim s As String = Melralin.Solutions.globals.swglobals.sNullToEmpty(value)
            If _list IsNot Nothing Then
                For i As Integer = 0 To _list.Count - 1
                    If String.Equals(CStr(_list(i).Value), s, StringComparison.OrdinalIgnoreCase) Then SelectedIndex = i : Return
                Next
                SelectedIndex = -1
            Else
                Text = s
            End If
        End Sub

        ''' <summary>The value to store: the chosen entry's value, else typed text, else DBNull.</summary>
        Friend Function StoredValue() As Object
            If _list IsNot Nothing AndAlso SelectedIndex >= 0 Then Return _list(SelectedIndex).Value
            If Text <> "" Then Return Text
            Return System.DBNull.Value
        End Function
    End Class

    Public Class swLabel
        Inherits System.Windows.Forms.Label
        Public Property ZControlId As Integer
    End Class
    Public Class swPanel
        Inherits System.Windows.Forms.Panel
        Public Property ZColumnName As String
        Public Property ZPanelType As Short
    End Class
    Public Class swButtonGeneric
        Inherits System.Windows.Forms.Button
        Public Property ZControlId As Integer
    End Class
    Public Class swCheckBox
        Inherits System.Windows.Forms.CheckBox
        Public Property ZCheckedColor As Integer
        Public Property ZColumnName As String
        Public Property ZControlId As Integer
        Public Property ZDatabaseValue As Object
        Public Property ZIsKey As Boolean
        Public Property ZSaveValue As String
        Public Property ZTableName As String
    End Class
    Public Class swDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
        Public Property ZColumnName As String
        Public Property ZControlId As Integer
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String
        Public bInitializing As Boolean
        Public bStayFalse As Boolean
        Public bSkipValueChangedFormating As Boolean
    End Class
    Public Class swListView
        Inherits System.Windows.Forms.ListView
        Public Property ZAllowDelete As Boolean
        Public Sub AddRow(ByVal item As System.Windows.Forms.ListViewItem)
            Items.Add(item)
        End Sub
    End Class

    ''' <summary>A small browse button that puts the chosen folder (ZFolderOnly) or file into MyFieldToUpdate.</summary>
    Public Class swFileOpen
        Inherits System.Windows.Forms.UserControl
        Private WithEvents btnBrowse As New System.Windows.Forms.Button With {.Dock = System.Windows.Forms.DockStyle.Fill, .Text = "..."}
        Public Property MyFieldToUpdate As System.Windows.Forms.Control
        Public Property ZFolderOnly As Boolean
        Public Sub New()
            Controls.Add(btnBrowse)
        End Sub
        Public Property Image As System.Drawing.Image
            Get
                Return btnBrowse.Image
            End Get
            Set(ByVal value As System.Drawing.Image)
                btnBrowse.Image = value
                btnBrowse.Text = If(value Is Nothing, "...", "")
            End Set
        End Property
        Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
            Dim path As String = Nothing
            If ZFolderOnly Then
                Using dlg As New System.Windows.Forms.FolderBrowserDialog
                    If MyFieldToUpdate IsNot Nothing Then dlg.SelectedPath = MyFieldToUpdate.Text
                    If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then path = dlg.SelectedPath
                End Using
            Else
                Using dlg As New System.Windows.Forms.OpenFileDialog
                    If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then path = dlg.FileName
                End Using
            End If
            If path IsNot Nothing AndAlso MyFieldToUpdate IsNot Nothing Then MyFieldToUpdate.Text = path
        End Sub
    End Class
End Namespace
