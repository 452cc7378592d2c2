' Stand-in for ODP.NET's OracleConnection: takes an Oracle connection string (User Id, Password,
' Data Source as host[:port][/service]) and opens an Npgsql connection to that PostgreSQL server.
Namespace Oracle.DataAccess.Client

    Public Class OracleConnection
        Friend ReadOnly Connection As New NpgsqlConnection
        Private m_connectionString As String

        Public Property ConnectionString() As String
            Get
                Return m_connectionString
            End Get
            Set(ByVal value As String)
                Dim oracle As New DbConnectionStringBuilder With {.ConnectionString = value}
                Dim postgres As New NpgsqlConnectionStringBuilder
                ' The easy-connect form host[:port][/service]: the listener's port is 1521 when
                ' left out, and the service names the database.
                Dim dataSource() As String = CStr(oracle("Data Source")).Split("/"c)
                Dim address() As String = dataSource(0).Split(":"c)
                postgres.Host = address(0)
                postgres.Port = If(address.Length > 1, CInt(address(1)), 1521)
                If dataSource.Length > 1 Then postgres.Database = dataSource(1)
                postgres.Username = CStr(oracle("User Id"))
                postgres.Password = CStr(oracle("Password"))
                Connection.ConnectionString = postgres.ConnectionString
                m_connectionString = value
            End Set
        End Property

        Public Sub Open()
            Connection.Open()
        End Sub
    End Class

End Namespace
