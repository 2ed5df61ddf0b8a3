Imports BelsaVik.Library

''' <summary>
''' The checkout screen: a patron is taken up by code, and each scanned barcode is lent through the
''' Circulation engine (a new loan, or a renewal when the patron already has the item). The tabs show
''' the patron's loans (renew, change the due date, print), blocks, unpaid fines (pay), holds, lost
''' items, the loan history and the day's loans and returns at this branch.
''' </summary>
Partial Public Class FrmCirCheckout
    Private Const FormID As Integer = 11

    Private objUcPatron As UscPatron
    Private objPatron As CirPatron
    Private Patronid As String = ""
    Private dgvrigthclick As DataGridView
    Private pageNo As Integer
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private sortColumn As String = "duedate"
    Private sortAsc As Boolean = True

    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        CirUtil.TimeServer()
        dtpCirDaily.Value = CirMod.dateserver.Date
        cboRowPerPage.SelectedIndex = 0
    End Sub

    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the right to lend, puts the patron panel in place, loads the payment types and takes
    ''' up the patron another circulation screen left open.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Not BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") AndAlso Not BelsaVik.Member.UserPrivilege.Permission("BORPRIVFLAG") _
            AndAlso Not BelsaVik.Member.UserPrivilege.Permission("CHGDUEDATEPRIVFLAG") Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.BeginInvoke(New MethodInvoker(AddressOf unloadMe))
            Return
        End If
        btnNormalPay.Enabled = BelsaVik.Member.UserPrivilege.Permission("PAYPRIVFLAG")
        tsbEditDuedate.Enabled = BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") OrElse BelsaVik.Member.UserPrivilege.Permission("CHGDUEDATEPRIVFLAG")
        cmdEditduedate.Enabled = tsbEditDuedate.Enabled
        objUcPatron = New UscPatron
        gbxPatron.Controls.Clear()
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()
        Dim types = CirMod.loadPaymenttype()
        If types IsNot Nothing Then
            cboPaymenttype.DisplayMember = "CPNAME"
            cboPaymenttype.ValueMember = "CPID"
            cboPaymenttype.DataSource = types
        End If
        ShowDaily()
        If UCase(CirMod.ShowPatronBefore) = "NO" OrElse UCase(CirMod.ShowPatronBefore) = "FALSE" Then CirMod.LinkPatronID = ""
        If CirMod.LinkPatronID <> "" Then
            txtPatroncode.Text = CirPatron.GetpatronCode(CirMod.LinkPatronID)
            If PreparePatron(CirMod.LinkPatronID) Then DisplayCirInfo()
        Else
            txtPatroncode.Select()
        End If
    End Sub

#Region "Patron"
    Private Sub txtPatroncode_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPatroncode.GotFocus, txtBarcode.GotFocus, txtPage.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub

    Private Sub txtPatroncode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPatroncode.KeyDown
        If e.KeyCode = Keys.Enter AndAlso txtPatroncode.Text.Trim <> "" Then btnPatronOk_Click(sender, EventArgs.Empty)
    End Sub

    Private Sub btnPatronOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPatronOk.Click
        If txtPatroncode.Text.Trim = "" Then Exit Sub
        If PreparePatron(CirPatron.GetpatronID(txtPatroncode.Text.Trim)) Then DisplayCirInfo()
    End Sub

    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim id As String = CirItfPatron.LoadSearchUser()
        If id = "" Then Exit Sub
        txtPatroncode.Text = CirPatron.GetpatronCode(id)
        If PreparePatron(id) Then DisplayCirInfo()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        If Patronid <> "" AndAlso PreparePatron(Patronid) Then DisplayCirInfo()
    End Sub

    ''' <summary>
    ''' Loads the patron: a deleted one is refused, an expired one may be renewed first (Patron's
    ''' renewal screen), a lock and the notes are shown. The patron becomes the one the other
    ''' circulation screens share.
    ''' </summary>
    Public Function PreparePatron(ByVal _Patronid As String) As Boolean
        ClearForm()
        If _Patronid = "" Then
            lblresult.Text = getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.SelectAll()
            txtPatroncode.Select()
            Return False
        End If
        Patronid = _Patronid
        objPatron = New CirPatron(Patronid, True)
        If objPatron.geterror <> "" Then
            lblresult.Text = objPatron.geterror
            objPatron = Nothing
            Return False
        End If
        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()
        If CirMod.LinkPatronID <> "" AndAlso CirMod.LinkPatronID <> Patronid Then CirMod.CirFormClear(Me)
        CirMod.LinkPatronID = Patronid

        If objPatron.ISDeleted Then
            MessageBox.Show(getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnClear_Click(Nothing, EventArgs.Empty)
            Return False
        End If
        If objPatron.ISExpired Then
            If MessageBox.Show(getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & vbCrLf & "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", objPatron.Patronname), "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                CirItfPatron.LoadRenewUser(objPatron.rPatronid)
                objPatron = New CirPatron(Patronid, True)
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()
            End If
        End If
        If objPatron.ISLocked <> "" Then
            MessageBox.Show(getMessage("สมาชิกอยู่ในสถานะล็อกการยืม"))
            lblres.Text = getMessage("สาเหตุการล็อก: ") & objPatron.ISLocked
        End If
        If objPatron.PatronMark <> "" Then MessageBox.Show(objPatron.PatronMark)
        lblPatronMark.Text = objPatron.PatronMark
        lblOfficerMark.Text = objPatron.OFFICERMARK
        lblPatronMark.ForeColor = Color.Red
        lblOfficerMark.ForeColor = Color.Red
        txtBarcode.Select()
        Return True
    End Function

    Private Sub btnEditnote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditnote.Click
        If objPatron Is Nothing Then Exit Sub
        Dim frm As New FrmCirAddnote(objPatron.rPatronid)
        frm.Patronname = objPatron.Patronname
        frm.patronmark = objPatron.PatronMark
        frm.Officermark = objPatron.OFFICERMARK
        If frm.ShowDialog() = DialogResult.OK Then
            objPatron.PatronMark = frm.patronmark
            objPatron.OFFICERMARK = frm.Officermark
            lblPatronMark.Text = frm.patronmark
            lblOfficerMark.Text = frm.Officermark
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        CirMod.LinkPatronID = ""
        ClearForm()
        txtPatroncode.Text = ""
        txtPatroncode.Select()
    End Sub

    ''' <summary>Drops the patron shown; the shared patron (LinkPatronID) stays.</summary>
    Public Sub ClearForm()
        objPatron = Nothing
        Patronid = ""
        lblresult.Text = ""
        lblres.Text = ""
        lblItemResult.Text = ""
        lblPatronMark.Text = ""
        lblOfficerMark.Text = ""
        txtBarcode.Text = ""
        txtrfine.Text = ""
        txtamountpay.Text = ""
        If objUcPatron IsNot Nothing Then objUcPatron.clear()
        For Each dgv In {dgvBorrow, dgvHardBlock, dgvSoftBlock, dgvPatronpay, dgvlostrFine, dgvItemHold, dgvBibHold, dgvLost, dgvHistory}
            dgv.Rows.Clear()
        Next
        tpBorrow.Text = getMessage("รายการยืม ({0})", 0)
        tpBlock.Text = getMessage("รายการบล็อก ({0})", 0)
        tpPatronpay.Text = getMessage("ค่าปรับค้างจ่าย ฿({0})", "0.00")
        tpHold.Text = getMessage("รายการจอง ({0})", 0)
        tpLost.Text = getMessage("รายการแจ้งหาย ({0})", 0)
        tpHistory.Text = getMessage("ประวัติการยืม ({0})", 0)
    End Sub
#End Region

#Region "Checkout"
    ''' <summary>
    ''' A scanned barcode is lent to the patron: opening hours, the patron's hard blocks (with the
    ''' officer's override where the policy allows it), then the engine's own checks.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode <> Keys.Enter OrElse txtBarcode.Text.Trim = "" Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            lblItemResult.Text = ""
            If objPatron Is Nothing Then
                MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtBarcode.Text = ""
                txtPatroncode.Select()
                Exit Sub
            End If
            If Not CirUtil.InTimeBorrow() Then Exit Sub
            If Not (BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") OrElse BelsaVik.Member.UserPrivilege.Permission("BORPRIVFLAG")) Then
                MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim itemid As String = CirItem.GetItemID(txtBarcode.Text.Trim)
            If itemid = "" Then
                MessageBox.Show(getMessage("ไม่พบทรัพยากรที่ระบุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If objPatron.ISLocked <> "" Then
                MessageBox.Show(getMessage("สมาชิกอยู่ในสถานะล็อกการยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Not objPatron.CheckBlock() Then Exit Sub
            If objPatron.dtHardBlock.Rows.Count > 0 Then
                If objPatron.BlockOverride = BlockOverrideType.Deny Then
                    MessageBox.Show(getMessage("สมาชิกมีรายการ Hard Block ที่ไม่อนุญาตให้ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf MessageBox.Show(getMessage("สมาชิกนี้มีรายการ Hard Block {0} รายการ" & vbCrLf & "คุณต้องการให้ยืมต่อหรือไม่ ?", objPatron.dtHardBlock.Rows.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            Dim objItem As New CirItem(itemid, True)
            Dim cir As New Circulation(True)
            If cir.setproperty(objPatron, objItem) AndAlso cir.Checkout() Then
                CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.CheckOut)
                lblItemResult.Text = getMessage("ยืมทรัพยากร {0} สำเร็จ", objItem.Barcode & " " & objItem.title)
                lblItemResult.ForeColor = Color.Green
                DisplayCirInfo()
                CirMod.CirFormRefresh(Me)
            Else
                lblItemResult.Text = getMessage("ยืมทรัพยากร {0} ไม่สำเร็จ", objItem.Barcode & " " & objItem.title)
                lblItemResult.ForeColor = Color.Red
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            txtBarcode.Text = ""
            txtBarcode.Select()
        End Try
    End Sub

    ''' <summary>The loans ticked in the list, or the current row when none is ticked.</summary>
    Private Function selectedLoans() As List(Of DataGridViewRow)
        dgvBorrow.EndEdit()
        Dim rows = dgvBorrow.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("colBorrowCheck").Value)).ToList
        If rows.Count = 0 AndAlso dgvBorrow.CurrentRow IsNot Nothing Then rows.Add(dgvBorrow.CurrentRow)
        Return rows
    End Function

    Private Sub tsbRenew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRenew.Click, cmdrenew.Click
        If objPatron Is Nothing Then Exit Sub
        Dim rows = selectedLoans()
        If rows.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการยืมต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not CirUtil.InTimeBorrow() Then Exit Sub
        Dim done As Integer = 0
        For Each r In rows
            Dim item As New CirItem(r.Cells("ColBorrowItemID").Value.ToString, True)
            Dim cir As New Circulation(True)
            If cir.setproperty(objPatron, item) AndAlso cir.Renew() Then done += 1
        Next
        If done > 0 Then CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.CheckOut)
        lblItemResult.Text = getMessage("ยืมต่อสำเร็จ {0} รายการ", done)
        DisplayCirInfo()
        CirMod.CirFormRefresh(Me)
    End Sub

    Private Sub tsbEditDuedate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditDuedate.Click, cmdEditduedate.Click
        If objPatron Is Nothing Then Exit Sub
        For Each r In selectedLoans()
            Dim periodtype As String = r.Cells("colborrowperiodtype").Value.ToString
            Dim due As String = r.Cells("colborrowduedatecheck").Value.ToString
            Dim duetime As String = r.Cells("colborrowduetimecheck").Value.ToString
            Dim olddue As Date = If(duetime <> "", Date.ParseExact(due & " " & duetime, "yyyyMMdd HHmmss", Globalization.CultureInfo.CurrentCulture), CDate(to_ShortDate(due)))
            Dim frm As New FrmCirChangeDuedate(periodtype, olddue)
            frm.Text = r.Cells("ColBorrowBarcode").Value.ToString & " " & r.Cells("ColBorrowTitle").Value.ToString
            If frm.ShowDialog() <> DialogResult.OK Then Exit For
            Dim cir As New Circulation(True)
            cir.ChangeDuedate(objPatron.rPatronid, periodtype, r.Cells("ColBorrowCirID").Value.ToString, frm.newDuedate, frm.changenote)
        Next
        DisplayCirInfo()
    End Sub

    ''' <summary>The item's circulation: its status, loan history and hold queue.</summary>
    Private Sub cmditembor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmditembor.Click
        If dgvBorrow.CurrentRow Is Nothing Then Exit Sub
        Dim frm As New FrmCirShowItem(dgvBorrow.CurrentRow.Cells("ColBorrowBarcode").Value.ToString)
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    Private Sub dgvBorrow_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvBorrow.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim itemid As String = dgvBorrow.Rows(e.RowIndex).Cells("ColBorrowItemID").Value.ToString
        CirItfCat.LoadItem(CirItem.GetBibID(itemid), itemid, BelsaVik.OpenMode.View)
    End Sub

    Private Sub chkallBorrow_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkallBorrow.CheckStateChanged
        dgvBorrow.EndEdit()
        For Each r As DataGridViewRow In dgvBorrow.Rows
            r.Cells("colBorrowCheck").Value = chkallBorrow.Checked
        Next
    End Sub

    ''' <summary>Prints the ticked loans (all when none is ticked): A4 through the viewer or a slip.</summary>
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        If objPatron Is Nothing OrElse dgvBorrow.Rows.Count = 0 Then Exit Sub
        dgvBorrow.EndEdit()
        Dim ids = dgvBorrow.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("colBorrowCheck").Value)).Select(Function(r) r.Cells("ColBorrowCirID").Value.ToString).ToList
        If ids.Count = 0 Then ids = dgvBorrow.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ColBorrowCirID").Value.ToString).ToList
        Dim frm As New FrmCirSelectPrint
        If frm.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim sql = "select c.userid, c.checkoutdate, c.checkouttime, c.duedate, c.duetime, u.barcode as patroncode, m.fnamethai || ' ' || m.lnamethai as patronname,"
        sql &= " i.callno, b.title, i.barcode, y.pttypenamethai from lib_circulation c left join lib_item i on c.itemid = i.itemid"
        sql &= " left join lib_bibinfo b on i.bibid = b.bibid left join lib_ptuser u on c.userid = u.userid"
        sql &= " left join lib_ptmember m on u.memberid = m.memberid left join lib_pttype y on u.pttypeid = y.pttypeid where c.cirid in ("
        Dim params As New List(Of BelsaVik.Database.SQLParam)
        For i = 0 To ids.Count - 1
            sql &= If(i > 0, ", ", "") & ":c" & i
            params.Add(New BelsaVik.Database.SQLParam(":c" & i, ids(i)))
        Next
        Dim dt = (New BelsaVik.Database.DbExecute).GetRows(sql & ") order by c.duedate", params.ToArray)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        If frm.selectprint = "slip" Then
            Dim slip As New PrintSlip(PrintSlip.eReportName.checkoutlist, dt)
            slip.Print()
        Else
            Dim doc As New FrmCirDoc("CHECKOUT", dt, Nothing)
            doc.Show()
        End If
    End Sub

    Private Sub tsbSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSortCheckoutdate.Click, tsbSortDuedate.Click, tsbSortAsc.Click, tsbSortDesc.Click
        If sender Is tsbSortCheckoutdate Then sortColumn = "checkoutdate"
        If sender Is tsbSortDuedate Then sortColumn = "duedate"
        If sender Is tsbSortAsc Then sortAsc = True
        If sender Is tsbSortDesc Then sortAsc = False
        If objPatron IsNot Nothing Then showBorrow()
    End Sub
#End Region

#Region "Display"
    ''' <summary>Reloads every tab for the patron shown.</summary>
    Public Sub DisplayCirInfo()
        If objPatron Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            showBorrow()
            checkblock()
            showRFinePay()
            ShowPatronHold()
            showLost()
            pageNo = 0
            ShowhistoryPage(pageNo)
            ShowDaily()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Shared Function showDate(ByVal yyyyMMdd As String, Optional ByVal hhmmss As String = "") As String
        If yyyyMMdd = "" Then Return ""
        Return CDate(to_ShortDate(yyyyMMdd)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & If(hhmmss <> "", " " & to_LongTime(hhmmss), "")
    End Function

    Private Sub showBorrow()
        dgvBorrow.Rows.Clear()
        Dim dt As DataTable = objPatron.CheckoutCurrent
        If dt Is Nothing Then Exit Sub
        Dim view As New DataView(dt, "", sortColumn & If(sortAsc, " asc", " desc"), DataViewRowState.CurrentRows)
        For Each dr As DataRowView In view
            dgvBorrow.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                               dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")",
                               showDate(dr("checkoutdate").ToString, dr("checkouttime").ToString), showDate(dr("duedate").ToString, dr("duetime").ToString),
                               dr("renew").ToString, "", dr("cirid").ToString, dr("bibid").ToString, dr("duedate").ToString, dr("duetime").ToString, dr("periodtype").ToString)
        Next
        tpBorrow.Text = getMessage("รายการยืม ({0})", dgvBorrow.RowCount)
        dgvBorrow.ClearSelection()
    End Sub

    Public Sub checkblock()
        dgvHardBlock.Rows.Clear()
        dgvSoftBlock.Rows.Clear()
        If Not objPatron.CheckBlock() Then Exit Sub
        objPatron.ShowBlockeforBor()
        For Each dr As DataRow In objPatron.dtHardBlock.Rows
            dgvHardBlock.Rows.Add(False, "", dr("Blocktype").ToString, dr("itemid").ToString, dr("barcode").ToString, dr("title").ToString, dr("itemclassname").ToString, dr("checkoutdate").ToString & " " & dr("checkouttime").ToString, dr("duedate").ToString & " " & dr("duetime").ToString)
        Next
        For Each dr As DataRow In objPatron.dtSoftBlock.Rows
            dgvSoftBlock.Rows.Add(False, "", dr("Blocktype").ToString, dr("itemid").ToString, dr("barcode").ToString, dr("title").ToString, dr("itemclassname").ToString, dr("checkoutdate").ToString & " " & dr("checkouttime").ToString, dr("duedate").ToString & " " & dr("duetime").ToString)
        Next
        tpBlock.Text = getMessage("รายการบล็อก ({0})", dgvHardBlock.Rows.Count + dgvSoftBlock.Rows.Count)
    End Sub

    ''' <summary>Unpaid return fines and lost-item fines, with their totals.</summary>
    Public Sub showRFinePay()
        dgvPatronpay.Rows.Clear()
        dgvlostrFine.Rows.Clear()
        txtamountpay.Text = ""
        Dim total As Double = 0
        Dim dt As DataTable = CirPatron.GetRfine(Patronid)
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                total += CDbl(dr("totalmoney"))
                dgvPatronpay.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString, dr("itemclassname").ToString,
                                      showDate(dr("duedate").ToString, dr("duetime").ToString), showDate(dr("returndate").ToString, dr("returntime").ToString),
                                      CDbl(dr("totalmoney")).ToString("N2"), dr("cirid").ToString, dr("fintransacid").ToString)
            Next
        End If
        Dim lost As DataTable = CirPatron.GetLostRfine(True, Patronid)
        Dim lostTotal As Double = 0
        If lost IsNot Nothing Then
            For Each dr As DataRow In lost.Rows
                lostTotal += CDbl(dr("itemfine"))
                dgvlostrFine.Rows.Add(False, "", dr("cirtypename").ToString, dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                                      dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", showDate(dr("duedate").ToString), showDate(dr("informdate").ToString),
                                      CDbl(dr("itemfine")).ToString("N2"), "", dr("cirid").ToString, dr("fintransacid").ToString)
            Next
        End If
        txtrfine.Text = total.ToString("N2")
        LbFineMax.Text = (total + lostTotal).ToString("N2")
        LbPass.Text = objPatron.totalfineOverdue.ToString("N2")
        LbSumFine.Text = (total + lostTotal + objPatron.totalfineOverdue).ToString("N2")
        tpPatronpay.Text = getMessage("ค่าปรับค้างจ่าย ฿({0})", (total + lostTotal).ToString("N2"))
        dgvPatronpay.ClearSelection()
    End Sub

    Private Sub ShowPatronHold()
        dgvItemHold.Rows.Clear()
        dgvBibHold.Rows.Clear()
        For Each dr As DataRow In Hold.GetCurrentPTItemHold(Patronid).Rows
            dgvItemHold.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                                 dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", showDate(dr("holddate").ToString),
                                 dr("holdstatusname").ToString, If(dr("expireholddate").ToString <> "", showDate(dr("expireholddate").ToString), "-"), dr("queueno").ToString, dr("holdid").ToString)
        Next
        For Each dr As DataRow In Hold.GetCurrentPTBibHold(Patronid).Rows
            dgvBibHold.Rows.Add(False, "", dr("bibid").ToString, dr("title").ToString, showDate(dr("holddate").ToString), dr("holdstatusname").ToString,
                                If(dr("expireholddate").ToString <> "", showDate(dr("expireholddate").ToString), "-"), dr("queueno").ToString, dr("holdid").ToString)
        Next
        tpHold.Text = getMessage("รายการจอง ({0})", dgvItemHold.RowCount + dgvBibHold.RowCount)
    End Sub

    Private Sub showLost()
        dgvLost.Rows.Clear()
        Dim dt As DataTable = objPatron.LostItem
        If dt Is Nothing Then Exit Sub
        For Each dr As DataRow In dt.Rows
            dgvLost.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                             dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", showDate(dr("checkoutdate").ToString, dr("checkouttime").ToString),
                             showDate(dr("duedate").ToString, dr("duetime").ToString), showDate(dr("informdate").ToString, dr("informtime").ToString),
                             CDbl(If(dr("lostfine").ToString = "", "0", dr("lostfine").ToString)).ToString("N2"), dr("cirid").ToString, "")
        Next
        tpLost.Text = getMessage("รายการแจ้งหาย ({0})", dgvLost.Rows.Count)
    End Sub

    ''' <summary>One page of the patron's returned loans, newest first.</summary>
    Private Sub ShowhistoryPage(ByVal page As Integer)
        dgvHistory.Rows.Clear()
        If objPatron Is Nothing Then Exit Sub
        pageRow = CInt(If(cboRowPerPage.SelectedItem, "20"))
        rowCount = objPatron.CheckoutHistoryCount()
        pageCount = Math.Max(1, CInt(Math.Ceiling(rowCount / pageRow)))
        pageNo = Math.Max(0, Math.Min(page, pageCount - 1))
        Dim dt As DataTable = objPatron.CheckoutHistory((pageNo * pageRow + 1).ToString, ((pageNo + 1) * pageRow).ToString)
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                dgvHistory.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                                    dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", showDate(dr("checkoutdate").ToString, dr("checkouttime").ToString),
                                    showDate(dr("duedate").ToString, dr("duetime").ToString), showDate(dr("returndate").ToString, dr("returntime").ToString),
                                    CDbl(If(dr("itemfine").ToString = "", "0", dr("itemfine").ToString)).ToString("N2"), dr("officernamecheckout").ToString, dr("officername").ToString, dr("cirid").ToString, "")
            Next
        End If
        txtPage.Text = (pageNo + 1).ToString
        lblallpage.Text = "/ " & pageCount
        btnFirstPage.Enabled = pageNo > 0
        btnPrv.Enabled = pageNo > 0
        btnNext.Enabled = pageNo < pageCount - 1
        btnLastPage.Enabled = pageNo < pageCount - 1
        tpHistory.Text = getMessage("ประวัติการยืม ({0})", rowCount)
    End Sub

    ''' <summary>The loans made and the items returned at this branch on the chosen day.</summary>
    Private Sub ShowDaily()
        dgvDailyBorrow.Rows.Clear()
        dgvDailyReturn.Rows.Clear()
        Dim day As String = dtpCirDaily.Value.ToString("yyyyMMdd")
        Dim sql = "select c.*, i.barcode, i.callno, b.title, ic.itemclassname, cl.collectionname, u.barcode as patroncode from lib_circulation c"
        sql &= " join lib_item i on c.itemid = i.itemid left join lib_bibinfo b on i.bibid = b.bibid left join lib_itemclass ic on i.itemclassid = ic.itemclassid"
        sql &= " left join lib_collection cl on i.collectionid = cl.collectionid left join lib_ptuser u on c.userid = u.userid"
        Dim db As New BelsaVik.Database.DbExecute
        Dim loc As New BelsaVik.Database.SQLParam(":locationid", LibConfig.LocationID)
        Dim borrowed = db.GetRows(sql & " where c.checkoutdate = :day and i.locationid = :locationid order by c.checkouttime", New BelsaVik.Database.SQLParam(":day", day), loc)
        If borrowed IsNot Nothing Then
            For Each dr As DataRow In borrowed.Rows
                dgvDailyBorrow.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                                        dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", showDate(dr("checkoutdate").ToString, dr("checkouttime").ToString),
                                        showDate(dr("duedate").ToString, dr("duetime").ToString), dr("patroncode").ToString)
            Next
        End If
        Dim returned = db.GetRows(sql & " where c.returndate = :day and i.locationid = :locationid order by c.returntime", New BelsaVik.Database.SQLParam(":day", day), loc)
        If returned IsNot Nothing Then
            For Each dr As DataRow In returned.Rows
                dgvDailyReturn.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString,
                                        dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", showDate(dr("checkoutdate").ToString, dr("checkouttime").ToString),
                                        showDate(dr("duedate").ToString, dr("duetime").ToString), showDate(dr("returndate").ToString, dr("returntime").ToString),
                                        CDbl(If(dr("itemfine").ToString = "", "0", dr("itemfine").ToString)).ToString("N2"), dr("patroncode").ToString)
            Next
        End If
        tpdaliy.Text = getMessage("รายการประจำวัน ({0}/{1})", dgvDailyBorrow.RowCount, dgvDailyReturn.RowCount)
    End Sub

    Private Sub dtpCirDaily_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles dtpCirDaily.CloseUp
        ShowDaily()
    End Sub

    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgvBorrow.RowPrePaint, dgvSoftBlock.RowPrePaint, dgvHardBlock.RowPrePaint,
        dgvPatronpay.RowPrePaint, dgvBibHold.RowPrePaint, dgvItemHold.RowPrePaint, dgvLost.RowPrePaint, dgvDailyBorrow.RowPrePaint, dgvDailyReturn.RowPrePaint
        If Not Equals(DirectCast(sender, DataGridView).Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DirectCast(sender, DataGridView).Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
#End Region

#Region "History paging"
    Private Sub btnFirstPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirstPage.Click
        ShowhistoryPage(0)
    End Sub
    Private Sub btnPrv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrv.Click
        ShowhistoryPage(pageNo - 1)
    End Sub
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        ShowhistoryPage(pageNo + 1)
    End Sub
    Private Sub btnLastPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLastPage.Click
        ShowhistoryPage(pageCount - 1)
    End Sub
    Private Sub cboRowPerPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        ShowhistoryPage(0)
    End Sub
    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then ShowhistoryPage(page - 1)
    End Sub
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar))
    End Sub
#End Region

#Region "Fines"
    Private Sub chkpayCheckall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkpayCheckall.Click
        dgvPatronpay.EndEdit()
        For Each r As DataGridViewRow In dgvPatronpay.Rows
            r.Cells("ColPatronpayCheck").Value = chkpayCheckall.Checked
        Next
        sumChecked()
    End Sub

    Private Sub dgvPatronpay_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPatronpay.CellContentClick
        dgvPatronpay.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvPatronpay_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPatronpay.CellValueChanged
        If e.RowIndex >= 0 AndAlso dgvPatronpay.Columns(e.ColumnIndex).Name = "ColPatronpayCheck" Then sumChecked()
    End Sub

    ''' <summary>In item mode the amount to pay is the sum of the ticked fines.</summary>
    Private Sub sumChecked()
        If Not rbtItemPay.Checked Then Exit Sub
        Dim sum = dgvPatronpay.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("ColPatronpayCheck").Value)).Sum(Function(r) CDbl(r.Cells("ColPatronpayItemfine").Value))
        txtamountpay.Text = sum.ToString("N2")
    End Sub

    ''' <summary>
    ''' Pays the ticked fines (item mode) or spreads the amount over the fines in turn (amount mode),
    ''' under one invoice; a deposit payment takes the patron's deposit. Prints the receipt.
    ''' </summary>
    Private Sub btnNormalPay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNormalPay.Click
        If objPatron Is Nothing OrElse dgvPatronpay.Rows.Count = 0 Then Exit Sub
        If Not CirUtil.InTimeBorrow() Then Exit Sub
        dgvPatronpay.EndEdit()
        Dim fines = dgvPatronpay.Rows.Cast(Of DataGridViewRow).Where(Function(r) rbtAmountPay.Checked OrElse CBool(r.Cells("ColPatronpayCheck").Value)).
            Select(Function(r) New KeyValuePair(Of String, Double)(r.Cells("ColPatronpayFinID").Value.ToString, CDbl(r.Cells("ColPatronpayItemfine").Value))).ToList
        Dim amount As Double
        If fines.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not Double.TryParse(txtamountpay.Text, amount) OrElse amount <= 0 OrElse amount > fines.Sum(Function(f) f.Value) Then
            MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtamountpay.Select()
            Exit Sub
        End If
        Dim paytype As String = cboPaymenttype.SelectedValue.ToString
        If CirMod.PartDeposit AndAlso paytype = "2" AndAlso objPatron.CurrentDeposit < amount Then
            MessageBox.Show(getMessage("เงินประกันคงเหลือไม่เพียงพอ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(getMessage("คุณต้องการจ่ายค่าปรับ ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim invoiceno As String = ""
        If Not Fine.GenInvoice(AddressOf Fine.GenInvoiceID, invoiceno) Then
            MessageBox.Show(getMessage("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง"))
            Exit Sub
        End If
        Dim paid As Integer = 0
        For Each f In fines
            If amount <= 0 Then Exit For
            Dim part As Double = Math.Min(amount, f.Value)
            If (New Fine(CInt(f.Key))).Pay(invoiceno, Fine.eTransactype.Pay, part, paytype, txtrefdoc.Text.Trim, "") Then
                amount -= part
                paid += 1
            End If
        Next
        If paid > 0 Then
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.PayRFine)
            If CirMod.printInvoicetype <> CirMod.ePrinttype.noprint Then CirUtil.PrintReceipt(invoiceno)
        End If
        If paid < fines.Count AndAlso rbtItemPay.Checked Then MessageBox.Show(getMessage("จ่ายค่าปรับไม่สำเร็จ {0} รายการ", fines.Count - paid))
        txtrefdoc.Text = ""
        objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
        objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
        DisplayCirInfo()
        CirMod.CirFormRefresh(Me)
    End Sub
#End Region

#Region "Grid menus"
    Private Sub dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvBorrow.CellMouseDown, dgvDailyBorrow.CellMouseDown, dgvDailyReturn.CellMouseDown,
        dgvHardBlock.CellMouseDown, dgvSoftBlock.CellMouseDown, dgvHistory.CellMouseDown, dgvItemHold.CellMouseDown, dgvLost.CellMouseDown, dgvPatronpay.CellMouseDown
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Dim cell As DataGridViewCell = DirectCast(sender, DataGridView)(e.ColumnIndex, e.RowIndex)
        If Not cell.Selected Then
            cell.DataGridView.ClearSelection()
            cell.DataGridView.CurrentCell = cell
            cell.Selected = True
        End If
    End Sub

    ''' <summary>A right click on a row opens the loan menu (loans) or the item menu (other lists).</summary>
    Private Sub dgv_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgvBorrow.MouseDown, dgvDailyBorrow.MouseDown, dgvDailyReturn.MouseDown,
        dgvHardBlock.MouseDown, dgvSoftBlock.MouseDown, dgvHistory.MouseDown, dgvItemHold.MouseDown, dgvLost.MouseDown, dgvPatronpay.MouseDown
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        If dgv.Rows.Count = 0 Then Exit Sub
        dgvrigthclick = dgv
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim hit = dgv.HitTest(e.X, e.Y)
        If hit.RowIndex < 0 Then Exit Sub
        If dgv Is dgvBorrow Then cmuBorrow.Show(dgv, New Point(e.X, e.Y)) Else cmuItem.Show(dgv, New Point(e.X, e.Y))
    End Sub

    ''' <summary>Opens the item of the row under the menu in Cataloging.</summary>
    Private Sub cmudisplayitem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmudisplayitem.Click
        If dgvrigthclick Is Nothing OrElse dgvrigthclick.CurrentRow Is Nothing Then Exit Sub
        Dim col = dgvrigthclick.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Name.ToLower.EndsWith("itemid"))
        Dim itemid As String = If(col Is Nothing, "", dgvrigthclick.CurrentRow.Cells(col.Index).Value.ToString)
        If itemid.Trim = "" Then Exit Sub
        CirItfCat.LoadItem(CirItem.GetBibID(itemid), itemid, BelsaVik.OpenMode.Edit)
    End Sub
#End Region
End Class
