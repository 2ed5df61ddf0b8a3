' Shows, for one acquisition budget, the grouped list of acquisition items whose process status is
' in a fixed set, with location, status and keyword filters and a paged grid. Refresh fills the
' location and status combos, runs QueryItem with no filters and shows page 0. QueryItem builds
' the SQL and stores the result in the shared DT and rowCount fields. Load_itemTransaction then
' copies one page of DT into dgvSuggestion and sets the paging controls. The search and paging
' handlers repeat the same two steps, so QueryItem must run before Load_itemTransaction sees new
' data.
Imports BelsaVik.Database

Public Class DlgItemTransaction

    Const FormID As Integer = 139
    ''' <summary>
    ''' Joined unquoted into every query's budget condition, so it must hold text the database can
    ''' compare as a number.
    ''' </summary>
    Dim _budgetid As String = ""
    Dim strSQL As String = ""

    ''' <summary>
    ''' Process status ids allowed in the status combo and, when no single status is chosen, in the
    ''' item query.
    ''' </summary>
    Dim pcsid As String = "210,211,212,214,220,221,304,401,402,403,404,405,601,901,904,905"

    ''' <summary>
    ''' pageRow is rows per page (from cmbListNum), pageCount is the total number of pages, rowCount
    ''' is the number of grouped rows in DT, and pageNo is the zero-based current page.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    ''' <summary>
    ''' Result of the last QueryItem run, shared with Load_itemTransaction, which pages through it
    ''' without querying again.
    ''' </summary>
    Dim DT As DataTable

    Dim objPolicy As New AcqPolicy
    Public Sub New(ByVal budgetid As String)
        InitializeComponent()
        _budgetid = budgetid
    End Sub

    ''' <summary>
    ''' Order matters: the combos get their "9999" defaults first, then QueryItem fills DT and
    ''' rowCount, which Load_itemTransaction needs to draw page 0.
    ''' </summary>
    Public Overrides Sub Refresh()
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Load_location()
        Load_Status()
        QueryItem("9999", "9999", 0, "")
        Load_itemTransaction(0)
    End Sub

    Private Sub Load_Status()
        Try
            Dim db As New DbExecute
            ' Lists only the statuses that items of this budget actually have, limited to the
            ' pcsid set, so the combo never offers a status with no matching rows.
            strSQL = "SELECT distinct i.processid, NVL(p.pcsdetailthai,p.pcsdetaileng) as pcsname"
            strSQL &= " FROM lib_acqbudget b,"
            strSQL &= " lib_acqtransaction t,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= "  lib_acqprocessstatus p,"
            strSQL &= " lib_acqvendor v"
            strSQL &= " WHERE i.acqbibid = bib.acqbibid"
            strSQL &= " AND b.budgetid      =t.budgetid"
            strSQL &= " AND t.acqitemid     =i.acqitemid"
            strSQL &= " AND i.processid     =p.pcsid"
            strSQL &= " AND bib.publisherid = v.vdid"
            strSQL &= " AND t.budgetid      =" & _budgetid
            strSQL &= " AND I.PROCESSID    IN (" & pcsid & ")"
            strSQL &= " order by pcsname"
            Dim dt As New DataTable
            dt = db.GetRows(strSQL)
            If dt.Rows.Count > 0 Then

                ' Adds the "9999" row that QueryItem reads as no status filter. It is appended
                ' after the sorted rows, so it sits at the end of the list but is selected. With
                ' no rows, the combo stays unbound and btnSearch falls back to "9999".
                Dim dr As DataRow = dt.NewRow
                dr("processid") = "9999"
                dr("pcsname") = getMessage("[ทั้งหมด]")
                dt.Rows.Add(dr)

                cmbSearchStatus.DataSource = dt
                cmbSearchStatus.DisplayMember = dt.Columns("pcsname").ToString
                cmbSearchStatus.ValueMember = dt.Columns("processid").ToString
                cmbSearchStatus.SelectedValue = "9999"
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub Load_location()
        Try

            Dim db As New DbExecute
            Dim dt As New DataTable
            ' The query text comes from AcqPolicy and must return LOCATIONID and LOCATIONNAME
            ' columns for the binding below.
            strSQL = objPolicy.QueryLocation()

            dt = db.GetRows(strSQL)

            If dt.Rows.Count > 0 Then

                ' As in Load_Status, "9999" is the sentinel that QueryItem reads as no location
                ' filter.
                Dim dr As DataRow = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = getMessage("[ทั้งหมด]")
                dt.Rows.Add(dr)

                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                cmblocation.SelectedValue = "9999"
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Each parameter set to "9999" (location, status) or "" (keyword) removes its filter. Each
    ''' result row is one group of items with the same bib, status, prices, patron and unit policy,
    ''' and qty counts the items in it.
    ''' </summary>
    Private Sub QueryItem(Optional ByVal locationid As String = "", Optional ByVal statusid As String = "", Optional ByVal searchtype As Integer = 0, Optional ByVal keyword As String = "")
        Try
            Dim db As New DbExecute

            strSQL = "select  count(i.ACQITEMID) as qty,bib.acqbibid,i.processid,"
            strSQL &= "  bib.isbn,bib.edition,bib.year,"
            strSQL &= " bib.title ||' / ' || bib.author AS itemTitle,i.price,i.netprice,i.discount,i.patronid,i.upid ,"
            ' These correlated subqueries pull unit name, code, amount, balance and temporary
            ' balance through the item's upid, so the grouping does not have to join the unit
            ' tables.
            strSQL &= " (SELECT u.unitnamethai"
            strSQL &= "  FROM lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"
            strSQL &= " WHERE(b.budgetid = uc.budgetid)"
            strSQL &= " AND u.unitid     =uc.unitid"
            strSQL &= " AND uc.upid      =i.upid"
            strSQL &= " ) AS unitname,"
            strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid) as unitcode  ,"
            strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
            strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
            strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balancetemp  ,"
            strSQL &= "  NVL(v.VDNAMETH,v.VDNAMEENG) AS PUBLISHER,"
            strSQL &= "  nvl(p.pcsdetailthai,p.pcsdetaileng) as pcsdetailthai,"
            ' Builds the suggesting member's name from prefix, first and last name through
            ' i.patronid. Items with no matching member get a null here.
            strSQL &= " (select p.PREFIXABBNAMETHAI || '' || pt.FNAMETHAI || ' ' || pt.LNAMETHAI from   LIB_PTMEMBER pt,LIB_PREFIX p where i.patronid = pt.MEMBERID and pt.PREFIXID=p.PREFIXID) AS USERSUGGEST"
            strSQL &= " from lib_acqbudget b,lib_acqtransaction t,lib_acqitem i,lib_acqbib bib,lib_acqprocessstatus p,lib_acqvendor v"
            strSQL &= " where i.acqbibid = bib.acqbibid"
            strSQL &= " and b.budgetid=t.budgetid"
            strSQL &= " and t.acqitemid=i.acqitemid"
            strSQL &= " and i.processid=p.pcsid"
            strSQL &= " and bib.publisherid = v.vdid"
            strSQL &= " and t.budgetid=" & _budgetid

            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & locationid
            End If

            ' With no single status chosen, the list is still limited to the pcsid set, so the
            ' same statuses appear as in Load_Status.
            If statusid <> "9999" Then
                strSQL &= " and i.PROCESSID = " & statusid
            Else
                strSQL &= " and I.PROCESSID in (" & pcsid & ")"
            End If

            ' Case-insensitive substring match: both sides go through LOWER and the keyword is
            ' wrapped in % wildcards after ReTextToInsert. A searchtype outside 0 to 3 adds no
            ' keyword condition.
            If keyword <> "" Then

                Select Case searchtype

                    Case 0 'ชื่อหนังสือ
                        strSQL &= " AND LOWER(bib.title) like LOWER('%" & objPolicy.ReTextToInsert(keyword) & "%') "

                    Case 1 'ผู้แต่ง
                        strSQL &= " AND LOWER(bib.author) like LOWER('%" & objPolicy.ReTextToInsert(keyword) & "%') "

                    Case 2 'ISBN
                        strSQL &= " AND LOWER(bib.isbn) like LOWER('%" & objPolicy.ReTextToInsert(keyword) & "%') "

                    Case 3 'สำนักพิมพ์
                        strSQL &= " AND LOWER(NVL(v.VDNAMETH,v.VDNAMEENG)) like LOWER('%" & objPolicy.ReTextToInsert(keyword) & "%') "

                End Select

            End If

            ' Lists every non-aggregated select expression except the scalar subqueries, which
            ' depend only on the grouped i.upid and i.patronid.
            strSQL &= " group by bib.acqbibid,i.processid,"
            strSQL &= "  bib.isbn,bib.edition,bib.year,bib.title ||' / ' || bib.author"
            strSQL &= " ,i.price,i.netprice,i.discount,i.patronid,i.upid"
            strSQL &= " ,NVL(v.VDNAMEth,v.VDNAMEeng)"
            strSQL &= " ,nvl(p.pcsdetailthai,p.pcsdetaileng)"

            DT = New DataTable
            DT = db.GetRows(strSQL)
            ' Covers both a null table and an empty result. rowCount becomes 0, so
            ' Load_itemTransaction clears the grid.
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then

                rowCount = 0
                ' The count in the caption is the number of grouped rows, not the sum of qty.
                grbResource.Text = getMessage("รายการทรัพยากรที่อยู่ระหว่างการใช้งบประมาณ ({0})", rowCount)
            Else

                rowCount = DT.Rows.Count
                grbResource.Text = getMessage("รายการทรัพยากรที่อยู่ระหว่างการใช้งบประมาณ ({0})", rowCount)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' page is zero-based. Example with 23 rows and 10 per page: pageCount = Ceiling(2.3) = 3. Page
    ''' 0 shows rows 0 to 9 and page 2 shows rows 20 to 22 through the second loop.
    ''' </summary>
    Private Sub Load_itemTransaction(ByVal page As Integer)

        pageNo = page
        pageRow = CInt(cmbListNum.SelectedItem)
        pageCount = Math.Ceiling(rowCount / pageRow)

        If DT Is Nothing OrElse DT.Rows.Count = 0 Then

            dgvSuggestion.Rows.Clear()
        Else
            dgvSuggestion.Rows.Clear()

            rowCount = DT.Rows.Count

            With DT

                ' True when the page is full, i.e. its last index, pageRow*(pageNo+1)-1, exists in
                ' DT. Otherwise the loop stops at the last row.
                If (pageRow * (pageNo + 1) - 1) < rowCount Then
                    For i As Integer = (pageRow * pageNo) To ((pageRow * (pageNo + 1) - 1))

                        ' Blank prices are written back into DT as "0", so the CDbl calls below do
                        ' not fail and later visits to the page see the fixed value.
                        If .Rows(i)("price").ToString = "" Then
                            .Rows(i)("price") = "0"
                        End If

                        If .Rows(i)("netprice").ToString = "" Then
                            .Rows(i)("netprice") = "0"
                        End If

                        If .Rows(i)("discount").ToString = "" Then
                            .Rows(i)("discount") = "0"
                        End If

                        ' The first cell is the checkbox as the string "False". The second is the
                        ' row number across the whole result (i+1), not within the page. Money
                        ' columns are shown with two decimals and thousand separators.
                        Me.dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("acqbibid").ToString, .Rows(i)("itemTitle").ToString, _
                                          .Rows(i)("ISBN").ToString, .Rows(i)("PUBLISHER").ToString, _
                                          .Rows(i)("year").ToString, .Rows(i)("edition").ToString, .Rows(i)("qty").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), _
                                          CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), .Rows(i)("usersuggest").ToString, _
                                          .Rows(i)("unitname").ToString, .Rows(i)("pcsdetailthai").ToString)

                    Next

                Else
                    ' Last, partial page: runs from the page's first index to the final row of DT.
                    For i As Integer = (pageRow * pageNo) To (rowCount - 1)

                        If .Rows(i)("price").ToString = "" Then
                            .Rows(i)("price") = "0"
                        End If

                        If .Rows(i)("netprice").ToString = "" Then
                            .Rows(i)("netprice") = "0"
                        End If

                        If .Rows(i)("discount").ToString = "" Then
                            .Rows(i)("discount") = "0"
                        End If

                        Me.dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("acqbibid").ToString, .Rows(i)("itemTitle").ToString, _
                                         .Rows(i)("ISBN").ToString, .Rows(i)("PUBLISHER").ToString, _
                                         .Rows(i)("year").ToString, .Rows(i)("edition").ToString, .Rows(i)("qty").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), _
                                         CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), .Rows(i)("usersuggest").ToString, _
                                         .Rows(i)("unitname").ToString, .Rows(i)("pcsdetailthai").ToString)
                    Next

                End If
            End With
        End If

        lblAllpage.Text = "/" & pageCount

        ' The page box can only be edited when there is more than one page to move between.
        If pageCount > 1 Then

            txtPage.Text = pageNo + 1
            txtPage.Enabled = True

        Else
            txtPage.Text = (pageNo + 1)
            txtPage.Enabled = False
        End If

        If pageNo = 0 Then
            btnFirst.Enabled = False
            btnPrev.Enabled = False
        Else
            btnFirst.Enabled = True
            btnPrev.Enabled = True
        End If

        ' Next and Last stay enabled only while rows lie beyond this page. With 23 rows and 10 per
        ' page, page 1 gives 20 < 23 (enabled) and page 2 gives 30 (disabled). btnPrev and btnNext
        ' depend on this, since they change pageNo without checking bounds.
        If (pageRow * (pageNo + 1)) < rowCount Then
            btnLast.Enabled = True
            btnNext.Enabled = True
        Else
            btnLast.Enabled = False
            btnNext.Enabled = False
        End If

    End Sub

    Private Sub tsbSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsbSearch.Click
        If pnlCondition.Visible = False Then
            pnlCondition.Visible = True
        Else
            pnlCondition.Visible = False
        End If
    End Sub

    Private Sub dgvSuggestion_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so the cell values read below include the click
            ' just made.
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim n As Integer = 0
                Dim name As String = dgvSuggestion.CurrentRow.Cells.Item("ColACQBIBID").Value.ToString

                ' While "check all" is on, any row that is unchecked or never set turns it off.
                ' Setting Checked in code does not go through the bulk handler, which listens to
                ' MouseCaptureChanged, so the other rows keep their state.
                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows.Item(i).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Cursor = Cursors.Default
                            Exit Sub
                        Else

                            If CBool(dgvSuggestion.Rows.Item(i).Cells(0).Value) = False Then
                                ckbAll.Checked = False
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next

                Else
                    ' While "check all" is off, it is turned on only when every row is explicitly
                    ' checked. Rows never set are skipped but not counted, so they keep n below
                    ' the row count, and any row set to False ends the scan early.
                    If ckbAll.Checked = False Then
                        For i As Integer = 0 To dgvSuggestion.RowCount - 1
                            If dgvSuggestion.Rows.Item(i).Cells(0).Value Is Nothing Then
                                Continue For
                            Else

                                If CBool(dgvSuggestion.Rows.Item(i).Cells(0).Value) = False Then
                                    Cursor = Cursors.Default
                                    Exit Sub
                                ElseIf CBool(dgvSuggestion.Rows.Item(i).Cells(0).Value) = True Then

                                    n += 1

                                End If

                            End If

                        Next

                        If n = dgvSuggestion.Rows.Count Then
                            ckbAll.Checked = True
                        End If

                    End If

                End If

            Else

            End If

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the current row's check on any click in the grid. CBool of an unset value gives
    ''' False, so an unset row becomes checked.
    ''' </summary>
    Private Sub dgvSuggestion_Click(sender As Object, e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on mouse interaction with the checkbox, not on Checked changes made in code, and copies
    ''' the box's state to the first cell of every grid row.
    ''' </summary>
    Private Sub ckbAll_MouseCaptureChanged(sender As System.Object, e As System.EventArgs) Handles ckbAll.MouseCaptureChanged
        If dgvSuggestion.RowCount > 0 Then
            Try
                Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then

                    For rownuber As Integer = 0 To dgvSuggestion.RowCount - 1 Step 1
                        dgvSuggestion.Rows(rownuber).Cells(0).Value = True
                        ' Lets the form repaint and respond while rows are updated one by one.
                        System.Windows.Forms.Application.DoEvents()
                    Next

                Else

                    For rownuber As Integer = 0 To dgvSuggestion.RowCount - 1 Step 1
                        dgvSuggestion.Rows(rownuber).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next

                End If

                Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click
        ' An unbound status combo gives a null SelectedValue, which becomes "9999" (no status
        ' filter). The search always goes back to page 0 because the row count may have changed.
        QueryItem(cmblocation.SelectedValue.ToString, If(cmbSearchStatus.SelectedValue, "9999").ToString, cmbSearchType.SelectedIndex, txtSearch.Text)
        Load_itemTransaction(0)

    End Sub

    Private Sub btnFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_itemTransaction(pageNo)
    End Sub

    Private Sub btnPrev_Click(sender As Object, e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_itemTransaction(pageNo)
    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_itemTransaction(pageNo)
    End Sub

    Private Sub btnCancelACQ_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelACQ.Click

    End Sub

    ''' <summary>
    ''' Skips reloading when the grid is empty. Otherwise it redraws from the first page with the
    ''' new page size, using the DT already loaded.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged

        If dgvSuggestion.RowCount = 0 Then Exit Sub
        pageNo = 0
        Load_itemTransaction(pageNo)
    End Sub

    Private Sub txtPage_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Me.Cursor = Cursors.WaitCursor

                Dim pageInput As Integer
                ' Accepts only 1 to pageCount and turns it into the zero-based index. Any other
                ' entry leaves the page unchanged.
                If Integer.TryParse(txtPage.Text, pageInput) AndAlso pageInput >= 1 AndAlso pageInput <= pageCount Then
                    Load_itemTransaction(pageInput - 1)
                End If

                Me.Cursor = Cursors.Default

        End Select
    End Sub

    Private Sub txtPage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Dim Charcode As Integer

        Charcode = Asc(e.KeyChar)
        ' Lets through control characters (0 to 31, e.g. backspace), digits 48 to 57 and 127.
        ' Every other key is suppressed.
        If Charcode >= 0 AndAlso Charcode <= 31 Then
            Exit Sub
        ElseIf Charcode >= 48 AndAlso Charcode <= 57 Then
            Exit Sub
        ElseIf Charcode = 127 Then
            Exit Sub

        End If
        e.Handled = True
    End Sub

    Private Sub btnLast_Click(sender As Object, e As System.EventArgs) Handles btnLast.Click
        ' Zero-based index of the final page, e.g. 2 when pageCount is 3.
        pageNo = pageCount - 1
        Load_itemTransaction(pageNo)
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Me.Cursor = Cursors.WaitCursor
                ' Enter in the search box runs the same filter and reload as the Search button.
                btnSearch_Click(Nothing, EventArgs.Empty)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult closes the form when it is shown as a dialog and returns Retry to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

End Class
