''' <summary>
''' Shows the item statuses stored in lib_itemstatus in a paged grid and lets the user filter, add,
''' edit and delete them. loadItemStatus is the one refresh path. Each handler first changes the
''' shared pageNo or filterSQL and then calls it. It counts the matching rows, fetches one page, and
''' rebuilds the grid, paging controls and status label. Adding and editing go through the
''' FrmItemStatus dialog, and the grid reloads only when that dialog returns OK. Deletion goes
''' through deleteItemStatus, which skips any status still used by items.
''' </summary>
Public Class FrmPOItemStatus
    Dim strSQL As String = ""
    ''' <summary>
    ''' Checkbox header placed on ColChk; loadItemStatus unchecks it after every reload.
    ''' </summary>
    Dim cbHeader As BelsaVik.DatagridViewCheckBoxHeader
    Dim totalRecord As Integer = 0 'เก็บจำนวนข้อมูลใน dtb
    Dim pageNo As Integer = 1 'หน้าที่กำลังเปิดอยู๋
    Dim pageMax As Integer = 1 'จำนวนหน้าทั้งหมด
    Dim perPage As Integer = 15 'จำนวนรายการที่จะให้แสดงต่อหน้า
    Const formID As Integer = 17
    ''' <summary>
    ''' The five filter values from the last accepted filter dialog: the name text, then four combo
    ''' captions. They prefill the dialog next time.
    ''' </summary>
    Dim lastResult() As String
    ''' <summary>
    ''' Body of a where clause without the word "where", ending with a space so the appended "order
    ''' by" stays separated; empty means no filter.
    ''' </summary>
    Dim filterSQL As String = ""

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader()
        ColChk.HeaderCell = cbHeader
        loadItemStatus()
    End Sub

    ''' <summary>
    ''' Only rewrites the status label from totalRecord; it does not reload the grid.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblStatus.Text = getMessage("สถานะทรัพยากรทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub

    '=================== method ==================
    Private Sub loadItemStatus()
        Dim result As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim dtb As DataTable
        dgvStatus.Rows.Clear()

        tsbAdd.Enabled = True
        tsbDel.Enabled = False

        ' The count uses the same filter as the page query, so the page totals reflect the
        ' filtered rows.
        strSQL = "select count(itemstatusid) from lib_itemstatus "
        If filterSQL <> "" Then
            strSQL &= "where " & filterSQL
        End If
        totalRecord = db.GetResult(strSQL)
        result = db.GetError
        If result <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbNewLine + result, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Nested query: the inner select sorts by lower-cased name with nulls as a space, the
        ' middle one numbers the sorted rows with rownum, and the outer one keeps a window. For
        ' pageNo 3 and perPage 15 the window is rows 31 to 45.
        strSQL = "select * from ("
        strSQL &= "select rownum as myrow, a.* from ("
        strSQL &= "select itemstatusid, itemstatusname, itemstatusdesc, cirflag, inventflag, suppressflag, bookshelfflag "
        strSQL &= "from lib_itemstatus "
        If filterSQL <> "" Then
            strSQL &= "where " & filterSQL
        End If
        strSQL &= "order by lower(nvl(itemstatusname, ' '))) a) "
        strSQL &= "where myrow between " & ((pageNo - 1) * perPage) + 1 & " and " & (pageNo * perPage)
        dtb = db.GetRows(strSQL)
        ' A message and an early exit happen only when the database reports error text.
        If dtb Is Nothing Then
            result = db.GetError
            If result <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") + vbNewLine + result, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        'จำนวนหน้าสูงสุด
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        If pageMax < pageNo Then pageNo = pageMax

        For Each row As DataRow In dtb.Rows
            ' Adds one blank row, which the With block then fills as the last row.
            dgvStatus.Rows.Add(1)
            With dgvStatus.Rows(dgvStatus.Rows.Count - 1)
                .Cells(ColName.Name).Value = row("itemstatusname").ToString
                .Cells(ColDetail.Name).Value = row("itemstatusdesc").ToString
                ' A flag of "0" selects the first label and any other text selects the second; for
                ' suppressflag, 0 means the status is shown.
                .Cells(ColAllow.Name).Value = If(row("cirflag").ToString = "0", getMessage("ยืมไม่ได้"), getMessage("ยืมได้"))
                .Cells(ColInvent.Name).Value = If(row("inventflag").ToString = "0", getMessage("ไม่สำรวจ"), getMessage("สำรวจ"))
                .Cells(ColSuppress.Name).Value = If(row("suppressflag").ToString = "0", getMessage("แสดง"), getMessage("ไม่แสดง"))
                .Cells(ColBookShelf.Name).Value = If(row("bookshelfflag").ToString = "0", getMessage("ไม่จัดเรียง"), getMessage("จัดเรียง"))
                ' The id kept here is what the edit dialog and the deletions use.
                .Cells(ColID.Name).Value = row("itemstatusid").ToString
            End With
        Next

        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        ' For page 1 of 3, First and Prev are disabled while Next and Last are enabled.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        tsbDel.Enabled = dgvStatus.Rows.Count > 0

        cbHeader.CheckState = False
        lblStatus.Text = getMessage("สถานะทรัพยากรทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Handles each id in turn, after escaping quotes by doubling them. An id whose status is still
    ''' used by items with controlstatus '1' gets a warning and is skipped. A database error during
    ''' this check stops the remaining ids. A delete error shows its message, and the loop goes on.
    ''' </summary>
    Private Sub deleteItemStatus(ByVal statusid() As String)
        Dim result As String = "0"
        Dim err As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        For Each s In statusid
            'เช็คครั้งสุดท้ายว่ามีทรัพยากรใช้งานอยู่หรือไม่
            strSQL = "select count(itemid) from lib_item where itemstatusid='" & Replace(s, "'", "''") & "' and controlstatus='1' "
            result = db.GetResult(strSQL)
            err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbNewLine + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf result > "0" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") + vbNewLine + getMessage("สถานะทรัพยากรนี้มีการใช้งานอยู่ ไม่สามารถลบได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Continue For
            End If

            strSQL = "delete from lib_itemstatus where itemstatusid='" & Replace(s, "'", "''") & "'"
            db.Execute(strSQL)
            err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") + vbNewLine + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Next
    End Sub

    Private Sub dgvStatus_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStatus.CellClick
        ' An index of -1 comes from clicks on a header cell rather than on a data cell.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Select Case e.ColumnIndex
            ' Opens the editor with this row's id and reloads only if the edit was saved.
            Case ColEdit.Index
                Dim frmEdt As New FrmItemStatus(dgvStatus.Rows(e.RowIndex).Cells(ColID.Name).Value)
                If frmEdt.ShowDialog = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadItemStatus()
                End If
            Case ColDel.Index
                ' Takes the name and id from CurrentRow, not from e.RowIndex.
                Dim text As String = getMessage("ท่านต้องการลบข้อมูลสถานะทรัพยากร ""{0}"" ใช่หรือไม่", dgvStatus.CurrentRow.Cells(ColName.Name).Value.ToString)
                If MessageBox.Show(text, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    deleteItemStatus({dgvStatus.CurrentRow.Cells(ColID.Name).Value.ToString})
                    loadItemStatus()
                End If
        End Select
    End Sub

    Private Sub tsbAdd_Click(sender As System.Object, e As System.EventArgs) Handles tsbAdd.Click
        Dim f As New FrmItemStatus
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadItemStatus()
        End If
    End Sub

    Private Sub tsbDel_Click(sender As System.Object, e As System.EventArgs) Handles tsbDel.Click
        Dim liItem As New List(Of String)

        'check row
        dgvStatus.EndEdit()
        For Each row As DataGridViewRow In dgvStatus.Rows
            ' Only rows on the current page can be collected, because the grid holds one page.
            If CBool(row.Cells(ColChk.Name).Value) = True Then liItem.Add(row.Cells(ColID.Name).Value.ToString)
        Next
        If liItem.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim text As String = getMessage("ท่านต้องการลบข้อมูลสถานะทรัพยากรจำนวน {0} รายการ ใช่หรือไม่", liItem.Count)
        If MessageBox.Show(text, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            deleteItemStatus(liItem.ToArray)
            loadItemStatus()
        End If
    End Sub

    Private Sub dgvStatus_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStatus.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        ' Double-clicking any cell of a data row opens the same editor as ColEdit.
        Dim f As New FrmItemStatus(dgvStatus.Rows(e.RowIndex).Cells(ColID.Name).Value)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadItemStatus()
        End If
    End Sub

    Private Sub tstPageNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Return Then
            Dim page As Integer
            ' NumberStyles.Number accepts thousands separators, so text in the "#,##0" display
            ' format, such as "1,234", parses.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                ' A page of 0 or below becomes 1 and a page above pageMax becomes pageMax; the box
                ' text is then read back as the page.
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                loadItemStatus()
            Else
                ' Text that isn't a number is replaced by the current page number.
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Navigation stays in range because loadItemStatus enables each button only when its move is
    ''' possible.
    ''' </summary>
    Private Sub Navigate_Click(sender As Object, e As System.EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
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
        loadItemStatus()
    End Sub

    Private Sub tsbFilter_Click(sender As System.Object, e As System.EventArgs) Handles tsbFilter.Click
        ' When there is no earlier filter, the dialog starts with an empty name and every combo on
        ' its first option.
        If lastResult Is Nothing OrElse lastResult.Length < 5 Then lastResult = {"", "ทั้งหมด", "ทั้งหมด", "ทั้งหมด", "ทั้งหมด"}
        Dim f As New FrmInputBox("ตัวกรอง", "")
        f.addTextBox("ชื่อ", lastResult(0), False, Nothing, False)
        f.addComboBox("อนุญาตให้ยืม", {"ทั้งหมด", "ให้ยืม", "ไม่ให้ยืม"}.ToList, lastResult(1))
        f.addComboBox("สำรวจทรัพยากร", {"ทั้งหมด", "สำรวจ", "ไม่สำรวจ"}.ToList, lastResult(2))
        f.addComboBox("แสดงใน OPAC", {"ทั้งหมด", "แสดง", "ไม่แสดง"}.ToList, lastResult(3))
        f.addComboBox("จัดเรียงบนชั้นวาง", {"ทั้งหมด", "จัดเรียง", "ไม่จัดเรียง"}.ToList, lastResult(4))
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ctrls As List(Of Control) = f.getResultControl
            Dim liWhere As New List(Of String)

            ' Case-insensitive substring match with quotes escaped; typing "Lost" produces
            ' lower(itemstatusname) like '%lost%'.
            If ctrls(0).Text <> "" Then liWhere.Add("lower(itemstatusname) like '%" & ctrls(0).Text.ToLower.Replace("'", "''") & "%'")
            If ctrls(1).Text <> "ทั้งหมด" Then liWhere.Add("cirflag= " & If(ctrls(1).Text = "ไม่ให้ยืม", "0", "1"))
            If ctrls(2).Text <> "ทั้งหมด" Then liWhere.Add("inventflag= " & If(ctrls(2).Text = "ไม่สำรวจ", "0", "1"))
            ' This mapping is inverted relative to the others: the "show" option maps to
            ' suppressflag 0, matching the grid's labels.
            If ctrls(3).Text <> "ทั้งหมด" Then liWhere.Add("suppressflag= " & If(ctrls(3).Text = "แสดง", "0", "1"))
            If ctrls(4).Text <> "ทั้งหมด" Then liWhere.Add("bookshelfflag= " & If(ctrls(4).Text = "ไม่จัดเรียง", "0", "1"))

            ' Saves the captions rather than the SQL, so the dialog can be refilled next time.
            lastResult = {ctrls(0).Text, ctrls(1).Text, ctrls(2).Text, ctrls(3).Text, ctrls(4).Text}
            If liWhere.Count = 0 Then
                filterSQL = ""
            Else
                ' Two conditions produce "cirflag= 1 and inventflag= 0 " with a trailing space.
                filterSQL = String.Join(" and ", liWhere.ToArray) & " "
            End If
            loadItemStatus()
        End If
    End Sub

    ''' <summary>
    ''' Clears only the SQL; lastResult still prefills the dialog, and pageNo is kept but clamped
    ''' when the page count shrinks.
    ''' </summary>
    Private Sub tsbClear_Click(sender As System.Object, e As System.EventArgs) Handles tsbClear.Click
        filterSQL = ""
        loadItemStatus()
    End Sub
End Class
