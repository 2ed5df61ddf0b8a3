Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The serial page of the selection (FrmSelectAcq, UseAcqSerial): the suggested serials waiting
''' for selection (2). Register takes the chosen serial's subscription terms (DlgRegister), which
''' sends it on to its subscription letter (900, UcManageRegister); Compliment asks it as a gift
''' (100); No acq records it as not acquired.
''' </summary>
Partial Public Class UcRegister

    Public Sub New()
        InitializeComponent()
        formId = GlobalVar._UcRegister
        objResource = New Resource
        objClass = New AcqClass
        objPolicy = New Policy
        objAcqSrl = New AcqSerialClass
        status = "2"
        SplitContainer1.Panel2Collapsed = True
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Dim all As String = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
        BindAll(cmblocation, Rows(objPolicy.Location), "LOCATIONID", "LOCATIONNAME", all)
        BindAll(cmbPatron, objAcqSrl.QueryPatronSearch(status), "PATRONID", "USERSUGGEST", all)
        BindAll(cmbSearchBudget, objAcqSrl.QueryBudgetSearch(status), "UPID", "UNITNAME", all)
        BindAll(cmbCycle, Rows(objPolicy.QuerySuggestCycle), "CYCID", "CYCDESC", all)
        Query_Serial(False)
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' The serials waiting for selection, all of them or (search) those the filters and search
    ''' text pick.
    ''' </summary>
    Private Sub Query_Serial(ByVal search As Boolean)
        If search Then
            SGDT = objAcqSrl.QueryAcqItemCount(status, "", Value(cmblocation), Value(cmbPatron), Value(cmbSearchBudget), cmbSearchType.SelectedIndex, txtSearch.Text.Trim, Value(cmbCycle))
        Else
            SGDT = objAcqSrl.QueryAcqItemCount(status, "", "9999", "9999", "9999", 999, "", "9999")
        End If
        rowCount = If(SGDT Is Nothing, 0, SGDT.Rows.Count)
        grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอคัดเลือก ({0})", rowCount)
        tsbEditDetail.Enabled = rowCount > 0
        tsbExport.Enabled = rowCount > 0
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

    ''' <summary>The chosen serial's row, or Nothing.</summary>
    Private Function CurrentSerial() As DataRow
        If dgvSuggestion.CurrentRow IsNot Nothing Then ACQBIBID = CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        If SGDT Is Nothing OrElse ACQBIBID = "" Then Return Nothing
        Return SGDT.Select("acqbibid = " & ACQBIBID).FirstOrDefault
    End Function

    ''' <summary>The acquisition ids of the checked serials (one row each), joined with commas; "" when none is checked.</summary>
    Private Function CheckedItems() As String
        List = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells("ColCheck").Value) Then List.Add(row.Cells("ColACQITEMID").Value.ToString)
        Next
        Return String.Join(",", List.ToArray())
    End Function

    ''' <summary>Shows the chosen serial's suggesting member, budget unit and repeat note.</summary>
    Private Sub Load_Detail()
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        BudgetID = Cell(row, "upid")
        memberid = Cell(row, "patronid")
        txtApprover.Text = Cell(row, "usersuggest")
        txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
        txtRepeat.Text = Cell(row, "repeatnote")
        ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
    End Sub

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

    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        ' Rows.Add raises this before the new row's cells are filled, so a cell may be Nothing.
        ACQBIBID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        If Not editmode Then Load_Detail()
    End Sub

    Private Sub tsbEditDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditDetail.Click
        If CurrentSerial() Is Nothing Then Exit Sub
        editmode = True
        btnSelectUser.Enabled = True
        btnSelectBudget.Enabled = True
        tabSave.Enabled = True
        SplitContainer1.Panel2Collapsed = False
        Load_Detail()
    End Sub

    Private Sub tsbclear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbclear.Click
        editmode = False
        tabSave.Enabled = False
        btnSelectUser.Enabled = False
        btnSelectBudget.Enabled = False
        Load_Detail()
    End Sub

    ''' <summary>
    ''' Saves the chosen budget unit and suggesting member on the serial (Resource.Update_Serial),
    ''' its other fields as listed.
    ''' </summary>
    Private Sub tabSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabSave.Click
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        Dim serial As New AcqResourceType.Serial
        serial.TITLE = Cell(row, "title") : serial.ISSN = Cell(row, "isbn") : serial.FREQ = Cell(row, "freqid")
        serial.PUBLISHERID = Cell(row, "publisherid") : serial.LANGCODE = Cell(row, "langcode") : serial.PRIOID = CInt(Val(Cell(row, "prioid")))
        serial.REASON = Cell(row, "reason") : serial.PRICE = Cell(row, "price") : serial.NETPRICE = Cell(row, "netprice") : serial.DISCOUNT = Cell(row, "discount")
        serial.UPID = BudgetID
        serial.PATRONID = If(memberid = "", objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID), memberid)
        If objResource.Update_Serial(serial, ACQBIBID) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tsbclear_Click(sender, e)
            tsbRefresh_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Suggests a new serial to subscribe to (FrmAddSrlItem).
    ''' </summary>
    Private Sub tsbNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNew.Click
        Dim frm As New FrmAddSrlItem(2, 2, FrmAddSrlItem.EditMode.add, "")
        If frm.ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    Private Sub tsbExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Dim dt As DataTable = objClass.CreateDatatableForExport("serial")
        For Each dr As DataRow In SGDT.Rows
            dt.Rows.Add(Cell(dr, "title"), Cell(dr, "isbn"), Cell(dr, "freqdesc"), Cell(dr, "startyear"), Cell(dr, "startissue"),
                        Cell(dr, "publisher"), Cell(dr, "langcode"), Cell(dr, "netprice"), Cell(dr, "repeatnote"), Cell(dr, "usersuggest"))
        Next
        Dim dlg As New FrmExportItem(dt)
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Imports serials to select from a file (FrmImportItem, serials), then lists them.
    ''' </summary>
    Private Sub tsbImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbImport.Click
        Dim frm As New FrmImportItem(FrmImportItem.ImportType.serial)
        frm.ShowDialog()
        tsbRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The chosen serial's subscription terms (DlgRegister), which send it to its subscription
    ''' letter (900).
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegister.Click
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        Dim dlg As New DlgRegister(DlgRegister.Type.register, Cell(row, "regid"), ACQBIBID, Cell(row, "title"), Cell(row, "isbn"), Cell(row, "locationid"))
        If dlg.ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Asks the checked serials as gifts (process 100, acquisition type 1), as the book selection
    ''' does.
    ''' </summary>
    Private Sub btnCompliment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCompliment.Click
        Dim ids As String = CheckedItems()
        If ids = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการขออภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการขออภินันทนาการหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim db As New DbExecute
        db.Execute("UPDATE LIB_ACQITEM SET PROCESSID=100,ACQTYPEID=1 WHERE ACQITEMID in (" & ids & ")")
        If db.GetError <> "" Then MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        objPolicy.SendMailProcess(100, ids, Policy.mailType.user, 1)
        tsbRefresh_Click(sender, e)
    End Sub

    Private Sub btnNoAcq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoAcq.Click
        Dim ids As String = CheckedItems()
        If ids = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If New DlgNotAcq(ids, DlgNotAcq.sgType.additem).ShowDialog() = DialogResult.OK Then tsbRefresh_Click(sender, e)
    End Sub

    Private Sub btnCheckRepeat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckRepeat.Click
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        Dim dlg As New DlgRepeat(CInt(If(Cell(row, "repeatflag") = "", "0", Cell(row, "repeatflag"))), Cell(row, "repeatnote"), ACQBIBID, Cell(row, "bibid"))
        dlg.ShowDialog()
    End Sub

    Private Sub btnSelectBudget_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectBudget.Click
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
        Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
        Dim search As ItfPatronSearch = CType(Activator.CreateInstance(asm.GetType(asm.GetName().Name & ".FrmPTSearch")), ItfPatronSearch)
        search.sSearchType = BelsaVik.GlobalVar.sPatron.COno
        If search.getForm.ShowDialog() = DialogResult.OK Then
            memberid = search.sMemberID
            txtApprover.Text = objClass.GetUserNameByMemberid(memberid)
            txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
        End If
    End Sub

End Class
