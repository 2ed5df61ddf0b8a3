Imports BelsaVik.Database
Imports BelsaVik.Library

''' <summary>
''' Overdue warnings: the loans of this branch's items that are overdue by at least the given number
''' of days, optionally for one patron. The ticked rows are printed as warning letters, mailed to
''' their patrons (mail template 2) or saved as one PDF letter per patron in the folder set here.
''' </summary>
Public Class FrmCirWarningOverdue
    Implements BelsaVik.ItfCirWarning
    Private Const FormID As Integer = 63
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
        dgvOverdue.Rows.Clear()
        CirUtil.TimeServer()
        Dim days As Integer
        If Not Integer.TryParse(txtDays.Text.Trim, days) OrElse days < 1 Then
            MessageBox.Show(getMessage("โปรดระบุจำนวนวันให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDays.Select()
            Exit Sub
        End If
        Dim sql = "select c.userid, u.barcode as patroncode, m.fnamethai || ' ' || m.lnamethai as patronname, m.email, m.mobile, y.pttypenamethai as patrontype,"
        sql &= " i.barcode, i.callno, b.title, c.duedate from lib_circulation c join lib_item i on c.itemid = i.itemid"
        sql &= " left join lib_bibinfo b on i.bibid = b.bibid left join lib_ptuser u on c.userid = u.userid"
        sql &= " left join lib_ptmember m on u.memberid = m.memberid left join lib_pttype y on u.pttypeid = y.pttypeid"
        sql &= " where c.returndate is null and c.duedate < :today and i.locationid = :locationid"
        Dim params As New List(Of SQLParam) From {New SQLParam(":today", CirMod.Todate), New SQLParam(":locationid", LibConfig.LocationID)}
        If txtPatroncode.Text.Trim <> "" Then
            sql &= " and u.barcode = :patroncode"
            params.Add(New SQLParam(":patroncode", txtPatroncode.Text.Trim))
        End If
        Dim db As New DbExecute
        dtdata = db.GetRows(sql & " order by u.barcode, c.duedate", params.ToArray)
        If dtdata Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        dtdata.Columns.Add("diff", GetType(Integer))
        For Each r As DataRow In dtdata.Rows
            r("diff") = CirMod.CalDateDiff(CirMod.dateserver, CDate(to_ShortDate(r("duedate").ToString)))
        Next
        For Each r As DataRow In dtdata.Select("diff >= " & days)
            dgvOverdue.Rows.Add(True, dgvOverdue.Rows.Count + 1, r("patroncode"), r("patronname"), r("email"), r("barcode"), r("title"),
                                CDate(to_ShortDate(r("duedate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), r("diff"), dtdata.Rows.IndexOf(r))
        Next
        lblResult.Text = getMessage("พบ {0} รายการ", dgvOverdue.Rows.Count)
    End Sub

    ''' <summary>The data rows of the ticked lines.</summary>
    Private Function selectedRows() As DataTable
        dgvOverdue.EndEdit()
        Dim dt = dtdata.Clone
        For Each r As DataGridViewRow In dgvOverdue.Rows
            If CBool(r.Cells("colCheck").Value) Then dt.ImportRow(dtdata.Rows(CInt(r.Cells("colIndex").Value)))
        Next
        If dt.Rows.Count = 0 Then MessageBox.Show(getMessage("กรุณาเลือกรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return dt
    End Function

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        Dim dt = selectedRows()
        If dt.Rows.Count = 0 Then Exit Sub
        Dim frm As New FrmCirDoc("WARNINGOVERDUE", dt, Nothing)
        frm.Show()
    End Sub

    ''' <summary>One mail per patron listing the overdue titles; patrons without an address are skipped.</summary>
    Private Sub tsbSendmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSendmail.Click
        Dim dt = selectedRows()
        If dt.Rows.Count = 0 Then Exit Sub
        Dim sent As Integer = 0, failed As Integer = 0
        For Each g In dt.AsEnumerable.GroupBy(Function(r) r("userid").ToString)
            Dim first = g.First
            If first("email").ToString = "" Then
                CirMailMsg.AddSendmailResult("0", "", g.Key, "แจ้งเตือนค้างส่ง")
                failed += 1
                Continue For
            End If
            Dim mail As New CirMailMsg("3", "2", LibConfig.LocationID)
            mail.Patronid = g.Key
            mail.patronname = first("patronname").ToString
            mail.PatronMail = first("email").ToString
            mail.ItemName = vbCrLf & String.Join(vbCrLf, g.Select(Function(r, i) (i + 1) & ". " & r("title").ToString & " (" & r("barcode").ToString & ")"))
            mail.day = g.Max(Function(r) CInt(r("diff"))).ToString
            If mail.Send() Then sent += 1 Else failed += 1
        Next
        MessageBox.Show(getMessage("ส่งอีเมลสำเร็จ {0} รายการ ไม่สำเร็จ {1} รายการ", sent, failed))
    End Sub

    Private Sub tsbSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSetting.Click
        Dim frm As New FrmCirWarningsetting(FrmCirWarningsetting.Pathfiletype.Overdue)
        frm.ShowDialog()
    End Sub

    ''' <summary>One PDF letter per patron, named by the patron code, in the overdue-letter folder.</summary>
    Private Sub tsbExportPDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExportPDF.Click
        Dim path As String = GetSetting("belsavik3_0", "cirsetting", "CIRWARNOVERDUE", "")
        If path = "" OrElse Not IO.Directory.Exists(path) Then
            tsbSetting_Click(sender, e)
            path = GetSetting("belsavik3_0", "cirsetting", "CIRWARNOVERDUE", "")
            If path = "" OrElse Not IO.Directory.Exists(path) Then Exit Sub
        End If
        Dim dt = selectedRows()
        If dt.Rows.Count = 0 Then Exit Sub
        Dim saved As Integer = 0
        For Each g In dt.AsEnumerable.GroupBy(Function(r) r("patroncode").ToString)
            Dim doc As New Cirdocument("WARNINGOVERDUE", g.CopyToDataTable)
            If doc.SavePDF(path, g.Key) Then saved += 1
        Next
        MessageBox.Show(getMessage("บันทึกไฟล์ PDF {0} ไฟล์ ที่ {1}", saved, path))
    End Sub
End Class
