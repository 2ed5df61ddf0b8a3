' Builds and runs Oracle SQL for the acquisition approval-order screens: it lists approval orders,
' the titles and items inside one order, the document-template data for printing an order, the
' items awaiting approval per budget unit, and the budget figures of an order, and it generates
' the next approval order ID. Most query methods branch on the SysCulture setting to pick English
' or Thai name columns, build their text into the shared strSQL field, and run it through a
' DbExecute instance. When GetError is empty the resulting DataTable is returned; otherwise
' Nothing is returned. An exception shows a message box with a dotted error code and leaves the
' function returning Nothing. QueryAPVDOC and QueryAPVResourceByBudget add computed columns to the
' table before returning it.
Imports Oracle.ManagedDataAccess.Client

Public Class Approve


  ''' <summary>
  ''' Shared by every query method. Each method starts its build with a plain assignment, so the
  ''' field holds only the text of the most recent query built on this instance.
  ''' </summary>
  Dim strSQL As String = ""
  ''' <summary>
  ''' Used only by Gen_APVDOCID, to read the current budget year.
  ''' </summary>
  Dim objPolicy As New Policy
  ''' <summary>
  ''' Used only by QueryAPVDOC, to look up user names, positions, e-mail addresses and long-form
  ''' dates for the added columns.
  ''' </summary>
  Dim objClass As New AcqClass

  ''' <summary>
  ''' Becomes the second part of every error code shown in this class. Each method's third number
  ''' (19 to 27) identifies which query failed.
  ''' </summary>
  Dim formId As Integer = GlobalVar._AcqSQL

  ''' <summary>
  ''' Turns a value into a quoted SQL string literal by doubling each embedded single quote. For
  ''' example, it's becomes 'it''s'. All string filters in this class go through it, while integer
  ''' arguments are concatenated directly.
  ''' </summary>
  Private Function SqlText(ByVal value As String) As String
    Return "'" & Replace(value, "'", "''") & "'"
  End Function

  ''' <summary>
  ''' Lists approval orders with one row per order and unit-policy pair, and counts that pair's
  ''' items in qty. apv filters on order status, location on item location, budget on item upid, and
  ''' docid on a single order.
  ''' </summary>
  Function QueryApproveDocument(ByVal apv As Integer, ByVal location As String, ByVal budget As String, ByVal docid As String) As DataTable
    Dim C As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute
    Try
      ' The two branches differ only in the name columns: English unit, prefix and member names
      ' versus Thai ones. Filters, grouping and ordering are the same.
      If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
        strSQL = "select i.upid,"
        strSQL &= " count(i.upid) as qty,"

        strSQL &= " a.apporid, a.apporno,a.apporstatus,"
        ' The English unit name keeps the alias unitnamethai so that callers read one column name
        ' in either culture. The budget year is appended after a space.
        strSQL &= " u.unitnameeng || ' ' || b.year as unitnamethai,"
        strSQL &= " f.prefixabbnameeng || pt.fnameeng"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnameeng as approver,uc.budgetid"
        strSQL &= ",a.recoverflag,a.transferflag"
        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,"
        strSQL &= " lib_acqunit u,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= " lib_ptmember pt"
        strSQL &= " ,lib_prefix f,lib_acqbudget b"
        strSQL &= " where(a.apporid = ai.apporid)"
        strSQL &= " and ai.acqitemid = i.acqitemid"
        strSQL &= " and i.upid       =uc.upid"
        strSQL &= " and uc.unitid    =u.unitid"
        strSQL &= " and uc.userid=pt.memberid"
        strSQL &= " and f.prefixid = pt.prefixid"
        strSQL &= " and b.budgetid=uc.budgetid"
        ' An apv value of 2 means any status, so no status condition is added. Any other value
        ' filters apporstatus to exactly that number.
        If apv <> 2 Then
          strSQL &= " and a.apporstatus=" & apv
        End If
        ' An empty string or "9999" means all locations. Only other values add a filter. The same
        ' rule applies to the budget filter below, which matches the unit-policy id upid.
        If location <> "" And location <> "9999" Then
          strSQL &= " and i.locationid=" & SqlText(location)
        End If
        If budget <> "" And budget <> "9999" Then
          strSQL &= " and i.upid=" & SqlText(budget)
        End If

        ' With an empty docid every matching order is listed. Otherwise the list narrows to that
        ' single apporid.
        If docid <> "" Then
          strSQL &= " and a.apporid=" & SqlText(docid)
        End If

        ' The GROUP BY repeats every non-aggregated select expression exactly as written,
        ' including the concatenations. Oracle rejects the query if a select expression is missing
        ' here, so edit both lists together.
        strSQL &= " group by i.upid,"
        strSQL &= " a.apporid, a.apporno,a.apporstatus,"
        strSQL &= " u.unitnameeng || ' ' || b.year ,"
        strSQL &= " f.prefixabbnameeng || pt.fnameeng"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnameeng ,uc.budgetid"
        strSQL &= ",a.recoverflag,a.transferflag"
        ' The highest apporid comes first.
        strSQL &= "   order by  a.apporid desc"
      Else

        strSQL = "select i.upid,"
        strSQL &= " count(i.upid) as qty,"
        strSQL &= " a.apporid, a.apporno,a.apporstatus,"
        strSQL &= " u.unitnamethai || ' ' || b.year as unitnamethai,"
        strSQL &= " f.prefixabbnamethai || pt.fnamethai"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnamethai as approver,uc.budgetid"
        strSQL &= ",a.recoverflag,a.transferflag"
        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,"
        strSQL &= " lib_acqunit u,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= " lib_ptmember pt"
        strSQL &= " ,lib_prefix f,lib_acqbudget b"
        strSQL &= " where(a.apporid = ai.apporid)"
        strSQL &= " and ai.acqitemid = i.acqitemid"
        strSQL &= " and i.upid       =uc.upid"
        strSQL &= " and uc.unitid    =u.unitid"
        strSQL &= " and uc.userid=pt.memberid"
        strSQL &= " and f.prefixid = pt.prefixid"
        strSQL &= " and b.budgetid=uc.budgetid"
        If apv <> 2 Then
          strSQL &= " and a.apporstatus=" & apv
        End If
        If location <> "" And location <> "9999" Then
          strSQL &= " and i.locationid=" & SqlText(location)
        End If
        If budget <> "" And budget <> "9999" Then
          strSQL &= " and i.upid=" & SqlText(budget)
        End If

        If docid <> "" Then
          strSQL &= " and a.apporid=" & SqlText(docid)
        End If
        strSQL &= " group by i.upid,"
        strSQL &= " a.apporid, a.apporno,a.apporstatus,"

        strSQL &= " u.unitnamethai || ' ' || b.year ,"
        strSQL &= " f.prefixabbnamethai || pt.fnamethai"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnamethai ,uc.budgetid"

        strSQL &= ",a.recoverflag,a.transferflag"
        strSQL &= "   order by  a.apporid desc"
      End If
      ' A non-empty GetError turns any result into Nothing, so callers must check for Nothing
      ' rather than for an empty table.
      C = Q.GetRows(strSQL)
      If Q.GetError = "" Then
        Return C
      Else
        Return Nothing
      End If


    Catch ex As Exception
      ' The code reads 06.formId.19.1 and is followed by the exception text. The function then
      ' returns Nothing by default.
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 19, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function

  ''' <summary>
  ''' Gathers everything needed to render one approval document. It returns one row per title and
  ''' price combination in the order, joined with the document template selected by doctype, docname
  ''' and the configured location. It then fills extra columns with amounts, totals, officer and
  ''' approver details, and the server date.
  ''' </summary>
  Function QueryAPVDOC(ByVal docid As String, ByVal docname As String, ByVal doctype As Integer) As DataTable
    Dim C As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute

    Try
      If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

        strSQL = "select i.acqbibid,"
        strSQL &= " count(i.acqbibid) as qty,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author as itemtitle,"
        strSQL &= " bib.isbn,"
        strSQL &= "  bib.year,"
        strSQL &= " bib.edition,"
        strSQL &= " i.price,i.netprice,i.discount,"
        strSQL &= "  uc.upid,uc.userid,"
        strSQL &= "  uc.budgetid,"
        strSQL &= " bib.repeatflag,"
        strSQL &= " pr.prioname,"
        ' The vendor name prefers the Thai name even in the English branch, and falls back to the
        ' English one when the Thai name is null.
        strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,bib.patronid"
        strSQL &= "  ,a.apporid,a.apporno,a.approverid,a.upid,a.amount,a.balance,a.balancetemp"
        strSQL &= "  ,d.tel,"
        strSQL &= "  d.subject,"
        strSQL &= "  d.patron,"
        strSQL &= " d.locationid,"
        strSQL &= " d.footer,"
        strSQL &= " d.fax,"
        strSQL &= "  d.doctype,"
        strSQL &= " d.docname,"
        strSQL &= " d.docid,"
        ' The template's position column is renamed dposition because a separate position column
        ' is added to the table after the fetch. Adding a column whose name already exists would
        ' throw.
        strSQL &= "  d.body,d.position as dposition,"
        strSQL &= " pt.fnameeng"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnameeng as approver"

        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= " lib_ptmember pt,"
        strSQL &= " lib_acqprio pr,"
        strSQL &= " lib_acqvendor v,"
        strSQL &= " lib_acqdocumenttemplate d"
        strSQL &= "  where(a.apporid = ai.apporid)"
        strSQL &= " and ai.acqitemid    = i.acqitemid"
        strSQL &= " and i.upid          =uc.upid"
        strSQL &= " and uc.userid       =pt.memberid"
        strSQL &= " and i.acqbibid      = bib.acqbibid"
        strSQL &= " and pr.prioid       = bib.prioid"
        strSQL &= " and bib.publisherid = v.vdid"

        If docid <> "" Then
          strSQL &= " and a.apporid       =" & SqlText(docid)
        End If
        ' The template join has no key linking it to the order rows. These three conditions must
        ' narrow lib_acqdocumenttemplate down, otherwise every item row repeats once per matching
        ' template. If no template matches, the query returns no rows at all.
        strSQL &= " and d.doctype=" & doctype
        strSQL &= " and d.docabb=" & SqlText(docname)
        strSQL &= " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID

        ' The grouping keys include the price fields, so one title listed at two different prices
        ' yields two rows, each with its own qty.
        strSQL &= " group by i.acqbibid,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author ,"
        strSQL &= "   bib.isbn,"
        strSQL &= "   bib.year,"
        strSQL &= "  bib.edition,"
        strSQL &= " i.price,i.netprice,i.discount,"
        strSQL &= " uc.upid,uc.userid,"

        strSQL &= "  uc.budgetid,"
        strSQL &= " bib.repeatflag,"
        strSQL &= "  pr.prioname,"
        strSQL &= "  nvl(v.vdnameth, v.vdnameeng), bib.patronid"
        strSQL &= " ,a.apporid,a.apporno,a.approverid,a.upid,a.amount,a.balance,a.balancetemp"
        strSQL &= " ,d.tel,"
        strSQL &= " d.subject,"
        strSQL &= " d.patron,"
        strSQL &= " d.locationid,"
        strSQL &= " d.footer,"
        strSQL &= " d.fax,"
        strSQL &= " d.doctype,"
        strSQL &= " d.docname,"
        strSQL &= " d.docid,"
        strSQL &= " d.body,d.position,"
        strSQL &= " pt.fnameeng"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnameeng "
        ' Oracle allows ORDER BY to use the select alias itemtitle, which is the title / author
        ' string.
        strSQL &= "  order by  itemtitle"

      Else

        ' The Thai branch differs from the English one only in building the approver name from the
        ' Thai first and last names.
        strSQL = "select i.acqbibid,"
        strSQL &= " count(i.acqbibid) as qty,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author as itemtitle,"
        strSQL &= " bib.isbn,"
        strSQL &= "  bib.year,"
        strSQL &= " bib.edition,"
        strSQL &= " i.price,i.netprice,i.discount,"
        strSQL &= "  uc.upid,uc.userid,"
        strSQL &= "  uc.budgetid,"
        strSQL &= " bib.repeatflag,"
        strSQL &= " pr.prioname,"
        strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,bib.patronid"
        strSQL &= "  ,a.apporid,a.apporno,a.approverid,a.upid,a.amount,a.balance,a.balancetemp"
        strSQL &= "  ,d.tel,"
        strSQL &= "  d.subject,"
        strSQL &= "  d.patron,"
        strSQL &= " d.locationid,"
        strSQL &= " d.footer,"
        strSQL &= " d.fax,"
        strSQL &= "  d.doctype,"
        strSQL &= " d.docname,"
        strSQL &= " d.docid,"
        strSQL &= "  d.body,d.position as dposition,"
        strSQL &= " pt.fnamethai"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnamethai as approver"

        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= " lib_ptmember pt,"
        strSQL &= " lib_acqprio pr,"
        strSQL &= " lib_acqvendor v,"
        strSQL &= " lib_acqdocumenttemplate d"
        strSQL &= "  where(a.apporid = ai.apporid)"
        strSQL &= " and ai.acqitemid    = i.acqitemid"
        strSQL &= " and i.upid          =uc.upid"
        strSQL &= " and uc.userid       =pt.memberid"
        strSQL &= " and i.acqbibid      = bib.acqbibid"
        strSQL &= " and pr.prioid       = bib.prioid"
        strSQL &= " and bib.publisherid = v.vdid"

        If docid <> "" Then
          strSQL &= " and a.apporid       =" & SqlText(docid)
        End If
        strSQL &= " and d.doctype=" & doctype
        strSQL &= " and d.docabb=" & SqlText(docname)
        strSQL &= " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID

        strSQL &= " group by i.acqbibid,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author ,"
        strSQL &= "   bib.isbn,"
        strSQL &= "   bib.year,"
        strSQL &= "  bib.edition,"
        strSQL &= " i.price,i.netprice,i.discount,"
        strSQL &= " uc.upid,uc.userid,"

        strSQL &= "  uc.budgetid,"
        strSQL &= " bib.repeatflag,"
        strSQL &= "  pr.prioname,"
        strSQL &= "  nvl(v.vdnameth, v.vdnameeng), bib.patronid"
        strSQL &= " ,a.apporid,a.apporno,a.approverid,a.upid,a.amount,a.balance,a.balancetemp"
        strSQL &= " ,d.tel,"
        strSQL &= " d.subject,"
        strSQL &= " d.patron,"
        strSQL &= " d.locationid,"
        strSQL &= " d.footer,"
        strSQL &= " d.fax,"
        strSQL &= " d.doctype,"
        strSQL &= " d.docname,"
        strSQL &= " d.docid,"
        strSQL &= " d.body,d.position,"
        strSQL &= " pt.fnamethai"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnamethai "
        strSQL &= "  order by  itemtitle"
      End If

      C = Q.GetRows(strSQL)
      If Q.GetError = "" Then
        ' The added columns start empty. They are filled only in the loop below, so an empty
        ' result still comes back with all eight columns present.
        C.Columns.Add("money", GetType(System.Double))
        C.Columns.Add("officer", GetType(System.String))
        C.Columns.Add("serverdate", GetType(System.String))
        C.Columns.Add("position", GetType(System.String))
        C.Columns.Add("sum", GetType(System.Double))
        C.Columns.Add("sumQTY", GetType(System.Double))
        C.Columns.Add("apvmail", GetType(System.String))
        C.Columns.Add("bgcolor", GetType(System.String))

        ' bgcolor is added but not filled here.
        If C.Rows.Count > 0 Then

          With C
            Dim sum As Double = 0
            Dim sumQty As Integer = 0
            For i As Integer = 0 To C.Rows.Count - 1
              ' The line amount is qty multiplied by netprice. For example, qty 2 at netprice 150
              ' gives money 300. A null netprice becomes an empty string, and CDbl of that throws,
              ' which ends the whole call in the Catch.
              .Rows(i)("money") = CDbl(.Rows(i)("qty").ToString) * CDbl(.Rows(i)("netprice").ToString)
              ' officer is the currently logged-in user's name, not a value from the row, so it is
              ' the same on every row.
              .Rows(i)("officer") = objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)
              ' This overwrites the approver name built in SQL with a lookup by the unit policy's
              ' userid. DataRow column lookup ignores case, so "Approver" matches the approver
              ' column.
              .Rows(i)("Approver") = objClass.GetUserNameByMemberid(.Rows(i)("userid").ToString)
              ' English uses to_ShortDate on the server date, Thai uses ConvertLongDate. The
              ' server time is fetched once per row, so the fetch could be hoisted without
              ' changing the result.
              If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                .Rows(i)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
              Else
                .Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
              End If
              .Rows(i)("position") = objClass.GetUserPosition(.Rows(i)("userid").ToString)
              .Rows(i)("apvmail") = objClass.GetUserEmailbyMemberid(.Rows(i)("userid").ToString)

              ' The running totals are kept while the rows are filled, so they cover every row of
              ' the document and not just one title.
              sum += CDbl(.Rows(i)("money").ToString)
              sumQty += CInt(.Rows(i)("qty").ToString)
            Next

            ' A second pass is needed because the grand totals are known only after the first loop
            ' ends. For example, rows of 300 (qty 2) and 80 (qty 1) give every row sum 380 and
            ' sumQTY 3.
            For j As Integer = 0 To C.Rows.Count - 1
              .Rows(j)("sum") = sum
              .Rows(j)("sumQTY") = sumQty
            Next
          End With
        End If

        Return C
      Else
        Return Nothing
      End If
    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 20, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function

  ''' <summary>
  ''' Returns one row per acquisition item of a single title, under one unit policy, in one approval
  ''' order, at one process status. Each row carries that title's aggregated qty, prices and
  ''' descriptive columns. It uses its own OracleDataAdapter instead of DbExecute.GetRows.
  ''' </summary>
  Function QueryBIBandITEMAPV(ByVal status As Integer, ByVal docid As String, ByVal acqbibid As String, _
                              ByVal upid As String, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As DataTable
    Dim D As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute
    Dim Conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
    Try
      ' If OpenConn fails, no query runs and the function returns Nothing.
      If Q.OpenConn(Conn) Then
        ' The first subquery, item, collapses the matching items to one row per title and price
        ' with a count. The second, bib, lists the individual acqitemid values, and the outer join
        ' on acqbibid fans the aggregate back out to one row per item.
        strSQL = "select * from"
        strSQL &= " (select i.acqbibid,count(i.acqitemid) as qty,i.price,i.netprice,i.discount,"
        strSQL &= " bib.title ||' / '|| bib.author as itemtitle,bib.isbn,bib.year,bib.edition,"
        strSQL &= " i.upid,uc.unitid,uc.budgetid,bib.repeatflag,pr.prioname,nvl(v.vdnameth,v.vdnameeng) as vdname"

        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= "  lib_ptmember pt,"
        strSQL &= " lib_acqprio pr,"
        strSQL &= " lib_acqvendor v"
        strSQL &= "  where a.apporid = ai.apporid"
        strSQL &= " and ai.acqitemid    = i.acqitemid"
        strSQL &= " and i.upid          =uc.upid"
        strSQL &= " and uc.userid       =pt.memberid"
        strSQL &= " and i.acqbibid      = bib.acqbibid"
        strSQL &= " and pr.prioid       = bib.prioid"
        strSQL &= " and bib.publisherid = v.vdid"
        ' The order, status, title and upid filters appear in both subqueries. Change them
        ' together, or the counts and the item list will describe different sets.
        strSQL &= " and a.apporid       =" & SqlText(docid)
        strSQL &= " and i.processid       = " & status
        strSQL &= " and i.acqbibid=" & SqlText(acqbibid)
        strSQL &= " and i.upid=" & SqlText(upid)
        strSQL &= "  group by i.acqbibid,i.price,i.netprice,i.discount,"
        strSQL &= " bib.title ||' / '|| bib.author ,bib.isbn,bib.year,bib.edition,"
        strSQL &= " i.upid,uc.unitid,uc.budgetid,bib.repeatflag,pr.prioname,nvl(v.vdnameth,v.vdnameeng)"
        strSQL &= " ) item ,"

        ' This subquery is the alias bib in the outer query. Inside it, b is lib_acqbib, not a
        ' budget table.
        strSQL &= " (select i.acqitemid,b.acqbibid"
        strSQL &= " from lib_acqitem i,"
        strSQL &= " lib_acqbib b,"
        strSQL &= " lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai"
        strSQL &= " where i.acqbibid = b.acqbibid"
        strSQL &= " and a.apporid    = ai.apporid"
        strSQL &= " and a.apporid       =" & SqlText(docid)
        strSQL &= " and i.processid       = " & status
        strSQL &= " and i.acqbibid=" & SqlText(acqbibid)
        strSQL &= " and i.upid=" & SqlText(upid)
        strSQL &= " and ai.acqitemid = i.acqitemid) bib"
        ' If a title had two prices, item holds two rows, and each item row pairs with both of
        ' them.
        strSQL &= " where item.acqbibid = bib.acqbibid"

        ' The adapter runs on Q.Conn, the connection that OpenConn set up. It fills D directly, so
        ' no GetError check applies here.
        Dim ST As New OracleDataAdapter(strSQL, Q.Conn)
        ST.Fill(D)
        ' Unlike the GetRows-based methods, an empty result also returns Nothing, so callers
        ' cannot tell "no items" from a failure.
        If D.Rows.Count > 0 Then
          Return D
        Else
          Return Nothing
        End If
      End If
    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 21, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    Finally
      ' Runs on both the success and error paths, so the connection passed to OpenConn is closed
      ' even after a Return.
      If Conn IsNot Nothing Then
        Conn.Close()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Lists the titles in one approval order, with one row per title, price, unit policy, approval
  ''' flag and comment, and a qty count. apv filters order status the same way as in
  ''' QueryApproveDocument. APPROVEFLAG optionally filters the item approval flag.
  ''' </summary>
  Function QueryAcqiteminAPVDOC(ByVal docid As String, ByVal apv As Integer, Optional ByVal APPROVEFLAG As Integer = 99) As DataTable
    Dim C As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute

    Try
      If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

        strSQL = "select i.acqbibid,"
        strSQL &= " count(i.acqbibid) as qty,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author as itemtitle,"
        strSQL &= " bib.isbn,"
        strSQL &= " bib.year,"
        strSQL &= " bib.edition,i.price,i.netprice,i.discount,"
        ' The English branch prefers English priority and vendor names and falls back to Thai when
        ' they are null. The Thai branch reverses that preference.
        strSQL &= " uc.upid, uc.budgetid,uc.unitid, bib.repeatflag, bib.repeatnote,nvl(pr.prionameeng,pr.prioname) as prioname, nvl(v.vdnameeng,v.vdnameth) as vdname"
        ' approveflag and apvcomment are both selected and grouped. Items of the same title with
        ' different flags or comments therefore come back as separate rows, each with its own qty.
        strSQL &= ",i.approveflag,i.apvcomment"
        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,lib_acqbib bib,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= " lib_ptmember pt,lib_acqprio pr,lib_acqvendor v"
        strSQL &= " where(a.apporid = ai.apporid)"
        strSQL &= " and ai.acqitemid = i.acqitemid"
        strSQL &= " and i.upid       =uc.upid"
        strSQL &= " and uc.userid=pt.memberid"
        strSQL &= " and i.acqbibid        = bib.acqbibid"
        strSQL &= " and pr.prioid = bib.prioid"
        strSQL &= " and bib.publisherid = v.vdid"

        If apv <> 2 Then
          strSQL &= " and a.apporstatus=" & apv
        End If
        ' docid is always applied here. An empty docid therefore matches an apporid equal to the
        ' empty literal rather than listing every order.
        strSQL &= " and a.apporid=" & SqlText(docid)

        ' 99 is the default and means any approval flag. Any other value keeps only items with
        ' exactly that flag.
        If APPROVEFLAG <> 99 Then
          strSQL &= " and i.approveflag=" & APPROVEFLAG
        End If

        strSQL &= " group by i.acqbibid,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author ,"
        strSQL &= " bib.isbn,"
        strSQL &= " bib.year,"
        strSQL &= " bib.edition,i.price,i.netprice,i.discount,"
        strSQL &= " uc.upid,uc.budgetid,uc.unitid,bib.repeatflag, bib.repeatnote,nvl(pr.prionameeng,pr.prioname), nvl(v.vdnameeng,v.vdnameth)"
        strSQL &= ",i.approveflag,i.apvcomment"
        ' Rows are sorted by the title / author string.
        strSQL &= " order by bib.title ||' / '|| bib.author "
      Else

        strSQL = "select i.acqbibid,"
        strSQL &= " count(i.acqbibid) as qty,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author as itemtitle,"
        strSQL &= " bib.isbn,"
        strSQL &= " bib.year,"
        strSQL &= " bib.edition,i.price,i.netprice,i.discount,"
        strSQL &= " uc.upid, uc.budgetid,uc.unitid, bib.repeatflag, bib.repeatnote,pr.prioname, nvl(v.vdnameth,v.vdnameeng) as vdname"
        strSQL &= ",i.approveflag,i.apvcomment"
        strSQL &= " from lib_acqapproveorder a,"
        strSQL &= " lib_acqapporderitem ai,"
        strSQL &= " lib_acqitem i,lib_acqbib bib,"
        strSQL &= " lib_acqunitpolicy uc,"
        strSQL &= " lib_ptmember pt,lib_acqprio pr,lib_acqvendor v"
        strSQL &= " where(a.apporid = ai.apporid)"
        strSQL &= " and ai.acqitemid = i.acqitemid"
        strSQL &= " and i.upid       =uc.upid"
        strSQL &= " and uc.userid=pt.memberid"
        strSQL &= " and i.acqbibid        = bib.acqbibid"
        strSQL &= " and pr.prioid = bib.prioid"
        strSQL &= " and bib.publisherid = v.vdid"

        If apv <> 2 Then
          strSQL &= " and a.apporstatus=" & apv
        End If
        strSQL &= " and a.apporid=" & SqlText(docid)
        If APPROVEFLAG <> 99 Then
          strSQL &= " and i.approveflag=" & APPROVEFLAG
        End If
        strSQL &= " group by i.acqbibid,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author ,"
        strSQL &= " bib.isbn,"
        strSQL &= " bib.year,"
        strSQL &= " bib.edition,i.price,i.netprice,i.discount,"
        strSQL &= " uc.upid,uc.budgetid,uc.unitid,bib.repeatflag, bib.repeatnote,pr.prioname, nvl(v.vdnameth,v.vdnameeng)"
        strSQL &= ",i.approveflag,i.apvcomment"
        strSQL &= " order by bib.title ||' / '|| bib.author "
      End If

      ' On a database error the caller receives Nothing instead of a partial table.
      C = Q.GetRows(strSQL)
      If Q.GetError = "" Then
        Return C
      Else
        Return Nothing
      End If
    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 22, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function

  ''' <summary>
  ''' Produces the next approval order ID as a string. The first two characters are the last two
  ''' digits of the current budget year, followed by a sequence number. The sequence restarts at
  ''' 0001 when the highest existing ID belongs to a different year. It returns "" when no budget
  ''' year is available.
  ''' </summary>
  Function Gen_APVDOCID() As String
    Dim maxId As String = ""
    Dim budgetyear As String = ""
    Dim Q As New BelsaVik.Database.DbExecute
    Try
      ' nvl turns the MAX over an empty table into 0, so the first order ever falls into the else
      ' branch below and gets year & "0001".
      strSQL = "select nvl(max(apporid),0) from lib_acqapproveorder"
      maxId = Q.GetResult(strSQL)
      ' Gen_APVDOCID depends on Policy.QueryCurBudgetYear. An empty result skips ID generation
      ' entirely.
      budgetyear = objPolicy.QueryCurBudgetYear()
      If budgetyear <> "" Then
        ' This takes the third and fourth characters. A budget year of "1234" gives "34". A year
        ' shorter than four characters makes Substring throw, and the Catch then returns Nothing.
        budgetyear = budgetyear.Substring(2, 2)
        ' Given the highest ID 340017 and year "34", the ID becomes 340018.
        If Not IsDBNull(maxId) AndAlso CInt(maxId) > 0 Then
          maxId = CStr(CInt(maxId) + 1)
          ' This handles the year rollover. With highest ID 340017 and year "1235", the new value
          ' 340018 starts with "34", not "35", so the ID becomes 350001. If the sequence part ever
          ' passed 9999, the increment would carry into the year digits, and this check would then
          ' reset the ID.
          If Mid(maxId, 1, 2) <> budgetyear Then
            maxId = budgetyear & "0001"
          End If
        Else
          maxId = budgetyear & "0001"
        End If
        Return maxId
      Else
        ' Callers get an empty string here but Nothing after an exception, so both cases need
        ' handling.
        Return ""
      End If

    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 23, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function

  ''' <summary>
  ''' Counts items at one process status per unit policy in countunit. Each row also carries the
  ''' unit name with budget year, the approver's name, e-mail and office phone, and the budget, unit
  ''' and user ids. Budget and location filters use the same "" and "9999" meaning of all.
  ''' </summary>
  Public Function QueryAPVByBudget(ByVal status As String, ByVal budget As String, ByVal location As String) As DataTable
    Dim C As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute

    Try

      If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
        strSQL = "select i.upid,count(i.upid) as countunit"
        strSQL &= " ,u.unitnameeng || ' ' || b.year as unitnamethai"
        strSQL &= " ,f.prefixabbnameeng || pt.fnameeng || ' ' || pt.lnameeng as approver"
        strSQL &= " ,pt.email,pt.teloffice"
        strSQL &= " ,b.budgetid,u.unitid,uc.userid"
        strSQL &= " from lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqbudget b,"
        strSQL &= " lib_acqunit u,"
        strSQL &= " lib_ptmember pt,"
        strSQL &= " lib_acqunitpolicy uc"
        strSQL &= ",lib_prefix f"
        strSQL &= "  where  uc.userid      = pt.memberid"
        strSQL &= " and i.acqbibid        = bib.acqbibid"
        strSQL &= " and b.budgetid        = uc.budgetid"
        strSQL &= " and u.unitid          =uc.unitid"
        strSQL &= " and uc.upid           =i.upid"
        strSQL &= " and f.prefixid=pt.prefixid"
        ' status is a string here and is compared as a quoted literal, unlike the integer apv and
        ' status arguments of the other methods.
        strSQL &= " and i.processid       = " & SqlText(status)

        If budget <> "" And budget <> "9999" Then
          strSQL &= " and i.upid=" & SqlText(budget)
        End If
        If location <> "" And location <> "9999" Then
          strSQL &= " and i.locationid=" & SqlText(location)
        End If
        strSQL &= " and uc.userid=pt.memberid"
        ' The grouping keys determine one row per upid together with its unit, approver and
        ' contact details, and count(i.upid) is the number of items in that group.
        strSQL &= " group by i.upid"
        strSQL &= " ,u.unitnameeng || ' ' || b.year "
        strSQL &= " ,f.prefixabbnameeng || pt.fnameeng || ' ' || pt.lnameeng"
        strSQL &= " ,pt.email,pt.teloffice"
        strSQL &= " ,b.budgetid,u.unitid,uc.userid"

      Else

        strSQL = "select i.upid,count(i.upid) as countunit"
        strSQL &= " ,u.unitnamethai || ' ' || b.year as unitnamethai"
        strSQL &= " ,f.prefixabbnamethai || pt.fnamethai || ' ' || pt.lnamethai as approver"
        strSQL &= " ,pt.email,pt.teloffice"
        strSQL &= " ,b.budgetid,u.unitid,uc.userid"
        strSQL &= " from lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqbudget b,"
        strSQL &= " lib_acqunit u,"
        strSQL &= " lib_ptmember pt,"
        strSQL &= " lib_acqunitpolicy uc"
        strSQL &= " ,lib_prefix f"
        strSQL &= "  where  uc.userid      = pt.memberid"
        strSQL &= " and i.acqbibid        = bib.acqbibid"
        strSQL &= " and b.budgetid        = uc.budgetid"
        strSQL &= " and u.unitid          =uc.unitid"
        strSQL &= " and uc.upid           =i.upid"
        strSQL &= " and f.prefixid=pt.prefixid"
        strSQL &= " and i.processid       = " & SqlText(status)

        If budget <> "" And budget <> "9999" Then
          strSQL &= " and i.upid=" & SqlText(budget)
        End If
        If location <> "" And location <> "9999" Then
          strSQL &= " and i.locationid=" & SqlText(location)
        End If
        strSQL &= " and uc.userid=pt.memberid"
        strSQL &= " group by i.upid"
        strSQL &= " ,u.unitnamethai || ' ' || b.year "
        strSQL &= " ,f.prefixabbnamethai || pt.fnamethai || ' ' || pt.lnamethai"
        strSQL &= " ,pt.email,pt.teloffice"
        strSQL &= " ,b.budgetid,u.unitid,uc.userid"

      End If

      C = Q.GetRows(strSQL)
      If Q.GetError = "" Then
        Return C
      Else
        Return Nothing
      End If

    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 24, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function
  ''' <summary>
  ''' Lists the titles at one process status, optionally for one unit policy, with one row per title
  ''' and price combination. It left-joins each title's latest creation-history date and time, sorts
  ''' by the requested acqSort, and then marks each row complete or incomplete with an icon, a
  ''' Yes/No tooltip and a message.
  ''' </summary>
  Public Function QueryAPVResourceByBudget(ByVal status As String, ByVal upid As String, Optional ByVal order As acqSort = acqSort.Defaultvalue) As DataTable
    Dim C As New DataTable("AcqItem")
    Dim Q As New BelsaVik.Database.DbExecute

    Try

      If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
        ' Subquery a aggregates items per title. It keeps title and author as separate columns
        ' because the completeness checks below read them individually.
        strSQL = "select * from (select bib.acqbibid,count(bib.acqbibid) as qty,"
        strSQL &= "bib.title,bib.author,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author as itemtitle,bib.isbn,bib.year,bib.edition,"
        strSQL &= " u.unitnameeng as unitnamethai ,"
        strSQL &= " u.unitcode ,"
        strSQL &= " nvl(v.vdnameeng,v.vdnameth) as vdname,"
        strSQL &= "  p.pcsdetaileng as pcsdetailthai,"
        strSQL &= " pt.fnameeng"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnameeng as usersuggest ,"
        strSQL &= " uc.unitid,"
        ' pr.weight is selected for the default sort, which orders by priority weight and then by
        ' title.
        strSQL &= " uc.budgetid,bib.repeatflag,bib.repeatnote,i.price,i.netprice,i.discount,nvl(pr.prionameeng,pr.prioname) as prioname,pr.weight,nvl(t.acqtypeeng,t.acqtypedesc) as acqtypedesc"
        strSQL &= " from lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqbudget b,"
        strSQL &= " lib_acqunit u,"
        strSQL &= " lib_acqvendor v,"
        strSQL &= " lib_acqprocessstatus p,"
        strSQL &= " lib_ptmember pt,lib_ptuser u,"
        strSQL &= " lib_acqunitpolicy uc"
        strSQL &= " ,lib_acqprio pr"
        strSQL &= ",lib_acqtype t"
        strSQL &= " where(bib.publisherid = v.vdid)"
        strSQL &= " and i.processid       = p.pcsid"
        strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
        strSQL &= " and i.acqbibid        = bib.acqbibid"
        strSQL &= " and b.budgetid        = uc.budgetid"
        strSQL &= " and u.unitid          =uc.unitid"
        strSQL &= " and uc.upid           =i.upid"
        strSQL &= " and pr.prioid = bib.prioid"
        strSQL &= " and i.processid      = " & SqlText(status)
        ' An empty upid lists the matching titles across all unit policies.
        If upid <> "" Then
          strSQL &= " and i.upid  = " & SqlText(upid)
        End If
        strSQL &= " and i.acqtypeid=t.acqtypeid"
        strSQL &= " group by bib.acqbibid,bib.title,bib.author,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author,"
        strSQL &= " u.unitnameeng,"
        strSQL &= " u.unitcode,"
        strSQL &= "  nvl(v.vdnameeng, v.vdnameth),"
        strSQL &= " p.pcsdetaileng,"
        strSQL &= " pt.fnameeng"
        strSQL &= "  || ' '"
        strSQL &= " || pt.lnameeng ,bib.isbn,bib.year,bib.edition,"
        strSQL &= " uc.unitid,"
        strSQL &= " uc.budgetid,bib.repeatflag,bib.repeatnote,i.price,i.netprice,i.discount,nvl(pr.prionameeng,pr.prioname),pr.weight,nvl(t.acqtypeeng,t.acqtypedesc)"
        ' The outer ORDER BY below decides the final order. The ordering inside this subquery does
        ' not carry through the join.
        strSQL &= " order by bib.title ||' / '|| bib.author )a"
        strSQL &= " left join  "
        ' The latest time is taken from the same history row as the latest date.
        strSQL &= " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
        strSQL &= " where  i.acqitemid=h.acqitemid"
        ' Only history rows whose CRTYPEID is 1 or 2 count. substr(..., 9) drops the first eight
        ' characters of the date-and-time concatenation, which yields the time only when
        ' createdate is eight characters long. Titles with no such history keep null createdate
        ' and createtime through the left join.
        strSQL &= " and h.CRTYPEID in (1,2) group by i.acqbibid"
        strSQL &= " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by "
        ' Each handled acqSort value appends its own sort keys after the trailing "order by".
        Select Case order
          Case acqSort.Defaultvalue
            strSQL &= " a.weight ,  a.title"
          Case acqSort.titleauthor
            strSQL &= " a.title"
          Case acqSort.actdate
            strSQL &= " createdate ,  createtime"
          Case acqSort.publisher
            strSQL &= " a.vdname"
        End Select

      Else
        ' The Thai branch selects Thai unit, status and member names and Thai-first vendor names.
        ' Its filters, join and sort handling are the same as the English branch.
        strSQL = "select * from (select bib.acqbibid,count(bib.acqbibid) as qty,"
        strSQL &= "bib.title,bib.author,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author as itemtitle,bib.isbn,bib.year,bib.edition,"
        strSQL &= " u.unitnamethai ,"
        strSQL &= " u.unitcode ,"
        strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,"
        strSQL &= "  p.pcsdetailthai,"
        strSQL &= " pt.fnamethai"
        strSQL &= " || ' '"
        strSQL &= " || pt.lnamethai as usersuggest ,"
        strSQL &= " uc.unitid,"
        strSQL &= " uc.budgetid,bib.repeatflag,bib.repeatnote,i.price,i.netprice,i.discount,pr.prioname,pr.weight,t.acqtypedesc"
        strSQL &= " from lib_acqitem i,"
        strSQL &= " lib_acqbib bib,"
        strSQL &= " lib_acqbudget b,"
        strSQL &= " lib_acqunit u,"
        strSQL &= " lib_acqvendor v,"
        strSQL &= " lib_acqprocessstatus p,"
        strSQL &= " lib_ptmember pt,lib_ptuser u,"
        strSQL &= " lib_acqunitpolicy uc"
        strSQL &= " ,lib_acqprio pr"
        strSQL &= ",lib_acqtype t"
        strSQL &= " where(bib.publisherid = v.vdid)"
        strSQL &= " and i.processid       = p.pcsid"
        strSQL &= " and bib.patronid      = pt.memberid and u.memberid= pt.memberid"
        strSQL &= " and i.acqbibid        = bib.acqbibid"
        strSQL &= " and b.budgetid        = uc.budgetid"
        strSQL &= " and u.unitid          =uc.unitid"
        strSQL &= " and uc.upid           =i.upid"
        strSQL &= " and pr.prioid = bib.prioid"
        strSQL &= " and i.processid      = " & SqlText(status)
        If upid <> "" Then
          strSQL &= " and i.upid  = " & SqlText(upid)
        End If
        strSQL &= " and i.acqtypeid=t.acqtypeid"
        strSQL &= " group by bib.acqbibid,bib.title,bib.author,"
        strSQL &= " bib.title"
        strSQL &= " ||' / '"
        strSQL &= " || bib.author,"
        strSQL &= " u.unitnamethai,"
        strSQL &= " u.unitcode,"
        strSQL &= "  nvl(v.vdnameth, v.vdnameeng),"
        strSQL &= " p.pcsdetailthai,"
        strSQL &= " pt.fnamethai"
        strSQL &= "  || ' '"
        strSQL &= " || pt.lnamethai ,bib.isbn,bib.year,bib.edition,"
        strSQL &= " uc.unitid,"
        strSQL &= " uc.budgetid,bib.repeatflag,bib.repeatnote,i.price,i.netprice,i.discount,pr.prioname,pr.weight,t.acqtypedesc"
        strSQL &= " order by bib.title ||' / '|| bib.author )a"
        strSQL &= " left join  "
        strSQL &= " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
        strSQL &= " where  i.acqitemid=h.acqitemid"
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
            strSQL &= " a.vdname"
        End Select
      End If

      C = Q.GetRows(strSQL)
      If Q.GetError = "" Then
        ' The three columns feed a grid: Complete holds a bitmap icon, ToolTip holds Yes or No,
        ' and CompleteComment holds a message naming the first problem found.
        C.Columns.Add("Complete", GetType(System.Drawing.Bitmap))
        C.Columns.Add("ToolTip", GetType(System.String))
        C.Columns.Add("CompleteComment", GetType(System.String))
        Dim Check As String = ""
        With C
          For i As Integer = 0 To .Rows.Count - 1
            ' The checks run in a fixed order: title, author, ISBN presence, ISBN length, edition,
            ' year, vendor, price. Only the first failing check sets the message, so a row missing
            ' both title and year reports only the title.
            If .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่ระบุชื่อเรื่อง"
            ElseIf .Rows(i)("AUTHOR").ToString.Trim.Length = 0 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่ระบุชื่อผู้แต่ง"
            ' The ISBN checks do not trim, so an ISBN of spaces passes the presence check and is
            ' then judged by its raw length.
            ElseIf .Rows(i)("ISBN").ToString.Length = 0 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่ระบุ ISBN"
            ' Only lengths 10 and 13 are accepted. For example, "12345" (length 5) is flagged as
            ' an ISBN error, while any 13-character value passes whatever its characters are.
            ElseIf .Rows(i)("ISBN").ToString.Length <> 0 And .Rows(i)("ISBN").ToString.Length <> 10 And .Rows(i)("ISBN").ToString.Length <> 13 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ISBN ผิดพลาด"
            ElseIf .Rows(i)("EDITION").ToString.Trim.Length = 0 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่ระบุครั้งที่พิมพ์"
            ElseIf .Rows(i)("YEAR").ToString.Trim.Length = 0 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่ระบุปีที่พิมพ์"
            ElseIf .Rows(i)("VDNAME").ToString.Trim.Length = 0 Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่ระบุสำนักพิมพ์"
            ' Price is compared as text, so only a value whose string form is exactly "0" is
            ' flagged. A null price converts to an empty string and passes.
            ElseIf .Rows(i)("price").ToString = "0" Then
              .Rows(i)("Complete") = My.Resources.Incomplete16
              .Rows(i)("ToolTip") = "No"
              Check = "-ไม่มีข้อมูลราคา"
            Else
              .Rows(i)("Complete") = My.Resources.Complete16
              .Rows(i)("ToolTip") = "Yes"
              Check = ""
            End If
            ' Every row gets a CompleteComment value, either empty or the message of its first
            ' failing check.
            .Rows(i)("CompleteComment") = Check
          Next

        End With
        Return C
      Else
        Return Nothing
      End If

    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 25, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function

  ''' <summary>
  ''' Returns one row per acquisition item of a single title at one process status, optionally
  ''' within one unit policy. Each item row carries that title's aggregated qty and its descriptive
  ''' columns. Names come from the Thai columns whatever the culture setting.
  ''' </summary>
  Public Function QueryBIBandITEM(ByVal status As String, ByVal upid As String, ByVal acqbibid As String) As DataTable
    Dim C As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute

    Try
      ' Subquery a groups the items by title and price with a count. Subquery item lists the
      ' individual acqitemid values, and joining them on acqbibid repeats the aggregate on each
      ' item row.
      strSQL = "select  * from"
      strSQL &= " (select bib.acqbibid,count(i.acqitemid) as qty,bib.title,bib.author,"
      strSQL &= " bib.title ||' / '|| bib.author as itemtitle,"
      strSQL &= "  bib.isbn,bib.year,bib.edition,u.unitnamethai ,u.unitcode ,"
      strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,"
      strSQL &= " p.pcsdetailthai,"
      strSQL &= " pt.fnamethai || ' '|| pt.lnamethai as usersuggest ,"
      strSQL &= " uc.unitid,uc.budgetid,bib.repeatflag,i.price,pr.prioname"
      strSQL &= " from lib_acqitem i,"
      strSQL &= " lib_acqbib bib,"
      strSQL &= " lib_acqbudget b,"
      strSQL &= " lib_acqunit u,"
      strSQL &= " lib_acqvendor v,"
      strSQL &= " lib_acqprocessstatus p,"
      strSQL &= " lib_ptmember pt,"
      strSQL &= " lib_acqunitpolicy uc ,"
      strSQL &= " lib_acqprio pr"
      strSQL &= " where bib.publisherid = v.vdid"
      strSQL &= " and i.processid       = p.pcsid"
      strSQL &= " and bib.patronid      = pt.memberid"
      strSQL &= " and i.acqbibid        = bib.acqbibid"
      strSQL &= " and b.budgetid        = uc.budgetid"
      strSQL &= " and u.unitid          =uc.unitid"
      strSQL &= " and uc.upid           =i.upid"
      strSQL &= " and pr.prioid         = bib.prioid"
      strSQL &= " and i.processid       = " & SqlText(status)
      If upid <> "" Then
        strSQL &= " and i.upid            = " & SqlText(upid)
      End If
      strSQL &= " and i.acqbibid=" & SqlText(acqbibid)
      strSQL &= " group by bib.acqbibid,"
      strSQL &= " bib.title,"
      strSQL &= " bib.author,"
      strSQL &= " bib.title ||' / '|| bib.author,"
      strSQL &= "  bib.isbn,bib.year,bib.edition,u.unitnamethai ,u.unitcode ,"
      strSQL &= " nvl(v.vdnameth,v.vdnameeng),"
      strSQL &= " p.pcsdetailthai,"
      strSQL &= " pt.fnamethai || ' '|| pt.lnamethai  ,"
      strSQL &= " uc.unitid,uc.budgetid,bib.repeatflag,i.price,pr.prioname ) a,"
      ' The status, upid and title filters repeat those of subquery a. Keep them in step, or the
      ' qty will not match the listed items.
      strSQL &= " ( select i.acqitemid,b.acqbibid"
      strSQL &= "  from lib_acqitem i,"
      strSQL &= " lib_acqbib b"
      strSQL &= " where i.processid       = " & SqlText(status)
      If upid <> "" Then
        strSQL &= " and i.upid            = " & SqlText(upid)
      End If
      strSQL &= " and i.acqbibid=" & SqlText(acqbibid)
      strSQL &= " and i.acqbibid    =b.acqbibid) item"
      ' If a title has items at two prices, a holds two rows and each item row pairs with both.
      strSQL &= " where a.acqbibid=item.acqbibid"

      C = Q.GetRows(strSQL)
      If Q.GetError = "" Then
        Return C
      Else
        Return Nothing
      End If

    Catch ex As Exception

      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 26, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Function

  ''' <summary>
  ''' Returns the budget figures of one approval order: upid, amount, balance and balancetemp, with
  ''' the unit names, unit code and budget year. Returns Nothing when nothing matches.
  ''' </summary>
  Function QueryBudgetForApproveDoc(ByVal docid As String) As DataTable
    Dim C As New DataTable
    Dim Q As New BelsaVik.Database.DbExecute

    Try
      ' The joins through the order's items serve only to reach the unit and budget year. Without
      ' grouping, they would repeat the same figures once per item.
      strSQL = "select a.apporid,a.upid,a.amount,a.balance,a.balancetemp,u.unitnamethai, u.unitnameeng, u.unitcode,b.year"
      strSQL &= " from lib_acqapproveorder a,lib_acqapporderitem ai,"
      strSQL &= " lib_acqitem i,lib_acqbib bib,lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b"
      strSQL &= " where a.apporid = ai.apporid"
      strSQL &= " and ai.acqitemid    = i.acqitemid"
      strSQL &= " and i.upid          =uc.upid"
      strSQL &= " and i.acqbibid      = bib.acqbibid"
      strSQL &= " and uc.unitid=u.unitid"
      strSQL &= " and uc.budgetid=b.budgetid"
      strSQL &= " and a.apporid       = " & SqlText(docid)
      ' Grouping on every selected column collapses the item rows. There is one row per distinct
      ' unit and budget-year combination reached through the order's items.
      strSQL &= " group by a.apporid,"
      strSQL &= " a.upid,"
      strSQL &= " a.amount,"
      strSQL &= " a.balance,"
      strSQL &= " a.balancetemp ,"
      strSQL &= " u.unitnamethai,u.unitnameeng,u.unitcode,b.year"

      C = Q.GetRows(strSQL)
      ' This method does not consult GetError. It treats a null table and an empty table the same
      ' way and returns Nothing for both.
      If C Is Nothing OrElse C.Rows.Count = 0 Then
        Return Nothing
      Else
        Return C
      End If

    Catch ex As Exception
      MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 27, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      ' Unlike the other methods, it returns Nothing explicitly after showing code 06.formId.27.1.
      Return Nothing
    End Try
  End Function
End Class
