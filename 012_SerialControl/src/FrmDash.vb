' Shows a dashboard of pending serials work: loadDash runs four count queries and fills the grid
' with one row per task, and picking a row opens or focuses the matching MDI form. Refresh and the
' toolbar button rebuild the grid, and each rebuild also resets and re-totals taskCount. The
' ItfDash members let a caller reload, read the total and the row list, and open a task by row
' index. Those members read the grid, so loadTask or Refresh must run first. Row order and task id
' differ, so a row index is not a task id.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Database.DataType
Imports BelsaVik.Library
Imports BelsaVik.PublicVar


Public NotInheritable Class FrmDash
    Inherits _inheritForm
    Implements ItfDash

    Private Const formID As Integer = 1
    ''' <summary>
    ''' Sum of the raw counts from the last loadDash. It is reset to zero at the start of each load.
    ''' </summary>
    Dim taskCount As Integer = 0

    Public Overrides Sub Refresh()
        ' Header text with the server date; the second argument is True for any culture other than
        ' "en".
        lblDash.Text = getMessage("แจ้งเตือนการทำงาน ระบบงานวารสารและสิ่งพิมพ์ต่อเนื่อง ประจำวันที่ {0}", BelsaVik.Dates.DateTime.GetServerDateTime("dd Month yyyy", LocalSettings.Default.SysCulture.ToLower() <> "en"))
        loadDash()
    End Sub

#Region "Itf"
    Public Sub loadTask() Implements ItfDash.loadTask
        loadDash()
    End Sub
    Public Function getTaskCount() As Integer Implements ItfDash.getTaskCount
        Return taskCount
    End Function
    ''' <summary>
    ''' Amount is the displayed cell text, such as "1,234" or the no-pending message, not a number.
    ''' RowID is the grid index, which is what CallForm expects.
    ''' </summary>
    Public Function getTaskList() As System.Collections.Generic.List(Of ItfDash.TaskTopic) Implements ItfDash.getTaskList
        Dim list As New List(Of ItfDash.TaskTopic)
        For Each row As DataGridViewRow In dgvDash.Rows
            list.Add(New ItfDash.TaskTopic() With {.Name = row.Cells(1).Value, .Amount = row.Cells(2).Value, .RowID = row.Index})
        Next

        Return list
    End Function

    ''' <summary>
    ''' CurrentCell is set first because the double-click handler reads CurrentRow and ignores the
    ''' event args. It dispatches on the row's ColID, so with loadDash's order, row index 2 carries
    ''' id 4 and opens FrmMainBindlistNew.
    ''' </summary>
    Public Sub CallForm(ByVal rowindex As Integer) Implements ItfDash.CallForm
        dgvDash.CurrentCell = dgvDash.Rows(rowindex).Cells(0)
        dgvDash_CellDoubleClick(dgvDash, New DataGridViewCellEventArgs(0, rowindex))
    End Sub
