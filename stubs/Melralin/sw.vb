' Stand-in for the maker's licence client (sw.Licencing). The licence web service can't be had here:
' every call to it is refused, and no key validates.
Namespace Global.sw.Licencing
    Public Class LicenceInfo
        Public Property FirstName As String = ""
        Public Property LastName As String = ""
        Public Property ProviderName As String = ""
        Public Property ServerName As String = ""
        Public Property Address1 As String = ""
        Public Property Address2 As String = ""
        Public Property City As String = ""
        Public Property State As String = ""
        Public Property Zip As String = ""
        Public Property Phone As String = ""
        Public Property LicenceKey As String = ""
        Public Property LicenceType As String = "Unknown"
        Public Property ProviderId As Integer
        Public Property ExpiryDt As Date
        Public Sub GetLicenceKeyUsingWsvcs(ByVal url As String)
            Refuse(url)
        End Sub
        Public Sub UpdateLicenceKeyUsingWsvcs(ByVal url As String)
            Refuse(url)
        End Sub
        Public Sub GetCurrentWebStatusUsingWsvcs(ByVal url As String)
            Refuse(url)
        End Sub
        Private Sub Refuse(ByVal url As String)
            Throw New System.Net.WebException("The licence service at " & url & " refused the request.")
        End Sub
        ''' <summary>No key is valid without the maker's licence service.</summary>
        Public Function ValidateKey() As Boolean
            Return False
        End Function
    End Class
End Namespace
