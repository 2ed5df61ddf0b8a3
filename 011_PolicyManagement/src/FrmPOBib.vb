' Maintains bibliographic tags, each tag's subfields and each tag's indicators, kept in the Oracle
' tables lib_bibtag, lib_bibsubfield and lib_bibindicator. loadBibTag fills one page of the tag
' grid, narrowed by filterSQL when a filter is set. Whenever the tag grid's current row changes,
' loadBibSubfield and loadBibIndicator reload the two lower grids for that tag. The fields tagid,
' subfieldid, indicatorno and indicatorcode carry the current selection into the add, edit and
' delete handlers. Those handlers open dialog forms or run deletes, then reload the affected
' level, and each load also mirrors its rows into dsCat.
Imports BelsaVik.Database
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPOBib
    Private Const formID As Integer = 20
    ''' <summary>
    ''' One SQL buffer is shared by every method, so it holds only the statement most recently built
    ''' by whichever method ran last.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Holds the current selection in each grid, so a dialog or delete knows which tag, subfield or
    ''' indicator it acts on. An empty string means nothing is selected.
    ''' </summary>
    Private tagid As String = "", subfieldid As String = "", indicatorno As String = "", indicatorcode As String = ""
    Private cbTHeader As DatagridViewCheckBoxHeader, cbIHeader As DatagridViewCheckBoxHeader, cbSHeader As DatagridViewCheckBoxHeader

#Region "Page Navigation"
    ''' <summary>
    ''' perPage takes the value of formID, so each page holds 20 tags. pageNo is 1-based and is kept
    ''' within 1..pageMax by loadBibTag and the navigation handlers.
    ''' </summary>
    Private totalRecord As Integer = 0, pageNo As Integer = 1, pageMax As Integer = 1, perPage As Integer = formID
#End Region

    ''' <summary>
    ''' Puts the custom header cells on the three checkbox columns, then loads the first page of
    ''' tags at construction time.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
#Region "Header Checkbox"
        cbTHeader = New DatagridViewCheckBoxHeader()
        ColTChk.HeaderCell = cbTHeader
        cbIHeader = New DatagridViewCheckBoxHeader()
        ColIChk.HeaderCell = cbIHeader
        cbSHeader = New DatagridViewCheckBoxHeader()
        ColSChk.HeaderCell = cbSHeader
#End Region

        ' Runs after the header cells are in place, because loadBibTag resets cbTHeader's state.
        Call loadBibTag()
    End Sub

    ''' <summary>
    ''' Clears all three grids and the selection, then counts the matching tags and fetches the rows
    ''' for pageNo. It then recalculates pageMax, rebuilds the tag grid and dsCat.Tag, and enables
    ''' or disables the toolbar buttons. The subfield and indicator grids are filled again through
    ''' SelectionChanged as rows are added.
    ''' </summary>
    Private Sub loadBibTag()
        Dim errMsg As String = ""
        Dim db As New DbExecute

        tagid = ""
        dgvTag.Rows.Clear()
        dgvSubfield.Rows.Clear()
        dgvIndicator.Rows.Clear()

        ' The subfield and indicator buttons start disabled and are re-enabled below only when the
        ' page has at least one tag.
        tsbTAdd.Enabled = True
        tsbTDel.Enabled = False
        tsbSAdd.Enabled = False
        tsbSDel.Enabled = False
        tsbIAdd.Enabled = False
        tsbIDel.Enabled = False

#Region "Get Total"
        strSQL = "select count(tagid) from lib_bibtag "
        ' filterSQL ends with a space, which keeps "where ..." apart from the next text appended
        ' to it.
        If filterSQL <> "" Then strSQL &= "where " & filterSQL
        ' The total uses the same filter as the data query, so pageMax counts only matching tags.
        totalRecord = db.GetResult(strSQL)
        errMsg = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
#End Region