#End Region

    Private Sub loadDash()

        Dim str, cErr As String
        Dim nResult As Integer = 0

        Dim nJobCount As Integer = 0

        Dim db As New DbExecute
        ' Resetting the total and clearing the rows keeps repeated loads from appending to or
        ' adding onto the previous results.
        taskCount = 0

        dgvDash.Rows.Clear()

        'รอสร้าง holding(ISBN ซ้ำต้องรอดูจากgl) 
        str = "select count(distinct a.bibid) from (lib_bibinfo a left outer join lib_bibisbn b on a.bibid = b.bibid) "
        str = str & "where a.mattypeid='2' and a.bibstatusid in (1, 2) and a.title is not null "
        ' nvl maps null bibids to '0', because one null in a NOT IN list would make the test
        ' unknown and exclude every record.
        str = str & "and a.bibid not in (select nvl(bibid,'0') from lib_item) "
        ' Only holdings whose leader sixth character (MARC record status) is not 'd' exclude a
        ' record, so deleted holdings still count as missing.
        str = str & "and a.bibid not in(select bibid from lib_srlmarcholding where substr(leader,6,1)<>'d')"
        ' dbms_lob.substr takes one character at offset 24 of the 008 field, and records where it
        ' is 's' or 'o' are left out of the count.
        str = str & "and a.bibid not in (select nvl(bibid,'0') as bibid from (select bibid,dbms_lob.substr(subfield,1,24) as sub from lib_bibdirdf where tagid ='008')"
        str = str & "where sub ='s' or sub ='o')"


        nResult = db.ExecuteScalar(str)
        cErr = db.GetError
        ' On a query error the method stops. Rows added so far stay, later rows are missing, and
        ' taskCount holds only the partial sum.
        If cErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", 1, 1, "1") + vbNewLine + cErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A zero count shows the no-pending text, and any other count is formatted with "#,##0"
        ' (1234 becomes "1,234"). The last value is the task id later read through ColID.
        If nResult = 0 Then
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการรอสร้างระเบียน MARC Holdings"), getMessage("ไม่มีรายการค้าง"), "1"})
        Else
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการรอสร้างระเบียน MARC Holdings"), nResult.ToString("#,##0"), "1"})
        End If

        ' count
        taskCount += nResult

        str = "select count(checkinid) "
        str = str & "from lib_srlcheckin a, lib_srlmarcholding b, lib_srlstatus d, lib_bibinfo e "
        ' The inner join to lib_srlstatus drops check-ins whose idxfinishstatus has no status row.
        ' Statuses 45 and 56 and issue type 58 are excluded.
        str = str & "where(b.holdingid = a.holdingid and a.checkstatus = 29 and a.idxfinishstatus = d.srlstsid) "
        str = str & "and b.bibid = e.bibid and a.idxfinishstatus not in (45,56) "
        str = str & "and substr(b.leader,6,1)<>'d' and a.receivedate is not null and a.issuetype <> 58 "

        nResult = db.ExecuteScalar(str)
        cErr = db.GetError
        If cErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", 1, 1, "1") + vbNewLine + cErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If nResult = 0 Then
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการรอลงระเบียนดรรชนีบทความ"), getMessage("ไม่มีรายการค้าง"), "2"})
        Else
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการรอลงระเบียนดรรชนีบทความ"), nResult.ToString("#,##0"), "2"})
        End If

        ' count
        taskCount += nResult

        str = "select count(checkinid) "
        str = str & "from lib_bibinfo a,lib_srlcheckin b,lib_srlmarcholding c "
        ' This query counts only holdings at the configured LibConfig.LocationID, and the check-in
        ' must still lack a receive date.
        str = str & "where b.holdingid = c.holdingid  and a.bibid =c.bibid and b.checkstatus = 46 and c.locationid = '" & LibConfig.LocationID & "' "
        str = str & "and b.issuetype = 50  and b.receivedate is null and substr(leader,6,1)<>'d'"

        nResult = db.ExecuteScalar(str)
        cErr = db.GetError
        If cErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", 1, 1, "1") + vbNewLine + cErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If nResult = 0 Then
            ' This row carries id "4" but is added third, before the id "3" row, so row index and
            ' id diverge from here on.
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการวารสารรอเย็บเล่ม"), getMessage("ไม่มีรายการค้าง"), "4"})
        Else
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการวารสารรอเย็บเล่ม"), nResult.ToString("#,##0"), "4"})
        End If

        ' count
        taskCount += nResult

        ' distinct counts each check-in once even if the vendor join repeats it.
        str = "select count(distinct(a.checkinid)) "
        str = str & "from lib_srlcheckin a, lib_srlmarcholding b,lib_bibinfo e,lib_acqvendor c "
        str = str & "where b.holdingid = a.holdingid and a.checkstatus = '30' "
        str = str & "and  b.bibid = e.bibid and substr(b.leader,6,1)<>'d' "
        ' Holdings without a vendor ('0') or with a vdid that has no vendor row are not counted.
        str = str & "and b.locationid=" & LibConfig.LocationID & " and b.vdid=c.vdid and b.vdid <> '0'"

        nResult = db.ExecuteScalar(str)
        cErr = db.GetError
        If cErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", 1, 1, "1") + vbNewLine + cErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If nResult = 0 Then
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการวารสารที่ยังไม่ได้รับ"), getMessage("ไม่มีรายการค้าง"), "3"})
        Else
            dgvDash.Rows.Add(New Object() {"", getMessage("รายการวารสารที่ยังไม่ได้รับ"), nResult.ToString("#,##0"), "3"})
        End If

        ' count
        taskCount += nResult

    End Sub

    Private Sub callFunction(ByVal id As Integer)

        ' Each case reuses an existing MDI child of the target type, so at most one instance per
        ' type exists. Otherwise it creates the form, attaches it to MainForm, maximizes it and
        ' shows it. An id with no case does nothing.
        Select Case id
            Case 1
                'รอสร้าง holding(ISBN ซ้ำต้องรอดูจากgl) 
                Dim formHld As Form = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf (c) Is FrmMainHoldingSearch)
                If formHld Is Nothing Then
                    formHld = New FrmMainHoldingSearch
                    ' Search forms are configured through getForm before they are shown. The list
                    ' forms are not.
                    CType(formHld, FrmMainHoldingSearch).getForm(SearchFrom.WithoutItem, "", SelectMode.Single)
                    formHld.MdiParent = MainForm
                    formHld.WindowState = FormWindowState.Maximized
                    formHld.Show()
                Else
                    formHld.Select()
                End If
            Case 2
                Dim formJindx As Form = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf (c) Is FrmMainJindxSearch)
                If formJindx Is Nothing Then
                    formJindx = New FrmMainJindxSearch()
                    CType(formJindx, FrmMainJindxSearch).getForm(SearchFrom.WithoutItem, "", SelectMode.Single)
                    formJindx.MdiParent = MainForm
                    formJindx.WindowState = FormWindowState.Maximized
                    formJindx.Show()
                Else
                    formJindx.Select()
                End If

            ' Ids 3 and 5 both open FrmMainClaim.
            Case 3
                Dim formbind As Form = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf (c) Is FrmMainClaim)
                If formbind Is Nothing Then
                    formbind = New FrmMainClaim()
                    formbind.MdiParent = MainForm
                    formbind.WindowState = FormWindowState.Maximized
                    formbind.Show()
                Else
                    formbind.Select()
                End If

            Case 4
                Dim formbind As Form = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf (c) Is FrmMainBindlistNew)
                If formbind Is Nothing Then
                    formbind = New FrmMainBindlistNew()
                    formbind.MdiParent = MainForm
                    formbind.WindowState = FormWindowState.Maximized
                    formbind.Show()
                Else
                    formbind.Select()
                End If

            Case 5
                Dim frm As Form = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf (c) Is FrmMainClaim)
                If frm Is Nothing Then
                    frm = New FrmMainClaim()
                    frm.MdiParent = MainForm
                    frm.WindowState = FormWindowState.Maximized
                    frm.Show()
                Else
                    frm.Select()
                End If
        End Select
    End Sub

    Private Sub dgvDash_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDash.CellClick

        If dgvDash.CurrentRow Is Nothing Then Exit Sub

        ' A single click acts only on the ColProcess column, while a double click works on any
        ' cell.
        If dgvDash.Columns(e.ColumnIndex) Is dgvDash.Columns("ColProcess") Then
            ' ColID holds a string such as "3", which is converted to the Integer parameter.
            callFunction(dgvDash.CurrentRow.Cells("ColID").Value)
        End If
    End Sub

    Private Sub dgvDash_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDash.CellDoubleClick
        If dgvDash.CurrentRow Is Nothing Then Exit Sub

        callFunction(dgvDash.CurrentRow.Cells("ColID").Value)
    End Sub

    Private Sub dgvDash_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvDash.RowPrePaint
        ' The value is written only when it differs, so a paint does not keep setting cells. The
        ' empty initial value never equals a number, so every new row gets numbered once.
        If Not Equals(dgvDash.Rows(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then dgvDash.Rows(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        ' This reloads the counts but leaves the dated header unchanged, unlike Refresh.
        loadDash()
    End Sub
End Class
