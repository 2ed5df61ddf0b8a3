' Lists acquisition titles that are still open, one page at a time, in a grid, and shows the
' details of the chosen title. Query_SearchACQITEM fills the shared table SGDT and rowCount from
' the search controls. Load_ACQITEM then draws one page from that table, so the query has to run
' first, as the refresh and search handlers do. Load_Detail finds the chosen row in SGDT by
' ACQBIBID and PROCESSID. Export copies the whole of SGDT, not only the visible page.
Imports System.Data
Imports System.Data.OleDb
Imports WALAIEncode
Imports System.Security.Cryptography
Partial Public Class UcResourceNoComplete
    Inherits System.Windows.Forms.UserControl

#Region "Variable for Content to UserControl"

#End Region

    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsbExport.Click
        ' Export needs rows in the grid but takes every row of SGDT across all pages. The ten
        ' values are added by position, so their order must match the columns of the "book" export
        ' table.
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Dim col As DataTable = objClass.CreateDatatableForExport("book")
        For Each dr As DataRow In SGDT.Rows
            col.Rows.Add(dr("itemTitle").ToString, dr("isbn").ToString, dr("edition").ToString, dr("year").ToString, dr("publisher").ToString, dr("langcode").ToString, dr("quantity").ToString, dr("netprice").ToString, dr("repeatnote").ToString, dr("usersuggest").ToString)
        Next
        Dim f As New FrmExportItem(col)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        f.Dispose()
    End Sub

