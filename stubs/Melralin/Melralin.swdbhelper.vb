Namespace Global.Melralin.Solutions.swdbhelper
    Public Class dbHelper
        Public Shared Function ExecuteReader(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal cmdType As System.Data.CommandType, ByVal cmdText As String) As System.Data.SqlClient.SqlDataReader
            Return Nothing
        End Function
        Public Shared Function ExecuteReader(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal cmdType As System.Data.CommandType, ByVal cmdText As String, ByVal ParamArray params() As System.Data.SqlClient.SqlParameter) As System.Data.SqlClient.SqlDataReader
            Return Nothing
        End Function
        Public Shared Function ExecuteNonQuery(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal cmdType As System.Data.CommandType, ByVal cmdText As String) As Integer
            Return 0
        End Function
    End Class
End Namespace
