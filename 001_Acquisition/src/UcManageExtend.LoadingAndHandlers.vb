Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Serial renewal, its membership page: the serials whose renewal letter was sent (905). Save
''' records the renewed membership as the serial's second registration (a subscription with its
''' member number, receipt, agent and end date), charges the renewal fee to the serial's budget
''' unit as the first membership does (UcManageMember), and returns the serial to its current
''' subscriptions (902).
''' </summary>
Partial Public Class UcManageExtend

    Public Sub New()
        InitializeComponent()
        formId = GlobalVar._UcManageExtend
        objResource = New Resource
        objClass = New AcqClass
        objPolicy = New Policy
        objVendor = New Vendor
        objAcqSrl = New AcqSerialClass
        status = "905"
        SplitContainer1.Panel2Collapsed = True
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Dim db As New DbExecute
        Dim vendors As DataTable = db.GetRows(objVendor.QueryVendor("", "", "", ""))
        If vendors IsNot Nothing AndAlso vendors.Rows.Count > 0 Then
            cmbVendor.DataSource = vendors
            cmbVendor.DisplayMember = "VDNAME"
            cmbVendor.ValueMember = "VDID"
        End If
        Dim locations As DataTable = db.GetRows(objPolicy.Location)
        If locations IsNot Nothing AndAlso locations.Rows.Count > 0 Then
            cmbMLocation.DataSource = locations
            cmbMLocation.DisplayMember = "LOCATIONNAME"
            cmbMLocation.ValueMember = "LOCATIONID"
        End If
        Query_Serial(False)
        Load_ACQITEM(0)
    End Sub

    Private Sub Query_Serial(ByVal search As Boolean)
        SGDT = objAcqSrl.QueryAcqItemExtend(status, "", "9999", "9999", "9999", If(search, cmbSearchType.SelectedIndex, 999), If(search, txtSearch.Text.Trim, ""), search, False)
        rowCount = If(SGDT Is Nothing, 0, SGDT.Rows.Count)
        grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอบันทึกข้อมูลการต่ออายุสมาชิก ({0})", rowCount)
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

    Private Function CurrentSerial() As DataRow
        ' The grid's current row (the first is current once the list is shown, before any click).
        If dgvSuggestion.CurrentRow IsNot Nothing Then ACQBIBID = CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        If SGDT Is Nothing OrElse ACQBIBID = "" Then Return Nothing
        Return SGDT.Select("acqbibid = " & ACQBIBID).FirstOrDefault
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

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub dgvSuggestion_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        dgvSuggestion.EndEdit()
    End Sub

    ''' <summary>
    ''' Shows the chosen serial, its renewal terms and its budget unit; the agent and location of
    ''' the renewed membership start from those of the renewal.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        ACQBIBID = CStr(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        Dim row As DataRow = CurrentSerial()
        If row Is Nothing Then Exit Sub
        txtJTitle.Text = Cell(row, "title") : txtJIssn.Text = Cell(row, "isbn")
        txtTitle.Text = Cell(row, "title") : txtISSN.Text = Cell(row, "isbn")
        txtYear.Text = Cell(row, "startyear") : txtNumyear.Text = Cell(row, "numyear")
        txtStartIssue.Text = Cell(row, "startissue") : txtFee.Text = Cell(row, "fee")
        txtPrice.Text = Cell(row, "price") : txtNetprice.Text = Cell(row, "netprice")
        txtApprover.Text = Cell(row, "usersuggest")
        txtBName.Text = Cell(row, "unitname") : txtBCode.Text = Cell(row, "unitcode")
        txtBBalance.Text = Cell(row, "balance") : txtBBalanceTemp.Text = Cell(row, "balancetemp")
        REGID = Cell(row, "regid")
        SelectValue(cmbVendor, Cell(row, "vdid"))
        SelectValue(cmbMLocation, Cell(row, "locationid"))
    End Sub

    Private Sub tsbEditDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditDetail.Click
        If CurrentSerial() Is Nothing Then Exit Sub
        SplitContainer1.Panel2Collapsed = False
        editmode = True
    End Sub

    Private Sub tsbUndoSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbUndoSave.Click
        txtMemberNo.Text = ""
        txtInvoiceNo.Text = ""
        editmode = False
    End Sub

    Private Sub btnAddVenndor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddVenndor.Click
        Dim frm As New FrmAddVendor(True, False, False, False, False, False)
        If frm.ShowDialog() = DialogResult.OK Then cmbVendor.DataSource = New DbExecute().GetRows(objVendor.QueryVendor("", "", "", ""))
    End Sub

    ''' <summary>
    ''' Prints the renewal's letter again for the chosen serial.
    ''' </summary>
    Private Sub tsbPrintInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrintInvoice.Click
        If CurrentSerial() Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "journalrenew-EN", "journalrenew-TH")
        Dim frm As New FrmShowDocument(New AcqDocumentClass().GetDocument("journalrenew", docname, True, ACQBIBID, "", CInt(status), "", acqSort.Defaultvalue), FrmShowDocument.Doc.JExtend)
        frm.ShowDialog()
    End Sub

    Private Sub tsbSaveMember_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSaveMember.Click
        If CurrentSerial() Is Nothing Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องบันทึกข้อมูลการต่ออายุสมาชิกวารสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf cmbVendor.SelectedValue Is Nothing OrElse cmbVendor.SelectedValue.ToString = "0" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf txtMemberNo.Text.Trim = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf txtInvoiceNo.Text.Trim = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุเลขที่ใบเสร็จรับเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการบันทึกข้อมูลการต่ออายุสมาชิกวารสารหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If SaveMember() Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                tsbUndoSave_Click(sender, e)
                tsbRefresh_Click(sender, e)
            End If
        End If
    End Sub

    Private Function SaveMember() As Boolean
        Dim db As New DbExecute
        If Not db.OpenConn(Nothing) Then Return False
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim tran As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = tran
        cmd.BindByName = True
        Try
            cmd.CommandText = "insert into lib_acqsrlsubscription(regid,memberno,invoiceno,dateentered,officerid,memberflag,vdid,enddate,locationid,ISFIRSTREGIS) values (:regid,:memberno,:invoiceno,:dateentered,:officerid,1,:vdid,:enddate,:locationid,2)"
            cmd.Parameters.Add("regid", REGID)
            cmd.Parameters.Add("memberno", txtMemberNo.Text.Trim)
            cmd.Parameters.Add("invoiceno", txtInvoiceNo.Text.Trim)
            cmd.Parameters.Add("dateentered", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            cmd.Parameters.Add("officerid", BelsaVik.Member.Users.UserID)
            cmd.Parameters.Add("vdid", cmbVendor.SelectedValue.ToString)
            cmd.Parameters.Add("enddate", dtpenddate.Value.ToString("yyyyMMdd"))
            cmd.Parameters.Add("locationid", If(cmbMLocation.SelectedValue, "").ToString)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "update lib_acqitem set processid=902, itemstatus=15, srlstatus=2 where acqbibid=:acqbibid"
            cmd.Parameters.Add("acqbibid", ACQBIBID)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The renewal fee, charged as the first membership's is.
            Dim dt As New DataTable
            Dim da As New OracleDataAdapter("select i.acqitemid,i.upid,uc.budgetid,uc.unitid,(r.payamount+r.payfee) as fee from lib_acqitem i,lib_acqunitpolicy uc,lib_acqsrlregister r where i.acqbibid=:acqbibid and i.upid=uc.upid and r.acqbibid=i.acqbibid", db.Conn)
            da.SelectCommand.Parameters.Add(New OracleParameter("acqbibid", ACQBIBID))
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                Dim fee As Double = Val(r("fee").ToString)
                For Each charge As String() In {New String() {"9", "temp", "ตัดงบประมาณประมาณการ (วารสาร)"}, New String() {"10", "real", "ตรวจรับ (วารสาร)"}}
                    cmd.CommandText = objPolicy.INSERT_TRANSACTION(r("acqitemid").ToString, r("unitid").ToString, r("budgetid").ToString, fee, charge(0), objClass.ReTextToInsert(txtMemberNo.Text), charge(2), cmd, r("upid").ToString, False)
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = objPolicy.UpdateBalance(r("upid").ToString, fee, charge(1), cmd)
                    cmd.ExecuteNonQuery()
                Next
            End If
            tran.Commit()
            Return True
        Catch ex As Exception
            tran.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 14, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            db.CloseConn(Nothing)
        End Try
    End Function
End Class
