Imports System.Data
Imports BelsaVik.CDS
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcBookFairResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used as the second part of the error codes shown in message boxes, e.g.
    ''' "06.&lt;formID&gt;.1.1".
    ''' </summary>
    Dim formID As String = GlobalVar._UcBookFairResource
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objSuggestion As New AcqSuggestionClass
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
    Dim curQTY As Integer = 0
    Dim PATRONID As String = ""
    Dim _order As acqSort = acqSort.Defaultvalue

    Public Sub New()
        InitializeComponent()
        ' The detail panel stays hidden until an item is opened.
        SplitContainer1.Panel2Collapsed = True
        ' The filter combos need a selected index before the first query runs.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Load_location()
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_PatronSearch()
        Load_CycleSearch()
        Load_Officer()
        Try
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            ' The screen starts with the book panel in view mode.
            objBook = New UcBookFair("view")
            ' The panel is sized to the control before docking, so it starts at the control's own
            ' size and Fill takes over from there.
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' The "9999" arguments are the same value the combo loaders give their [ทั้งหมด] row, so
        ' the first load is not filtered by those fields.
        Query_AcqItem("2", "", 0, "", objClass.GetOfficerLocation(Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub

    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        ' cmbMatType must have a selected value that converts to an integer. Only type 1 rebuilds
        ' the detail panel; any other type leaves the current panel as it is.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    ' The old control is removed from the panel before it is disposed, so the
                    ' panel never holds a disposed control.
                    If Not objBook Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    ' Each mode builds a new UcBookFair, because the mode is passed only to its
                    ' constructor.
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

    Private Sub Load_CycleSearch()
        Dim db As New BelsaVik.Database.DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.QuerySuggestCycle()
            dt = db.GetRows(strSQL)
            ' If the query returns no rows, the combo stays unbound and has no [ทั้งหมด] entry.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' The [ทั้งหมด] row is added to the end of the query result. Its "9999" value is
                ' the value passed to Query_AcqItem for these filters at startup.
                Dim dr As DataRow = dt.NewRow()
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbCycle.DataSource = dt
                cmbCycle.DisplayMember = dt.Columns("CYCDESC").ToString
                cmbCycle.ValueMember = dt.Columns("CYCID").ToString
                ' Selecting "9999" makes [ทั้งหมด] the default, whatever its position in the list.
                SelectValue(cmbCycle, "9999")
            End If
        Catch ex As Exception
            ' Cycle load failures report code 06.<formID>.1.1. The patron load uses 2.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_PatronSearch()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryPatronSearch("2", True)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow()
                ' PATRONID gets the same "9999" value as the cycle combo's [ทั้งหมด] row.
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
        SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, officer, True, "", _order)
        If SGDT Is Nothing Then SGDT = New DataTable
        rowCount = SGDT.Rows.Count
        grbDgv.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรจากงานสัปดาห์หนังสือ ({0})", rowCount)
    End Sub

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

    Private Sub Search()
        ModeSearch = True
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Query_AcqItem("2", "", cmbSearchType.SelectedIndex, txtSearch.Text, Value(cmblocation), Value(cmbSearchBudget), Value(cmbCycle), Value(cmbPatron), "", "", Value(cmbSearchPriority), Value(cmbOfficer))
        Load_ACQITEM(0)
    End Sub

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

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        ModeSearch = False
        Query_AcqItem("2", "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub

    Private Sub tsbSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSort.Click
        Dim dlg As New DlgSort(_order)
        If dlg.ShowDialog = DialogResult.OK Then
            _order = dlg.Order
            tsbRefresh_Click(sender, e)
        End If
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
        If SGDT IsNot Nothing AndAlso SGDT.Rows.Count > 0 Then Load_ACQITEM(0)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtPage.Text) Then Load_ACQITEM(CInt(txtPage.Text) - 1)
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing OrElse SGDT Is Nothing Then Exit Sub
        ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        ITEMUPID = dgvSuggestion.CurrentRow.Cells("Colupid").Value.ToString
        For Each row As DataRow In SGDT.Select("acqbibid = " & ACQBIBID)
            If row("upid").ToString <> ITEMUPID Then Continue For
            ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
            txtApprover.Text = row("usersuggest").ToString
            txtRepeat.Text = row("repeatnote").ToString
        Next
    End Sub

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
        If ACQBIBID = "" Then Exit Sub
        Dim frm As New FrmCompareBookfair(ACQBIBID, "")
        If frm.ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub
#End Region

End Class
