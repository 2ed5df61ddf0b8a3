' Lists the titles waiting for cash purchase in a paged grid, shows the selected one in a detail
' panel, and starts the cash requisition or cash borrowing dialogs for the checked titles. Refresh
' loads the filter combos, rebuilds the detail view, runs the default query into SGDT and shows
' page 0. Search and tsbRefresh run the same query with other filters. The grid, the detail panel
' and the export all read from SGDT. ChosenItems expands the checked rows into item ids in
' SGIDList, which the two dialog buttons pass on, and a dialog closing with OK triggers a full
' Refresh.
Imports System.Data.SqlClient

Partial Public Class UcCashResources
    Inherits System.Windows.Forms.UserControl

    '------------------------------------Form Setting Area-------------------------------------------
    Private formID As String = GlobalVar._UcCashResources
    ''' <summary>
    ''' Supplies the material types and the item queries behind the grid and ChosenItems.
    ''' </summary>
    Private objResource As Resource = New Resource
    ''' <summary>
    ''' Filled by ChosenItems with the comma-joined item ids of the checked titles, and read right
    ''' after by the requisition and borrowing buttons.
    ''' </summary>
    Private strSQL As String = ""
    Private SGIDList As String = ""
    Private List As New ArrayList
    ''' <summary>
    ''' Result of the last query. Query_AcqItem never leaves it Nothing, so paging, detail lookup
    ''' and export can read it directly.
    ''' </summary>
    Private SGDT As New DataTable
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim countDT As New DataTable
    Dim BudgetID As String = ""
    Dim PriceList As New ArrayList
    Dim BudgetList As New ArrayList
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    ''' <summary>
    ''' Status code passed to every query and to the budget and patron lists; the summary on
    ''' Query_AcqItem ties "7" to cash purchase.
    ''' </summary>
    Dim APVFlag As String = "0"
    '------------------------------------vars for paging---------------------------------------------
    'fdate
    Dim UPID As String = ""
    Dim ITEMUPID As String = ""
    'summary
    Dim currentKey As String = ""
    '------------------purchase Search-----------------
    Dim ModeSearch As Boolean = False
    Dim status As String = "7"

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' cmbListNum is set before Refresh so Load_ACQITEM has a page size. Its
        ' SelectedIndexChanged handler does nothing at this point because SGDT is still an empty
        ' table.
        SplitContainer1.Panel2Collapsed = True
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Also called after a dialog returns OK. It goes back to the default query (officer's
    ''' location, other filters "9999") and does not keep the search filters.
    ''' </summary>
    Overrides Sub Refresh()

        Load_MaterialType()
        Load_location()

        Load_BudgetSearch()
        Load_CycleSearch()
        Load_PatronSearch()
        Try
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            ' A fresh UcBook replaces the previous detail control, and the previous one is
            ' disposed once it is off the panel.
            objBook = New UcBook("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' Default query: the officer's own location, no keyword, and "9999" for budget, cycle,
        ' patron and priority, the same values btnClearSearch puts back in the combos.
        Query_AcqItem(status, "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Load_ACQITEM(0)

    End Sub
#Region "Lists"
    ''' <summary>
    ''' Patron of the shown title; it is set from the selected row's patronid or by the patron
    ''' search dialog.
    ''' </summary>
    Dim memberid As String = ""

    Private Sub Load_MaterialType()
        Dim dt As DataTable = objResource.MatType
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        cmbMatType.DataSource = dt
        cmbMatType.DisplayMember = "MATTYPENAME"
        cmbMatType.ValueMember = "MATTYPEID"
        cmbMatType.SelectedIndex = 0
    End Sub

    Private Sub Load_location()
        BindAll(cmblocation, Rows(objPolicy.Location()), "LOCATIONID", "LOCATIONNAME", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
        ' Preselects the officer's own location, matching the location the default query uses.
        SelectValue(cmblocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
    End Sub

    Private Sub Load_BudgetSearch()
        BindAll(cmbSearchBudget, objPolicy.QueryBudgetSearch(status), "UPID", "UNITNAME", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
        BindAll(cmbSPrio, Rows(objPolicy.Priority), "PRIOID", "PRIONAME", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    Private Sub Load_CycleSearch()
        BindAll(cmbCycle, Rows(objPolicy.QuerySuggestCycle()), "CYCID", "CYCDESC", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    Private Sub Load_PatronSearch()
        BindAll(cmbPatron, Patrons(status), "PATRONID", "USERSUGGEST", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]"))
    End Sub

    ''' <summary>
    ''' The titles waiting for a cash purchase (status 7), by the filters given.
    ''' </summary>
    Private Sub Query_AcqItem(ByVal status As String, ByVal acqbibid As String, ByVal searchtype As Integer, ByVal keyword As String, ByVal locationid As String,
                              ByVal budgetid As String, ByVal cycle As String, ByVal patron As String, ByVal datefrom As String, ByVal dateto As String, ByVal prio As String)
        Try
            SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio)
            If SGDT Is Nothing Then SGDT = New DataTable
            rowCount = SGDT.Rows.Count
            ' The group box caption carries the row count through the message's {0} placeholder.
            grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรที่จัดซื้อด้วยเงินสด ({0})", rowCount)
        Catch ex As Exception
            ' On failure SGDT and rowCount keep their previous values, so the grid still pages
            ' through the last good result.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_ACQITEM(ByVal page As Integer)
        Dim pageRow As Integer = CInt(cmbListNum.SelectedItem)
        ' Example: 45 rows at 20 per page give Ceiling(2.25) = 3 pages. A request for page 5 is
        ' clamped to Min(5, 2) = 2, so rows 40 to 59 go to ShowRows.
        pageCount = CInt(Math.Ceiling(rowCount / pageRow))
        ' With no rows pageCount is 0, Min gives -1 and Max lifts it to 0. The label then reads
        ' "/0", the box shows page 1 and all four navigation buttons are disabled.
        pageNo = Math.Max(0, Math.Min(page, pageCount - 1))
        ShowRows(dgvSuggestion, SGDT, pageRow * pageNo, pageRow * (pageNo + 1) - 1)
        lblAllpage.Text = "/" & CStr(pageCount)
        txtPage.Text = CStr(pageNo + 1)
        btnFirst.Enabled = pageNo > 0
        btnPrev.Enabled = pageNo > 0
        btnNext.Enabled = pageNo < pageCount - 1
        btnLast.Enabled = pageNo < pageCount - 1
    End Sub

    Private Sub Search()
        ModeSearch = True
        ' The highlight in CellPainting uses this processed key, while the query below gets the
        ' raw text box value.
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Query_AcqItem(status, "", cmbSearchType.SelectedIndex, txtSearch.Text, Value(cmblocation), Value(cmbSearchBudget), Value(cmbCycle), Value(cmbPatron), "", "", Value(cmbSPrio))
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' The item ids of the checked titles (all copies of each title in its budget unit), joined
    ''' with commas into SGIDList; False with "msg" when none is checked.
    ''' </summary>
    Private Function ChosenItems(ByVal msg As String) As Boolean
        ' List is rebuilt on every call, so ids from an earlier choice do not carry over.
        List = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If Not CBool(row.Cells("ColCheck").Value) Then Continue For
            Dim upid As String = row.Cells("Colupid").Value.ToString
            ' A row stands for one title in one budget unit, so the upid becomes an SQL condition
            ' fragment, " is null" when empty or "=upid". Every item id of that title in that unit
            ' is added.
            For Each r As DataRow In objResource.QueryAcqItemIDFromAcqBibID(status, row.Cells("ColACQBIBID").Value.ToString, "", If(upid = "", " is null", "=" & upid), "").Rows
                List.Add(r("acqitemid").ToString)
            Next
        Next
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, msg), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Example: ids 12, 15 and 31 give "12,15,31".
        SGIDList = String.Join(",", List.ToArray())
        Return True
    End Function
