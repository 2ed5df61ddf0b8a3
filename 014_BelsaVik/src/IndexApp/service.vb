' Reindexes one bibid: regenerates its data, updates its index only when that succeeds, then
' records the outcome in lib_bibindex and returns it.
Imports BelsaVik.Database
Namespace IndexApp
Public Class Service
    Private log As New mylog(mylog.logType.IndexApp)
    Public Function SpecificUpdate(ByVal bibid As String) As Boolean
        'copy values
        DbConfig.Server = BelsaVik.Database.DbConfig.Server
        DbConfig.Service = BelsaVik.Database.DbConfig.Service
        Dim gen As New GenerateData
        Dim ret As Boolean
        ret = gen.updateData(bibid)
        If ret = True Then
            Dim idx As New Index
            ret = idx.updateIdx(bibid)
        End If

        Dim sql As String = ""
        Dim db As New DbExecute
        ' Success sets indexapp to 1 and clears skipapp; a failure in either step sets skipapp to
        ' 1 instead.
        If ret = True Then
            sql = "update lib_bibindex set indexapp=1, skipapp=0 where bibid=:bibid"
        Else
            sql = "update lib_bibindex set indexapp=0, skipapp=1 where bibid=:bibid"
        End If
        db.Execute(sql, New SQLParam(":bibid", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        Return ret
    End Function
End Class
End Namespace
