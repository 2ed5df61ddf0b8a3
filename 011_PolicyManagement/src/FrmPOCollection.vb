''' <summary>
''' A window that lists library collections from the `lib_collection` table in pages of `perPage`
''' rows, sorted by initial and then by name. `loadCollection` is the single refresh path: it counts
''' the matching rows, clamps `pageNo`, fetches one page through a rownum range and refills the
''' grid, the paging buttons and the total label. Paging, filter and add/edit/delete handlers only
''' change the shared state (`pageNo`, `filterSQL`) or the database and then call `loadCollection`
''' again. Deletion goes through `deleteCollection`, which skips collections that still have active
''' items and removes each remaining one in its own transaction.
''' </summary>
Public Class FrmPOCollection
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 39
    ''' <summary>
    ''' Scratch SQL text shared by `loadCollection` and `deleteCollection`, rebuilt before each
    ''' query.
    ''' </summary>
    Private strSQL As String = ""
    Private cbHeader As BelsaVik.DatagridViewCheckBoxHeader
    ''' <summary>
    ''' Row count of the last count query under the current filter; `Refresh` reuses it without
    ''' querying again.
    ''' </summary>
    Private totalRecord As Integer = 0
    Private pageNo As Integer = 1
    Private pageMax As Integer = 1
    Private perPage As Integer = 15
    ''' <summary>
    ''' The three filter texts last confirmed (initial, code, name), used to prefill the filter
    ''' dialog.
    ''' </summary>
    Private lastResult As String()
    ''' <summary>
    ''' AND-joined LIKE conditions without the "where" keyword and with a trailing space, or empty
    ''' for no filter.
    ''' </summary>
    Private filterSQL As String = ""

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ColCChk.HeaderCell = cbHeader

        loadCollection()
    End Sub

    Public Overrides Sub Refresh()
        ' Rewrites the total label from the cached `totalRecord` only; the grid is not reloaded.
        lblCollection.Text = getMessage("คอลเล็คชั่นทรัพยากรทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub
    Private Sub loadCollection()
        Dim errMsg As String = ""

        dgvCollection.Rows.Clear()

        tsbCAdd.Enabled = True

        tsbCDel.Enabled = False

        ' The count must use the same filter as the page query so `pageMax` matches the rows that
        ' can be shown.
        strSQL = "select count(collectionid) from lib_collection "
        If filterSQL <> "" Then
            strSQL &= "where " & filterSQL
        End If
        Dim dtb As DataTable
        With New BelsaVik.Database.DbExecute
            Dim countStr As String = .GetResult(strSQL)
            errMsg = .GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            totalRecord = CInt(countStr)

            ' Example: 31 rows at 15 per page gives Ceiling(2.07) = 3 pages; zero rows would give
            ' 0, so it is raised to 1.
            pageMax = CInt(Math.Ceiling(totalRecord / perPage))
            If pageMax = 0 Then pageMax = 1

            ' After a filter or delete shrinks the total, a page past the end is pulled back to
            ' the last page.
            If pageMax < pageNo Then
                pageNo = pageMax
            End If

            ' Oracle assigns rownum before ORDER BY at the same query level, so the sorted query
            ' is wrapped, numbered in the middle level and cut to a range in the outer one.
            strSQL = "select * from ("
            strSQL &= "select rownum as myrow, a.* from ("
            strSQL &= "select collectionid, collectioninitial, collectionname, mullost, feelost, collectioncode from lib_collection "
            If filterSQL <> "" Then
                strSQL &= "where " & filterSQL
            End If
            ' Null initials are sorted as a single space, and both keys are lowercased so case
            ' does not change the order.
            strSQL &= "order by lower(nvl(collectioninitial, ' ')), lower(collectionname)) a)"
            ' Example: page 3 at 15 per page selects myrow 31 to 45.
            strSQL &= "where myrow between " & ((pageNo - 1) * perPage + 1) & " and " & (pageNo * perPage)

            dtb = .GetRows(strSQL)
            If dtb Is Nothing Then
                errMsg = .GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If
        End With

        For Each dr As DataRow In dtb.Rows
            dgvCollection.Rows.Add(1)
            With dgvCollection.Rows(dgvCollection.Rows.Count - 1)
                .Cells("ColCInit").Value = dr("collectioninitial").ToString
                .Cells("ColCName").Value = dr("collectionname").ToString
                .Cells("ColCPrice").Value = dr("mullost").ToString
                .Cells("ColCFee").Value = dr("feelost").ToString
                .Cells("ColCID").Value = dr("collectionid").ToString
                ' The code cell is looked up by the column object's name, unlike the literal names
                ' above.
                .Cells(ColCode.Name).Value = dr("collectioncode").ToString
            End With
        Next

        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        ' The buttons are disabled at the bounds, so `Navigate_Click` cannot move `pageNo` below 1
        ' or past `pageMax`.
        tsbFirst.Enabled = (pageNo > 1)
        tsbPrev.Enabled = (pageNo > 1)
        tsbNext.Enabled = (pageNo < pageMax)
        tsbLast.Enabled = (pageNo < pageMax)

        tsbCDel.Enabled = (dgvCollection.Rows.Count > 0)

        ' Clears the header check box so it does not stay checked over a freshly loaded page.
        cbHeader.CheckState = False

        lblCollection.Text = getMessage("คอลเล็คชั่นทรัพยากรทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))

    End Sub

    ''' <summary>
    ''' Keys are collection IDs and values are names used in messages; a query error or a failed
    ''' connection or delete stops the loop, leaving earlier entries already deleted.
    ''' </summary>
    Private Sub deleteCollection(ByVal arCollection As Dictionary(Of String, String))
        Dim errMsg As String = ""
        Dim resultStr As String = ""

        With New BelsaVik.Database.DbExecute
            For Each itm As KeyValuePair(Of String, String) In arCollection
                ' Single quotes are doubled because the ID is placed inside SQL string literals.
                Dim safeKey As String = itm.Key.Replace("'", "''")
                ' Counts items in this collection whose `controlstatus` is '1'; a collection with
                ' any such item is not deleted.
                strSQL = "select count(itemid) cnt from lib_item where collectionid='" & safeKey & "' and controlstatus='1' "
                resultStr = .GetResult(strSQL)
                ' An empty result is treated as a failed query only when the executor also reports
                ' an error.
                If resultStr = "" Then
                    errMsg = .GetError
                    If errMsg <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                ElseIf resultStr > "0" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbNewLine & getMessage("คอลเล็คชั่น ""{0}"" มีการใช้งานอยู่ ไม่สามารถลบได้", itm.Value), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Continue For
                End If
                ' Each collection gets its own connection and transaction, so one failure rolls
                ' back only that collection.
                If .OpenConn Then
                    Dim cmd = .Conn.CreateCommand
                    Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction = .Conn.BeginTransaction
                    cmd.Transaction = tran
                    Try
                        ' `lib_colocation` rows for the collection are removed first, in the same
                        ' transaction as the collection row, so both are committed or rolled back
                        ' together.
                        strSQL = "delete from lib_colocation where collectionid='" & safeKey & "'"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                        strSQL = "delete from lib_collection " &
                            "where collectionid='" & safeKey & "'"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                        tran.Commit()
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        tran.Rollback()
                        .CloseConn()
                        Return
                    Finally
                        .CloseConn()
                    End Try
                Else
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "4") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

            Next
        End With
    End Sub

    Private Sub tsbCAdd_Click(sender As Object, e As EventArgs) Handles tsbCAdd.Click
        Dim frm As New FrmCollection
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadCollection()
        End If
    End Sub

    Private Sub tsbCDel_Click(sender As Object, e As EventArgs) Handles tsbCDel.Click
        Dim arCollection As New Dictionary(Of String, String)

        ' Commits a pending check box edit so the last click is visible in the cell's Value.
        dgvCollection.EndEdit()
        For Each dgvRow As DataGridViewRow In dgvCollection.Rows
            If CBool(dgvRow.Cells("ColCChk").Value) Then
                arCollection.Add(dgvRow.Cells("ColCID").Value.ToString, dgvRow.Cells("ColCName").Value.ToString)
            End If
        Next

        ' Nothing checked means no confirmation and no reload.
        If arCollection.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim confirmMsg = getMessage("ท่านต้องการลบคอลเล็คชั่นจำนวน {0} รายการ ใช่หรือไม่", arCollection.Count)
        If MessageBox.Show(confirmMsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            deleteCollection(arCollection)
            loadCollection()
        End If
    End Sub

    Private Sub dgvCollection_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCollection.CellClick
        ' Index -1 means a header cell was clicked, which has no collection behind it.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        ' The ID comes from `CurrentRow`, which the click has already moved to the clicked row.
        Dim collectionID As String = dgvCollection.CurrentRow.Cells("ColCID").Value.ToString
        Dim colName As String = dgvCollection.Columns(e.ColumnIndex).Name
        ' Only the edit and delete button columns react; clicks on other columns do nothing.
        If colName = dgvCollection.Columns("ColCEdit").Name Then
            Dim frm As New FrmCollection(collectionID)
            If frm.ShowDialog = DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                loadCollection()
            End If
        ElseIf colName = dgvCollection.Columns("ColCDel").Name Then

            Dim confirmMsg = getMessage("ท่านต้องการลบคอลเล็คชั่น ""{0}"" ใช่หรือไม่", dgvCollection.CurrentRow.Cells("ColCName").Value.ToString)
            If MessageBox.Show(confirmMsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim arCollection As New Dictionary(Of String, String)
                ' Wraps the single row in a dictionary so it takes the same checked delete path as
                ' the bulk delete.
                arCollection.Add(dgvCollection.CurrentRow.Cells("ColCID").Value.ToString, dgvCollection.CurrentRow.Cells("ColCName").Value.ToString)
                deleteCollection(arCollection)
                loadCollection()
            End If
        End If
    End Sub

    Private Sub dgvCollection_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCollection.CellDoubleClick
        ' Double-clicking any data cell opens the same edit dialog as the edit column.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim collectionID As String = dgvCollection.CurrentRow.Cells("ColCID").Value.ToString
        Dim frm As New FrmCollection(collectionID)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadCollection()
        End If
    End Sub

    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        ' The page box is only applied on Enter, not on each key.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Dim page As Integer
            ' Out-of-range numbers are clamped in the box before use: "0" becomes "1" and 9 with
            ' three pages becomes "3"; unparsable text restores the current page.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                loadCollection()
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        ' Matches the sender by reference to tell which of the four buttons was clicked.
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
        loadCollection()
    End Sub

    Private Sub tsbFilter_Click(sender As Object, e As EventArgs) Handles tsbFilter.Click
        ' Guarantees three slots so the dialog can be prefilled on the first use.
        If lastResult Is Nothing OrElse lastResult.Length < 3 Then lastResult = {"", "", ""}
        Dim frmInput As New FrmInputBox("ตัวกรอง", "")
        frmInput.addTextBox("คำนำหน้า", lastResult(0), False, Nothing, False)
        frmInput.addTextBox("รหัสคอลเล็คชัน", lastResult(1), False, Nothing, False)
        frmInput.addTextBox("ชื่อ", lastResult(2), False, Nothing, False)
        If frmInput.ShowDialog = DialogResult.OK Then
            Dim ctl = frmInput.getResultControl
            Dim conSQL As New List(Of String)
            ' Each non-empty field adds a case-insensitive substring match, e.g. name "Art" gives
            ' "lower(collectionname) like '%art%'".
            If ctl(0).Text <> "" Then conSQL.Add("lower(collectioninitial) like '%" & ctl(0).Text.ToLower.Replace("'", "''") & "%'")
            If ctl(1).Text <> "" Then conSQL.Add("lower(collectioncode) like '%" & ctl(1).Text.ToLower.Replace("'", "''") & "%'")
            If ctl(2).Text <> "" Then conSQL.Add("lower(collectionname) like '%" & ctl(2).Text.ToLower.Replace("'", "''") & "%'")
            lastResult = {ctl(0).Text, ctl(1).Text, ctl(2).Text}
            If conSQL.Count = 0 Then
                filterSQL = ""
            Else
                ' The trailing space keeps the "order by" that `loadCollection` appends from
                ' running into the last condition.
                filterSQL = String.Join(" and ", conSQL.ToArray) & " "
            End If

            ' `pageNo` is kept; `loadCollection` pulls it back if the filtered result has fewer
            ' pages.
            loadCollection()
        End If
    End Sub

    Private Sub tsbClear_Click(sender As Object, e As EventArgs) Handles tsbClear.Click
        ' `lastResult` is left as is, so the filter dialog still opens with the previous values.
        filterSQL = ""
        loadCollection()
    End Sub
End Class
