' Maintains a three-level catalogue of tags, each with its own subfields and indicators, kept in
' the lib_srljtag, lib_srljsubfield and lib_srljindicator tables. loadJTag reads one page of tags
' into dgvJTag and into dsArticle.Tag. Selecting a tag row fires SelectionChanged, which stores
' the row's id in tagid and calls loadJSubfield and loadJIndicator to fill the two child grids.
' The add, edit and delete handlers open the FrmSrlAt dialogs or call the delete helpers, then
' reload only the grid they changed. tagid is shared state: every subfield and indicator action
' works on whichever tag it holds at that moment.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik.InitialLoadData

Public Class FrmPOSrlAtTag
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 51
    Private strSQL As String = ""
    ''' <summary>
    ''' Id of the tag whose subfields and indicators are shown. The child add, edit and delete
    ''' handlers all read it, so it must already be set before any of them run.
    ''' </summary>
    Private tagid As String = ""
    Private subfieldid As String = ""
    ''' <summary>
    ''' Together with indicatorcode, identifies the indicator last clicked. The delete helper joins
    ''' the two as "no-code".
    ''' </summary>
    Private indicatorno As String = ""
    Private indicatorcode As String = ""
    ''' <summary>
    ''' Select-all header checkboxes for the three grids. Each load resets its header to unchecked
    ''' after refilling the grid.
    ''' </summary>
    Dim cbTHeader As BelsaVik.DatagridViewCheckBoxHeader
    Dim cbIHeader As BelsaVik.DatagridViewCheckBoxHeader
    Dim cbSHeader As BelsaVik.DatagridViewCheckBoxHeader

    ''' <summary>
    ''' Paging state for the tag grid only; the child grids are never paged. pageNo is 1-based, and
    ''' pageMax is recomputed on every loadJTag.
    ''' </summary>
    Private totalRecord As Integer = 0
    Private pageNo As Integer = 1
    Private pageMax As Integer = 1
    Private perPage As Integer = 20

    Sub New()
        InitializeComponent()

        'tag

        cbTHeader = New BelsaVik.DatagridViewCheckBoxHeader()
        ColJTChk.HeaderCell = cbTHeader

        'indicator
        cbIHeader = New BelsaVik.DatagridViewCheckBoxHeader()
        ColJIChk.HeaderCell = cbIHeader

        'subfield
        cbSHeader = New BelsaVik.DatagridViewCheckBoxHeader()
        ColJSChk.HeaderCell = cbSHeader
        loadJTag()
    End Sub

    ''' <summary>
    ''' Reloads the current page of tags, rebuilds dsArticle.Tag from that page alone, and updates
    ''' the pager. It leaves tagid on the first row, or empty when there are no rows.
    ''' </summary>
    Private Sub loadJTag()

        Dim errMsg As String = ""
        Dim db As New DbExecute

        ' The child grids are emptied, and their add and delete buttons disabled, until a tag row
        ' is selected again.
        tagid = ""
        dgvJTag.Rows.Clear()
        dgvJSubfield.Rows.Clear()
        dgvJIndicator.Rows.Clear()
        tsbJTAdd.Enabled = True
        tsbJTDel.Enabled = False
        tsbJSAdd.Enabled = False
        tsbJSDel.Enabled = False
        tsbJIAdd.Enabled = False
        tsbJIDel.Enabled = False

        ' The total row count is needed to work out pageMax. A failed count stops the load before
        ' the grid is refilled.
        strSQL = "select count(tagid) from lib_srljtag"
        totalRecord = CInt(db.GetResult(strSQL))
        errMsg = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'สร้าง sql select เขตข้อมูล
        strSQL = "select * from ("
        strSQL &= "select rownum as myrow, a.* from ("
        strSQL &= "select tagid, tagname, repeatable, description from lib_srljtag order by tagid) a)"
        strSQL &= "where myrow between " & ((pageNo - 1) * perPage + 1) & " and " & (pageNo * perPage)
        Dim dt1 = db.GetRows(strSQL)

        ' An error message is shown only when GetRows returns Nothing and GetError is not empty.
        If dt1 Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' For example, 45 tags give Ceiling(2.25) = 3 pages. An empty table gives 0, which is
        ' raised to 1 so that the pager shows "1 / 1".
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        ' This clamp runs after the page has already been read. It therefore changes the page
        ' number shown and the next load, not the rows just fetched.
        If pageMax < pageNo Then pageNo = pageMax

        ' Only the tags of the visible page are kept in dsArticle.Tag.
        dsArticle.Tag.Rows.Clear()
        For Each dr1 As DataRow In dt1.Rows
            ' The row has its tag and its edit and delete images (Mono draws a cross in an image
            ' cell without one) before it is added: Mono's Rows.Add(values) adds the row first,
            ' and SelectionChanged then read the new current row's empty tag.
            Dim tagGridRow As New DataGridViewRow
            tagGridRow.CreateCells(dgvJTag, False, dr1("tagid").ToString, "", "", ColJTEdit.Image, ColJTDel.Image)
            dgvJTag.Rows.Add(tagGridRow)
            With tagGridRow
                .Cells("ColJTDesc").Value = dr1("tagname").ToString
                ' The database stores repeatable as "1" for yes. Any other value is shown as "N".
                .Cells("ColJTRepeat").Value = If(dr1("repeatable").ToString = "1", "Y", "N")
            End With

            Dim rowTag As BelsaVik.dsJournal.TagRow = dsArticle.Tag.NewTagRow
            rowTag.TagID = dr1("tagid").ToString
            rowTag.TagName = dr1("tagname").ToString
            rowTag.Repeatable = If(dr1("repeatable").ToString = "1", True, False)
            rowTag.Description = dr1("description").ToString
            dsArticle.Tag.AddTagRow(rowTag)
        Next
        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")

        ' These enabled states keep Navigate_Click's plus-one and minus-one steps within 1 to
        ' pageMax.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        tsbJTDel.Enabled = dgvJTag.Rows.Count > 0
        tsbJSAdd.Enabled = dgvJTag.Rows.Count > 0
        tsbJIAdd.Enabled = dgvJTag.Rows.Count > 0
        cbTHeader.CheckState = False
        ' tagid is set to the first row so that the child add buttons enabled just above have a
        ' tag to work on.
        If dgvJTag.Rows.Count > 0 Then
            tagid = dgvJTag.Rows(0).Cells("ColJTID").Value.ToString
        End If

    End Sub

    ''' <summary>
    ''' Fills dgvJIndicator with the indicators of one tag, sorted by number and then code. It
    ''' replaces that tag's rows in dsArticle.Indicator and leaves other tags' rows untouched.
    ''' </summary>
    Private Sub loadJIndicator(tagid As String)
        Dim errMsg As String = ""
        indicatorno = ""
        indicatorcode = ""
        dgvJIndicator.Rows.Clear()
        tsbJIAdd.Enabled = True
        tsbJIDel.Enabled = False

        ' Single quotes in the id are doubled so that the quoted SQL literal stays intact.
        strSQL = "select tagid, indicatorno, indicatorcode, description from lib_srljindicator where tagid='" & tagid.Replace("'", "''") & "' order by indicatorno, indicatorcode"
        Dim db As New DbExecute
        Dim dt = db.GetRows(strSQL)
        If dt Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Removing the tag's earlier rows first means repeated loads of the same tag do not
        ' duplicate them. Select returns an array, so rows can be removed while looping over it.
        Dim countPerTag = dsArticle.Indicator.Select("tagid='" & tagid & "' ")
        For Each t In countPerTag
            dsArticle.Indicator.Rows.Remove(t)
        Next

        For Each dr As DataRow In dt.Rows
            ' The row is added with blank text cells and then filled through the last row index.
            ' The first value is the unchecked selection box, and the last two are the edit and
            ' delete icons.
            dgvJIndicator.Rows.Add(False, "", "", "", ColJIEdit.Image, ColJIDel.Image)
            With dgvJIndicator.Rows(dgvJIndicator.Rows.Count - 1)
                .Cells("ColJINo").Value = dr("indicatorno").ToString
                .Cells("ColJICode").Value = dr("indicatorcode").ToString
                .Cells("ColJIDesc").Value = dr("description").ToString
            End With

            Dim rowInd As BelsaVik.dsJournal.IndicatorRow = dsArticle.Indicator.NewIndicatorRow
            rowInd.TagID = dr("tagid").ToString
            ' IndicatorNo is typed as an integer in the dataset, so CInt will throw if the column
            ' holds something that is not numeric.
            rowInd.IndicatorNo = CInt(dr("indicatorno"))
            rowInd.IndicatorCode = dr("indicatorcode").ToString
            rowInd.Description = dr("description").ToString
            dsArticle.Indicator.AddIndicatorRow(rowInd)
        Next

        tsbJIDel.Enabled = dgvJIndicator.Rows.Count > 0
        cbIHeader.CheckState = False
        ' The first indicator becomes the current one, matching the row the grid shows first.
        If dgvJIndicator.Rows.Count > 0 Then
            indicatorno = dgvJIndicator.Rows(0).Cells("ColJINo").Value.ToString
            indicatorcode = dgvJIndicator.Rows(0).Cells("ColJICode").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Does the same for subfields as loadJIndicator does for indicators: it refills dgvJSubfield
    ''' for one tag and replaces only that tag's rows in dsArticle.Subfield.
    ''' </summary>
    Private Sub loadJSubfield(tagid As String)
        Dim errMsg As String = ""
        subfieldid = ""
        dgvJSubfield.Rows.Clear()
        tsbJSAdd.Enabled = True
        tsbJSDel.Enabled = False

        strSQL = "select tagid, subfield, repeatable, description from lib_srljsubfield where tagid='" & tagid.Replace("'", "''") & "' order by subfield"
        Dim db As New DbExecute
        Dim dt = db.GetRows(strSQL)
        If dt Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Clears the tag's earlier subfield rows, for the same reason the indicator load does.
        Dim countPerTag = dsArticle.Subfield.Select("tagid='" & tagid & "' ")
        For Each t In countPerTag
            dsArticle.Subfield.Rows.Remove(t)
        Next

        For Each dr As DataRow In dt.Rows
            dgvJSubfield.Rows.Add(False, "", "", "", ColJSEdit.Image, ColJSDel.Image)
            With dgvJSubfield.Rows(dgvJSubfield.Rows.Count - 1)
                .Cells("ColJSID").Value = dr("subfield").ToString
                .Cells("ColJSDesc").Value = dr("description").ToString
                .Cells("ColJSRepeat").Value = If(dr("repeatable").ToString = "1", "Y", "N")
            End With

            Dim rowSub As BelsaVik.dsJournal.SubfieldRow = dsArticle.Subfield.NewSubfieldRow
            rowSub.TagID = dr("tagid").ToString
            rowSub.Subfield = dr("subfield").ToString
            rowSub.Repeatable = If(dr("repeatable").ToString = "1", True, False)
            rowSub.Description = dr("description").ToString
            dsArticle.Subfield.AddSubfieldRow(rowSub)
        Next

        tsbJSDel.Enabled = dgvJSubfield.Rows.Count > 0
        cbSHeader.CheckState = False
        If dgvJSubfield.Rows.Count > 0 Then
            subfieldid = dgvJSubfield.Rows(0).Cells("ColJSID").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Deletes each tag in its own transaction on a fresh connection. A tag's subfields and
    ''' indicators are deleted before the tag row, and a failure at any of the three steps rolls
    ''' back all three for that tag. That error is shown and the loop goes on to the next tag. If a
    ''' connection fails to open, no further tags are processed.
    ''' </summary>
    Private Sub deleteJTag(arTag As String())
        Dim db As New DbExecute
        For Each t In arTag
            If db.OpenConn = True Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim trans As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans
                ' One named parameter is bound once and reused by all three statements, since only
                ' CommandText changes between them.
                cmd.Parameters.Add(New OracleParameter("tagid", t))
                Try
                    strSQL = "delete lib_srljsubfield where tagid=:tagid"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete lib_srljindicator where tagid=:tagid"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete lib_srljtag where tagid=:tagid"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    trans.Rollback()
                Finally
                    ' The connection is closed in Finally whether the tag was committed or rolled
                    ' back, so the next tag opens it again.
                    db.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes the listed subfields of one tag, one statement each. A statement that affects no
    ''' rows but reports no error is passed over silently. A reported error stops the remaining
    ''' deletes.
    ''' </summary>
    Private Sub deleteJSubfield(tagid As String, arSubfield As String())
        Dim errMsg As String = ""
        Dim db As New DbExecute
        For Each s In arSubfield
            strSQL = "delete lib_srljsubfield where tagid='" & tagid.Replace("'", "''") & "' and subfield='" & s.Replace("'", "''") & "'"
            If db.Execute(strSQL) > 0 Then
            Else
                errMsg = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Next
    End Sub
    Private Sub deleteJIndicator(tagid As String, arIndicator As String())
        Dim errMsg As String = ""
        Dim db As New DbExecute
        For Each i In arIndicator
            ' The key is the indicator number and code joined with a dash, in the same form
            ' tsbJIDel_Click and dgvJIndicator_CellClick build it. For example, number 2 with code
            ' "a" matches "2-a".
            strSQL = "delete lib_srljindicator where tagid='" & tagid.Replace("'", "''") & "' and indicatorno||'-'||indicatorcode='" & i.Replace("'", "''") & "'"
            If db.Execute(strSQL) > 0 Then
            Else
                errMsg = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Next
    End Sub
#Region "tag"

    ''' <summary>
    ''' Opens the tag dialog with no id. Only an OK result triggers the message and the reload.
    ''' </summary>
    Private Sub tsbJTAdd_Click(sender As Object, e As EventArgs) Handles tsbJTAdd.Click
        Dim frm As New FrmSrlAtTag
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadJTag()
        End If
    End Sub
    Private Sub tsbJTDel_Click(sender As Object, e As EventArgs) Handles tsbJTDel.Click
        Dim arList As New List(Of String)
        ' EndEdit commits a checkbox that is still being edited, so that its last click is
        ' counted.
        dgvJTag.EndEdit()
        For Each r As DataGridViewRow In dgvJTag.Rows
            If CBool(r.Cells("ColJTChk").Value) = True Then
                arList.Add(r.Cells("ColJTID").Value.ToString)
            End If
        Next

        If arList.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim msg As String = ""
            ' The confirmation names the child records that will go with the tag, because
            ' deleteJTag removes them as well.
            msg &= getMessage("การลบเขตข้อมูลจำเป็นต้องลบ vbCrLf - เขตข้อมูลย่อย vbCrLf - ตัวบ่งชี้") & vbCrLf
            msg &= getMessage("ท่านต้องการลบเขตข้อมูลจำนวน {0} รายการ ใช่หรือไม่", arList.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                deleteJTag(arList.ToArray)
                loadJTag()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Header clicks have a row or column index of -1 and are ignored. Clicking any other cell only
    ''' updates tagid, unless the column is the edit or delete icon.
    ''' </summary>
    Private Sub dgvJTag_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJTag.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        tagid = dgvJTag.CurrentRow.Cells("ColJTID").Value.ToString

        Select Case dgvJTag.Columns(e.ColumnIndex).Name
            Case dgvJTag.Columns("ColJTEdit").Name
                Dim frm As New FrmSrlAtTag(tagid)
                If frm.ShowDialog = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadJTag()
                End If
            Case dgvJTag.Columns("ColJTDel").Name
                Dim msg As String = ""
                msg &= getMessage("การลบเขตข้อมูลจำเป็นต้องลบ vbCrLf - เขตข้อมูลย่อย vbCrLf - ตัวบ่งชี้") & vbCrLf
                msg &= getMessage("ท่านต้องการลบเขตข้อมูล ""{0}"" ใช่หรือไม่", dgvJTag.CurrentRow.Cells("ColJTID").Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The single id is wrapped in an array so that the same per-tag transaction
                    ' path is used as for a multiple delete.
                    deleteJTag({dgvJTag.CurrentRow.Cells("ColJTID").Value.ToString})
                    loadJTag()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Double-clicking any data cell opens the same edit dialog as the edit icon does.
    ''' </summary>
    Private Sub dgvJTag_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJTag.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        tagid = dgvJTag.CurrentRow.Cells("ColJTID").Value.ToString
        Dim frm As New FrmSrlAtTag(tagid)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadJTag()
        End If

    End Sub

    Private Sub dgvJTag_SelectionChanged(sender As Object, e As EventArgs) Handles dgvJTag.SelectionChanged
        ' No row is selected while the grid is being cleared, and the child grids are left as they
        ' are. The selected row is read, not the current one: after an edit from the grid, Mono
        ' selects the clicked row of the reloaded list while the current row stays the first one.
        If dgvJTag.SelectedRows.Count = 0 Then Exit Sub
        tagid = dgvJTag.SelectedRows(0).Cells("ColJTID").Value.ToString
        loadJSubfield(tagid)
        loadJIndicator(tagid)
    End Sub

    ''' <summary>
    ''' Only Enter applies the typed page number. NumberStyles.Number accepts the thousands
    ''' separators used by the "#,##0" display format. For example, 0 becomes 1, and 9 with pageMax
    ''' 3 becomes 3. Text that does not parse is replaced with the current page number.
    ''' </summary>
    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                loadJTag()
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four pager buttons. Select Case True picks the branch whose button
    ''' raised the event, and loadJTag then refreshes the page and the button states.
    ''' </summary>
    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles _
        tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click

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
        loadJTag()
    End Sub
#End Region

#Region "subfield"
    ''' <summary>
    ''' The new subfield is created under the tag currently held in tagid, and only the subfield
    ''' grid is reloaded afterwards.
    ''' </summary>
    Private Sub tsbJSAdd_Click(sender As Object, e As EventArgs) Handles tsbJSAdd.Click
        Dim frm As New FrmSrlAtSubfield(tagid)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadJSubfield(tagid)
        End If
    End Sub

    ''' <summary>
    ''' Collects the ids of the checked subfields and, after confirmation, deletes them under the
    ''' current tag.
    ''' </summary>
    Private Sub tsbJSDel_Click(sender As Object, e As EventArgs) Handles tsbJSDel.Click
        Dim arList As New List(Of String)
        dgvJSubfield.EndEdit()

        For Each r As DataGridViewRow In dgvJSubfield.Rows
            If CBool(r.Cells("ColJSChk").Value) = True Then
                arList.Add(r.Cells("ColJSID").Value.ToString)
            End If
        Next

        If arList.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลย่อยจำนวน {0} รายการ ใช่หรือไม่", arList.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                deleteJSubfield(tagid, arList.ToArray)
                loadJSubfield(tagid)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the tag grid: the clicked row's id goes into subfieldid, and the edit and
    ''' delete icon columns act on it together with tagid.
    ''' </summary>
    Private Sub dgvJSubfield_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJSubfield.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        subfieldid = dgvJSubfield.CurrentRow.Cells("ColJSID").Value.ToString

        Select Case dgvJSubfield.Columns(e.ColumnIndex).Name
            Case dgvJSubfield.Columns("ColJSEdit").Name
                Dim frm As New FrmSrlAtSubfield(tagid, subfieldid)
                If frm.ShowDialog = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadJSubfield(tagid)
                End If
            Case dgvJSubfield.Columns("ColJSDel").Name
                Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลย่อย ""{0}"" ใช่หรือไม่", dgvJSubfield.CurrentRow.Cells("ColJSID").Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    deleteJSubfield(tagid, {dgvJSubfield.CurrentRow.Cells("ColJSID").Value.ToString})
                    loadJSubfield(tagid)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Double-clicking opens the subfield edit dialog for the clicked row under the current tag.
    ''' </summary>
    Private Sub dgvJSubfield_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJSubfield.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        subfieldid = dgvJSubfield.CurrentRow.Cells("ColJSID").Value.ToString
        Dim frm As New FrmSrlAtSubfield(tagid, subfieldid)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadJSubfield(tagid)
        End If

    End Sub
#End Region

#Region "indicator"
    ''' <summary>
    ''' The new indicator belongs to the tag in tagid, and only the indicator grid is reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub tsbJIAdd_Click(sender As Object, e As EventArgs) Handles tsbJIAdd.Click
        Dim frm As New FrmSrlAtIndicator(tagid)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadJIndicator(tagid)
        End If
    End Sub

    Private Sub tsbJIDel_Click(sender As Object, e As EventArgs) Handles tsbJIDel.Click
        Dim arList As New List(Of String)
        dgvJIndicator.EndEdit()
        For Each r As DataGridViewRow In dgvJIndicator.Rows
            If CBool(r.Cells("ColJIChk").Value) = True Then
                ' Each checked row contributes a "no-code" key, which deleteJIndicator compares
                ' with the joined database columns.
                arList.Add((r.Cells("ColJINo").Value.ToString & "-" & r.Cells("ColJICode").Value.ToString))
            End If
        Next

        If arList.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim msg As String = getMessage("ท่านต้องการลบตัวบ่งชี้จำนวน {0} รายการ ใช่หรือไม่", arList.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                deleteJIndicator(tagid, arList.ToArray)
                loadJIndicator(tagid)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The clicked row's number and code are stored first, because both the edit dialog and the
    ''' delete key use them.
    ''' </summary>
    Private Sub dgvJIndicator_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJIndicator.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        indicatorno = dgvJIndicator.CurrentRow.Cells("ColJINo").Value.ToString
        indicatorcode = dgvJIndicator.CurrentRow.Cells("ColJICode").Value.ToString

        Select Case dgvJIndicator.Columns(e.ColumnIndex).Name
            Case dgvJIndicator.Columns("ColJIEdit").Name
                Dim frm As New FrmSrlAtIndicator(tagid, indicatorno, indicatorcode)
                If frm.ShowDialog = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadJIndicator(tagid)
                End If
            Case dgvJIndicator.Columns("ColJIDel").Name
                ' The message receives the code first and the number second, in the order its
                ' placeholders expect.
                Dim msg As String = getMessage("ท่านต้องการลบตัวบ่งชี้ ""{0}"" ตำแหน่งที่ ""{1}"" ใช่หรือไม่", indicatorcode, indicatorno)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    deleteJIndicator(tagid, {indicatorno & "-" & indicatorcode})
                    loadJIndicator(tagid)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Double-clicking opens the indicator edit dialog with the tag, number and code of the clicked
    ''' row.
    ''' </summary>
    Private Sub dgvJIndicator_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJIndicator.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        indicatorno = dgvJIndicator.CurrentRow.Cells("ColJINo").Value.ToString
        indicatorcode = dgvJIndicator.CurrentRow.Cells("ColJICode").Value.ToString
        Dim frm As New FrmSrlAtIndicator(tagid, indicatorno, indicatorcode)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadJIndicator(tagid)
        End If
    End Sub
#End Region

End Class
