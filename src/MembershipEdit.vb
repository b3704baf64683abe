''' <summary>
''' Edits one membership record on top of the inherited standard save form. The constructor sets the
''' title and loads the dropdowns, and LoadComplete fills the CPT code list and turns the stored
''' month recurrency into a radio button choice. txtMonthRecurrency and txtCptCodeId carry values:
''' the radio buttons and the CPT combo write into them, and SaveBegin and GetNewKey copy them into
''' the current row of myDataset. Populate is raised after a save completes.
''' </summary>
Public Class MembershipEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave
    Public Event Populate()
    ''' <summary>
    ''' Holds the cpt_code_id of each combo entry in the order LoadCPTInfo adds them, so a combo
    ''' SelectedIndex is also an index here; the blank entry added last has no counterpart.
    ''' </summary>
    Private CptCodeId As New ArrayList
    Sub New(ByVal pnMembershipId As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'set the title bar of the form
        If pnMembershipId = -1 Then
            Me.Text = "Add New Membership"
            cmbStatus.Text = "Active"
        Else
            Me.Text = "Edit Existing Membership "
        End If

        cmbStatus.LoadComboBox()
        Me.cmbBilledEveryPeriod.LoadComboBox()
        cmbFeeProfiles.LoadComboBox()

        txtMembershipId.Text = pnMembershipId.ToString

    End Sub

    ' Return TRUE to continue loadding, FALSE to cancel
    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        ' Runs before the new/existing branch and preselects the code whose id matches
        ' txtCptCodeId.
        LoadCPTInfo()

        'populate the default values in the dropdowns
        If bnew = True Then
            cmbStatus.SelectedIndex = 0
            ' Checking rbSpecificDay fires its handler, which writes the same value again.
            Me.txtMonthRecurrency.Text = "specific_day"
            Me.rbSpecificDay.Checked = True
        Else
            ' An existing record's stored text picks its radio button; any other value leaves all
            ' three unchanged.
            If Me.txtMonthRecurrency.Text = "end_of_month" Then
                Me.rbEoM.Checked = True
            End If
            If Me.txtMonthRecurrency.Text = "beginning_of_month" Then
                Me.rbBoM.Checked = True
            End If
            If Me.txtMonthRecurrency.Text = "specific_day" Then
                Me.rbSpecificDay.Checked = True
            End If
        End If

        Return True
    End Function

    Overrides Function SaveBegin() As Boolean

        ' Empty recurrency text leaves the row's column as it was instead of writing an empty
        ' string.
        If Me.txtMonthRecurrency.Text <> "" Then
            Me.BindingContext(myDataset, ZTableName).Current("month_recurrency") = Me.txtMonthRecurrency.Text
        End If

        If Me.txtPlanFee.Text = "" Then
            Me.BindingContext(myDataset, ZTableName).Current("plan_fee") = System.DBNull.Value
        End If

        ' The combo handler already writes this column; it is set again here from the text box,
        ' which holds either nothing or an id taken from CptCodeId.
        If Me.txtCptCodeId.Text = "" Then
            Me.BindingContext(myDataset, ZTableName).Current("cpt_code_id") = System.DBNull.Value
        Else
            Me.BindingContext(myDataset, ZTableName).Current("cpt_code_id") = CInt(Me.txtCptCodeId.Text)
        End If

        Return True
    End Function

    Overrides Function GetNewKey() As Boolean
        'This routine is called when a new "key" is needed for a new record.

        Me.BindingContext(myDataset, ZTableName).Current("Membership_id") = melralin.solutions.globals.swglobals.GetKey(ZTableName, "Membership_id")

        ' A new row gets the recurrency value at key time, as well as in SaveBegin.
        Me.BindingContext(myDataset, ZTableName).Current("month_recurrency") = Me.txtMonthRecurrency.Text

        Return True
    End Function

    Overrides Function SaveComplete() As Boolean
        ' Lets listeners refresh after a successful save.
        RaiseEvent Populate()
        Return True
    End Function

    Public Overrides Function ValidateForm() As Boolean

        ' In VB a string compared with Nothing also matches "", so an empty box adds a message;
        ' the method still returns True whatever was found.
        If Me.txtDescription.Text = Nothing Then
            Me.AddErrorMessage("Please enter a value for the Description field.")
        End If

        If Me.txtAmount.Text = Nothing Then
            Me.AddErrorMessage("Please enter a value for the Price field.")
        End If

        If Me.txtVisitsAllowed.Text = Nothing Then
            Me.AddErrorMessage("Please enter a value for the Visits Allowed field.")
        End If


        If Me.cmbStatus.Text = Nothing Then
            Me.AddErrorMessage("Please enter a value for the Status field.")
        End If

        'Return TRUE if you want to use the Base Class Validation methods
        Return True

    End Function

    Private Sub txtAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Enter

    End Sub

    ''' <summary>
    ''' Numeric text is reformatted to two decimals, e.g. 12.5 becomes 12.50; non-numeric text is
    ''' left for validation to see.
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        ' Round amount
        If txtAmount.Text <> "" Then
            ' Check for a a numeric value
            If IsNumeric(txtAmount.Text) = True Then
                txtAmount.Text = FormatNumber(txtAmount.Text, 2)
            End If
        End If
    End Sub

    Private Sub txtPlanFee_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlanFee.Leave
        ' Round amount
        If Me.txtPlanFee.Text <> "" Then
            ' Check for a a numeric value
            If IsNumeric(Me.txtPlanFee.Text) = True Then
                Me.txtPlanFee.Text = FormatNumber(Me.txtPlanFee.Text, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so each handler acts only for the
    ''' one that became checked.
    ''' </summary>
    Private Sub rbBoM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBoM.CheckedChanged
        If Me.rbBoM.Checked = True Then
            Me.txtMonthRecurrency.Text = "beginning_of_month"
        End If
    End Sub

    Private Sub rbEoF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEoM.CheckedChanged
        If Me.rbEoM.Checked = True Then
            Me.txtMonthRecurrency.Text = "end_of_month"
        End If
    End Sub

    Private Sub rbSpecificDay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSpecificDay.CheckedChanged
        If Me.rbSpecificDay.Checked = True Then
            Me.txtMonthRecurrency.Text = "specific_day"
        End If
    End Sub

    Private Sub LoadCPTInfo()
        ''create cpt_codes array and send to collection

        'get the selected index for the current cpt id
        Dim nScopeSelected As Integer = -1
        Dim nRow As Integer
        Dim sSql As String
        ' The second column joins the code and alternate code, e.g. code 99213 with no alternate
        ' shows as "99213/", and the list is sorted by it.
        sSql = "select cpt_code_id, cpt_code + '/' + isnull(alternate_code,''), description from cpt_codes a "
        sSql += " where status = 'Active' "
        sSql += " and type = 'Billing' "
        sSql += " order by 2"
        Dim rdr As SqlClient.SqlDataReader = melralin.solutions.swdbhelper.dbHelper.ExecuteReader(melralin.solutions.globals.swglobals.gDBConnection1, CommandType.Text, sSql)

        While rdr.Read
            CptCodeId.Add(rdr(0))
            Me.cmbCptCodes.Items.Add(melralin.solutions.globals.swglobals.sNullToEmpty(rdr(1)) & " - " & melralin.solutions.globals.swglobals.sNullToEmpty(rdr(2)))
            ' nRow is the combo index of the item just added, so the match is remembered by
            ' position.
            If (rdr(0).ToString) = Me.txtCptCodeId.Text Then
                nScopeSelected = nRow
            End If
            nRow += 1
        End While
        rdr.Close()
        ' A blank last entry lets the user clear the code; its index lies past the end of
        ' CptCodeId.
        Me.cmbCptCodes.Items.Add("")

        If nScopeSelected >= 0 Then
            ' Setting SelectedIndex fires cmbCptCodes_SelectedIndexChanged during load.
            Me.cmbCptCodes.SelectedIndex = nScopeSelected
        Else
            Me.cmbCptCodes.Text = ""
            Me.cmbCptCodes.SelectedIndex = -1
        End If
    End Sub

    Private Sub cmbCptCodes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCptCodes.SelectedIndexChanged
        ' An empty combo text, from the blank entry or no selection, clears the id and stores
        ' DBNull; any other choice maps SelectedIndex into CptCodeId.
        If Me.cmbCptCodes.Text = "" Then
            Me.txtCptCodeId.Text = ""
            Me.BindingContext(myDataset, ZTableName).Current("cpt_code_id") = System.DBNull.Value
        Else
            Me.txtCptCodeId.Text = CptCodeId.Item(Me.cmbCptCodes.SelectedIndex).ToString
            Me.BindingContext(myDataset, ZTableName).Current("cpt_code_id") = CInt(Me.txtCptCodeId.Text)
        End If
    End Sub

    Private Sub txtMonthRecurrency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonthRecurrency.TextChanged

    End Sub
End Class
