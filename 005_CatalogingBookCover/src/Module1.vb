' Looks up the lib_fileurl row for the "Book Cover" group and copies its url and download columns
' into module-wide strings; the cover control reads dwnUrl from here to build image addresses.
Imports BelsaVik.Collection
Imports BelsaVik.Database

Public Module Module1

    Public updUrl As String = ""
    Public dwnUrl As String = ""

    Public Sub getUrlPath()
        Dim sqlSelect = "select url, download from lib_fileurl where groupname=:groupname "
        Dim dbEx As New DbExecute
        Dim dt As DataTable = dbEx.GetRows(sqlSelect,
                                           New SQLParam(":groupname", "Book Cover", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            updUrl = dt.Rows(0)("url").ToString
            dwnUrl = dt.Rows(0)("download").ToString
        End If
    End Sub
End Module
