Imports melralin.solutions.globals
Imports melralin.solutions.swdbhelper

Public Class EditClearingHouses

#Region "Events"
    ''' <summary>
    ''' Raised from SaveComplete once the dataset is updated, so listeners can reload.
    ''' </summary>
    Public Event Populate()
#End Region

    ''' <summary>
    ''' A clearinghouseId of -1 opens the form for a new record; any other value edits that record.
    ''' </summary>
    Public Sub New(ByVal clearinghouseId As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        If clearinghouseId = -1 Then
            Me.Text = "Add New Clearinghouse"
        Else
            Me.Text = "Edit Existing Clearinnghouse"
        End If

        txtClearinghousesId.Text = clearinghouseId.ToString

        Me.cmbStatus.LoadComboBox()

        Me.cmbReceiverQualifyer.LoadComboBox()
        Me.cmbSenderQualifyer.LoadComboBox()
    End Sub

    Private Sub EditClearingHouses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region "Operations"

    Public Overrides Function GetNewKey() As Boolean
        ' Populate the primary key in the dataset. 
        ' This is done because if isn't an identity field (System generated),
        ' so we must specifically populate it here.
        Me.BindingContext(myDataset, Me.ZTableName).Current("clearinghouse_id") = swGlobals.GetKey(Me.ZTableName, "clearinghouse_id")
        ' We must return true or false. True indicates to populate will continue
        Return True

    End Function

    Public Overrides Function SaveComplete() As Boolean
        ' Summary:
        ' Called after the dataset is updated.
        RaiseEvent Populate()
        Return True

    End Function

    ''' <summary>
    ''' In VB an empty string equals Nothing, so blank fields count as missing. Every check runs, so
    ''' all missing fields are reported together.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ' Validate field values and/or combinations.

        If txtClearinghousename.Text = Nothing Then Me.AddErrorMessage("Missing clearinghouse name")
        If txtReceiverCode.Text = Nothing Then Me.AddErrorMessage("Missing application code.")
        If txtContactName.Text = Nothing Then Me.AddErrorMessage("Missing contact name")

        If txtEmail.Text = Nothing Then Me.AddErrorMessage("Missing E-Mail.")
        If txtFax.Text = Nothing Then Me.AddErrorMessage("Missing fax number.")
        If txtPhone.Text = Nothing Then Me.AddErrorMessage("Missing phone number.")
        If txtSenderCode.Text = Nothing Then Me.AddErrorMessage("Missing sender code.")

        Return True

    End Function

    ''' <summary>
    ''' True when any clearinghouse other than this one has status 'Active'. A new record's key is
    ''' -1, so no row is excluded; editing id 7 while id 3 is Active returns True.
    ''' </summary>
    Private Function ActiveClearinghouse() As Boolean
        Dim sSelect As String
        Dim oReader As SqlClient.SqlDataReader

        sSelect = "select a.status, a.clearinghouse_id"
        sSelect &= " from clearinghouses a "
        sSelect &= " where a.status = 'Active'" & " " & "AND clearinghouse_id <> " & CLng(Val(txtClearinghousesId.Text))

        oReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSelect)

        While oReader.Read
            If sNullToEmpty(oReader("status")) = "Active" Then
                oReader.Close()
                Return True
            End If

        End While

        oReader.Close()

        Return False
    End Function

#End Region

End Class
