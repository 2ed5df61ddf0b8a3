' Builds SQL text for purchase orders in the acquisition module, runs it through DbExecute and
' hands the results back as DataTables, plus one method that works out the next order ID. Each
' query method writes its statement into the shared strSQL field and calls GetRows. It returns the
' table only when GetError is empty and returns Nothing otherwise. Numeric IDs from callers go
' through ToSqlNumber before they are joined into the text. When SysCulture is "en", nvl puts the
' English vendor, priority or unit name first, and several queries left-join the newest
' creation-history entry per bib so results can be sorted by activity date.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports Acquisition.GlobalVar

Public Class PO
    ''' <summary>
    ''' Shared by every method: each call overwrites it with its own statement, so after a call it
    ''' holds the last SQL built, and one instance cannot run two queries at the same time.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Used only by GenPODOCID to read the current budget year.
    ''' </summary>
    Private objPolicy As Policy = New Policy
    ''' <summary>
    ''' Used only by QueryOrderDoc to format the server date when the culture is not "en".
    ''' </summary>
    Private objClass As AcqClass = New AcqClass
    ''' <summary>
    ''' Goes into the error code shown in each method's message box, between the fixed prefix and
    ''' the per-method number.
    ''' </summary>
    Private formId As Integer = _AcqSQL

    ''' <summary>
    ''' Checks that a caller-supplied ID is a plain number before it is joined into SQL, and returns
    ''' it in invariant form. Leading and trailing spaces, a leading sign and one decimal point are
    ''' accepted, so " 12 " gives "12" and "-5" gives "-5". Decimal keeps the scale, so "3.50" stays
    ''' "3.50". Thousands separators and exponents are rejected, so "1,000" throws.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        Dim number As Decimal
        If Not Decimal.TryParse(value, System.Globalization.NumberStyles.Integer Or System.Globalization.NumberStyles.AllowDecimalPoint, _
                                System.Globalization.CultureInfo.InvariantCulture, number) Then
            ' The ArgumentException reaches the caller's own Catch, which shows the message box;
            ' the query is not run and the method returns Nothing.
            Throw New ArgumentException("Invalid numeric value: " & value)
        End If
        Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Works out the next order ID as a two-digit budget-year prefix followed by a running number.
    ''' It reads the highest existing orderid, adds one, and restarts at prefix &amp; "0001" when
    ''' the result no longer starts with the current prefix. On any exception it shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Function GenPODOCID() As String
        Dim seq_str As String = ""
        Dim curyear As String = ""
        Dim db As DbExecute = New DbExecute

        Try
            ' nvl turns an empty table into 0, so the query gives "0" when there are no orders
            ' yet, and that takes the "0001" branch below.
            strSQL = "select nvl(max(orderid),0) from lib_acqorder"
            seq_str = db.GetResult(strSQL)

            curyear = objPolicy.QueryCurBudgetYear

            If curyear <> "" Then
                ' Keeps the third and fourth characters of the year string; a year string shorter
                ' than four characters throws here and ends in the Catch.
                curyear = curyear.Substring(2, 2)

                ' CInt throws on a non-numeric result, which also ends in the Catch instead of
                ' producing an ID.
                If Not IsDBNull(seq_str) AndAlso CInt(seq_str) > 0 Then
                    ' Example with prefix "42": a maximum of 420017 becomes "420018", and the
                    ' prefix check passes.
                    seq_str = CInt(seq_str) + 1

                    ' Example with prefix "42": a maximum of 410250 becomes "410251". It starts
                    ' with "41", so numbering restarts at "420001" for the new year.
                    If Mid(seq_str, 1, 2) <> curyear Then
                        seq_str = curyear & "0001"
                    End If
                Else
                    seq_str = curyear & "0001"
                End If

                ' Assigning to the function name sets the return value; an empty year skips this
                ' and returns "" instead.
                GenPODOCID = seq_str
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 79 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''query itemlist by vdid
    Public Function QueryAcqitemByVDIDnGroup(ByVal status As Integer, ByVal vdid As String, _
                                             ByVal type As String, ByVal location As String, Optional ByVal order As acqSort = acqSort.Defaultvalue) As DataTable
        Dim acqitemlm As DataTable = New DataTable
        Dim db As DbExecute = New DbExecute

        Try

            ' Vendor summary: the count is the number of items per vendor, and the grouped name
            ' expression must match the selected one for the group by to work.
            If type = "vd" Then
                ' The two branches differ only in which name column nvl tries first, so a vendor
                ' with no English name still shows its Thai name, and the reverse.
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    strSQL = "select v.vdid,"
                    strSQL += "   count(v.vdid) as quantity,"
                    strSQL += "   nvl(v.vdnameeng,v.vdnameth) as vdname "
                    strSQL += "  from lib_acqitem i,"
                    strSQL += "   lib_acqvendor v,"
                    strSQL += "  lib_acqbib bib"
                    ' The bib table is joined but none of its columns are selected here, so it
                    ' only limits the count to items whose acqbibid has a bib row.
                    strSQL += "  where(i.acqbibid = bib.acqbibid)"
                    strSQL += "  and i.vdid       =v.vdid"
                    strSQL += "  and i.processid  = " & status

                    ' "9999" works as an "all vendors" value, in the same way as an empty string.
                    If vdid <> "" And vdid <> "9999" Then
                        strSQL += " and i.vdid=" & ToSqlNumber(vdid)
                    End If

                    If location <> "" And location <> "9999" Then
                        strSQL += " and i.locationid=" & ToSqlNumber(location)
                    End If

                    strSQL += "  group by v.vdid,"
                    strSQL += "  nvl(v.vdnameeng,v.vdnameth)"
                Else
                    strSQL = "select v.vdid,"
                    strSQL += "   count(v.vdid) as quantity,"
                    strSQL += "   nvl(v.vdnameth,v.vdnameeng) as vdname "
                    strSQL += "  from lib_acqitem i,"
                    strSQL += "   lib_acqvendor v,"
                    strSQL += "  lib_acqbib bib"
                    strSQL += "  where(i.acqbibid = bib.acqbibid)"
                    strSQL += "  and i.vdid       =v.vdid"
                    strSQL += "  and i.processid  = " & status

                    If vdid <> "" And vdid <> "9999" Then
                        strSQL += " and i.vdid=" & ToSqlNumber(vdid)
                    End If

                    If location <> "" And location <> "9999" Then
                        strSQL += " and i.locationid=" & ToSqlNumber(location)
                    End If

                    strSQL += "  group by v.vdid,"
                    strSQL += "  nvl(v.vdnameth, v.vdnameeng)"
                End If
            Else
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    ' Per-bib list: grouping by price, netprice and discount as well as bib means
                    ' one title bought at two prices gives two rows, each with its own quantity.
                    strSQL = "select * from (select i.vdid,"
                    strSQL += "  count(i.acqitemid) as quantity,bib.acqbibid,"
                    ' The publisher name comes from the vendor table through bib.publisherid,
                    ' using the same name order as the vendor name.
                    strSQL += " nvl(v.vdnameeng,v.vdnameth) as vdname,(select nvl(p.vdnameeng,p.vdnameth) from lib_acqvendor p where p.vdid=bib.publisherid) as publisher"
                    strSQL += " ,bib.title"
                    strSQL += " ||' / '"
                    strSQL += " || bib.author as itemtitle,bib.title,"
                    strSQL += " bib.isbn,"
                    strSQL += " bib.year,"
                    strSQL += " bib.edition"
                    strSQL += ",i.price,i.netprice,i.discount"
                    strSQL += " from"
                    strSQL += " lib_acqitem i,"
                    strSQL += " lib_acqvendor v,"
                    strSQL += " lib_acqbib bib"
                    strSQL += " where i.acqbibid = bib.acqbibid"
                    strSQL += " and i.vdid=v.vdid"
                    strSQL += " and i.processid= " & status

                    ' Unlike the vendor summary, "9999" is not treated as "all" here; any
                    ' non-empty vdid becomes a filter.
                    If vdid <> "" Then
                        strSQL += " and i.vdid=" & ToSqlNumber(vdid)
                    End If

                    strSQL += " group by i.vdid"
                    strSQL += " ,bib.acqbibid,"
                    strSQL += " nvl(v.vdnameeng,v.vdnameth),bib.publisherid"
                    strSQL += " ,bib.title"
                    strSQL += " ||' / '"
                    strSQL += " || bib.author,bib.title,"
                    strSQL += " bib.isbn,"
                    strSQL += " bib.year,"
                    strSQL += " bib.edition"
                    strSQL += ",i.price,i.netprice,i.discount"

                    strSQL += " order by "
                    strSQL += " bib.title"
                    strSQL += " ||' / '"

                    strSQL += " || bib.author)a"

                    strSQL += " left join  "
                    ' For each bib, takes the latest creation date among history rows with
                    ' CRTYPEID 1 or 2. createtime is the text from position 9 of the greatest
                    ' date-and-time concatenation, so it is the time paired with the latest
                    ' combined value when dates are eight characters wide.
                    strSQL += " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                    strSQL += " where  i.acqitemid=h.acqitemid"
                    strSQL += " and h.CRTYPEID in (1,2) group by i.acqbibid"
                    ' A left join keeps bibs that have no matching history row; their createdate
                    ' and createtime come back null.
                    strSQL += " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by "
                    ' Default and title/author both sort by title; actdate sorts by the history
                    ' date and then time; publisher sorts by the publisher name from the subquery.
                    Select Case order
                        Case acqSort.Defaultvalue
                            strSQL += " a.title"
                        Case acqSort.titleauthor
                            strSQL += " a.title"
                        Case acqSort.actdate
                            strSQL += " createdate ,  createtime"
                        Case acqSort.publisher
                            strSQL += " a.publisher"
                    End Select
                Else
                    strSQL = "select * from (select i.vdid,"
                    strSQL += "  count(i.acqitemid) as quantity,bib.acqbibid,"
                    strSQL += " nvl(v.vdnameth,v.vdnameeng) as vdname,(select nvl(p.vdnameth,p.vdnameeng) from lib_acqvendor p where p.vdid=bib.publisherid) as publisher"
                    strSQL += " ,bib.title"
                    strSQL += " ||' / '"
                    strSQL += " || bib.author as itemtitle,bib.title,"
                    strSQL += " bib.isbn,"
                    strSQL += " bib.year,"
                    strSQL += " bib.edition"
                    strSQL += ",i.price,i.netprice,i.discount"
                    strSQL += " from"
                    strSQL += " lib_acqitem i,"
                    strSQL += " lib_acqvendor v,"
                    strSQL += " lib_acqbib bib"
                    strSQL += " where i.acqbibid = bib.acqbibid"
                    strSQL += " and i.vdid=v.vdid"
                    strSQL += " and i.processid= " & status

                    If vdid <> "" Then
                        strSQL += " and i.vdid=" & ToSqlNumber(vdid)
                    End If

                    strSQL += " group by i.vdid"
                    strSQL += " ,bib.acqbibid,"
                    strSQL += " nvl(v.vdnameth, v.vdnameeng),bib.publisherid"
                    strSQL += " ,bib.title"
                    strSQL += " ||' / '"
                    strSQL += " || bib.author,bib.title,"
                    strSQL += " bib.isbn,"
                    strSQL += " bib.year,"
                    strSQL += " bib.edition"
                    strSQL += ",i.price,i.netprice,i.discount"

                    strSQL += " order by "
                    strSQL += " bib.title"
                    strSQL += " ||' / '"

                    strSQL += " || bib.author) a"

                    strSQL += " left join  "
                    strSQL += " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                    strSQL += " where  i.acqitemid=h.acqitemid"
                    strSQL += " and h.CRTYPEID in (1,2) group by i.acqbibid"
                    strSQL += " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by "
                    Select Case order
                        Case acqSort.Defaultvalue
                            strSQL += "  a.title"
                        Case acqSort.titleauthor
                            strSQL += " a.title"
                        Case acqSort.actdate
                            strSQL += " createdate ,  createtime"
                        Case acqSort.publisher
                            strSQL += " a.publisher"
                    End Select
                End If
            End If

            ' GetRows runs the statement; the table is returned only when DbExecute reports no
            ' error text.
            acqitemlm = db.GetRows(strSQL)

            If db.GetError = "" Then
                Return acqitemlm
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' The error code includes this method's own number; after the message the function
            ' returns Nothing.
            MessageBox.Show("06" & "." & formId & "." & 80 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Lists each single item of one bib for a vendor and status, paired with that bib's
    ''' price-group summary row. Each returned row therefore carries an acqitemid together with the
    ''' group quantity, title and prices. vdid and acqbibid are both required, because ToSqlNumber
    ''' throws on an empty string.
    ''' </summary>
    Public Function QueryItemnBibPO(ByVal status As Integer, ByVal vdid As String, _
                                    ByVal acqbibid As String) As DataTable
        Dim acqitemlm As DataTable = New DataTable
        Dim db As DbExecute = New DbExecute
        Try
            strSQL = "select * from"
            ' Subquery a is the same per-bib, per-price grouping as the list query, narrowed to
            ' one vendor but not yet to one bib.
            strSQL += " (select i.vdid,"
            strSQL += " count(i.acqitemid) as quantity,"
            strSQL += " bib.acqbibid,"
            strSQL += " nvl(v.vdnameth,v.vdnameeng) as vdname ,"
            strSQL += " bib.title"
            strSQL += " ||' / '"
            strSQL += " || bib.author as itemtitle,"
            strSQL += " bib.isbn,"
            strSQL += " bib.year,"
            strSQL += " bib.edition,"
            strSQL += " i.price,"
            strSQL += " i.netprice,"
            strSQL += " i.discount"
            strSQL += " from lib_acqitem i,"
            strSQL += " lib_acqvendor v,"
            strSQL += " lib_acqbib bib"
            strSQL += " where(i.acqbibid = bib.acqbibid)"
            strSQL += " and i.vdid       =v.vdid"
            strSQL += " and i.processid  = " & status
            strSQL += " and i.vdid       =" & ToSqlNumber(vdid)
            strSQL += " group by i.vdid,"
            strSQL += " bib.acqbibid,"
            strSQL += " nvl(v.vdnameth, v.vdnameeng),"
            strSQL += " bib.title"
            strSQL += " ||' / '"
            strSQL += " || bib.author,"
            strSQL += " bib.isbn,"
            strSQL += " bib.year,"
            strSQL += " bib.edition,"
            strSQL += " i.price,"
            strSQL += " i.netprice,"
            strSQL += " i.discount"
            strSQL += " ) a,"
            ' Subquery b gives one row per item of the requested bib, vendor and status; joining
            ' it to a on acqbibid leaves only the requested bib's groups.
            strSQL += " (select i.acqitemid,"
            strSQL += " b.acqbibid"
            strSQL += " from lib_acqitem i,"
            strSQL += " lib_acqbib b"
            strSQL += " where i.processid = " & status
            strSQL += " and i.acqbibid    = " & ToSqlNumber(acqbibid)
            strSQL += " and i.vdid       =" & ToSqlNumber(vdid)
            strSQL += " and i.acqbibid    =b.acqbibid"
            strSQL += " ) b"
            ' An item is paired only with the price group that matches its own price, net price
            ' and discount.
            strSQL += " where a.acqbibid=b.acqbibid"
            ' decode counts two nulls as equal, unlike "=", so an item with no discount still
            ' matches a group whose discount is null. Without this check, every item would be
            ' paired with every price group of the bib.
            strSQL += " and exists (select 1 from lib_acqitem x where x.acqitemid=b.acqitemid and decode(x.price,a.price,1,0)=1 and decode(x.netprice,a.netprice,1,0)=1 and decode(x.discount,a.discount,1,0)=1)"

            acqitemlm = db.GetRows(strSQL)

            If db.GetError = "" Then
                Return acqitemlm
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 81 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Gathers everything needed to print one order document: grouped order lines with bib,
    ''' priority, vendor and vendor contact fields, plus the document template chosen by
    ''' abbreviation, doctype and the configured location. It then adds display columns for the
    ''' server date, the formatted order total and the total quantity.
    ''' </summary>
    Public Function QueryOrderDoc(ByVal docid As String, ByVal docname As String, ByVal type As Integer, ByVal order As acqSort) As DataTable
        Dim tmpdt As DataTable = New DataTable
        Dim db As DbExecute = New DbExecute
        Dim dt As DataTable
        Dim sum As Integer
        Dim row As Integer
        Dim i As Integer
        Try
            strSQL = "select * from ( select i.acqbibid,"
            strSQL += " count(i.acqbibid) as qty,"
            strSQL += "  bib.title"
            strSQL += " ||' / '"
            strSQL += " || bib.author as itemtitle,"
            strSQL += " bib.isbn,"
            strSQL += " bib.year,"
            strSQL += " bib.edition,bib.title,"
            strSQL += " i.price,i.netprice,i.discount,"
            strSQL += " bib.repeatflag,(select nvl(p.vdnameth,p.vdnameeng) from lib_acqvendor p where p.vdid=bib.publisherid) as publisher,"
            strSQL += " pr.prioname,pr.weight,"
            strSQL += " nvl(v.vdnameth,v.vdnameeng) as vdname,v.vdmail,"
            strSQL += " bib.patronid,"
            strSQL += " a.orderid,"
            strSQL += " a.ordernumber,"
            strSQL += " d.tel,"
            strSQL += " d.subject,"
            strSQL += " d.patron,"
            strSQL += " d.locationid,"
            strSQL += " d.footer,"
            strSQL += " d.fax,"
            strSQL += " d.doctype,"
            strSQL += " d.docname,"
            strSQL += " d.docid,"
            strSQL += " d.body, a.totalmoney,d.position"
            strSQL += " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson,v.vdid"
            strSQL += " from lib_acqorder a,"
            strSQL += " lib_acqorderitem ai,"
            strSQL += "  lib_acqitem i,"
            strSQL += " lib_acqbib bib,"
            strSQL += "  lib_acqprio pr,"
            strSQL += "  lib_acqvendor v,"
            ' The template table has no join to the order, so its fields are repeated on every
            ' line; if more than one template matches the filters, every line appears once per
            ' template.
            strSQL += " lib_acqdocumenttemplate d"
            strSQL += " where(a.orderid = ai.orderid)"
            strSQL += " and ai.acqitemid    = i.acqitemid"
            strSQL += " and i.acqbibid      = bib.acqbibid"
            strSQL += " and pr.prioid       = bib.prioid"
            strSQL += " and i.vdid = v.vdid"
            strSQL += " and a.orderid       = " & ToSqlNumber(docid)
            ' Single quotes in the abbreviation are doubled so the value stays inside the SQL
            ' string literal.
            strSQL += " and d.docabb         ='" & Replace(docname, "'", "''") & "'"
            strSQL += " and d.locationid=" & LibConfig.LocationID
            strSQL += " and d.doctype=" & type
            strSQL += " group by i.acqbibid,"
            strSQL += " bib.title"
            strSQL += "  ||' / '"
            strSQL += "  || bib.author,"
            strSQL += "  bib.isbn,"
            strSQL += "  bib.year,"
            strSQL += "  bib.edition,bib.title,"
            strSQL += "  i.price,i.netprice,i.discount,"
            strSQL += "  bib.repeatflag,bib.publisherid,"
            strSQL += "  pr.prioname,pr.weight,"
            strSQL += "  nvl(v.vdnameth, v.vdnameeng),v.vdmail,"
            strSQL += "  bib.patronid,"
            strSQL += "  a.orderid,"
            strSQL += " a.ordernumber,"
            strSQL += " d.tel,"
            strSQL += "  d.subject,"
            strSQL += " d.patron,"
            strSQL += "  d.locationid,"
            strSQL += " d.footer,"
            strSQL += " d.fax,"
            strSQL += " d.doctype,"
            strSQL += "  d.docname,"
            strSQL += "  d.docid,"
            strSQL += "   d.body, a.totalmoney,d.position"
            strSQL += " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson,v.vdid"
            strSQL += "  order by  itemtitle ) a"
            strSQL += " left join  "
            strSQL += " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
            strSQL += " where  i.acqitemid=h.acqitemid"
            strSQL += " and h.CRTYPEID in (1,2) group by i.acqbibid"
            strSQL += " order by i.acqbibid) b  On a.acqbibid=b.acqbibid order by "
            Select Case order
                Case acqSort.Defaultvalue
                    ' In this query the default sort puts the priority weight first and then the
                    ' title.
                    strSQL += "  a.weight,a.title"
                Case acqSort.titleauthor
                    strSQL += " a.title"
                Case acqSort.actdate
                    strSQL += " createdate ,  createtime"
                Case acqSort.publisher
                    strSQL += " a.publisher"
            End Select
            tmpdt = db.GetRows(strSQL)
            If db.GetError = "" Then
                ' The columns are added even when no rows came back, so callers always see the
                ' same schema.
                tmpdt.Columns.Add("serverdate", GetType(String))
                tmpdt.Columns.Add("total", GetType(String))
                tmpdt.Columns.Add("sumqty", GetType(Double))
                If tmpdt.Rows.Count > 0 Then
                    With tmpdt
                        ' dt points at the same table as tmpdt, so the writes below change the
                        ' returned table; setting dt to Nothing afterwards only drops that
                        ' reference.
                        dt = tmpdt
                        sum = 0
                        row = tmpdt.Rows.Count - 1
                        For i = 0 To row
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                ' The server date is fetched again for every row and written in
                                ' short form when the culture is "en", otherwise as a long date
                                ' via objClass.
                                dt.Rows(i)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                dt.Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If

                            ' totalmoney is the order's stored total and is the same on every
                            ' line; 12345.5 becomes "12,345.50". A null total throws here and ends
                            ' in the Catch.
                            dt.Rows(i)("total") = CDbl(dt.Rows(i)("totalmoney")).ToString("#,##0.00")
                            ' Adds up the line quantities across all rows; lines with qty 3, 2 and
                            ' 5 give 10.
                            sum += CType(dt.Rows(i)("qty").ToString, Integer)
                            ' A line with no net price shows its list price as the net price.
                            If dt.Rows(i)("netprice").ToString = "" Then
                                dt.Rows(i)("netprice") = dt.Rows(i)("price")
                            End If
                        Next

                        ' A second pass is needed because the grand total is known only after the
                        ' first loop; every row gets the same sumqty.
                        For i = 0 To tmpdt.Rows.Count - 1
                            dt.Rows(i)("sumqty") = sum
                        Next
                        dt = Nothing
                    End With

                End If

                Return tmpdt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 82 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Lists the lines of one order grouped by bib and price, with unit policy, budget, repeat
    ''' flag, priority and unit name, for display in the order screen. The vendor name here comes
    ''' from bib.publisherid, so it is the publisher, and the publisher sort uses it. Rows are kept
    ''' only when the unit policy's user has a member row and the unit exists, since both are inner
    ''' joins.
    ''' </summary>
    Public Function QueryAcqitemByPODocnGroup(ByVal poid As String, ByVal order As acqSort) As DataTable
        Dim polist As DataTable = New DataTable
        Dim db As DbExecute = New DbExecute

        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select * from (select i.acqbibid,"
                strSQL += " count(i.acqbibid) as qty,"
                strSQL += " bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author as itemtitle,"
                strSQL += " bib.isbn,"
                strSQL += " bib.year,"
                strSQL += " bib.edition,bib.title,"
                strSQL += " uc.upid, uc.budgetid, bib.repeatflag, bib.repeatnote,nvl(pr.prionameeng,pr.prioname) as prioname,pr.weight, nvl(v.vdnameeng,v.vdnameth) as vdname"
                ' The English unit name is given the alias unitnamethai so callers read the same
                ' column name in both cultures.
                strSQL += " ,u.unitnameeng as unitnamethai,i.price,i.netprice,i.discount"
                strSQL += " from lib_acqorder a,"
                strSQL += " lib_acqorderitem ai,"
                strSQL += " lib_acqitem i,lib_acqbib bib,"
                strSQL += " lib_acqunitpolicy uc,"
                strSQL += " lib_ptmember pt,lib_acqprio pr,lib_acqvendor v,lib_acqunit u"
                strSQL += " where(a.orderid = ai.orderid)"
                strSQL += " and ai.acqitemid = i.acqitemid"
                strSQL += " and i.upid       =uc.upid"
                strSQL += " and uc.userid    =pt.memberid"
                strSQL += " and i.acqbibid        = bib.acqbibid"
                strSQL += " and pr.prioid = bib.prioid"
                strSQL += " and bib.publisherid = v.vdid"
                strSQL += " and u.unitid=uc.unitid"
                strSQL += " and a.orderid=" & ToSqlNumber(poid)
                strSQL += " group by i.acqbibid,"
                strSQL += " bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author ,"
                strSQL += " bib.isbn,"
                strSQL += " bib.year,"
                strSQL += " bib.edition,bib.title,"
                strSQL += " uc.upid,uc.budgetid,bib.repeatflag, bib.repeatnote,nvl(pr.prionameeng,pr.prioname),pr.weight, nvl(v.vdnameeng,v.vdnameth),u.unitnameeng,i.price,i.netprice,i.discount"
                strSQL += " order by itemtitle) a"

                strSQL += " left join  "
                strSQL += " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                strSQL += " where  i.acqitemid=h.acqitemid"
                strSQL += " and h.CRTYPEID in (1,2) group by i.acqbibid"
                strSQL += " order by i.acqbibid) b  On a.acqbibid=b.acqbibid order by "
                ' In the English branch the default sort is by title only; the other branch sorts
                ' by priority weight first.
                Select Case order
                    Case acqSort.Defaultvalue
                        strSQL += "  a.title"
                    Case acqSort.titleauthor
                        strSQL += " a.title"
                    Case acqSort.actdate
                        strSQL += " createdate ,  createtime"
                    Case acqSort.publisher
                        strSQL += " a.vdname"
                End Select
            Else
                strSQL = "select * from (select i.acqbibid,"
                strSQL += " count(i.acqbibid) as qty,"
                strSQL += " bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author as itemtitle,"
                strSQL += " bib.isbn,"
                strSQL += " bib.year,"
                strSQL += " bib.edition,bib.title,"
                strSQL += " uc.upid, uc.budgetid, bib.repeatflag, bib.repeatnote,pr.prioname,pr.weight, nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL += " ,u.unitnamethai,i.price,i.netprice,i.discount"
                strSQL += " from lib_acqorder a,"
                strSQL += " lib_acqorderitem ai,"
                strSQL += " lib_acqitem i,lib_acqbib bib,"
                strSQL += " lib_acqunitpolicy uc,"
                strSQL += " lib_ptmember pt,lib_acqprio pr,lib_acqvendor v,lib_acqunit u"
                strSQL += " where(a.orderid = ai.orderid)"
                strSQL += " and ai.acqitemid = i.acqitemid"
                strSQL += " and i.upid       =uc.upid"
                strSQL += " and uc.userid    =pt.memberid"
                strSQL += " and i.acqbibid        = bib.acqbibid"
                strSQL += " and pr.prioid = bib.prioid"
                strSQL += " and bib.publisherid = v.vdid"
                strSQL += " and u.unitid=uc.unitid"
                strSQL += " and a.orderid=" & ToSqlNumber(poid)
                strSQL += " group by i.acqbibid,"
                strSQL += " bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author ,"
                strSQL += " bib.isbn,"
                strSQL += " bib.year,"
                strSQL += " bib.edition,bib.title,"
                strSQL += " uc.upid,uc.budgetid,bib.repeatflag, bib.repeatnote,pr.prioname,pr.weight, nvl(v.vdnameth,v.vdnameeng),u.unitnamethai,i.price,i.netprice,i.discount"
                strSQL += " order by itemtitle) a"

                strSQL += " left join  "
                strSQL += " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                strSQL += " where  i.acqitemid=h.acqitemid"
                strSQL += " and h.CRTYPEID in (1,2) group by i.acqbibid"
                strSQL += " order by i.acqbibid) b  On a.acqbibid=b.acqbibid order by "
                Select Case order
                    Case acqSort.Defaultvalue
                        strSQL += "  a.weight,a.title"
                    Case acqSort.titleauthor
                        strSQL += " a.title"
                    Case acqSort.actdate
                        strSQL += " createdate ,  createtime"
                    Case acqSort.publisher
                        strSQL += " a.vdname"
                End Select
            End If
            polist = db.GetRows(strSQL)

            If db.GetError = "" Then
                Return polist
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 83 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Lists purchase orders that are not book-fair orders, one row per order. Each row has the sum
    ''' of its item prices next to the stored totalmoney, and the newest orderid comes first. An
    ''' empty docid lists all orders, "9999" for location or vdid means no filter, and print = 1
    ''' keeps only orders with printfalg set.
    ''' </summary>
    Public Function Query_PurchaseOrder(ByVal docid As String, Optional ByVal location As String = "9999", Optional ByVal print As Integer = 0, Optional ByVal vdid As String = "9999") As DataTable
        Dim dl As DataTable = New DataTable
        Dim db As DbExecute = New DbExecute
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' price is summed from the joined items, so it reflects only the items left after
                ' the location filter, while totalmoney is the order's stored value.
                strSQL = "select a.orderid,sum(i.price) as price,a.totalmoney,"
                strSQL += " a.ordernumber,nvl(v.vdnameeng,v.vdnameth) as vdname,a.vdid,a.printfalg,a.sendmailflag,a.orderstatus"
                strSQL += " ,a.recoverflag,a.transferflag"
                strSQL += " from lib_acqorder a,"
                strSQL += " lib_acqorderitem ai,"
                strSQL += " lib_acqitem i,"
                strSQL += " lib_acqvendor v"
                strSQL += "  where a.orderid = ai.orderid"
                strSQL += " and ai.acqitemid = i.acqitemid"
                strSQL += " and a.vdid=v.vdid"
                strSQL += " and a.isbookfair=0"
                If print = 1 Then
                    strSQL += " and a.printfalg=1"
                End If
                If docid <> "" Then
                    strSQL += " and a.orderid=" & ToSqlNumber(docid)
                End If
                ' The location filter applies to items, not to the order; an order with no items
                ' at that location drops out, and a mixed order shows only the matching items'
                ' price sum.
                If location <> "9999" Then
                    strSQL += " and i.locationid=" & ToSqlNumber(location)
                End If
                If vdid <> "9999" Then
                    strSQL += " and a.vdid=" & ToSqlNumber(vdid)
                End If
                ' Every selected column that is not aggregated must appear in the group by,
                ' including the same nvl name expression used in the select.
                strSQL += " group by a.orderid,a.totalmoney,a.ordernumber,nvl(v.vdnameeng,v.vdnameth),a.vdid ,a.printfalg,a.sendmailflag,a.orderstatus"
                strSQL += " ,a.recoverflag,a.transferflag"
                strSQL += " order by a.orderid desc"
            Else
                strSQL = "select a.orderid,sum(i.price) as price,a.totalmoney,"
                strSQL += " a.ordernumber,nvl(v.vdnameth,v.vdnameeng) as vdname,a.vdid,a.printfalg,a.sendmailflag,a.orderstatus"
                strSQL += " ,a.recoverflag,a.transferflag"
                strSQL += " from lib_acqorder a,"
                strSQL += " lib_acqorderitem ai,"
                strSQL += " lib_acqitem i,"
                strSQL += " lib_acqvendor v"
                strSQL += "  where a.orderid = ai.orderid"
                strSQL += " and ai.acqitemid = i.acqitemid"
                strSQL += " and a.vdid=v.vdid"
                strSQL += " and a.isbookfair=0"
                If print = 1 Then
                    strSQL += " and a.printfalg=1"
                End If
                If docid <> "" Then
                    strSQL += " and a.orderid=" & ToSqlNumber(docid)
                End If
                If location <> "9999" Then
                    strSQL += " and i.locationid=" & ToSqlNumber(location)
                End If
                If vdid <> "9999" Then
                    strSQL += " and a.vdid=" & ToSqlNumber(vdid)
                End If
                strSQL += " group by a.orderid,a.totalmoney,a.ordernumber,nvl(v.vdnameth,v.vdnameeng),a.vdid ,a.printfalg,a.sendmailflag,a.orderstatus"
                strSQL += " ,a.recoverflag,a.transferflag"
                strSQL += " order by a.orderid desc"
            End If

            ' Returns the table when DbExecute reports no error and Nothing otherwise; an invalid
            ' numeric argument is caught below instead.
            dl = db.GetRows(strSQL)
            If db.GetError = "" Then
                Return dl
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 84 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
End Class