#Region "Get Data"
        ' Oracle assigns rownum before ORDER BY in the same query, so the ordered query is wrapped
        ' and rownum is numbered over the sorted rows. The outer query then keeps one page. For
        ' example, pageNo 3 with 20 per page keeps rows 41 to 60.
        strSQL = "select * from ("
        strSQL &= "select rownum as myrow, a.* from ("
        strSQL &= "select tagid, tagname, repeatable, description, canmerge from lib_bibtag "
        If filterSQL <> "" Then strSQL &= "where " & filterSQL
        strSQL &= "order by tagid) a) "
        strSQL &= "where myrow between " & ((pageNo - 1) * perPage + 1) & " and " & (pageNo * perPage)

        Dim dt As DataTable = db.GetRows(strSQL)
        ' A null table with an empty error message does not return here.
        If dt Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
#End Region

#Region "Calculate Page"
        ' For example, 45 matching tags give 45 / 20 = 2.25, which rounds up to 3 pages. No
        ' matching tags give 0, which is raised to 1 so the display reads page 1 of 1.
        pageMax = Math.Ceiling(totalRecord / perPage)
        If pageMax = 0 Then pageMax = 1
        ' This clamp runs after the page query has already been built. It changes what the page
        ' box and the navigation buttons show, and which page the next load fetches.
        If pageMax < pageNo Then pageNo = pageMax
#End Region

#Region "Create DataGridView Row"
        ' dsCat.Tag is emptied and rebuilt on every load, so it holds only the tags on the current
        ' page.
        dsCat.Tag.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            ' The row has its tag before it is added: Mono's Rows.Add(values) adds the row first,
            ' and SelectionChanged then read the new current row's empty tag.
            Dim dgvr As New DataGridViewRow
            ' CreateCells fills cells in column order from the values given. The remaining cells
            ' are set by column name once the row is in the grid.
            dgvr.CreateCells(dgvTag, False, dr("tagid").ToString, "", "", Nothing, Nothing)
            dgvTag.Rows.Add(dgvr)
            dgvr.Cells("ColTDesc").Value = dr("tagname").ToString
            ' The database stores repeatable and canmerge as "1" for yes. The grid shows "Y" or
            ' "N", and the dataset keeps Repeatable as a Boolean.
            dgvr.Cells("ColTRepeat").Value = If(dr("repeatable").ToString = "1", "Y", "N")
            dgvr.Cells(ColMerge.Name).Value = If(dr("canmerge").ToString = "1", "Y", "N")
            dgvr = Nothing

#Region "Create DataSet Row"
            Dim drCat As dsCatalog.TagRow = dsCat.Tag.NewTagRow
            drCat.TagID = dr("tagid").ToString
            drCat.TagName = dr("tagname").ToString
            drCat.Repeatable = dr("repeatable").ToString = "1"
            drCat.Description = dr("description").ToString
            dsCat.Tag.AddTagRow(drCat)
#End Region
        Next
#End Region

#Region "Paging Navigation"
        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")

        ' Prev and Next never change pageNo on their own to stay in range. These enabled states
        ' keep pageNo from going below 1 or above pageMax.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        tsbTDel.Enabled = dgvTag.Rows.Count > 0
        tsbSAdd.Enabled = dgvTag.Rows.Count > 0
        tsbIAdd.Enabled = dgvTag.Rows.Count > 0

        cbTHeader.CheckState = False

        ' Preselects the first tag on the page, so the subfield and indicator add buttons have a
        ' tag to use before the user clicks a row.
        If dgvTag.Rows.Count > 0 Then tagid = dgvTag.Rows.Item(0).Cells("ColTID").Value.ToString
