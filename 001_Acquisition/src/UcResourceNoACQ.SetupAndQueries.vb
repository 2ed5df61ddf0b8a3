' Lists acquisition items that were not ordered, lets staff filter them by cause, location, budget
' unit, priority and keyword, page through them, and return checked ones to the selection queue.
' Refresh fills the cause, location, budget and priority combos, each with an extra "9999" entry
' meaning all, then runs Query_ACQITEM, which keeps the whole result in SGDT and its size in
' rowCount. Load_ACQITEM then draws one page of SGDT into dgvSuggestion. Selecting a grid row
' looks the item up again in SGDT to fill the detail panel and budget fields. Select_ACQITEMIDList
' gathers the checked rows into List, which Cancel_ACQ and Recover_ACQ read, so it must run before
' either of them.
Partial Public Class UcResourceNoACQ
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used as the second part of every error code shown by this control, such as 06.formID.3.1;
    ''' the third part differs per method so the message tells which load or update failed.
    ''' </summary>
    Private formID As String = GlobalVar._UcResourceNoACQ
    Private objResource As New Resource
    Private objPolicy As New Policy
    Private objClass As New AcqClass
    Private objItem As New AcqMgnItem
    Public strSQL As String = ""
    Private SGIDList As String = "" 'SGID
    ''' <summary>
    ''' Filled by Select_ACQITEMIDList with the ids of checked rows and read by Cancel_ACQ and
    ''' Recover_ACQ; it is replaced, not appended to, on each collection.
    ''' </summary>
    Private List As New ArrayList
    ''' <summary>
    ''' Holds the full query result, while the grid shows only one page of it; row lookups on
    ''' selection go back to this table.
    ''' </summary>
    Private SGDT As New DataTable
    Private BudgetID As String = ""
    Private ACQITEMID As String = ""
    Private ACQBIBID As String = ""
    Public currentKey As String = ""
    Private ModeSearch As Boolean = False
