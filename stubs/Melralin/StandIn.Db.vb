' Stand-in helpers (no maker's counterpart): one parameterised statement on a connection of its own, for the stand-ins' own SQL; a list entry of an id and its text.
Namespace Global.Melralin.StandIn
    Friend Module Db
        ' values: parameter name, value, name, value... (Nothing is sent as NULL).
        Private Function Command(ByVal conn As System.Data.SqlClient.SqlConnection, ByVal sql As String, ByVal values() As Object) As System.Data.SqlClient.SqlCommand
            Dim cmd As New System.Data.SqlClient.SqlCommand(sql, conn)
            For i As Integer = 0 To values.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(values(i)), If(values(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As System.Data.DataTable
            Dim t As New System.Data.DataTable
            Using conn = Melralin.Solutions.globals.swglobals.NewConnection(), cmd = Command(conn, sql, values), rdr = cmd.ExecuteReader()
                t.Load(rdr)
            End Using
            Return t
        End Function

        Friend Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using conn = Melralin.Solutions.globals.swglobals.NewConnection(), cmd = Command(conn, sql, values)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Friend Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using conn = Melralin.Solutions.globals.swglobals.NewConnection(), cmd = Command(conn, sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Module

    ''' <summary>An entry of a combo box: the row's id, shown as its text.</summary>
    Friend Class IdText
        Public Id As Integer, Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Namespace
