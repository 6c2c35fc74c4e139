''' <summary>
''' Checks Host.QueryHostID against the HostsDB database. It inserts a record under a new GUID-based
''' name and expects the host_id that the insert returned. An unknown name yields "".
''' </summary>
Public Class HostTests

    <Fact>
    Public Sub QueryHostIDFindsTheRecordOfThatFullName()
        Dim name As String = "host-" & Guid.NewGuid().ToString() & ".example.com"
        Using connection As New Npgsql.NpgsqlConnection(ConfigurationManager.ConnectionStrings("HostsDB").ConnectionString)
            connection.Open()
            Using insert As New Npgsql.NpgsqlCommand("INSERT INTO hosts (full_host_name) VALUES (@name) RETURNING host_id", connection)
                insert.Parameters.AddWithValue("name", name)
                Assert.Equal(insert.ExecuteScalar().ToString(), Host.QueryHostID(name))
            End Using
        End Using
        Assert.Equal("", Host.QueryHostID("unknown-" & name))
        ' Nothing is bound as DBNull, so the lookup matches no record.
        Assert.Equal("", Host.QueryHostID(Nothing))
    End Sub

End Class
