' Reads serial claim data from the Oracle library schema: the vendors and the titles whose
' expected serial check-ins are already past the server date, the live holding for a bib record at
' this location, and the configured extension period for claims. QueryClaim gives one row per
' vendor and holding with a count of overdue check-ins, and QueryClaimItem gives the matching
' title-level rows for one vendor or for all of them. Every method opens its own DbExecute and
' binds LibConfig.LocationID, so results always cover only the configured location. The
' repeat-check flags are exposed through properties whose setters ignore the assigned value.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Biblio
Imports BelsaVik.Acquisition
Imports BelsaVik.Utils
Imports BelsaVik.Library
Imports BelsaVik.Dates
Imports BelsaVik.Biblio.Cataloging
Imports BelsaVik.Biblio.Catalog
Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms

Partial Public Class AcqSerialClass

    Private formID As Integer = GlobalVar._AcqSerialClass
    ''' <summary>
    ''' Holds the text of the last query built. Each method overwrites it from scratch with "="
    ''' before appending, so nothing from an earlier call leaks into a later one.
    ''' </summary>
    Private strSQL As String = ""
    Private _ISBN As String = ""
    Private _TITLE As String = ""
    Private ACQBIBID As String = ""

    Private RepeatMessage As String = ""
    ''' <summary>
    ''' These two flags are combined by the _isRepeat getter. isRepeat caches the result of the last
    ''' read.
    ''' </summary>
    Private isRepeatSG, isRepeatBIB, isRepeat As Boolean
    Private RepeatNote As String = ""
    Private RepeatNoteBib As String = ""
    Private MattypeID As Integer = 2
    Private BIBID As String = ""

    Private repeatDT As New DataTable
    Private objClass As New AcqClass
    ''' <summary>
    ''' Each method here declares a local DbExecute that hides this field, so the field is not what
    ''' runs their queries.
    ''' </summary>
    Private DbExecute As DbExecute


    ''' <summary>
    ''' Read-only in effect, because the setter discards its value.
    ''' </summary>
    Public Property _isRepeat() As Boolean

        Get
            ' The four branches cover every combination, so the result is simply isRepeatSG Or
            ' isRepeatBIB. For example, isRepeatSG False with isRepeatBIB True returns True, and
            ' only both False returns False.
            If isRepeatSG = True And isRepeatBIB = True Then
                isRepeat = True
            End If
            If isRepeatSG = True And isRepeatBIB = False Then
                isRepeat = True
            End If
            If isRepeatSG = False And isRepeatBIB = True Then
                isRepeat = True
            End If
            If isRepeatSG = False And isRepeatBIB = False Then
                isRepeat = False
            End If
            Return isRepeat
        End Get
        Set(Value As Boolean)
        End Set

    End Property

    ''' <summary>
    ''' Like the properties below, this has an empty setter, so callers can read the value but
    ''' assignments are silently dropped.
    ''' </summary>
    Public Property _RepeatNote() As String
        Get
            Return RepeatNote
        End Get
        Set(Value As String)

        End Set
    End Property

    Public Property _RepeatMessage() As String
        Get
            Return RepeatMessage
        End Get
        Set(Value As String)

        End Set
    End Property

    Public Property _BIBID() As String
        Get
            Return BIBID
        End Get
        Set(Value As String)

        End Set
    End Property

    Public Property _ACQBIBID() As String
        Get
            Return ACQBIBID
        End Get
        Set(Value As String)

        End Set
    End Property

    ''' <summary>
    ''' Returns the claim period of the "extend" policy, or 0 when no such row exists or the query
    ''' yields Nothing.
    ''' </summary>
    Public Function GetExtendPolicy() As Integer
        Dim vDataTable As New DataTable
        Dim DbExecute As New Database.DbExecute
        Dim ExtendPeriod As Integer = 0
        strSQL = "select * from lib_acqclaimpolicy where claimtype='extend'"
        vDataTable = DbExecute.GetRows(strSQL)
        If vDataTable Is Nothing OrElse vDataTable.Rows.Count = 0 Then
            ExtendPeriod = 0
        Else
            ' Only the first row is used, and without an ORDER BY which row comes first is not
            ' fixed. The text is converted to Integer by late-bound conversion, so a value that is
            ' not numeric throws to the caller, since nothing here catches it.
            ExtendPeriod = vDataTable.Rows(0).Item("claimperiod").ToString
        End If
        Return ExtendPeriod
    End Function

    ''' <summary>
    ''' Returns the holding ID of a non-deleted serial holding for the bib record at the configured
    ''' location. Returns "" when none is found. An exception from the query is passed on to the
    ''' caller.
    ''' </summary>
    Public Function get_HoldingID(ByVal bibid As String) As String
        Dim rtnStr As String = ""
        Dim DbExecute As New DbExecute
        Try
            strSQL = "select holdingid from lib_srlmarcholding "
            strSQL &= " where bibid= :bibid"
            ' Oracle substr is 1-based, so position 6 is leader byte 05, the MARC record status,
            ' and 'd' there marks a deleted record.
            strSQL &= " and (substr(leader,6,1)<>'d')"
            strSQL &= " and locationid= :locationid"
            rtnStr = DbExecute.GetResult(strSQL,
                                                {New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100),
                                                            New SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100)})

        Catch ex As Exception
            Throw
        End Try
        Return rtnStr
    End Function

    ''' <summary>
    ''' With the default "9999" no vendor filter is added; any other value restricts the result to
    ''' that vendor. Returns Nothing both when no row matches and when the query throws, so callers
    ''' cannot tell an error from an empty result.
    ''' </summary>
    Public Function QueryClaim(Optional vdid As String = "9999") As DataTable
        Dim vDataTable As New DataTable
        Dim DbExecute As New Database.DbExecute
        ' The server date is fetched on every call. QueryClaimItem does the same.
        Dim Serverdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim SQLParams As New List(Of SQLParam)
        Try

            ' The two branches differ only in which vendor name nvl prefers: vdnameeng with
            ' vdnameth as fallback under "en", the reverse otherwise. Any change to the query must
            ' be made in both.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct nvl(c.vdnameeng,c.vdnameth) as vdname,"
                strSQL &= " d.langcode, b.locationid,a.holdingid, a.tagline , i.vdid,"
                ' This correlated subquery reuses alias a for its own check-in rows while reading
                ' b, d, e and c from the outer row. Grouping by the holding it is already filtered
                ' on yields at most one count, and it gives NULL when no check-in row qualifies.
                strSQL &= " (select count(a.holdingid)"
                strSQL &= " from lib_srlcheckin a"
                strSQL &= " where b.holdingid = a.holdingid"
                ' These statuses are excluded both here and in the outer WHERE; the two lists must
                ' stay identical or hcount will disagree with the rows listed.
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= "  and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                ' The subquery filters on c.vdid, which is tied to d.publisherid here, while the
                ' outer query filters on i.vdid. Each placeholder gets its own parameter name
                ' (vdid1, vdid2) so both can be bound in one statement.
                If vdid <> "9999" Then
                    strSQL &= " and c.vdid=:vdid1"
                    SQLParams.Add(New SQLParam(":vdid1", vdid, OracleDbType.Varchar2, 100))
                End If

                ' expectdate and Serverdate are compared as text. Fixed-width year-month-day digit
                ' strings sort in the same order as the dates they encode, so the "<" test picks
                ' check-ins expected strictly before today.
                strSQL &= " and a.expectdate         <:expectdate1"
                ' Parameters are added in the same order their placeholders appear in the SQL
                ' text; keep that order when inserting new conditions.
                SQLParams.Add(New SQLParam(":expectdate1", Serverdate, OracleDbType.Varchar2, 100))
                strSQL &= " and b.locationid         = :locationid1"
                SQLParams.Add(New SQLParam(":locationid1", LibConfig.LocationID, OracleDbType.Varchar2, 100))
                strSQL &= " and d.publisherid        =c.vdid"
                strSQL &= " group by a.holdingid"
                strSQL &= " ) as hcount"
                strSQL &= " from lib_srlcheckin a,"
                strSQL &= " lib_srlmarcholding b,"
                strSQL &= " lib_bibinfo e,"
                strSQL &= " lib_acqbib d,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqvendor c"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and d.acqbibid           =i.acqbibid"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= " and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                strSQL &= " and a.expectdate         <:expectdate2"
                SQLParams.Add(New SQLParam(":expectdate2", Serverdate, OracleDbType.Varchar2, 100))
                strSQL &= " and b.locationid         =:locationid2"
                SQLParams.Add(New SQLParam(":locationid2", LibConfig.LocationID, OracleDbType.Varchar2, 100))
                If vdid <> "9999" Then
                    strSQL &= " and i.vdid=:vdid2"
                    SQLParams.Add(New SQLParam(":vdid2", vdid, OracleDbType.Varchar2, 100))
                End If
                strSQL &= " and i.vdid               =c.vdid"
                ' DISTINCT removes duplicates that come from joining several acquisition items of
                ' the same bib and vendor.
                strSQL &= " order by vdname"
            Else

                strSQL = "select distinct nvl(c.vdnameth,c.vdnameeng) as vdname,"
                strSQL &= " d.langcode, b.locationid,a.holdingid, a.tagline , i.vdid,"
                strSQL &= " (select count(a.holdingid)"
                strSQL &= " from lib_srlcheckin a"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= "  and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                If vdid <> "9999" Then
                    strSQL &= " and c.vdid=:vdid1"
                    SQLParams.Add(New SQLParam(":vdid1", vdid, OracleDbType.Varchar2, 100))
                End If

                strSQL &= " and a.expectdate         <:expectdate1"
                SQLParams.Add(New SQLParam(":expectdate1", Serverdate, OracleDbType.Varchar2, 100))
                strSQL &= " and b.locationid         = :locationid1"
                SQLParams.Add(New SQLParam(":locationid1", LibConfig.LocationID, OracleDbType.Varchar2, 100))
                strSQL &= " and d.publisherid        =c.vdid"
                strSQL &= " group by a.holdingid"
                strSQL &= " ) as hcount"
                strSQL &= " from lib_srlcheckin a,"
                strSQL &= " lib_srlmarcholding b,"
                strSQL &= " lib_bibinfo e,"
                strSQL &= " lib_acqbib d,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqvendor c"
                strSQL &= " where b.holdingid = a.holdingid"
                strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
                strSQL &= " and d.acqbibid           =i.acqbibid"
                strSQL &= " and e.bibid              = d.bibid"
                strSQL &= " and b.bibid              = e.bibid"
                strSQL &= " and substr(b.leader,6,1)<>'d'"
                strSQL &= " and a.expectdate         <:expectdate2"
                SQLParams.Add(New SQLParam(":expectdate2", Serverdate, OracleDbType.Varchar2, 100))
                strSQL &= " and b.locationid         =:locationid2"
                SQLParams.Add(New SQLParam(":locationid2", LibConfig.LocationID, OracleDbType.Varchar2, 100))
                If vdid <> "9999" Then
                    strSQL &= " and i.vdid=:vdid2"
                    SQLParams.Add(New SQLParam(":vdid2", vdid, OracleDbType.Varchar2, 100))
                End If
                strSQL &= " and i.vdid               =c.vdid"
                strSQL &= " order by vdname"

            End If


            ' SQLParams has 4 entries without a vendor filter and 6 with one, matching the
            ' placeholders appended above.
            vDataTable = DbExecute.GetRows(strSQL, SQLParams.ToArray())
            If vDataTable Is Nothing OrElse vDataTable.Rows.Count = 0 Then
                Return Nothing
            Else
                Return vDataTable
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same joins and filters as QueryClaim, but one row per title and holding, including the bib
    ''' id, ordered by title. Pass "9999" to cover all vendors.
    ''' </summary>
    Public Function QueryClaimItem(ByVal vdid As String) As DataTable
        Dim vDataTable As New DataTable
        Dim DbExecute As New DbExecute
        Dim SQLParams As New List(Of SQLParam)
        Dim Serverdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

        If LocalSettings.Default.SysCulture.ToString = "en" Then

            strSQL = "select distinct d.title,d.isbn,"
            strSQL &= " d.langcode, b.locationid,a.holdingid, a.tagline , i.vdid,e.bibid,"
            ' Unlike QueryClaim, the subquery returns the holding id itself rather than a count;
            ' grouping by that id keeps it to a single value, so it can serve as a scalar column.
            strSQL &= " (select a.holdingid"
            strSQL &= " from lib_srlcheckin a"
            strSQL &= " where b.holdingid = a.holdingid"
            strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
            strSQL &= " and e.bibid              = d.bibid"
            strSQL &= "  and b.bibid              = e.bibid"
            strSQL &= " and substr(b.leader,6,1)<>'d'"
            If vdid <> "9999" Then
                strSQL &= " and c.vdid=:vdid1"
                SQLParams.Add(New SQLParam(":vdid1", vdid, OracleDbType.Varchar2, 100))
            End If

            strSQL &= " and a.expectdate         <:expectdate1"
            ' Serverdate is the local value read from the server on this call.
            SQLParams.Add(New SQLParam(":expectdate1", Serverdate, OracleDbType.Varchar2, 100))
            strSQL &= " and b.locationid         = :locationid1"
            SQLParams.Add(New SQLParam(":locationid1", LibConfig.LocationID, OracleDbType.Varchar2, 100))
            strSQL &= " and d.publisherid        =c.vdid"
            strSQL &= " group by a.holdingid"
            strSQL &= " ) as holdingid"
            strSQL &= " from lib_srlcheckin a,"
            strSQL &= " lib_srlmarcholding b,"
            strSQL &= " lib_bibinfo e,"
            strSQL &= " lib_acqbib d,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqvendor c"
            strSQL &= " where b.holdingid = a.holdingid"
            strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
            strSQL &= " and d.acqbibid           =i.acqbibid"
            strSQL &= " and e.bibid              = d.bibid"
            strSQL &= " and b.bibid              = e.bibid"
            strSQL &= " and substr(b.leader,6,1)<>'d'"
            strSQL &= " and a.expectdate         <:expectdate2"
            SQLParams.Add(New SQLParam(":expectdate2", Serverdate, OracleDbType.Varchar2, 100))
            strSQL &= " and b.locationid         =:locationid2"
            SQLParams.Add(New SQLParam(":locationid2", LibConfig.LocationID, OracleDbType.Varchar2, 100))
            If vdid <> "9999" Then
                strSQL &= " and i.vdid=:vdid2"
                SQLParams.Add(New SQLParam(":vdid2", vdid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and i.vdid               =c.vdid"

            strSQL &= " order by title"

        Else
            strSQL = "select distinct d.title,d.isbn,"
            strSQL &= " d.langcode, b.locationid,a.holdingid, a.tagline , i.vdid,e.bibid,"
            strSQL &= " (select a.holdingid"
            strSQL &= " from lib_srlcheckin a"
            strSQL &= " where b.holdingid = a.holdingid"
            strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
            strSQL &= " and e.bibid              = d.bibid"
            strSQL &= "  and b.bibid              = e.bibid"
            strSQL &= " and substr(b.leader,6,1)<>'d'"
            If vdid <> "9999" Then
                strSQL &= " and c.vdid=:vdid1"
                SQLParams.Add(New SQLParam(":vdid1", vdid, OracleDbType.Varchar2, 100))
            End If

            strSQL &= " and a.expectdate         <:expectdate1"
            SQLParams.Add(New SQLParam(":expectdate1", Serverdate, OracleDbType.Varchar2, 100))
            strSQL &= " and b.locationid         = :locationid1"
            SQLParams.Add(New SQLParam(":locationid1", LibConfig.LocationID, OracleDbType.Varchar2, 100))
            strSQL &= " and d.publisherid        =c.vdid"
            strSQL &= " group by a.holdingid"
            strSQL &= " ) as holdingid"
            strSQL &= " from lib_srlcheckin a,"
            strSQL &= " lib_srlmarcholding b,"
            strSQL &= " lib_bibinfo e,"
            strSQL &= " lib_acqbib d,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqvendor c"
            strSQL &= " where b.holdingid = a.holdingid"
            strSQL &= " and a.checkstatus not   in('29','46','47','48','49')"
            strSQL &= " and d.acqbibid           =i.acqbibid"
            strSQL &= " and e.bibid              = d.bibid"
            strSQL &= " and b.bibid              = e.bibid"
            strSQL &= " and substr(b.leader,6,1)<>'d'"
            strSQL &= " and a.expectdate         <:expectdate2"
            SQLParams.Add(New SQLParam(":expectdate2", Serverdate, OracleDbType.Varchar2, 100))
            strSQL &= " and b.locationid         =:locationid2"
            SQLParams.Add(New SQLParam(":locationid2", LibConfig.LocationID, OracleDbType.Varchar2, 100))
            If vdid <> "9999" Then
                strSQL &= " and i.vdid=:vdid2"
                SQLParams.Add(New SQLParam(":vdid2", vdid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and i.vdid               =c.vdid"

            strSQL &= " order by title"

        End If

        ' Nothing here catches exceptions, so failures from GetServerDateTime or GetRows reach the
        ' caller unless DbExecute handles them itself.
        vDataTable = DbExecute.GetRows(strSQL, SQLParams.ToArray())

        ' Success is judged by GetError being empty, so an empty table is returned as is rather
        ' than as Nothing, which differs from QueryClaim.
        If DbExecute.GetError = "" Then
            Return vDataTable
        Else
            Return Nothing
        End If
    End Function

End Class
