Namespace Passwordstate

    Public Class Host

        ''' <summary>The ID of the host record of that full name, or "" where there is none.</summary>
        Public Shared Function QueryHostID(ByVal fullHostName As String) As String
            Using connection As New Npgsql.NpgsqlConnection(ConfigurationManager.ConnectionStrings("HostsDB").ConnectionString)
                connection.Open()
                Using command As New Npgsql.NpgsqlCommand("SELECT host_id FROM hosts WHERE full_host_name = @name", connection)
                    ' A missing name compares as NULL, which matches no record.
                    command.Parameters.AddWithValue("name", If(CObj(fullHostName), DBNull.Value))
                    Return Convert.ToString(command.ExecuteScalar())
                End Using
            End Using
        End Function

    End Class

End Namespace
