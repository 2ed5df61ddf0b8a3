' Indexes one record: copies the database settings into DbConfig, runs updateZ39, and records the
' outcome in lib_bibindex.
Namespace IndexZ39
Public Class Service

    Dim log As New mylog(mylog.logType.IndexZ39)

    Public Sub New()

    End Sub

    Public Function SpecificUpdate(bibid As String) As Boolean
        DbConfig.Server = Database.DbConfig.Server
        DbConfig.Service = Database.DbConfig.Service
        Dim b As New IndexZ39
        Dim res As Boolean = b.updateZ39(bibid)
        Dim sql As String = ""
        Dim db As New DbExecute
        ' Failure marks the record skipped. The update's own result is not checked, so the return
        ' value reflects only updateZ39.
        If res Then
            sql = "update lib_bibindex set indexz39=1, skipz39=0 where bibid=:bibid"
        Else
            sql = "update lib_bibindex set indexz39=0, skipz39=1 where bibid=:bibid"
        End If
        db.Execute(sql, New SQLParam(":bibid", bibid))
        Return res
    End Function
End Class
End Namespace
