' Builds one Oracle query that gathers serial renewal data for a single acquisition bib record and
' fills the placeholders in a document template's body for each result row. The query joins the
' items, budget unit figures, vendor, suggesting patron, priority, registration, first
' subscription, payment type and template. The culture setting decides whether English or Thai
' columns are preferred. The SQL text goes through the class-level strSQL, and the query also
' reads MattypeID and calls objClass from elsewhere in the partial class. The filled DataTable is
' returned, or Nothing when the query fails or matches no rows.
Option Explicit On
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.LocalSettings
Imports BelsaVik.BelsaVikGeneral
Imports BelsaVik.Dates
Imports BelsaVik.TypeTools
Imports System.Threading.Thread
Imports BelsaVik.Library
Imports System.Data.OleDb
Imports System.Object
Imports System.Math
Partial Public Class AcqSerialClass

    ''' <summary>
    ''' Returns one row per distinct combination of grouped columns, with quantity holding the count
    ''' of matching items. Callers get Nothing both for a database error and for an empty result, so
    ''' the two cases cannot be told apart.
    ''' </summary>
    Public Function QueryJRenewDoc(status As Integer, acqbibid As String, docname As String, doctype As Integer) As DataTable
        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        ' Both branches select the same column names and aliases, so callers read the table the
        ' same way whatever the culture. Only the order of the nvl fallbacks and some Thai-only
        ' columns differ.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select bib.acqbibid,"
            strSQL += " count(i.acqitemid) as quantity,"
            strSQL += " i.locationid,"
            strSQL += " bib.title,"
            strSQL += " bib.author ,"
            strSQL += "  bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += "  bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid ,"
            strSQL += "  i.price,i.netprice,i.discount,"
            strSQL += " i.upid ,"
            ' Scalar subquery tied to the row's i.upid and limited to budgets whose status is 1.
            ' No match yields null; more than one matching policy row makes Oracle fail the whole
            ' query.
            strSQL += " (select u.unitnameeng"
            strSQL += "  from lib_acqunitpolicy uc,"
            strSQL += " lib_acqunit u,"
            strSQL += " lib_acqbudget b"
            strSQL += " where(b.budgetid = uc.budgetid)"
            strSQL += " and u.unitid     =uc.unitid"
            strSQL += " and uc.upid      =i.upid and b.status=1"
            strSQL += " ) as unitname,"

            ' These four subqueries repeat the same join for different columns, so each one must
            ' also match at most one row per upid.
            strSQL += " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
            strSQL += " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
            strSQL += " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
            strSQL += " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"

            ' The vendor address keeps the alias vdaddrth in every branch and still prefers the
            ' Thai address here. With nvl, an English name that is null falls back to the Thai
            ' one.
            strSQL += "  nvl(v.vdnameeng,v.vdnameth) as publisher,v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) as vdaddrth,v.vdpostcode,v.vdprovince,"
            strSQL += "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
            ' Oracle treats null as empty in ||, so a missing first name still gives a leading
            ' space before the last name.
            strSQL += " nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.LNAMETHAI,pt.LNAMEENG) as usersuggest"
            strSQL += ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL += ",nvl(pr.PRIONAME,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL += ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.payfee,r.paydate,r.PAYAMOUNT,r.paydetail,sp.paytypeth"
            strSQL += " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid,s.locationid as slocationid"
            strSQL += ",d.docname,d.subject,d.body,d.footer,d.patron,d.position"

            ' Old-style comma joins with every join condition in the WHERE clause. A table added
            ' here without its condition would multiply the rows and inflate quantity.
            strSQL += " from lib_acqitem i,"
            strSQL += " lib_acqbib bib,"
            strSQL += " lib_acqvendor v,"
            strSQL += " lib_acqprocessstatus p,"
            strSQL += " lib_ptmember pt,lib_ptuser u"
            strSQL += ",lib_acqprio pr"
            strSQL += ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
            strSQL += ",lib_acqdocumenttemplate d,lib_acqsrlpaytype sp"
            strSQL += "  where(bib.publisherid = v.vdid)"
            strSQL += " and i.processid       = p.pcsid"
            strSQL += " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
            strSQL += " and i.acqbibid        = bib.acqbibid"
            ' Only the subscription marked as the first registration is joined to each register
            ' row.
            strSQL += " and s.ISFIRSTREGIS=1"

            ' Single quotes in docname are doubled before it is embedded. The template must match
            ' this abbreviation, the doctype and the current library location, or the query
            ' returns no rows.
            strSQL += " and d.docabb ='" & Replace(docname, "'", "''") & "'"
            strSQL += " and d.doctype=" & doctype
            strSQL += " and d.locationid=" & Library.LibConfig.LocationID
            ' status is an Integer, so the IN list always holds exactly one process id.
            strSQL += " And i.processid  In (" & status & ")"
            strSQL += " And pr.prioid = bib.prioid"
            strSQL += " And bib.acqbibid='" & Replace(acqbibid, "'", "''") & "'"
            strSQL += " And bib.mattypeid=" & MattypeID

            strSQL += " and r.paytypeid=sp.paytypeid"

            strSQL += " And f.freqid=r.freqid And r.acqbibid=bib.acqbibid"
            strSQL += " And s.regid=r.regid"

            ' Every non-aggregated select expression must appear here in the same form for
            ' count(i.acqitemid) to be valid. A column added to the select list needs a matching
            ' entry in this list. The subqueries are allowed because i.upid is grouped.
            strSQL += " group by bib.acqbibid,"
            strSQL += " i.locationid,"
            strSQL += " bib.title,"
            strSQL += " bib.author,"
            strSQL += " bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += " bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid,"
            strSQL += " i.price,i.netprice,i.discount,"
            strSQL += " i.upid,"
            strSQL += " nvl(v.vdnameeng,v.vdnameth),v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) ,v.vdpostcode,v.vdprovince,"
            strSQL += " NVL(p.pcsdetaileng,p.pcsdetailthai),"
            strSQL += " nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.LNAMETHAI,pt.LNAMEENG)"
            strSQL += ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL += ",nvl(pr.PRIONAME,pr.prioname),bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL += ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.payfee,r.paydate,r.PAYAMOUNT,r.paydetail,sp.paytypeth"
            strSQL += " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid,s.locationid"
            strSQL += ",d.docname,d.subject,d.body,d.footer,d.patron,d.position"
            ' Rows come out by priority weight and then by title. Callers see the lowest weight
            ' first.
            strSQL += "   order by pr.weight ,  bib.title "
        Else
            ' Same query shape as the English branch, but it takes Thai unit names, Thai process
            ' detail and Thai patron names directly, without fallbacks.
            strSQL = "select bib.acqbibid,"
            strSQL += " count(i.acqitemid) as quantity,"
            strSQL += " i.locationid,"
            strSQL += " bib.title,"
            strSQL += " bib.author ,"
            strSQL += "  bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += "  bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid ,"
            strSQL += "  i.price,i.netprice,i.discount,"
            strSQL += " i.upid ,"
            strSQL += " (select u.unitnamethai"
            strSQL += "  from lib_acqunitpolicy uc,"
            strSQL += " lib_acqunit u,"
            strSQL += " lib_acqbudget b"
            strSQL += " where(b.budgetid = uc.budgetid)"
            strSQL += " and u.unitid     =uc.unitid"
            strSQL += " and uc.upid      =i.upid and b.status=1"
            strSQL += " ) as unitname,"

            strSQL += " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
            strSQL += " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
            strSQL += " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
            strSQL += " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"

            strSQL += "  nvl(v.vdnameth,v.vdnameeng) as publisher,v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) as vdaddrth,v.vdpostcode,v.vdprovince,"
            strSQL += "  p.pcsdetailthai,"
            ' With no nvl here, the patron name parts show only what the Thai columns hold.
            strSQL += " pt.fnamethai"
            strSQL += " || ' '"
            strSQL += " || pt.lnamethai as usersuggest"
            strSQL += ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL += ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL += ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.payfee,r.paydate,r.PAYAMOUNT,r.paydetail,sp.paytypeth"
            strSQL += " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid,s.locationid as slocationid"
            strSQL += ",d.docname,d.subject,d.body,d.footer,d.patron,d.position"

            strSQL += " from lib_acqitem i,"
            strSQL += " lib_acqbib bib,"
            strSQL += " lib_acqvendor v,"
            strSQL += " lib_acqprocessstatus p,"
            strSQL += " lib_ptmember pt,lib_ptuser u"
            strSQL += ",lib_acqprio pr"
            strSQL += ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
            strSQL += ",lib_acqdocumenttemplate d,lib_acqsrlpaytype sp"
            strSQL += "  where(bib.publisherid = v.vdid)"
            strSQL += " and i.processid       = p.pcsid"
            strSQL += " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
            strSQL += " and i.acqbibid        = bib.acqbibid"
            strSQL += " and s.ISFIRSTREGIS=1"
            strSQL += " and d.docabb ='" & Replace(docname, "'", "''") & "'"
            strSQL += " and d.doctype=" & doctype
            strSQL += " and d.locationid=" & Library.LibConfig.LocationID
            strSQL += " and i.processid  in (" & status & ")"
            strSQL += " and pr.prioid = bib.prioid"
            strSQL += " and bib.acqbibid='" & Replace(acqbibid, "'", "''") & "'"
            strSQL += " and bib.mattypeid=" & MattypeID

            strSQL += " and r.paytypeid=sp.paytypeid"

            strSQL += " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL += " and s.regid=r.regid"

            strSQL += " group by bib.acqbibid,"
            strSQL += " i.locationid,"
            strSQL += " bib.title,"
            strSQL += " bib.author,"
            strSQL += " bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += " bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid,"
            strSQL += " i.price,i.netprice,i.discount,"
            strSQL += " i.upid,"
            strSQL += " nvl(v.vdnameth, v.vdnameeng),v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) ,v.vdpostcode,v.vdprovince,"

            strSQL += " p.pcsdetailthai,"
            strSQL += " NVL(p.pcsdetailthai,p.pcsdetaileng)"

            strSQL += " ,pt.fnamethai"
            strSQL += " || ' '"
            strSQL += " || pt.lnamethai"
            strSQL += ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL += ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL += ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.payfee,r.paydate,r.PAYAMOUNT,r.paydetail,sp.paytypeth"
            strSQL += " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid,s.locationid"
            strSQL += ",d.docname,d.subject,d.body,d.footer,d.patron,d.position"
            strSQL += "   order by pr.weight ,  bib.title "
        End If


        ' The location name is read once before the loop and reused in every row's [LOCATIONNAME]
        ' substitution.
        Dim fromlocationname As String
        Dim tothaitext As String

        fromlocationname = objClass.GetLocationName(LibConfig.LocationID)

        Dim i As Integer
        tothaitext = ""

        ' Success is judged by GetError. Any error text skips the row processing and falls through
        ' to the final Return Nothing.
        dt = db.GetRows(strSQL)
        Dim value As Double
        If db.GetError = "" Then
            ' The serverdate column is added as a string so that each row can carry a date already
            ' formatted for display.
            dt.Columns.Add("serverdate", System.Type.GetType("System.String"))
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return Nothing
            Else
                With dt
                    value = 0
                    Dim m As Integer = 0
                    ' Each row's body is rewritten in place. Rows from the same template are
                    ' substituted independently, using their own values.
                    For i = 0 To dt.Rows.Count - 1
                        ' English uses the short date form of the server date. Other cultures pass
                        ' True to GetServerDateTime and format through ConvertLongDate. The server
                        ' is queried again for each row.
                        If LocalSettings.Default.SysCulture.ToString = "en" Then
                            dt.Rows(i)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                        Else
                            dt.Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                        End If
                        ' paydate is overwritten with its converted text, so callers never see the
                        ' raw stored value.
                        dt.Rows(i)("paydate") = objClass.ConvertLongDate(dt.Rows(i)("paydate").ToString)
                        ' Reset for every row, so a null fee gives an empty [THAIBAHT] instead of
                        ' the previous row's amount.
                        tothaitext = If(IsDBNull(dt.Rows(i)("fee")), "", objClass.thaibaht(dt.Rows(i)("fee").ToString))
                        ' VB Replace compares in binary mode by default, so placeholders must
                        ' appear in the template exactly in this uppercase form. The substitutions
                        ' run in sequence. A value inserted earlier, such as a title containing
                        ' "[FEE]", is replaced again by a later step.
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[LOCATIONNAME]", fromlocationname)

                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[TITLE]", dt.Rows(i)("title").ToString)
                        ' The [ISSN] placeholder is filled from the isbn column of the bib record.
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[ISSN]", dt.Rows(i)("isbn").ToString)
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[STARTYEAR]", dt.Rows(i)("startyear").ToString)
                        ' A null fee fills [FEE] with an empty string. Otherwise the result is
                        ' formatted with grouping and two decimals, so 12500
                        ' becomes "12,500.00".
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[FEE]", If(IsDBNull(dt.Rows(i)("fee")), "", CDbl(dt.Rows(i)("fee").ToString).ToString("#,##0.00")))
                        ' [THAIBAHT] receives the text that thaibaht produced from the raw fee
                        ' string. It stays empty when the fee is null.
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[THAIBAHT]", tothaitext)
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[STARTISSUE]", dt.Rows(i)("startissue").ToString)
                        ' DataTable column lookup falls back to a case-insensitive match, so
                        ' "PAYTYPETH" finds the paytypeth column.
                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[PAYTYPE]", dt.Rows(i)("PAYTYPETH").ToString)

                        dt.Rows(i)("body") = Replace(dt.Rows(i)("body").ToString, "[PAYDETAIL]", dt.Rows(i)("paydetail").ToString)
                    Next
                End With

                ' The table is returned with serverdate, paydate and body rewritten, and all other
                ' columns as queried.
                Return dt
            End If
        Else
        End If
        ' Reached only when GetError reported a database error.
        Return Nothing
    End Function
End Class
