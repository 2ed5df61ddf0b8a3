' Runs a circulation screen for document-delivery requests across five grids: active requests,
' lent items that wait for a delivery round, rounds out for delivery, delivery results and
' history. Each grid has a Load routine that asks DDRequest or RequestGroup for a DataTable and
' copies its rows into the grid by column position. Actions on a grid call back into the same
' loaders, so every grid the action touches is reloaded afterwards. Requests move from the request
' grid (lend) to the waiting grid, then through a round-selection dialog into rounds, then to
' results and history. The results and history grids page their table in memory, and each keeps
' its own row, page and count fields.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik._userClass
Imports BelsaVik._welcome
Imports BelsaVik._popupPanel
Imports BelsaVik._SortableBindingList
Imports BelsaVik._utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCirDDList
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handlers look several of these columns up by their Name string (for example "colddid" or
    ''' "colcheckreq") rather than through the field, so renaming a column in the designer breaks
    ''' those lookups at run time.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckloc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDlocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddidsend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsendddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsendpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirsenddateval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colrno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrexamreqgrpidshow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddlocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsenddatetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrusercode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrtitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddexamstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddreqid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddreqgrpid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDDList As System.Windows.Forms.DataGridView
    Friend WithEvents colcheckreq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUsercode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatronnameReq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbarcodereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCallnoreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitlereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReqdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collocationnamereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colddsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriority As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckout As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronidreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemidreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddid As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A Const is fixed at compile time and shared by every instance of the form, so changing it
    ''' changes the value for all of them at once.
    ''' </summary>
    Private Const FormID As Integer = 31
    ''' <summary>
    ''' This is a single instance field, so every query built on this form writes to the same
    ''' string. It is Nothing until first assigned, and each use sees whatever text the last
    ''' assignment left.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' DataTable fields start as Nothing, so any code that reads one before its first load has to
    ''' allow for Nothing.
    ''' </summary>
    Dim dtDDList As DataTable
    ''' <summary>
    ''' Loaded once in the constructor from lib_ddlocation. Each location combo is bound to its own
    ''' copy of this table, so a later change to the table does not reach the combos.
    ''' </summary>
    Dim dtDDLocation As DataTable
    Dim dtSendresult As DataTable

    ''' <summary>
    ''' This stays Nothing until an instance is assigned; reading a member before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim objDD As DDRequest

    ''' <summary>
    ''' Source table for the history pager. ShowHistoryPage reads its rows by index, so it must be
    ''' reassigned together with rowCount.
    ''' </summary>
    Dim dtHistory As DataTable

    ''' <summary>
    ''' Integer fields start at 0, so before the first load the row count, page count and page
    ''' number all read 0. pageRow also starts at 0, so any page arithmetic that divides by it has
    ''' to run only after it has been set.
    ''' </summary>
    Dim pageRow As Integer
    ''' <summary>
    ''' Derived in ShowHistoryPage as the ceiling of rowCount over pageRow. It is 0 when there are
    ''' no history rows.
    ''' </summary>
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    'group Examine paging variable
    Dim dtGroupExamine As DataTable
    ''' <summary>
    ''' These fields are separate from the set above, so moving through pages on one grid never
    ''' changes the position or row count of another.
    ''' </summary>
    Dim epageRow As Integer
    Dim epageCount As Integer
    Dim erowCount As Integer
    Dim epageNo As Integer
    'delivery round paging variable
    Dim dtDeliveryRound As DataTable
    ''' <summary>
    ''' This is a third independent set with the same zero starting values. Each of the three sets
    ''' must be updated through its own fields, because nothing here keeps them in step.
    ''' </summary>
    Dim rpageRow As Integer
    Dim rpageCount As Integer
    Dim rrowCount As Integer
    Dim rpageNo As Integer

    ''' <summary>
    ''' The combo item lists are added here in the order that their SelectedIndex values are later
    ''' compared against DDRequest.SearchType and against the status table in LoadGroupExamine, so
    ''' reordering them changes what each search means.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        objDD = New DDRequest
        cboSearchType.Items.AddRange(New Object() {getMessage("ทั้งหมด"), getMessage("บาร์โค้ด"), getMessage("รหัสสมาชิก"), getMessage("จุดบริการ")})
        cboExamSearchType.Items.AddRange(New Object() {getMessage("ทั้งหมด"), getMessage("บาร์โค้ด"), getMessage("รหัสสมาชิก"), getMessage("จุดบริการ"), getMessage("เลขที่ใบนำส่ง")})
        tscSendresult.Items.AddRange(New Object() {getMessage("ทั้งหมด"), getMessage("จัดส่งเรียบร้อยแล้ว"), getMessage("จัดส่งไม่สำเร็จ"), getMessage("รอตรวจรับ")})
        ' Read once per form instance, so delivery points added later only appear in a new
        ' instance of the form.
        dtDDLocation = (New BelsaVik.Database.DbExecute).GetRows("select ddlocationid, ddlocationname from lib_ddlocation order by ddlocationid")
        For Each cbo In {cboDDlocation, cboExamDDlocation, cboRlocation}
            cbo.DisplayMember = "ddlocationname"
            cbo.ValueMember = "ddlocationid"
            ' Each combo gets a separate Copy because combos bound to the same table share one
            ' currency position in the form's BindingContext; choosing a point in one would move
            ' the others.
            cbo.DataSource = If(dtDDLocation Is Nothing, Nothing, dtDDLocation.Copy)
        Next
        ' Setting these indexes after the items exist raises SelectedIndexChanged, so the
        ' search-type visibility handler and, for tscSendresult, LoadGroupExamine already run
        ' during construction. The history page-size handler skips its work because dtHistory is
        ' still Nothing.
        cboSearchType.SelectedIndex = 0
        cboExamSearchType.SelectedIndex = 0
        tscSendresult.SelectedIndex = 0
        cboRowPerPage.SelectedIndex = 0
        cboeRowPerPage.SelectedIndex = 0
        pnlSearch.Visible = False
        pnlesearch.Visible = False
    End Sub

    ''' <summary>Reloads every tab: requests, items waiting for a round, rounds, results and history.</summary>
    Public Overrides Sub Refresh()
        ' The base refresh comes first, then the server-time call, then each tab's loader. The
        ' loaders are independent of one another, and each one replaces its own grid's rows.
        MyBase.Refresh()
        CirUtil.TimeServer()
        LoadDDList()
        LoadDDProcess()
        LoadRound()
        LoadGroupExamine()
        LoadHistory()
    End Sub

    ''' <summary>yyyyMMdd (and HHmmss) as the screens show dates.</summary>
    Private Shared Function ShowDate(ByVal d As String, Optional ByVal t As String = "") As String
        ' Returns an empty string for an empty date, so rows with no send or exam date show a
        ' blank cell instead of failing to parse.
        If d = "" Then Return ""
        ' Date only: the text is converted through to_ShortDate and shown as day, short month name
        ' and year in the UI culture.
        If t = "" Then Return CDate(BelsaVik.Dates.DateTime.to_ShortDate(d)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
        ' Date and time are parsed together with the exact pattern yyyyMMdd HHmmss. Input that
        ' does not match the pattern raises a FormatException, so callers must pass the stored
        ' compact forms.
        Return Date.ParseExact(d & " " & t, "yyyyMMdd HHmmss", Threading.Thread.CurrentThread.CurrentCulture).ToString("dd MMM yyyy HH:mm:ss", Threading.Thread.CurrentThread.CurrentUICulture)
    End Function

    Private Shared Function SearchValue(ByVal type As Integer, ByVal box As TextBox, ByVal cbo As ComboBox) As String
        ' For a location search the value is the selected ddlocationid from the combo, not the
        ' displayed name. It is empty when nothing is selected, and the callers then fall back to
        ' the all-rows search.
        If type = DDRequest.SearchType.Location Then Return If(cbo.SelectedValue Is Nothing, "", cbo.SelectedValue.ToString)
        Return box.Text.Trim
    End Function

    Private Shared Function CheckedRows(ByVal grid As DataGridView, ByVal checkColumn As String) As List(Of DataGridViewRow)
        ' EndEdit commits a checkbox that is still being edited, so a tick the user has just
        ' clicked is counted. A Nothing cell value counts as unticked.
        grid.EndEdit()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(If(r.Cells(checkColumn).Value, False))).ToList
    End Function

#Region "Requests and lent items waiting for a delivery round"
    ''' <summary>Active requests (status 0, 1) by the search chosen on the panel.</summary>
    Private Sub LoadDDList()
        ' Rows are cleared before the query, so a Nothing result leaves the grid empty while the
        ' count labels keep their last text.
        dgvDDList.Rows.Clear()
        Dim type As Integer = cboSearchType.SelectedIndex
        Dim value As String = SearchValue(type, txtsearch, cboDDlocation)
        ' A specific search type with an empty value is turned into type 0, so an empty barcode
        ' box lists every active request instead of matching nothing.
        If type > 0 AndAlso value = "" Then type = 0
        dtDDList = objDD.DD_Current(type, value)
        If dtDDList Is Nothing Then Exit Sub
        For Each dr As DataRow In dtDDList.Rows
            ' Values are positional and must follow the grid's column order: tick, row-number
            ' placeholder (filled in by RowPrePaint), visible data, the lend and delete icons, a
            ' spare column, then the hidden location, patron, item and request ids that the
            ' handlers read back by name.
            Dim i As Integer = dgvDDList.Rows.Add(False, "", dr("usercode"), dr("patronname"), dr("barcode"), dr("callno"), dr("title"), dr("itemclassname"),
                                                  ShowDate(dr("ddreqdate").ToString, dr("ddreqtime").ToString), dr("ddlocationname"),
                                                  ShowDate(dr("ddsenddate").ToString, dr("ddsendtime").ToString), dr("ddlevelid"),
                                                  My.Resources.CheckOut16, My.Resources.GridDelete16, "", dr("ddlocationid"), dr("userid"), dr("itemid"), dr("ddreqid"))
            ' Only rows whose priority level has a colour name get a tinted priority cell; the
            ' other rows keep the grid's default style.
            If dr("ddlevelcolor").ToString <> "" Then dgvDDList.Rows(i).Cells("colPriority").Style.BackColor = Color.FromName(dr("ddlevelcolor").ToString)
        Next
        lblresult.Text = getMessage("พบ {0} รายการ", dtDDList.Rows.Count)
        tpDDList.Text = getMessage("รายการขอรับบริการ ({0})", dtDDList.Rows.Count)
    End Sub

    ''' <summary>Requests already lent (status 2) that no delivery round holds yet.</summary>
    Private Sub LoadDDProcess()
        dgvDDProcess.Rows.Clear()
        Dim dt As DataTable = objDD.DD_UnDeliver()
        If dt Is Nothing Then Exit Sub
        For Each dr As DataRow In dt.Rows
            ' The last value joins the send date and time with a space and trims it.
            ' tsbPrint_Click passes it on as SVTIMEVALUE, so a row with no send date contributes
            ' an empty string there.
            dgvDDProcess.Rows.Add(False, "", dr("usercode"), dr("patronname"), dr("barcode"), dr("callno"), dr("title"),
                                  dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", dr("ddlocationname"),
                                  ShowDate(dr("ddsenddate").ToString, dr("ddsendtime").ToString), ShowDate(dr("duedate").ToString),
                                  dr("ddreqid"), dr("ddlocationid"), dr("userid"), (dr("ddsenddate").ToString & " " & dr("ddsendtime").ToString).Trim)
        Next
    End Sub

    ''' <summary>
    ''' Handles the search button and a committed location choice alike, so picking a point
    ''' re-queries straight away without a second click.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click, cboDDlocation.SelectionChangeCommitted
        LoadDDList()
    End Sub

    Private Sub txtsearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtsearch.KeyDown
        If e.KeyCode = Keys.Enter Then LoadDDList()
    End Sub

    Private Sub cboSearchType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSearchType.SelectedIndexChanged
        ' A location search swaps the text box for the location combo. Index 0 (all) keeps the
        ' text box visible but disabled, because no value is needed.
        cboDDlocation.Visible = (cboSearchType.SelectedIndex = DDRequest.SearchType.Location)
        txtsearch.Visible = Not cboDDlocation.Visible
        txtsearch.Enabled = cboSearchType.SelectedIndex > 0
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnlSearch.Visible = Not pnlSearch.Visible
    End Sub

    Private Sub tsbrefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbrefresh.Click
        LoadDDList()
        LoadDDProcess()
    End Sub

    Private Sub tsbAddDD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAddDD.Click
        ' Reuses an open FrmCirDD child of the main MDI form if one exists, refreshing and
        ' focusing it, so at most one such window is opened from here.
        Dim frm = PublicVar.MainForm.MdiChildren.OfType(Of FrmCirDD).FirstOrDefault
        If frm Is Nothing Then
            frm = New FrmCirDD With {.MdiParent = PublicVar.MainForm, .WindowState = FormWindowState.Maximized}
            frm.Show()
        Else
            frm.Refresh()
            frm.Select()
        End If
    End Sub

    ''' <summary>Lends each ticked request's item to its patron; the lent requests wait for a delivery round.</summary>
    Private Sub tsbCheckout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCheckout.Click
        Dim rows = CheckedRows(dgvDDList, "colcheckreq")
        If rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The same lending path is used by the per-row lend icon in dgvDDList_CellClick.
        LendRequests(rows)
    End Sub

    Private Sub LendRequests(ByVal rows As List(Of DataGridViewRow))
        ' Counts only requests whose checkout and status update both succeeded. With three ticked
        ' rows where one is no longer active and one checkout fails, the message reports 1.
        Dim done As Integer = 0
        For Each r In rows
            Dim ddid As String = r.Cells("colddid").Value.ToString
            ' Each request's active state is re-checked just before lending, so a request that
            ' changed since the grid was loaded is skipped silently rather than lent twice.
            If Not DDRequest.IsDDActive(ddid) Then Continue For
            ' AndAlso makes the status update run only after the circulation call succeeds, so a
            ' failed checkout leaves the request in its current status.
            If objDD.DoCirculation(r.Cells("colitemidreq").Value.ToString, r.Cells("colpatronidreq").Value.ToString) AndAlso objDD.UpdateDDreqstatusCheckout(ddid) Then done += 1
        Next
        MessageBox.Show(getMessage("ยืมสำเร็จ {0} รายการ", done), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Both grids reload because a lent request leaves the request list and appears among the
        ' items waiting for a round.
        LoadDDList()
        LoadDDProcess()
    End Sub

    Private Sub tsbDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDel.Click
        Dim rows = CheckedRows(dgvDDList, "colcheckreq")
        If rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        DeleteRequests(rows)
    End Sub

    Private Sub DeleteRequests(ByVal rows As List(Of DataGridViewRow))
        ' InputBox returns an empty string both on Cancel and on an empty answer, so both are
        ' treated as a missing reason and nothing is deleted.
        Dim reason As String = InputBox(getMessage("โปรดระบุสาเหตุที่ลบ"), getMessage("ลบรายการขอยืม"))
        If reason = "" Then
            MessageBox.Show(getMessage("โปรดระบุสาเหตุที่ลบ"))
            Exit Sub
        End If
        ' All ids are sent in one call together with the single reason. The grids reload only when
        ' it reports success; history reloads as well because deleted requests are listed there.
        If DDRequest.DeleteDD(rows.Select(Function(r) r.Cells("colddid").Value.ToString).ToList, reason) Then
            LoadDDList()
            LoadHistory()
        End If
    End Sub

    ''' <summary>The list is read-only: a click ticks a request, or lends or deletes the request of its row.</summary>
    Private Sub dgvDDList_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDDList.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim row = dgvDDList.Rows(e.RowIndex)
        Dim col = dgvDDList.Columns(e.ColumnIndex)
        ' Columns are matched by object identity, not by name. The tick is toggled in code because
        ' the grid does not edit its cells, and a Nothing value counts as unticked before the
        ' toggle.
        If col Is colcheckreq Then
            row.Cells(e.ColumnIndex).Value = Not CBool(If(row.Cells(e.ColumnIndex).Value, False))
        ElseIf col Is colCheckout Then
            LendRequests(New List(Of DataGridViewRow) From {row})
        ElseIf col Is colDelete Then
            DeleteRequests(New List(Of DataGridViewRow) From {row})
        End If
    End Sub

    ''' <summary>The list of the ticked requests (all when none is ticked) to fetch from the shelves.</summary>
    Private Sub tsbPrintDDItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrintDDItem.Click
        ' With no loaded or empty list there is nothing to print, so no document window opens.
        If dtDDList Is Nothing OrElse dtDDList.Rows.Count = 0 Then Exit Sub
        Dim ids = CheckedRows(dgvDDList, "colcheckreq").Select(Function(r) r.Cells("colddid").Value.ToString).ToList
        Dim dt As DataTable = dtDDList.Copy
        ' With no ticks the whole list is printed from a copy. Otherwise only the source rows
        ' whose ddreqid is among the ticked ids are copied, in the table's order.
        If ids.Count > 0 Then dt = dtDDList.AsEnumerable.Where(Function(r) ids.Contains(r("ddreqid").ToString)).CopyToDataTable
        Dim frm As New FrmCirDoc("DDLIST", dt)
        frm.Show()
    End Sub

    ''' <summary>Changes the delivery point or round of a lent request.</summary>
    Private Sub dgvDDProcess_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDDProcess.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim row = dgvDDProcess.Rows(e.RowIndex)
        ' The dialog is filled from the row's visible and hidden cells. On OK only the waiting
        ' grid reloads, because only that grid shows point and send date for these items.
        Dim frm As New FrmCirDDdetail With {.ddid = row.Cells("colddidsend").Value.ToString, .barcode = row.Cells("colBarcode").Value.ToString,
            .itemclassname = row.Cells("colItemclass").Value.ToString, .title = row.Cells("colTitle").Value.ToString,
            .ddlocationid = row.Cells("colsendddlocationid").Value.ToString, .ddlocationname = row.Cells("colDDlocation").Value.ToString,
            .ddsenddate = row.Cells("colcirsenddate").Value.ToString}
        If frm.ShowDialog = DialogResult.OK Then LoadDDProcess()
    End Sub

    Private Sub dgvDDProcess_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgvDDProcess.RowPrePaint, dgvDDList.RowPrePaint, dgvRound.RowPrePaint
        Dim grid = DirectCast(sender, DataGridView)
        ' Column 1 holds the displayed row number, recomputed from the row's current position on
        ' each paint. This keeps numbering right after sorting or clearing, and the comparison
        ' skips the write when the number is already correct.
        If Not Equals(grid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then grid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Puts the ticked lent items into delivery rounds: the officer confirms each point's round and
    ''' who is responsible, each round becomes a delivery note with its own code, and the notes print.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        Dim rows = CheckedRows(dgvDDProcess, "colCheckloc")
        If rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Columns added by name alone are typed String, so ids and the joined send date and time
        ' travel as text into the round-selection dialog.
        Dim dtgroup As New DataTable
        dtgroup.Columns.Add("ddreqid")
        dtgroup.Columns.Add("ddlocationid")
        dtgroup.Columns.Add("SVTIMEVALUE")
        For Each r In rows
            dtgroup.Rows.Add(r.Cells("colddidsend").Value, r.Cells("colsendddlocationid").Value, r.Cells("colcirsenddateval").Value)
        Next
        Dim frm As New FrmDDSelectTimesSend(dtgroup)
        If frm.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim sent As New List(Of String)
        ' After OK, the dialog's table is split into rounds keyed by point and send time. Rows for
        ' point 1 at one time and point 1 at another time give two rounds and two Delivery calls,
        ' and each round gets its own note code.
        For Each round In frm.dtgroup.AsEnumerable.GroupBy(Function(r) r("ddlocationid").ToString & "|" & r("SVTIMEVALUE").ToString)
            Dim ids = round.Select(Function(r) r("ddreqid").ToString).ToList
            Dim code As String = ""
            ' Only the ids of rounds whose Delivery call succeeded are collected, so a failed
            ' round is left out of the printed notes while other rounds still print.
            If DDRequest.Delivery(ids, round.First()("SVTIMEVALUE").ToString, frm.responseOfficer, code) Then sent.AddRange(ids)
        Next
        ' The three grids reload even when every round failed, because some rounds may already
        ' have been written before a later one failed.
        LoadDDProcess()
        LoadRound()
        LoadGroupExamine()
        If sent.Count = 0 Then Exit Sub
        Dim doc As New FrmCirDoc("DELIVERYDOCUMENT", objDD.PrintDocumentByGrp(sent))
        doc.Show()
    End Sub
#End Region

#Region "Delivery rounds"
    ''' <summary>Items out for delivery (status 5), of one point and round when chosen.</summary>
    Private Sub LoadRound()
        dgvRound.Rows.Clear()
        Dim location As String = If(cboRlocation.SelectedValue Is Nothing, "", cboRlocation.SelectedValue.ToString)
        ' lblRound.Tag holds the chosen round as date and time joined by a space, and Split
        ' recovers the two parts. Without a chosen round, two empty strings are passed.
        Dim round() As String = If(rbtSelectround.Checked AndAlso lblRound.Tag IsNot Nothing, lblRound.Tag.ToString.Split(" "c), New String() {"", ""})
        dtDeliveryRound = DDRequest.DD_RoundDelivery(location, round(0), round(1))
        If dtDeliveryRound Is Nothing Then Exit Sub
        For Each dr As DataRow In dtDeliveryRound.Rows
            dgvRound.Rows.Add(False, "", dr("ddreqgrpcode"), dr("ddlocationname"), ShowDate(dr("ddsenddate").ToString, dr("ddsendtime").ToString), dr("usercode"),
                              dr("patronname"), dr("barcode"), dr("callno"), dr("title"), dr("ddexamstatusname"), dr("ddreqid"), dr("ddreqgrpid"), "")
        Next
        ' The tab caption shows the count of rows returned by the query.
        tpRound.Text = getMessage("รอบการจัดส่ง ({0})", dtDeliveryRound.Rows.Count)
    End Sub

    Private Sub btnRsearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRsearch.Click, tsbRoundrefresh.Click
        LoadRound()
    End Sub

    Private Sub tsbRoundSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRoundSearch.Click
        gbroundSearch.Visible = Not gbroundSearch.Visible
    End Sub

    ''' <summary>Picks one of the point's coming rounds.</summary>
    Private Sub rbtSelectround_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtSelectround.Click
        ' A round can only be picked for a chosen point, because the dialog is given that point's
        ' id.
        If cboRlocation.SelectedValue Is Nothing Then Exit Sub
        Dim frm As New FrmDDSelectTimesSendRound(New List(Of String) From {cboRlocation.SelectedValue.ToString})
        ' Only the first row the dialog returns is used as the round. The Tag keeps the raw
        ' compact forms for the query, while the label shows the formatted date.
        If frm.ShowDialog = DialogResult.OK AndAlso frm.dtgroup.Rows.Count > 0 Then
            Dim r As DataRow = frm.dtgroup.Rows(0)
            lblRound.Tag = r("ddsenddate").ToString & " " & r("ddsendtime").ToString
            lblRound.Text = ShowDate(r("ddsenddate").ToString, r("ddsendtime").ToString)
        Else
            ' On cancel or an empty choice the no-round option is checked again, so LoadRound does
            ' not filter by a stale round.
            rbtnodate.Checked = True
        End If
    End Sub

    ''' <summary>The delivery note by delivery point of the ticked (or all) items of the rounds.</summary>
    Private Sub tsbrPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbrPrint.Click
        Dim rows = CheckedRows(dgvRound, "colrcheck")
        ' With no ticks, every row in the grid goes to the note. An empty grid prints nothing.
        If rows.Count = 0 Then rows = dgvRound.Rows.Cast(Of DataGridViewRow).ToList
        If rows.Count = 0 Then Exit Sub
        Dim doc As New FrmCirDoc("DDDOCGRPBYDDLOCATION", objDD.PrintDocumentByDDLocation(rows.Select(Function(r) r.Cells("colrddreqid").Value.ToString).ToList))
        doc.Show()
    End Sub
#End Region

#Region "Delivery results"
    ''' <summary>The items of the delivery notes by the search chosen, and by their result.</summary>
    Private Sub LoadGroupExamine()
        Dim type As Integer = cboExamSearchType.SelectedIndex
        Dim value As String = SearchValue(type, txtExamSearch, cboExamDDlocation)
        ' As in LoadDDList, a specific search type with an empty value falls back to type 0, which
        ' means all rows.
        If type > 0 AndAlso value = "" Then type = 0
        dtGroupExamine = RequestGroup.GroupExamineData(type, value)
        ' Maps the result filter's index to a request status: 0 gives no filter, 1 gives 6, 2
        ' gives 7 and 3 gives 5. Math.Max turns an index of -1 (nothing selected) into the
        ' no-filter entry.
        Dim status As String = {"", "6", "7", "5"}(Math.Max(tscSendresult.SelectedIndex, 0))
        If status <> "" AndAlso dtGroupExamine.Rows.Count > 0 Then
            Dim rows = dtGroupExamine.Select("ddreqstatus = " & status)
            ' CopyToDataTable throws on an empty sequence, so when no row matches the status an
            ' empty Clone with the same columns is used instead.
            dtGroupExamine = If(rows.Length > 0, rows.CopyToDataTable, dtGroupExamine.Clone)
        End If
        erowCount = dtGroupExamine.Rows.Count
        ' Each reload starts at the first page, because the row count may have changed under the
        ' old page number.
        ShowExaminePage(0)
        tpDelivery.Text = getMessage("ผลการจัดส่ง ({0})", erowCount)
    End Sub

    Private Sub ShowExaminePage(ByVal page As Integer)
        ' The page size comes from the combo's selected item, and 10 is used when nothing is
        ' selected. The item must convert with CInt.
        epageRow = CInt(If(cboeRowPerPage.SelectedItem, 10))
        ' Floating division with ceiling: 25 rows at 10 per page gives 2.5, so 3 pages. 0 rows
        ' gives 0 pages.
        epageCount = CInt(Math.Ceiling(erowCount / epageRow))
        ' Clamps the requested page into range. Asking for -1 gives 0, and asking past the end
        ' gives the last page. With 0 pages, Min yields -1 and Max brings it back to 0.
        epageNo = Math.Max(Math.Min(page, epageCount - 1), 0)
        dgvGroupExamine.Rows.Clear()
        ' Shows rows from epageNo times epageRow up to the smaller of the next page start and the
        ' row count. Page index 2 of 25 rows shows rows 20 to 24. With 0 rows the upper bound is
        ' -1, so no row is added.
        For i As Integer = epageNo * epageRow To Math.Min((epageNo + 1) * epageRow, erowCount) - 1
            Dim dr As DataRow = dtGroupExamine.Rows(i)
            ' The second value is the absolute row number i + 1 rather than the page position, so
            ' numbering carries on across pages.
            dgvGroupExamine.Rows.Add(False, i + 1, dr("ddreqgrpcode"), dr("ddlocationname"), dr("usercode"), dr("patronname"), dr("barcode"), dr("callno"), dr("title"),
                                     dr("ddexamstatusname"), ShowDate(dr("ddexamdate").ToString, dr("ddexamtime").ToString), dr("officername"), dr("ddreqnote"),
                                     My.Resources.Edit16, My.Resources.Print16, "", dr("ddreqgrpid"))
        Next
        txtePage.Text = (epageNo + 1).ToString
        ' Shows the page count after a slash, so an empty result reads 1/0 in the page box and
        ' label.
        lbleallpage.Text = "/" & epageCount
        btneFirstPage.Enabled = epageNo > 0
        btnePrv.Enabled = epageNo > 0
        ' Next and Last are enabled only while a later page exists. With 0 pages both stay
        ' disabled, because 0 is not less than -1.
        btneNext.Enabled = epageNo < epageCount - 1
        btneLastPage.Enabled = epageNo < epageCount - 1
    End Sub

    ''' <summary>
    ''' Any change of search button, point, refresh or result filter re-queries and re-filters from
    ''' the start, not from the current page's table.
    ''' </summary>
    Private Sub btnExamSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExamSearch.Click, cboExamDDlocation.SelectionChangeCommitted, tsbRrefresh.Click, tscSendresult.SelectedIndexChanged
        LoadGroupExamine()
    End Sub

    Private Sub txtExamSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtExamSearch.KeyDown
        If e.KeyCode = Keys.Enter Then LoadGroupExamine()
    End Sub

    Private Sub cboExamSearchType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboExamSearchType.SelectionChangeCommitted
        cboExamDDlocation.Visible = (cboExamSearchType.SelectedIndex = DDRequest.SearchType.Location)
        txtExamSearch.Visible = Not cboExamDDlocation.Visible
        txtExamSearch.Enabled = cboExamSearchType.SelectedIndex > 0
    End Sub

    Private Sub tsbExamSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExamSearch.Click
        pnlesearch.Visible = Not pnlesearch.Visible
    End Sub

    ''' <summary>Records the result of a delivery note given by its code.</summary>
    Private Sub tsbExamAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExamAdd.Click
        Dim frm As New FrmCirDDSendResult
        ' The dialog result is ignored. The three grids reload after it closes in any case,
        ' because a recorded result moves items out of rounds and into history.
        frm.ShowDialog()
        LoadGroupExamine()
        LoadRound()
        LoadHistory()
    End Sub

    ''' <summary>Edit opens the note's result; Print prints the note again.</summary>
    Private Sub dgvGroupExamine_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGroupExamine.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim row = dgvGroupExamine.Rows(e.RowIndex)
        If dgvGroupExamine.Columns(e.ColumnIndex) Is colEdit Then
            ' Opens the result dialog for this note's group id. After it closes, the same three
            ' grids reload as after adding a result.
            Dim frm As New FrmCirDDSendResult(row.Cells("colexamreqgrpidshow").Value.ToString)
            frm.ShowDialog()
            LoadGroupExamine()
            LoadRound()
            LoadHistory()
        ElseIf dgvGroupExamine.Columns(e.ColumnIndex) Is colprint Then
            ' The note is printed again from the request ids that belong to the row's group id,
            ' not from the grid rows on screen.
            Dim doc As New FrmCirDoc("DELIVERYDOCUMENT", objDD.PrintDocumentByGrp(RequestGroup.getReqIDOfGroupID(row.Cells("colexamreqgrpid").Value.ToString)))
            doc.Show()
        End If
    End Sub

    Private Sub btneFirstPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btneFirstPage.Click, cboeRowPerPage.SelectedIndexChanged
        ' Also runs when the page size changes, so a new size restarts at page 1. The Nothing
        ' check covers the constructor, where the size is set before any results are loaded.
        If dtGroupExamine IsNot Nothing Then ShowExaminePage(0)
    End Sub

    Private Sub btnePrv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnePrv.Click
        ' Relies on ShowExaminePage to clamp, so pressing Previous on the first page stays on page
        ' 1.
        ShowExaminePage(epageNo - 1)
    End Sub

    Private Sub btneNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btneNext.Click
        ShowExaminePage(epageNo + 1)
    End Sub

    Private Sub btneLastPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btneLastPage.Click
        ' With 0 pages this asks for page -1, which the clamp turns into page 0.
        ShowExaminePage(epageCount - 1)
    End Sub
#End Region

#Region "History"
    ''' <summary>Requests cancelled (4), delivered (6) or not delivered (7), newest first.</summary>
    Private Sub LoadHistory()
        dtHistory = objDD.DD_History()
        ' A Nothing result leaves the previous history page, count and caption untouched.
        If dtHistory Is Nothing Then Exit Sub
        rowCount = dtHistory.Rows.Count
        ShowHistoryPage(0)
        tpHistory.Text = getMessage("ประวัติ ({0})", rowCount)
    End Sub

    Private Sub ShowHistoryPage(ByVal page As Integer)
        pageRow = CInt(If(cboRowPerPage.SelectedItem, 10))
        ' Same arithmetic as the results pager: 25 history rows at 10 per page gives 3 pages, and
        ' 0 rows gives 0 pages.
        pageCount = CInt(Math.Ceiling(rowCount / pageRow))
        pageNo = Math.Max(Math.Min(page, pageCount - 1), 0)
        dgvHistory.Rows.Clear()
        ' Page index 1 at 10 rows per page shows rows 10 to 19, numbered 11 to 20 because the
        ' second value is i + 1.
        For i As Integer = pageNo * pageRow To Math.Min((pageNo + 1) * pageRow, rowCount) - 1
            Dim dr As DataRow = dtHistory.Rows(i)
            dgvHistory.Rows.Add(False, i + 1, dr("usercode"), dr("patronname"), dr("barcode"), dr("callno"), dr("title"), dr("itemclassname"), dr("ddlocationname"),
                                ShowDate(dr("ddreqdate").ToString, dr("ddreqtime").ToString), ShowDate(dr("ddsenddate").ToString, dr("ddsendtime").ToString),
                                ShowDate(dr("processdate").ToString, dr("processtime").ToString), dr("ddreqstatusname"), dr("ddreqnote"), dr("ddreqid"), "")
        Next
        txtPage.Text = (pageNo + 1).ToString
        lblallpage.Text = "/" & pageCount
        btnFirstPage.Enabled = pageNo > 0
        btnPrv.Enabled = pageNo > 0
        btnNext.Enabled = pageNo < pageCount - 1
        btnLastPage.Enabled = pageNo < pageCount - 1
    End Sub

    Private Sub btnFirstPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirstPage.Click, cboRowPerPage.SelectedIndexChanged
        ' Shared with the page-size combo. The Nothing check skips the call made during
        ' construction, before LoadHistory has run.
        If dtHistory IsNot Nothing Then ShowHistoryPage(0)
    End Sub

    Private Sub btnPrv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrv.Click
        ShowHistoryPage(pageNo - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        ShowHistoryPage(pageNo + 1)
    End Sub

    Private Sub btnLastPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLastPage.Click
        ShowHistoryPage(pageCount - 1)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        ' The typed number is 1-based and the pager is 0-based, hence the minus one. Out-of-range
        ' pages are clamped, so 0 goes to the first page and 99 to the last.
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then ShowHistoryPage(page - 1)
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Only digits and control characters such as Backspace reach the box, so TryParse fails
        ' only on an empty box or a number too large for an Integer.
        e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar))
    End Sub

    Private Sub txtPage_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPage.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub
#End Region
End Class
