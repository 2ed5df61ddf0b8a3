''' <summary>
''' The statements that write one imported row into one table (FrmPTImport.GenQuery): the table's
''' columns the import maps (MapColumns keys) become '$COLUMN$' placeholders that ReplaceData fills
''' for each row, and MEMBERID and USERID take the patron's numbers. SqlUpdate has no WHERE: the
''' caller adds the patron's key, and leaves out the defaults FrmVerifyImport added (their source
''' column starts with "="), which fill new rows only.
''' </summary>
Public Class PTImportMapTable
    Public ReadOnly SQLInsert As String
    Public ReadOnly SqlUpdate As String

    Public Sub New(ByVal tablename As String, ByVal MapColumns As Dictionary(Of String, String), ByVal tableColumns As DataTable)
        Dim cols As New List(Of String)
        For Each r As DataRow In tableColumns.Select("TABLE_NAME = '" & tablename.ToUpper & "'")
            Dim c As String = r("COLUMN_NAME").ToString.ToUpper
            If MapColumns.ContainsKey(c) OrElse c = "MEMBERID" OrElse c = "USERID" Then cols.Add(c)
        Next
        SQLInsert = "INSERT INTO " & tablename & " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", cols.Select(Function(c) "'$" & c & "$'")) & ")"
        Dim sets As List(Of String) = cols.Where(Function(c) c <> "MEMBERID" AndAlso c <> "USERID" AndAlso Not MapColumns(c).StartsWith("=")).Select(Function(c) c & " = '$" & c & "$'").ToList
        ' A table with nothing mapped but its key is updated in place, so the caller's WHERE still stands.
        If sets.Count = 0 Then sets.Add(If(cols.Contains("USERID"), "USERID = USERID", "MEMBERID = MEMBERID"))
        SqlUpdate = "UPDATE " & tablename & " SET " & String.Join(", ", sets)
    End Sub
End Class
