' Stand-in for the maker's data helper (Melralin.Solutions.swdbhelper): runs a command on the given connection.
Namespace Global.Melralin.Solutions.swdbhelper
    Public Class dbHelper
        Private Shared Function NewCommand(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal cmdType As System.Data.CommandType, ByVal cmdText As String, ByVal params() As System.Data.SqlClient.SqlParameter) As System.Data.SqlClient.SqlCommand
            If conn.State <> System.Data.ConnectionState.Open Then conn.Open()
            Dim cmd As New System.Data.SqlClient.SqlCommand(cmdText, conn)
            cmd.CommandType = cmdType
            cmd.CommandTimeout = 90
            If params IsNot Nothing Then
                For Each p In params
                    If p IsNot Nothing Then cmd.Parameters.Add(p)
                Next
            End If
            Return cmd
        End Function
        Public Shared Function ExecuteReader(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal cmdType As System.Data.CommandType, ByVal cmdText As String, ByVal ParamArray params() As System.Data.SqlClient.SqlParameter) As System.Data.SqlClient.SqlDataReader
            Return NewCommand(conn, cmdType, cmdText, params).ExecuteReader()
        End Function
        Public Shared Function ExecuteNonQuery(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal cmdType As System.Data.CommandType, ByVal cmdText As String, ByVal ParamArray params() As System.Data.SqlClient.SqlParameter) As Integer
            Return NewCommand(conn, cmdType, cmdText, params).ExecuteNonQuery()
        End Function
    End Class
End Namespace
