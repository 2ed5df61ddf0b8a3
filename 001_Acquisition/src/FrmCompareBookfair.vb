' Shows one acquisition title and compares the bookfair offers recorded for it from different
' bookshops, so staff can pick a shop to buy from. The constructor fills the title, author, ISBN,
' edition and year boxes from QueryAcqBib, then Load_Detail fills dgvItem from QueryCompareItem
' and appends two button columns. Both queries build SQL text in the shared strSQL field and pick
' English-first or Thai-first name columns from LocalSettings.Default.SysCulture. The buy button
' sets PROCESSID to 331 on every matching item of the chosen shop, and the OK and Cancel buttons
' only set DialogResult for the caller.
Imports BelsaVik
Imports BelsaVik.Database

Public Class FrmCompareBookfair

    ''' <summary>
    ''' Form number from GlobalVar, used only as the second part of the error code shown when a
    ''' query throws.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmCompareBookfair
    Dim objResource As New Resource
    ''' <summary>
    ''' Supplies the item-id lookup used by the buy button in dgvItem_CellClick.
    ''' </summary>
    Dim objBF As New BookFair
    ''' <summary>
    ''' Shared SQL buffer: each query method and the buy handler start it with '=' before appending,
    ''' so a call never inherits text from an earlier one, but two builds must not run at the same
    ''' time.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' Bib id kept from the constructor so the buy handler can look up items of the same title; it
    ''' stays empty until the constructor assigns it.
    ''' </summary>
    Dim _acqbibid As String = ""

    ''' <summary>
    ''' Both ids are placed inside SQL IN lists, so either may be a single id or a comma-separated
    ''' list of ids.
    ''' </summary>
    Public Sub New(ByVal acqbibid As String, ByVal acqitemid As String)

        ' This call is required by the designer.
        InitializeComponent()


        Dim dt = New DataTable
        ' Status '2' and isBookfair True limit the header lookup to bookfair items whose processid
        ' is 2, and the acqitemid argument narrows it to the given item(s); each '9999' argument
        ' switches off the location, budget unit, cycle, user, priority or officer filter.
        dt = QueryAcqBib("2", acqbibid, , , "9999", "9999", "9999", "9999", , , "9999", "9999", True, acqitemid)
        ' No row, or Nothing from a failed query, leaves the text boxes blank; the grid is still
        ' loaded below.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then

        Else
            ' Only the first row is shown; QueryAcqBib also groups by location and process, so one
            ' title can return several rows carrying the same bibliographic fields, ordered by
            ' lowest priority weight.
            With dt
                txtTitle.Text = .Rows(0)("title").ToString()
                txtAuthor.Text = .Rows(0)("author").ToString()
                txtISBN.Text = .Rows(0)("ISBN").ToString()
                txtedition.Text = .Rows(0)("edition").ToString()
                txtyear.Text = .Rows(0)("year").ToString()
            End With
        End If

        'แสดงข้อมูล
        _acqbibid = acqbibid
        ' Load_Detail gets only the bib id, so the grid lists every bookfair offer for the title,
        ' not just the item passed to the constructor.
        Load_Detail(acqbibid)

    End Sub

    ''' <summary>
    ''' Fills dgvItem with one row per shop-and-price group of the title, then appends the two
    ''' button columns; when the query returns nothing it only clears the rows and adds no buttons.
    ''' </summary>
    Private Sub Load_Detail(ByVal acqbibid As String)

        Dim _dt = New DataTable
        ' isBookfair must be True here: only then does QueryCompareItem select the bookshopname
        ' column read below, and reading a column that isn't there would throw.
        _dt = QueryCompareItem("2", acqbibid, , , "9999", "9999", "9999", "9999", , , "9999", "9999", True, "")
        If _dt Is Nothing OrElse _dt.Rows.Count = 0 Then
            dgvItem.Rows.Clear()
            Exit Sub
        End If

        With _dt
            For i As Integer = 0 To _dt.Rows.Count - 1
                ' Blank price fields are replaced with '0' so CDbl below always gets a number; for
                ' example a NULL netprice shows as 0.00 instead of raising a conversion error.
                If .Rows(i)("price").ToString() = "" Then .Rows(i)("price") = "0"
                If .Rows(i)("netprice").ToString() = "" Then .Rows(i)("netprice") = "0"
                If .Rows(i)("discount").ToString() = "" Then .Rows(i)("discount") = "0"

                ' The 14 values fill grid columns 0 to 13 in order: a 'False' select flag, a
                ' 1-based row number, suggester, shop name, bib id, shop id, quantity, price,
                ' discount, net price, unit name, budget unit id, location and patron. Money uses
                ' '#,##0.00', so 1234.5 becomes 1,234.50, with the current culture used for both
                ' CDbl and the output.
                dgvItem.Rows.Add(New Object() {CStr(False), (i + 1).ToString, .Rows(i)("usersuggest").ToString(), .Rows(i)("bookshopname").ToString(), .Rows(i)("acqbibid").ToString(), .Rows(i)("bookshop").ToString(), .Rows(i)("quantity").ToString(), CDbl(.Rows(i)("price").ToString()).ToString("#,##0.00"), CDbl(.Rows(i)("discount").ToString()).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString()).ToString("#,##0.00"), .Rows(i)("unitname").ToString(), .Rows(i)("upid").ToString(), .Rows(i)("locationid").ToString(), .Rows(i)("patronid").ToString()})
            Next

            ' The button columns are added after the data columns, so with 14 data columns the buy
            ' column lands at index 14, the index dgvItem_CellClick tests;
            ' UseColumnTextForButtonValue puts the same fixed text on every row.
            Dim ButtonColumnCl1 As New DataGridViewButtonColumn()
            ButtonColumnCl1.HeaderText = ""
            ButtonColumnCl1.Name = "buy"
            ButtonColumnCl1.Text = "ซื้อรายการนี้"
            ButtonColumnCl1.FlatStyle = FlatStyle.System
            ButtonColumnCl1.UseColumnTextForButtonValue = True

            Dim ButtonColumnCl2 As New DataGridViewButtonColumn()
            ButtonColumnCl2.HeaderText = ""
            ButtonColumnCl2.Name = "del"
            ButtonColumnCl2.Text = "ไม่ซื้อ"
            ButtonColumnCl2.FlatStyle = FlatStyle.System
            ButtonColumnCl2.UseColumnTextForButtonValue = True

            ' These Add calls run on every Load_Detail call; it is called once, from the
            ' constructor, so the grid gets a single pair of button columns.
            dgvItem.Columns.Add(ButtonColumnCl1)
            dgvItem.Columns.Add(ButtonColumnCl2)
        End With

    End Sub

    ''' <summary>
    ''' Returns one row per group of items sharing title, location, process, price, net price,
    ''' discount, budget unit, patron and bookshop, with count(i.acqitemid) as quantity, plus
    ''' budget-unit values, display names and a completeness flag per row. Returns Nothing when the
    ''' database reports an error or after an exception message is shown.
    ''' </summary>
    Private Function QueryCompareItem(ByVal status As String, ByVal acqbibid As String, Optional ByVal type As Integer = 0, Optional ByVal keyword As String = "", Optional ByVal location As String = "9999", Optional ByVal upid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal user As String = "9999", Optional ByVal dateFrom As String = "", Optional ByVal dateTo As String = "", Optional ByVal prioid As String = "9999", Optional ByVal officer As String = "9999", Optional ByVal isBookfair As Boolean = False, Optional ByVal acqitemid As String = "") As DataTable

        Dim dt = New DataTable
        Dim db = New Database.DbExecute

        Try

            'อ่านข้อมูล รายการ รอดำเนินการ

            If LocalSettings.Default.SysCulture.ToString() = "en" Then

                ' English branch: names take the English column and fall back to Thai through nvl.
                ' The Else branch is the same query with Thai first, so both branches must be
                ' changed together to keep their columns and filters in step.
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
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
                strSQL &= "  i.price,i.netprice,i.discount,i.bookshop,"
                strSQL &= " i.upid ,"
                ' Each budget-unit subquery joins policy, unit and budget on i.upid and is used as
                ' a scalar value, so it must match at most one row or the database raises an
                ' error.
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

                ' bookshopname is only selected for bookfair queries; it is not in the GROUP BY,
                ' which works because the subquery depends only on i.bookshop, and that column is
                ' grouped.
                If isBookfair = True Then
                    strSQL &= "  (select nvl(vdnameeng,vdnameth) from lib_acqvendor where vdid=i.bookshop) as bookshopname,"
                End If

                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= "  (select p.prefixabbnameeng || '' || pt.fnameeng || ' ' || pt.lnameeng from   lib_ptmember pt,lib_prefix p where i.patronid = pt.memberid and pt.prefixid=p.prefixid) as usersuggest"

                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "

                ' Tables are joined with commas and where conditions, so the joins are inner: an
                ' item whose publisher, process status or priority has no matching row is dropped
                ' from the result.
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"

                ' The history table h is added only when both dateFrom and dateTo are set, and its
                ' join condition below is added under the same test.
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " ,lib_acqcreatehistory h"
                End If

                strSQL &= ",lib_acqprio pr"

                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"

                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.acqitemid=i.acqitemid"
                End If

                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"

                ' acqbibid, acqitemid and status are inserted into IN (...) as given, so acqbibid
                ' '15,16' yields 'bib.acqbibid in (15,16)'; an empty acqbibid or acqitemid skips
                ' its filter.
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid in (" & acqbibid & ")"
                End If

                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If

                ' '9999' is the no-filter value for status and for each single-value filter that
                ' follows; any other text is inserted into the condition as is.
                If status <> "9999" Then
                    strSQL &= " and i.processid    in (" & status & ")"
                End If

                If location <> "9999" Then
                    strSQL &= ("" & " and i.locationid=" & location)
                End If

                If upid <> "9999" Then
                    strSQL &= ("" & " and i.upid=" & upid)
                End If

                If prioid <> "9999" Then
                    strSQL &= ("" & " and bib.prioid=" & prioid)
                End If



                ' isBookfair always adds a condition, so bookfair and non-bookfair items never
                ' appear in one result.
                If isBookfair = True Then
                    strSQL &= " and i.isbookfair=1"
                Else
                    strSQL &= " and i.isbookfair=0"
                End If


                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.createdate between '" & dateFrom & "' and '" & dateTo & "'"
                End If

                ' The cycle filter compares h.createdate with that cycle's start and end dates; h
                ' is only in the FROM list when both dates are given, so this filter depends on a
                ' date range being passed too.
                If cycle <> "9999" Then
                    strSQL &= (" and h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & ")")
                End If

                If user <> "9999" Then
                    strSQL &= ("" & " and i.patronid = " & user)
                End If

                ' The officer filter uses its own alias h inside a subquery, so it does not need
                ' the date join; it keeps items that have a history row of type 1 or 2 for that
                ' officer.
                If officer <> "9999" Then
                    strSQL &= ("" & " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.CRTYPEID in (1,2) and h.OFFICERID = " & officer & ")")
                End If

                ' Items whose bib has mattypeid 2 are always excluded, in both query methods.
                strSQL &= " and bib.mattypeid<>2"

                ' Every plain column in the select list appears here; a column added to the select
                ' list must be added here too, or the grouped query fails.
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
                strSQL &= " ,i.bookshop"
                ' Lowest net price first, so the cheapest offer is at the top of the grid; equal
                ' prices are ordered by title.
                strSQL &= "   order by i.netprice ,  bib.title "
            Else
                ' Thai branch: the same columns, joins and filters as the English one, with Thai
                ' names first and the process text taken from pcsdetailthai alone.
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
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
                strSQL &= "  i.price,i.netprice,i.discount,i.bookshop,"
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

                If isBookfair = True Then
                    strSQL &= " (select nvl(vdnameth,vdnameeng) from lib_acqvendor where vdid=i.bookshop) as bookshopname,"
                End If

                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= "  (select p.prefixabbnamethai || '' || pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_prefix p where i.patronid = pt.memberid and pt.prefixid=p.prefixid) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " ,lib_acqcreatehistory h"
                End If

                strSQL &= ",lib_acqprio pr"

                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"

                If dateFrom <> "" And dateTo <> "" Then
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
                    strSQL &= ("" & " and i.locationid=" & location)
                End If

                If upid <> "9999" Then
                    strSQL &= ("" & " and i.upid=" & upid)
                End If

                If prioid <> "9999" Then
                    strSQL &= ("" & " and bib.prioid=" & prioid)
                End If

                If isBookfair = True Then
                    strSQL &= " and i.isbookfair=1"
                Else
                    strSQL &= " and i.isbookfair=0"
                End If


                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.createdate between '" & dateFrom & "' and '" & dateTo & "'"
                End If


                If cycle <> "9999" Then
                    strSQL &= (" and h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & ")")
                End If

                If user <> "9999" Then
                    strSQL &= ("" & " and i.patronid = " & user)
                End If

                If officer <> "9999" Then
                    strSQL &= ("" & " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.CRTYPEID in (1,2) and h.OFFICERID = " & officer & ")")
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
                strSQL &= ",i.bookshop"
                strSQL &= "   order by i.netprice ,  bib.title "
            End If
           

        
            Dim _dt = New DataTable

            ' Success is judged only by GetError being an empty string after GetRows.
            _dt = db.GetRows(strSQL)

            If db.GetError = "" Then
                ' Three display columns are added to the result: Complete holds an icon bitmap,
                ' ToolTip holds 'Yes' or 'No', and CompleteComment holds the reason text.
                _dt.Columns.Add("Complete", GetType(Bitmap))
                _dt.Columns.Add("ToolTip", GetType(String))
                _dt.Columns.Add("CompleteComment", GetType(String))

                Dim cmt As String = ""

                With _dt
                    For i As Integer = 0 To _dt.Rows.Count - 1
                        ' Checks run in this order and the first missing field wins, so a row
                        ' lacking both title and author gets only the title message. DataRow
                        ' lookup by name ignores case, so 'TITLE' reads the title column.
                        If _dt.Rows(i)("TITLE").ToString().Trim().Length = 0 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf _dt.Rows(i)("AUTHOR").ToString().Trim().Length = 0 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ไม่ระบุชื่อผู้แต่ง"
                        ElseIf _dt.Rows(i)("ISBN").ToString().Length = 0 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ไม่ระบุ ISBN"
                        ElseIf _dt.Rows(i)("ISBN").ToString().Length <> 0 And _dt.Rows(i)("ISBN").ToString().Length <> 10 And _dt.Rows(i)("ISBN").ToString().Length <> 13 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ISBN ผิดพลาด"
                        ElseIf _dt.Rows(i)("EDITION").ToString().Trim().Length = 0 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf _dt.Rows(i)("YEAR").ToString().Trim().Length = 0 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ไม่ระบุปีที่พิมพ์"
                        ElseIf _dt.Rows(i)("PUBLISHER").ToString().Trim().Length = 0 Then
                            _dt.Rows(i)("Complete") = My.Resources.Incomplete16
                            _dt.Rows(i)("ToolTip") = "No"
                            cmt = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            _dt.Rows(i)("Complete") = My.Resources.Complete16
                            _dt.Rows(i)("ToolTip") = "Yes"
                            cmt = ""
                        End If
                        ' cmt is set in every branch, so each row's comment is empty when complete
                        ' and holds exactly one reason otherwise.
                        _dt.Rows(i)("CompleteComment") = cmt
                    Next
                End With
                Return _dt
            Else
                ' Callers treat Nothing as no data; Load_Detail then clears the grid.
                Return Nothing
            End If
           


        Catch ex As Exception
            ' Shows an error code built as '06.<formID>.48.1' followed by the exception text, then
            ' returns Nothing. QueryAcqBib shows the same code, so the code alone does not tell
            ' which query failed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 48, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End Try


    End Function

    ''' <summary>
    ''' Takes the same parameters and filters as QueryCompareItem but selects only bibliographic
    ''' fields with an item count, grouped by bib, location and process and ordered by the lowest
    ''' priority weight per group. Returns Nothing on a database error or after showing an
    ''' exception.
    ''' </summary>
    Private Function QueryAcqBib(ByVal status As String, ByVal acqbibid As String, Optional ByVal type As Integer = 0, Optional ByVal keyword As String = "", Optional ByVal location As String = "9999", Optional ByVal upid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal user As String = "9999", Optional ByVal dateFrom As String = "", Optional ByVal dateTo As String = "", Optional ByVal prioid As String = "9999", Optional ByVal officer As String = "9999", Optional ByVal isBookfair As Boolean = False, Optional ByVal acqitemid As String = "") As DataTable

        Dim dt = New DataTable
        Dim db = New Database.DbExecute

        Try

            'อ่านข้อมูล รายการ รอดำเนินการ
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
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
                ' The select list ends here with no trailing comma, because FROM follows directly.
                strSQL &= " bib.systemrequire,bib.mediatype"

                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"

                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " ,lib_acqcreatehistory h"
                End If

                strSQL &= ",lib_acqprio pr"

                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"


                If dateFrom <> "" And dateTo <> "" Then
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
                    strSQL &= ("" & " and i.locationid=" & location)
                End If

                If upid <> "9999" Then
                    strSQL &= ("" & " and i.upid=" & upid)
                End If


                If prioid <> "9999" Then
                    strSQL &= ("" & " and bib.prioid=" & prioid)
                End If

                If isBookfair = True Then
                    strSQL &= " and i.isbookfair=1"
                Else
                    strSQL &= " and i.isbookfair=0"
                End If


                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.createdate between '" & dateFrom & "' and '" & dateTo & "'"
                End If


                If cycle <> "9999" Then
                    strSQL &= (" and h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & ")")
                End If

                If user <> "9999" Then
                    strSQL &= ("" & " and i.patronid = " & user)
                End If

                If officer <> "9999" Then
                    strSQL &= ("" & " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.CRTYPEID in (1,2) and h.OFFICERID = " & officer & ")")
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
                strSQL &= " bib.systemrequire,bib.mediatype"

                ' min(pr.weight) is used because pr.weight is not in the GROUP BY; the group with
                ' the lowest weight comes first.
                strSQL &= "   order by min(pr.weight) ,  bib.title "

            Else
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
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
                strSQL &= " bib.systemrequire,bib.mediatype"

                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"

                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " ,lib_acqcreatehistory h"
                End If

                strSQL &= ",lib_acqprio pr"

                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"

                If dateFrom <> "" And dateTo <> "" Then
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
                    strSQL &= ("" & " and i.locationid=" & location)
                End If

                If upid <> "9999" Then
                    strSQL &= ("" & " and i.upid=" & upid)
                End If

                If prioid <> "9999" Then
                    strSQL &= ("" & " and bib.prioid=" & prioid)
                End If

                If isBookfair = True Then
                    strSQL &= " and i.isbookfair=1"
                Else
                    strSQL &= " and i.isbookfair=0"
                End If


                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.createdate between '" & dateFrom & "' and '" & dateTo & "'"
                End If


                If cycle <> "9999" Then
                    strSQL &= (" and h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & ")")
                End If

                If user <> "9999" Then
                    strSQL &= ("" & " and i.patronid = " & user)
                End If

                If officer <> "9999" Then
                    strSQL &= ("" & " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.CRTYPEID in (1,2) and h.OFFICERID = " & officer & ")")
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
                strSQL &= " bib.systemrequire,bib.mediatype"

                strSQL &= "   order by min(pr.weight) ,  bib.title "
            End If

           
            ' The result of GetRows is returned only when GetError is empty.
            dt = db.GetRows(strSQL)

            If db.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' There is no Exit Function here, but the function still ends after the message and
            ' returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 48, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          
        End Try

    End Function

    ''' <summary>
    ''' Handles the buy button: after a Yes answer it looks up the item ids of this title offered by
    ''' the row's shop and sets PROCESSID to 331 on each of them, one UPDATE per item.
    ''' </summary>
    Private Sub dgvItem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellClick

        ' Only column 14, the buy column, reacts here; header clicks have RowIndex -1 and are
        ' ignored.
        If e.ColumnIndex = 14 AndAlso e.RowIndex >= 0 Then
            ' The prompt shows the Colbookshop cell, while the lookup below filters on the Colbs
            ' cell; both are read from CurrentRow.
            If MessageBox.Show(String.Format("ยืนยันการจัดซื้อจากร้าน : {0} หรือไม่ ", dgvItem.CurrentRow.Cells("Colbookshop").Value.ToString()), "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                Dim qty As Integer = dgvItem.CurrentRow.Cells("Colqty").Value.ToString()
                Dim dt = New DataTable
                ' Status '2' and the Colbs value narrow the lookup to items of _acqbibid held by
                ' that shop; each acqitemid it returns is collected for the update.
                dt = objBF.QueryAcqItemIDFromAcqBibID("2", _acqbibid, "", "", "", dgvItem.CurrentRow.Cells("Colbs").Value.ToString())

                Dim itemlist As New ArrayList

                For i As Integer = 0 To dt.Rows.Count - 1
                    itemlist.Add(dt.Rows(i)("acqitemid").ToString)
                Next

                Dim db = New Database.DbExecute

                ' Each id is inserted straight into the WHERE clause; an empty lookup result runs
                ' no UPDATE.
                For Each rs As String In itemlist
                    strSQL = "UPDATE LIB_ACQITEM SET"
                    strSQL &= " PROCESSID=331"
                    strSQL &= (" WHERE ACQITEMID = " & rs.ToString)
                    db.Execute(strSQL)
                Next

            End If
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Assigning DialogResult closes a modally shown form; the caller receives Retry from this
        ' button.
        Me.DialogResult = DialogResult.Retry

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Returns OK to the caller; nothing is saved here, since purchases are written only by the
        ' buy button.
        Me.DialogResult = DialogResult.OK

    End Sub

End Class
