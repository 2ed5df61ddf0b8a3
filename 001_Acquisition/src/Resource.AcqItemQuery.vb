' Builds and runs a report query over acquisition items and their bibliographic records, then
' marks each returned row as complete or incomplete for display. QueryAcqItem first normalises the
' numeric filter arguments through FormatId and FormatIdList, so a malformed value raises an
' exception before any query text is built. It then assembles one of two nearly identical query
' strings, choosing English or Thai display names from the culture setting. It appends only the
' filters whose arguments differ from their "no filter" values and picks the final sort from the
' order argument. The rows come back through DbExecute.GetRows, gain three extra columns holding
' an icon, a yes/no flag and a remark, and are returned to the caller; the class-level strSQL
' holds the query text between these steps.
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports BelsaVik.Database
Imports WuFileLib
Imports BelsaVik
Imports WaterMark
Imports TreeGridView
Imports DebugClass


Partial Public Class Resource
    ''' <summary>
    ''' Returns one row per group of bibliographic record, location, process status, price, patron,
    ''' bookshop, note and the other grouped fields, with quantity counting the distinct items in
    ''' the group. For example, a record with two items at location 1 and one at location 2, all
    ''' else equal, gives two rows with quantity 2 and 1. A value of "9999" turns a single-id filter
    ''' off, while acqbibid, acqitemid, keyword and the dates are off when empty.
    ''' </summary>
    Function QueryAcqItem(ByVal status As String _
                          , ByVal acqbibid As String _
                          , Optional ByVal type As Integer = 0 _
                          , Optional ByVal keyword As String = "" _
                          , Optional ByVal location As String = "9999" _
                          , Optional ByVal upid As String = "9999" _
                          , Optional ByVal cycle As String = "9999" _
                          , Optional ByVal user As String = "9999" _
                          , Optional ByVal dateFrom As String = "" _
                          , Optional ByVal dateTo As String = "" _
                          , Optional ByVal prioid As String = "9999" _
                          , Optional ByVal officer As String = "9999" _
                          , Optional ByVal isBookfair As Boolean = False _
                          , Optional ByVal acqitemid As String = "" _
                          , Optional ByVal order As acqSort = acqSort.Defaultvalue) As DataTable

        Dim dt As New DataTable
        Dim objDb As New DbExecute
        Try
            ' Ids are normalised because they are pasted into the query text as numbers; a list
            ' such as " 12, 007" becomes "12,7". A non-numeric or empty entry makes Long.Parse
            ' throw, which lands in the Catch below, so no query is run. A Nothing argument
            ' compares equal to "" in Visual Basic, so it counts as no filter.
            If acqbibid <> "" Then acqbibid = FormatIdList(acqbibid)
            If acqitemid <> "" Then acqitemid = FormatIdList(acqitemid)
            ' status is compared with "9999" before formatting, so only that exact text disables
            ' the filter; any other value must be a comma-separated list of whole numbers.
            If status <> "9999" Then status = FormatIdList(status)
            ' These go through FormatId rather than FormatIdList, so a comma list fails to parse;
            ' location, budget policy, priority, cycle, patron and officer each filter on one id
            ' at a time.
            If location <> "9999" Then location = FormatId(location)
            If upid <> "9999" Then upid = FormatId(upid)
            If prioid <> "9999" Then prioid = FormatId(prioid)
            If cycle <> "9999" Then cycle = FormatId(cycle)
            If user <> "9999" Then user = FormatId(user)
            If officer <> "9999" Then officer = FormatId(officer)

            ' Both branches return the same column names, so callers need not know which one ran.
            ' The English branch prefers English names and falls back to Thai ones through nvl,
            ' while the other branch reads the Thai columns.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select * from (select bib.acqbibid,"
                strSQL &= " count(distinct i.acqitemid) as quantity,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= "  || bib.author as itemtitle,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= "  i.price,i.netprice,i.discount,i.bookshop,i.note,"
                strSQL &= " i.upid ,"
                ' This and the following correlated subqueries each look up the budget policy row
                ' for the item's upid, joined to its unit and budget. Each must find at most one
                ' row per upid, or the database rejects the scalar subquery; with no matching
                ' policy the column is null.
                strSQL &= " (select u.unitnameeng || ' ' || b.year"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetyear  ,"

                ' The bookshopname column exists only for book-fair queries, so code reading it
                ' must check isBookfair or the column's presence.
                If isBookfair Then
                    strSQL &= "  (select nvl(vdnameeng,vdnameth) from lib_acqvendor where vdid=i.bookshop) as bookshopname,"
                End If

                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                ' The alias stays pcsdetailthai even when it holds English text, keeping the
                ' column name identical to the other branch.
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                ' The suggester's name is filled only when the patron has both a member row and a
                ' user row; otherwise usersuggest is null.
                strSQL &= "  (select  pt.fnameeng || ' ' || pt.lnameeng from   lib_ptmember pt ,lib_ptuser u where i.patronid = pt.memberid and u.memberid=pt.memberid ) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                ' pr.weight is selected so that the outer default ordering by a.weight can see it.
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                ' The history table is joined when both dates are given or a cycle is set. A single
                ' date on its own is ignored.
                If (dateFrom <> "" And dateTo <> "") Or cycle <> "9999" Then
                    strSQL &= " ,lib_acqcreatehistory h"
                End If
                strSQL &= ",lib_acqprio pr"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"

                ' Several history rows for one item multiply that item's rows here, but quantity
                ' counts distinct item ids, so it is not inflated.
                If (dateFrom <> "" And dateTo <> "") Or cycle <> "9999" Then
                    strSQL &= " and h.acqitemid=i.acqitemid"
                End If

                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"

                ' acqbibid was rebuilt by FormatIdList, so it is a comma-separated list of plain
                ' integers that fits inside IN.
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid in (" & acqbibid & ")"
                End If

                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If

                If status <> "9999" Then
                    strSQL &= " and i.processid    in (" & status & ")"
                End If

                If location <> "9999" Then
                    strSQL &= " and i.locationid=" & location
                End If

                If upid <> "9999" Then
                    strSQL &= " and i.upid=" & upid
                End If

                If prioid <> "9999" Then
                    strSQL &= " and bib.prioid=" & prioid
                End If

                ' The flag always filters: False selects only items with isbookfair 0, never both
                ' kinds together.
                If isBookfair Then
                    strSQL &= " and i.isbookfair=1"
                Else
                    strSQL &= " and i.isbookfair=0"
                End If

                ' type picks the searched field: 0 title, 1 author, 2 ISBN, 3 publisher name; any
                ' other type adds no condition even when keyword is set. The match is a
                ' case-insensitive substring test, and the keyword passes through
                ' objClass.ReTextToInsert before being quoted. For type 3 the Thai name is tested
                ' first, although this branch displays the English name.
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

                If dateFrom <> "" And dateTo <> "" Then
                    ' The dates are compared with createdate exactly as given, so they must use
                    ' the same text form as the stored column.
                    strSQL &= " and h.createdate between '" & objClass.ReTextToInsert(dateFrom) & "' and '" & objClass.ReTextToInsert(dateTo) & "'"
                End If
                ' The cycle's start and end come from its row in lib_acqsuggestioncycle; when
                ' dates are also given, both ranges apply, so an item must fall in their overlap.
                If cycle <> "9999" Then
                    strSQL &= " and h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ")" _
                            & " and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & ")"
                End If
                If user <> "9999" Then
                    strSQL &= " and i.patronid = " & user
                End If

                ' The officer filter uses its own history subquery limited to CRTYPEID 1 or 2, so
                ' it works whether or not the history join above is present.
                If officer <> "9999" Then
                    strSQL &= " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.CRTYPEID in (1,2) and h.OFFICERID = " & officer & ")"
                End If

                ' Records with mattypeid 2 are excluded in every query.
                strSQL &= " and bib.mattypeid<>2"

                ' Every non-aggregated column in the select list must appear here, so a column
                ' added above without a matching entry here makes the query fail. Because price,
                ' patron, note and bookshop are grouped, items of one record split into separate
                ' rows when these differ.
                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author ,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai)"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname),bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight"
                strSQL &= " ,i.bookshop, i.note"

                ' The ordering inside the derived table does not fix the final row order; the
                ' outer ORDER BY chosen below does.
                strSQL &= "   order by pr.weight ,  bib.title)a "

                ' The left join keeps every row of a and adds the latest creation date and time
                ' per record from history entries of CRTYPEID 1 or 2; records without such history
                ' get null createdate and createtime.
                strSQL &= " left join  "
                ' createtime takes the maximum of the joined date and time text from character 9
                ' onward. It therefore yields the time of the latest entry only when createdate is
                ' eight characters long, and taking the maximum over the joined text keeps date
                ' and time from the same entry.
                strSQL &= " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                strSQL &= " where  i.acqitemid=h.acqitemid"
                ' When acqitemid is given, the latest date is also limited to those items, so it
                ' reflects only the requested items and not every item of the record.
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid  In (" & acqitemid & ")"
                End If
                strSQL &= " and h.CRTYPEID in (1,2) group by i.acqbibid"
                strSQL &= " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by "

                ' createdate and createtime are left unqualified because only b supplies them; the
                ' other sorts use columns of a.
                Select Case order
                    Case acqSort.Defaultvalue
                        strSQL &= " a.weight ,  a.title"
                    Case acqSort.titleauthor
                        strSQL &= " a.title"
                    Case acqSort.actdate
                        strSQL &= " createdate ,  createtime"
                    Case acqSort.publisher
                        strSQL &= " a.publisher"
                End Select

            Else
                ' Mirrors the English branch with Thai names; here pcsdetailthai and prioname are
                ' read directly, with no English fallback.
                strSQL = "select * from (select bib.acqbibid,"
                strSQL &= " count(distinct i.acqitemid) as quantity,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= "  || bib.author as itemtitle,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= "  i.price,i.netprice,i.discount,i.bookshop,i.note,"
                strSQL &= " i.upid ,"
                strSQL &= " (select u.unitnamethai || ' ' || b.year"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetyear  ,"

                If isBookfair Then
                    strSQL &= " (select nvl(vdnameth,vdnameeng) from lib_acqvendor where vdid=i.bookshop) as bookshopname,"
                End If

                ' The publisher shown here prefers the Thai name, the same order the type 3
                ' keyword search tests.
                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= "  (select  pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt ,lib_ptuser u where i.patronid = pt.memberid and u.memberid=pt.memberid ) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                If (dateFrom <> "" And dateTo <> "") Or cycle <> "9999" Then
                    strSQL &= " ,lib_acqcreatehistory h"
                End If
                strSQL &= ",lib_acqprio pr"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"

                If (dateFrom <> "" And dateTo <> "") Or cycle <> "9999" Then
                    strSQL &= " and h.acqitemid=i.acqitemid"
                End If

                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"

                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid in (" & acqbibid & ")"
                End If

                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If

                If status <> "9999" Then
                    strSQL &= " and i.processid    in (" & status & ")"
                End If

                If location <> "9999" Then
                    strSQL &= " and i.locationid=" & location
                End If

                If upid <> "9999" Then
                    strSQL &= " and i.upid=" & upid
                End If

                If prioid <> "9999" Then
                    strSQL &= " and bib.prioid=" & prioid
                End If

                If isBookfair Then
                    strSQL &= " and i.isbookfair=1"
                Else
                    strSQL &= " and i.isbookfair=0"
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

                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.createdate between '" & objClass.ReTextToInsert(dateFrom) & "' and '" & objClass.ReTextToInsert(dateTo) & "'"
                End If
                If cycle <> "9999" Then
                    strSQL &= " and h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ")" _
                            & " and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & ")"
                End If
                If user <> "9999" Then
                    strSQL &= " and i.patronid = " & user
                End If

                If officer <> "9999" Then
                    strSQL &= " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.CRTYPEID in (1,2) and h.OFFICERID = " & officer & ")"
                End If

                strSQL &= " and bib.mattypeid<>2"

                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author ,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
                strSQL &= " p.pcsdetailthai"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight"
                strSQL &= ",i.bookshop, i.note"
                strSQL &= "   order by pr.weight ,  bib.title )a"
                strSQL &= " left join  "
                strSQL &= " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                strSQL &= " where  i.acqitemid=h.acqitemid"
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid  In (" & acqitemid & ")"
                End If
                strSQL &= " and h.CRTYPEID in (1,2) group by i.acqbibid"
                strSQL &= " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by "

                Select Case order
                    Case acqSort.Defaultvalue
                        strSQL &= " a.weight ,  a.title"
                    Case acqSort.titleauthor
                        strSQL &= " a.title"
                    Case acqSort.actdate
                        strSQL &= " createdate ,  createtime"
                    Case acqSort.publisher
                        strSQL &= " a.publisher"
                End Select

            End If


            ' The result is used only when GetError is empty; otherwise the table is dropped and
            ' Nothing is returned.
            dt = objDb.GetRows(strSQL)
            If objDb.GetError = "" Then
                ' The three added columns are filled here rather than by the database, so they
                ' exist only in tables returned from this path.
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                Dim remark As String = ""
                With dt
                    ' The checks run in a fixed order and stop at the first failure, so the remark
                    ' names only the first missing or bad field. Title, author, edition, year and
                    ' publisher are trimmed before testing; ISBN is not.
                    For i As Integer = 0 To .Rows.Count - 1
                        If .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf .Rows(i)("AUTHOR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ไม่ระบุชื่อผู้แต่ง"
                        ElseIf .Rows(i)("ISBN").ToString.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ไม่ระบุ ISBN"
                        ' Only the length is checked, so any 10- or 13-character value passes
                        ' whatever it contains: "0-306-40615-2" (13 characters) passes, while a
                        ' 13-digit value with a trailing space (14) fails. The Length <> 0 test is
                        ' always true here, since the empty case was taken above.
                        ElseIf .Rows(i)("ISBN").ToString.Length <> 0 And .Rows(i)("ISBN").ToString.Length <> 10 And .Rows(i)("ISBN").ToString.Length <> 13 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ISBN ผิดพลาด"
                        ElseIf .Rows(i)("EDITION").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf .Rows(i)("YEAR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ไม่ระบุปีที่พิมพ์"
                        ElseIf .Rows(i)("PUBLISHER").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            remark = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            ' Every branch sets remark, so CompleteComment is empty exactly for
                            ' the rows marked complete.
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            remark = ""
                        End If
                        .Rows(i)("CompleteComment") = remark
                    Next
                End With
                Return dt
            Else
                Return Nothing
            End If


        Catch ex As Exception
            ' The message begins with a dotted code built from "06", formId, 48 and 1, followed by
            ' the exception text; the function then ends without a return value and so returns
            ' Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 48, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Parses an id as a 64-bit integer with invariant culture and writes it back, so " 007 "
    ''' becomes "7" and "-3" stays "-3". NumberStyles.Integer allows only surrounding white space
    ''' and a leading sign. Letters, decimals, group separators or an empty string throw
    ''' FormatException, and values beyond Long throw OverflowException.
    ''' </summary>
    Private Shared Function FormatId(ByVal id As String) As String
        Return Long.Parse(id.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Splits on commas, normalises each part with FormatId and rejoins without spaces, so "1,
    ''' 02,3" gives "1,2,3". Any empty part, including one left by a trailing comma as in "1,2,",
    ''' throws, and the caller's Catch handles it.
    ''' </summary>
    Private Shared Function FormatIdList(ByVal ids As String) As String
        Dim parts As String() = ids.Split(","c)
        For n As Integer = 0 To parts.Length - 1
            parts(n) = FormatId(parts(n))
        Next
        Return String.Join(",", parts)
    End Function

End Class
