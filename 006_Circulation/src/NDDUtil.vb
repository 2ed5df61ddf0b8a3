' Shared lookups that read reference tables for provinces, districts, points and logistic
' companies through DbExecute, each returned as a DataTable sorted by its name column. Each method
' builds its SQL, appends an optional filter with a bound Oracle parameter, and runs GetRows. Any
' DbExecute error or exception is swallowed and yields Nothing, so callers must check for Nothing
' rather than for an empty table.
Imports BelsaVik
Imports BelsaVik.Database

Public Class NDDUtil
    Friend Shared Function GetProvince() As DataTable
        GetProvince = Nothing
        Dim Sql As String
        Dim db = New DbExecute

        Try
            Sql = "select * from lib_addprovince"
            Sql &= " order by provincename"
            GetProvince = db.GetRows(Sql)
            ' GetError is read after GetRows, and any non-empty error text discards the returned
            ' table.
            If db.GetError <> "" Then
                GetProvince = Nothing
            End If
        Catch ex As Exception
        End Try
    End Function
    Friend Shared Function GetDistrict(Optional provinceid As String = "") As DataTable
        GetDistrict = Nothing
        Dim Sql As String
        Dim db = New DbExecute
        Dim args As New List(Of SQLParam)
        Try
            Sql = "select * from lib_adddistrict"
            ' The empty default means no filter: GetDistrict() returns every district, while
            ' GetDistrict("x") adds the where clause.
            If provinceid <> "" Then
                Sql &= " where provinceid = :provinceid"
                ' The id is bound as a Varchar2 parameter of size 100, so its text never becomes
                ' part of the SQL string.
                args.Add(New SQLParam(":provinceid", provinceid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            End If
            Sql &= " order by districtname"
            GetDistrict = db.GetRows(Sql, args.ToArray)
            If db.GetError <> "" Then
                GetDistrict = Nothing
            End If
        Catch ex As Exception
        End Try
    End Function
    Friend Shared Function GetDDPoint(Optional ddpointid As String = "") As DataTable
        GetDDPoint = Nothing
        Dim Sql As String
        Dim db = New DbExecute
        Dim args As New List(Of SQLParam)
        Try
            ' statusid = 1 is always applied, so the optional id filter is joined with "and"
            ' instead of "where".
            Sql = "select * from lib_nddpoint where statusid =1"
            If ddpointid <> "" Then
                Sql &= " and ddpointid = :ddpointid"
                args.Add(New SQLParam(":ddpointid", ddpointid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            End If
            Sql &= " order by DDPOINTNAME"
            GetDDPoint = db.GetRows(Sql, args.ToArray)
            If db.GetError <> "" Then
                GetDDPoint = Nothing
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as GetDistrict, with the optional id compared against LOGISTICCOMPID.
    ''' </summary>
    Friend Shared Function GetLogisticCompany(Optional id As String = "") As DataTable
        GetLogisticCompany = Nothing
        Dim Sql As String
        Dim db = New DbExecute
        Dim args As New List(Of SQLParam)
        Try
            Sql = "select * from lib_nddlogisticcimp"
            If id <> "" Then
                Sql &= " where LOGISTICCOMPID = :LOGISTICCOMPID"
                args.Add(New SQLParam(":LOGISTICCOMPID", id, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            End If
            Sql &= " order by LOGISTICCOMPNAME"
            GetLogisticCompany = db.GetRows(Sql, args.ToArray)
            If db.GetError <> "" Then
                GetLogisticCompany = Nothing
            End If
        Catch ex As Exception
        End Try
    End Function

End Class