#End Region
    End Sub

    ''' <summary>
    ''' Reloads the subfield grid for one tag. The lib_bibsubfield query escapes single quotes by
    ''' doubling them. In dsCat.Subfield, only this tag's rows are replaced, so subfields loaded
    ''' earlier for other tags stay in the dataset.
    ''' </summary>
    Private Sub loadBibSubfield(ByVal tagid As String)
        subfieldid = ""
        dgvSubfield.Rows.Clear()
        tsbSAdd.Enabled = True
        tsbSDel.Enabled = False

        strSQL = "select tagid, subfield, repeatable, description from lib_bibsubfield where tagid='" & tagid.Replace("'", "''") & "' order by subfield"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)

        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Removing this tag's old dataset rows first keeps a reload from adding duplicates.
        Dim drRemove() As DataRow = dsCat.Subfield.Select("tagid='" & tagid & "' ")
        For Each dr As DataRow In drRemove
            dsCat.Subfield.Rows.Remove(dr)
        Next

        For Each dr As DataRow In dt.Rows
            ' Adds one empty row and then fills the last row by column name.
            dgvSubfield.Rows.Add(1)

            Dim dgvr As DataGridViewRow = dgvSubfield.Rows(dgvSubfield.Rows.Count - 1)
            dgvr.Cells("ColSID").Value = dr("subfield").ToString
            dgvr.Cells("ColSDesc").Value = dr("description").ToString
            dgvr.Cells("ColSRepeat").Value = If(dr("repeatable").ToString = "1", "Y", "N")
            dgvr = Nothing

            Dim drCat As dsCatalog.SubfieldRow = dsCat.Subfield.NewSubfieldRow
            drCat.TagID = dr("tagid").ToString
            drCat.Subfield = dr("subfield").ToString
            drCat.Repeatable = dr("repeatable").ToString = "1"
            drCat.Description = dr("description").ToString
            dsCat.Subfield.AddSubfieldRow(drCat)
        Next

        tsbSDel.Enabled = dgvSubfield.Rows.Count > 0

        cbSHeader.CheckState = False

        ' Defaults the subfield selection to the first row, or leaves it as "" when the tag has no
        ' subfields.
        If dgvSubfield.Rows.Count > 0 Then subfieldid = dgvSubfield.Rows.Item(0).Cells("ColSID").Value.ToString
    End Sub
    ''' <summary>
    ''' Works like loadBibSubfield, but for indicators, ordered by number and then code. The grid
    ''' holds the number as text, while dsCat.Indicator stores it as an Integer through CInt.
    ''' </summary>
    Private Sub loadBibIndicator(ByVal tagid As String)
        indicatorno = ""
        indicatorcode = ""
        dgvIndicator.Rows.Clear()
        tsbIAdd.Enabled = True
        tsbIDel.Enabled = False

        strSQL = "select tagid, indicatorno, indicatorcode, description from lib_bibindicator where tagid='" & tagid.Replace("'", "''") & "' order by indicatorno, indicatorcode"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)

        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Dim drRemove() As DataRow = dsCat.Indicator.Select("tagid='" & tagid & "' ")
        For Each dr As DataRow In drRemove
            dsCat.Indicator.Rows.Remove(dr)
        Next

        For Each dr As DataRow In dt.Rows
            dgvIndicator.Rows.Add(1)

            Dim dgvr As DataGridViewRow = dgvIndicator.Rows(dgvIndicator.Rows.Count - 1)
            dgvr.Cells("ColINo").Value = dr("indicatorno").ToString
            dgvr.Cells("ColICode").Value = dr("indicatorcode").ToString
            dgvr.Cells("ColIDesc").Value = dr("description").ToString
            dgvr = Nothing

            Dim drCat As dsCatalog.IndicatorRow = dsCat.Indicator.NewIndicatorRow
            drCat.TagID = dr("tagid").ToString
            drCat.IndicatorNo = CInt(dr("indicatorno"))
            drCat.IndicatorCode = dr("indicatorcode").ToString
            drCat.Description = dr("description").ToString
            dsCat.Indicator.AddIndicatorRow(drCat)
        Next

        tsbIDel.Enabled = dgvIndicator.Rows.Count > 0

        cbIHeader.CheckState = False

        ' Both parts of the key are set together, because edits and deletes identify an indicator
        ' only by the number and code as a pair.
        If dgvIndicator.Rows.Count > 0 Then
            indicatorno = dgvIndicator.Rows.Item(0).Cells("ColINo").Value.ToString
            indicatorcode = dgvIndicator.Rows.Item(0).Cells("ColICode").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Deletes each tag together with its subfields and indicators. Every tag gets its own
    ''' connection and transaction, with the children deleted before the tag row.
    ''' </summary>
    Private Sub deleteBibTag(ByVal arTag() As String)
        Dim db As New DbExecute

        ' delete subfield, indicator, and tag one by one
        For Each aTag As String In arTag
            With db
                Dim cn As OracleConnection = Nothing
                ' If a connection cannot be opened, the loop stops. Tags already committed in
                ' earlier passes stay deleted.
                If Not .OpenConn(cn) Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim trans As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans

                Try
                    strSQL = "delete lib_bibsubfield where tagid='" & aTag.Replace("'", "''") & "'"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete lib_bibindicator where tagid='" & aTag.Replace("'", "''") & "'"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete lib_bibtag where tagid='" & aTag.Replace("'", "''") & "'"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Commits once per tag. If any of the three deletes fails, the Catch rolls
                    ' back only this tag's deletes, and the loop goes on to the next tag.
                    trans.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    trans.Rollback()
                Finally
                    ' Closes the connection after each tag, whether it committed or rolled back,
                    ' so the next pass opens a fresh one.
                    .CloseConn(Nothing)
                End Try
            End With
        Next
    End Sub

    ''' <summary>
    ''' Deletes the given subfields of one tag, one statement each, with no transaction. Deletions
    ''' made before a failure stay in place.
    ''' </summary>
    Private Sub deleteBibSubfield(ByVal tagid As String, ByVal arSubfield() As String)
        Dim errMsg As String = ""
        Dim db As New DbExecute

        For Each subfield As String In arSubfield
            strSQL = "delete lib_bibsubfield where tagid='" & tagid.Replace("'", "''") & "' and subfield='" & subfield.Replace("'", "''") & "'"
            Dim del_no As Integer = db.Execute(strSQL)
            ' A count of zero with no error message means the row was already gone. That case is
            ' passed over silently and the loop continues.
            If del_no <= 0 Then
                errMsg = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Private Sub deleteBibIndicator(ByVal tagid As String, ByVal arIndicator() As String)
        Dim errMsg As String = ""
        Dim db As New DbExecute

        For Each Indicator As String In arIndicator
            strSQL = "delete lib_bibindicator where tagid='" & tagid.Replace("'", "''") & "' and indicatorno||'-'||indicatorcode='" & Indicator.Replace("'", "''") & "'"
            Dim del_no As Integer = db.Execute(strSQL)
            If del_no <= 0 Then
                errMsg = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Next
    End Sub

#Region "Tag"
    ''' <summary>
    ''' Opens the tag dialog in add mode. Only an OK result reloads the page, which also clears the
    ''' lower grids and the selection.
    ''' </summary>
    Private Sub tsbTAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTAdd.Click
        Dim frmC As New FrmBibTag
        If frmC.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadBibTag()
        End If
    End Sub

    ''' <summary>
    ''' Collects the IDs of every checked tag row, asks for confirmation, deletes them, and reloads
    ''' the current page.
    ''' </summary>
    Private Sub tsbTDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTDel.Click
        Dim lstTag As New List(Of String)
        Dim msg As String = ""

        ' EndEdit commits a checkbox that is still being edited, so the last tick counts.
        dgvTag.EndEdit()
        For Each dgvr As DataGridViewRow In dgvTag.Rows
            ' A checkbox cell that was never touched holds Nothing. CBool(Nothing) is False, so
            ' that row is skipped.
            If CBool(dgvr.Cells("ColTChk").Value) = True Then
                lstTag.Add(dgvr.Cells("ColTID").Value.ToString)
            End If
        Next

        If lstTag.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        msg &= getMessage("การลบเขตข้อมูลจำเป็นต้องลบ vbCrLf - เขตข้อมูลย่อย vbCrLf - ตัวบ่งชี้")
        msg &= vbCrLf

        msg &= getMessage("ท่านต้องการลบเขตข้อมูลจำนวน {0} รายการ ใช่หรือไม่", lstTag.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Call deleteBibTag(lstTag.ToArray)
            Call loadBibTag()
        End If
    End Sub

    ''' <summary>
    ''' The edit and delete button columns act on the clicked row. Clicks in any other column only
    ''' update tagid.
    ''' </summary>
    Private Sub dgvTag_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTag.CellClick
        'Exit sub if click header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        ' Reads the ID from CurrentRow, which has moved to the clicked row by the time CellClick
        ' is raised.
        tagid = dgvTag.CurrentRow.Cells("ColTID").Value.ToString
        Dim columnName As String = dgvTag.Columns(e.ColumnIndex).Name

        If columnName = dgvTag.Columns("ColTEdit").Name Then        'Cell Edit Click
            Dim frmC As New FrmBibTag(tagid)
            If frmC.ShowDialog = Windows.Forms.DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call loadBibTag()
            End If
        ElseIf columnName = dgvTag.Columns("ColTDel").Name Then     'Cell Delete Click
            Dim msg As String = ""

            msg &= getMessage("การลบเขตข้อมูลจำเป็นต้องลบ vbCrLf - เขตข้อมูลย่อย vbCrLf - ตัวบ่งชี้")
            msg &= vbCrLf
            msg &= getMessage("ท่านต้องการลบเขตข้อมูล ""{0}"" ใช่หรือไม่", dgvTag.CurrentRow.Cells("ColTID").Value.ToString)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call deleteBibTag({dgvTag.CurrentRow.Cells("ColTID").Value.ToString})
                Call loadBibTag()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any cell opens the same edit dialog as the edit column.
    ''' </summary>
    Private Sub dgvTag_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTag.CellDoubleClick
        'Exit sub if click header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        tagid = dgvTag.CurrentRow.Cells("ColTID").Value.ToString

        Dim frmC As New FrmBibTag(tagid)
        If frmC.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadBibTag()
        End If
    End Sub


    ''' <summary>
    ''' Each change of the current tag reloads both lower grids from the database. This also happens
    ''' while loadBibTag is adding rows.
    ''' </summary>
    Private Sub dgvTag_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTag.SelectionChanged
        ' Mono raises SelectionChanged while it rebinds the grid, before there is a current row.
        If dgvTag.CurrentRow Is Nothing Then Exit Sub
        tagid = dgvTag.CurrentRow.Cells("ColTID").Value.ToString

        Call loadBibSubfield(tagid)
        Call loadBibIndicator(tagid)
    End Sub

    ''' <summary>
    ''' Accepts a page number typed into the box when Enter is pressed. NumberStyles.Number allows
    ''' thousands separators, matching the "#,##0" format that loadBibTag writes.
    ''' </summary>
    Private Sub tstPageNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                ' Out-of-range input is clamped before use. For example, with pageMax 3, typing 7
                ' becomes "3", and typing 0 or a negative number becomes "1".
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)

                Call loadBibTag()
            Else        'Reset เลขหน้า
                ' Text that does not parse is replaced with the current page number, and nothing
                ' is reloaded.
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Select Case True runs the first branch whose sender test matches. Prev and Next rely on the
    ''' buttons being disabled at the ends to keep pageNo in range.
    ''' </summary>
    Private Sub Navigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click, tsbNext.Click, tsbPrev.Click, tsbFirst.Click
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

        Call loadBibTag()
    End Sub

    ''' <summary>
    ''' Keeps the text last entered in the filter dialog, so the dialog opens prefilled with it.
    ''' </summary>
    Dim lastResult() As String
    Private filterSQL As String = ""
    Private Sub tsbFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFilter.Click
        ' Guarantees lastResult(0) exists before it is read on the first use.
        If lastResult Is Nothing OrElse lastResult.Length < 1 Then
            lastResult = {""}
        End If
        Dim frm As New FrmInputBox("ตัวกรอง", "")
        frm.addTextBox("เขตข้อมูล", lastResult(0), False, Nothing, False)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim lstControl As List(Of Control) = frm.getResultControl
            Dim lstQ As New List(Of String)

            ' The filter is a case-insensitive substring match on tagid. For example, the input
            ' "24" gives "lower(tagid) like '%24%'", and single quotes are doubled.
            If lstControl(0).Text <> "" Then _
                lstQ.Add("lower(tagid) like '%" & lstControl(0).Text.ToLower.Replace("'", "''") & "%'")

            lastResult = {lstControl(0).Text}

            If lstQ.Count = 0 Then
                filterSQL = ""
            Else
                ' The trailing space keeps the clause apart from the text that loadBibTag appends
                ' next.
                filterSQL = String.Join(" and ", lstQ.ToArray) & " "
            End If

            ' pageNo keeps its current value. If the filtered result has fewer pages, loadBibTag
            ' clamps it.
            loadBibTag()
        End If
    End Sub

    ''' <summary>
    ''' Drops the filter and reloads. lastResult is kept, so the next filter dialog still shows the
    ''' old text.
    ''' </summary>
    Private Sub tsbClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClear.Click
        filterSQL = ""

        loadBibTag()
    End Sub
#End Region

#Region "Subfield"
    ''' <summary>
    ''' Adds a subfield to the selected tag. An OK result reloads only the subfield grid, so the tag
    ''' page and the indicator grid stay as they are.
    ''' </summary>
    Private Sub tsbSAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSAdd.Click
        Dim frmS As New FrmBibSubfield(tagid)
        If frmS.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadBibSubfield(tagid)
        End If
    End Sub

    ''' <summary>
    ''' Works like the tag bulk delete, but deletes the checked subfields of the selected tag only.
    ''' </summary>
    Private Sub tsbSDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSDel.Click
        Dim lstSubfield As New List(Of String)
        Dim msg As String = ""

        dgvSubfield.EndEdit()
        For Each dgvr As DataGridViewRow In dgvSubfield.Rows
            If CBool(dgvr.Cells("ColSChk").Value) = True Then
                lstSubfield.Add(dgvr.Cells("ColSID").Value.ToString)
            End If
        Next

        If lstSubfield.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        msg &= getMessage("ท่านต้องการลบเขตข้อมูลย่อยจำนวน {0} รายการ ใช่หรือไม่", lstSubfield.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Call deleteBibSubfield(tagid, lstSubfield.ToArray)
            Call loadBibSubfield(tagid)
        End If
    End Sub

    ''' <summary>
    ''' The edit column opens the subfield dialog for this tag and subfield, and the delete column
    ''' asks before deleting that single subfield.
    ''' </summary>
    Private Sub dgvSubfield_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubfield.CellClick
        'Exit sub if click header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        subfieldid = dgvSubfield.CurrentRow.Cells("ColSID").Value.ToString
        Dim columnName As String = dgvSubfield.Columns(e.ColumnIndex).Name

        If columnName = dgvSubfield.Columns("ColSEdit").Name Then           'Cell Edit Click
            Dim frmS As New FrmBibSubfield(tagid, subfieldid)
            If frmS.ShowDialog = Windows.Forms.DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call loadBibSubfield(tagid)
            End If
        ElseIf columnName = dgvSubfield.Columns("ColSDel").Name Then        'Cell Delete Click
            Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลย่อย ""{0}"" ใช่หรือไม่", dgvSubfield.CurrentRow.Cells("ColSID").Value.ToString)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call deleteBibSubfield(tagid, {dgvSubfield.CurrentRow.Cells("ColSID").Value.ToString})
                Call loadBibSubfield(tagid)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any cell opens the subfield edit dialog, as the edit column does.
    ''' </summary>
    Private Sub dgvSubfield_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubfield.CellDoubleClick
        'Exit sub if click header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        subfieldid = dgvSubfield.CurrentRow.Cells("ColSID").Value.ToString

        Dim frmS As New FrmBibSubfield(tagid, subfieldid)
        If frmS.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadBibSubfield(tagid)
        End If
    End Sub
#End Region

#Region "Indicator"
    ''' <summary>
    ''' Adds an indicator to the selected tag and, on OK, reloads only the indicator grid.
    ''' </summary>
    Private Sub tsbIAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbIAdd.Click
        Dim frmI As New FrmBibIndicator(tagid)
        If frmI.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadBibIndicator(tagid)
        End If
    End Sub

    ''' <summary>
    ''' Builds "number-code" keys for the checked rows in the format deleteBibIndicator matches,
    ''' then confirms, deletes and reloads.
    ''' </summary>
    Private Sub tsbIDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbIDel.Click
        Dim lstIndicator As New List(Of String)
        Dim msg As String = ""

        dgvIndicator.EndEdit()
        For Each dgvr As DataGridViewRow In dgvIndicator.Rows
            If CBool(dgvr.Cells("ColIChk").Value) = True Then
                lstIndicator.Add(dgvr.Cells("ColINo").Value.ToString & "-" & dgvr.Cells("ColICode").Value.ToString)
            End If
        Next

        If lstIndicator.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        msg &= getMessage("ท่านต้องการลบตัวบ่งชี้จำนวน {0} รายการ ใช่หรือไม่", lstIndicator.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Call deleteBibIndicator(tagid, lstIndicator.ToArray)
            Call loadBibIndicator(tagid)
        End If
    End Sub

    ''' <summary>
    ''' Stores the clicked indicator's number and code first, because the edit and delete branches
    ''' both use this pair.
    ''' </summary>
    Private Sub dgvIndicator_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIndicator.CellClick
        'Exit sub if click header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        indicatorno = dgvIndicator.CurrentRow.Cells("ColINo").Value.ToString
        indicatorcode = dgvIndicator.CurrentRow.Cells("ColICode").Value.ToString
        Dim columnName As String = dgvIndicator.Columns(e.ColumnIndex).Name

        If columnName = dgvIndicator.Columns("ColIEdit").Name Then          'Cell Edit Click
            Dim frmI As New FrmBibIndicator(tagid, indicatorno, indicatorcode)
            If frmI.ShowDialog = Windows.Forms.DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call loadBibIndicator(tagid)
            End If
        ElseIf columnName = dgvIndicator.Columns("ColIDel").Name Then       'Cell Delete Click
            ' The message takes the code first and the number second, which is the reverse of the
            ' order in the delete key.
            Dim msg As String = getMessage("ท่านต้องการลบตัวบ่งชี้ ""{0}"" ตำแหน่งที่ ""{1}"" ใช่หรือไม่", indicatorcode, indicatorno)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call deleteBibIndicator(tagid, {indicatorno & "-" & indicatorcode})
                Call loadBibIndicator(tagid)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any cell opens the indicator edit dialog for the clicked row's number and
    ''' code.
    ''' </summary>
    Private Sub dgvIndicator_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIndicator.CellDoubleClick
        'Exit sub if click header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        indicatorno = dgvIndicator.CurrentRow.Cells("ColINo").Value.ToString
        indicatorcode = dgvIndicator.CurrentRow.Cells("ColICode").Value.ToString

        Dim frmI As New FrmBibIndicator(tagid, indicatorno, indicatorcode)
        If frmI.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadBibIndicator(tagid)
        End If
    End Sub
#End Region

End Class
