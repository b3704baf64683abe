' Stand-in for the maker's standard edit window (Melralin.Solutions.swfrmStandardSave): loads one row of ZTableName, binds the sw controls by ZColumnName, validates and saves it.
Imports System.Data
Imports System.Windows.Forms
Imports Melralin.Solutions.swWindowControls

Namespace Global.Melralin.Solutions.swfrmStandardSave
    Public Class swfrmStandardSave
        Inherits Melralin.Solutions.swfrmStandard.swfrmStandard
        Public Property ZTableName As String
        Public Property ZScreenId As Integer
        Public bManualSave As Boolean
        Protected Friend WithEvents swButtonSave As swButtonGeneric
        Private _table As DataTable
        Private _isNew As Boolean

        Public Sub New()
            MyBase.New()
            swButtonSave = StandardButton("swButtonSave", "Save", 11)
            pnlStandard.Controls.Add(swButtonSave)
            swButtonClose.Location = New System.Drawing.Point(8, 93)
        End Sub

        ' The hooks a form overrides; each returns True to go on.
        Public Overridable Function GetNewKey() As Boolean
            Return True
        End Function
        Public Overridable Function ValidateForm() As Boolean
            Return True
        End Function
        Public Overridable Function LoadComplete(ByVal bNew As Boolean) As Boolean
            Return True
        End Function
        Public Overridable Function SaveBegin() As Boolean
            Return True
        End Function
        Public Overridable Function SaveComplete() As Boolean
            Return True
        End Function

        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            LoadRecord()
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>Reads the row whose key is in the ZIsKey controls (blank, 0 or -1: a new row), shows it and calls LoadComplete.</summary>
        Private Sub LoadRecord()
            _isNew = True
            If Not String.IsNullOrEmpty(ZTableName) Then
                Dim keys = BoundControls().Where(Function(c) IsKey(c)).ToList
                _isNew = keys.All(Function(c) KeyText(c) = "" OrElse (IsNumeric(KeyText(c)) AndAlso CDec(KeyText(c)) <= 0))
                Dim where As String = "1 = 0"
                Dim params As New List(Of SqlClient.SqlParameter)
                If Not _isNew Then
                    where = String.Join(" and ", keys.Select(Function(c, i) ColumnOf(c) & " = @k" & i))
                    params.AddRange(keys.Select(Function(c, i) New SqlClient.SqlParameter("@k" & i, KeyValue(KeyText(c)))))
                End If
                _table = ReadTable(where, params.ToArray)
                If _table.Rows.Count = 0 Then _isNew = True
                If myDataset.Tables.Contains(ZTableName) Then myDataset.Tables.Remove(ZTableName)
                myDataset.Tables.Add(_table)
                If _isNew Then _table.Rows.Add(_table.NewRow())
                If Not _isNew Then ShowRow(_table.Rows(0))
                BindingContext(myDataset, ZTableName).Position = 0
            End If
            LoadComplete(_isNew)
        End Sub

        Private Function ReadTable(ByVal where As String, ByVal params() As SqlClient.SqlParameter) As DataTable
            Dim table As New DataTable(ZTableName)
            Using dr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(Melralin.Solutions.globals.swglobals.gDBConnection1, CommandType.Text, "select * from " & ZTableName & " where " & where, params)
                For i As Integer = 0 To dr.FieldCount - 1
                    table.Columns.Add(dr.GetName(i), dr.GetFieldType(i))
                Next
                Dim values(dr.FieldCount - 1) As Object
                While dr.Read
                    dr.GetValues(values)
                    table.Rows.Add(values)
                End While
            End Using
            table.AcceptChanges()
            Return table
        End Function

        Private Sub ShowRow(ByVal row As DataRow)
            For Each c In BoundControls()
                If Not row.Table.Columns.Contains(ColumnOf(c)) Then Continue For
                Dim value As Object = row(ColumnOf(c))
                If TypeOf c Is swComboBox Then
                    CType(c, swComboBox).SelectValue(value)
                ElseIf TypeOf c Is swCheckBox Then
                    Dim cb = CType(c, swCheckBox)
                    cb.ZDatabaseValue = value
                    cb.Checked = String.Equals(Melralin.Solutions.globals.swglobals.sNullToEmpty(value).Trim, If(cb.ZSaveValue, "Y"), StringComparison.OrdinalIgnoreCase)
                ElseIf TypeOf c Is swDateTimePicker Then
                    If Not IsDBNull(value) Then CType(c, swDateTimePicker).Value = CDate(value)
                ElseIf TypeOf value Is Date Then
                    c.Text = CDate(value).ToShortDateString
                Else
                    c.Text = Melralin.Solutions.globals.swglobals.sNullToEmpty(value)
                End If
            Next
        End Sub

        Private Sub swButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles swButtonSave.Click
            SaveRecord()
        End Sub

        ''' <summary>ValidateForm (and the boxes' own checks), copy the controls into the row, SaveBegin, GetNewKey for a new row,
        ''' insert or update, then SaveComplete. Messages collected with AddErrorMessage stop the save.</summary>
        Private Function SaveRecord() As Boolean
            ClearErrorMessages()
            Dim ok As Boolean = ValidateForm()
            If ok Then
                For Each c In AllControls(Me).OfType(Of swTextBox)().Where(Function(t) t.Visible)
                    Dim msg As String = c.ValidationError(Label(If(c.ZColumnName, c.Name)))
                    If msg <> "" Then AddErrorMessage(msg)
                Next
            End If
            If ShowErrorMessages() OrElse Not ok Then Return False
            Dim writing As Boolean = _table IsNot Nothing AndAlso Not bManualSave
            If writing Then
                CopyControlsToRow()
                If ShowErrorMessages() Then Return False
            End If
            If Not SaveBegin() Then
                ShowErrorMessages()
                Return False
            End If
            If writing Then
                If _isNew AndAlso Not GetNewKey() Then Return False
                BindingContext(myDataset, ZTableName).EndCurrentEdit()
                WriteRow(_table.Rows(0))
                _isNew = False
                For Each c In BoundControls().Where(Function(k) IsKey(k))
                    c.Text = Melralin.Solutions.globals.swglobals.sNullToEmpty(_table.Rows(0)(ColumnOf(c)))
                Next
            End If
            If Not String.IsNullOrEmpty(ZTableName) Then SaveComplete()
            If Melralin.Solutions.globals.swglobals.gAutoFormCloseOnSave Then Close()
            Return True
        End Function

        Private Sub CopyControlsToRow()
            Dim current As DataRowView = CType(BindingContext(myDataset, ZTableName).Current, DataRowView)
            For Each c In BoundControls()
                Dim col As String = ColumnOf(c)
                If Not _table.Columns.Contains(col) Then Continue For
                Dim value As Object
                If TypeOf c Is swComboBox Then
                    value = CType(c, swComboBox).StoredValue()
                ElseIf TypeOf c Is swCheckBox Then
                    value = If(CType(c, swCheckBox).Checked, If(CType(c, swCheckBox).ZSaveValue, "Y"), "N")
                ElseIf TypeOf c Is swDateTimePicker Then
                    Dim dtp = CType(c, swDateTimePicker)
                    value = If(dtp.Format = DateTimePickerFormat.Time OrElse dtp.Format = DateTimePickerFormat.Custom, dtp.Value, dtp.Value.Date)
                Else
                    value = c.Text
                End If
                Try
                    current(col) = ToColumnValue(value, _table.Columns(col).DataType)
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException
                    AddErrorMessage("Please enter a valid value for the " & Label(col) & " field.")
                End Try
            Next
        End Sub

        ''' <summary>Inserts the row (with its non-null columns) or updates it by its original key; create_/update_ dt and employee columns are filled when the table has them.</summary>
        Private Sub WriteRow(ByVal row As DataRow)
            Dim cols = row.Table.Columns.Cast(Of DataColumn)()
            Dim params As New List(Of SqlClient.SqlParameter)
            Dim sql As String
            Dim prefix As String = If(_isNew, "create_", "update_")
            For Each audit In {New With {.Col = prefix & "dt", .Value = CObj(Now)}, New With {.Col = prefix & "employee_id", .Value = CObj(Melralin.Solutions.globals.swglobals.gnEmployeeId)}}
                If row.Table.Columns.Contains(audit.Col) AndAlso (Not _isNew OrElse IsDBNull(row(audit.Col))) Then row(audit.Col) = audit.Value
            Next
            Dim keyCols = BoundControls().Where(Function(c) IsKey(c)).Select(Function(c) ColumnOf(c)).Distinct(StringComparer.OrdinalIgnoreCase).ToList
            If _isNew Then
                Dim used = cols.Where(Function(c) Not IsDBNull(row(c))).ToList
                sql = "insert into " & ZTableName & " (" & String.Join(", ", used.Select(Function(c) c.ColumnName)) & ") values (" & String.Join(", ", used.Select(Function(c, i) "@p" & i)) & ")"
                params.AddRange(used.Select(Function(c, i) New SqlClient.SqlParameter("@p" & i, row(c))))
            Else
                Dim sets = cols.Where(Function(c) Not keyCols.Contains(c.ColumnName, StringComparer.OrdinalIgnoreCase)).ToList
                sql = "update " & ZTableName & " set " & String.Join(", ", sets.Select(Function(c, i) c.ColumnName & " = @p" & i)) &
                      " where " & String.Join(" and ", keyCols.Select(Function(k, i) k & " = @k" & i))
                params.AddRange(sets.Select(Function(c, i) New SqlClient.SqlParameter("@p" & i, row(c))))
                params.AddRange(keyCols.Select(Function(k, i) New SqlClient.SqlParameter("@k" & i, row(k, DataRowVersion.Original))))
            End If
            Melralin.Solutions.swdbhelper.dbHelper.ExecuteNonQuery(Melralin.Solutions.globals.swglobals.gDBConnection1, CommandType.Text, sql, params.ToArray)
            row.Table.AcceptChanges()
        End Sub

        Private Shared Function ToColumnValue(ByVal value As Object, ByVal type As System.Type) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return System.DBNull.Value
            If type Is GetType(String) Then Return value.ToString
            If Not TypeOf value Is String Then Return Convert.ChangeType(value, type)
            Dim s As String = CStr(value).Trim
            If s = "" Then Return System.DBNull.Value
            If type Is GetType(Date) Then Return CDate(s)
            If type Is GetType(Boolean) Then Return s = "Y" OrElse s = "1" OrElse s.Equals("True", StringComparison.OrdinalIgnoreCase)
            Dim d As Decimal = Decimal.Parse(s, Globalization.NumberStyles.Number Or Globalization.NumberStyles.AllowCurrencySymbol, Globalization.CultureInfo.CurrentCulture)
            If type IsNot GetType(Decimal) AndAlso type IsNot GetType(Double) AndAlso type IsNot GetType(Single) AndAlso d <> Decimal.Truncate(d) Then Throw New FormatException
            Return Convert.ChangeType(d, type)
        End Function

        Private Shared Function KeyValue(ByVal text As String) As Object
            Dim n As Integer
            If Integer.TryParse(text, n) Then Return n
            Return text
        End Function

        Private Shared Function Label(ByVal name As String) As String
            Return name.Replace("_", " ")
        End Function

        Private Function KeyText(ByVal c As Control) As String
            Return c.Text.Trim
        End Function

        Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
            Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
        End Function

        ''' <summary>The sw controls of this form that name a column.</summary>
        Private Function BoundControls() As List(Of Control)
            Return AllControls(Me).Where(Function(c) Not String.IsNullOrEmpty(ColumnOf(c))).ToList
        End Function

        Private Shared Function ColumnOf(ByVal c As Control) As String
            If TypeOf c Is swTextBox Then Return CType(c, swTextBox).ZColumnName
            If TypeOf c Is swComboBox Then Return CType(c, swComboBox).ZColumnName
            If TypeOf c Is swCheckBox Then Return CType(c, swCheckBox).ZColumnName
            If TypeOf c Is swDateTimePicker Then Return CType(c, swDateTimePicker).ZColumnName
            Return Nothing
        End Function

        Private Shared Function IsKey(ByVal c As Control) As Boolean
            If TypeOf c Is swTextBox Then Return CType(c, swTextBox).ZIsKey
            If TypeOf c Is swComboBox Then Return CType(c, swComboBox).ZIsKey
            Return False
        End Function
    End Class
End Namespace