#Region "Procedure handle user interface for search criteria and detail of rows in datagrid"

    ''' <summary>
    ''' Refresh reruns the query with the current filters and returns to the first page. Unlike the
    ''' search button, it leaves ModeSearch and currentKey as they are.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Query_SearchACQITEM()
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Each material type code has its own detail control. The panel is emptied, the previous
    ''' control of that kind is disposed and a new one is made in "view" mode. Codes not listed
    ''' leave the panel as it is. Errors are swallowed, so a failed swap can leave the panel empty.
    ''' </summary>
    Private Sub cmbMatType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMatType.SelectedValueChanged
        Try
            ' If SelectedValue is Nothing, ToString throws and the outer Catch ignores it.
            Select Case cmbMatType.SelectedValue.ToString
                Case "1" '1 : หนังสือ
                    Try
                        pnlDetail.Controls.Clear()
                        If objBook IsNot Nothing Then
                            objBook.Dispose()
                        End If
                        objBook = New UcBook("view")
                        ' The panel first takes the new control's designed size, and docking then
                        ' makes the control follow the panel.
                        pnlDetail.Size = objBook.Size
                        pnlDetail.Controls.Add(objBook)
                        objBook.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                Case "4" '4 : แผนที่
                    Try
                        pnlDetail.Controls.Clear()
                        If objMap IsNot Nothing Then
                            objMap.Dispose()
                        End If
                        objMap = New UcMap("view")
                        pnlDetail.Size = objMap.Size
                        pnlDetail.Controls.Add(objMap)
                        objMap.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                ' These four codes share one control.
                Case "3", "5", "6", "7" '3,5,6,7 : สื่อมัลติมีเดีย, ฐานข้อมูล,วีดีโอ,ซีดีรอม
                    Try
                        pnlDetail.Controls.Clear()
                        If objComputer IsNot Nothing Then
                            objComputer.Dispose()
                        End If
                        objComputer = New UcComputerFile("view")
                        pnlDetail.Size = objComputer.Size
                        pnlDetail.Controls.Add(objComputer)
                        objComputer.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
            End Select
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Lists"
    ''' <summary>
    ''' The statuses of titles whose acquisition is still open (Policy.QueryProcessStatusNoComplete),
    ''' with "9999" for all of them.
    ''' </summary>
    Private Sub Load_ProcessStatus()
        Try
            Dim dt As DataTable = objPolicy.QueryProcessStatusNoComplete()
            ' The extra "9999" row goes after the queried statuses and is then selected by value.
            ' Query_SearchACQITEM turns it into the full list of open status codes.
            Dim dr As DataRow = dt.NewRow
            dr("PCSID") = "9999"
            dr("PROCESSNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(dr)
            Me.cmbStatus.DataSource = dt
            Me.cmbStatus.DisplayMember = "PROCESSNAME"
            Me.cmbStatus.ValueMember = "PCSID"
            SelectValue(Me.cmbStatus, "9999")
        Catch ex As Exception
            ' The third number of the error code names the loader that failed: 6 status, 7 cycle,
            ' 8 query, 9 paging, 10 detail.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_CycleSearch()
        Try
            ' Unlike the status list, the cycle query returns query text, which DbExecute runs to
            ' get the table. The appended "9999" row again stands for all cycles.
            Dim dt As DataTable = New BelsaVik.Database.DbExecute().GetRows(objPolicy.QuerySuggestCycle())
            Dim dr As DataRow = dt.NewRow
            dr("CYCID") = "9999"
            dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(dr)
            Me.cmbCycle.DataSource = dt
            Me.cmbCycle.DisplayMember = "CYCDESC"
            Me.cmbCycle.ValueMember = "CYCID"
            SelectValue(Me.cmbCycle, "9999")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Queries the titles whose acquisition is not complete, by the filters on screen; a status of
    ''' "9999" takes every open status.
    ''' </summary>
    Private Sub Query_SearchACQITEM()
        Try
            ' With no selection or "9999", pcs becomes the fixed list of seven status codes.
            ' Otherwise it holds the one chosen code, for example "504".
            Dim pcs As String = If(cmbStatus.SelectedValue Is Nothing OrElse cmbStatus.SelectedValue.ToString = "9999", "303,406,504,505,506,603,604", cmbStatus.SelectedValue.ToString)
            SGDT = objResource.QueryAcqItem(pcs, "", cmbSearchType.SelectedIndex, txtSearch.Text, ComboValue(cmblocation), ComboValue(cmbSearchBudget), ComboValue(cmbCycle), ComboValue(cmbPatron), "", "", ComboValue(cmbSearchPriority))
            ' A Nothing result becomes an empty table, so rowCount is 0 and the pager shows no
            ' rows instead of failing.
            If SGDT Is Nothing Then SGDT = New DataTable
            ' Load_ACQITEM writes into these two columns. The Contains checks skip the add when
            ' the table already has a column, since adding a duplicate name would throw.
            If Not SGDT.Columns.Contains("expand") Then SGDT.Columns.Add("expand", GetType(String))
            If Not SGDT.Columns.Contains("repeat") Then SGDT.Columns.Add("repeat", GetType(String))
            ' rowCount counts every match, not one page. The pager uses it, and it appears in the
            ' group title.
            rowCount = SGDT.Rows.Count
            grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรที่ยังไม่เสร็จสมบูรณ์ ({0})", rowCount)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Function ComboValue(ByVal cmb As ComboBox) As String
        ' No selection gives "9999", the same value the "all" rows carry.
        If cmb.SelectedValue Is Nothing Then Return "9999"
        Return cmb.SelectedValue.ToString
    End Function

    ''' <summary>
    ''' Shows page "page" (0-based) of SGDT, cmbListNum rows a page, and sets the paging buttons.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            ' Example: 45 rows at 20 per page gives Ceiling(2.25) = 3 pages. With 0 rows,
            ' pageCount is 0, so the label shows "/0" while the page box shows 1.
            pageCount = CInt(Math.Ceiling(rowCount / pageRow))
            dgvSuggestion.Rows.Clear()
            ' Covers indices pageRow*pageNo up to the start of the next page, capped at rowCount.
            ' For page index 2 of 45 rows at 20 per page, that is rows 40 to 44.
            For i As Integer = pageRow * pageNo To Math.Min(pageRow * (pageNo + 1), rowCount) - 1
                With SGDT.Rows(i)
                    ' Values are written back into SGDT, so export and Load_Detail see these
                    ' defaults for pages already shown. A blank price or discount becomes 0, and a
                    ' blank net price copies the price, so CDbl below gets a number. A blank
                    ' quantity makes CInt throw, which leaves the page partly drawn.
                    .Item("repeat") = BelsaVik.MessageLanguage.getMessage(Me.GetType, If(.Item("repeatflag").ToString = "1", "ซ้ำ", "ไม่ซ้ำ"))
                    .Item("expand") = If(CInt(.Item("quantity").ToString) > 1, "1", "0")
                    If .Item("price").ToString = "" Then .Item("price") = "0"
                    If .Item("netprice").ToString = "" Then .Item("netprice") = .Item("price").ToString
                    If .Item("discount").ToString = "" Then .Item("discount") = "0"
                    ' Cells are given by position and must follow the grid's column order. The
                    ' second cell is the 1-based row number across all pages.
                    dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Item("PRIONAME").ToString, .Item("acqbibid").ToString, "", .Item("complete"), .Item("repeat").ToString,
                                           .Item("ToolTip").ToString, .Item("CompleteComment").ToString, .Item("itemTitle").ToString, .Item("ISBN").ToString, .Item("PUBLISHER").ToString,
                                           .Item("year").ToString, .Item("edition").ToString, .Item("quantity").ToString, CDbl(.Item("price").ToString).ToString("#,##0.00"),
                                           CDbl(.Item("discount").ToString).ToString("#,##0.00"), CDbl(.Item("netprice").ToString).ToString("#,##0.00"), .Item("usersuggest").ToString,
                                           .Item("unitname").ToString, .Item("expand").ToString, .Item("upid").ToString, .Item("PCSDETAILTHAI").ToString, .Item("processid").ToString)
                End With
            Next
            lblAllpage.Text = "/" & CStr(pageCount)
            txtPage.Text = CStr(pageNo + 1)
            btnFirst.Enabled = pageNo > 0
            btnPrev.Enabled = pageNo > 0
            ' Next and Last stay enabled only while rows remain after this page. For 40 rows at 20
            ' per page on page index 1, 40 < 40 is false.
            btnNext.Enabled = pageRow * (pageNo + 1) < rowCount
            btnLast.Enabled = pageRow * (pageNo + 1) < rowCount
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the chosen title (ACQBIBID with its budget unit and status) in the detail panel.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            ' The filter joins ACQBIBID and PROCESSID without quotes, so both must be numeric
            ' text. Several rows can share this pair. The first is the default, and a row whose
            ' upid matches the current grid row replaces it.
            Dim rows() As DataRow = SGDT.Select("acqbibid = " & ACQBIBID & " and processid = " & PROCESSID)
            If rows.Length = 0 Then Exit Sub
            Dim row As DataRow = rows(0)
            For Each r As DataRow In rows
                If r("upid").ToString = dgvSuggestion.CurrentRow.Cells("Colupid").Value.ToString Then row = r
            Next
            ' When the type changes, this runs cmbMatType_SelectedValueChanged, which swaps the
            ' detail control before ShowResource fills the panel.
            SelectValue(cmbMatType, row("mattypeid").ToString)
            ShowResource(pnlDetail, row)
            ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
            txtRepeat.Text = row("repeatnote").ToString
            txtApprover.Text = row("usersuggest").ToString
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ModeSearch = True
        ' The search text is cleaned by ReTextToInsert and kept in currentKey before the query
        ' runs. The list then starts at the first page.
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Query_SearchACQITEM()
        Load_ACQITEM(0)
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        ' Shows or hides the search condition panel.
        pnCondition.Visible = Not pnCondition.Visible
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
        ' Image 1 marks the collapsed detail panel, and image 0 marks the open one.
        lblSplit.ImageIndex = If(SplitContainer1.Panel2Collapsed, 1, 0)
    End Sub

End Class
