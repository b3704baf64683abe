' Stand-in for the maker's global state and value helpers (Melralin.Solutions.globals.swglobals): connections, current patient, employee and office, settings flags, null helpers, keys, security, error log.
Namespace Global.Melralin.Solutions.globals
    Public Module swglobals
        Public gDBConnection1 As System.Data.SqlClient.SqlConnection
        Public gDBConnection2 As System.Data.SqlClient.SqlConnection
        Public gDBConnection3 As System.Data.SqlClient.SqlConnection
        Public gDBConnection4 As System.Data.SqlClient.SqlConnection
        Public gnCurrentPatientId As Integer
        Public gnCurrentPatientName As String
        Public gnCurrentCaseId As Integer
        Public gnEmployeeId As Integer
        Public gnMiscPatientId As Integer
        Public gTimeOffset As Integer
        Public gSystemOfficeId As Integer
        Public gSystemDebugLevel As Integer
        Public gSecurityId As Integer
        Public gSecurityAllowAdmin As Boolean
        Public gSecurityAllowEditPatient As Boolean
        Public gSecurityAllowNewPatient As Boolean
        Public gSecurityAllowEditTransactionsFromAppointment As Boolean
        Public gEnableGoogleSync As Boolean
        Public gEnableMultiOffice As Boolean
        Public gGoogleSyncMachine As Boolean
        Public gTwilioEnabled As Boolean
        Public gMdiMainTab As C1.Win.C1Command.C1DockingTab
        Public gMdiWindowHandle As System.Windows.Forms.Form
        Public gbLicensed As Boolean
        Public gbLicensedSinger As Boolean
        Public gPMPVersion As Boolean
        Public gLicenseExpired As Boolean
        Public gDefaultChargesCategoryId As Integer
        Public gRunStandAlone As Boolean
        Public gChirowriteHandle As Integer
        Public gUsePostMsgOpenPatCW As Boolean
        Public gDBNameOverride As String
        Public gsDBServer As String
        Public gbLogonOk As Boolean
        Public gEnableAuditing As Boolean
        Public gApplicationExeDirectory As String
        Public gLogAllErrors As Boolean
        Public gSystemReadOnly As Boolean
        Public gAutoFormCloseOnSave As Boolean
        Public gEnablePostProcedureSigning As Boolean
        Public gNickNameRule As String
        Public gUseUNCPaths As Boolean
        Public gDisplayPhrasesOnDoubleClick As Boolean
        Public gEnableCanadianSettings As Boolean
        Public gSearchByDOB As Boolean
        Public gShowReceiptOnPayment As Boolean
        Public gShowPaymentReceiptOnly As Boolean
        Public gHideInkEditFields As Boolean
        Public gMelralinApiURL As String
        Public gTouchSMSEnabled As Boolean
        Public gTwilioAccountSID As String
        Public gTwilioAuthToken As String
        Public gTwilioNumber As String
        Public gDontAllowBillingCodesAccess As Boolean
        Public gDontAllowEmployeeScreenAccess As Boolean
        Public gDontAllowSecurityScreenAccess As Boolean
        Public gStartPatientWithEditScreen As Boolean
        Public gPriorAuthAlertAmt As Decimal
        Public gObdatorPhrase As administration2.ObdatorPhrase
        Public gWebServiceProviderId As Integer
        Public gCertified As Boolean
        Public gICD10Enabled As Boolean
        Public gInsuranceBillingEnabled As Boolean
        Public gPromptTabClosing As Boolean
        Public gDontAskToCloseTab As Boolean
        Public Function sNullToEmpty(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CStr(value)
        End Function
        Private Function IsBlank(ByVal value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value) OrElse CStr(value).Trim = ""
        End Function
        Public Function intNullToEmpty(ByVal value As Object) As Integer
            If IsBlank(value) Then Return 0
            Return CInt(value)
        End Function
        Public Function dtNullToEmpty(ByVal value As Object) As Date
            If IsBlank(value) Then Return Date.MinValue
            Return CDate(value)
        End Function
        Public Function decNullToZero(ByVal value As Object) As Decimal
            If IsBlank(value) Then Return 0D
            Return CDec(value)
        End Function
        Public Function smallintNullToEmpty(ByVal value As Object) As Short
            If IsBlank(value) Then Return 0S
            Return CShort(value)
        End Function
        ''' <summary>A new open connection to the program's database (the shared ones may be busy with a reader).</summary>
        Public Function NewConnection() As System.Data.SqlClient.SqlConnection
            Dim conn As New System.Data.SqlClient.SqlConnection(gDBConnection1.ConnectionString & ";Password=YOUR_DB_PASSWORD")
            conn.Open()
            Return conn
        End Function
        ''' <summary>The next free key of a table's key column: one above the highest in use.</summary>
        Public Function GetKey(ByVal tableName As String, ByVal columnName As String) As Integer
            Using conn = NewConnection(), cmd As New System.Data.SqlClient.SqlCommand("select isnull(max(" & columnName & "), 0) + 1 from " & tableName, conn)
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Function
        Public Sub CenterMdiWindow(ByVal frm As System.Windows.Forms.Form)
            frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        End Sub
        Public Sub GlobalErrorHandler(ByVal ex As System.Exception)
            LogErrorToFile(ex.ToString)
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Sub
        ''' <summary>Appends a dated line to errors.log in the program's folder.</summary>
        Public Sub LogErrorToFile(ByVal message As String)
            Try
                System.IO.File.AppendAllText(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "errors.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine)
            Catch
            End Try
        End Sub
        ' Windows messages to another program can't be sent under Mono: PostMessage and SendMessage record them in window-messages.log in the program's folder.
        Public ReadOnly Property WindowMessageLog As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "window-messages.log")
        ''' <summary>
        ''' Nothing reaches any window here, and 1 is returned on every call. The Win32 PostMessage
        ''' returns nonzero only when the message was queued, and SendMessage waits for the target's
        ''' window procedure and returns that procedure's result.
        ''' </summary>
        Private Function RecordWindowMessage(ByVal how As String, ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Object) As Integer
            System.IO.File.AppendAllText(WindowMessageLog, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & how & " hWnd=" & hWnd & " msg=" & msg & " wParam=" & wParam & " lParam=" & CStr(If(TypeOf lParam Is IntPtr, CType(lParam, IntPtr).ToInt64, lParam)) & Environment.NewLine)
            Return 1
        End Function
        Public Function PostMessage(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Object) As Integer
            Return RecordWindowMessage("PostMessage", hWnd, msg, wParam, lParam)
        End Function
        Public Function SendMessage(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Object) As Integer
            Return RecordWindowMessage("SendMessage", hWnd, msg, wParam, lParam)
        End Function
        Public Function CalcAge(ByVal birthDate As Date, ByVal asOf As Date) As Integer
            Dim age As Integer = asOf.Year - birthDate.Year
            If asOf < birthDate.AddYears(age) Then age -= 1
            Return age
        End Function
        Public Function FixQuotesForSql(ByVal value As String) As String
            If value Is Nothing Then Return ""
            Return value.Replace("'", "''")
        End Function
        ''' <summary>Sets the permission flags from the employee's security group (security_groups); an unknown group is allowed nothing.</summary>
        Public Sub SetSecurity(ByVal securityId As Integer)
            gSecurityAllowAdmin = False : gSecurityAllowEditPatient = False : gSecurityAllowNewPatient = False
            gSecurityAllowEditTransactionsFromAppointment = False
            gDontAllowBillingCodesAccess = True : gDontAllowEmployeeScreenAccess = True : gDontAllowSecurityScreenAccess = True
            Using rdr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(gDBConnection1, System.Data.CommandType.Text,
                    "select allow_admin, allow_edit_patient, allow_new_patient, allow_edit_trans_from_appt, deny_billing_codes, deny_employees, deny_security from security_groups where security_id = @id",
                    New System.Data.SqlClient.SqlParameter("@id", securityId))
                If rdr.Read() Then
                    gSecurityAllowAdmin = sNullToEmpty(rdr("allow_admin")) = "Y"
                    gSecurityAllowEditPatient = sNullToEmpty(rdr("allow_edit_patient")) = "Y"
                    gSecurityAllowNewPatient = sNullToEmpty(rdr("allow_new_patient")) = "Y"
                    gSecurityAllowEditTransactionsFromAppointment = sNullToEmpty(rdr("allow_edit_trans_from_appt")) = "Y"
                    gDontAllowBillingCodesAccess = sNullToEmpty(rdr("deny_billing_codes")) = "Y"
                    gDontAllowEmployeeScreenAccess = sNullToEmpty(rdr("deny_employees")) = "Y"
                    gDontAllowSecurityScreenAccess = sNullToEmpty(rdr("deny_security")) = "Y"
                End If
            End Using
        End Sub
        Public Function CreateHash(ByVal value As String) As String
            Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                Return Convert.ToBase64String(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(value)))
            End Using
        End Function
    End Module
End Namespace
