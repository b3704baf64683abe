Imports melralin.solutions.globals.swglobals

Public Class CalendarHolidaysEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave
    Private bLoadComplete As Boolean

    Public Event Populate()

    Sub New(ByVal pnHolidayId As Integer)
        
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cmbStatus.LoadComboBox()
        'the row_id passed in is automatically the key by default since we assigned zisKey property = true during design mode
        Me.txtHolidayID.Text = pnHolidayId.ToString
    End Sub

    Public Overrides Function GetNewKey() As Boolean

        ' The column name must match txtHolidayID's ZColumnName so the new key lands in the bound
        ' key field.
        DirectCast(Me.BindingContext.Item(Me.myDataset, Me.ZTableName).Current,
                                        Object).Item("holiday_id") = GetKey(Me.ZTableName, "holiday_id")

        GetNewKey = True
    End Function

    Public Overrides Function ValidateForm() As Boolean
        ' Comparing with = Nothing also matches an empty string, so a blank description is
        ' reported too.
        If txtDescription.Text = Nothing Then Me.AddErrorMessage("Please enter a value for the description field.")
        Return True
    End Function

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        Me.dtpCalendarDt.bInitializing = False
        Me.dtpCalendarDt.bStayFalse = False
        Me.dtpCalendarDt.Format = DateTimePickerFormat.Short
        Me.dtpCalendarDt.bSkipValueChangedFormating = True

        If bnew = True Then
            Me.dtpCalendarDt.Value = Today
            ' On a DropDownList combo this selects an entry only if "Active" is among the items
            ' loaded in New.
            cmbStatus.Text = "Active"
        End If

        bLoadComplete = True

        Return True
    End Function

    Public Overrides Function SaveComplete() As Boolean
        RaiseEvent Populate()
        Return True
    End Function
End Class
