' Builds and runs a grouped query that lists acquisition items joined to their bibliographic
' record, vendor, process status, requesting patron, priority, frequency register and
' subscription, then marks each result row as complete or incomplete. QueryAcqItemMember assembles
' the SQL in the shared strSQL field, choosing English-first or Thai-first display columns from
' the system culture. It passes user-supplied filter values through QuoteSqlValue and
' QuoteSqlValueList before concatenation. After the rows come back it appends three display
' columns (icon, Yes/No tooltip, missing-field message) that a grid can bind to.
Imports BelsaVik.Database
Imports System.Data.OleDb

Partial Public Class AcqSerialClass
    ''' <summary>
    ''' Each filter has a sentinel meaning "no filter": status "99999", locationid and vdid "9999",
    ''' acqbibid and title empty. Returns Nothing rather than an empty table when the database layer
    ''' reports an error, so callers must test for Nothing.
    ''' </summary>
    Public Function QueryAcqItemMember(ByVal status As String, ByVal acqbibid As String, Optional ByVal locationid As String = "9999", Optional ByVal vdid As String = "9999", Optional title As String = "") As DataTable
        Dim dt As New DataTable
        Dim DbExec As New BelsaVik.Database.DbExecute

        ' The two branches differ only in which language is shown: this one uses nvl to prefer
        ' English names and fall back to Thai, while the other prefers Thai for the vendor and
        ' uses Thai-only columns for status, patron name and priority.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select bib.acqbibid,"
            ' Quantity counts the item rows that share every grouped value, so items of one record
            ' with different location, price, discount, unit or budget policy appear as separate
            ' rows.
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
            ' Each scalar subquery looks up the budget unit for the item's upid, restricted to
            ' budgets with status 1; if no such budget matches, the column is null but the row is
            ' still returned.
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
            ' The select aliases here must stay in step with the GROUP BY list below, expression
            ' for expression, or the aggregate query will not run.
            strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
            strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
            strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai) as usersuggest"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",nvl(pr.prionameeng,pr.prioname) as  prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            ' The subscription vendor is aliased svdid so it is not confused with the publisher
            ' vendor joined through v.
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt"
            strSQL &= ",lib_acqprio pr"
            strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
            ' All joins are inner joins, so an item appears only if its record has a publisher
            ' vendor, patron, priority, frequency register and subscription row.
            strSQL &= "  where(bib.publisherid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid"
            strSQL &= " and i.acqbibid        = bib.acqbibid"
            ' Status may hold several comma-separated process ids, e.g. "1,3" becomes in
            ' ('1','3').
            If status <> "99999" Then
                strSQL &= " and i.processid  in (" & QuoteSqlValueList(status) & ")"
            End If
            strSQL &= " and pr.prioid = bib.prioid"
            If acqbibid <> "" Then
                strSQL &= " and bib.acqbibid=" & QuoteSqlValue(acqbibid)
            End If
            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & QuoteSqlValue(locationid)
            End If
            If vdid <> "9999" Then
                ' The vendor filter applies to the subscription's vendor, not to the publisher.
                strSQL &= " and s.vdid=" & QuoteSqlValue(vdid)
            End If

            If title <> "" Then
                ' Case-insensitive substring match; single quotes are doubled so a title such as
                ' O'Neil stays inside the literal.
                strSQL &= " and lower(bib.title) like lower('%" & title.Replace("'", "''") & "%')"
            End If

            ' MattypeID is a class member added without quoting, restricting results to one
            ' material type.
            strSQL &= " and bib.mattypeid=" & MattypeID
            strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL &= " and s.regid=r.regid"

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
            strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai),"
            strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai)"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",nvl(pr.prionameeng,pr.prioname) ,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid"
            ' Rows are ordered by priority weight first, then alphabetically by title within equal
            ' weight.
            strSQL &= "   order by pr.weight ,  bib.title "

        Else
            ' Thai-first variant of the same query; filters, joins, grouping and ordering match
            ' the English branch.
            strSQL = "Select bib.acqbibid,"
            strSQL &= " count(i.acqitemid) As quantity,"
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
            strSQL &= " (Select u.unitnamethai"
            strSQL &= "  from lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"
            strSQL &= " where(b.budgetid = uc.budgetid)"
            strSQL &= " And u.unitid     =uc.unitid"
            strSQL &= " And uc.upid      =i.upid And b.status=1"
            strSQL &= " ) As unitname,"
            strSQL &= " ( Select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid And uc.budgetid=b.budgetid And uc.unitid=u.unitid And b.status=1) As unitcode  ,"
            strSQL &= " ( Select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid And uc.budgetid=b.budgetid And uc.unitid=u.unitid And b.status=1) As amount  ,"
            strSQL &= " ( Select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid And uc.budgetid=b.budgetid And uc.unitid=u.unitid And b.status=1) As balance  ,"
            strSQL &= " ( Select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid And uc.budgetid=b.budgetid And uc.unitid=u.unitid And b.status=1) As balancetemp  ,"
            ' Vendor name still falls back to English when the Thai name is null.
            strSQL &= "  nvl(v.vdnameth,v.vdnameeng) As publisher,"
            strSQL &= "  p.pcsdetailthai,"
            ' Without nvl, a null Thai first or last name gives only part of the usersuggest
            ' string.
            strSQL &= " pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai as usersuggest"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt"
            strSQL &= ",lib_acqprio pr"
            strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
            strSQL &= "  where(bib.publisherid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid"
            strSQL &= " and i.acqbibid        = bib.acqbibid"
            If status <> "99999" Then
                strSQL &= " and i.processid  in (" & QuoteSqlValueList(status) & ")"
            End If
            strSQL &= " and pr.prioid = bib.prioid"
            If acqbibid <> "" Then
                strSQL &= " and bib.acqbibid=" & QuoteSqlValue(acqbibid)
            End If
            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & QuoteSqlValue(locationid)
            End If
            If vdid <> "9999" Then
                strSQL &= " and s.vdid=" & QuoteSqlValue(vdid)
            End If

            If title <> "" Then
                strSQL &= " and lower(bib.title) like lower('%" & title.Replace("'", "''") & "%')"
            End If

            strSQL &= " and bib.mattypeid=" & MattypeID
            strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL &= " and s.regid=r.regid"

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
            ' These GROUP BY expressions must match the Thai-first select expressions above
            ' exactly.
            strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
            strSQL &= " p.pcsdetailthai,"
            strSQL &= " pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid"
            strSQL &= "   order by pr.weight ,  bib.title "
        End If

        ' An empty string from GetError means the query succeeded.
        dt = DbExec.GetRows(strSQL)
        If DbExec.GetError = "" Then
            ' The added columns are not in the database; they are filled per row below for
            ' display.
            dt.Columns.Add("Complete", GetType(Bitmap))
            dt.Columns.Add("ToolTip", GetType(String))
            dt.Columns.Add("CompleteComment", GetType(String))

            Dim commemt As String = ""
            With dt
                For i = 0 To dt.Rows.Count - 1

                    ' Column lookups use upper-case names; DataTable column names match
                    ' case-insensitively, so they find the lower-case aliases from the query.
                    If IsDBNull(.Rows(i)("TITLE")) OrElse .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        commemt = "-ไม่ระบุชื่อวารสาร"
                    ElseIf IsDBNull(.Rows(i)("ISBN")) OrElse .Rows(i)("ISBN").ToString.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        commemt = "-ไม่ระบุ ISBN"
                    ElseIf IsDBNull(.Rows(i)("FREQDESC")) OrElse .Rows(i)("FREQDESC").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        commemt = "-ไม่ระบุกำหนดออก"
                    ElseIf IsDBNull(.Rows(i)("PUBLISHER")) OrElse .Rows(i)("PUBLISHER").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        commemt = "-ไม่ระบุสำนักพิมพ์"
                    Else
                        ' Message is cleared here because the variable carries over from the
                        ' previous row.
                        .Rows(i)("Complete") = My.Resources.Complete16
                        .Rows(i)("ToolTip") = "Yes"
                        commemt = ""
                    End If

                    ' Every row receives a comment, empty when the record is complete.
                    .Rows(i)("CompleteComment") = commemt

                Next
            End With

            Return dt
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Trims surrounding spaces and doubles embedded quotes, e.g. " a'b " becomes 'a''b'. A Nothing
    ''' value would raise an error at Trim.
    ''' </summary>
    Private Function QuoteSqlValue(ByVal value As String) As String
        Return "'" & value.Trim.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Splits on commas and quotes each part separately, e.g. "2, 5" gives '2','5'; an empty input
    ''' yields a single '' entry, which matches no process id.
    ''' </summary>
    Private Function QuoteSqlValueList(ByVal values As String) As String
        Dim parts() As String = values.Split(","c)
        For n As Integer = 0 To parts.Length - 1
            parts(n) = QuoteSqlValue(parts(n))
        Next
        Return String.Join(",", parts)
    End Function

End Class
