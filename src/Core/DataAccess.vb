Namespace Cylaza.Mediware.CAS.Core

    ' Reads and writes the hospital database named by the connection string HospitalDB of web.config.
    ' The values of a statement go as the parameters @p0, @p1, ... in their order.
    Friend Module DataAccess

        Friend Function OpenConnection() As NpgsqlConnection
            Dim conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("HospitalDB").ConnectionString)
            conn.Open()
            Return conn
        End Function

        Friend Function NewCommand(ByVal sSql As String, ByVal conn As NpgsqlConnection, ByVal ParamArray values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sSql, conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function GetDataTable(ByVal sSql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using conn As NpgsqlConnection = OpenConnection(), da As New NpgsqlDataAdapter(NewCommand(sSql, conn, values))
                da.Fill(dt)
            End Using
            Return dt
        End Function

    End Module

End Namespace
