' Builds and runs one grouped SQL query for serial acquisition registrations, then fills a
' document template's body text for each row. The query gathers the bibliographic record, vendor,
' process status, suggesting member, priority, frequency, payment type and one document template.
' QueryJRegisterDoc uses the system culture to choose English-first or Thai-first name columns,
' adds the optional status and record filters, and passes the text to DbExecute. Each returned row
' then gets a server date, a converted pay date and placeholder substitution, using helpers on
' objClass. Callers get Nothing whenever the query fails, throws or returns no rows.
Imports System.Data.OleDb
Imports Acquisition.Acquisition
Imports System.Data.SqlClient
Partial Public Class AcqSerialClass
#Region " Member Variables "
#End Region
    ''' <summary>
    ''' Returns one row per distinct group of record, location, price, budget policy and template
    ''' fields, and quantity counts the items in that group. Passing 99999 as status drops the
    ''' process filter, and an empty acqbibid drops the record filter. docname is matched against
    ''' the template abbreviation, not its name; doctype and the configured location also pick the
    ''' template.
    ''' </summary>
    Public Function QueryJRegisterDoc(ByVal status As Integer, ByVal acqbibid As String, ByVal docname As String, ByVal doctype As Integer) As DataTable
        Dim dt As New DataTable
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Try
            Dim strlocation As String
            Dim strbaht As String
            ' Both branches produce the same column list and aliases, so later code reads the rows
            ' the same way; only the name columns differ. Under "en", nvl takes the English column
            ' and falls back to the Thai one when it is null.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                ' The first assignment uses = rather than &=, so any text left in strSQL by an
                ' earlier call is discarded.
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
                ' Correlated subqueries tie each item's policy id to its unit and budget. Only
                ' budgets with status 1 count, so an item whose policy belongs to no such budget
                ' gets null unit fields.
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
                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) as vdaddrth,v.vdpostcode,v.vdprovince,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                ' Builds the suggesting member's full name as first name, a space and last name,
                ' each part falling back to Thai when the English one is null.
                strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as  prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= ",r.payamount,r.payfee,r.paytypeid,r.paydetail,r.paydate,sp.paytypeth"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= ",lib_acqprio pr"
                strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlpaytype sp"
                strSQL &= " ,lib_acqdocumenttemplate d"
                ' Tables are listed in the from clause and joined in the where clause. A
                ' registration needs a matching vendor, process status, member with a user row,
                ' priority, frequency and payment type, or its items drop out entirely. The
                ' template table is joined only by the filters below, so each row is paired with
                ' each template that matches them.
                strSQL &= "  where(r.vdid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                ' 99999 acts as "all statuses". Any other value is placed in the in list as a
                ' single number, for example 3 gives " and i.processid  in (3)".
                If status <> 99999 Then
                    strSQL &= " and i.processid  in (" & status & ")"
                End If

                strSQL &= " and pr.prioid = bib.prioid"
                ' Quotes are doubled before embedding, so a value such as O'Brien stays inside the
                ' SQL string literal.
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid='" & acqbibid.Replace("'", "''") & "'"
                End If
                strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
                strSQL &= " and r.paytypeid=sp.paytypeid"
                strSQL &= " and d.docabb='" & Replace(docname, "'", "''") & "'"
                strSQL &= " and d.doctype=" & doctype
                ' The template is chosen by the library location taken from LibConfig, so the same
                ' abbreviation can have different text at each location.
                strSQL &= " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
                ' Every non-aggregate select expression must appear here, including the nvl and
                ' concatenation expressions written exactly as in the select list. Adding a
                ' selected column means adding it to this list too, or the database rejects the
                ' query.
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
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) ,v.vdpostcode,v.vdprovince,"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai)"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) ,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= ",r.payamount,r.payfee,r.paytypeid,r.paydetail,r.paydate,sp.paytypeth"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position"
                ' Rows are sorted by priority weight first and title second, so lower weights come
                ' first.
                strSQL &= "   order by pr.weight ,  bib.title "
            Else
                ' In the Thai branch the vendor name prefers the Thai column. Process status,
                ' member name and priority use the Thai columns directly with no fallback, so a
                ' member with no Thai names yields just the separating space in usersuggest.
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
                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) as vdaddrth,v.vdpostcode,v.vdprovince,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= ",r.payamount,r.payfee,r.paytypeid,r.paydetail,r.paydate,sp.paytypeth"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= ",lib_acqprio pr"
                strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlpaytype sp"
                strSQL &= " ,lib_acqdocumenttemplate d"
                strSQL &= "  where(r.vdid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                ' The filters and grouping below mirror the English branch. Any change to one
                ' branch has to be repeated in the other to keep both result shapes equal.
                If status <> 99999 Then
                    strSQL &= " and i.processid  in (" & status & ")"
                End If
                strSQL &= " and pr.prioid = bib.prioid"
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid='" & acqbibid.Replace("'", "''") & "'"
                End If
                strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
                strSQL &= " and r.paytypeid=sp.paytypeid"
                strSQL &= " and d.docabb='" & Replace(docname, "'", "''") & "'"
                strSQL &= " and d.doctype=" & doctype
                strSQL &= " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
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
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),v.vdcontectperson,nvl(v.vdaddrth,v.vdaddreng) ,v.vdpostcode,v.vdprovince,"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= ",r.payamount,r.payfee,r.paytypeid,r.paydetail,r.paydate,sp.paytypeth"
                strSQL &= " ,d.docname,d.subject,d.body,d.footer,d.patron,d.position"
                strSQL &= "   order by pr.weight ,  bib.title "
            End If
            ' The location name is fetched once before the loop and reused for every row's
            ' [LOCATIONNAME] placeholder.
            strlocation = objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)
            strbaht = ""
            dt = DbExecute.GetRows(strSQL)
            ' An empty GetError string marks a successful query; on any error the code skips to
            ' the final Return Nothing.
            If DbExecute.GetError = "" Then
                ' serverdate is added after the query because it is not a database column; every
                ' row receives the same server date.
                dt.Columns.Add("serverdate", GetType(String))
                ' An empty result is reported as Nothing, not as an empty table, so callers must
                ' test for Nothing.
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    Return Nothing
                Else
                    With dt
                        Dim money As Double = 0
                        Dim idx As Integer = 0
                        For i As Integer = 0 To dt.Rows.Count - 1
                            ' English culture gets the short date form, while other cultures get
                            ' the long date from ConvertLongDate. The second GetServerDateTime
                            ' argument also differs between the two branches.
                            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(i)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            ' paydate is overwritten in place with its long-date text, so after
                            ' this method the column no longer holds the stored value.
                            .Rows(i)("paydate") = objClass.ConvertLongDate(.Rows(i)("paydate").ToString)
                            ' fee is parsed with CDbl. A null fee becomes an empty string, CDbl
                            ' throws, and the catch returns Nothing for the whole call. The
                            ' converted text fills [THAIBAHT] below.
                            strbaht = objClass.thaibaht(CDbl(.Rows(i)("fee").ToString))
                            ' Each placeholder is replaced in turn on the same body string.
                            ' Replace compares case-sensitively by default, so only upper-case
                            ' tokens such as [TITLE] are filled.
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[LOCATIONNAME]", strlocation)
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[TITLE]", .Rows(i)("title").ToString)
                            ' [ISSN] takes its value from the record's isbn column.
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[ISSN]", .Rows(i)("isbn").ToString)
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[STARTYEAR]", .Rows(i)("startyear").ToString)
                            ' [FEE] is formatted with grouping and two decimals, so a fee of 1500
                            ' becomes "1,500.00" and 12.5 becomes "12.50".
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[FEE]", CDbl(.Rows(i)("fee").ToString).ToString("#,##0.00"))
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[THAIBAHT]", strbaht)
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[STARTISSUE]", .Rows(i)("startissue").ToString)
                            ' The pay type text comes from PAYTYPETH. DataTable column lookup
                            ' ignores case when no exact match exists, so this finds the paytypeth
                            ' column.
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[PAYTYPE]", .Rows(i)("PAYTYPETH").ToString)
                            .Rows(i)("body") = Replace(.Rows(i)("body").ToString(), "[PAYDETAIL]", .Rows(i)("paydetail").ToString)
                        Next
                    End With
                    Return dt
                End If
            End If
        Catch ex As Exception
            Return Nothing
        End Try
        ' Reached when GetError is not empty.
        Return Nothing
    End Function
End Class
