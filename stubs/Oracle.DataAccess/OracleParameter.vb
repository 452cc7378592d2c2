' Stand-in for ODP.NET's OracleParameter: an Npgsql parameter that keeps the type, size,
' precision, scale, source column and source version that it is given.
Namespace Oracle.DataAccess.Client

    Public Class OracleParameter
        Inherits NpgsqlParameter

        Public Sub New(ByVal parameterName As String, ByVal type As OracleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            MyBase.New(parameterName, CType(type, NpgsqlDbType), size, sourceColumn, direction, isNullable, precision, scale, sourceVersion, value)
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal type As OracleDbType, ByVal size As Integer, ByVal sourceColumn As String)
            MyBase.New(parameterName, CType(type, NpgsqlDbType), size, sourceColumn)
        End Sub
    End Class

End Namespace
