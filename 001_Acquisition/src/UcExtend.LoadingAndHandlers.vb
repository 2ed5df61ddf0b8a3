Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' Serial renewal, its first page: the current subscriptions (902, first registration) due for
''' renewal, from their end date less the renewal notice (lib_acqclaimpolicy "extend"). Edit takes
''' the renewal's terms (DlgRegister, extend), which sends the serial on to its renewal letter
''' (904, UcWaitExtend); No acq records it as not renewed; Cancel ends its subscription today.
''' </summary>
Partial Public Class UcExtend

    Public Sub New()
        InitializeComponent()
        formId = GlobalVar._UcExtend
        objResource = New Resource
        objAcqSrl = New AcqSerialClass
        objClass = New AcqClass
        status = "902"
        SplitContainer1.Panel2Collapsed = True
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Query_Serial(False)
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' The due subscriptions, all of them or (search) those whose title, ISSN or vendor holds the
    ''' search text.
    ''' </summary>
    Private Sub Query_Serial(ByVal search As Boolean)
        SGDT = objAcqSrl.QueryAcqItemExtend(status, "", "9999", "9999", "9999", If(search, cmbSearchType.SelectedIndex, 999), If(search, txtSearch.Text.Trim, ""), search, True)
        rowCount = If(SGDT Is Nothing, 0, SGDT.Rows.Count)
        grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารที่ครบกำหนดต่ออายุ ({0})", rowCount)
        tsbEditDetail.Enabled = rowCount > 0
    End Sub

    Private Sub Load_ACQITEM(ByVal page As Integer)
        pageRow = CInt(cmbListNum.SelectedItem)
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

    ''' <summary>The subscription of the chosen serial, or Nothing.</summary>
    Private Function CurrentSerial() As DataRow
        ' The grid's current row (the first is current once the list is shown, before any click).
        If dgvSuggestion.CurrentRow IsNot Nothing Then ACQBIBID = CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        If SGDT Is Nothing OrElse ACQBIBID = "" Then Return Nothing
        Return SGDT.Select("acqbibid = " & ACQBIBID).FirstOrDefault
    End Function

    ''' <summary>The acquisition ids of the checked serials, joined with commas; "" when none is checked.</summary>
    Private Function CheckedItems() As String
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

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        Query_Serial(False)
        Load_ACQITEM(0)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Query_Serial(True)
        Load_ACQITEM(0)
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then btnSearch_Click(sender, e)
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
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
        If rowCount > 0 Then Load_ACQITEM(0)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then Load_ACQITEM(page - 1)
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub dgvSuggestion_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        dgvSuggestion.EndEdit()
    End Sub

    ''' <summary>
    ''' Shows the chosen serial's subscription and its current terms in the detail panel.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        ACQBIBID = CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        txtTitle.Text = Cell(row, "title") : txtISSN.Text = Cell(row, "isbn")
        txtVendor.Text = Cell(row, "vendor") : txtMemberno.Text = Cell(row, "memberno")
        txtEnddate.Text = objClass.ConvertShortDate(Cell(row, "enddate")) : txtStatus.Text = Cell(row, "pcsdetailthai")
        txtYear.Text = Cell(row, "startyear") : txtNumyear.Text = Cell(row, "numyear")
        txtStartIssue.Text = Cell(row, "startissue") : txtFee.Text = Cell(row, "fee")
        txtPrice.Text = Cell(row, "price") : txtNetprice.Text = Cell(row, "netprice")
        txtApprover.Text = Cell(row, "usersuggest")
        SCRPID = Cell(row, "scrpid")
    End Sub

    ''' <summary>
    ''' The renewal's terms for the chosen serial: years, first issue, fee and payment.
    ''' </summary>
    Private Sub tsbEditDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditDetail.Click
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        Dim dlg As New DlgRegister(DlgRegister.Type.extend, Cell(row, "regid"), ACQBIBID, Cell(row, "title"), Cell(row, "isbn"), Cell(row, "locationid"))
        If dlg.ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    Private Sub btnNoAcq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoAcq.Click
        Dim ids As String = CheckedItems()
        If ids = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ไม่ต้องการต่ออายุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If New DlgNotAcq(ids, DlgNotAcq.sgType.additem).ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Ends the chosen serial's subscription today (memberflag 0), as the cancellation screen does.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        If CurrentSerial() Is Nothing Then Exit Sub
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการยกเลิกการเป็นสมาชิกวารสารหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim db As New DbExecute
        db.Execute("update lib_acqsrlsubscription set memberflag = 0, enddate = :enddate where scrpid = :scrpid",
                   New SQLParam(":enddate", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)), New SQLParam(":scrpid", SCRPID))
        If db.GetError <> "" Then MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        tsbRefresh_Click(sender, e)
    End Sub

    Private Sub btnRate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRate.Click
        Call New DlgCurrency().ShowDialog()
    End Sub

    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnRate.MouseHover
        ToolTip1.SetToolTip(btnRate, MessageLanguage.getMessage(Me.GetType, "อัตราแลกเปลี่ยนเงินตรา"))
    End Sub
End Class
