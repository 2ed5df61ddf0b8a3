Imports BelsaVik.Database

''' <summary>
''' Item search with the circulation status of each copy: its status, branch, the patron who has it
''' and the due date, and the number of active holds. Choosing a copy shows its loan history and its
''' hold queue; a double click opens the item in Cataloging.
''' </summary>
Public Class FrmCirShowItem
    Private Const FormID As Integer = 61
    Private ReadOnly startKey As String

    Public Sub New(Optional ByVal barcode As String = "")
        InitializeComponent()
        startKey = barcode
        cboSearchType.Items.AddRange(New Object() {"Barcode", "Title", "Call number"})
        cboSearchType.SelectedIndex = 0
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        If startKey <> "" Then
            txtSearch.Text = startKey
            SearchItem()
        End If
        txtSearch.Select()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then SearchItem()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        SearchItem()
    End Sub

    ''' <summary>Barcode matches exactly; title and call number match a part, without letter case.</summary>
    Private Sub SearchItem()
        dgvItem.Rows.Clear()
        dgvHistory.Rows.Clear()
        dgvHold.Rows.Clear()
        Dim key As String = txtSearch.Text.Trim
        If key = "" Then
            MessageBox.Show(getMessage("กรุณาระบุข้อมูลที่ต้องการค้นหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim where As String = {"i.barcode = :key", "lower(b.title) like '%' || lower(:key) || '%'", "lower(i.callno) like '%' || lower(:key) || '%'"}(cboSearchType.SelectedIndex)
        Dim sql = "select i.itemid, i.barcode, i.callno, b.title, ic.itemclassname, l.locationnamethai as locationname, s.itemstatusdesc as statusname,"
        sql &= " u.barcode as patroncode, m.fnamethai || ' ' || m.lnamethai as patronname, c.duedate, c.duetime,"
        sql &= " (select count(*) from lib_ciritemhold h where h.itemid = i.itemid and h.holdstatus in ('0','1','5')) as holds"
        sql &= " from lib_item i left join lib_bibinfo b on i.bibid = b.bibid left join lib_itemclass ic on i.itemclassid = ic.itemclassid"
        sql &= " left join lib_location l on i.locationid = l.locationid left join lib_itemstatus s on i.itemstatusid = s.itemstatusid"
        sql &= " left join lib_circulation c on c.itemid = i.itemid and c.returndate is null"
        sql &= " left join lib_ptuser u on c.userid = u.userid left join lib_ptmember m on u.memberid = m.memberid"
        sql &= " where " & where & " order by b.title, i.barcode"
        Dim db As New DbExecute
        Dim dt = db.GetRows(sql, New SQLParam(":key", key))
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            dgvItem.Rows.Add(dgvItem.Rows.Count + 1, r("barcode"), r("callno"), r("title"), r("itemclassname"), r("locationname"), r("statusname"),
                             If(r("patroncode").ToString = "", "", r("patroncode").ToString & " " & r("patronname").ToString),
                             showDate(r("duedate").ToString, r("duetime").ToString), r("holds"), r("itemid"))
        Next
        lblResult.Text = getMessage("พบ {0} รายการ", dt.Rows.Count)
        If dt.Rows.Count = 0 Then Exit Sub
        dgvItem.Rows(0).Selected = True
        ShowDetail(dt.Rows(0)("itemid").ToString)
    End Sub

    Private Shared Function showDate(ByVal yyyyMMdd As String, Optional ByVal hhmmss As String = "") As String
        If yyyyMMdd = "" Then Return ""
        Return CDate(to_ShortDate(yyyyMMdd)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & If(hhmmss <> "", " " & to_LongTime(hhmmss), "")
    End Function

    ''' <summary>The copy's returned loans (newest first) and its active hold queue.</summary>
    Private Sub ShowDetail(ByVal itemid As String)
        dgvHistory.Rows.Clear()
        dgvHold.Rows.Clear()
        Dim his = CirItem.checkoutHistory(itemid)
        If his IsNot Nothing Then
            For Each r As DataRow In his.Rows
                dgvHistory.Rows.Add(dgvHistory.Rows.Count + 1, r("barcode"), r("patronname"), showDate(r("checkoutdate").ToString, r("checkouttime").ToString),
                                    showDate(r("duedate").ToString, r("duetime").ToString), showDate(r("returndate").ToString, r("returntime").ToString))
            Next
        End If
        Dim holds = CirItem.getItemhold(itemid, True)
        If holds IsNot Nothing Then
            For Each r As DataRow In holds.Rows
                dgvHold.Rows.Add(r("queueno"), r("barcode"), r("patronname"), showDate(r("holddate").ToString, r("holdtime").ToString), r("statusname"))
            Next
        End If
        tpHistory.Text = getMessage("ประวัติการยืม ({0})", dgvHistory.Rows.Count)
        tpHold.Text = getMessage("รายการจอง ({0})", dgvHold.Rows.Count)
    End Sub

    Private Sub dgvItem_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvItem.CellClick
        If e.RowIndex >= 0 Then ShowDetail(dgvItem.Rows(e.RowIndex).Cells("colItemid").Value.ToString)
    End Sub

    Private Sub dgvItem_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvItem.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim itemid As String = dgvItem.Rows(e.RowIndex).Cells("colItemid").Value.ToString
        CirItfCat.LoadItem(CirItem.GetBibID(itemid), itemid, BelsaVik.OpenMode.View)
    End Sub
End Class
