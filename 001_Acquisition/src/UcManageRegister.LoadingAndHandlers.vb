' Manages the serial acquisitions that wait for a subscription letter in one process status (900
' at start). It fills the lookup and filter combos, loads the matching items into SGDT, and pages
' SGDT into dgvSuggestion. The constructor and Refresh run every loader and then the unfiltered
' query; Search and Refresh re-query and always return to page 0. Ticked grid rows go through
' CheckedItems, which turns them into the comma-separated item ids that printing and the
' not-to-acquire dialog act on. Selecting a row copies its SGDT fields into the detail panel and
' keeps ACQBIBID for the repeat check.
Imports BelsaVik

Partial Public Class UcManageRegister
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Form number used as the second part of every error code shown by this control's catch
    ''' blocks.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcManageRegister
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim objVendor As New Vendor
    Dim objAcqSrl As New AcqSerialClass
    Dim objDoc As New AcqDocumentClass
    ''' <summary>
    ''' Set only by tsbEditDetail_Click in this file; nothing here resets it.
    ''' </summary>
    Dim editmode As Boolean = False
    ''' <summary>
    ''' Filled from the selected row's upid in dgvSuggestion_SelectionChanged.
    ''' </summary>
    Dim BudgetID As String = ""
    ''' <summary>
    ''' Acquisition bib id of the last selected grid row. It is kept across re-queries, so
    ''' btnCheckRepeat_Click looks it up again in SGDT and stops if no row matches.
    ''' </summary>
    Dim ACQBIBID As String = ""

    ''' <summary>
    ''' Passed to every query and to the document fetch, so the control works only on items in this
    ''' process status; printing moves items out of it.
    ''' </summary>
    Dim status As String = "900" 'สถานะเริ่มต้น
    ''' <summary>
    ''' Shared scratch for the SQL text each loader builds before GetRows; every loader overwrites
    ''' it.
    ''' </summary>
    Dim strSQL As String = ""

    Public Sub New()
        InitializeComponent()
        ' The detail panel starts hidden; tsbEditDetail and lblSplit open it.
        SplitContainer1.Panel2Collapsed = True
        ' Set before Refresh because Load_ACQITEM reads the page size from cmbListNum. The
        ' SelectedIndexChanged this raises only pages when SGDT has rows.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Refresh()
    End Sub

    ''' <summary>
    ''' Overrides Control.Refresh, so any Refresh call on this control reloads every combo and the
    ''' unfiltered list instead of only repainting. Query_Serial passes fixed "9999" filters and
    ''' does not read the combos, and Load_ACQITEM then shows page 0.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_location()
        Load_BookPublisher()
        Load_Language()
        Load_MaterialType()
        Load_Priority()
        Load_Freq()
        Load_BudgetSearch()
        Load_CycleSearch()
        Load_PatronSearch()
        Query_Serial(status)
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' 2016-02-01 : แผนก
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_PatronSearch()
        ' Both branches add a "9999" row labelled as all and select it; "9999" is the same value
        ' Query_Serial sends for every filter. When the query returns Nothing, an empty two-column
        ' table is built first, so the combo still has that single entry.
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryPatronSearch(status)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                If dt Is Nothing Then
                    dt = New DataTable
                    dt.Columns.Add("PATRONID")
                    dt.Columns.Add("USERSUGGEST")
                End If
                Dim dr As DataRow = dt.NewRow
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            Else
                Dim dr As DataRow = dt.NewRow
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            End If
        Catch ex As Exception
            ' Each step reports "06.formId.n.1" with its own n (1 to 11 here), so the message
            ' shows which step failed; the combo keeps whatever it held before.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' 2016-02-01 : รอบ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_CycleSearch()
        Try
            Dim ObjDB As New BelsaVik.Database.DbExecute
            Dim _dt As New DataTable
            ' The cycle and budget loaders rebuild the table only when the query returns Nothing.
            ' An empty result still gets the "9999" row.
            strSQL = objPolicy.QuerySuggestCycle
            _dt = ObjDB.GetRows(strSQL)
            If _dt Is Nothing Then
                _dt = New DataTable
                _dt.Columns.Add("CYCID")
                _dt.Columns.Add("CYCDESC")
            End If
            Dim row As DataRow = _dt.NewRow
            row("CYCID") = "9999"
            row("CYCDESC") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            _dt.Rows.Add(row)
            cmbCycle.DataSource = _dt
            cmbCycle.DisplayMember = _dt.Columns("CYCDESC").ToString
            cmbCycle.ValueMember = _dt.Columns("CYCID").ToString
            SelectValue(cmbCycle, "9999")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' 2016-02-01 : หน่วยงาน
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_BudgetSearch()
        Try
            Dim dt As New DataTable
            ' Filtered by the same status as the list itself.
            dt = objAcqSrl.QueryBudgetSearch(status)
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("UPID")
                dt.Columns.Add("UNITNAME")
            End If
            Dim dr As DataRow = dt.NewRow
            dr("UPID") = "9999"
            dr("UNITNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(dr)
            cmbSearchBudget.DataSource = dt
            cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
            cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
            SelectValue(cmbSearchBudget, "9999")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Freq()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryFreq()
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                ' With no frequencies the combo is left unbound. The location, language,
                ' material-type, priority and publisher loaders do the same.
                Exit Sub
            Else
                cmbFreq.DataSource = dt
                cmbFreq.DisplayMember = dt.Columns("freqdesc").ToString
                cmbFreq.ValueMember = dt.Columns("freqid").ToString
                SelectValue(cmbFreq, "x")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_location()
        Try
            Dim ObjDB As New BelsaVik.Database.DbExecute
            Dim _dt As New DataTable
            strSQL = objPolicy.Location
            _dt = ObjDB.GetRows(strSQL)
            ' Among the lookup-list loaders, only location gets the "9999" all row, and only when
            ' rows exist. Its default is the logged-in user's location from GetOfficerLocation,
            ' not the all row.
            If _dt Is Nothing OrElse _dt.Rows.Count = 0 Then
                Exit Sub
            Else
                Dim dr As DataRow = _dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                _dt.Rows.Add(dr)
                cmblocation.DataSource = _dt
                cmblocation.DisplayMember = _dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = _dt.Columns("LOCATIONID").ToString
                SelectValue(cmblocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Language()
        Try
            Dim ObjDB As New BelsaVik.Database.DbExecute
            Dim _dt As New DataTable
            strSQL = objPolicy.Language
            _dt = ObjDB.GetRows(strSQL)
            If _dt Is Nothing OrElse _dt.Rows.Count = 0 Then
                Exit Sub
            Else
                cmbLanguage.DataSource = _dt
                cmbLanguage.DisplayMember = _dt.Columns("NAME").ToString
                cmbLanguage.ValueMember = _dt.Columns("LANGCODE").ToString
                SelectValue(cmbLanguage, "tha")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_MaterialType()
        Try
            Dim _dt As New DataTable
            _dt = objPolicy.QueryMatTypeSerial
            If _dt Is Nothing OrElse _dt.Rows.Count = 0 Then
                Exit Sub
            Else
                cmbMatType.DataSource = _dt
                cmbMatType.DisplayMember = _dt.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = _dt.Columns("MATTYPEID").ToString
                ' Material type has no preferred default, so the first row is picked.
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 7, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Priority()
        Try
            Dim ObjDB As New BelsaVik.Database.DbExecute
            Dim _dt As New DataTable
            strSQL = objPolicy.Priority
            _dt = ObjDB.GetRows(strSQL)
            If _dt Is Nothing OrElse _dt.Rows.Count = 0 Then
                Exit Sub
            Else
                cmbPriority.DataSource = _dt
                cmbPriority.DisplayMember = _dt.Columns("PRIONAME").ToString
                cmbPriority.ValueMember = _dt.Columns("PRIOID").ToString
                SelectValue(cmbPriority, objClass.GetPrioID())
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 8, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_BookPublisher()
        Try
            Dim ObjDB As New BelsaVik.Database.DbExecute
            Dim _dt As New DataTable
            strSQL = objVendor.QueryPublisher("")
            _dt = ObjDB.GetRows(strSQL)
            If _dt Is Nothing OrElse _dt.Rows.Count = 0 Then
                Exit Sub
            Else
                cmbPublisher.DataSource = _dt
                cmbPublisher.DisplayMember = _dt.Columns("VDNAME").ToString
                cmbPublisher.ValueMember = _dt.Columns("VDID").ToString
                SelectValue(cmbPublisher, "0")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 9, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    'สำหรับการกดค้นหา ค้นหาแบบเลือกเงื่อนไข
    Private Sub Query_SearchSerial(ByVal status As String)
        Try
            SGDT = New DataTable
            ' Sends each filter combo's SelectedValue plus the search-type index and text. A combo
            ' left on its "9999" row sends the same value Query_Serial uses. A combo with no
            ' selected value throws here and is reported as code 10.
            SGDT = objAcqSrl.QueryAcqItemCount(status, "", cmblocation.SelectedValue.ToString, cmbPatron.SelectedValue.ToString, _
                                               cmbSearchBudget.SelectedValue.ToString, cmbSearchType.SelectedIndex, txtSearch.Text, cmbCycle.SelectedValue.ToString)
            ' With no rows the header count is 0 and edit/export are disabled; SGDT may then be
            ' Nothing, which the grid handlers check.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบสมัครสมาชิก ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
            Else
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                ' rowCount drives both the header and Load_ACQITEM's page count, so it must be set
                ' before Load_ACQITEM runs.
                rowCount = SGDT.Rows.Count
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบสมัครสมาชิก ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 10, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    'สำหรับการกดค้นหา แบบไม่เลือกเงื่อนไข
    Private Sub Query_Serial(ByVal status As String)
        Try
            SGDT = New DataTable
            ' Reads none of the filter controls: fixed "9999" values and 999 in place of the
            ' search-type index. Refresh and tsbRefresh use this path.
            SGDT = objAcqSrl.QueryAcqItemCount(status, "", "9999", "9999", "9999", 999, "", "9999")
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบสมัครสมาชิก ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
            Else
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบสมัครสมาชิก ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 11, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#Region "List"
    ''' <summary>
    ''' Shows page "page" (0-based) of SGDT, cmbListNum rows a page.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        ' The page size comes from cmbListNum's selected item, so every item there must be a
        ' number.
        pageRow = CInt(cmbListNum.SelectedItem)
        ' rowCount / pageRow is floating-point division in VB, so Ceiling rounds up. For example,
        ' 45 rows at 20 a page gives 3 pages; asking for page 5 clamps to 2 and requests rows 40
        ' to 59. With 0 rows, pageCount is 0, Min gives -1 and Max lifts it to 0, so the label
        ' reads "/0", the box reads "1" and all four navigation buttons are disabled.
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
    ''' The acquisition ids of the checked serials, joined with commas; "" when none is checked.
    ''' </summary>
    Private Function CheckedItems() As String
        ' List is rebuilt on each call, and only rows now in dgvSuggestion are read. Each ticked
        ' serial expands to its item ids for the current status, so ticked serials with items
        ' 11,12 and 15 give "11,12,15". A ticked serial with no items adds nothing.
        List = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells("ColCheck").Value) Then
                For Each r As DataRow In objResource.QueryAcqItemIDFromAcqBibID(status, row.Cells("ColACQBIBID").Value.ToString, "", "", "").Rows
                    List.Add(r("acqitemid").ToString)
                Next
            End If
        Next
        Return String.Join(",", List.ToArray())
    End Function
#End Region

#Region "Events"
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ' Returns to page 0 because the old page number may not exist in the new result.
        Query_SearchSerial(status)
        Load_ACQITEM(0)
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter in the search box runs the same search as the button.
        If e.KeyCode = Keys.Enter Then btnSearch_Click(sender, e)
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        ' Reloads without filters; the filter combos keep their selections, but these take effect
        ' only on the next Search.
        Query_Serial(status)
        Load_ACQITEM(0)
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
    End Sub

    Private Sub grbDgv_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles grbDgv.Enter
        dgvSuggestion.Focus()
    End Sub

    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirst.Click
        Load_ACQITEM(0)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        ' Prev, Next, Last and the page box pass raw numbers. Load_ACQITEM clamps them, so no
        ' range check is needed here.
        Load_ACQITEM(pageNo - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Load_ACQITEM(pageNo + 1)
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLast.Click
        Load_ACQITEM(pageCount - 1)
    End Sub

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        ' Skipped when no rows are loaded, which also covers the change raised in the constructor
        ' before Refresh.
        If SGDT IsNot Nothing AndAlso SGDT.Rows.Count > 0 Then Load_ACQITEM(0)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        ' The box is 1-based and Load_ACQITEM is 0-based. Text that does not parse, which pasting
        ' can still produce, is ignored.
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then Load_ACQITEM(page - 1)
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Control characters pass through so Backspace, Enter and Ctrl shortcuts keep working.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        ' A click anywhere in the grid flips the current row's tick.
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub dgvSuggestion_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        ' Commits the checkbox edit at once, so ColCheck's Value already holds the new state when
        ' CheckedItems or the print loop reads it.
        dgvSuggestion.EndEdit()
    End Sub

    ''' <summary>
    ''' Shows the chosen serial's fields in the detail panel.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        ' CStr of a missing value gives "", so rows without an acquisition bib id are skipped too.
        If dgvSuggestion.CurrentRow Is Nothing OrElse SGDT Is Nothing OrElse CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value) = "" Then Exit Sub
        ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        ' The id goes into the filter unquoted, so it is compared as a number. If several SGDT
        ' rows match, the last one fills the panel.
        For Each row As DataRow In SGDT.Select("acqbibid = " & ACQBIBID)
            txtTitle.Text = Cell(row, "title") : txtISSN.Text = Cell(row, "isbn", "issn")
            txtYear.Text = Cell(row, "year") : txtPrice.Text = Cell(row, "price") : txtNetprice.Text = Cell(row, "netprice")
            SelectValue(cmbPublisher, Cell(row, "publisherid")) : SelectValue(cmbLanguage, Cell(row, "langcode"))
            SelectValue(cmbPriority, Cell(row, "prioid")) : SelectValue(cmbFreq, Cell(row, "freqid"))
            txtApprover.Text = Cell(row, "usersuggest") : txtRepeat.Text = Cell(row, "repeatnote")
            txtBName.Text = Cell(row, "unitname") : txtBCode.Text = Cell(row, "unitcode")
            txtBBalance.Text = Cell(row, "balance") : txtBBalanceTemp.Text = Cell(row, "balancetemp")
            ' BudgetID keeps the budget unit of the serial shown in the panel.
            BudgetID = Cell(row, "upid")
        Next
    End Sub

    Private Sub tsbEditDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditDetail.Click
        ' Only opens the panel and sets editmode; the selection handler has already filled the
        ' fields.
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        SplitContainer1.Panel2Collapsed = False
        editmode = True
    End Sub

    ''' <summary>
    ''' Suggests a new serial to subscribe to (FrmAddSrlItem).
    ''' </summary>
    Private Sub tsbNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNew.Click
        Dim frm As New FrmAddSrlItem(2, 2, FrmAddSrlItem.EditMode.add, "")
        ' The list reloads only when the dialog closes with OK.
        If frm.ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Prints the subscription letters of the checked serials (document "register").
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click, btnPrint.Click
        ' Item ids are gathered first, both to refuse an empty selection and for the status update
        ' after printing.
        Dim ids As String = CheckedItems()
        If ids = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องการออกใบสมัครสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The template follows the UI culture: "en" gives the English letter, any other culture
        ' the Thai one.
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "register-EN", "register-TH")
        ' The letter's query takes one serial (acqbibid); each ticked serial's rows join the one letter.
        Dim dt As DataTable = Nothing
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If Not CBool(row.Cells("ColCheck").Value) Then Continue For
            Dim one As DataTable = objDoc.GetDocument("register", docname, True, row.Cells("ColACQBIBID").Value.ToString, "", CInt(status), "", acqSort.Defaultvalue)
            ' The first non-Nothing table becomes dt and later ones merge into it. If every fetch
            ' returns Nothing, dt stays Nothing and goes to the viewer as it is.
            If dt Is Nothing Then dt = one Else If one IsNot Nothing Then dt.Merge(one)
        Next
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.JRegister)
        ' Statuses change only when the document form closes with OK; cancelling leaves every item
        ' in the current status.
        If frm.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Sent: the serials wait for their membership (901, UcManageMember), as a renewal letter moves its serial to 905.
        Dim db As New Database.DbExecute
        For Each id As String In ids.Split(","c)
            ' Each item id gets its own parameterised update, run one after another.
            db.Execute("update lib_acqitem set processid = 901 where acqitemid = :acqitemid", New Database.SQLParam(":acqitemid", id))
        Next
        ' Reloads the unfiltered list at page 0, so the moved items are re-queried.
        tsbRefresh_Click(sender, e)
    End Sub

    Private Sub btnNoAcq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoAcq.Click
        Dim ids As String = CheckedItems()
        If ids = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' DlgNotAcq receives item ids, not bib ids; the list reloads only on OK.
        If New DlgNotAcq(ids, DlgNotAcq.sgType.additem).ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    Private Sub btnRate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRate.Click
        Dim frmRate As New DlgCurrency
        frmRate.ShowDialog()
    End Sub

    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnRate.MouseHover
        ' The tooltip text is set again on every hover, in the current message language.
        ToolTip1.SetToolTip(btnRate, MessageLanguage.getMessage(Me.GetType, "อัตราแลกเปลี่ยนเงินตรา"))
    End Sub

    Private Sub btnCheckRepeat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckRepeat.Click
        ' A serial must have been selected in the grid first.
        If ACQBIBID = "" Then Exit Sub
        Dim rows() As DataRow = SGDT.Select("acqbibid = " & ACQBIBID)
        If rows.Length = 0 Then Exit Sub
        ' An empty repeatflag becomes 0 before CInt, so a serial never marked still opens the
        ' dialog.
        Dim dlg As New DlgRepeat(CInt(If(Cell(rows(0), "repeatflag") = "", "0", Cell(rows(0), "repeatflag"))), Cell(rows(0), "repeatnote"), ACQBIBID, Cell(rows(0), "bibid"))
        dlg.ShowDialog()
    End Sub
#End Region

End Class
