Imports BelsaVik.Database
Imports BelsaVik.Library

''' <summary>
''' Hold search: the holds to be picked up at this branch, by state (active, waiting on the shelf,
''' expired on the shelf) and optionally by patron code or item barcode. Ticked holds can be
''' cancelled; a cancelled hold on the shelf passes its copy to the next hold or back to the shelf.
''' </summary>
Public Class FrmCirShowItemHold
    Private Const FormID As Integer = 62

    Public Sub New()
        InitializeComponent()
        cboStatus.Items.AddRange(New Object() {"Active holds", "Waiting on the shelf", "Expired on the shelf"})
        cboStatus.SelectedIndex = 0
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        SearchHold()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click, tsbRefresh.Click
        SearchHold()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then SearchHold()
    End Sub

    Private Sub SearchHold()
        dgvHold.Rows.Clear()
        CirUtil.TimeServer()
        Dim sql = "select h.holdid, h.holdtype, h.queueno, h.holddate, h.holdtime, h.expireholddate, s.statusnamethai as statusname,"
        sql &= " u.barcode as patroncode, m.fnamethai || ' ' || m.lnamethai as patronname, nvl(i.barcode, h.bibid) as itemkey, b.title"
        sql &= " from lib_ciritemhold h left join lib_ciritemholdstatus s on h.holdstatus = s.holdstatus"
        sql &= " left join lib_ptuser u on h.userid = u.userid left join lib_ptmember m on u.memberid = m.memberid"
        sql &= " left join lib_item i on h.itemid = i.itemid left join lib_bibinfo b on b.bibid = nvl(i.bibid, h.bibid)"
        sql &= " where h.locationid = :locationid"
        Dim params As New List(Of SQLParam) From {New SQLParam(":locationid", LibConfig.LocationID)}
        Select Case cboStatus.SelectedIndex
            Case 0 : sql &= " and h.holdstatus in ('0','1','5')"
            Case 1 : sql &= " and h.holdstatus = '1' and h.expireholddate >= :today"
            Case 2 : sql &= " and h.holdstatus = '1' and h.expireholddate < :today"
        End Select
        If cboStatus.SelectedIndex > 0 Then params.Add(New SQLParam(":today", CirMod.Todate))
        If txtSearch.Text.Trim <> "" Then
            sql &= " and (u.barcode = :key or i.barcode = :key2)"
            params.Add(New SQLParam(":key", txtSearch.Text.Trim))
            params.Add(New SQLParam(":key2", txtSearch.Text.Trim))
        End If
        sql &= " order by h.holddate, h.holdtime"
        Dim db As New DbExecute
        Dim dt = db.GetRows(sql, params.ToArray)
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            dgvHold.Rows.Add(False, dgvHold.Rows.Count + 1, If(r("holdtype").ToString = "1", getMessage("ชื่อเรื่อง"), getMessage("รายการ")),
                             r("patroncode"), r("patronname"), r("itemkey"), r("title"), showDate(r("holddate").ToString), r("statusname"), r("queueno"),
                             showDate(r("expireholddate").ToString), r("holdid"))
        Next
        lblResult.Text = getMessage("พบ {0} รายการ", dt.Rows.Count)
    End Sub

    Private Shared Function showDate(ByVal yyyyMMdd As String) As String
        If yyyyMMdd = "" Then Return "-"
        Return CDate(to_ShortDate(yyyyMMdd)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
    End Function

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        dgvHold.EndEdit()
        Dim ids = dgvHold.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("colCheck").Value)).Select(Function(r) r.Cells("colHoldid").Value.ToString).ToList
        If ids.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการยกเลิกการจอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(getMessage("ท่านต้องการยกเลิกการจองจำนวน {0} รายการ ใช่หรือไม่", ids.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim hold As New Hold
        Dim done = ids.Where(Function(id) hold.CancelItemHold(id)).Count
        lblResult.Text = getMessage("ยกเลิกการจองสำเร็จ {0} รายการ", done)
        SearchHold()
    End Sub
End Class
