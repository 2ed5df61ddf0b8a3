' Lists serial-subscription acquisition items, with their title, budget unit, vendor, patron and
' subscription details, by building one Oracle-style SQL query and running it through DbExecute.
' The text of the query is built in strSQL, which is not a local variable. The current culture
' picks which name columns the query reads. Optional filters are added only when their argument
' differs from its sentinel value. After the query runs, each row gets three added display columns
' that flag whether its title, ISBN, frequency and publisher are filled in.
Imports System.Data.OleDb
Imports BelsaVik.Database
Imports BelsaVik
Partial Public Class AcqSerialClass


    ''' <summary>
    ''' Sentinels mean "no filter": status "99999", locationid, memberid and upid "9999", and an
    ''' empty acqbibid or keyword. The type argument picks the column that keyword searches, from 0
    ''' to 3; any other value adds no keyword condition. The result is Nothing when the database
    ''' call reports an error.
    ''' </summary>
    Public Function QueryAcqItemExtendHistory(ByVal status As String, ByVal acqbibid As String, Optional ByVal locationid As String = "9999", Optional ByVal memberid As String = "9999", Optional ByVal upid As String = "9999", Optional ByVal type As Integer = 999, Optional ByVal keyword As String = "", Optional ByVal search As Boolean = False) As DataTable
        Dim dtResult As New DataTable
        Dim DbExecute As New BelsaVik.Database.DbExecute

        ' When the culture is "en", English names are read first and Thai names are the fallback.
        ' Any other culture takes the Thai-first branch below.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select bib.acqbibid,"
            strSQL &= " count(i.acqitemid) as quantity,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author ,"
            strSQL &= "  bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= "  bib.year,"
            strSQL &= " bib.mattypeid,"
            strSQL &= " bib.publisherid ,"
            strSQL &= "  i.price,i.netprice,i.discount,"
            strSQL &= " i.upid ,"
            ' Each scalar subquery reads budget-unit data for the item's upid, but only from
            ' budgets with status=1.
            strSQL &= " (select u.unitnameeng"
            strSQL &= "  from lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"
            strSQL &= " where(b.budgetid = uc.budgetid)"
            strSQL &= " and u.unitid     =uc.unitid"
            strSQL &= " and uc.upid      =i.upid and b.status=1"
            strSQL &= " ) as unitname,"
            strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
            strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
            strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
            strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
            ' nvl returns the English vendor name and falls back to the Thai name when the English
            ' one is null.
            strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
            strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
            strSQL &= " nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.LNAMETHAI,pt.LNAMEENG) as usersuggest"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",nvl(pr.PRIONAME,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid,s.locationid as slocationid"
            ' These are comma joins, so every table acts as an inner join. An item with no
            ' matching vendor, status, patron, priority, frequency, register or subscription row
            ' drops out of the result.
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            ' The patron must exist in both lib_ptmember and lib_ptuser. The budget subqueries
            ' declare their own alias u, which hides this one inside them.
            strSQL &= " lib_ptmember pt,lib_ptuser u"
            strSQL &= ",lib_acqprio pr"

            strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"

            strSQL &= "  where(bib.publisherid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
            strSQL &= " and i.acqbibid        = bib.acqbibid"
            ' Only subscriptions with ISFIRSTREGIS=2 take part.
            strSQL &= " and s.ISFIRSTREGIS=2"


            ' status may hold a comma-separated list. For example, "1,3" becomes in ('1','3').
            If status <> "99999" Then
                strSQL &= " and i.processid  in (" & ToSqlLiteralList(status) & ")"
            End If
            strSQL &= " and pr.prioid = bib.prioid"

            ' Each equality filter is quoted through ToSqlLiteral, so the value is trimmed and any
            ' single quotes in it are doubled.
            If acqbibid <> "" Then
                strSQL &= " and bib.acqbibid=" & ToSqlLiteral(acqbibid)
            End If
            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & ToSqlLiteral(locationid)
            End If
            If memberid <> "9999" Then
                strSQL &= " and i.patronid=" & ToSqlLiteral(memberid)
            End If
            If upid <> "9999" Then
                strSQL &= " and i.upid=" & ToSqlLiteral(upid)
            End If
            ' The keyword match is a case-insensitive substring match. Case 3 compares against the
            ' Thai vendor name first, even in this English branch.
            If keyword <> "" Then
                Select Case type
                    Case 0
                        strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 1
                        strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 2
                        strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 3
                        strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                End Select
            End If

            ' MattypeID is a class value that is appended without quotes, so the query depends on
            ' its numeric text.
            strSQL &= " and bib.mattypeid=" & MattypeID
            strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL &= " and s.regid=r.regid"

            ' The group by must repeat every select expression that is not aggregated, so any
            ' change to the select list needs the same change here. For example, three items with
            ' the same bib, location, price and upid collapse into one row with quantity 3.
            strSQL &= " group by bib.acqbibid,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author,"
            strSQL &= " bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= " bib.year,"
            strSQL &= " bib.mattypeid,"
            strSQL &= " bib.publisherid,"
            strSQL &= " i.price,i.netprice,i.discount,"
            strSQL &= " i.upid,"
            strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
            strSQL &= " NVL(p.pcsdetaileng,p.pcsdetailthai),"
            strSQL &= " nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.LNAMETHAI,pt.LNAMEENG)"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",nvl(pr.PRIONAME,pr.prioname),bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid,s.locationid"
            ' Rows are sorted by priority weight, then by title.
            strSQL &= "   order by pr.weight ,  bib.title "
        Else

            ''''''''''''''''''''thai''''''''''''''''''''''''''''''''''''''''''''''''''''

            strSQL = "select bib.acqbibid,"
            strSQL &= " count(i.acqitemid) as quantity,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author ,"
            strSQL &= "  bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= "  bib.year,"
            strSQL &= " bib.mattypeid,"
            strSQL &= " bib.publisherid ,"
            strSQL &= "  i.price,i.netprice,i.discount,"
            strSQL &= " i.upid ,"
            strSQL &= " (select u.unitnamethai"
            strSQL &= "  from lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"
            strSQL &= " where(b.budgetid = uc.budgetid)"
            strSQL &= " and u.unitid     =uc.unitid"
            strSQL &= " and uc.upid      =i.upid and b.status=1"
            strSQL &= " ) as unitname,"
            strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
            strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
            strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
            strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
            ' This branch reads Thai names first. The patron name joins the Thai first and last
            ' names with no fallback to English.
            strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
            strSQL &= "  p.pcsdetailthai,"
            strSQL &= " pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai as usersuggest"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid,s.locationid as slocationid"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt,lib_ptuser u"
            strSQL &= ",lib_acqprio pr"

            strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"

            strSQL &= "  where(bib.publisherid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
            strSQL &= " and i.acqbibid        = bib.acqbibid"

            strSQL &= " and s.ISFIRSTREGIS=2"


            ' Same status list handling as in the English branch.
            If status <> "99999" Then
                strSQL &= " and i.processid  in (" & ToSqlLiteralList(status) & ")"
            End If
            strSQL &= " and pr.prioid = bib.prioid"
            ' These filters are the same as in the English branch.
            If acqbibid <> "" Then
                strSQL &= " and bib.acqbibid=" & ToSqlLiteral(acqbibid)
            End If
            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & ToSqlLiteral(locationid)
            End If
            If memberid <> "9999" Then
                strSQL &= " and i.patronid=" & ToSqlLiteral(memberid)
            End If
            If upid <> "9999" Then
                strSQL &= " and i.upid=" & ToSqlLiteral(upid)
            End If
            If keyword <> "" Then
                Select Case type
                    Case 0
                        strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 1
                        strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 2
                        strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 3
                        strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                End Select
            End If

            ' These join conditions tie frequency and register to the bib, and the subscription to
            ' the register.
            strSQL &= " and bib.mattypeid=" & MattypeID
            strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL &= " and s.regid=r.regid"

            ' The group by here has to follow this branch's Thai select expressions.
            strSQL &= " group by bib.acqbibid,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author,"
            strSQL &= " bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= " bib.year,"
            strSQL &= " bib.mattypeid,"
            strSQL &= " bib.publisherid,"
            strSQL &= " i.price,i.netprice,i.discount,"
            strSQL &= " i.upid,"
            strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
            strSQL &= " p.pcsdetailthai,"
            strSQL &= " NVL(p.pcsdetailthai,p.pcsdetaileng)"
            strSQL &= " ,pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid,s.locationid"
            strSQL &= "   order by pr.weight ,  bib.title "

        End If


        ' GetRows runs the finished text. DbExecute reports failure through GetError rather than
        ' by throwing, so GetError is checked before the result is used.
        dtResult = DbExecute.GetRows(strSQL)

        If DbExecute.GetError = "" Then
            ' These columns exist only in the returned table, not in the database. Complete holds
            ' an icon, ToolTip holds "Yes" or "No", and CompleteComment holds the reason.
            dtResult.Columns.Add("Complete", GetType(Drawing.Bitmap))
            dtResult.Columns.Add("ToolTip", GetType(String))
            dtResult.Columns.Add("CompleteComment", GetType(String))
            Dim com As String = ""
            With dtResult
                ' The checks run in a fixed order: title, ISBN, frequency, publisher. Only the
                ' first missing field is reported in a row. For example, a row lacking both ISBN
                ' and publisher reports only the ISBN.
                For i As Integer = 0 To dtResult.Rows.Count - 1
                    ' The column lookup by name ignores case, so "TITLE" finds the lowercase alias
                    ' that the query returns.
                    If dtResult.Rows(i).Item("TITLE").ToString.Trim.Length = 0 Then
                        dtResult.Rows(i).Item("Complete") = My.Resources.Incomplete16
                        dtResult.Rows(i).Item("ToolTip") = "No"
                        com = "-ไม่ระบุชื่อวารสาร"
                    ElseIf dtResult.Rows(i).Item("ISBN").ToString.Length = 0 Then
                        dtResult.Rows(i).Item("Complete") = My.Resources.Incomplete16
                        dtResult.Rows(i).Item("ToolTip") = "No"
                        com = "-ไม่ระบุ ISBN"
                    ElseIf dtResult.Rows(i).Item("FREQDESC").ToString.Trim.Length = 0 Then
                        dtResult.Rows(i).Item("Complete") = My.Resources.Incomplete16
                        dtResult.Rows(i).Item("ToolTip") = "No"
                        com = "-ไม่ระบุกำหนดออก"
                    ElseIf dtResult.Rows(i).Item("PUBLISHER").ToString.Trim.Length = 0 Then
                        dtResult.Rows(i).Item("Complete") = My.Resources.Incomplete16
                        dtResult.Rows(i).Item("ToolTip") = "No"
                        com = "-ไม่ระบุสำนักพิมพ์"
                    Else
                        ' With all four fields present, the row gets the complete icon and an
                        ' empty comment.
                        dtResult.Rows(i).Item("Complete") = My.Resources.Complete16
                        dtResult.Rows(i).Item("ToolTip") = "Yes"
                        com = ""
                    End If
                    ' com is reset in every branch, so no reason carries over from the previous
                    ' row.
                    dtResult.Rows(i).Item("CompleteComment") = com
                Next

            End With


            Return dtResult
        End If
        ' Reached only when GetError is not empty, so callers must handle Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' The value is trimmed, each single quote is doubled, and the result is wrapped in quotes. For
    ''' example, " O'Brien " becomes 'O''Brien'. Passing Nothing throws at Trim.
    ''' </summary>
    Private Shared Function ToSqlLiteral(ByVal value As String) As String
        Return "'" & value.Trim().Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' The value is split on commas, and each part is quoted separately. An empty string gives one
    ''' part, the quoted empty literal ''.
    ''' </summary>
    Private Shared Function ToSqlLiteralList(ByVal values As String) As String
        Dim parts() As String = values.Split(","c)
        For p As Integer = 0 To parts.Length - 1
            parts(p) = ToSqlLiteral(parts(p))
        Next
        Return String.Join(",", parts)
    End Function


End Class
