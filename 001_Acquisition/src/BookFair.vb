Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The book fair's queries: titles offered by the fair's book shops (lib_acqitem.bookshop, isbookfair
''' 1), per title or per shop, the copies of a title at one shop, the shops' price requests and
''' orders, and the numbers of the fair's lists (lib_acqbookfair).
''' </summary>
Public Class BookFair
    Private ReadOnly objResource As New Resource
    Private strSQL As String = ""

    Private Shared Function Ids(ByVal list As String) As String
        Return String.Join(",", list.Split(","c).Where(Function(s) s.Trim <> "").Select(Function(s) CLng(s.Trim).ToString))
    End Function

    ''' <summary>
    ''' One row a title of the fair (the first of its shop offers), with Resource.QueryAcqItem's
    ''' columns.
    ''' </summary>
    Public Function QueryAcqItemGroup(ByVal status As String, ByVal acqbibid As String, ByVal searchtype As Integer, ByVal keyword As String, ByVal location As String, ByVal upid As String,
                                      ByVal cycle As String, ByVal user As String, ByVal dateFrom As String, ByVal dateTo As String, ByVal prioid As String, ByVal officer As String,
                                      ByVal isBookfair As Boolean, ByVal acqitemid As String, Optional ByVal order As acqSort = acqSort.Defaultvalue) As DataTable
        Dim dt As DataTable = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, location, upid, cycle, user, dateFrom, dateTo, prioid, officer, isBookfair, acqitemid, order)
        If dt Is Nothing Then Return New DataTable
        Dim result As DataTable = dt.Clone
        Dim seen As New HashSet(Of String)
        For Each r As DataRow In dt.Rows
            If seen.Add(r("acqbibid").ToString) Then result.ImportRow(r)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The shop offers of the fair's titles (one row a shop, price and budget unit).
    ''' </summary>
    Public Function QueryCompareItem(ByVal status As String, ByVal acqbibid As String, ByVal searchtype As Integer, ByVal keyword As String, ByVal location As String, ByVal upid As String,
                                     ByVal cycle As String, ByVal user As String, ByVal dateFrom As String, ByVal dateTo As String, ByVal prioid As String, ByVal officer As String,
                                     ByVal isBookfair As Boolean, ByVal acqitemid As String) As DataTable
        Return objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, location, upid, cycle, user, dateFrom, dateTo, prioid, officer, isBookfair, acqitemid)
    End Function

    ''' <summary>
    ''' The copies of the titles acqbibid (a comma list) in process "status" offered by one shop.
    ''' </summary>
    Public Function QueryAcqItemIDFromAcqBibID(ByVal status As String, ByVal acqbibid As String, ByVal acqitemid As String, ByVal upid As String, ByVal patronid As String, ByVal bookshop As String) As DataTable
        strSQL = "select i.acqitemid, i.acqbibid, i.upid, i.price, i.netprice, i.discount, i.locationid, i.patronid, i.bookshop from lib_acqitem i"
        strSQL &= " where i.processid = :status and i.acqbibid in (" & Ids(acqbibid) & ") and i.bookshop = :bookshop"
        If acqitemid <> "" Then strSQL &= " and i.acqitemid in (" & Ids(acqitemid) & ")"
        If patronid <> "" Then strSQL &= " and i.patronid = " & CLng(patronid)
        Return If(New DbExecute().GetRows(strSQL, New SQLParam(":status", status), New SQLParam(":bookshop", bookshop)), New DataTable)
    End Function

    ''' <summary>
    ''' Type "vd": the shops with copies in process "status" (vdid, quantity, vdname); otherwise the
    ''' titles of one shop, grouped by price.
    ''' </summary>
    Public Function QueryAcqitemBybookshopnGroup(ByVal status As Integer, ByVal bookshop As String, ByVal type As String, ByVal location As String) As DataTable
        If type = "vd" Then
            strSQL = "select v.vdid, count(i.acqitemid) as quantity, nvl(v.vdnameth, v.vdnameeng) as vdname from lib_acqitem i, lib_acqvendor v"
            strSQL &= " where i.bookshop = v.vdid and i.processid = " & status
        Else
            strSQL = "select v.vdid, count(i.acqitemid) as quantity, bib.acqbibid, nvl(v.vdnameth, v.vdnameeng) as vdname, bib.title || ' / ' || bib.author as itemtitle,"
            strSQL &= " bib.title, bib.isbn, bib.year, bib.edition, i.price, i.netprice, i.discount, i.upid,"
            strSQL &= " (select uc.unitid from lib_acqunitpolicy uc where uc.upid = i.upid) as unitid, (select uc.budgetid from lib_acqunitpolicy uc where uc.upid = i.upid) as budgetid"
            strSQL &= " from lib_acqitem i, lib_acqvendor v, lib_acqbib bib where i.bookshop = v.vdid and i.acqbibid = bib.acqbibid and i.processid = " & status
        End If
        If bookshop <> "" AndAlso bookshop <> "9999" Then strSQL &= " and i.bookshop = " & CLng(bookshop)
        If location <> "" AndAlso location <> "9999" Then strSQL &= " and i.locationid = " & CLng(location)
        If type = "vd" Then
            strSQL &= " group by v.vdid, nvl(v.vdnameth, v.vdnameeng) order by vdname"
        Else
            strSQL &= " group by v.vdid, bib.acqbibid, nvl(v.vdnameth, v.vdnameeng), bib.title, bib.author, bib.isbn, bib.year, bib.edition, i.price, i.netprice, i.discount, i.upid order by bib.title"
        End If
        Return If(New DbExecute().GetRows(strSQL), New DataTable)
    End Function

    ''' <summary>
    ''' The copies of one title in process "status" offered by one shop.
    ''' </summary>
    Public Function QueryItemnBibPO(ByVal status As Integer, ByVal bookshop As String, ByVal acqbibid As String) As DataTable
        strSQL = "select i.acqitemid, i.acqbibid, i.upid, i.price, i.netprice, i.discount from lib_acqitem i where i.processid = " & status
        strSQL &= " and i.bookshop = " & CLng(bookshop) & " and i.acqbibid = " & CLng(acqbibid)
        Return If(New DbExecute().GetRows(strSQL), New DataTable)
    End Function

    ''' <summary>
    ''' The price request number docno to one shop for the titles acqbibid: its copies and prices,
    ''' the shop's address, the letter template "docname" of this location and its name, the date.
    ''' </summary>
    Public Function QueryBookfairQuotationDoc(ByVal acqbibid As String, ByVal docname As String, ByVal doctype As Integer, ByVal bookshop As String, ByVal docno As String) As DataTable
        strSQL = "select bib.acqbibid, count(i.acqitemid) as quantity, bib.title || ' / ' || bib.author as itemtitle, bib.isbn, i.price, i.discount, i.netprice,"
        strSQL &= " v.vdid, nvl(v.vdnameth, v.vdnameeng) as vdname, v.vdaddrth, v.vdprovince, v.vdpostcode, v.vdfax, v.vdtel, v.vdmail, v.vdcontectperson,"
        strSQL &= " d.subject, d.body, d.footer, d.patron, d.position, d.tel, d.fax, d.docname, :docno as qtid, nvl(l.locationnamethai, l.locationnameeng) as locationname"
        strSQL &= " from lib_acqitem i, lib_acqbib bib, lib_acqvendor v, lib_acqdocumenttemplate d, lib_location l"
        strSQL &= " where i.acqbibid = bib.acqbibid and i.bookshop = v.vdid and i.bookshop = :bookshop and bib.acqbibid in (" & Ids(acqbibid) & ")"
        strSQL &= " and d.docabb = :docname and d.doctype = :doctype and d.locationid = :locationid and l.locationid = d.locationid"
        strSQL &= " group by bib.acqbibid, bib.title, bib.author, bib.isbn, i.price, i.discount, i.netprice, v.vdid, v.vdnameth, v.vdnameeng, v.vdaddrth, v.vdprovince, v.vdpostcode,"
        strSQL &= " v.vdfax, v.vdtel, v.vdmail, v.vdcontectperson, d.subject, d.body, d.footer, d.patron, d.position, d.tel, d.fax, d.docname, l.locationnamethai, l.locationnameeng order by itemtitle"
        Dim dt As DataTable = New DbExecute().GetRows(strSQL, New SQLParam(":docno", docno), New SQLParam(":bookshop", bookshop), New SQLParam(":docname", docname),
                                                      New SQLParam(":doctype", doctype.ToString), New SQLParam(":locationid", Library.LibConfig.LocationID))
        If dt Is Nothing Then Return New DataTable
        ' The letter's date, as the other request letters print it.
        dt.Columns.Add("serverdate", GetType(String))
        For Each r As DataRow In dt.Rows
            r("serverdate") = New AcqClass().ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The purchase order made to a shop of the fair, as an ordinary purchase order document.
    ''' </summary>
    Public Function QueryBookfairOrderDoc(ByVal orderid As String, ByVal docname As String, ByVal doctype As Integer) As DataTable
        Return New PO().QueryOrderDoc(orderid, docname, doctype, acqSort.Defaultvalue)
    End Function

    ''' <summary>
    ''' The next number of the fair's lists (lib_acqbookfair.bfid).
    ''' </summary>
    Public Function Gen_BookFairID() As String
        Return (CLng(Val(New DbExecute().GetResult("select nvl(max(bfid), 0) from lib_acqbookfair"))) + 1).ToString
    End Function
End Class
