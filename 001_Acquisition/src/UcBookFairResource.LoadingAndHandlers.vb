' Lists book-fair acquisition titles in status "2" in a paged grid, where the officer can filter,
' sort, export and check them, and edits one title in a detail panel that hosts a UcBookFair
' control. Query_AcqItem reads the whole result into SGDT and sets rowCount, and Load_ACQITEM then
' shows one page of it, so every search, refresh or sort calls the two in that order. Selecting a
' row stores its title (ACQBIBID) and budget unit (ITEMUPID), and edit, compare, repeat-check and
' save all act on those fields. Editing fills ACQITEMID, BudgetID, PATRONID and curQTY, which
' tabSave passes on to Update_Bookfair.
Imports System.Data
Imports BelsaVik.CDS
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcBookFairResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used as the second part of the "06.formID.n.1" code shown in error messages, so each message
    ''' can be traced to this control.
    ''' </summary>
    Dim formID As String = GlobalVar._UcBookFairResource
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objSuggestion As New AcqSuggestionClass
    ''' <summary>
    ''' Holds the full query result for every page. The grid shows only a slice of it, while
    ''' selection, edit, item lookup and export read from this table.
    ''' </summary>
    Dim SGDT As New DataTable
    Dim SGIDList As String = ""            'รหัสใบเสนอซื้อ
    Dim strSQL As String = ""
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    Dim UserID As String = ""
    Dim ITEMUPID As String = ""
    Dim BudgetID As String = ""
    Dim editmode As Boolean = False
    Dim List As New ArrayList
    Dim PriceList As New ArrayList
    Dim BudgetList As New ArrayList
    Dim VendorList As New ArrayList
    ''' <summary>
    ''' Quantity of the title when editing began. Update_Bookfair receives it together with the
    ''' edited quantity.
    ''' </summary>
    Dim curQTY As Integer = 0
    Dim PATRONID As String = ""
    ''' <summary>
    ''' Sort order handed to QueryAcqItem; only the sort dialog changes it.
    ''' </summary>
    Dim _order As acqSort = acqSort.Defaultvalue

    Public Sub New()
        InitializeComponent()
        SplitContainer1.Panel2Collapsed = True
        ' Runs before any data is loaded. SGDT is still an empty table, so the
        ' SelectedIndexChanged guard skips paging here, and Load_ACQITEM later reads the page size
        ' from this selection.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Load_location()
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_PatronSearch()
        Load_CycleSearch()
        Load_Officer()
        ' Builds the detail panel in view mode first, so the panel already holds a UcBookFair
        ' before any edit replaces it. Errors here are swallowed and leave the panel empty.
        Try
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New UcBookFair("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' The default list is status "2" at the officer's location, with "9999" in every other
        ' filter, which is the value of the "all" entry these combos get.
        Query_AcqItem("2", "", 0, "", objClass.GetOfficerLocation(Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the detail control in the given mode, and only when material type 1 is selected;
    ''' other types leave the panel as it is. The old control is disposed before the new one is
    ''' docked.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    If Not objBook Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objBook = New UcBookFair("edit")
                        Case GlobalVar.EditMode.New
                            objBook = New UcBookFair("new")
                        Case GlobalVar.EditMode.View
                            objBook = New UcBookFair("view")
                    End Select
                    pnlDetail.Size = objBook.Size
                    pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select

    End Sub

    ''' <summary>
    ''' Binds the cycle filter and appends an "all" row with value "9999" as its default. When the
    ''' query returns no rows, the combo is left unbound.
    ''' </summary>
    Private Sub Load_CycleSearch()
        Dim db As New BelsaVik.Database.DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.QuerySuggestCycle()
            dt = db.GetRows(strSQL)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' The "all" row is added to the same table after the real cycles, so it is listed
                ' last but still selected by SelectValue.
                Dim dr As DataRow = dt.NewRow()
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbCycle.DataSource = dt
                cmbCycle.DisplayMember = dt.Columns("CYCDESC").ToString
                cmbCycle.ValueMember = dt.Columns("CYCID").ToString
                SelectValue(cmbCycle, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as Load_PatronSearch's cycle counterpart: the patron filter gets an "all"
    ''' row with value "9999". Failures show error code 2.
    ''' </summary>
    Private Sub Load_PatronSearch()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryPatronSearch("2", True)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow()
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#Region "Lists"
    Dim ModeSearch As Boolean = False
    Dim currentKey As String = ""

    Private Sub Load_location()
        BindAll(cmblocation, Rows(objPolicy.Location()), "LOCATIONID", "LOCATIONNAME", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    ''' <summary>
    ''' Unlike the other filters, the material type combo gets no "all" row. It starts on the first
    ''' type, and ClearControl and tabSave read its value.
    ''' </summary>
    Private Sub Load_MaterialType()
        Dim dt As DataTable = objResource.MatType
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        cmbMatType.DataSource = dt
        cmbMatType.DisplayMember = "MATTYPENAME"
        cmbMatType.ValueMember = "MATTYPEID"
        cmbMatType.SelectedIndex = 0
    End Sub

    Private Sub Load_SearchPriority()
        BindAll(cmbSearchPriority, Rows(objPolicy.Priority), "PRIOID", "PRIONAME", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    Private Sub Load_BudgetSearch()
        BindAll(cmbSearchBudget, objPolicy.QueryBudgetSearch("2"), "UPID", "UNITNAME", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    Private Sub Load_Officer()
        BindAll(cmbOfficer, objResource.GetOfficerSuggestion("2", True), "officerid", "name", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    ''' <summary>
    ''' The book-fair titles of status "status", by the filters given.
    ''' </summary>
    Private Sub Query_AcqItem(ByVal status As String, ByVal acqbibid As String, ByVal searchtype As Integer, ByVal keyword As String, ByVal locationid As String, ByVal budgetid As String,
                              ByVal cycle As String, ByVal patron As String, ByVal datefrom As String, ByVal dateto As String, ByVal prio As String, ByVal officer As String)
        ' A null result is replaced by an empty table so rowCount, paging and later Select calls
        ' never meet Nothing. The group box caption shows the total row count, not the page size.
        SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, officer, True, "", _order)
        If SGDT Is Nothing Then SGDT = New DataTable
        rowCount = SGDT.Rows.Count
        grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรจากงานสัปดาห์หนังสือ ({0})", rowCount)
    End Sub

    ''' <summary>
    ''' Shows page "page" (zero-based), clamped into range. With 45 rows and 20 per page, pageCount
    ''' is Ceiling(2.25) = 3, a request for page 5 becomes page 2, and rows 40 to 59 are passed to
    ''' ShowRows. With no rows, pageCount is 0 and pageNo becomes 0, so the label reads "/0" and all
    ''' four navigation buttons are disabled.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Dim pageRow As Integer = CInt(cmbListNum.SelectedItem)
        pageCount = CInt(Math.Ceiling(rowCount / pageRow))
        pageNo = Math.Max(0, Math.Min(page, pageCount - 1))
        ShowRows(dgvSuggestion, SGDT, pageRow * pageNo, pageRow * (pageNo + 1) - 1)
        lblAllpage.Text = "/" & CStr(pageCount)
        txtPage.Text = CStr(pageNo + 1)
        btnFirst.Enabled = pageNo > 0
        btnPrev.Enabled = pageNo > 0
        btnNext.Enabled = pageNo < pageCount - 1
        btnLast.Enabled = pageNo < pageCount - 1
    End Sub

    ''' <summary>
    ''' Applies every filter combo. The search type is the combo's index, and the date range is
    ''' always left empty.
    ''' </summary>
    Private Sub Search()
        ModeSearch = True
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Query_AcqItem("2", "", cmbSearchType.SelectedIndex, txtSearch.Text, Value(cmblocation), Value(cmbSearchBudget), Value(cmbCycle), Value(cmbPatron), "", "", Value(cmbSearchPriority), Value(cmbOfficer))
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' The items in process 2 of title acqbibid under budget unit upid, at the shops and for the
    ''' members the list shows for it.
    ''' </summary>
    Private Function ItemIDs(ByVal acqbibid As String, ByVal upid As String) As List(Of String)
        Dim ids As New List(Of String)
        For Each row As DataRow In SGDT.Select("acqbibid = " & acqbibid)
            If row("upid").ToString <> upid Then Continue For
            For Each item As DataRow In New BookFair().QueryAcqItemIDFromAcqBibID("2", acqbibid, "", "", row("patronid").ToString, row("bookshop").ToString).Rows
                If item("upid").ToString = upid AndAlso Not ids.Contains(item("acqitemid").ToString) Then ids.Add(item("acqitemid").ToString)
            Next
        Next
        Return ids
    End Function

    ''' <summary>
    ''' Returns the ACQBIBID of every grid row whose check cell is true, in grid order. Only the
    ''' rows currently shown are looked at.
    ''' </summary>
    Private Function CheckedTitles() As List(Of String)
        Dim ids As New List(Of String)
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells("ColCheck").Value) Then ids.Add(row.Cells("ColACQBIBID").Value.ToString)
        Next
        Return ids
    End Function
#End Region

#Region "Events"
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then Search()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    ''' <summary>
    ''' Drops any search filters and reloads the default list from the first page, still using the
    ''' current sort order.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        ModeSearch = False
        Query_AcqItem("2", "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' A new order takes effect through a refresh, so it also clears any active search filters.
    ''' </summary>
    Private Sub tsbSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSort.Click
        Dim dlg As New DlgSort(_order)
        If dlg.ShowDialog = DialogResult.OK Then
            _order = dlg.Order
            tsbRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
        ' Image 1 is shown while the detail panel is collapsed, and image 0 while it is open.
        lblSplit.ImageIndex = If(SplitContainer1.Panel2Collapsed, 1, 0)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirst.Click
        Load_ACQITEM(0)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        Load_ACQITEM(pageNo - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Load_ACQITEM(pageNo + 1)
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLast.Click
        Load_ACQITEM(pageCount - 1)
    End Sub

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        If SGDT IsNot Nothing AndAlso SGDT.Rows.Count > 0 Then Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' The typed page is 1-based, so one is subtracted. Load_ACQITEM clamps it, so typing 99 with 3
    ''' pages opens the last page.
    ''' </summary>
    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then Load_ACQITEM(page - 1)
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Only digits and control keys such as Backspace reach the box, so TryParse fails only
        ' when the box is empty.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Any click in the grid toggles the check box of the current row, not only a click on the
    ''' check column.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing OrElse SGDT Is Nothing Then Exit Sub
        ' Rows.Add raises this before the new row's cells are filled, so a cell may be Nothing.
        ACQBIBID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        ITEMUPID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("Colupid").Value)
        If ACQBIBID = "" Then Exit Sub
        ' When several SGDT rows share the title and the budget unit, each one overwrites the
        ' budget and text boxes, so the last match is what is shown.
        For Each row As DataRow In SGDT.Select("acqbibid = " & ACQBIBID)
            If row("upid").ToString <> ITEMUPID Then Continue For
            ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
            txtApprover.Text = row("usersuggest").ToString
            txtRepeat.Text = row("repeatnote").ToString
        Next
    End Sub

    ''' <summary>
    ''' Exports every row of SGDT, not only the current page or the checked rows. The value order
    ''' has to match the columns of the "book" export table.
    ''' </summary>
    Private Sub tsbExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Dim dt As DataTable = objClass.CreateDatatableForExport("book")
        For Each dr As DataRow In SGDT.Rows
            dt.Rows.Add(dr("itemTitle").ToString, dr("isbn").ToString, dr("edition").ToString, dr("year").ToString, dr("publisher").ToString,
                        dr("langcode").ToString, dr("quantity").ToString, dr("netprice").ToString, dr("repeatnote").ToString, dr("usersuggest").ToString)
        Next
        Dim dlg As New FrmExportItem(dt)
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks the book shops for prices of the checked titles (FrmContactBookshop).
    ''' </summary>
    Private Sub btnQuotation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuotation.Click
        ' Titles are passed to FrmContactBookshop as one comma-separated string of ACQBIBIDs.
        Dim ids As List(Of String) = CheckedTitles()
        If ids.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการจัดทำใบขอเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim frm As New FrmContactBookshop(String.Join(",", ids))
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Compares the book shops' offers for the chosen title (FrmCompareBookfair).
    ''' </summary>
    Private Sub btnCompare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCompare.Click
        ' Works on the title of the last selected row, not on the checked rows.
        If ACQBIBID = "" Then Exit Sub
        Dim frm As New FrmCompareBookfair(ACQBIBID, "")
        If frm.ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    Private Sub tsbNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNew.Click
        ' After a title is added, the list is refreshed to its default filters.
        Dim dlg As New DlgAddBookFair(DlgAddBookFair.EditMode.add, "", "", 1)
        If dlg.ShowDialog = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the chosen title in the detail panel for editing, with its items (ACQITEMID), budget
    ''' unit, member and quantity.
    ''' </summary>
    Private Sub tsbEditDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditDetail.Click
        ' The new UcBookFair must be created by ClearControl before its fields are filled, because
        ' ClearControl disposes the previous control.
        editmode = True
        If dgvSuggestion.Rows.Count = 0 Then Exit Sub
        btnSelectUser.Enabled = True
        btnSelectBudget.Enabled = True
        tabSave.Enabled = True
        SplitContainer1.Panel2Collapsed = False
        ClearControl(GlobalVar.EditMode.Edit)
        ' Stored comma-separated; Update_Bookfair later receives exactly these items.
        ACQITEMID = String.Join(",", ItemIDs(ACQBIBID, ITEMUPID))
        For Each row As DataRow In SGDT.Select("acqbibid = " & ACQBIBID)
            If row("upid").ToString <> ITEMUPID Then Continue For
            BudgetID = ITEMUPID
            PATRONID = row("patronid").ToString
            ' Kept as the pre-edit quantity. The edited quantity comes from txtQuantity when
            ' saving.
            curQTY = CInt(row("quantity").ToString)
            With DirectCast(objBook, UcBookFair)
                .txtBookTitle.Text = Cell(row, "TITLE") : .txtAuthor.Text = Cell(row, "AUTHOR")
                .txtISBN.Text = Cell(row, "ISBN") : .txtEdition.Text = Cell(row, "EDITION")
                .txtUnit.Text = Cell(row, "UNIT") : .txtYear.Text = Cell(row, "YEAR")
                .txtQuantity.Text = Cell(row, "QUANTITY") : .txtReason.Text = Cell(row, "REASON")
                ' Prices are shown with thousands separators; tabSave strips the commas again
                ' before converting them.
                .txtPrice.Text = Val(Cell(row, "PRICE")).ToString("#,##0.00") : .txtNetprice.Text = Val(Cell(row, "NETPRICE")).ToString("#,##0.00")
                SelectValue(.cmbPublisher, Cell(row, "PUBLISHERID")) : SelectValue(.cmbLanguage, Cell(row, "LANGCODE"))
                SelectValue(.cmbPriority, Cell(row, "PRIOID")) : SelectValue(.cmbBookShop, Cell(row, "BOOKSHOP"))
            End With
        Next
    End Sub

    ''' <summary>
    ''' Returns the detail panel to view mode, disables saving and budget/member selection, then
    ''' re-runs the selection handler to show the current row's budget again.
    ''' </summary>
    Private Sub tsbclear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbclear.Click
        editmode = False
        tabSave.Enabled = False
        btnSelectUser.Enabled = False
        btnSelectBudget.Enabled = False
        ClearControl(GlobalVar.EditMode.View)
        dgvSuggestion_SelectionChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Saves the title edited in the detail panel as a book-fair title (Update_Bookfair), with the
    ''' chosen budget unit and member, checked as FrmSelectAcq checks its titles.
    ''' </summary>
    Private Sub tabSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabSave.Click
        Dim book As New AcqResourceType.Book
        With DirectCast(objBook, UcBookFair)
            book.TITLE = objClass.ReTextToInsert(.txtBookTitle.Text)
            book.AUTHOR = objClass.ReTextToInsert(.txtAuthor.Text)
            book.ISBN = Replace(.txtISBN.Text, " ", "")
            book.EDITION = .txtEdition.Text
            book.UNIT = .txtUnit.Text
            book.YEAR = .txtYear.Text
            book.PRICE = Replace(.txtPrice.Text, ",", "")
            book.NETPRICE = Replace(.txtNetprice.Text, ",", "")
            ' A net price of zero means none was entered, so the cover price is used, and the
            ' discount then works out to 0.00.
            If CDbl(book.NETPRICE) = 0 Then book.NETPRICE = book.PRICE
            ' Discount is the percentage off the cover price: a price of 500.00 with a net price
            ' of 400.00 gives (500 - 400) / 500 * 100 = 20.00.
            book.DISCOUNT = If(book.PRICE <> "0.00" And book.NETPRICE <> "0.00", ((CDbl(book.PRICE) - CDbl(book.NETPRICE)) / CDbl(book.PRICE) * 100).ToString("###0.00"), "0.00")
            book.BOOKSHOP = .cmbBookShop.SelectedValue.ToString
            book.PUBLISHERID = .cmbPublisher.SelectedValue.ToString
            book.LANGCODE = .cmbLanguage.SelectedValue.ToString
            book.PRIOID = CInt(.cmbPriority.SelectedValue.ToString)
            ' Separators are stripped before conversion, so "1,200" is saved as 1200.
            book.QUANTITY = CInt(Replace(Replace(.txtQuantity.Text, ",", ""), ".", ""))
            book.REASON = .txtReason.Text
        End With
        ' Location comes from the library configuration, not from the list row being edited.
        book.LOCATIONID = CInt(BelsaVik.Library.LibConfig.LocationID)
        book.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
        book.UPID = BudgetID
        ' 2, as FrmSelectAcq's _CRTYPEID and DlgAddBookFair's addType.
        book.CRTYPEID = 2
        book.OFFICERID = Users.UserID
        ' When no member was chosen or loaded, the member linked to the logged-in officer is used.
        book.PATRONID = If(PATRONID = "", objClass.GetMemberidByOfficerid(Users.UserID), PATRONID)
        book.CREATEDATE = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        book.CREATETIME = objClass.GetServerTime()
        ' Parallel sites record their organisation code as origin; every other site records "CR".
        book.ORIGIN = If(GlobalVar.isParallelSite, BelsaVik.Library.LibConfig.OrgCode, "CR")
        ' Checks title, author, ISBN and year in that order, and only the first empty field is
        ' reported.
        Dim missing As String = If(book.TITLE = "", "โปรดระบุชื่อเรื่อง", If(book.AUTHOR = "", "โปรดระบุชื่อผู้แต่ง", If(book.ISBN = "", "โปรดระบุ ISBN", If(book.YEAR = "", "โปรดระบุปีที่พิมพ์", ""))))
        If missing <> "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, missing), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A cover price below the net price would give a negative discount, so saving stops here.
        If CDbl(book.PRICE) < CDbl(book.NETPRICE) Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' An ISBN that fails verification only stops the save if the user does not answer Yes.
        If Not ISBN_ISSN.Verify(book.ISBN) AndAlso MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", book.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Exit Sub
        ' CheckRepeat fills the _RepeatNote, _BIBID, _ACQBIBID and _isRepeat fields that the next
        ' lines copy, so it has to run first.
        objSuggestion.CheckRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, "")
        book.REPEATNOTE = objSuggestion._RepeatNote
        book.BIBID = objSuggestion._BIBID
        book.RACQBIBID = objSuggestion._ACQBIBID
        book.REPEATFLAG = If(objSuggestion._isRepeat, 1, 0)
        book.ISBOOKFAIR = 1
        ' On success the panel goes back to view mode before the list is reloaded, so the saved
        ' title is shown read-only.
        If objResource.Update_Bookfair(book, ACQBIBID, ACQITEMID, curQTY) Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tsbclear_Click(sender, e)
            tsbRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub btnSelectBudget_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectBudget.Click
        ' Offers budget units of the current budget year. The chosen _UPID becomes BudgetID, which
        ' tabSave saves as UPID.
        Dim dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
        If dlg.ShowDialog() = DialogResult.OK Then
            BudgetID = dlg._UPID
            txtBName.Text = dlg._NameTH & " " & dlg._Year
            txtBCode.Text = dlg._Code
            txtBAmount.Text = CDbl(dlg._Amount).ToString("#,##0.00")
            txtBBalance.Text = CDbl(dlg._Balance).ToString("#,##0.00")
            txtBBalanceTemp.Text = CDbl(dlg._BalanceTemp).ToString("#,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Picks the suggesting member through Patron's search dialog.
    ''' </summary>
    Private Sub btnSelectUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectUser.Click
        ' Loads Patron.exe from the application folder at run time and creates its FrmPTSearch
        ' type by name through the ItfPatronSearch interface.
        Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
        Dim search As ItfPatronSearch = CType(Activator.CreateInstance(asm.GetType(asm.GetName().Name & ".FrmPTSearch")), ItfPatronSearch)
        search.sSearchType = BelsaVik.GlobalVar.sPatron.COno
        If search.getForm.ShowDialog() = DialogResult.OK Then
            ' The chosen member becomes PATRONID, which tabSave uses instead of the officer's own
            ' member.
            PATRONID = search.sMemberID
            txtApprover.Text = objClass.GetUserNameByMemberid(PATRONID)
            txtEmail.Text = objClass.GetUserEmailbyMemberid(PATRONID)
        End If
    End Sub

    ''' <summary>
    ''' Marks the items of the checked titles as not acquired, with the cause DlgNotAcq asks for,
    ''' while the titles are held (lib_acqhandle) against other officers.
    ''' </summary>
    Private Sub btnNoAcq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoAcq.Click
        ' Gathers the item IDs of all checked titles, each limited to its row's budget unit
        ' through ItemIDs.
        List = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If Not CBool(row.Cells("ColCheck").Value) Then Continue For
            List.AddRange(ItemIDs(row.Cells("ColACQBIBID").Value.ToString, row.Cells("Colupid").Value.ToString))
        Next
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        SGIDList = String.Join(",", List.ToArray())
        ' When IsHandled reports the items as held for process "2", nothing is marked.
        If objClass.IsHandled(SGIDList, "2") Then Exit Sub
        ' Distinct keeps a title that is checked under several budget units to a single handle
        ' entry.
        Dim acqbibList As New ArrayList(CheckedTitles().Distinct().ToList())
        If Not objClass.saveAcqHandle(acqbibList) Then Exit Sub
        ' The handle is deleted whether the dialog is confirmed or cancelled. Mail is sent and the
        ' list refreshed only on OK.
        Dim dlg As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.additem)
        If dlg.ShowDialog = DialogResult.OK Then
            objClass.deleteAcqHandle(acqbibList)
            objPolicy.SendMailProcess(0, SGIDList, Policy.mailType.user, 1)
            tsbRefresh_Click(sender, e)
        Else
            objClass.deleteAcqHandle(acqbibList)
        End If
    End Sub

    ''' <summary>
    ''' Checks the chosen title against the catalogue (FrmCheckRepeat) when it is linked to a
    ''' record.
    ''' </summary>
    Private Sub btnCheckRepeat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckRepeat.Click
        If dgvSuggestion.Rows.Count = 0 Then Exit Sub
        Try
            ' CLng fails on an empty or non-numeric ACQBIBID, and that error is caught below and
            ' shown with code 3. An empty bibid means no catalogue record is linked, so no dialog
            ' opens.
            Dim bibid As String = New BelsaVik.Database.DbExecute().GetResult("select bibid from lib_acqbib where acqbibid= " & CLng(ACQBIBID))
            If bibid = "" Then Exit Sub
            Dim dlg As New FrmCheckRepeat(ACQBIBID, DirectCast(objBook, UcBookFair).txtBookTitle.Text, bibid, True, False)
            If dlg.ShowDialog = DialogResult.OK Then tsbRefresh_Click(sender, e)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

End Class
