' Add-or-edit dialog for a form record, built on a standard save base form whose overridable hooks
' it fills in. The constructor sets the caption and the id box, and the overrides default a new
' record's status, assign its key, check required fields and raise Populate after a save.
Imports System.Data.SqlClient

Public Class GridFormsEdit

    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    Public Event Populate()

    Public Sub New(ByVal pnFormsId As Integer)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        cmbStatus.LoadComboBox()
        ' An id of 0 marks a new record; any other value edits an existing one.
        If pnFormsId = 0 Then
            MyBase.Text = "Add New Form"
        Else
            MyBase.Text = "Edit Existing Form"
        End If

        txtFormId.Text = pnFormsId.ToString
    End Sub

    Public Overloads Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        If bnew = True Then
            cmbStatus.Text = "Active"
        End If
        Return True
    End Function

    Public Overloads Overrides Function GetNewKey() As Boolean
        ' Stores a fresh key from GetKey in form_id of the row currently bound for ZTableName.
        Me.BindingContext(Me.myDataset, Me.ZTableName).Current("form_id") = melralin.solutions.globals.swglobals.GetKey(Me.ZTableName, "form_id")
        Return True
    End Function

    Public Overloads Overrides Function SaveComplete() As Boolean

        RaiseEvent Populate()

        Return True
    End Function

    Public Overloads Overrides Function ValidateForm() As Boolean

        If txtDescription.Text = Nothing Then
            Me.AddErrorMessage("Please enter a value for the Description field.")
        End If

        If cmbStatus.Text = Nothing Or cmbStatus.Text = "" Then
            Me.AddErrorMessage("Please enter a value for the Status field.")
        End If

        Return True
    End Function

End Class
