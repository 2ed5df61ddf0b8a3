''' <summary>
''' Lists "other" inspection records joined to their invoices, filters them by budget unit and
''' inspection number, and shows them in a grid one page at a time. Query_OtherExamine runs the
''' database query, keeps the whole result in EDT and its size in rowCount, and remembers the filter
''' in searchUpid and searchKey. Load_OtherExamine then copies only one page of EDT into dgvExamine
''' and sets the paging controls, so it must run after a query. Most handlers re-query and then
''' load, but typing a page number only reloads from EDT. Load_Budget fills the budget combo, whose
''' value "9999" means all units.
''' </summary>
Public Class UcReceiptOther
    ''' <summary>
    ''' Becomes the second part of the "06.formId.method.1" codes shown in the error message boxes.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcReceiptOther
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objPol As New Policy
    Dim objBudget As New Budget

    ''' <summary>
    ''' pageRow is the page size from cmbListNum, pageCount is the number of pages, rowCount is the
    ''' total number of matches, and pageNo is zero-based.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    ''' <summary>
    ''' Holds every row of the last query, not just one page, and Load_OtherExamine indexes it by
    ''' absolute row number.
    ''' </summary>
    Dim EDT As New DataTable
    ''' <summary>
    ''' The budget unit and inspection number of the last query, which the page buttons and the
    ''' page size query again.
    ''' </summary>
    Dim searchUpid As String = "9999"
    Dim searchKey As String = ""

    Sub New()
        InitializeComponent()
        ' Must be set before the first load, because Load_OtherExamine reads the page size from
        ' this combo. The change event it raises does nothing here, because the grid is still
        ' empty.
        cmbListNum.SelectedIndex = 0
        Load_Budget()
        Query_OtherExamine()
        Load_OtherExamine(0)
    End Sub
    ''' <summary>
    ''' Picks the unit name column by UI culture, and nvl falls back to the other language when that
    ''' name is null. Each row is a distinct year and unit pair that has at least one
    ''' other-inspection record, with the newest year first.
    ''' </summary>
    Private Sub Load_Budget()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct b.year,e.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai) as unitname"
                strSQL &= " from lib_acqotherexamine e,lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL &= " where e.upid=uc.upid and uc.unitid=u.unitid and uc.budgetid=b.budgetid"
                strSQL &= " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else
                strSQL = "select distinct b.year,e.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng) as unitname"
                strSQL &= " from lib_acqotherexamine e,lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL &= " where e.upid=uc.upid and uc.unitid=u.unitid and uc.budgetid=b.budgetid"
                strSQL &= " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"
            End If
            Dim dt As New DataTable
            dt = db.GetRows(strSQL)
            Dim ndr As DataRow
            ' If the query gives no table, a table with just UPID and UNITNAME is built. Both
            ' branches then append the same "9999" all-units row and select it.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                If dt Is Nothing Then
                    dt = New DataTable
                    dt.Columns.Add("UPID")
                    dt.Columns.Add("UNITNAME")
                End If
                ndr = dt.NewRow
                ndr("UPID") = "9999"
                ndr("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(ndr)
                cmbBudget.DataSource = dt
                cmbBudget.DisplayMember = dt.Columns("UNITNAME").ToString()
                cmbBudget.ValueMember = dt.Columns("UPID").ToString()
                SelectValue(cmbBudget, "9999")
            Else
                ndr = dt.NewRow
                ndr("UPID") = "9999"
                ndr("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(ndr)
                cmbBudget.DataSource = dt
                cmbBudget.DisplayMember = dt.Columns("UNITNAME").ToString()
                cmbBudget.ValueMember = dt.Columns("UPID").ToString()
                SelectValue(cmbBudget, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' With its default arguments, this queries all units and any inspection number. The filter is
    ''' stored before the query runs, so the paging handlers reuse it even if the query fails.
    ''' </summary>
    Private Sub Query_OtherExamine(Optional upid As String = "9999", Optional ByVal key As String = "")
        searchUpid = upid
        searchKey = key
        Try
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "SELECT E.*,I.INVCODE,I.INVDATE FROM LIB_ACQOTHEREXAMINE E,LIB_ACQINVOICE I"
            ' This is an inner join, so an inspection whose INVID has no invoice row is not
            ' listed.
            strSQL &= " WHERE E.INVID = I.INVID"
            ' "9999" is the all-units value added by Load_Budget, so it adds no unit condition.
            If upid <> "9999" Then
                strSQL += " AND E.UPID=" & upid
            End If
            If key <> "" Then
                ' Matches the inspection number exactly, and single quotes are doubled so they
                ' stay inside the literal.
                strSQL &= " AND E.EXCNO='" & key.Replace("'", "''") & "'"
            End If
            strSQL &= " ORDER BY E.EXCDATE"
            EDT = db.GetRows(strSQL)
            If EDT Is Nothing OrElse EDT.Rows.Count = 0 Then
                rowCount = 0
            Else
                rowCount = EDT.Rows.Count
            End If
            ' The title shows the total number of matches, not the number of rows on the current
            ' page.
            GroupBox4.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ประวัติการตรวจรับอื่นๆ ({0})", rowCount)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_OtherExamine(ByVal page As Integer)
        Try
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            ' For example, with 45 rows and 20 per page, 45/20 = 2.25 rounds up to 3 pages.
            pageCount = Math.Ceiling(rowCount / pageRow)

            If EDT Is Nothing OrElse EDT.Rows.Count = 0 Then
                dgvExamine.Rows.Clear()
            Else
                dgvExamine.Rows.Clear()
                With EDT
                    ' Checks whether the page's last index fits. With 45 rows and 20 per page,
                    ' page 1 needs index 39, which is below 45, so rows 20 to 39 are shown. Page 2
                    ' needs index 59, so the else branch shows rows 40 to 44.
                    If pageRow * (pageNo + 1) - 1 < rowCount Then
                        For i As Integer = (pageRow * pageNo) To (pageRow * (pageNo + 1)) - 1
                            ' The first column is i + 1, so the numbering continues across pages
                            ' instead of restarting at 1.
                            dgvExamine.Rows.Add(
                            CType(i + 1, Integer).ToString(),
                            .Rows(i).Item("EXCNO").ToString(),
                            objClass.ConvertShortDate(.Rows(i).Item("EXCDATE").ToString()),
                            CType(.Rows(i).Item("PRICE").ToString(), Double).ToString("#,##0.00"),
                            .Rows(i).Item("INVCODE").ToString(),
                            objClass.ConvertShortDate(.Rows(i).Item("INVDATE").ToString()),
                            .Rows(i).Item("NOTE").ToString(),
                            objBudget.GetBudgetNameByBudgetID(.Rows(i).Item("UPID").ToString()))
                        Next
                    Else
                        For i As Integer = (pageRow * pageNo) To (rowCount - 1)
                            dgvExamine.Rows.Add(
                            CType(i + 1, Integer).ToString(),
                            .Rows(i).Item("EXCNO").ToString(),
                            objClass.ConvertShortDate(.Rows(i).Item("EXCDATE").ToString()),
                            CType(.Rows(i).Item("PRICE").ToString(), Double).ToString("#,##0.00"),
                            .Rows(i).Item("INVCODE").ToString(),
                            objClass.ConvertShortDate(.Rows(i).Item("INVDATE").ToString()),
                            .Rows(i).Item("NOTE").ToString(),
                            objBudget.GetBudgetNameByBudgetID(.Rows(i).Item("UPID").ToString()))
                        Next
                    End If
                End With
            End If

            lblAllpage.Text = "/" & pageCount
            If pageCount > 1 Then
                ' The box shows the page one-based and can be edited only when there is more than
                ' one page.
                txtPage.Text = CType(pageNo + 1, Integer)
                txtPage.Enabled = True
            Else
                txtPage.Text = CType(pageNo + 1, Integer)
                txtPage.Enabled = False
            End If
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay enabled only while rows remain after this page. On page 2 of 45
            ' rows, 20*3 = 60 is not below 45, so both are disabled.
            If (pageRow * (pageNo + 1)) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        ' After a successful add, the list reloads with default arguments, which clears any unit
        ' or number filter and returns to page 1.
        Dim frmAddReceipt As New DlgAddOtherReceipt
        If frmAddReceipt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Query_OtherExamine()
            Load_OtherExamine(0)
        End If
    End Sub
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        ' Called without arguments, so a refresh also drops the current search filter.
        Query_OtherExamine()
        Load_OtherExamine(0)
    End Sub
    Private Sub cmbListNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        ' Keeps the current filter and restarts at the first page, since the old page number may
        ' not exist at the new size. Nothing happens while the grid is empty.
        If dgvExamine.RowCount Then
            pageNo = 0
            Query_OtherExamine(searchUpid, searchKey)
            Load_OtherExamine(pageNo)
        End If
    End Sub
    Private Sub btnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        pageNo = 0
        ' The page buttons query again with the last search's budget unit and inspection number.
        Query_OtherExamine(searchUpid, searchKey)
        Load_OtherExamine(pageNo)
    End Sub
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        ' Prev and Next rely on Load_OtherExamine disabling them at the ends to keep pageNo in
        ' range.
        pageNo -= 1
        Query_OtherExamine(searchUpid, searchKey)
        Load_OtherExamine(pageNo)
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        pageNo += 1
        Query_OtherExamine(searchUpid, searchKey)
        Load_OtherExamine(pageNo)
    End Sub
    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        ' pageCount - 1 is the last zero-based page. For 45 rows at 20 per page, that is page 2.
        pageNo = pageCount - 1
        Query_OtherExamine(searchUpid, searchKey)
        Load_OtherExamine(pageNo)
    End Sub
    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' Turns the one-based input into a zero-based page, raising 0 or negative input to
                ' the first page. It pages through the existing EDT without querying again.
                Load_OtherExamine(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub
    Private Sub txtPage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Lets through control characters such as backspace, the digits 0 to 9 and Delete, and
        ' discards every other key.
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Starts a new filter from the selected budget unit and the typed inspection number, and
        ' always shows page 1.
        Query_OtherExamine(cmbBudget.SelectedValue.ToString(), txtSearch.Text)
        Load_OtherExamine(0)
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                Query_OtherExamine(cmbBudget.SelectedValue.ToString(), txtSearch.Text)
                Load_OtherExamine(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        ' Each click toggles the search panel between shown and hidden.
        If pnlSearch.Visible = False Then
            pnlSearch.Visible = True
        Else
            pnlSearch.Visible = False
        End If
    End Sub
End Class
