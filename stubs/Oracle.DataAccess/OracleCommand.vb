' Stand-in for ODP.NET's OracleCommand: an Npgsql command, which takes the :name placeholders
' of the given SQL as they stand.
Namespace Oracle.DataAccess.Client

    Public Class OracleCommand
        Friend ReadOnly Command As New NpgsqlCommand
        Private m_connection As OracleConnection

        Public Property CommandText() As String
            Get
                Return Command.CommandText
            End Get
            Set(ByVal value As String)
                Command.CommandText = value
            End Set
        End Property

        Public Property Connection() As OracleConnection
            Get
                Return m_connection
            End Get
            Set(ByVal value As OracleConnection)
                m_connection = value
                Command.Connection = value.Connection
            End Set
        End Property

        ''' <summary>
        ''' Returns Npgsql's collection here, unlike ODP.NET, whose Parameters is an
        ''' OracleParameterCollection.
        ''' </summary>
        Public ReadOnly Property Parameters() As NpgsqlParameterCollection
            Get
                Return Command.Parameters
            End Get
        End Property
    End Class

End Namespace
