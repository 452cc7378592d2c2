' Stand-in for ODP.NET's OracleDataAdapter: a DbDataAdapter that runs its four commands through
' Npgsql and reports column names in upper case, as Oracle reports unquoted names.
Namespace Oracle.DataAccess.Client

    Public Class OracleDataAdapter
        Inherits DbDataAdapter

        Public Shadows Property SelectCommand As OracleCommand
        Public Shadows Property InsertCommand As OracleCommand
        Public Shadows Property UpdateCommand As OracleCommand
        Public Shadows Property DeleteCommand As OracleCommand

        ''' <summary>
        ''' Reads SelectCommand's rows, then fills them in under upper-case names, so that the
        ''' TableMappings apply as they would to Oracle's result.
        ''' </summary>
        Public Overrides Function Fill(ByVal dataSet As DataSet) As Integer
            Dim result As New DataTable
            Call New NpgsqlDataAdapter(SelectCommand.Command).Fill(result)
            For Each column As DataColumn In result.Columns
                column.ColumnName = column.ColumnName.ToUpperInvariant()
            Next
            Return Fill(dataSet, DefaultSourceTableName, result.CreateDataReader(), 0, 0)
        End Function

        Public Overrides Function Update(ByVal dataSet As DataSet) As Integer
            MyBase.InsertCommand = InsertCommand?.Command
            MyBase.UpdateCommand = UpdateCommand?.Command
            MyBase.DeleteCommand = DeleteCommand?.Command
            Return MyBase.Update(dataSet)
        End Function
    End Class

End Namespace
