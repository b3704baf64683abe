' Stand-in for the e-Notify partner API client (XFrame.PartnerAPI.SDK): accounts and task states are kept on this machine in xframe_partner.xml.
Namespace Global.XFrame.PartnerAPI.SDK.Model
    Public Class Account
        Public Property AccountName As String
        Public Property PartnerKey As String
        Public Property Address1 As String
        Public Property Address2 As String
        Public Property City As String
        Public Property State As String
        Public Property PostalCode As String
        Public Property FirstName As String
        Public Property LastName As String
        Public Property Phone As String
        Public Property Email As String
        Public Property AccountId As Object
        Public Property AccessKeyId As Object
        Public Property SecretKey As Object
        Public Property IsActive As Boolean
        Public Property IsPending As Boolean
    End Class
    Public Class CreateAccountRequest
        Public ReadOnly Property Account As New Account
    End Class
    Public Class CreateAccountResult
        Public Property Account As Account
    End Class
    Public Class CreateAccountResponse
        Public Property Result As New CreateAccountResult
        Public Overrides Function ToString() As String
            Return String.Format("Account {0} created ({1})", Result.Account.AccountId, If(Result.Account.IsActive, "Active", "Pending"))
        End Function
    End Class
    Public Class TaskInfo
        Public Property TaskId As Integer
        Public Property IsComplete As Boolean
    End Class
    Public Class UpdateTaskRequest
        Public Sub New(ByVal taskId As Integer)
            Task.TaskId = taskId
        End Sub
        Public ReadOnly Property Task As New TaskInfo
    End Class
    Public Class UpdateTaskResponse
        Public Property Task As TaskInfo
        Public Overrides Function ToString() As String
            Return String.Format("Task {0} updated: {1}", Task.TaskId, If(Task.IsComplete, "complete", "not complete"))
        End Function
    End Class
End Namespace
Namespace Global.XFrame.PartnerAPI.SDK
    Public Class PartnerAPIClient
        Private ReadOnly _accessKeyId As String
        Private ReadOnly _secretKey As String
        Private Shared ReadOnly StoreLock As New Object

        Public Sub New(ByVal accessKeyId As String, ByVal secretKey As String)
            _accessKeyId = accessKeyId
            _secretKey = secretKey
        End Sub

        ''' <summary>The file the partner's accounts and tasks are kept in (the program's folder).</summary>
        Private Shared ReadOnly StorePath As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "xframe_partner.xml")

        ''' <summary>Registers a new account. It is pending until the partner activates it; its keys sign later calls.</summary>
        Public Function CreateAccount(ByVal request As XFrame.PartnerAPI.SDK.Model.CreateAccountRequest) As XFrame.PartnerAPI.SDK.Model.CreateAccountResponse
            If String.IsNullOrEmpty(_accessKeyId) OrElse String.IsNullOrEmpty(_secretKey) Then Throw New PartnerAPIException(401, "Partner credentials are missing.")
            Dim a = request.Account
            For Each field In {New With {.Name = "AccountName", .Value = a.AccountName}, New With {.Name = "Email", .Value = a.Email}, New With {.Name = "Phone", .Value = a.Phone}}
                If String.IsNullOrWhiteSpace(field.Value) Then Throw New PartnerAPIException(400, field.Name & " is required.")
            Next
            Dim response As New XFrame.PartnerAPI.SDK.Model.CreateAccountResponse
            SyncLock StoreLock
                Dim ds = LoadStore()
                Dim accounts = ds.Tables("account")
                Dim id As Integer = If(accounts.Rows.Count = 0, 1, accounts.Rows.Cast(Of System.Data.DataRow)().Max(Function(r) CInt(r("account_id"))) + 1)
                a.AccountId = id
                a.AccessKeyId = "AK" & Guid.NewGuid.ToString("N").Substring(0, 18).ToUpperInvariant
                a.SecretKey = Convert.ToBase64String(Guid.NewGuid.ToByteArray).TrimEnd("="c)
                a.IsPending = True
                a.IsActive = False
                accounts.Rows.Add(id, a.AccountName, a.Email, a.Phone, a.AccessKeyId, a.SecretKey, "Pending")
                ds.WriteXml(StorePath, System.Data.XmlWriteMode.WriteSchema)
            End SyncLock
            response.Result.Account = a
            Return response
        End Function

        ''' <summary>Marks a task complete or not complete for the account whose keys this client holds.</summary>
        Public Function UpdateTask(ByVal request As XFrame.PartnerAPI.SDK.Model.UpdateTaskRequest) As XFrame.PartnerAPI.SDK.Model.UpdateTaskResponse
            SyncLock StoreLock
                Dim ds = LoadStore()
                Dim account = ds.Tables("account").Rows.Cast(Of System.Data.DataRow)().FirstOrDefault(Function(r) CStr(r("access_key_id")) = _accessKeyId AndAlso CStr(r("secret_key")) = _secretKey)
                If account Is Nothing Then Throw New PartnerAPIException(401, "Unknown access key.")
                Dim tasks = ds.Tables("task")
                Dim row = tasks.Rows.Cast(Of System.Data.DataRow)().FirstOrDefault(Function(r) CInt(r("task_id")) = request.Task.TaskId AndAlso CInt(r("account_id")) = CInt(account("account_id")))
                If row Is Nothing Then row = tasks.Rows.Add(request.Task.TaskId, account("account_id"), False, Now)
                row("is_complete") = request.Task.IsComplete
                row("updated") = Now
                ds.WriteXml(StorePath, System.Data.XmlWriteMode.WriteSchema)
            End SyncLock
            Return New XFrame.PartnerAPI.SDK.Model.UpdateTaskResponse With {.Task = request.Task}
        End Function

        Private Shared Function LoadStore() As System.Data.DataSet
            Dim ds As New System.Data.DataSet("xframe_partner")
            If System.IO.File.Exists(StorePath) Then
                ds.ReadXml(StorePath, System.Data.XmlReadMode.ReadSchema)
            Else
                Dim a = ds.Tables.Add("account")
                For Each c In {"account_name", "email", "phone", "access_key_id", "secret_key", "status"}
                    a.Columns.Add(c, GetType(String))
                Next
                a.Columns.Add("account_id", GetType(Integer)).SetOrdinal(0)
                Dim t = ds.Tables.Add("task")
                t.Columns.Add("task_id", GetType(Integer))
                t.Columns.Add("account_id", GetType(Integer))
                t.Columns.Add("is_complete", GetType(Boolean))
                t.Columns.Add("updated", GetType(Date))
            End If
            Return ds
        End Function
    End Class
    Public Class PartnerAPIException
        Inherits System.Exception
        Public Sub New(ByVal statusCode As Integer, ByVal message As String)
            MyBase.New(message)
            Me.StatusCode = statusCode
        End Sub
        Public ReadOnly Property StatusCode As Integer
    End Class
End Namespace
