Namespace Global.sw.Licencing
    Partial Public Class LicenceInfo
        Public Sub New()
        End Sub
    End Class
End Namespace
Namespace Global.sw.Licencing
    Public Class LicenceInfo
        Public Property FirstName As String
        Public Property LastName As String
        Public Property ProviderName As String
        Public Property ServerName As String
        Public Property Address1 As String
        Public Property Address2 As String
        Public Property City As String
        Public Property State As String
        Public Property Zip As String
        Public Property Phone As String
        Public Property LicenceKey As String
        Public Property LicenceType As String
        Public Property ProviderId As Integer
        Public Property ExpiryDt As Date
        Public Sub GetLicenceKeyUsingWsvcs(ByVal url As String)
        End Sub
        Public Sub UpdateLicenceKeyUsingWsvcs(ByVal url As String)
        End Sub
        Public Sub GetCurrentWebStatusUsingWsvcs(ByVal url As String)
        End Sub
        Public Function ValidateKey() As Boolean
            Return False
        End Function
    End Class
End Namespace
