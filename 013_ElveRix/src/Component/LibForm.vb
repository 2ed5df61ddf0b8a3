Imports System.Data.OleDb

Namespace Component
    ''' <summary>
    ''' Runs a query on the OLE DB connection PopupSearchTextBox is given and returns its rows as a
    ''' DataSet, the table named after the queried source.
    ''' </summary>
    Friend Module LibForm
        Function ExecuteQuery(ByVal sql As String, ByVal tableName As String, ByVal conn As OleDbConnection) As DataSet
            Dim ds As New DataSet
            Using da As New OleDbDataAdapter(sql, conn)
                da.Fill(ds, tableName)
            End Using
            Return ds
        End Function
    End Module
End Namespace
