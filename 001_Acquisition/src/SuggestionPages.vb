' The web suggestion tab of FrmSuggestion and the suggestion history tab of FrmSuggestionHistory, on
' AcqPage.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The suggestions users confirmed on the web (status 1), with their suggester, priority, budget
''' unit and whether the record is complete; Detail shows one in DlgWebSuggestionManage and Check
''' repeat looks it up in the acquisition titles and the catalogue (FrmCheckRepeatFromWeb).
''' </summary>
Public Class UcWebSuggestion
    Inherits AcqPage
    Private ReadOnly objResource As New Resource

    Public Sub New()
        MyBase.New("รายการเสนอแนะจากเว็บไซต์")
        dgvList.Columns.Add(New DataGridViewImageColumn With {.Name = "Complete", .DataPropertyName = "Complete", .HeaderText = "", .Width = 24})
        Columns(dgvList, "sglist|Title / author", "sgisbn|ISBN", "publisher|Publisher", "sgyear|Year", "sgquantity|Copies", "sgnetprice$|Net price", "prioname|Priority", "usersuggest|Suggested by", "unitname|Budget unit", "completecomment|Missing", "pcsdetailthai|Status")
        AddButton("รายละเอียด", My.Resources.View24, AddressOf ShowDetailDialog)
        AddButton("ตรวจสอบรายการซ้ำ", My.Resources.DuplicateCheck24, AddressOf CheckRepeat)
        AddHandler dgvList.CellDoubleClick, Sub(s As Object, e As DataGridViewCellEventArgs) If e.RowIndex >= 0 Then ShowDetailDialog(s, e)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = objResource.QuerySuggestionALL()
        If dt Is Nothing Then Return New DataTable
        For Each c As DataColumn In dt.Columns
            c.ColumnName = c.ColumnName.ToLower
        Next
        Return Filter(dt, keyword, "sglist", "sgisbn", "usersuggest", "publisher")
    End Function

    Private Sub ShowDetailDialog(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim dlg As New DlgWebSuggestionManage(Current("sgid").ToString)
        dlg.ShowDialog()
    End Sub

    Private Sub CheckRepeat(ByVal sender As Object, ByVal e As EventArgs)
        Dim r As DataRow = Current
        If r Is Nothing Then Exit Sub
        Dim dlg As New FrmCheckRepeatFromWeb(r("sgtitle").ToString, r("sgauthor").ToString, r("sgisbn").ToString, r("sgyear").ToString, r("sgedition").ToString, r("sgid").ToString)
        If dlg.ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' Every suggestion with the step it has reached (LIB_ACQPROCESSSTATUS): its suggester and date,
''' and for those not acquired the reason. Status picks the step; the keyword searches title,
''' author, ISBN and suggester.
''' </summary>
Public Class UcSuggestionHistory
    Inherits AcqPage
    Private ReadOnly cmbStatus As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}

    Public Sub New()
        MyBase.New("ประวัติการเสนอแนะ")
        Columns(dgvList, "sgdate|Date", "sgtitle|Title", "sgauthor|Author", "sgisbn|ISBN", "sgquantity|Copies", "usersuggest|Suggested by", "pcsdetail|Status", "causename|Reason not acquired")
        dgvList.Columns("ColCheck").Visible = False
        tsTool.Items.Add(New ToolStripLabel(Msg("สถานะ")))
        tsTool.Items.Add(cmbStatus)
        cmbStatus.Items.Add(New KeyValuePair(Of String, String)("", Msg("ทั้งหมด")))
        Dim dt As DataTable = New DbExecute().GetRows("select distinct s.sgstatus, nvl(ps.pcsdetailthai, ps.pcsdetaileng) as pcsdetail from lib_acqsuggestion s left join lib_acqprocessstatus ps on s.sgstatus = ps.pcsid order by s.sgstatus")
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                cmbStatus.Items.Add(New KeyValuePair(Of String, String)(r(0).ToString, If(r(1).ToString = "", r(0).ToString, r(1).ToString)))
            Next
        End If
        cmbStatus.ComboBox.DisplayMember = "Value"
        cmbStatus.SelectedIndex = 0
        AddHandler cmbStatus.SelectedIndexChanged, Sub() Reload()
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim sql As String = "select s.sgid, s.sgdate, s.sgtitle, s.sgauthor, s.sgisbn, s.sgquantity, s.sgstatus," &
            " nvl(ps.pcsdetailthai, ps.pcsdetaileng) as pcsdetail, nvl(c.causethai, c.causeeng) as causename," &
            " pm.fnamethai || ' ' || pm.lnamethai as usersuggest" &
            " from lib_acqsuggestion s" &
            " left join lib_acqprocessstatus ps on s.sgstatus = ps.pcsid" &
            " left join lib_acqnotordercause c on s.causeid = c.causeid" &
            " left join lib_ptuser pu on s.suggestuserid = pu.userid" &
            " left join lib_ptmember pm on pu.memberid = pm.memberid where 1 = 1"
        Dim params As New List(Of SQLParam)
        If cmbStatus.SelectedItem IsNot Nothing Then
            Dim status As String = DirectCast(cmbStatus.SelectedItem, KeyValuePair(Of String, String)).Key
            If status <> "" Then
                sql &= " and s.sgstatus = :status"
                params.Add(New SQLParam(":status", status))
            End If
        End If
        sql &= " order by s.sgdate desc, s.sgid desc"
        Dim dt As DataTable = New DbExecute().GetRows(sql, params.ToArray)
        If dt Is Nothing Then Return New DataTable
        For Each c As DataColumn In dt.Columns
            c.ColumnName = c.ColumnName.ToLower
        Next
        For Each r As DataRow In dt.Rows
            If r("sgdate").ToString.Length = 8 Then r("sgdate") = New AcqClass().ConvertShortDate(r("sgdate").ToString)
        Next
        Return Filter(dt, keyword, "sgtitle", "sgauthor", "sgisbn", "usersuggest")
    End Function
End Class
