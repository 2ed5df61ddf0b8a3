''' <summary>
''' A patron's deposit (lib_ptuser.currentdeposit): top up or refund an amount, cancel the latest
''' transaction, and print a transaction's receipt, over the history of lib_ptfintransaction.
''' Opened from the menu, from a card (UCUser) and by Circulation through ItfPatronDeposit.
''' </summary>
Public Class FrmPTRefill
    Implements BelsaVik.ItfPatronDeposit

    Private Const FormID As Integer = 20
    Private userid As String = ""
    Private balance As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal userid As String)
        Me.New()
        Me.userid = userid
    End Sub

    Public Function getForm(ByVal Userid As String) As Form Implements BelsaVik.ItfPatronDeposit.getForm
        Me.userid = Userid
        Return Me
    End Function

    Private Sub FrmPTRefill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If userid <> "" Then
            LoadUser(userid)
            txtUserCode.ReadOnly = True
            btnSearch.Visible = False
            lnkSearchPatron.Visible = False
        End If
    End Sub

    Private Sub LoadUser(ByVal uid As String)
        Dim u As New PTUser(uid)
        If u.Barcode = "" Then
            MessageBox.Show(getMessage("ไม่พบข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        userid = uid
        txtUserCode.Text = u.Barcode
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            txtName.Text = PtMod.getPrefix(u.PrefixID.ToString) & " " & u.FnameEng & " " & u.LnameEng
        Else
            txtName.Text = PtMod.getPrefix(u.PrefixID.ToString) & u.FnameThai & " " & u.LnameThai
        End If
        txtType.Text = PtMod.GetPatronTypeName(u.PTTypeID.ToString)
        balance = Val(u.CurrentDeposit)
        lblCurrentDeposit.Text = balance.ToString("N2")
        LoadHistory()
    End Sub

    Private Sub LoadHistory()
        dgvHistory.CurrentCell = Nothing
        dgvHistory.ClearSelection()
        dgvHistory.Rows.Clear()
        Dim dt As DataTable = New PTDeposit(userid).PTfinTransacHistory()
        If dt Is Nothing Then Exit Sub
        For Each r As DataRow In dt.Rows
            dgvHistory.Rows.Add(r("ftid").ToString, r("fttypeid").ToString,
                                BelsaVik.Dates.DateTime.to_ShortDate(r("ftdate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("fttime").ToString),
                                r("fttypename").ToString, Val(r("ftfundtransac").ToString).ToString("N2"), Val(r("ftcurrentamount").ToString).ToString("N2"),
                                r("fininvoicecode").ToString, r("fname").ToString & " " & r("lname").ToString)
        Next
        ' The latest transaction, the one that may be cancelled, is the current row.
        For Each row As DataGridViewRow In dgvHistory.Rows
            If CLng(row.Cells("colftid").Value) = dgvHistory.Rows.Cast(Of DataGridViewRow).Max(Function(r) CLng(r.Cells("colftid").Value)) Then dgvHistory.CurrentCell = row.Cells("colDate")
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim amount As Double
        If userid = "" Then
            MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUserCode.Select()
        ElseIf Not Double.TryParse(txtAmount.Text, amount) OrElse amount <= 0 Then
            MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAmount.Select()
        ElseIf rbtRefund.Checked AndAlso amount > balance Then
            MessageBox.Show(getMessage("ยอดเงินคงเหลือไม่พอสำหรับคืนเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAmount.Select()
        ElseIf MessageBox.Show(getMessage("ต้องการ{0} จำนวน {1} บาท ใช่หรือไม่", If(rbtRefill.Checked, rbtRefill.Text, rbtRefund.Text), amount.ToString("N2")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim dep As New PTDeposit(userid)
            If If(rbtRefill.Checked, dep.refillMoney(amount), dep.refundMoney(amount)) Then
                txtAmount.Text = ""
                LoadUser(userid)
                MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                PrintReceipt(If(rbtRefill.Checked, "3", "4"), dep.Invoice, True)
                If Modal Then DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    ''' <summary>Prints a receipt of this location's template; after a transaction the officer is asked first.</summary>
    Private Sub PrintReceipt(ByVal fintype As String, ByVal invoice As String, ByVal ask As Boolean)
        If PtMod.printInvoicetype = 0 Then
            If Not ask Then MessageBox.Show(getMessage("ไม่พบรูปแบบใบเสร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ask AndAlso MessageBox.Show(getMessage("ต้องการพิมพ์ใบเสร็จหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim prn As New PrintInvoice(fintype, invoice)
        prn.Print()
    End Sub

    Private Sub tsbPrintInvoice_Click(sender As Object, e As EventArgs) Handles tsbPrintInvoice.Click
        If dgvHistory.CurrentRow Is Nothing Then Exit Sub
        ' Receipt templates: 3 top-up, 4 refund, 5 cancel, for the transaction types 1, 2 and 3.
        PrintReceipt((CInt(dgvHistory.CurrentRow.Cells("colfttypeid").Value) + 2).ToString, dgvHistory.CurrentRow.Cells("colInvoice").Value.ToString, False)
    End Sub

    ''' <summary>Only the latest transaction may be cancelled, and a cancellation not again.</summary>
    Private Sub tsbCancelInvoice_Click(sender As Object, e As EventArgs) Handles tsbCancelInvoice.Click
        If dgvHistory.CurrentRow Is Nothing Then Exit Sub
        Dim latest As Long = dgvHistory.Rows.Cast(Of DataGridViewRow).Max(Function(r) CLng(r.Cells("colftid").Value))
        If CLng(dgvHistory.CurrentRow.Cells("colftid").Value) <> latest OrElse dgvHistory.CurrentRow.Cells("colfttypeid").Value.ToString = CInt(PTDeposit.PTFinType.CancelInvoice).ToString Then
            MessageBox.Show(getMessage("ยกเลิกได้เฉพาะรายการล่าสุดที่ยังไม่ถูกยกเลิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(getMessage("ต้องการยกเลิกรายการใบเสร็จเลขที่ {0} ใช่หรือไม่", dgvHistory.CurrentRow.Cells("colInvoice").Value), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim dep As New PTDeposit(userid)
        If dep.CancelInvoice(dgvHistory.CurrentRow.Cells("colftid").Value.ToString) Then
            LoadUser(userid)
            MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            PrintReceipt("5", dep.Invoice, True)
            If Modal Then DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub FindUser()
        If txtUserCode.Text.Trim = "" Then Exit Sub
        Dim uid As String = PTUser.getUserid(PtMod.cleanStr(txtUserCode.Text))
        If uid = "" Then
            MessageBox.Show(getMessage("ไม่พบข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            userid = ""
            txtName.Text = ""
            txtType.Text = ""
            lblCurrentDeposit.Text = ""
            LoadHistory()
        Else
            LoadUser(uid)
        End If
    End Sub

    Private Sub txtUserCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUserCode.KeyDown
        If e.KeyCode = Keys.Enter Then FindUser()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        FindUser()
    End Sub

    Private Sub lnkSearchPatron_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim frm As New FrmPTSearch
        If frm.ShowDialog() = DialogResult.OK AndAlso frm.sUserID <> "" Then LoadUser(frm.sUserID)
        frm.Dispose()
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c OrElse Char.IsControl(e.KeyChar))
    End Sub
End Class
