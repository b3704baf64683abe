' A data-entry form that registers an office and provider as an account through the partner API
' client and keeps the returned client keys and status on the bound record. LoadComplete fills the
' status, adds a stored provider the combo lacks, and makes registered records view-only. On save,
' SaveBegin first calls CreateAccountRequest, which reads the office address and provider name
' into the private fields, sends them and writes the returned keys and status into the text boxes.
' SaveBegin then copies those boxes into the current row. The bIsLoadComplete flag keeps the
' office handler from filling phone and email until loading is done.
Imports System
Imports XFrame.PartnerAPI.SDK
Imports XFrame.PartnerAPI.SDK.Model
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class ENotifyRegister
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    ''' <summary>
    ''' False until the end of LoadComplete and never reset, so office selection changes fired while
    ''' the combos load and bind leave txtPhone and txtEmail untouched.
    ''' </summary>
    Private bIsLoadComplete As Boolean
    ''' <summary>
    ''' Staging values filled by CreateAccountRequest and copied one for one into the account
    ''' request; each starts as an empty string.
    ''' </summary>
    Private _AccountName As String = ""
    Private _PartnerKey As String = ""
    Private _Street1 As String = ""
    Private _Street2 As String = ""
    Private _City As String = ""
    Private _State As String = ""
    Private _ZipCode As String = ""
    Private _ProviderContactFirstName As String = ""
    Private _ProviderContactLastName As String = ""
    Private _Phone As String = ""
    Private _Email As String = ""

    Public Sub New()

        InitializeComponent()
        Me.cmbProvider.LoadComboBox()
        Me.cmbOffice.LoadComboBox()
        ' Matches the fixed key value that GetNewKey writes to new rows.
        Me.txtInterfaceId.Text = 1

    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        ' DBNull.ToString yields an empty string, so a row with no status falls through to the
        ' "InActive" default on the next line.
        Me.txtStatus.Text = Me.BindingContext(myDataset, Me.ZTableName).Current("status").ToString
        If Me.txtStatus.Text = "" Then txtStatus.Text = "InActive"

        If Not bnew Then

            Dim sSql As String

            ' Setup the provider combobox (may be out of sync with the list)
            If Not Me.BindingContext(myDataset, Me.ZTableName).Current(Me.cmbProvider.ZColumnName) Is DBNull.Value Then
                ' Example: the row holds provider 42 but the loaded list lacks 42, so
                ' SelectedValue differs; the name is fetched as "Last, First" and 42 is added and
                ' selected. If no provider row is found, the combo is left as it was.
                If Me.cmbProvider.SelectedValue <> Me.BindingContext(myDataset, Me.ZTableName).Current(Me.cmbProvider.ZColumnName) Then
                    sSql = "select last_name + ', ' + first_name name from providers where provider_id = @provider_id"
                    Dim dr As SqlDataReader = melralin.solutions.swdbhelper.dbHelper.ExecuteReader(melralin.solutions.globals.gDBConnection1, CommandType.Text, sSql, New SqlParameter("@provider_id", Me.BindingContext(myDataset, Me.ZTableName).Current(cmbProvider.ZColumnName)))
                    If dr.Read Then
                        cmbProvider.AddItem(CInt(Me.BindingContext(myDataset, Me.ZTableName).Current(cmbProvider.ZColumnName)), melralin.solutions.globals.sNullToEmpty(dr("name")))
                        Me.cmbProvider.SelectedValue = CInt(Me.BindingContext(myDataset, Me.ZTableName).Current(cmbProvider.ZColumnName))
                    End If
                    dr.Close()
                End If
            End If
            ' Only existing records are locked; a new row never reaches this check.
            If Me.txtStatus.Text = "Pending" Or Me.txtStatus.Text = "Active" Then ViewOnly()

        End If

        bIsLoadComplete = True

        Return True

    End Function

    Public Overrides Function GetNewKey() As Boolean

        ' Set a new key value
        Me.BindingContext(myDataset, Me.ZTableName).Current("scheduler_interface_id") = 1

        Return True

    End Function

    Public Overrides Function SaveBegin() As Boolean

        ' Runs before the copies below so the status and key boxes hold the API response; if
        ' registration fails, whatever the boxes already held is written and True is still
        ' returned.
        Call CreateAccountRequest()


        Me.BindingContext(Me.myDataset, Me.ZTableName).Current("status") = Me.txtStatus.Text

        Me.BindingContext(Me.myDataset, Me.ZTableName).Current("client_access_key_id") = Me.txtClientAccessKeyId.Text

        Me.BindingContext(Me.myDataset, Me.ZTableName).Current("client_secret_key") = Me.txtClientSecretKey.Text

        Return True

    End Function

    Public Overrides Function ValidateForm() As Boolean
        ' Each empty field adds one message, but the function returns True in every case; how the
        ' messages affect the save rests with the base form.
        If Me.txtAccountName.Text = vbNullString Then AddErrorMessage("Please enter a value for the Account Name field.")
        If Me.cmbOffice.Text = "" Then AddErrorMessage("Please enter a value for the Office field.")
        If Me.cmbProvider.Text = "" Then AddErrorMessage("Please enter a value for the Provider Contact field.")
        If Me.txtPhone.Text = "" Then AddErrorMessage("Please enter a value for the Phone field.")
        If Me.txtEmail.Text = "" Then AddErrorMessage("Please enter a value for the Email field.")


        Return True
    End Function

    Private Sub txtStatus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStatus.TextChanged
        ' Keeps the label in step with every status change, including those made in code by
        ' LoadComplete and CreateAccountRequest.
        Me.lblStatus.Text = Me.txtStatus.Text
    End Sub

    ''' <summary>
    ''' Reads the office address and provider name, then registers the account. A database failure
    ''' is reported and registration is skipped.
    ''' </summary>
    Private Sub CreateAccountRequest()

        Dim dr As SqlDataReader
        Dim sSQL As String

        Try

            sSQL = "Select name, address1,address2, city, state, zip, phone1, email_address from offices where office_id=@office_id"

            dr = melralin.solutions.swdbhelper.dbHelper.ExecuteReader(melralin.solutions.globals.gDBConnection1, CommandType.Text, sSQL, New SqlParameter("@office_id", Me.cmbOffice.SelectedValue))
            ' Account name, phone and email come from the form, not this query; if several rows
            ' match, the last wins, and if none match the fields keep their earlier values.
            While dr.Read
                _AccountName = Me.txtAccountName.Text
                _Street1 = melralin.solutions.globals.sNullToEmpty(dr("address1"))
                _Street2 = melralin.solutions.globals.sNullToEmpty(dr("address2"))
                _City = melralin.solutions.globals.sNullToEmpty(dr("city"))
                _State = melralin.solutions.globals.sNullToEmpty(dr("state"))
                _ZipCode = melralin.solutions.globals.sNullToEmpty(dr("zip"))
                _Phone = Me.txtPhone.Text
                _Email = Me.txtEmail.Text
            End While
            dr.Close()

            ' Same pattern for the provider: with no matching row the names stay as set by any
            ' earlier call.
            sSQL = "Select first_name, last_name from providers where provider_id=@provider_id"
            dr = melralin.solutions.swdbhelper.dbHelper.ExecuteReader(melralin.solutions.globals.gDBConnection1, CommandType.Text, sSQL, New SqlParameter("@provider_id", Me.cmbProvider.SelectedValue))
            While dr.Read
                _ProviderContactFirstName = melralin.solutions.globals.sNullToEmpty(dr("first_name"))
                _ProviderContactLastName = melralin.solutions.globals.sNullToEmpty(dr("last_name"))

            End While
            dr.Close()

        Catch ex As Exception
            MessageBox.Show("Failed to retrieve provider information. Error 1015")
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try

        Try
            Dim client As PartnerAPIClient = New PartnerAPIClient("YOUR_PARTNER_ACCESS_KEY_ID", "YOUR_PARTNER_SECRET_KEY")

            Dim request As CreateAccountRequest = New CreateAccountRequest()
            request.Account.AccountName = _AccountName
            request.Account.PartnerKey = _PartnerKey
            request.Account.Address1 = _Street1
            request.Account.Address2 = _Street2
            request.Account.City = _City
            request.Account.State = _State
            request.Account.PostalCode = _ZipCode
            request.Account.FirstName = _ProviderContactFirstName
            request.Account.LastName = _ProviderContactLastName
            request.Account.Phone = _Phone
            request.Account.Email = _Email

            Dim response As CreateAccountResponse = client.CreateAccount(request)

            ' Success is recorded through the error-log file helper.
            melralin.solutions.globals.LogErrorToFile(String.Format("Account ID {0} Created!", response.Result.Account.AccountId))
            Me.txtClientAccessKeyId.Text = response.Result.Account.AccessKeyId.ToString
            Me.txtClientSecretKey.Text = response.Result.Account.SecretKey.ToString

            ' Active is checked first; an account reported as neither active nor pending keeps the
            ' old status text, though the keys are still filled above.
            If response.Result.Account.IsActive Then
                Me.txtStatus.Text = "Active"
                ViewOnly()
            ElseIf response.Result.Account.IsPending Then
                Me.txtStatus.Text = "Pending"
                ViewOnly()
            End If


        Catch ex As PartnerAPIException
            MessageBox.Show("Connection Error. Failure to register account to eNotify. Error 1015" & vbCrLf & "---------------" & String.Format("xFrame Partner API Exception ({0}): {1}", ex.StatusCode, ex.Message))
            melralin.solutions.globals.LogErrorToFile(String.Format("xFrame Partner API Exception ({0}): {1}", ex.StatusCode, ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Blanks the account name and interface id boxes.
    ''' </summary>
    Private Sub Populate()
        Me.txtAccountName.Text = ""
        Me.txtInterfaceId.Text = ""
    End Sub

    Private Sub cmbOffice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOffice.SelectedIndexChanged

        Dim sSql As String

        If Not bIsLoadComplete Then
            Exit Sub
        End If

        ' Parses as (cmbOffice.Text = "") = False, so the lookup runs only when an office is
        ' shown; an empty text skips it.
        If Me.cmbOffice.Text = "" = False Then
            sSql = "Select phone1, email_address from offices where office_id=@office_id"
            Dim dr As SqlDataReader = melralin.solutions.swdbhelper.dbHelper.ExecuteReader(melralin.solutions.globals.gDBConnection1, CommandType.Text, sSql, New SqlParameter("@office_id", Me.cmbOffice.SelectedValue))
            While dr.Read
                ' Trailing spaces are trimmed from the phone only; the email is copied as
                ' returned.
                Me.txtPhone.Text = melralin.solutions.globals.sNullToEmpty(dr("phone1")).TrimEnd
                Me.txtEmail.Text = melralin.solutions.globals.sNullToEmpty(dr("email_address"))
            End While
            dr.Close()
        End If


    End Sub

End Class
