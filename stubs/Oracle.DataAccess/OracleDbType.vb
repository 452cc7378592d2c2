' Stand-in for ODP.NET's OracleDbType: the three types that src/ gives its parameters, each
' valued as the PostgreSQL type that Npgsql sends in its place.
Namespace Oracle.DataAccess.Client

    Public Enum OracleDbType
        [Decimal] = NpgsqlDbType.Numeric
        Varchar2 = NpgsqlDbType.Varchar
        [Date] = NpgsqlDbType.Date
    End Enum

End Namespace
