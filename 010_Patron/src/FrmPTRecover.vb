Imports BelsaVik.Database

''' <summary>
''' Cards deleted from a patron (lib_ptuser.userstatus 4, PTUser.Delete), found by code or name,
''' given back to their patrons: each ticked card is recovered (PTUser.Recovery, status 1, with its
''' history row).
''' </summary>
Public Class FrmPTRecover
    Private Const FormID As Integer = 6

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmPTRecover_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadDeleted()
    End Sub

    Private Sub LoadDeleted()
        Dim sql As String = "select u.userid, u.barcode, f.prefixabbnamethai || m.fnamethai || ' ' || m.lnamethai as name, t.pttypenamethai as pttypename"
        sql &= " from lib_ptuser u join lib_ptmember m on u.memberid = m.memberid"
        sql &= " left join lib_prefix f on m.prefixid = f.prefixid left join lib_pttype t on u.pttypeid = t.pttypeid"
        sql &= " where u.userstatus = 4"
        Dim prms As New List(Of SQLParam)
        If txtKeyword.Text.Trim <> "" Then
            sql &= " and (upper(u.barcode) like upper('%' || :key1 || '%') or m.fnamethai like '%' || :key2 || '%' or m.lnamethai like '%' || :key3 || '%')"
            For i As Integer = 1 To 3
                prms.Add(New SQLParam(":key" & i, PtMod.cleanStr(txtKeyword.Text)))
            Next
        End If
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql & " order by u.barcode", prms.ToArray)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        dgvUser.Rows.Clear()
        For Each r As DataRow In dt.Rows
            dgvUser.Rows.Add(False, r("barcode").ToString, r("name").ToString, r("pttypename").ToString, r("userid").ToString)
        Next
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        LoadDeleted()
    End Sub

    Private Sub txtKeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Enter Then LoadDeleted()
    End Sub

    Private Sub tsbRecover_Click(sender As Object, e As EventArgs) Handles tsbRecover.Click
        dgvUser.EndEdit()
        Dim picked = (From r As DataGridViewRow In dgvUser.Rows Where CBool(r.Cells("colCheck").Value) Select uid = r.Cells("colUserid").Value.ToString).ToList
        If picked.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกสมาชิกที่ต้องการกู้คืน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(getMessage("ต้องการกู้คืนข้อมูลสมาชิก {0} รายการ ใช่หรือไม่", picked.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim done As Integer = 0
        For Each uid As String In picked
            If New PTUser(uid).Recovery() Then done += 1
        Next
        MessageBox.Show(getMessage("กู้คืนข้อมูลสมาชิกสำเร็จ {0} รายการ", done), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadDeleted()
    End Sub
End Class
