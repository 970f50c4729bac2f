Namespace Cylaza.Mediware.CAS.Core

    ' Reads and writes the hospital database (PostgreSQL) through Npgsql; values go as parameters @p0, @p1, ...
    Friend Module DataAccess

        Function OpenConnection() As NpgsqlConnection
            ' The connection string is read from the "CAS" entry. The connection comes back
            ' already open, and the caller owns it and must dispose it.
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        Function NewCommand(con As NpgsqlConnection, sql As String, values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                ' Parameters are named p0, p1, ... by position, and Nothing becomes DBNull.Value
                ' so that SQL NULL is sent. AddWithValue infers each type from the .NET value.
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Function GetTable(sql As String, ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con = OpenConnection(), cmd = NewCommand(con, sql, values)
                ' Load reads every row and the schema before the Using closes the connection, so
                ' the returned table stays usable afterwards.
                dt.Load(cmd.ExecuteReader())
            End Using
            Return dt
        End Function

    End Module

End Namespace
