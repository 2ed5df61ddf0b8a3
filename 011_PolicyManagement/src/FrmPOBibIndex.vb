' Lists bibliographic index policy rows from the lib_ipolicy table in a paged grid and lets the
' user add, edit, delete and filter them. loadBibIndex is the hub: it counts the matching rows,
' fetches one page with an Oracle rownum window, fills the grid and sets the paging buttons. Every
' other handler only changes shared state (pageNo, filterSQL) or the database and then calls
' loadBibIndex again. filterSQL is spliced into both the count query and the page query, so the
' total and the page always use the same filter.
Imports BelsaVik.Database
Public Class FrmPOBibIndex
    Inherits BelsaVik._inheritForm
    Const formID As Integer = 21
    Dim strSQL As String = ""
    ''' <summary>
    ''' Header cell of the checkbox column, used to tick or untick every row; it is reset to
    ''' unchecked on each reload.
    ''' </summary>
    Dim cbHeader As BelsaVik.DatagridViewCheckBoxHeader
    Dim totalRecord As Integer = 0

    Dim pageNo As Integer = 1, pageMax As Integer = 1, perPage As Integer = 15
    ''' <summary>
    ''' Holds the last text typed into the two filter boxes, so the filter dialog opens prefilled
    ''' with it.
    ''' </summary>
    Dim lastResult As String()
    ''' <summary>
    ''' Holds SQL conditions joined with " and " and ending in a space, or an empty string when
    ''' there is no filter.
    ''' </summary>
    Dim filterSQL As String = ""
    Public Sub New()
        InitializeComponent()
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ColChk.HeaderCell = cbHeader
        ' Loads page 1 straight away, so the grid is filled before the form is shown.
        loadBibIndex()
    End Sub

    ''' <summary>
    ''' Redraws only the total-count label from the cached totalRecord, without querying again.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblIndex.Text = getMessage("การทำตารางดัชนีทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub

    Private Sub loadBibIndex()
        Dim strError As String = ""
        Dim db As New DbExecute
        Dim rs As DataTable
        Dim row As DataRow
        Dim dRow As DataGridViewRow
        dgvIndex.Rows.Clear()
        tsbAdd.Enabled = True
        tsbDel.Enabled = False
        strSQL = "select count(policyid) from lib_ipolicy "
        ' The filter is placed here as well as in the page query, so that pageMax matches the rows
        ' that can actually be paged.
        If filterSQL <> "" Then strSQL &= "where " & filterSQL
        totalRecord = db.GetResult(strSQL)
        strError = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & strError, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Oracle gives out rownum before ORDER BY runs in the same query. The sorted rows are
        ' therefore numbered in an inner query, and the window is applied outside it.
        strSQL = "select * from ("
        strSQL &= "select rownum as myrow, a.* from ("
        strSQL &= "select policyid, type, tagid, indicator1, indicator2, subfield from lib_ipolicy "
        If filterSQL <> "" Then strSQL &= "where " & filterSQL
        ' Relies on the trailing space left by the select list or by filterSQL. Rows with a null
        ' type sort as a single space, so they come first.
        strSQL &= "order by lower(nvl(type, ' ')), tagid) a)"
        ' For example, pageNo 3 with perPage 15 gives "between 31 and 45".
        strSQL &= "where myrow between " & ((pageNo - 1) * perPage) + 1 & " and " & (pageNo * perPage)
        rs = db.GetRows(strSQL)
        If rs Is Nothing Then
            strError = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & strError, "",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        ' The division here is floating point, so Ceiling rounds up: 31 records / 15 = 2.07 → 3
        ' pages. A count of 0 still yields one page, so "1 / 1" is shown.
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        If pageMax < pageNo Then pageNo = pageMax

        For Each row In rs.Rows
            dgvIndex.Rows.Add(1)

            dRow = dgvIndex.Rows(dgvIndex.Rows.Count - 1)
            dRow.Cells("ColTag").Value = row("tagid").ToString
            dRow.Cells("ColType").Value = row("type").ToString
            ' Stored values of "1" show as the enabled label; any other value, including null,
            ' shows as the disabled label.
            dRow.Cells("ColIndicator1").Value = IIf(row("indicator1").ToString = "1", getMessage("ใช้งาน"), getMessage("ไม่ใช้งาน")).ToString
            dRow.Cells("ColIndicator2").Value = IIf(row("indicator2").ToString = "1", getMessage("ใช้งาน"), getMessage("ไม่ใช้งาน")).ToString
            dRow.Cells("ColSubfield").Value = row("subfield").ToString
            dRow.Cells("ColID").Value = row("policyid").ToString
            dRow = Nothing
        Next

        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        ' These enable states are the only bounds on Navigate_Click's Prev and Next, which step
        ' pageNo without checking it.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        tsbDel.Enabled = dgvIndex.Rows.Count > 0
        cbHeader.CheckState = False

        lblIndex.Text = getMessage("การทำตารางดัชนีทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub

    Private Sub deleteBibIndex(indexid As String())
        Dim strError As String = ""
        Dim db As New DbExecute

        For Each ns In indexid
            ' Quotes are doubled so that an id with an apostrophe stays inside the literal. Each
            ' id is deleted in its own statement.
            strSQL = "delete from lib_ipolicy where policyid='" & ns.Replace("'", "''") & "'"
            db.Execute(strSQL)
            strError = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & strError, "",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Stops at the first failing id; ids before it in the array have already been
                ' deleted.
                Return
            End If
        Next
    End Sub

    Private Sub dgvIndex_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvIndex.CellClick
        Dim colName As String
        ' Clicks on header cells (index -1) are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        colName = dgvIndex.Columns(e.ColumnIndex).Name
        If colName = dgvIndex.Columns("ColEdit").Name Then
            Dim fmPolicy As FrmBibIndex
            ' A new FrmBibIndex is opened with the row's id for editing; the grid is reloaded only
            ' if the dialog returns OK.
            fmPolicy = New FrmBibIndex(dgvIndex.Rows(e.RowIndex).Cells("ColID").Value)
            If fmPolicy.ShowDialog = DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                loadBibIndex()
            End If

        ElseIf colName = dgvIndex.Columns("ColDel").Name Then
            ' The prompt uses CurrentRow, which the click has just moved to the clicked row, to
            ' name the tag and type being deleted.
            Dim msg As String = getMessage("ท่านต้องการลบข้อมูลการทำดรรชนี เขตข้อมูล ""{0}"" ประเภท ""{1}"" ใช่หรือไม่",
                                           dgvIndex.CurrentRow.Cells("ColTag").Value.ToString,
                                           dgvIndex.CurrentRow.Cells("ColType").Value.ToString)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                deleteBibIndex({dgvIndex.CurrentRow.Cells("ColID").Value.ToString})
                loadBibIndex()
            End If

        End If
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Dim fmBibIndex As New FrmBibIndex
        If fmBibIndex.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadBibIndex()
        End If
    End Sub

    Private Sub tsbDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click
        Dim id As New List(Of String)
        ' Commits a pending checkbox edit so that the box the user just ticked is counted.
        dgvIndex.EndEdit()
        For Each dRow As DataGridViewRow In dgvIndex.Rows
            ' A cell that was never ticked holds Nothing, which CBool turns into False.
            If CBool(dRow.Cells("ColChk").Value) = True Then id.Add(dRow.Cells("ColID").Value.ToString)
        Next
        If id.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Asks once for the whole batch, showing how many rows are selected.
        Dim msg As String = getMessage("ท่านต้องการลบข้อมูลการทำดรรชนีจำนวน {0} รายการ ใช่หรือไม่", id.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            deleteBibIndex(id.ToArray)
            loadBibIndex()
        End If
    End Sub

    Private Sub dgvIndex_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvIndex.CellDoubleClick
        ' Double-clicking any data cell opens the same editor as the edit column.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        Dim fmPolicy As FrmBibIndex
        fmPolicy = New FrmBibIndex(dgvIndex.Rows(e.RowIndex).Cells("ColID").Value)
        If fmPolicy.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadBibIndex()
        End If
    End Sub

    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' NumberStyles.Number accepts thousands separators, so text shown as "1,234" by the
            ' "#,##0" format parses back.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    ' Out-of-range input is written back into the box as the nearest valid page (1
                    ' or pageMax). pageNo is then read from that text, so the box and the field
                    ' agree.
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                loadBibIndex()
            Else
                ' Text that cannot be parsed is replaced by the current page number and nothing is
                ' reloaded.
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        ' Select Case True matches whichever button raised the shared Click handler.
        Select Case True
            Case sender Is tsbFirst
                pageNo = 1
            Case sender Is tsbPrev
                pageNo -= 1
            Case sender Is tsbNext
                pageNo += 1
            Case sender Is tsbLast
                pageNo = pageMax
        End Select
        loadBibIndex()
    End Sub

    Private Sub tsbFilter_Click(sender As Object, e As EventArgs) Handles tsbFilter.Click
        ' On first use, or if the array is malformed, it is set to two empty entries so that
        ' indices 0 and 1 exist.
        If lastResult Is Nothing OrElse lastResult.Length < 2 Then
            lastResult = New String() {"", ""}
        End If
        Dim fmFilter As New FrmInputBox("ตัวกรอง", "")
        fmFilter.addTextBox("เขตข้อมูล", lastResult(0), False, Nothing, False)
        fmFilter.addTextBox("ประเภท", lastResult(1), False, Nothing, False)
        If fmFilter.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim result As List(Of Windows.Forms.Control) = fmFilter.getResultControl
            Dim lstFilter As New List(Of String)
            If result(0).Text <> "" Then
                ' Both sides are lowercased so the substring match ignores case. For example,
                ' typing "24" adds "lower(tagid) like '%24%'".
                lstFilter.Add("lower(tagid) like '%" & result(0).Text.ToLower.Replace("'", "''") & "%'")
            End If
            If result(1).Text <> "" Then
                lstFilter.Add("lower(type) like '%" & result(1).Text.ToLower.Replace("'", "''") & "%'")
            End If
            ' The raw input is saved even when both boxes are blank, so the next dialog shows what
            ' was last entered.
            lastResult = New String() {result(0).Text, result(1).Text}
            If lstFilter.Count = 0 Then
                filterSQL = ""
            Else
                ' The trailing space lets loadBibIndex append "order by" directly after the
                ' conditions.
                filterSQL = String.Join(" and ", lstFilter.ToArray) & " "
            End If
            loadBibIndex()
        End If
    End Sub

    Private Sub tsbClear_Click(sender As Object, e As EventArgs) Handles tsbClear.Click
        ' Only the SQL condition is cleared; lastResult keeps the old text, so the filter dialog
        ' still opens prefilled.
        filterSQL = ""
        loadBibIndex()
    End Sub
End Class
