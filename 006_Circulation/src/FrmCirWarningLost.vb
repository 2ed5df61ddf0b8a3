Imports BelsaVik.Database
Imports BelsaVik.Library

''' <summary>
''' Lost-item warnings: the open lost reports (not closed) of this branch's items reported at least
''' the given number of days ago, optionally for one patron. The ticked rows are printed as warning
''' letters or mailed to their patrons (mail template 8).
''' </summary>
Public Class FrmCirWarningLost
    Implements BelsaVik.ItfCirWarning
    Private Const FormID As Integer = 64
    Private dtdata As DataTable

    Public Function getForm(ByVal Value As Boolean) As Form Implements BelsaVik.ItfCirWarning.getForm
        Return Me
    End Function

    Public Sub New()
        InitializeComponent()
        txtDays.Text = "1"
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ShowData()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ShowData()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPatroncode.KeyDown, txtDays.KeyDown
        If e.KeyCode = Keys.Enter Then ShowData()
    End Sub

    Private Sub ShowData()
        dgvLost.Rows.Clear()
        CirUtil.TimeServer()
        Dim days As Integer
        If Not Integer.TryParse(txtDays.Text.Trim, days) OrElse days < 0 Then
            MessageBox.Show(getMessage("โปรดระบุจำนวนวันให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDays.Select()
            Exit Sub
        End If
        Dim sql = "select c.userid, u.barcode as patroncode, m.fnamethai || ' ' || m.lnamethai as patronname, m.email, m.mobile, y.pttypenamethai as patrontype,"
        sql &= " i.barcode, i.callno, b.title, l.informdate from lib_cirinformlost l join lib_circulation c on l.cirid = c.cirid"
        sql &= " join lib_item i on c.itemid = i.itemid left join lib_bibinfo b on i.bibid = b.bibid left join lib_ptuser u on c.userid = u.userid"
        sql &= " left join lib_ptmember m on u.memberid = m.memberid left join lib_pttype y on u.pttypeid = y.pttypeid"
        sql &= " where l.closedate is null and i.locationid = :locationid"
        Dim params As New List(Of SQLParam) From {New SQLParam(":locationid", LibConfig.LocationID)}
        If txtPatroncode.Text.Trim <> "" Then
            sql &= " and u.barcode = :patroncode"
            params.Add(New SQLParam(":patroncode", txtPatroncode.Text.Trim))
        End If
        Dim db As New DbExecute
        dtdata = db.GetRows(sql & " order by u.barcode, l.informdate", params.ToArray)
        If dtdata Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For i = 0 To dtdata.Rows.Count - 1
            Dim r = dtdata.Rows(i)
            Dim informed As Date = CDate(to_ShortDate(r("informdate").ToString))
            If CirMod.CalDateDiff(CirMod.dateserver, informed) < days Then Continue For
            dgvLost.Rows.Add(True, dgvLost.Rows.Count + 1, r("patroncode"), r("patronname"), r("email"), r("barcode"), r("title"),
                             informed.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), CirMod.CalDateDiff(CirMod.dateserver, informed), i)
        Next
        lblResult.Text = getMessage("พบ {0} รายการ", dgvLost.Rows.Count)
    End Sub

    Private Function selectedRows() As DataTable
        dgvLost.EndEdit()
        Dim dt = dtdata.Clone
        For Each r As DataGridViewRow In dgvLost.Rows
            If CBool(r.Cells("colCheck").Value) Then dt.ImportRow(dtdata.Rows(CInt(r.Cells("colIndex").Value)))
        Next
        If dt.Rows.Count = 0 Then MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return dt
    End Function

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        Dim dt = selectedRows()
        If dt.Rows.Count = 0 Then Exit Sub
        Dim frm As New FrmCirDoc("WARNINGLOST", dt, Nothing)
        frm.Show()
    End Sub

    Private Sub tsbSendmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSendmail.Click
        Dim dt = selectedRows()
        If dt.Rows.Count = 0 Then Exit Sub
        Dim sent As Integer = 0, failed As Integer = 0
        For Each g In dt.AsEnumerable.GroupBy(Function(r) r("userid").ToString)
            Dim first = g.First
            If first("email").ToString = "" Then
                CirMailMsg.AddSendmailResult("0", "", g.Key, "แจ้งเตือนทรัพยากรหาย")
                failed += 1
                Continue For
            End If
            Dim mail As New CirMailMsg("3", "8", LibConfig.LocationID)
            mail.Patronid = g.Key
            mail.patronname = first("patronname").ToString
            mail.PatronMail = first("email").ToString
            mail.ItemName = vbCrLf & String.Join(vbCrLf, g.Select(Function(r, i) (i + 1) & ". " & r("title").ToString & " (" & r("barcode").ToString & ")"))
            If mail.Send() Then sent += 1 Else failed += 1
        Next
        MessageBox.Show(getMessage("ส่งอีเมลสำเร็จ {0} รายการ ไม่สำเร็จ {1} รายการ", sent, failed))
    End Sub
End Class
