' Holds one Oracle connection that the whole program shares.
Option Strict On
Option Explicit On
Imports Oracle.DataAccess
Imports Oracle.DataAccess.Client

Module basODP
    ''' <summary>
    ''' Starts closed with no connection string, so callers must set one and open it.
    ''' </summary>
    Public p_odpConn As New OracleConnection()
End Module
