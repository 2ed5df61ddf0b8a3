' Reindexes one bibliographic record. It copies the database server and service from
' BelsaVik.Database.DbConfig, rebuilds the OPAC index row, calls updateSolr only if that
' succeeded, and records the outcome in lib_bibindex.
Imports Oracle.ManagedDataAccess.Client

Namespace IndexSolr
Public Class Service
    Dim log As New mylog(mylog.logType.IndexSolr)

    Public Sub New()

    End Sub

    Public Function SpecificUpdate(ByVal bibid As String) As Boolean
        DbConfig.Server = BelsaVik.Database.DbConfig.Server
        DbConfig.Service = BelsaVik.Database.DbConfig.Service

        Dim od As New OpacData
        Dim result As Boolean = od.updateOpac(bibid)
        If result Then
            Dim isolr As New IndexSolr
            result = isolr.updateSolr(bibid)
        End If

        Dim strSQL As String = ""
        Dim db As New DbExecute

        ' Success sets indexsolr=1 and skipsolr=0; a failure in either step sets the reverse.
        If result Then
            strSQL = "update lib_bibindex set indexsolr=1, skipsolr=0 where bibid=:bibid"
        Else
            strSQL = "update lib_bibindex set indexsolr=0, skipsolr=1 where bibid=:bibid"
        End If

        db.Execute(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))

        Return result
    End Function
End Class
End Namespace
