' Runs the circulation return screen. It checks the user's return and payment rights, loads the
' payment types, and handles patron lookup. It also serves a context menu on the replay-return
' grid. Refresh creates a fresh patron panel (objUcPatron) and rebinds the two payment-type
' combos. ClearData, PreparePatron and ClearText then work on that panel and on the shared patron
' state (objPatron, Patronid, rPatronid). A patron found through the search button passes
' PreparePatron's checks and then DisplayCirInfo; the menu handlers act on whichever grid row is
' current.
Imports BelsaVik.Database

Partial Public Class FrmCirReturn
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    ''' <summary>
    ''' Grid columns grouped by prefix for the lost, return-all and return-fine grids; each group
    ''' ends with circulation and fine id columns that carry the record keys behind a row.
    ''' </summary>
    Friend WithEvents Collostno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collostitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collostitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collostduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collostinformdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostLostfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostCirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollostFinid As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The constructor replaces this column's header cell with a
    ''' BelsaVik.DatagridViewCheckBoxHeader.
    ''' </summary>
    Friend WithEvents ColReturnallCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColReturnallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallItemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallCirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnallFinid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColReturnfineno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineItemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreturnfinepatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreturnfinepatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrfineNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineCirID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnfineFinID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreturnfineuserid As System.Windows.Forms.DataGridViewTextBoxColumn

    Private totalRfine As Double = 0
    ''' <summary>
    ''' Replaced with a new popup each time munShowPatron_Click runs.
    ''' </summary>
    Private WithEvents popup As BelsaVik.PopupPanel

    ''' <summary>
    ''' Returns the form itself, so code holding only the ItfCirculation interface can reach the
    ''' form.
    ''' </summary>
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' After the designer builds the controls, this swaps in the custom check header, calls
    ''' CirUtil.TimeServer, selects the first rows-per-page entry, and puts focus in the barcode box
    ''' so the first scan lands there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ColReturnallCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader()
        CirUtil.TimeServer()
        cboRowPerPage.SelectedIndex = 0
        txtbarcode.Select()
        txtbarcode.Focus()
    End Sub

    ''' <summary>
    ''' Every time the barcode box gains focus, the keyboard is switched with the argument "E".
    ''' </summary>
    Private Sub txtbarcode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbarcode.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub

    Public Overrides Sub Refresh()
        ' Either CIRPRIVFLAG or RETURNPRIVFLAG is enough to continue. When both are false the
        ' method returns at once, leaving the date, patron panel and payment types untouched.
        If BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") = False AndAlso BelsaVik.Member.UserPrivilege.Permission("RETURNPRIVFLAG") = False Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการคืน"), "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' The two payment buttons simply follow PAYPRIVFLAG.
        If BelsaVik.Member.UserPrivilege.Permission("PAYPRIVFLAG") = True Then
            Me.btnNormalPay.Enabled = True
            Me.btnAllPay.Enabled = True
        Else
            Me.btnNormalPay.Enabled = False
            Me.btnAllPay.Enabled = False
        End If
        CirUtil.TimeServer()
        ' Todate is cut to a short date, parsed back with CDate and shown as "dd MMM yyyy" in the
        ' current UI culture, so the month name follows the UI language.
        txtDateToday.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(Todate)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        ' Each Refresh builds a new patron panel and removes the old one from the group box, which
        ' leaves a single panel hosted there.
        objUcPatron = New UscPatron()
        gbxPatron.Controls.Clear()
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()
        loadPaymenttype()
        ' Removing before adding keeps exactly one subscription however often Refresh runs. On the
        ' first Refresh the handler is attached only after loadPaymenttype, so the reference boxes
        ' start out disabled by loadPaymenttype itself.
        RemoveHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged
        AddHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged

        RemoveHandler cbopaymenttyper.SelectedIndexChanged, AddressOf cboPaymenttyper_SelectedIndexChanged
        AddHandler cbopaymenttyper.SelectedIndexChanged, AddressOf cboPaymenttyper_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Payment ids "1" and "2" disable the reference-document box and clear it; any other id, for
    ''' example "3", enables it with its text kept.
    ''' </summary>
    Private Sub cboPaymenttype_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim _paymentid As String = cboPaymenttype.SelectedValue.ToString
        Select Case _paymentid
            Case "1", "2" 'เงินสด, เงินมัดจำ
                txtrefdoc.Enabled = False
                txtrefdoc.Text = ""
                Return
        End Select
        txtrefdoc.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies the same id rule as cboPaymenttype_SelectedIndexChanged, but to the second combo and
    ''' its own reference box txtrefdocr.
    ''' </summary>
    Private Sub cboPaymenttyper_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim _paymentid As String = cbopaymenttyper.SelectedValue.ToString
        Select Case _paymentid
            Case "1", "2" 'เงินสด, เงินมัดจำ
                txtrefdocr.Enabled = False
                txtrefdocr.Text = ""
                Return
        End Select
        txtrefdocr.Enabled = True
    End Sub

    Public Sub loadPaymenttype()
        ' Only types with CPSTATUS '1' are listed. Id 2 is dropped unless PartDeposit is set, and
        ' the rest are sorted by name.
        Dim sql As String = "select CPID,CPNAME from lib_cirpaymenttype where CPSTATUS = '1'  "
        If PartDeposit = False Then sql &= " and cpid <> 2 "
        sql &= " order by cpname"
        Dim dt As DataTable = (New DbExecute).GetRows(sql)
        ' Both reference boxes are disabled even when the query returns Nothing, in which case the
        ' combos keep whatever they had.
        txtrefdoc.Enabled = False
        txtrefdocr.Enabled = False
        If IsNothing(dt) = False Then
            cboPaymenttype.DisplayMember = "CPNAME"
            cboPaymenttype.ValueMember = "CPID"
            cboPaymenttype.DataSource = dt

            cbopaymenttyper.DisplayMember = "CPNAME"
            cbopaymenttyper.ValueMember = "CPID"
            cbopaymenttyper.DataSource = dt
            ' The default is id "2" only when PartDeposit is on and the PayFineType parameter is
            ' "1"; otherwise it is id "1".
            If PartDeposit And BelsaVik.Parameters.getParam("PayFineType") = "1" Then
                cboPaymenttype.SelectedValue = "2"
                cbopaymenttyper.SelectedValue = "2"
            Else
                cboPaymenttype.SelectedValue = "1"
                cbopaymenttyper.SelectedValue = "1"
            End If
        End If
    End Sub
    '###########################################################
    ' Event Handle
    '###########################################################
    Private Sub btnclearData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclearData.Click
        ClearData()
    End Sub
    ''' <summary>
    ''' Resets the patron state, including both patron ids, returns to the first tab, clears both
    ''' reference boxes, then empties every grid and text field.
    ''' </summary>
    Sub ClearData()
        objPatron = Nothing
        Me.TabControl2.SelectedIndex = 0
        txtrefdoc.Text = ""
        txtrefdocr.Text = ""
        rPatronid = ""
        Patronid = ""
        ClearDGV()
        ClearText()
    End Sub
    Private Sub ClearDGV()
        Me.dgvReturnFine.Rows.Clear()
        Me.dgvReturnAll.Rows.Clear()
        Me.dgvBorrow.Rows.Clear()
        Me.dgvHardBlock.Rows.Clear()
        Me.dgvSoftBlock.Rows.Clear()
        Me.dgvPatronpay.Rows.Clear()
        Me.dgvItemHold.Rows.Clear()
        Me.dgvBibHold.Rows.Clear()
        Me.dgvLost.Rows.Clear()
        Me.dgvReplayReturn.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Resets amounts, item labels ("-"), the patron panel fields, picture and deposit. It also
    ''' sets each tab caption back to a zero count and re-enables the barcode box with the cursor in
    ''' it.
    ''' </summary>
    Private Sub ClearText()
        lbAmountAll.Text = "0.00"
        LbFinemax.Text = ""
        lbPass.Text = ""
        lbSumFine.Text = ""
        txtrfine.Text = ""
        txtamountpay.Text = ""
        txtPatronname.Text = ""
        txtbarcode.Text = ""
        txtbarcode.Select()
        txtbarcode.Enabled = True

        lblcallno.Text = "-"
        lblbarcode.Text = "-"
        lblbibid.Text = "-"
        lblbtitle.Text = "-"
        lblitemclassname.Text = "-"
        lblitemlocation.Text = "-"
        objUcPatron.txtPatronName.Text = ""
        objUcPatron.txtPatronCode.Text = ""
        objUcPatron.txtPatrontype.Text = ""
        objUcPatron.txtLastContactDate.Text = ""
        objUcPatron.txtLastContactAct.Text = ""
        objUcPatron.txtexpiredate.Text = ""
        objUcPatron.txtagenciesname.Text = ""
        objUcPatron.txtemail.Text = ""
        objUcPatron.pbPatron.Image = My.Resources.User
        objUcPatron.lblcurrentDeposit.Text = "0"
        objUcPatron.rPatronID = ""
        tpReturn.Text = getMessage("รายการคืน (0)")
        tpBorrow.Text = getMessage("รายการยืม (0)")
        tpBlock.Text = getMessage("รายการบล็อก (0)")
        tpFine.Text = getMessage("ค่าปรับค้างจ่าย ฿(0)")
        tpHold.Text = getMessage("รายการจอง (0)")
        tpLost.Text = getMessage("รายการแจ้งหาย (0)")
    End Sub

    Private Sub BtnSearchPatron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearchPatron.Click
        ' An empty result means no patron was chosen, in which case nothing changes; otherwise the
        ' name is filled, the patron is validated, and the circulation info is displayed.
        Dim foundPatronid As String = CirItfPatron.LoadSearchUser()
        If foundPatronid <> "" Then
            txtPatronname.Text = CirPatron.getName(foundPatronid)
            PreparePatron(foundPatronid)
            DisplayCirInfo()
        End If
    End Sub
    Public Sub PreparePatron(ByVal _Patronid As String)
        ' Patronid is set before any check and stays set on every exit; only objPatron is reset to
        ' Nothing when the patron is rejected.
        Patronid = _Patronid
        If Patronid = "" Then
            MessageBox.Show(getMessage("ไม่พบสมาชิกที่ระบุ"))
            txtPatronname.Text = ""
            txtPatronname.Select()
            Return
        End If
        objPatron = New CirPatron(Patronid, True)

        ' The panel is filled before the deleted and expired checks, so it still shows a patron
        ' that is then rejected.
        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()
        If objPatron.ISDeleted = True Then
            MessageBox.Show(getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", _
                                       New String() {objPatron.Patronname}), "", _
                                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            objPatron = Nothing
            txtPatronname.Text = ""
            txtPatronname.Select()
            Return
        End If

        ' For an expired patron, answering Yes keeps objPatron and carries on to the barcode box;
        ' answering No rejects the patron like a deleted one.
        If objPatron.ISExpired Then
            If MessageBox.Show(getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & _
                                          vbNewLine & "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", _
                                          New String() {objPatron.Patronname}), "", MessageBoxButtons.YesNo) _
                      = Windows.Forms.DialogResult.Yes Then
                'งดการต่ออายุการเป็นสมาชิก

            Else
                objPatron = Nothing
                txtPatronname.Text = ""
                txtPatronname.Select()
                Return
            End If
        End If

        txtbarcode.Select()

    End Sub


    Private Sub mnuPayReplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        MessageBox.Show(dgvReplayReturn.CurrentRow.Cells("ColReplayreturnBarcode").Value.ToString)
    End Sub

    Private Sub mnuReplayreceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReplayreceipt.Click
        Dim rtTrans As DataTable
        ' Looks up the fine transactions of the current row's circulation id and prints one
        ' receipt per transaction that has an invoice id; rows with an empty invoice id are
        ' skipped.
        rtTrans = Circulation.GetFinTransacID(dgvReplayReturn.CurrentRow.Cells("ColReplayreturnCirid").Value.ToString)
        For Each row As DataRow In rtTrans.Rows
            If row.Item("invoiceid").ToString <> "" Then
                Dim suecc As Boolean = CirUtil.PrintReceipt(row.Item("invoiceid").ToString)
            End If

        Next
    End Sub

    Private Sub mnuShowItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowItem.Click
        Dim itemid, bibid As String
        itemid = "" : bibid = ""
        ' The item id from the current row is mapped to its bib id, and the item then opens in the
        ' catalog read-only.
        itemid = dgvReplayReturn.CurrentRow.Cells("ColReplayreturnitemid").Value.ToString
        bibid = CirItem.GetBibID(itemid)

        CirItfCat.LoadItem(bibid, itemid, BelsaVik.OpenMode.ReadOnlyState)

    End Sub

    Private Sub munShowPatron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles munShowPatron.Click
        Dim PatronIid As String = dgvReplayReturn.CurrentRow.Cells("ColReplayreturnpatronid").Value.ToString
        ' A row without a patron id does nothing.
        If PatronIid = "" Then Return


        profile = New UscViewPatron(PatronIid)
        ShowUscViewPatron(PatronIid)
        ' The popup wraps the profile control and opens at pnlProfile's top-left screen corner
        ' with the panel's size, unfolding left-right; its EventClicked is then routed to this
        ' form.
        popup = New BelsaVik.PopupPanel(profile)
        AddHandler profile.EventClicked, AddressOf EventClicked
        popup.Show(pnlProfile.PointToScreen(New System.Drawing.Point(0, 0)), _
                   pnlProfile.Size, _
                   BelsaVik.PopupPanel.PopupDirection.LeftRight)
    End Sub

    ''' <summary>The popup's edit button opens the Patron module's member screen for the row's patron.</summary>
    Private Sub EventClicked(ByVal oper As UscViewPatron.DoEvent)
        ' The patron id is read from the row that is current at click time; any DoEvent other than
        ' EditMember is ignored.
        If oper = UscViewPatron.DoEvent.EditMember Then CirItfPatron.LoadFrmPTMember(dgvReplayReturn.CurrentRow.Cells("ColReplayreturnpatronid").Value.ToString)
    End Sub

End Class
