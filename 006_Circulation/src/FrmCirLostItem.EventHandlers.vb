' Runs the lost-item screen of circulation. A patron is picked by code, by search or by refresh,
' then checked for deletion and expiry, and three grids are loaded: current loans, open lost
' reports and lost history. Reporting a loan as lost fills lostDetail from the loans grid and
' saves it with a price. Picking a row in the lost grid fills Processlost, which the payment
' options, the fee box and the save methods all read. Paying totals fine, fee and price for the
' chosen option, checks the deposit when paying from it, makes an invoice, runs the transaction
' and prints it.
Imports BelsaVik.Database
Imports BelsaVik
Imports BelsaVik.Controls
Partial Public Class FrmCirLostItem
    Inherits _inheritForm
    Implements ItfCirculation

#Region "function"

    ''' <summary>
    ''' Fills the payment-type combo with active types sorted by name. Type 2 is left out unless
    ''' CirMod.PartDeposit is on, and the save methods check the patron's deposit only when type 2
    ''' is selected. If the query returns nothing, the combo stays unbound, but txtrefdoc has
    ''' already been disabled.
    ''' </summary>
    Public Sub loadPaymenttype()
        Dim sql = "select CPID,CPNAME from lib_cirpaymenttype where CPSTATUS = '1'  "
        If CirMod.PartDeposit = False Then
            sql &= " and cpid <> 2 "
        End If
        sql &= " order by cpname"
        Dim paymentType = (New DbExecute).GetRows(sql)
        txtrefdoc.Enabled = False
        If IsNothing(paymentType) Then
            Exit Sub
        End If

        cboPaymenttype.DisplayMember = "CPNAME"
        cboPaymenttype.ValueMember = "CPID"

        cboPaymenttype.DataSource = paymentType
        ' The default is type 2 only when deposit payment is allowed and the PayFineType parameter
        ' is "1". In every other case it is type 1, so a screen without deposits never preselects
        ' a type that was filtered out.
        If CirMod.PartDeposit = True And Parameters.getParam("PayFineType") = "1" Then
            cboPaymenttype.SelectedValue = "2"
        Else
            cboPaymenttype.SelectedValue = "1"
        End If

    End Sub

    Public Sub unloadMe()
        Me.Close()
    End Sub

    Private Sub txtpatroncode_GotFocus(sender As Object, e As System.EventArgs) Handles txtPatroncode.GotFocus
        ChangeKeyBoard("E")
    End Sub

    Private Sub txtPatroncode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPatroncode.KeyDown
        ' An empty box ignores every key, including Enter, so no lookup runs on a blank code.
        If txtPatroncode.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' The same load sequence is used by the OK button, search and refresh. PreparePatron
            ' must pass before the three grids are filled in this order: loans, open lost reports,
            ' lost history.
            Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
            Dim _Ispass As Boolean = True
            _Ispass = PreparePatron(Patronid)
            If _Ispass = False Then
                Exit Sub
            Else
                Call CurrentCheckout()
                Call PatronLost()
                Call PatronLostHistory()
            End If

        End If
    End Sub

    Private Sub btnPatronOk_Click(sender As Object, e As System.EventArgs) Handles btnPatronOk.Click
        If txtPatroncode.Text = "" Then Exit Sub
        Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
        Dim _Ispass As Boolean = True
        _Ispass = PreparePatron(Patronid)
        If _Ispass = False Then
            Exit Sub
        Else
            Call CurrentCheckout()
            Call PatronLost()
            Call PatronLostHistory()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the patron loads without error, is not deleted, and is not expired
    ''' (or was renewed and is no longer expired). Every False path leaves the form cleared.
    ''' </summary>
    Public Function PreparePatron(ByVal _Patronid As String) As Boolean
        ' ClearForm runs ClearData, which blanks the Patronid field, so the argument is copied
        ' back on the next line.
        Me.ClearForm()
        Patronid = _Patronid
        If Patronid = "" Then
            lblresult.Text = getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.Select()
            Return False
        End If

        ' A patron object whose geterror is not empty returns False without binding the patron
        ' control.
        objPatron = New CirPatron(Patronid, True)
        If objPatron.geterror <> "" Then
            Return False
        End If
        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()

        ' CirMod.LinkPatronID holds the current patron across calls. The first patron is recorded,
        ' and a different one causes CirFormClear before the link is replaced. The same patron
        ' again changes nothing.
        If CirMod.LinkPatronID = "" Then
            CirMod.LinkPatronID = Patronid
        ElseIf CirMod.LinkPatronID <> Patronid Then
            'สมาชิกถูกเปลี่ยน เคลียรหน้าจอ
            CirFormClear(Me)
            CirMod.LinkPatronID = Patronid
        End If
        ' A deleted patron is rejected with a warning, and the form is reset through the Clear
        ' button handler, which also empties the shared link.
        If objPatron.ISDeleted Then
            MessageBox.Show(getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Call btnClear_Click(Nothing, New EventArgs)
            objPatron = Nothing
            txtPatroncode.Text = ""
            txtPatroncode.Select()
            Return False
        End If

        If objPatron.ISExpired Then
            ' On Yes the renewal screen opens and the patron is reloaded from the database. The
            ' new record must no longer be expired, so a cancelled renewal still returns False.
            If (MessageBox.Show(getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & vbCrLf & "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", objPatron.Patronname), "", MessageBoxButtons.YesNo)) = Windows.Forms.DialogResult.Yes Then
                CirItfPatron.LoadRenewUser(objPatron.rPatronid)
                Dim tmpPid = objPatron.rPatronid
                objPatron = New CirPatron(tmpPid, True)
                If objPatron.geterror <> "" Then
                    Return False
                End If
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()
                If objPatron.ISExpired Then
                    Return False
                End If
            Else
                ' Declining renewal resets the whole form, as for a deleted patron.
                Call btnClear_Click(Nothing, New EventArgs)
                objPatron = Nothing
                txtPatroncode.Text = ""
                txtPatroncode.Select()
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub lnkSearchPatron_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        ' An empty result means the search was cancelled, and nothing changes. Otherwise the code
        ' box is filled from the chosen id before the usual load sequence runs.
        Dim searchid As String = CirItfPatron.LoadSearchUser
        If searchid <> "" Then
            Patronid = searchid
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim _Ispass As Boolean = True
            _Ispass = PreparePatron(Patronid)
            If _Ispass = False Then
                Exit Sub
            Else
                Call CurrentCheckout()
                Call PatronLost()
                Call PatronLostHistory()
            End If
        End If
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As System.EventArgs) Handles btnRefresh.Click
        ' Reloads the patron currently on screen, which picks up changes saved by other screens.
        ' With no patron loaded it does nothing.
        If Patronid = "" Then Exit Sub
        Dim _Ispass As Boolean = True
        _Ispass = PreparePatron(Patronid)
        If _Ispass = False Then
            Exit Sub
        Else
            Call CurrentCheckout()
            Call PatronLost()
            Call PatronLostHistory()
        End If
    End Sub

    ''' <summary>
    ''' Unlike ClearForm, this also clears the reference document and the shared
    ''' CirMod.LinkPatronID, so the next patron is taken as a fresh start rather than a change.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As System.EventArgs) Handles btnClear.Click
        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        txtrefdoc.Text = ""
        lblresult.Text = ""
        CirMod.LinkPatronID = ""
        ClearData()
    End Sub

    ''' <summary>
    ''' Keeps CirMod.LinkPatronID so that PreparePatron can still tell whether the patron has
    ''' changed.
    ''' </summary>
    Public Sub ClearForm()

        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        lblresult.Text = ""
        ClearData()

    End Sub

    ''' <summary>
    ''' Resets the patron panel to blanks with the default picture and a zero deposit, then empties
    ''' both patron ids, the three grids, the tab captions and the item panels.
    ''' </summary>
    Public Sub ClearData()
        'clear objucPatron

        'ClearControl Patroninfo 
        objUcPatron.txtPatronName.Text = "" 'myname Get
        objUcPatron.txtPatronCode.Text = "" 'myCode
        objUcPatron.txtPatrontype.Text = "" 'type
        objUcPatron.txtLastContactDate.Text = "" 'myDate
        objUcPatron.txtLastContactAct.Text = "" 'LastactionDate
        objUcPatron.txtexpiredate.Text = "" 'expireDate
        objUcPatron.txtagenciesname.Text = "" 'Mypart
        objUcPatron.txtemail.Text = "" 'email
        objUcPatron.pbPatron.Image = My.Resources.User
        objUcPatron.lblcurrentDeposit.Text = "0"
        objUcPatron.rPatronID = ""
        rPatronid = "" 'id
        Patronid = ""
        ClearDGV()
        ClearText()
        clearpnlbook()
    End Sub

    Private Sub ClearDGV()
        dgvCheckout.Rows.Clear()
        dgvlost.Rows.Clear()
        dgvlosthistory.Rows.Clear()
    End Sub
    Private Sub ClearText()
        ' Captions go back to a count of zero to match the emptied grids.
        tpBorrow.Text = getMessage("รายการยืม (0)")
        tpinformlost.Text = getMessage("รายการแจ้งหาย (0)")
        tplosthistory.Text = getMessage("ประวัติการแจ้งหาย (0)")
    End Sub

    Private Sub clearpnlbook()
        txtBarcode.Text = ""
        lbItemName.Text = ""
        txtItemClass.Text = ""
        lbcollection.Text = ""
        LbCallNo.Text = ""
        txtPriceLost.Text = ""
        lbFineLost.Text = ""
        LbMsg.Text = ""

        txtlostbarcode.Text = ""
        txtlostTitle.Text = ""
        lblostcallno.Text = ""
        lblostitemclass.Text = ""
        lblostcollection.Text = ""
        ' Resetting Processlost also clears its cirid, which makes the print button refuse until a
        ' lost row is picked again.
        Processlost = Nothing
        lbMultiply.Text = ""
        lbshowprice.Text = ""
        lbMulNotFind.Text = ""
        lbfee.Text = ""
        lbFine.Text = ""
        lbFineSum.Text = ""


    End Sub

    Private Sub btninfclear_Click(sender As System.Object, e As System.EventArgs) Handles btninfclear.Click
        clearpnlbook()
    End Sub

    ''' <summary>
    ''' Handles key presses in the fee box, which is typed into even though its name suggests a
    ''' label; CirUtil.CheckDigitOnly decides from the key's code whether the key is swallowed.
    ''' </summary>
    Private Sub textdigit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles lbfee.KeyPress
        Dim _unicode As Short = Asc(e.KeyChar)
        e.Handled = CirUtil.CheckDigitOnly(_unicode)

    End Sub

    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvCheckout.RowPrePaint, dgvlost.RowPrePaint, dgvlosthistory.RowPrePaint
        'Prepaint Number column

        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Writes a 1-based running number into the second column, for example 5 for row index 4.
        ' The value is set only when it differs, because setting a cell on every paint would mark
        ' it changed and cause more painting.
        If Not Equals(dgv.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub btnPrintReturn_Click(sender As Object, e As System.EventArgs) Handles btnPrintReturn.Click
        ' Printing needs a loaded patron and a lost report picked from the lost grid, which
        ' LoadCurrentrow stores in Processlost.
        If objPatron Is Nothing Then Exit Sub
        If Processlost.cirid Is Nothing Then
            MessageBox.Show(getMessage("กรุณาระบุรายการที่ต้องการพิมพ์ใบแจ้งหาย"))

            Exit Sub
        End If
        ' The rows for that loan's lost report go to the document form as a "LOST" document.
        Dim _ldt = Me.getLostDetailPrint(Processlost.cirid)
        Dim _frm = New FrmCirDoc("LOST", _ldt, Nothing)
        _frm.Show()
    End Sub

    Private Sub tsbCheckoutHistory_Click(sender As Object, e As System.EventArgs) Handles tsbCheckoutHistory.Click
        If objPatron Is Nothing Then Exit Sub
        Dim _dt = objPatron.CheckoutCurrent
        ' The loan list names no patron; the document prints the one on screen with each loan.
        _dt.Columns.Add("patroncode").Expression = "'" & objPatron.PatronCode.Replace("'", "''") & "'"
        _dt.Columns.Add("patronname").Expression = "'" & objPatron.Patronname.Replace("'", "''") & "'"
        Dim _frm = New FrmCirDoc("CHECKOUTHISTORY", _dt, Nothing)
        _frm.Show()
    End Sub


    ''' <summary>
    ''' The library-acquire option shows the price line and the fee line. The total is fine + fee +
    ''' price × multiply, for example 20 + 50 + 300 × 2 = 670.00.
    ''' </summary>
    Private Sub rbtLibAcq_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles rbtLibAcq.MouseClick
        lbMultiply.Show()
        lbL1price.Show()
        lbshowprice.Show()
        lbMulNotFind.Show()
        lbL1baht.Show()
        lbL2fee.Show()
        lbfee.Show()
        lbL2baht.Show()
        lbFineSum.Text = (Processlost.ItemFine + Processlost.lostfee + (Processlost.ItemPrice * Processlost.multiply)).ToString("N2")
    End Sub

    ''' <summary>
    ''' The buy option hides the price line and keeps the fee, so with the same figures the total is
    ''' 20 + 50 = 70.00.
    ''' </summary>
    Private Sub rbtBuy_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles rbtBuy.MouseClick
        lbMultiply.Hide()
        lbL1price.Hide()
        lbshowprice.Hide()
        lbMulNotFind.Hide()
        lbL1baht.Hide()
        lbL2fee.Show()
        lbfee.Show()
        lbL2baht.Show()
        lbFineSum.Text = (Processlost.ItemFine + Processlost.lostfee).ToString("N2")
    End Sub

    ''' <summary>
    ''' The found option hides both price and fee and leaves only the overdue fine, which gives
    ''' 20.00 in the example.
    ''' </summary>
    Private Sub rbtFound_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles rbtFound.MouseClick
        lbMultiply.Hide()
        lbL1price.Hide()
        lbshowprice.Hide()
        lbMulNotFind.Hide()
        lbL1baht.Hide()
        lbL2fee.Hide()
        lbfee.Hide()
        lbL2baht.Hide()
        lbFineSum.Text = (Processlost.ItemFine).ToString("N2")
    End Sub

    ''' <summary>
    ''' Enter in the fee box is a shortcut for paying. The typed fee goes into Processlost, the
    ''' total is recomputed as in the option handlers, and if neither buy nor found is checked the
    ''' library-acquire formula and save are used.
    ''' </summary>
    Private Sub lbfee_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lbfee.KeyDown
        If lbfee.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            Processlost.lostfee = lbfee.Text

            ' Enter in the fee box totals and saves by the selected option.
            If rbtBuy.Checked = True Then
                lbFineSum.Text = (Processlost.ItemFine + Processlost.lostfee).ToString("N2")
            ElseIf rbtFound.Checked = True Then
                lbFineSum.Text = (Processlost.ItemFine).ToString("N2")
            Else
                lbFineSum.Text = (Processlost.ItemFine + Processlost.lostfee + (Processlost.ItemPrice * Processlost.multiply)).ToString("N2")
            End If
            ' The patron and the lost barcode are checked only after the total is shown, so the
            ' figure updates even when saving is refused.
            If objPatron Is Nothing OrElse objPatron.rPatronid = "" Then
                MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If txtlostbarcode.Text = "" Then
                MessageBox.Show(getMessage("กรุณาระบุบาร์โค้ดที่ต้องการทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If

            'save
            Dim resultLacq As Boolean
            If (MessageBox.Show(getMessage("ต้องการจ่ายค่าปรับ ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
                'Rule write data here
                If rbtBuy.Checked = True Then
                    resultLacq = Savepay_buy()
                ElseIf rbtFound.Checked = True Then
                    resultLacq = SaveFound()
                Else
                    resultLacq = Savepay_LibAcq()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pays or settles the lost report picked in Processlost using the option that is checked. Each
    ''' option asks for confirmation, and found uses its own save question. If no option is checked,
    ''' or the user answers No, Result stays False.
    ''' </summary>
    Private Sub btnPayLost_Click(sender As System.Object, e As System.EventArgs) Handles btnPayLost.Click
        If objPatron Is Nothing OrElse objPatron.rPatronid = "" Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtlostbarcode.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุบาร์โค้ดที่ต้องการทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'message
        Dim yesnomsg As String
        yesnomsg = "ต้องการจ่ายค่าปรับ ใช่หรือไม่?"
        Dim Result As Boolean
        If rbtLibAcq.Checked = True Then
            If (MessageBox.Show(getMessage(yesnomsg), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
                'Rule write data here
                Result = Savepay_LibAcq()
            End If
        ElseIf rbtBuy.Checked = True Then
            If (MessageBox.Show(getMessage(yesnomsg), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
                'Rule write data here
                Result = Savepay_buy()
            End If
        ElseIf rbtFound.Checked = True Then
            If (MessageBox.Show(getMessage("ต้องการบันทึกข้อมูล ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
                Result = SaveFound()
            End If
        End If

        If Result = True Then

            ' After a successful save the lost panel is emptied and its money fields are set to
            ' 0.00, ready for the next report.
            txtlostbarcode.Text = ""
            txtlostTitle.Text = ""
            lblostcallno.Text = ""
            lblostitemclass.Text = ""
            lblostcollection.Text = ""
            lbFine.Text = "0.00"
            lbfee.Text = "0.00"
            lbMulNotFind.Text = "0.00"
            lbMultiply.Text = ""
            lbshowprice.Text = ""
            txtrefdoc.Text = ""
            lbFineSum.Text = "0.00"


        End If
        btnPayLost.Select()
        ' The lost lists are reloaded whatever the outcome, but linked forms are refreshed only
        ' after a save.
        Call PatronLost()
        Call PatronLostHistory()
        If Result Then
            CirFormRefresh(Me)
        End If
    End Sub

    ''' <summary>
    ''' Settles the picked lost report through SaveOtherPay, with a free-text payment detail. The
    ''' found option is turned away because this route is for clearing a fine.
    ''' </summary>
    Private Sub btnOtherPay_Click(sender As Object, e As System.EventArgs) Handles btnOtherPay.Click
        Dim resultOtherpay = True
        If objPatron Is Nothing OrElse objPatron.rPatronid = "" Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtlostbarcode.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุบาร์โค้ดที่ต้องการทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'input box require detail
        Otherpaydetail = InputBox("โปรดระบุรายละเอียดการชำระเงิน", "การชำระเงิน")
        If rbtFound.Checked = True Then
            MessageBox.Show(getMessage("กรุณาเลือกเมนูการจ่ายค่าปรับ แล้วทำการยกเว้นค่าปรับ"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Exit Sub
        End If
        If (MessageBox.Show(getMessage("ต้องการเคลียร์ค่าปรับ ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
            'Rule write data here
            resultOtherpay = SaveOtherPay()
            If resultOtherpay Then
                CirFormRefresh(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the lost report staged in lostDetail. A price is required only when an item is shown
    ''' in the report panel.
    ''' </summary>
    Private Sub tsbInformLost_Click(sender As Object, e As System.EventArgs) Handles tsbInformLost.Click
        If objPatron Is Nothing Then Exit Sub
        If Not txtBarcode.Text = "" Then
            If txtPriceLost.Text = "" Then
                MessageBox.Show(getMessage("กรุณาระบุราคาทรัพยากร"))
                Exit Sub
            End If
        End If
        If (MessageBox.Show(getMessage("คุณต้องการบันทึกข้อมูลใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then

            ' The price text and the current patron id are copied into lostDetail just before
            ' saving, so edits made after the row was picked are included.
            lostDetail.ItemPrice = txtPriceLost.Text
            lostDetail.userid = Patronid

            Dim reuslt As Boolean = SaveLostItem(lostDetail)
            If reuslt = True Then
                'Success save data
                tpinformlost.Select()
                Call CurrentCheckout()
                Call PatronLost()
                Call PatronLostHistory()
                ' lostDetail is reset after success so the same loan cannot be saved twice. On
                ' failure it is kept and the user can retry.
                lostDetail = Nothing
                CirFormRefresh(Me)
            Else
                MessageBox.Show(getMessage("บันทึกการแจ้งหายไม่สำเร็จ"))
            End If
        End If
    End Sub

    Private Sub dgvCheckout_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCheckout.CellDoubleClick
        ' Stages a lost report from the selected loan. Resetting the record first means no field
        ' from an earlier row carries over. InformLost then works on lostDetail.
        lostDetail = Nothing
        lostDetail.itemid = dgvCheckout.CurrentRow.Cells("colCheckoutitemid").Value.ToString
        lostDetail.barcode = dgvCheckout.CurrentRow.Cells("colCheckoutBarcode").Value.ToString
        lostDetail.itemname = dgvCheckout.CurrentRow.Cells("colCheckouttitle").Value.ToString
        lostDetail.callno = dgvCheckout.CurrentRow.Cells("colCheckoutCallno").Value.ToString
        lostDetail.itemclassname = dgvCheckout.CurrentRow.Cells("colCheckoutitemclass").Value.ToString
        lostDetail.collectionname = dgvCheckout.CurrentRow.Cells("colCheckoutcollection").Value.ToString
        lostDetail.cirid = dgvCheckout.CurrentRow.Cells("colCheckoutcirid").Value.ToString
        Dim _R As Boolean = InformLost()
        ' When InformLost succeeds, the report panel is cleared with zero money fields and the
        ' loans grid is reloaded.
        If _R = True Then
            txtBarcode.Text = ""
            lbItemName.Text = ""
            LbCallNo.Text = ""
            txtItemClass.Text = ""
            lbcollection.Text = ""
            txtPriceLost.Text = "0.00"
            lbFineLost.Text = "0.00"

            CurrentCheckout()
        End If
    End Sub

    Private Sub dgvCheckout_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCheckout.CellClick
        ' Clicks on the header row or on the row-header column carry index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim cir As String = ""
        cir = dgvCheckout.CurrentRow.Cells("colCheckoutCirid").Value.ToString

        Dim colname As String = dgvCheckout.Columns(e.ColumnIndex).Name
        Select Case colname
            ' Only the inform-lost button column acts. It stages lostDetail from the row,
            ' including the patron id, and then behaves like the double-click.
            Case dgvCheckout.Columns("colInformLost").Name
                lostDetail = Nothing
                lostDetail.itemid = dgvCheckout.CurrentRow.Cells("colCheckoutitemid").Value.ToString
                lostDetail.barcode = dgvCheckout.CurrentRow.Cells("colCheckoutBarcode").Value.ToString
                lostDetail.itemname = dgvCheckout.CurrentRow.Cells("colCheckouttitle").Value.ToString
                lostDetail.callno = dgvCheckout.CurrentRow.Cells("colCheckoutCallno").Value.ToString
                lostDetail.itemclassname = dgvCheckout.CurrentRow.Cells("colCheckoutitemclass").Value.ToString
                lostDetail.cirid = dgvCheckout.CurrentRow.Cells("colCheckoutcirid").Value.ToString
                lostDetail.userid = Patronid
                Dim _R As Boolean = InformLost()
                If _R = True Then
                    txtBarcode.Text = ""
                    lbItemName.Text = ""
                    LbCallNo.Text = ""
                    txtItemClass.Text = ""
                    txtPriceLost.Text = "0.00"
                    lbFineLost.Text = "0.00"
                    CurrentCheckout()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the price box saves the staged report with this price after confirmation, the same
    ''' way as the inform-lost toolbar button.
    ''' </summary>
    Private Sub txtPriceLost_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPriceLost.KeyDown
        If txtPriceLost.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If (MessageBox.Show(getMessage("คุณต้องการบันทึกข้อมูลใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
                lostDetail.ItemPrice = txtPriceLost.Text
                lostDetail.userid = Patronid
                Dim result As Boolean = SaveLostItem(lostDetail)
                If result = True Then
                    'Success save data
                    tpinformlost.Select()
                    Call CurrentCheckout()
                    Call PatronLost()
                    Call PatronLostHistory()
                    lostDetail = Nothing
                    CirFormRefresh(Me)
                Else
                    MessageBox.Show(getMessage("บันทึกการแจ้งหายไม่สำเร็จ"))
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking a lost report copies its row into Processlost, and PrepareProcessLost then works
    ''' from that record.
    ''' </summary>
    Private Sub dgvlost_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvlost.CellDoubleClick
        LoadCurrentrow()
        PrepareProcessLost()
    End Sub

    ''' <summary>
    ''' Copies the selected lost-grid row into Processlost. Empty fine or price cells become 0, and
    ''' others are converted with CDbl, so "150.50" becomes 150.5. The fee and multiply fields are
    ''' not set here.
    ''' </summary>
    Public Sub LoadCurrentrow()
        Processlost = Nothing
        Processlost.barcode = dgvlost.CurrentRow.Cells("collostbarcode").Value.ToString
        Processlost.itemid = dgvlost.CurrentRow.Cells("collostitemid").Value.ToString
        Processlost.cirid = dgvlost.CurrentRow.Cells("collostcirid").Value.ToString
        Processlost.callno = dgvlost.CurrentRow.Cells("collostcallno").Value.ToString
        Processlost.itemname = dgvlost.CurrentRow.Cells("collosttitle").Value.ToString
        Processlost.itemclassname = dgvlost.CurrentRow.Cells("collostitemclass").Value.ToString
        Processlost.Collectionname = dgvlost.CurrentRow.Cells("collostcollection").Value.ToString
        Processlost.checkoutdate = dgvlost.CurrentRow.Cells("collostcheckoutdate").Value.ToString
        Processlost.lostid = dgvlost.CurrentRow.Cells("collostid").Value.ToString
        If Not dgvlost.CurrentRow.Cells("colLostitemfine").Value.ToString = "" Then
            Processlost.ItemFine = CDbl(dgvlost.CurrentRow.Cells("colLostitemfine").Value.ToString)
        Else
            Processlost.ItemFine = 0
        End If
        If Not dgvlost.CurrentRow.Cells("colLostitemprice").Value.ToString = "" Then
            Processlost.ItemPrice = CDbl(dgvlost.CurrentRow.Cells("colLostitemprice").Value.ToString)
        Else
            Processlost.ItemPrice = 0
        End If
    End Sub
    ''' <summary>
    ''' Pays a lost item under library acquire. It checks service hours, records the patron's last
    ''' action, totals fee + price × multiply + fine, checks the deposit when paying from it, gets
    ''' an invoice number, runs TransacLibAcq, and on success refreshes the deposit, prints the
    ''' invoice and removes patron block 4.
    ''' </summary>
    Private Function Savepay_LibAcq() As Boolean
        Dim Result As Boolean
        'check in show time
        Dim _inTime = CirUtil.InTimeBorrow
        ' Outside service hours nothing is written, not even the last action.
        If _inTime = False Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If
        'Save Time 
        CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Lost)
        'Here code ue for write data
        Try


            ' The fee is read again from the box, so a value typed without pressing Enter is still
            ' used.
            Processlost.lostfee = lbfee.Text
            'Calculate Fine
            Dim payFineNum As Double
            payFineNum = Processlost.lostfee + (Processlost.ItemPrice * Processlost.multiply) + Processlost.ItemFine
            ' Only deposit payment (type 2) checks the balance. If the deposit is short, the user
            ' may open the deposit screen; the balance is then read again and must now cover the
            ' total, otherwise nothing is saved.
            If CirMod.PartDeposit = True And cboPaymenttype.SelectedValue.ToString = "2" Then
                If objPatron.CurrentDeposit < payFineNum Then
                    If (objPatron.CurrentDeposit < payFineNum) Then
                        If MessageBox.Show(getMessage("เงินประกันคงเหลือต่ำกว่าเงินค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                            If objPatron.CurrentDeposit < payFineNum Then
                                MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                                Return False
                            End If
                        Else
                            MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                            Return False
                        End If
                    End If
                End If
            End If
            Dim _invo As String = ""
            ' If no invoice number can be made, the save stops before any transaction. Otherwise
            ' _invo is passed to both the transaction and the printed invoice.
            If Not Fine.GenInvoice(AddressOf Fine.GenInvoiceID, _invo) Then
                MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                Return False
            End If

            Result = TransacLibAcq(_invo)
            If Result Then
                objUcPatron.lblcurrentDeposit.Text = CirPatron.GetCurrentDeposit(objPatron.rPatronid).ToString
                '    ลดสถาณะบล็อคสมาชิก
                Dim _prnInvoice As New PrintInvoice("2", _invo)
                _prnInvoice.Print()
                objPatron.DeletePatronBlock(4)
            End If
        Catch ex As Exception
            ' Any exception is shown with the code 03.formid.1.1 and the message, and the method
            ' returns False, since Result was never set.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Pays a lost item that the patron replaces by buying a copy: only the fine and the fee are
    ''' charged. It follows the same deposit, invoice, transaction and print steps as library
    ''' acquire, but records the last action only after the deposit check passes.
    ''' </summary>
    Private Function Savepay_buy() As Boolean
        Dim Result As Boolean
        'check in show time
        Dim _inTime = CirUtil.InTimeBorrow
        If _inTime = False Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        ' The price is zeroed so that TransacBuy sees no price charge. The Finally block restores
        ' it on every exit from the Try, including the early returns when the deposit is short or
        ' no invoice is made.
        Dim _price = Processlost.ItemPrice
        Processlost.ItemPrice = 0
        Processlost.lostfee = lbfee.Text

        'check in deposit /////เงื่อนไขจ่ายค่าปรับ
        Try
            'Calculate Fine
            Dim payFineNum As Double
            ' For example, a fee of 50 and a fine of 20 give 70, which is the amount checked
            ' against the deposit.
            payFineNum = Processlost.lostfee + Processlost.ItemFine
            If CirMod.PartDeposit = True And cboPaymenttype.SelectedValue.ToString = "2" Then
                If objPatron.CurrentDeposit < payFineNum Then
                    If (objPatron.CurrentDeposit < payFineNum) Then
                        If MessageBox.Show(getMessage("เงินประกันคงเหลือต่ำกว่าเงินค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                            If objPatron.CurrentDeposit < payFineNum Then
                                MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                                Return False
                            End If
                        Else
                            MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                            Return False
                        End If
                    End If
                End If
            End If
            'Save Time 
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Lost)

            Dim _invo As String = ""
            If Not Fine.GenInvoice(AddressOf Fine.GenInvoiceID, _invo) Then
                MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                Return False
            End If
            Result = TransacBuy(_invo)

            If Result Then
                objPatron.DeletePatronBlock(4)
                objUcPatron.lblcurrentDeposit.Text = CirPatron.GetCurrentDeposit(objPatron.rPatronid).ToString
                Dim _prnInvoice As New PrintInvoice("2", _invo)
                _prnInvoice.Print()
            End If
        Catch ex As Exception
            ' Errors are reported as 03.formid.2.1, which tells this path apart from library
            ' acquire's 03.formid.1.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Processlost.ItemPrice = _price
        End Try
        Return Result
    End Function
#End Region
End Class