#End Region

#Region "Events"
    ''' <summary>
    ''' Makes the cash requisition (FrmCreateCashRequistion) for the checked titles.
    ''' </summary>
    Private Sub btnCashReq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCashReq.Click
        If Not ChosenItems("เลือกทรัพยากรที่ต้องการจัดทำใบขอเบิกเงินสด") Then Exit Sub
        ' Refresh only when the dialog returns OK, which reloads the list so titles moved on by
        ' the dialog no longer appear.
        If New FrmCreateCashRequistion(SGIDList).ShowDialog() = DialogResult.OK Then Refresh()
    End Sub

    ''' <summary>
    ''' Makes the cash borrowing (FrmCreateCashBorrowing) for the checked titles.
    ''' </summary>
    Private Sub btnBRCash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBRCash.Click
        If Not ChosenItems("เลือกทรัพยากรที่ต้องการจัดทำใบยืมเงินทดรองจ่าย") Then Exit Sub
        If New FrmCreateCashBorrowing(SGIDList).ShowDialog() = DialogResult.OK Then Refresh()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then Search()
    End Sub

    Private Sub btnClearSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClearSearch.Click
        txtSearch.Text = ""
        For Each cmb As ComboBox In New ComboBox() {cmbSearchBudget, cmbCycle, cmbPatron, cmbSPrio, cmblocation}
            ' Puts each filter combo back on "9999". The list itself stays as it is until the next
            ' search or refresh.
            SelectValue(cmb, "9999")
        Next
        ModeSearch = False
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition.Visible = Not pnCondition.Visible
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        ' Turning search mode off stops the title highlight in CellPainting.
        ModeSearch = False
        Query_AcqItem(status, "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Load_ACQITEM(0)
    End Sub

    Private Sub tsbExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Dim dt As DataTable = objClass.CreateDatatableForExport("book")
        ' Exports every row of SGDT, not just the current page. Rows.Add fills columns by
        ' position, so these ten values must stay in the order of the "book" export table.
        For Each dr As DataRow In SGDT.Rows
            dt.Rows.Add(dr("itemTitle").ToString, dr("isbn").ToString, dr("edition").ToString, dr("year").ToString, dr("publisher").ToString,
                        dr("langcode").ToString, dr("quantity").ToString, dr("netprice").ToString, dr("repeatnote").ToString, dr("usersuggest").ToString)
        Next
        Dim dlg As New FrmExportItem(dt)
        dlg.ShowDialog()
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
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
        ' Changing the page size goes back to the first page; with nothing loaded there is nothing
        ' to page.
        If SGDT IsNot Nothing AndAlso SGDT.Rows.Count > 0 Then Load_ACQITEM(0)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        ' The box holds a 1-based page number; Load_ACQITEM clamps values outside the range.
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then Load_ACQITEM(page - 1)
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Only digits and control keys such as Backspace reach the box.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        ' A click anywhere on a row toggles its check cell.
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub dgvSuggestion_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        ' Commits the check box edit at once so the cell Value that ChosenItems reads is current.
        dgvSuggestion.EndEdit()
    End Sub

    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ckbAll.Click
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            ' Sets every loaded grid row, which is the current page, to the header box state.
            row.Cells("ColCheck").Value = ckbAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Shows the chosen title in the detail panel.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing OrElse SGDT Is Nothing Then Exit Sub
        ' The current row may still be being filled (ShowRows adds it before setting its cells).
        ACQBIBID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        If ACQBIBID = "" Then Exit Sub
        ITEMUPID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("Colupid").Value)
        ' The same acqbibid can appear once per budget unit, so the filter on acqbibid is narrowed
        ' by upid. A DBNull upid gives "" and so matches an empty ITEMUPID.
        For Each row As DataRow In SGDT.Select("acqbibid = " & ACQBIBID)
            If row("upid").ToString <> ITEMUPID Then Continue For
            ' Choosing the material type first swaps the detail control through
            ' cmbMatType_SelectedValueChanged before ShowResource fills it.
            SelectValue(cmbMatType, row("mattypeid").ToString)
            ShowResource(pnlDetail, row)
            ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
            memberid = row("patronid").ToString
            txtApprover.Text = row("usersuggest").ToString
            txtRepeat.Text = row("repeatnote").ToString
        Next
    End Sub

    ''' <summary>
    ''' Shows the view of the material type chosen: UcBook (1), UcMap (4), else UcComputerFile.
    ''' </summary>
    Private Sub cmbMatType_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMatType.SelectedValueChanged
        ' Skips the moments while binding when SelectedValue is not a plain number yet.
        If cmbMatType.SelectedValue Is Nothing OrElse Not IsNumeric(cmbMatType.SelectedValue) Then Exit Sub
        Dim uc As UserControl
        Select Case CInt(cmbMatType.SelectedValue)
            Case 1 : uc = New UcBook("view")
            Case 4 : uc = New UcMap("view")
            Case Else : uc = New UcComputerFile("view")
        End Select
        If objBook IsNot Nothing Then
            pnlDetail.Controls.Clear()
            objBook.Dispose()
        End If
        objBook = uc
        pnlDetail.Controls.Add(uc)
        uc.Dock = DockStyle.Fill
    End Sub

    Private Sub btnSelectUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectUser.Click
        ' The patron search form is loaded by reflection from Patron.exe in the application
        ' folder. The type name is built from the assembly name plus ".FrmPTSearch", and the
        ' instance is used through the ItfPatronSearch interface.
        Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
        Dim search As BelsaVik.ItfPatronSearch = CType(Activator.CreateInstance(asm.GetType(asm.GetName().Name & ".FrmPTSearch")), BelsaVik.ItfPatronSearch)
        search.sSearchType = BelsaVik.GlobalVar.sPatron.COno
        If search.getForm.ShowDialog() = DialogResult.OK Then
            ' Overrides the patron taken from the selected row; the name shown comes from the
            ' member id.
            memberid = search.sMemberID
            txtApprover.Text = objClass.GetUserNameByMemberid(memberid)
        End If
    End Sub

    Private Sub dgvSuggestion_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvSuggestion.CellFormatting
        ' Repeat notes equal to the repeat marker text are drawn in red.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = dgvSuggestion.Columns("ColRepeatNote").Index AndAlso e.Value IsNot Nothing AndAlso e.Value.ToString = "ซ้ำ" Then e.CellStyle.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' In search mode the title column marks the searched text in gold.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If Not ModeSearch OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> dgvSuggestion.Columns("ColitemTitle").Index OrElse currentKey = "" Then Exit Sub
        ' Example: for title "Data Science" and key "sci", idx is 5. "Data " is measured for the
        ' offset and "Sci" for the width, so the original casing is kept.
        Dim text As String = e.FormattedValue.ToString
        Dim idx As Integer = text.ToLower.IndexOf(currentKey.ToLower)
        If idx < 0 Then Exit Sub
        e.PaintBackground(e.CellBounds, True)
        Dim before As Size = TextRenderer.MeasureText(e.Graphics, text.Substring(0, idx), e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
        Dim match As Size = TextRenderer.MeasureText(e.Graphics, text.Substring(idx, currentKey.Length), e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
        Using brush As New SolidBrush(Color.Gold)
            ' Max(..., 2) keeps the box at least 2 pixels inside the cell when the match starts at
            ' index 0 and the measured prefix is empty.
            e.Graphics.FillRectangle(brush, e.CellBounds.X + Math.Max(before.Width - 5, 2), e.CellBounds.Y + 2, match.Width - 6, e.CellBounds.Height - 5)
        End Using
        ' Text is drawn over the gold box, and Handled stops the grid from painting the cell again
        ' over it.
        e.PaintContent(e.CellBounds)
        e.Handled = True
    End Sub
#End Region

End Class