#Region "Init"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Refresh()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Called from the constructor as well, so the combos, detail viewer and first listing are all
    ''' rebuilt each time.
    ''' </summary>
    Public Overrides Sub Refresh() 'ฟังก์ชั่น Public จะทำงานเมือมีการเรียกใช้ Control นี้
        SplitContainer1.Panel2Collapsed = True
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_location()

        ' Load_NoACQ binds cmbNoAcq, whose value is later read by Search as the cause filter.
        Load_NoACQ()

        Try
            ' An earlier viewer is removed from pnlDetail and disposed before a new one is made,
            ' so repeated refreshes keep only one viewer in the panel; any error here is swallowed
            ' and the listing below still loads.
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New Acquisition.UcBook("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' The first listing uses status 0, all causes, budgets and priorities, no keyword, and the
        ' logged-in officer's location, matching the default that Load_location selects.
        Query_ACQITEM(0, "9999", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", 0, "", "9999")
        Load_ACQITEM(0)

    End Sub

#End Region

#Region "Search"

    Private Sub Load_BudgetSearch()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryBudgetSearch("", "")
            Dim dr As DataRow
            ' A null result is replaced by a two-column table so the "all" row can still be added;
            ' an empty or non-empty table then gets the same "9999" row and binding in both
            ' branches.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                If dt Is Nothing Then
                    dt = New DataTable
                    dt.Columns.Add("UPID")
                    dt.Columns.Add("UNITNAME")
                End If
                dr = dt.NewRow()
                dr.Item("UPID") = "9999"
                dr.Item("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchBudget.DataSource = dt
                cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
                cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
                SelectValue(cmbSearchBudget, "9999")
            Else
                dr = dt.NewRow()
                dr.Item("UPID") = "9999"
                dr.Item("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchBudget.DataSource = dt
                cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
                cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
                SelectValue(cmbSearchBudget, "9999")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = objPolicy.Location()
            dt = db.GetRows(strSQL)
            ' With no locations nothing is bound, so cmblocation keeps whatever it held before.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Dim dr As DataRow
                dr = dt.NewRow()
                dr.Item("LOCATIONID") = "9999"
                dr.Item("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Preselects the officer's own location instead of the "all" entry.
                SelectValue(cmblocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region
#Region "Lists"
    Private Sub Load_MaterialType()
        Try
            Dim dt As DataTable = objResource.MatType
            ' Only a non-empty table is bound; there is no "all" entry here because this combo is
            ' set per item on selection, not used as a search filter.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                cmbMatType.DataSource = dt
                cmbMatType.DisplayMember = "MATTYPENAME"
                cmbMatType.ValueMember = "MATTYPEID"
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_SearchPriority()
        Try
            ' A null result makes NewRow throw, which is caught and reported with code 4.
            Dim dt As DataTable = New BelsaVik.Database.DbExecute().GetRows(objPolicy.Priority)
            Dim dr As DataRow = dt.NewRow()
            dr("PRIOID") = "9999"
            dr("PRIONAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(dr)
            cmbSearchPriority.DataSource = dt
            cmbSearchPriority.DisplayMember = "PRIONAME"
            cmbSearchPriority.ValueMember = "PRIOID"
            SelectValue(cmbSearchPriority, "9999")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The causes for not acquiring (lib_acqnotordercause), with "9999" for every cause.
    ''' </summary>
    Private Sub Load_NoACQ()
        Try
            Dim dt As DataTable = New BelsaVik.Database.DbExecute().GetRows(objPolicy.NotOrderCause())
            Dim dr As DataRow = dt.NewRow()
            dr("CAUSEID") = "9999"
            dr("CAUSETHAI") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(dr)
            cmbNoAcq.DataSource = dt
            cmbNoAcq.DisplayMember = "CAUSETHAI"
            cmbNoAcq.ValueMember = "CAUSEID"
            SelectValue(cmbNoAcq, "9999")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Queries the items of process status "status" that were not acquired, by cause, location,
    ''' budget unit, keyword (of search type "type") and priority; "9999" takes all.
    ''' </summary>
    Private Sub Query_ACQITEM(ByVal status As Integer, ByVal cause As String, ByVal location As String, ByVal budget As String, ByVal type As Integer, ByVal keyword As String, ByVal prioid As String)
        ' The second argument is always an empty string from this control.
        SGDT = objResource.QueryNOAcqItem(status, "", cause, location, budget, type, keyword, prioid)
        ' A null result becomes an empty table, so rowCount is 0 and Load_ACQITEM draws an empty
        ' page instead of failing.
        If SGDT Is Nothing Then SGDT = New DataTable
        rowCount = SGDT.Rows.Count
        grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรที่ไม่จัดซื้อ ({0})", rowCount)
    End Sub

    ''' <summary>
    ''' Shows page "page" (0-based) of SGDT, cmbListNum rows a page, one row an item.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            ' With 45 rows and 20 a page, 45 / 20 = 2.25 rounds up to 3 pages; with 0 rows the
            ' count is 0.
            pageCount = CInt(Math.Ceiling(rowCount / pageRow))
            dgvSuggestion.Rows.Clear()
            ' Page 2 of 20 rows over 45 rows runs i from 40 to Min(60, 45) - 1 = 44, so the last
            ' page is cut at rowCount; the row number shown is i + 1, counted over all pages.
            For i As Integer = pageRow * pageNo To Math.Min(pageRow * (pageNo + 1), rowCount) - 1
                With SGDT.Rows(i)
                    ' An empty price counts as 0, an empty discount as 0, and an empty net price
                    ' falls back to the price, so every numeric cell is formatted as #,##0.00.
                    Dim price As Double = If(.Item("price").ToString = "", 0, CDbl(.Item("price").ToString))
                    Dim net As Double = If(.Item("netprice").ToString = "", price, CDbl(.Item("netprice").ToString))
                    Dim discount As Double = If(.Item("discount").ToString = "", 0, CDbl(.Item("discount").ToString))
                    dgvSuggestion.Rows.Add(False, (i + 1).ToString, .Item("prioname").ToString, .Item("acqitemid").ToString, .Item("acqbibid").ToString, Nothing,
                                           .Item("repeatnote").ToString, "", "", .Item("itemtitle").ToString, .Item("isbn").ToString, .Item("vdname").ToString,
                                           .Item("year").ToString, .Item("edition").ToString, price.ToString("#,##0.00"), discount.ToString("#,##0.00"), net.ToString("#,##0.00"),
                                           .Item("usersuggest").ToString, .Item("unitname").ToString, .Item("causethai").ToString)
                End With
            Next
            lblAllpage.Text = "/" & CStr(pageCount)
            txtPage.Text = CStr(pageNo + 1)
            btnFirst.Enabled = pageNo > 0
            btnPrev.Enabled = pageNo > 0
            ' In the example above, page 2 gives 20 * 3 = 60, not below 45, so Next and Last are
            ' disabled; First and Prev follow pageNo > 0.
            btnNext.Enabled = pageRow * (pageNo + 1) < rowCount
            btnLast.Enabled = pageRow * (pageNo + 1) < rowCount
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' List holds the item ids of the checked rows.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()
        List = New ArrayList
        ' Only the rows of the page on screen exist in the grid, so checks on other pages are not
        ' collected.
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells("ColCheck").Value) Then List.Add(row.Cells("ColACQITEMID").Value.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the listed items (AcqMgnItem.delItem) and closes them with process status 99, in one
    ''' transaction.
    ''' </summary>
    Private Function Cancel_ACQ() As Boolean
        Dim ServerDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim ServerTime As String = objClass.GetServerTime()
        Dim ShowLogIndex As Integer = -1
        Dim AddLogIndex As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        ' If the connection cannot open, it returns False without showing a message.
        If Not db.OpenConn(Nothing) Then Return False
        Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
        Dim Trans As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction()
        Comm.Transaction = Trans
        Try
            For Each item As String In List
                Dim IndexName As String = ""
                ' The status update runs only for items that delItem accepts; an item it rejects
                ' is left as it was, while the rest still commit.
                If objItem.delItem(item, IndexName, Comm, ServerDate, ServerTime, ShowLogIndex, AddLogIndex) Then
                    Comm.CommandText = "update lib_acqitem set PROCESSID=99 where acqitemid = :p_acqitemid"
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_acqitemid", item))
                    Comm.ExecuteNonQuery()
                    Comm.Parameters.Clear()
                End If
            Next
            ' Any exception in the loop rolls back every item of the batch, and the Finally block
            ' closes the connection on both paths.
            Trans.Commit()
            ' Remove_Index runs only after a successful commit, so a rolled-back batch never
            ' reaches it.
            If ShowLogIndex = 0 Then objItem.Remove_Index(AddLogIndex)
            Return True
        Catch ex As Exception
            Trans.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            db.CloseConn(Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Puts the listed items back to status 2 (waiting to be selected), without their cause.
    ''' </summary>
    Private Function Recover_ACQ() As Boolean
        Dim db As New BelsaVik.Database.DbExecute
        Dim ids As New List(Of String)
        For Each item As String In List
            ' Each id goes through CLng before being joined, so "0034" enters the IN list as 34;
            ' List {"12","0034"} gives "in (12,34)". A non-numeric id throws before any update is
            ' run.
            ids.Add(CLng(item).ToString)
        Next
        ' All listed items change in one statement; on failure the database error text is shown
        ' with code 8.
        If db.Execute("update lib_acqitem set PROCESSID=2, CAUSEID=null where acqitemid in (" & String.Join(",", ids) & ")") Then Return True
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

    Private Sub Search()
        ModeSearch = True
        ' currentKey keeps the processed keyword, while the query itself receives the text box
        ' contents as typed.
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        ' The search type is passed as the combo's index, and the other filters as the selected
        ' values, where "9999" means all; the result always opens at page 1.
        Query_ACQITEM(0, cmbNoAcq.SelectedValue.ToString, cmblocation.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, cmbSearchType.SelectedIndex, txtSearch.Text, cmbSearchPriority.SelectedValue.ToString)
        Load_ACQITEM(0)
    End Sub
#End Region

#Region "Events"
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then Search()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        ' Only shows or hides the filter panel; it does not search.
        pnCondition.Visible = Not pnCondition.Visible
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
        lblSplit.ImageIndex = If(SplitContainer1.Panel2Collapsed, 1, 0)
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        Dim pt As Point = dgvSuggestion.PointToClient(Control.MousePosition)
        ' The check box flips only when the click lands on a cell, found by turning the mouse
        ' position into grid coordinates, so header clicks change nothing.
        If dgvSuggestion.CurrentRow IsNot Nothing AndAlso dgvSuggestion.HitTest(pt.X, pt.Y).Type = DataGridViewHitTestType.Cell Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ckbAll.Click
        ' Applies to the rows of the current page only, since the grid holds no other rows.
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            row.Cells("ColCheck").Value = ckbAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Shows the chosen item in the detail panel.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        ACQITEMID = dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString
        ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        ' Looks the item up in SGDT by its id to reach the columns the grid does not show; with no
        ' match the detail fields keep the previous item.
        Dim rows() As DataRow = SGDT.Select("acqitemid = " & ACQITEMID)
        If rows.Length = 0 Then Exit Sub
        SelectValue(cmbMatType, rows(0)("mattypeid").ToString)
        ShowResource(pnlDetail, rows(0))
        ShowBudget(rows(0), txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
        txtRepeat.Text = rows(0)("repeatnote").ToString
        txtApprover.Text = rows(0)("usersuggest").ToString
        ' cmbNoAcq also serves as the cause filter, so selecting an item changes the cause used by
        ' the next Search.
        SelectValue(cmbNoAcq, rows(0)("causeid").ToString)
    End Sub

    Private Sub btnRecover_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRecover.Click
        Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการเริ่มการจัดซื้อจัดหาใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' AndAlso keeps Recover_ACQ from running unless the user answers Yes, and the success
        ' message and Search follow only when the update succeeds.
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการเริ่มการจัดซื้อจัดหาใหม่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes AndAlso Recover_ACQ() Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Search re-queries with the current filters and returns to page 1, so recovered items
            ' drop out of the list.
            Search()
        End If
    End Sub
#End Region

End Class
