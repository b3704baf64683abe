Namespace Global.XFrame.PartnerAPI.SDK.Model
    Partial Public Class CreateAccountRequest
        Public Sub New()
        End Sub
    End Class
End Namespace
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
        Public ReadOnly Property Account As Account
    End Class
    Public Class CreateAccountResult
        Public ReadOnly Property Account As Account
    End Class
    Public Class CreateAccountResponse
        Public ReadOnly Property Result As CreateAccountResult
    End Class
    Public Class TaskInfo
        Public Property IsComplete As Boolean
    End Class
    Public Class UpdateTaskRequest
        Public Sub New(ByVal taskId As Integer)
        End Sub
        Public ReadOnly Property Task As TaskInfo
    End Class
    Public Class UpdateTaskResponse
    End Class
End Namespace
Namespace Global.XFrame.PartnerAPI.SDK
    Public Class PartnerAPIClient
        Public Sub New(ByVal accessKeyId As String, ByVal secretKey As String)
        End Sub
        Public Function CreateAccount(ByVal request As XFrame.PartnerAPI.SDK.Model.CreateAccountRequest) As XFrame.PartnerAPI.SDK.Model.CreateAccountResponse
            Return Nothing
        End Function
        Public Function UpdateTask(ByVal request As XFrame.PartnerAPI.SDK.Model.UpdateTaskRequest) As XFrame.PartnerAPI.SDK.Model.UpdateTaskResponse
            Return Nothing
        End Function
    End Class
    Public Class PartnerAPIException
        Inherits System.Exception
        Public ReadOnly Property StatusCode As Integer
    End Class
End Namespace
