Namespace Base.Business
    Public Class BusinessObject
        Public Property ConnectionString As String
        Public Property TableName As String

        Public Function GetDataSet(sSQL As String) As DataSet
            GetDataSet = New DataSet
            ' Fill opens and closes the connection itself and loads the rows into a table named
            ' TableName; errors are not caught here.
            Call New Odbc.OdbcDataAdapter(sSQL, ConnectionString).Fill(GetDataSet, TableName)
        End Function

        Public Function GetSchema(sCollectionName As String, sRestrictions() As String) As DataTable
            Using cn As New Odbc.OdbcConnection(ConnectionString)
                cn.Open()
                ' The returned DataTable stays usable after the connection is disposed.
                Return cn.GetSchema(sCollectionName, sRestrictions)
            End Using
        End Function
    End Class
End Namespace
