' Supplies the acquisition module with lookup queries, budget ledger SQL and notification e-mail.
' Most methods fill the shared strSQL field and then either return that text for the caller to
' run, or pass it to a new DbExecute and return the resulting DataTable. Name columns are chosen
' from the SysCulture setting: English-first under "en", Thai-first otherwise. INSERT_TRANSACTION
' and UpdateBalance read current balances through the caller's OracleCommand connection and return
' insert or update text that the caller runs on that same command. SendMailProcess and SendMailEDB
' gather rows, look up recipient addresses through AcqClass, build HTML bodies and pass them to
' BelsaVik.SendMail.
Option Strict Off
Option Explicit On

Imports BelsaVik.Database
Imports System.Data.OleDb
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Library

Public Class Policy

    ''' <summary>
    ''' Forms the second part of the error codes this class shows, formatted as 06.formId.N.1. N is
    ''' a different number in each method (67 to 78), so a reported code points back to the method
    ''' that raised it.
    ''' </summary>
    Dim formId As Integer = GlobalVar._AcqSQL
    ''' <summary>
    ''' Shared by every method, and each call overwrites it. The string-returning methods hand back
    ''' this field itself, so a caller must use or copy the text before calling another method on
    ''' the same instance.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' Supplies the server time below, and the address lookup and date conversion used in
    ''' SendMailEDB.
    ''' </summary>
    Dim objClass As New AcqClass
    ''' <summary>
    ''' _SERVERDATE and _SERVERTIME are read once, when the instance is built. INSERT_TRANSACTION
    ''' stamps its rows with these values, so an instance kept alive for a long time writes the same
    ''' date and time on every ledger row it builds.
    ''' </summary>
    Dim _SERVERDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    Dim _SERVERTIME As String = objClass.GetServerTime()

    '---------------------------------------------------------------------------
    ' SubName : New
    ' Purpose :
    ' Inputs  :
    ' Outputs :
    ' Note    : 
    '---------------------------------------------------------------------------
    Public Sub New()

    End Sub

    '---------------------------------------------------------------------------
    ' Function   : GetPosSuggestByOfficerid
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetPosSuggestByOfficerid(ByVal officerid As String) As Boolean

        Dim result As String = ""
        Dim objExecute As New DbExecute

        ' The query links the officer to a member, the member to a user row, and that user's
        ' pttypeid to a suggestion position configured for LibConfig.LocationID. A row exists only
        ' when the officer's user type is listed for the current location.
        strSQL = "select pt.pttypeid,pt.pttypenamethai as positionname,ps.locationid"
        strSQL &= " from lib_pttype pt,lib_acqpossuggest ps,lib_ptmember m,lib_ptuser u,lib_ptofficer o "
        strSQL &= " where pt.pttypeid = ps.positionid"
        ' officerid is appended without quotes, so it has to be numeric text for the statement to
        ' parse.
        strSQL &= " and o.officerid=" & officerid
        strSQL &= " and ps.locationid=" & LibConfig.LocationID
        strSQL &= " and ps.positionid=u.pttypeid"
        strSQL &= " and o.memberid=m.memberid"
        strSQL &= " and m.memberid=u.memberid"

        result = objExecute.GetResult(strSQL)

        ' Only emptiness is tested: any non-empty value from GetResult gives True, and an empty
        ' result gives False.
        If result <> "" Then
            Return True
        Else
            Return False
        End If
    End Function

    '---------------------------------------------------------------------------
    ' Function   : GetEDBPosSuggestByOfficerid
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetEDBPosSuggestByOfficerid(ByVal officerid As String) As Boolean
        Dim result As String = ""
        Dim objExecute As New DbExecute

        strSQL = "select pt.pttypeid,pt.pttypenamethai as positionname,ps.locationid"
        ' Same officer-to-position join as GetPosSuggestByOfficerid, but read from
        ' lib_acqepossuggest instead of lib_acqpossuggest.
        strSQL &= " from lib_pttype pt,lib_acqepossuggest ps,lib_ptmember m,lib_ptuser u,lib_ptofficer o "
        strSQL &= " where pt.pttypeid = ps.positionid"
        strSQL &= " and o.officerid=" & officerid
        strSQL &= " and ps.locationid=" & LibConfig.LocationID
        strSQL &= " and ps.positionid=u.pttypeid"
        strSQL &= " and o.memberid=m.memberid"
        strSQL &= " and m.memberid=u.memberid"

        result = objExecute.GetResult(strSQL)

        If result <> "" Then
            Return True
        Else
            Return False
        End If
    End Function

    '---------------------------------------------------------------------------
    ' Function   : Location
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function Location() As String

        ' Returns SQL text only; the caller runs it. Under "en" the English name is preferred and
        ' nvl falls back to the Thai name when it is null; otherwise the order flips. A location
        ' with only one of the two names still gets a label. Only rows with locationstatus=1 are
        ' listed, sorted by the shown name.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
            strSQL = "select locationid,nvl(locationnameeng,locationnamethai) as locationname"
            strSQL &= " from lib_location"
            strSQL &= " where locationstatus=1"
            strSQL &= " order by locationname"
        Else
            strSQL = "select locationid,nvl(locationnamethai,locationnameeng) as locationname"
            strSQL &= " from lib_location"
            strSQL &= " where locationstatus=1"
            strSQL &= " order by locationname"
        End If

        Return strSQL
    End Function

    '---------------------------------------------------------------------------
    ' Function   : Priority
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function Priority() As String

        ' Returned as text, like Location. Rows are ordered by weight rather than by name, and
        ' both branches alias the column as prioname, so bound controls read one field in either
        ' culture.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
            strSQL = "select prioid,nvl(prionameeng,prioname) as prioname"
            strSQL &= " from lib_acqprio"
            strSQL &= " order by weight"
        Else
            strSQL = "select prioid,nvl(prioname,prionameeng) as prioname"
            strSQL &= " from lib_acqprio"
            strSQL &= " order by weight"
        End If

        Return strSQL
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryProcessStatus
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryProcessStatus() As DataTable
        Dim tb As New DataTable("Status")
        Dim objExecute As New DbExecute

        Try
            ' Joining with lib_acqitem and using distinct limits the list to statuses that at
            ' least one item currently holds, each listed once. A status no item uses never
            ' appears.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select distinct p.pcsid,nvl(p.pcsdetaileng,p.pcsdetailthai) as processname"
                strSQL &= " from lib_acqprocessstatus p,lib_acqitem i"
                strSQL &= " where i.processid = p.pcsid"
                strSQL &= " order by processname"
            Else
                strSQL = "select distinct p.pcsid,nvl(p.pcsdetailthai,p.pcsdetaileng) as processname"
                strSQL &= " from lib_acqprocessstatus p,lib_acqitem i"
                strSQL &= " where i.processid = p.pcsid"
                strSQL &= " order by processname"
            End If
            tb = objExecute.GetRows(strSQL)

            ' A non-empty GetError marks a failed query. Callers then receive Nothing instead of a
            ' table and have to test for it before binding.
            If objExecute.GetError = "" Then
                Return tb
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 67, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryProcessStatusNoComplete
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryProcessStatusNoComplete() As DataTable
        Dim tb As New DataTable("Status")
        Dim objExecute As New DbExecute

        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select distinct p.pcsid,nvl(p.pcsdetaileng,p.pcsdetailthai) as processname"
                strSQL &= " from lib_acqprocessstatus p,lib_acqitem i"
                strSQL &= " where i.processid = p.pcsid"
                ' Same list as QueryProcessStatus, limited to the fixed status ids in this IN
                ' list. Other statuses are left out even when items hold them.
                strSQL &= " and p.pcsid in(303,406,504,505,506,603,604)"
                strSQL &= " order by processname"
            Else
                strSQL = "select distinct p.pcsid,nvl(p.pcsdetailthai,p.pcsdetaileng) as processname"
                strSQL &= " from lib_acqprocessstatus p,lib_acqitem i"
                strSQL &= " where i.processid = p.pcsid"
                strSQL &= " and p.pcsid in(303,406,504,505,506,603,604)"
                strSQL &= " order by processname"
            End If
            tb = objExecute.GetRows(strSQL)

            If objExecute.GetError = "" Then
                Return tb
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 68, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryMatTypeSerial
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryMatTypeSerial() As DataTable
        Dim tb As New DataTable("MatType")
        Dim objExecute As New DbExecute

        Try
            strSQL = "select mattypeid,mattypename"
            strSQL &= " from lib_materialtype"
            ' Only material type 2 is read, and only while its acqflag is 1.
            strSQL &= " where acqflag=1 and mattypeid=2"

            tb = objExecute.GetRows(strSQL)
            ' When the lookup gives no table or no rows, one fixed row (id "2", "Continuing
            ' Resources") is supplied so the caller still has one option. If GetRows returned
            ' Nothing, a two-column table is built first so Rows.Add has columns to fill.
            If tb Is Nothing OrElse tb.Rows.Count = 0 Then
                If tb Is Nothing Then
                    tb = New DataTable("MatType")
                    tb.Columns.Add("mattypeid")
                    tb.Columns.Add("mattypename")
                End If
                tb.Rows.Add("2", "Continuing Resources")
            End If

            Return tb
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 69, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryNoACQ
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryNoACQ() As DataTable
        Dim tb As New DataTable("NoACQ")
        Dim objExecute As New DbExecute

        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select distinct p.causeid,nvl(p.causeeng,p.causethai) as causename"
                strSQL &= " from lib_acqnotordercause p,lib_acqitem i"
                strSQL &= " where i.causeid = p.causeid"
                ' Causes are listed only through items whose processid is not 99. A cause used
                ' only by such items does not appear, and distinct keeps each remaining cause
                ' once.
                strSQL &= " and i.processid<>99"
                strSQL &= " order by causename"
            Else
                strSQL = "select distinct p.causeid,nvl(p.causethai,p.causeeng) as causename"
                strSQL &= " from lib_acqnotordercause p,lib_acqitem i"
                strSQL &= " where i.causeid = p.causeid"
                strSQL &= " and i.processid<>99"
                strSQL &= " order by causename"
            End If

            tb = objExecute.GetRows(strSQL)
            If objExecute.GetError = "" Then
                Return tb
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 70, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : Language
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function Language() As String

        ' Text only. The English branch reads langnameeng directly, without the nvl fallback the
        ' Thai branch uses. Only languages with acqflag=1 are included.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
            strSQL = "select langcode,langnameeng as name"
            strSQL &= " from lib_language"
            strSQL &= " where acqflag=1"
        Else
            strSQL = "select langcode,nvl(langnamethai,langnameeng) as name"
            strSQL &= " from lib_language"
            strSQL &= " where acqflag=1"
        End If

        Return strSQL
    End Function

    '---------------------------------------------------------------------------
    ' Function   : Mediatype
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function Mediatype() As String
        ' Selects every column, so callers binding this text depend on the column set of
        ' lib_acqmediatype. Only rows with useflag=1 are listed.
        strSQL = "select *"
        strSQL &= " from lib_acqmediatype"
        strSQL &= " where useflag=1"

        Return strSQL
    End Function

    '---------------------------------------------------------------------------
    ' Function   : MaxRepeat
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function MaxRepeat() As DataTable
        Dim tb As New DataTable
        Dim objExecute As New DbExecute

        ' Returns the whole lib_acqmaxrepeat table unfiltered. Nothing in this method catches an
        ' exception, so any failure reaches the caller.
        strSQL = "select buyflag,maxamount from lib_acqmaxrepeat"
        tb = objExecute.GetRows(strSQL)
        Return tb
    End Function

    '---------------------------------------------------------------------------
    ' Function   : NotOrderCause
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function NotOrderCause() As String
        If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
            ' Both branches alias the chosen name as causethai, so bound controls read one column
            ' name in either culture.
            strSQL = "select causeid,nvl(causeeng,causethai) as  causethai from lib_acqnotordercause"
        Else
            strSQL = "select causeid,nvl(causethai,causeeng) as  causethai from lib_acqnotordercause"
        End If
        Return strSQL
    End Function


    '---------------------------------------------------------------------------
    ' Function   : QueryCurBudgetYear
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryCurBudgetYear() As String
        Try
            Dim curyear As String = ""
            Dim tb As New DataTable
            Dim objExecute As New DbExecute
            ' The year comes from the first budget row with status=1. When no such row exists,
            ' Rows(0) throws and the catch shows a Thai warning about the budget setup; the caller
            ' then receives Nothing.
            strSQL = "select * from lib_acqbudget where status=1"
            tb = objExecute.GetRows(strSQL)
            curyear = tb.Rows(0)("year").ToString
            Return curyear

        Catch ex As Exception
            MessageBox.Show("โปรดตรวจสอบการตั้งค่างบประมาณก่อนทำรายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
    '---------------------------------------------------------------------------
    ' Function   : QueryBudgetYear
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryBudgetYear() As DataTable
        Try
            Dim tb As New DataTable
            Dim objExecute As New DbExecute
            ' Newest year first. Rows are not made distinct, so several budget rows for one year
            ' list that year more than once.
            strSQL = "select year from lib_acqbudget order by year desc"
            tb = objExecute.GetRows(strSQL)
            Return tb

        Catch ex As Exception
            MessageBox.Show("โปรดตรวจสอบการตั้งค่างบประมาณก่อนทำรายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

    '---------------------------------------------------------------------------
    ' Function   : GetExamineTeam
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetExamineTeam(ByVal teamid As Integer) As DataTable

        Dim tb As New DataTable
        Dim aObj As New AcqClass
        Dim objExecute As New DbExecute

        ' In the English branch the English values are aliased to the Thai column names
        ' (fnamethai, lnamethai, prefixnamethai, positionnamethai), so callers read the same
        ' columns in both cultures. Only members of the given team whose team record has useflag=1
        ' are returned, ordered by position id.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
            strSQL = "select  a.memberid,nvl(a.fnameeng,a.fnamethai) as fnamethai,a.lnameeng as lnamethai,b.prefixnameeng as prefixnamethai"
            strSQL &= " ,nvl(p.positionnameeng,p.positionnamethai) as positionnamethai,e.excteamdesc,p.positionid"
            strSQL &= " from lib_ptmember a,lib_prefix b,lib_acqinteam i"
            strSQL &= " ,lib_acqposition p,lib_acqexaminteam e"
            strSQL &= " where(a.prefixid = b.prefixid)"
            strSQL &= " and i.officerid=a.memberid"
            strSQL &= " and i.position=p.positionid"
            strSQL &= " and i.excteamid=e.excteamid"
            ' teamid is an Integer, so this concatenation can only add a number to the statement.
            strSQL &= " and i.excteamid=" & teamid
            strSQL &= " and e.useflag=1"
            strSQL &= " order by p.positionid"
        Else
            strSQL = "select  a.memberid,a.fnamethai,a.lnamethai,b.prefixnamethai"
            strSQL &= " ,p.positionnamethai,e.excteamdesc,p.positionid"
            strSQL &= " from lib_ptmember a,lib_prefix b,lib_acqinteam i"
            strSQL &= " ,lib_acqposition p,lib_acqexaminteam e"
            strSQL &= " where(a.prefixid = b.prefixid)"
            strSQL &= " and i.officerid=a.memberid"
            strSQL &= " and i.position=p.positionid"
            strSQL &= " and i.excteamid=e.excteamid"
            strSQL &= " and i.excteamid=" & teamid
            strSQL &= " and e.useflag=1"
            strSQL &= " order by p.positionid"
        End If
        tb = objExecute.GetRows(strSQL)

        ' After the query, each row's fnamethai is overwritten with the name
        ' AcqClass.GetUserNameByMemberid gives for that row's memberid. The shown first name
        ' therefore comes from that lookup, not from the selected column.
        If tb.Rows.Count > 0 Then
            For row As Integer = 0 To tb.Rows.Count - 1
                tb.Rows(row)("fnamethai") = aObj.GetUserNameByMemberid(tb.Rows(row)("memberid").ToString)
            Next
        End If

        Return tb
    End Function


    '---------------------------------------------------------------------------
    ' Function   : QuerySuggestCycle
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------

    Public Function QuerySuggestCycle() As String

        ' Text only; every column of the cycle table, ordered by cycid.
        strSQL = "select * from lib_acqsuggestioncycle order by cycid"

        Return strSQL

    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryPatronSearch
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Overloads Function QueryPatronSearch(ByVal status As String, Optional ByVal isBookfair As Boolean = False) As DataTable
        Dim tb As New DataTable
        Dim objExecute As New DbExecute

        Try
            ' Lists each patron who proposed at least one bib with items whose mattypeid is not 2,
            ' once per patron. The label is first name, a space and last name, with each part
            ' falling back to the other language when null.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select distinct b.patronid ,nvl(p.fnameeng,p.fnamethai) || ' ' || nvl(p.lnameeng,p.lnamethai) as usersuggest "
                strSQL &= " from lib_acqbib b,lib_ptmember p,lib_ptuser u,lib_acqitem i"
                strSQL &= " where b.patronid =p.memberid and u.memberid=p.memberid"
                strSQL &= " and i.acqbibid=b.acqbibid"
                strSQL &= " and b.mattypeid<>2"
                ' status is a String compared with the number 99999. Under Option Strict Off, VB
                ' converts it for a numeric comparison. Only when it differs is a process filter
                ' added, with the text placed inside IN (...).
                If status <> 99999 Then
                    strSQL &= " and i.processid in (" & status & ")"
                End If
                ' isBookfair keeps only items flagged isbookfair=1; the default False adds no
                ' bookfair filter.
                If isBookfair Then
                    strSQL &= " and i.isbookfair=1"
                End If
                strSQL &= " order by usersuggest"
            Else
                strSQL = "select distinct b.patronid ,nvl(p.fnamethai,p.fnameeng) || ' ' || nvl(p.lnamethai,p.lnameeng) as usersuggest "
                strSQL &= " from lib_acqbib b,lib_ptmember p,lib_ptuser u,lib_acqitem i"
                strSQL &= " where b.patronid = p.memberid and u.memberid=p.memberid"
                strSQL &= " and i.acqbibid=b.acqbibid"
                strSQL &= " and b.mattypeid<>2"
                If status <> 99999 Then
                    strSQL &= " and i.processid in (" & status & ")"
                End If
                If isBookfair Then
                    strSQL &= " and i.isbookfair=1"
                End If
                strSQL &= " order by usersuggest"
            End If

            tb = objExecute.GetRows(strSQL)

            If objExecute.GetError = "" Then
                Return tb
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 71, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryBudgetSearch
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryBudgetSearch(ByVal status As String, Optional ByVal year As String = "") As DataTable
        Dim tb As New DataTable("Budget")
        Dim objExecute As New DbExecute

        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
                ' Each row pairs a budget year with a unit policy id. The label is the year, a
                ' colon and the unit name, so year Y and unit N display as "Y: N". Items whose bib
                ' has mattypeid 2 are left out.
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)  as unitname"
                strSQL &= " from lib_acqitem i,lib_acqbib bib,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL &= " where i.upid = uc.upid"
                strSQL &= " and i.acqbibid=bib.acqbibid and bib.mattypeid<>2"
                strSQL &= " and uc.unitid = u.unitid"
                strSQL &= " and uc.budgetid=b.budgetid"
                ' An empty status means no process filter. Otherwise the text goes inside IN
                ' (...), so it may be one id or several separated by commas.
                If status <> "" Then
                    strSQL &= " and i.processid in (" & status & ")"
                End If
                If year <> "" Then
                    ' Single quotes in year are doubled before quoting, so a value such as 25'A
                    ' stays one string literal.
                    strSQL &= " and b.year='" & Replace(year, "'", "''") & "'"
                End If
                ' Sorted newest year first, then by the same label text shown in unitname.
                strSQL &= " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng) as unitname"
                strSQL &= " from lib_acqitem i,lib_acqbib bib,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL &= " where i.upid = uc.upid"
                strSQL &= " and i.acqbibid=bib.acqbibid and bib.mattypeid<>2"
                strSQL &= " and uc.unitid = u.unitid"
                strSQL &= " and uc.budgetid=b.budgetid"
                If status <> "" Then
                    strSQL &= " and i.processid in (" & status & ")"
                End If
                If year <> "" Then
                    strSQL &= " and b.year='" & Replace(year, "'", "''") & "'"
                End If
                strSQL &= " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng) "
            End If
            tb = objExecute.GetRows(strSQL)

            If objExecute.GetError = "" Then
                Return tb
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 72, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : GetOrderApvLimitPolicy
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetOrderApvLimitPolicy() As DataTable
        Dim tb As New DataTable
        Dim objExecute As New DbExecute

        ' Returns every row of lib_acqorderpolicy with its two limits and useflag. Callers choose
        ' the row themselves, and nothing here checks that the table has any rows.
        strSQL = "select maxordlimit,maxapvlimit,useflag from lib_acqorderpolicy"
        tb = objExecute.GetRows(strSQL)
        Return tb
    End Function

    '---------------------------------------------------------------------------
    ' Function   : GetCashPolicy
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetCashPolicy() As DataTable
        Dim tb As New DataTable
        Dim objExecute As New DbExecute

        ' Same pattern for the cash limits: the whole lib_acqcashpolicy table is returned
        ' unfiltered, with no error handling in this method.
        strSQL = "select maxlimit,normallimit,useflag from lib_acqcashpolicy"
        tb = objExecute.GetRows(strSQL)
        Return tb
    End Function

    '---------------------------------------------------------------------------
    ' Function   : GetSendMailPolicy
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetSendMailPolicy(ByVal statusid As Integer) As Boolean
        Dim result As Boolean = False
        Dim flag As String = ""
        Dim objExecute As New DbExecute

        ' Reads the sendmailflag of one process status. Only "1" yields True; "0", an empty result
        ' or any other value leaves result False.
        strSQL = "select sendmailflag from lib_acqprocessstatus where pcsid=" & statusid & ""
        flag = objExecute.GetResult(strSQL)

        If flag = "1" Then
            result = True
        End If
        If flag = "0" Then
            result = False
        End If
        Return result
    End Function

    '---------------------------------------------------------------------------
    ' Function   : CheckBalance
    ' Purpose   : เช็คยอดเงิน Ex. usage  
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function CheckBalance(ByVal upid As String, ByVal type As Integer, ByRef comm As OracleCommand) As Double
        Try
            Dim balance As Double = 0.0
            Dim tb As New DataTable
            Dim objExecute As New DbExecute
            ' Reads one unit policy row. Type 0 returns its balancetemp and type 1 its balance;
            ' any other type leaves balance at 0.
            strSQL = "select * from lib_acqunitpolicy where upid=" & upid & ""
            With objExecute
                Dim objConnection As OracleConnection = Nothing

                Try
                    ' The adapter runs on objExecute.Conn once OpenConn reports success. The
                    ' Finally closes objConnection whenever it is set, even if Fill or the column
                    ' read throws.
                    If .OpenConn(objConnection) = True Then
                        Dim objAdap As OracleDataAdapter = New OracleDataAdapter(strSQL, objExecute.Conn)
                        objAdap.Fill(tb)
                        Select Case type
                            Case 0
                                ' With Option Strict Off, the column text is converted to Double
                                ' on assignment. A missing row or a value that does not convert
                                ' throws; the outer catch shows the message and returns 0.0.
                                balance = tb.Rows(0)("balancetemp").ToString
                            Case 1
                                balance = tb.Rows(0)("balance").ToString
                        End Select
                    End If
                Finally
                    If objConnection IsNot Nothing Then objConnection.Close()
                End Try
            End With
            Return balance
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 0.0
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryBudgetUNITShow
    ' Purpose   : ใช้สำหรับ Combo Unit หลัก
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function QueryBudgetUNITShow(ByVal year As String, ByVal parent As String) As DataTable
        Dim tb As New DataTable("Budget")
        Dim objExecute As New DbExecute

        Try
            ' Lists units whose parentunit equals parent, joined to their unit policy and budget.
            ' The year filter applies only when year is non-empty.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select u.unitid,b.unitnameeng  as unitname"
            Else
                strSQL = "select u.unitid,b.unitnamethai  as unitname"
            End If

            strSQL &= " from lib_acqbudget a,lib_acqunit b,lib_acqunitpolicy u"
            strSQL &= " where a.budgetid=u.budgetid and b.unitid=u.unitid"

            If year <> "" Then
                strSQL &= " and a.year='" & Replace(year, "'", "''") & "'"
            End If

            strSQL &= " and u.status<>2" 'ไม่เอา unit ที่เลิกใช้

            ' parent is appended without quotes, so it has to be numeric text.
            strSQL &= " and b.parentunit=" & parent '  Unit หลัก
            ' Both cultures sort by the Thai unit name, even when the English name is the one
            ' displayed.
            strSQL &= " order by b.unitnamethai"

            tb = objExecute.GetRows(strSQL)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 73, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' After a caught error, the empty table named Budget created at the start is returned, so
        ' callers get an empty list rather than Nothing.
        Return tb
    End Function

    '---------------------------------------------------------------------------
    ' Function   : ฟังก์ชั่นสร้าง transaction 
    ' Purpose   : สร้าง Temp Real
    ' Type อ่านใน table lib_acqtransactiontype
    '1	จัดซื้อ	  Negative/real
    '2	ดำเนินงาน	Negative/Real
    '6	ประเมิน	 Negative/Temp
    '5	Cancel	 Positive/Temp
    '3	Reject	 Positive/Temp
    '4	Reserved จอง Positive/real
    '7	คำสั่งซื้อ Negative/Temp
    '------------ Type จะเป็นลบหรือบวก ให้เขียนเองอีกที
    ' Inputs    : acqitem ข้อมูลที่ใช้ Group code A (ถ้าไม่ระบุ Group ให้ส่ง "" มา แต่ต้องระบุ docid ด้วย)
    ' Inputs    : unitid ใส่ unitid จากตาราง lib_acqunitpolicy field unitid
    ' Inputs    : budgetid ใส่ budgetid จากตาราง lib_acqunitpolicy field budgetid
    ' Inputs    : amount ต้องเป็นจำนวนบวก ถ้าเป็นลบให้ใส่เครื่องหมาย - มาหน้าตัวเลข
    ' Inputs    : docid รหัสเอกสาร Group code D (ถ้าไม่ต้อง Update เอกสาร ให้ส่ง "" มา แต่ต้องระบุ acqitem ด้วย)
    ' Inputs    : เก็บ note ของรายการขออะไรบ้าง เพราะบางส่วนเป็น User จะระบุเอง
    ' Return   : - 
    ' Note    : ต้อง run ผ่าน transaction เท่านั้น ^^
    '---------------------------------------------------------------------------
    Public Function INSERT_TRANSACTION(ByVal acqitem As String, ByVal unitid As String, ByVal budgetid As String, ByVal amount As Double, ByVal type As String, ByVal docid As String, ByVal note As String, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal upid As String, Optional ByVal isEDB As Boolean = False) As String

        Try
            Dim tb1 As New DataTable

            ' The transaction type row drives the arithmetic: TSTYPEDETAIL prefixes the note,
            ' NEGFLAG sets the sign, and INSERTTYPE decides which of the real and temp columns
            ' move. A type id with no row makes Rows(0) throw, which is shown and rethrown.
            strSQL = "select * from lib_acqtransactiontype where TSTYPEID=" & type & ""
            ' Runs on Comm.Connection, so the lookups use the caller's connection, the same one
            ' whose command later runs the returned insert.
            Dim objAdapter1 As OracleDataAdapter = New OracleDataAdapter(strSQL, Comm.Connection)

            objAdapter1.Fill(tb1)
            Dim tsdetail As String = tb1.Rows(0)("TSTYPEDETAIL").ToString

            Dim tb As New DataTable
            Dim dt As New DataTable
            Dim realamount As Double = 0.0
            Dim realbalance As Double = 0.0
            Dim tempamount As Double = 0.0
            Dim tempbalance As Double = 0.0
            Dim balance As Double = 0.0

            Dim lbtempamount As String = "0"
            Dim lbtempbalance As String = "0"
            Dim lbrealamount As String = "0"
            Dim lbrealbalance As String = "0"

            Dim tmplbtempamount As String = "0"
            Dim tmplbtempbalance As String = "0"
            Dim tmplbrealamount As String = "0"
            Dim tmplbrealbalance As String = "0"

            ' The newest ledger row for this upid, found by the largest acqtstid, supplies the
            ' running balances. With no earlier row, every amount and balance stays 0, so the
            ' first entry for a unit policy starts from zero.
            strSQL = "SELECT t.acqtstid , t.realamount, t.realbalance,t.tempamount,t.tempbalance"
            strSQL &= " FROM lib_acqtransaction t "
            strSQL &= " where  t.acqtstid = (select max(acqtstid) from lib_acqtransaction "
            strSQL &= " where upid=" & upid & ")"

            Dim objAdapter As OracleDataAdapter = New OracleDataAdapter(strSQL, Comm.Connection)
            objAdapter.Fill(tb)

            If tb.Rows.Count > 0 Then
                'recentlybalance = Real	 เป็นจำนวนในการเวียนค่าครั้งล่าสุด ไว้แสดงเอง
                'realamount = ค่าในอดีตของ amount ของครั้งล่าสุดไว้แสดง
                'realbalance = Real	 เป็นยอดคงเหลือ
                'tempamount = Temp	 เป็นจำนวนในการเวียนค่าครั้งล่าสุด ไว้แสดงเอง
                'tempbalance = Temp	 เป็นยอดคงเหลือ
                balance = tb.Rows(0)("realbalance").ToString
                ' balance keeps the real balance from before this entry and is written as
                ' balancestart. realamount and tempamount are read here too, but the INSERTTYPE
                ' choice below replaces them for types "1" to "3".
                realamount = tb.Rows(0)("realamount").ToString
                realbalance = tb.Rows(0)("realbalance").ToString

                tempamount = tb.Rows(0)("tempamount").ToString
                tempbalance = tb.Rows(0)("tempbalance").ToString
            End If
            ' When NEGFLAG is "1" the amount is negated. Callers pass a positive amount, and the
            ' type row decides the direction.
            Select Case tb1.Rows(0)("NEGFLAG").ToString
                Case "1"
                    amount = -amount
            End Select

            '--- เลือกประเภท --
            Select Case tb1.Rows(0)("INSERTTYPE").ToString
                ' INSERTTYPE "1" moves both balances, "2" moves only the real one and "3" only the
                ' temp one. Example: previous realbalance 1000 and tempbalance 800, amount 200
                ' with NEGFLAG 1 and INSERTTYPE 1. This gives -200 for both amounts, realbalance
                ' 800, tempbalance 600 and balancestart 1000.
                Case "1" ' จัดซื้อ
                    realamount = amount
                    tempamount = amount
                ' With the same input and INSERTTYPE "2", realamount is -200 and realbalance
                ' becomes 800, while tempamount is 0 and tempbalance stays 800.
                Case "2" ' ดำเนินการ
                    realamount = amount
                    tempamount = 0.0
                Case "3" ' Reject
                    realamount = 0.0
                    tempamount = amount
            End Select

            ' The new balances are the previous balances plus the signed movement. The previous
            ' real balance survives separately in balance, which becomes balancestart.
            realbalance += realamount
            tempbalance += tempamount

            ' Optional columns are added under the same conditions and in the same order as their
            ' values further down, so the column list and the value list stay aligned. Changing a
            ' condition on one side without the other breaks the insert.
            strSQL = "insert into lib_acqtransaction(unitid" 'unitid

            If acqitem <> "" Then
                strSQL &= ",acqitemid"
            End If
            strSQL &= ",acqtstdate,acqtsttime,balancestart,realamount,realbalance,tempamount,tempbalance,tstypeid,budgetid,upid"

            If docid <> "" Then
                strSQL &= ",acqtstdocno"
            End If
            If isEDB Then
                strSQL &= ",edbflag"
            End If

            strSQL &= ",note)"
            strSQL &= " values("

            ' unitid, acqitem, the numeric amounts, type, budgetid and upid are appended without
            ' quotes, so each has to be numeric text.
            strSQL &= unitid & ""
            If acqitem <> "" Then
                strSQL &= "," & acqitem
            End If
            strSQL &= ",'" & _SERVERDATE & "'"
            strSQL &= ",'" & _SERVERTIME & "'"
            strSQL &= "," & balance
            strSQL &= "," & realamount
            strSQL &= "," & realbalance
            strSQL &= "," & tempamount
            strSQL &= "," & tempbalance

            'type เก็บที่
            strSQL &= "," & type

            'budgetid เก็บที่
            strSQL &= "," & budgetid

            strSQL &= "," & upid

            If docid <> "" Then
                strSQL &= ",'" & Replace(docid, "'", "''") & "'"
            End If
            If isEDB Then
                strSQL &= ",1"
            End If

            ' The stored note is the type detail followed by the caller's note in parentheses:
            ' detail D and note x give "D(x)". Quotes are doubled across that whole text.
            strSQL &= ",'" & Replace(tsdetail & "(" & note & ")", "'", "''") & "'"
            strSQL &= ")"

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 74, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' After the message, the exception is rethrown, so the caller's transaction code still
            ' sees the failure.
            Throw
        End Try

        ' Only SQL text is returned; nothing is inserted here. The caller runs it on Comm
        ' alongside its other statements.
        Return strSQL
    End Function

    ''' <summary>
    ''' Builds, but does not run, an update of one unit policy's balance from its current values,
    ''' read through the caller's connection. "temp" and "minus" both subtract amount from
    ''' balancetemp, "plus" adds to it, and "real" subtracts from balance. For example, balancetemp
    ''' 500 with amount 120 gives 380 for "temp" and 620 for "plus".
    ''' </summary>
    Public Function UpdateBalance(ByVal upid As String, ByVal amount As Double, ByVal type As String, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As String
        Try
            'upid = unit policyid ที่ต้องการ update ยอดเงิน
            Dim tb As New DataTable
            Dim balance As Double = 0.0
            Dim curbalance As Double = 0.0
            Dim curbalancetemp As Double = 0.0
            ' Uses the caller's connection rather than a new DbExecute, like INSERT_TRANSACTION.
            strSQL = "select * from lib_acqunitpolicy where upid=" & upid & ""
            Dim objAdapter As OracleDataAdapter = New OracleDataAdapter(strSQL, Comm.Connection)
            objAdapter.Fill(tb)
            'ยอดเดิม
            curbalance = tb.Rows(0)("balance").ToString
            curbalancetemp = tb.Rows(0)("balancetemp").ToString
            If type = "temp" Then 'เช็คว่าเวียนยอดจริงหรือยอดชั่วคราว
                balance = curbalancetemp - amount
                strSQL = "update lib_acqunitpolicy set"
                strSQL &= " balancetemp= " & balance
                strSQL &= " where upid=" & upid
            ElseIf type = "real" Then
                balance = curbalance - amount
                strSQL = "update lib_acqunitpolicy set"
                strSQL &= " balance= " & balance
                strSQL &= " where upid=" & upid
            ElseIf type = "plus" Then
                balance = curbalancetemp + amount
                strSQL = "update lib_acqunitpolicy set"
                strSQL &= " balancetemp= " & balance
                strSQL &= " where upid=" & upid
            ElseIf type = "minus" Then
                balance = curbalancetemp - amount
                strSQL = "update lib_acqunitpolicy set"
                strSQL &= " balancetemp= " & balance
                strSQL &= " where upid=" & upid
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 75, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Throw
        End Try
        ' If type matches none of the four strings, no update is built and the select text above
        ' is what gets returned.
        Return strSQL
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryEmailSuggestion
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Private Function QueryEmailSuggestion(ByVal sgid As String, ByVal userid As String, ByVal docid As String) As DataTable
        Dim objExecute As New DbExecute
        Dim tb As New DataTable

        Try
            ' Returns suggestions with sgstatus 0 that are confirmed (confirmflag=1) and not
            ' merged. Each row is joined to its vendor, status text, the suggesting user's name
            ' with prefix, and the mail template for the current location. The template columns
            ' repeat on every row.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then

                strSQL = "SELECT a.SUGGESTUSERID,a.sgid,a.SGQUANTITY as qty,a.SGISBN as isbn,a.SGNETPRICE as netprice,a.causeid,a.sgtitle || ' / '|| a.sgauthor AS itemTitle,NVL(b.vdnameeng,b.vdnameth) AS publisher,"
                strSQL &= " nvl(c.pcsdetaileng,c.pcsdetailthai) as pcsdetailthai,px.prefixabbnameeng || nvl(p.fnameeng,p.fnamethai) || ' '|| nvl(p.lnameeng,p.lnamethai) AS usersuggest,"
                strSQL &= " d.docname,d.subject,d.body,d.footer,d.patron, "
                strSQL &= " d.position,d.tel,d.fax "

                strSQL &= " FROM lib_acqsuggestion a, "
                strSQL &= " lib_acqvendor b, "
                strSQL &= " lib_acqprocessstatus c, "
                strSQL &= " lib_ptmember p, "
                strSQL &= " lib_ptuser u, "
                strSQL &= " lib_prefix px, "
                strSQL &= " lib_acqdocumenttemplate d "

                strSQL &= " WHERE a.sgpublisher = b.vdid AND a.sgstatus      = 0 AND a.sgstatus      = c.pcsid"
                strSQL &= " AND a.suggestuserid =u.userid AND p.memberid      =u.memberid AND a.confirmflag   =1"
                strSQL &= " AND a.mergeid      IS NULL and p.prefixid       = px.prefixid"
                ' docid selects the doctype-2 template by its docabb at LibConfig.LocationID;
                ' SendMailProcess passes one fixed name here.
                strSQL &= " and d.docabb='" & docid & "' and d.doctype=2 and d.locationid=" & LibConfig.LocationID

                ' sgid is placed inside IN (...), so it may be one id or a comma-separated list;
                ' empty means no id filter.
                If sgid <> "" Then
                    strSQL &= " And a.sgid In (" & sgid & ") "
                End If

                ' userid narrows the rows to one suggesting user, which SendMailProcess uses to
                ' build each person's own mail.
                If userid <> "" Then
                    strSQL &= " and a.SUGGESTUSERID=" & userid
                End If

                strSQL &= " ORDER BY a.sgtitle DESC"
            Else

                strSQL = "SELECT a.SUGGESTUSERID,a.sgid,a.SGQUANTITY as qty,a.SGISBN as isbn,a.SGNETPRICE as netprice,a.causeid,a.sgtitle || ' / '|| a.sgauthor AS itemTitle,NVL(b.vdnameth,b.vdnameeng) AS publisher,"
                strSQL &= " c.pcsdetailthai,px.prefixabbnamethai||  p.fnamethai || ' '|| p.lnamethai AS usersuggest,"
                strSQL &= " d.docname,d.subject,d.body,d.footer,d.patron, "
                strSQL &= " d.position,d.tel,d.fax "

                strSQL &= " FROM lib_acqsuggestion a, "
                strSQL &= " lib_acqvendor b, "
                strSQL &= " lib_acqprocessstatus c, "
                strSQL &= " lib_ptmember p, "
                strSQL &= " lib_ptuser u, "
                strSQL &= " lib_prefix px, "
                strSQL &= " lib_acqdocumenttemplate d "

                strSQL &= " WHERE a.sgpublisher = b.vdid AND a.sgstatus      = 0 AND a.sgstatus      = c.pcsid"
                strSQL &= " AND a.suggestuserid =u.userid AND p.memberid      =u.memberid AND a.confirmflag   =1"
                strSQL &= " AND a.mergeid      IS NULL and p.prefixid       = px.prefixid "
                strSQL &= " and d.docabb='" & docid & "' and d.doctype=2 and d.locationid=" & LibConfig.LocationID


                If sgid <> "" Then
                    strSQL &= " And a.sgid In (" & sgid & ") "
                End If

                If userid <> "" Then
                    strSQL &= " and a.SUGGESTUSERID=" & userid
                End If

                strSQL &= " ORDER BY a.sgtitle DESC"
            End If

            tb = objExecute.GetRows(strSQL)
            ' No rows is turned into Nothing, which SendMailProcess reads as nothing to send.
            If tb Is Nothing OrElse tb.Rows.Count = 0 Then
                Return Nothing
            Else
                Return tb
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : QueryEmailForUser
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Private Function QueryEmailForUser(ByVal acqitemid As String, ByVal userid As String, ByVal docid As String) As DataTable

        Dim objExecute As New DbExecute
        Dim tb As New DataTable

        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then

                ' Items are counted per bib and the other grouped values. qty is the number of
                ' items sharing the same bib, price, discount, status, patron and cause. Three
                ' items of one bib at the same price and status give one row with qty 3.
                strSQL = "Select bib.acqbibid,count(i.acqitemid) As qty,"
                strSQL &= "  bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author as itemtitle,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth) as vdname,"
                strSQL &= " p.pcsid,nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= " b.prefixabbnameeng || nvl(pt.fnameeng,pt.fnamethai)"
                strSQL &= " || ' '"
                strSQL &= " || nvl(pt.lnameeng,pt.lnamethai) as usersuggest "
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.patronid,i.causeid"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position,d.tel,d.fax"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt ,lib_ptuser u,lib_acqdocumenttemplate d,lib_prefix b"
                strSQL &= " where bib.publisherid = v.vdid "
                strSQL &= " and d.docabb='" & docid & "' and d.doctype=2 and d.locationid=" & LibConfig.LocationID
                strSQL &= " and i.processid = p.pcsid"
                strSQL &= " and bib.patronid = pt.memberid and u.memberid=pt.memberid and pt.prefixid = b.prefixid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"

                ' acqitemid goes inside IN (...), so a comma-separated list is accepted; empty
                ' means every item matching the other joins.
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in( " & acqitemid & ")"
                End If

                If userid <> "" Then
                    strSQL &= " and i.patronid=" & userid
                End If
                strSQL &= " group by bib.acqbibid,"
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
                strSQL &= "  p.pcsid,nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= "  b.prefixabbnameeng || nvl(pt.fnameeng,pt.fnamethai)"
                strSQL &= " || ' '"
                strSQL &= " || nvl(pt.lnameeng,pt.lnamethai)  "
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.patronid,i.causeid"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position,d.tel,d.fax"
                strSQL &= " order by "
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author"
            Else
                strSQL = "select bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL &= "  bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author as itemtitle,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth) as vdname,"
                strSQL &= " p.pcsid,nvl(p.pcsdetailthai,p.pcsdetaileng) as pcsdetailthai,"
                strSQL &= " b.prefixabbnamethai || pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai as usersuggest "
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.patronid,i.causeid"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position,d.tel,d.fax"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt ,lib_ptuser u,lib_acqdocumenttemplate d,lib_prefix b"
                strSQL &= " where bib.publisherid = v.vdid"
                strSQL &= " and d.docabb='" & docid & "' and d.doctype=2 and d.locationid=" & LibConfig.LocationID
                strSQL &= " and i.processid = p.pcsid"
                strSQL &= " and bib.patronid = pt.memberid  and u.memberid=pt.memberid and pt.prefixid = b.prefixid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"

                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in( " & acqitemid & ")"
                End If

                If userid <> "" Then
                    strSQL &= " and i.patronid=" & userid
                End If
                strSQL &= " group by bib.acqbibid,"
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
                strSQL &= " p.pcsid, nvl(p.pcsdetailthai,p.pcsdetaileng),"
                strSQL &= "  b.prefixabbnamethai || pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai  "
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.patronid,i.causeid"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position,d.tel,d.fax"
                strSQL &= " order by "
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author"
            End If

            tb = objExecute.GetRows(strSQL)

            ' The empty Catch below drops any exception, and the function then returns Nothing,
            ' the same signal as no rows.
            If tb Is Nothing OrElse tb.Rows.Count = 0 Then
                Return Nothing
            Else
                Return tb
            End If

        Catch
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Function   : GetNotOrderCause
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Private Function GetNotOrderCause(ByVal CAUSEID As String) As String
        Dim objExecute As New DbExecute

        Dim result As String = ""
        Try
            ' Prefers the Thai text whatever SysCulture is set to. Any exception yields an empty
            ' string, so the e-mail cell is left blank.
            strSQL = "select nvl(causethai,causeeng) from lib_acqnotordercause where causeid=" & CAUSEID & ""
            result = objExecute.GetResult(strSQL)
            Return result
        Catch
            Return ""
        End Try
    End Function

#Region "Email FUNCTION"

    '---------------------------------------------------------------------------
    ' Function   : SendMailProcess
    ' Purpose   : 
    ' Inputs    : - 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function SendMailProcess(ByVal processid As Integer, ByVal acqitemidlist As String, ByVal type As mailType, ByVal sgtype As Integer) As Boolean
        Dim objExecute As New DbExecute
        Dim tb As New DataTable
        Dim objDoc As New AcqDocumentClass
        Dim objAcq As New AcqClass

        Try
            objDoc = New AcqDocumentClass

            ' Mail is built only when the process status has sendmailflag 1. Otherwise nothing is
            ' sent and the function reaches its end without a Return, which gives False.
            If GetSendMailPolicy(processid) = True Then
                ' The template is fetched by this fixed docabb in both the item path and the
                ' suggestion path.
                Dim docName As String = "resourcestatus-TH"

                Dim tbCheck As New DataTable
                Dim tbMail As New DataTable
                Dim tbUser As New DataTable

                ' sgtype 1 treats acqitemidlist as acqitem ids and finds recipients by patronid.
                ' Any other value treats the list as suggestion ids and finds recipients by
                ' SUGGESTUSERID. When no rows match, the method returns True without sending
                ' anything.
                If sgtype = 1 Then '1=user,2=suggestion
                    tbCheck = QueryEmailForUser(acqitemidlist, "", docName)
                    If tbCheck Is Nothing Then Return True
                    tbUser.Columns.Add("userid", GetType(String))
                    ' Distinct leaves one row per recipient, so a patron with several items gets
                    ' one mail listing them all.
                    For Each row As Object In (From dr As DataRow In tbCheck Select dr("patronid")).Distinct
                        tbUser.Rows.Add(row.ToString)
                    Next
                Else
                    tbCheck = QueryEmailSuggestion(acqitemidlist, "", docName)
                    If tbCheck Is Nothing Then Return True
                    tbUser.Columns.Add("userid", GetType(String))
                    For Each row As Object In (From dr As DataRow In tbCheck Select dr("SUGGESTUSERID")).Distinct
                        tbUser.Rows.Add(row.ToString)
                    Next
                End If

                ' tbMail is filled in the same order as tbUser, so row r of both tables refers to
                ' the same person. The loop below depends on that shared index.
                tbMail = New DataTable
                tbMail.Columns.Add("userid", GetType(String))
                tbMail.Columns.Add("email", GetType(String))

                If sgtype = 1 Then
                    For Each row As DataRow In tbUser.Rows
                        ' Patron ids are looked up as member ids here, while suggestion users
                        ' below are looked up by user id, matching the id each query returns.
                        tbMail.Rows.Add(row("userid").ToString, objAcq.GetUserEmailbyMemberid(row("userid").ToString))
                    Next
                Else
                    For Each row As DataRow In tbUser.Rows
                        tbMail.Rows.Add(row("userid").ToString, objAcq.GetUserEmailbyUserid(row("userid").ToString))
                    Next
                End If

                'CHECK DOCNAME
                Dim Mailsuggest As New DataTable
                ' Each pass queries the same list again, narrowed to one recipient, so the body
                ' lists only that person's rows.
                For r As Integer = 0 To tbUser.Rows.Count - 1
                    Dim strCheck As String
                    Dim strCheckMail As String
                    If sgtype = 1 Then
                        strCheck = "patronid = " & tbUser.Rows(r)("userid").ToString & ""
                        Mailsuggest = QueryEmailForUser(acqitemidlist, tbUser.Rows(r)("userid").ToString, docName)
                    Else
                        strCheckMail = "SUGGESTUSERID = " & tbUser.Rows(r)("userid").ToString & ""
                        Mailsuggest = QueryEmailSuggestion(acqitemidlist, tbUser.Rows(r)("userid").ToString, docName)
                    End If

                    ' A recipient without an address gets a warning box and is skipped; the loop
                    ' goes on with the others.
                    If tbMail.Rows(r)("email").ToString = "" Then
                        MessageBox.Show("ไม่สามารถส่งอีเมลได้ เนื่องจากไม่มีข้อมูลอีเมลของผู้รับ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Continue For
                    End If

                    ''ส่ง
                    Dim obj As New BelsaVik.SendMail
                    Dim strBody As String = ""
                    ' Subject, salutation name, body text, footer, patron, position, tel and fax
                    ' all come from the first row, since every row carries the same template
                    ' columns.
                    strBody = "เรื่อง  " & Mailsuggest.Rows(0)("subject").ToString & "<br>"
                    strBody &= "เรียน " & Mailsuggest.Rows(0)("usersuggest").ToString & "<br>"
                    strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & Mailsuggest.Rows(0)("body").ToString & "<br><br>"

                    '##########################################
                    '## ข้อมูลรายการ ที่จะส่งอีเมล์
                    '##########################################
                    strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
                    strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
                    strBody &= "<td align=center><b>ลำดับ</b></td>"
                    strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
                    strBody &= "<td align=center><b>ISBN</b></td>"
                    strBody &= "<td align=center><b>ราคา/เล่ม</b></td>"
                    strBody &= "<td align=center><b>จำนวน</b></td>"
                    strBody &= "<td align=center><b>สถานะ</b></td>"
                    strBody &= "<td align=center><b>หมายเหตุ</b></td>"
                    strBody &= "</tr>"

                    For row As Integer = 0 To Mailsuggest.Rows.Count - 1
                        strBody &= "<tr valign=top bgcolor='#eeeeee'>"
                        strBody &= "<td align=right>" & (row + 1).ToString & "</td>"
                        strBody &= "<td>" & Mailsuggest.Rows(row)("itemTitle").ToString & "</td>"
                        strBody &= "<td align=right>" & Mailsuggest.Rows(row)("isbn").ToString & "</td>"
                        ' netprice is converted and shown with grouping and two decimals, so
                        ' 1234.5 becomes "1,234.50". A value CDbl cannot convert throws into the
                        ' outer catch.
                        strBody &= "<td align=right>" & CDbl(Mailsuggest.Rows(row)("netprice").ToString).ToString("#,##0.00") & "</td>"
                        strBody &= "<td align=right>" & Mailsuggest.Rows(row)("qty").ToString & "</td>"
                        strBody &= "<td align=left>" & Mailsuggest.Rows(row)("pcsdetailthai").ToString & "</td>"
                        ' The last cell holds the not-order cause text when the row has a causeid,
                        ' and stays empty otherwise.
                        If Mailsuggest.Rows(row)("CAUSEID").ToString() <> "" Then
                            strBody &= "<td align=left>" & GetNotOrderCause(Mailsuggest.Rows(row)("CAUSEID").ToString()) & "</td>"
                        Else
                            strBody &= "<td align=left>" & "" & "</td>"
                        End If
                        strBody &= "</tr>"
                    Next
                    strBody &= "</table><br>"

                    'END Patron
                    strBody &= Mailsuggest.Rows(0)("FOOTER").ToString & "<br>"
                    strBody &= Mailsuggest.Rows(0)("PATRON").ToString & "<br>"
                    ' The [LOCATION] placeholder in the template's position text is replaced with
                    ' the name of the current location.
                    strBody &= Replace(Mailsuggest.Rows(0)("position").ToString, "[LOCATION]", objAcq.GetLocationName(LibConfig.LocationID)) & "<br>"
                    strBody &= "โทรศัพท์ " & Mailsuggest.Rows(0)("tel").ToString & "<br>"
                    strBody &= "โทรสาร " & Mailsuggest.Rows(0)("fax").ToString & "<br>"

                    strBody &= "<hr>NORVILOR AutoLib 3.0 "

                    obj.mailbody = strBody
                    ' The sender address comes from AcqClass.QuerySender for every mail in this
                    ' run.
                    obj.mailfrom = objAcq.QuerySender()
                    obj.mailto = tbMail.Rows(r)("email").ToString
                    obj.mailsubject = Mailsuggest.Rows(0)("subject").ToString
                    obj.moduleid = "06"
                    obj.userid = tbMail.Rows(r)("userid").ToString


                    ' A failed send shows the SendMail error text but does not stop the loop or
                    ' change the True returned after it.
                    If obj.Send(False) = False Then
                        MessageBox.Show(obj.errormsg)
                    End If
                Next
                Return True
            End If
        Catch ex As Exception
            ' Any exception ends the whole run, including for recipients not yet reached, and
            ' returns False.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 76, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function


    Enum mailType
        user
        vendor
        staus
    End Enum


    '---------------------------------------------------------------------------
    ' Function   : SendMailEDB  
    ' Purpose   : 1 = ฐานข้อมูลทดลอง
    ' Purpose   : 2 = ฐานข้อมูลที่เปิดใช้บริการ
    ' Inputs    : EDB id ที่เตรียมส่ง 
    ' Return   : - 
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function SendMailEDB(ByVal type As Integer, ByVal edbid As String) As Boolean

        Dim objExecute As New DbExecute
        Dim tb As New DataTable
        Dim obj As New BelsaVik.SendMail

        Try

            ' ค้นรายการฐานข้อมูลอิเล็กทรอนิกส์
            strSQL = "select * from lib_acqedb where edbid in (" & edbid & ")"
            tb = objExecute.GetRows(strSQL)

            ' Each proposing user is kept once by Distinct, and the address is then looked up by
            ' user id through the shared objClass.
            Dim userid As IEnumerable(Of Object) = From dr As DataRow In tb Select dr("EDBSUGGESTUSERID")

            ' หาผู้เสนอซื้อ
            Dim tbUser As New DataTable
            tbUser.Columns.Add("userid", GetType(String))
            For Each row As Object In userid.Distinct
                tbUser.Rows.Add(row.ToString)
            Next

            Dim message As String = ""
            Dim result As Boolean = True
            Dim emaillist As New DataTable
            emaillist.Columns.Add("userid", GetType(String))
            emaillist.Columns.Add("email", GetType(String))
            For Each u As DataRow In tbUser.Rows
                emaillist.Rows.Add(u("userid").ToString, objClass.GetUserEmailbyUserid(u("userid").ToString))
            Next
            ' Every recipient gets the same table listing all selected databases, not only the
            ' ones that user proposed. Type 1 uses the trial dates and the trial detail page; type
            ' 2 uses the service dates and the detail page.
            For Each user As DataRow In emaillist.Rows
                Select Case type
                    Case 1
                        ' =========== ฐานข้อมูลทดลอง=========
                        message = "เรื่อง  ฐานข้อมูลอิเล็กทรอนิกส์ทดลองใช้<br>"
                        message &= "เรียน สมาชิกห้องสมุด<br>"
                        message &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;ศูนย์บรรณสารและสื่อการศึกษา ได้เปิดทดลองใช้ฐานข้อมูลอิเล็กทรอนิกส์ซึ่งสมาชิกสามารถเข้าทดลองใช้งานได้ โดยมีรายละเอียดดังต่อไปนี้<br><br>"

                        message &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
                        message &= "<tr valign=top bgcolor='#c0c0c0'>"
                        message &= "<td align=center><b>ชื่อฐานข้อมูลอิเล็กทรอนิกส์</b></td>"
                        message &= "<td align=center><b>รายละเอียด</b></td>"
                        message &= "<td align=center><b>URL</b></td>"
                        message &= "<td align=center><b>วันที่เริ่มทดลองใช้</b></td>"
                        message &= "<td align=center><b>วันที่สิ้นสุดการทดลองใช้</b></td>"
                        message &= "</tr>"

                        For row As Integer = 0 To tb.Rows.Count - 1
                            message &= "<tr valign=top bgcolor='#eeeeee'>"
                            message &= "<td>" & tb.Rows(row)("edbtitle").ToString & "</td>"
                            message &= "<td>" & tb.Rows(row)("edbdescription").ToString & "</td>"
                            ' The link is the EDBOpacUrl parameter followed directly by the page
                            ' name and the edbid, so base B and id 7 give
                            ' "BEDBTrialDetail.aspx?EDBID=7".
                            Dim url As String = BelsaVik.Parameters.getParam("EDBOpacUrl") & "EDBTrialDetail.aspx?EDBID=" & tb.Rows(row)("edbid").ToString
                            message &= "<td><a href='" & url & "'>" & url & "</a></td>"
                            message &= "<td>" & objClass.ConvertLongDate(tb.Rows(row)("EDBTRIALSTARTDATE").ToString) & "</td>"
                            message &= "<td>" & objClass.ConvertLongDate(tb.Rows(row)("EDBTRIALEXPIREDATE").ToString) & "</td>"
                            message &= "</tr>"
                        Next

                        message &= "</table><br>"

                        message &= "<hr>NORVILOR AutoLib 3.0 "

                        obj.mailto = user("email").ToString
                        obj.mailsubject = "ฐานข้อมูลอิเล็กทรอนิกส์ทดลองใช้"
                        obj.mailbody = message
                        obj.moduleid = "06"
                        obj.userid = user("userid").ToString
                    Case 2
                        ' =========== ฐานข้อมูลที่เปิดใช้บริการ=========
                        message = "เรื่อง  ฐานข้อมูลอิเล็กทรอนิกส์ที่เปิดใช้<br>"
                        message &= "เรียน สมาชิกห้องสมุด<br>"
                        message &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;ศูนย์บรรณสารและสื่อการศึกษา ได้เปิดใช้ฐานข้อมูลอิเล็กทรอนิกส์ซึ่งสมาชิกสามารถเข้าใช้งานได้ โดยมีรายละเอียดดังต่อไปนี้<br><br>"

                        message &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
                        message &= "<tr valign=top bgcolor='#c0c0c0'>"
                        message &= "<td align=center><b>ชื่อฐานข้อมูลอิเล็กทรอนิกส์</b></td>"
                        message &= "<td align=center><b>รายละเอียด</b></td>"
                        message &= "<td align=center><b>URL</b></td>"
                        message &= "<td align=center><b>วันที่เริ่มใช้งาน</b></td>"
                        message &= "<td align=center><b>วันที่สิ้นสุดการใช้งาน</b></td>"
                        message &= "</tr>"

                        For row As Integer = 0 To tb.Rows.Count - 1
                            message &= "<tr valign=top bgcolor='#eeeeee'>"
                            message &= "<td>" & tb.Rows(row)("edbtitle").ToString & "</td>"
                            message &= "<td>" & tb.Rows(row)("edbdescription").ToString & "</td>"
                            Dim url As String = BelsaVik.Parameters.getParam("EDBOpacUrl") & "EDBDetail.aspx?EDBID=" & tb.Rows(row)("edbid").ToString
                            message &= "<td><a href='" & url & "'>" & url & "</a></td>"
                            message &= "<td>" & objClass.ConvertLongDate(tb.Rows(row)("EDBSTARTDATE").ToString) & "</td>"
                            message &= "<td>" & objClass.ConvertLongDate(tb.Rows(row)("EDBEXPIREDATE").ToString) & "</td>"
                            message &= "</tr>"
                        Next

                        message &= "</table><br>"

                        message &= "<hr>NORVILOR AutoLib 3.0 "

                        obj.mailto = user("email").ToString
                        obj.mailsubject = "ฐานข้อมูลอิเล็กทรอนิกส์ที่เปิดใช้"
                        obj.mailbody = message
                        obj.moduleid = "06"
                        obj.userid = user("userid").ToString
                End Select

                ' One SendMail object is reused, each pass overwriting its fields. A failed send
                ' shows the error and makes the final result False, but later recipients are still
                ' tried.
                If obj.Send(False) = False Then
                    MessageBox.Show(obj.errormsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    result = False
                End If

            Next
            Return result

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 77, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try

    End Function


#End Region

#Region "ฟังก์ชั่น exchange rate"

    '---------------------------------------------------------------------------
    ' Function   : GetExchangeRate
    ' Purpose   : ดึงค่า exchange rate จาก เวบ commercial bank
    ' Inputs    : code 
    ' Return   : return datatable ของ เรท
    ' Note    :
    '---------------------------------------------------------------------------
    Public Function GetExchangeRate(Optional ByVal code As String = "") As DataTable

        ' strDate is taken once and written as lastupdate for every currency updated in this call.
        Dim strDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim objExecute As New DbExecute

        Try

            Dim rate As New DataTable
            ' With a code, only that currency is refreshed; without one, every row in
            ' lib_acqcurrency is.
            strSQL = "select * from lib_acqcurrency"
            If code <> "" Then
                strSQL &= " where code='" & Replace(code, "'", "''") & "'"
            End If
            rate = objExecute.GetRows(strSQL)

            ' The select text is kept because strSQL is overwritten by each update, and the same
            ' select is run again at the end to return the refreshed rates.
            Dim strSelect As String = strSQL
            Dim mxml As New MXMLParser

            For Each r As DataRow In rate.Rows
                Dim lstValue As New ArrayList

                ' Each row's url is read with MXMLParser, and the text of every cb:value node is
                ' kept in document order. The third of these (index 2) becomes the rate after
                ' commas are removed, so "1,234.5" is stored as 1234.5. Fewer than three values
                ' makes Item(2) throw, which the catch reports.
                For Each i As MXMLParser.xmlnode In mxml.read(r("url").ToString)
                    If i.getName = "cb:value" Then
                        lstValue.Add(i.getText)
                    End If
                Next

                ' Update ค่า rate และวันที่อ่าน ข้อมูล
                strSQL = "update lib_acqcurrency set rate=" & Replace(lstValue.Item(2).ToString, ",", "") & ""
                strSQL &= ",lastupdate='" & strDate & "'"
                strSQL &= " where id = " & r("id").ToString
                ' Each update runs at once through DbExecute.Execute, so currencies refreshed
                ' before a failure keep their new rate.
                objExecute.Execute(strSQL)
            Next

            ' Re-reads with the saved select so the returned table carries the rates and
            ' lastupdate values just written.
            rate = objExecute.GetRows(strSelect)
            Return rate
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 78, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
#End Region


End Class
