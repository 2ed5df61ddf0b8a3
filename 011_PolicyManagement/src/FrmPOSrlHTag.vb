' Shows the rows of lib_srltag one page at a time in one grid and, for the selected tag, its rows
' from lib_srlsubfield and lib_srlindicator in two more grids, mirroring each load into the shared
' InitialLoadData.dsHold dataset. loadHoldTag counts the tags, clamps pageNo, fetches one page and
' refills the tag grid and the dataset's Tag table. Selecting a tag row then runs loadHoldSubfield
' and loadHoldIndicator for that tag. The fields tagid, subfieldid, indicatorno and indicatorcode
' hold the keys of the rows last loaded or clicked, and the edit and delete handlers pass them to
' a dialog or delete method, then reload only the grid they changed. Deleting a tag also removes
' its subfields and indicators in one transaction per tag.
Imports BelsaVik
Imports BelsaVik.Database

Public Class FrmPOSrlHTag
    Inherits _inheritForm

    Private Const formID As Integer = 27
    ''' <summary>
    ''' strSQL is shared by every load and delete method and is reassigned from scratch before each
    ''' use, so its text only describes the statement built just before it is run.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' tagid is the key of the tag whose subfields and indicators are shown. loadHoldTag resets it
    ''' and sets it to the first row, while selection and clicks on the tag grid update it. The
    ''' subfield and indicator handlers read it.
    ''' </summary>
    Private tagid As String = ""
    Private subfieldid As String = ""
    ''' <summary>
    ''' indicatorno and indicatorcode together identify one indicator row. They are joined as
    ''' "no-code" when that row is deleted.
    ''' </summary>
    Private indicatorno As String = ""
    Private indicatorcode As String = ""
    ''' <summary>
    ''' These header cells are installed in the constructor. Each load method sets its own header's
    ''' CheckState to False after refilling its grid.
    ''' </summary>
    Private cbTHeader As DatagridViewCheckBoxHeader
    Private cbIHeader As DatagridViewCheckBoxHeader
    Private cbSHeader As DatagridViewCheckBoxHeader

    ''' <summary>
    ''' totalRecord comes from a count query and pageMax is derived from it and perPage. pageNo is
    ''' pulled down to pageMax by loadHoldTag and kept at 1 or more by the page box and the enabled
    ''' state of the navigation buttons.
    ''' </summary>
    Private totalRecord As Integer = 0
    Private pageNo As Integer = 1
    Private pageMax As Integer = 1
    Private perPage As Integer = 20

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cbTHeader = New DatagridViewCheckBoxHeader
        ' The header cells must be created before loadHoldTag runs at the end of the constructor,
        ' because loadHoldTag sets cbTHeader.CheckState.
        Me.ColHTChk.HeaderCell = cbTHeader

        cbIHeader = New DatagridViewCheckBoxHeader
        Me.ColHIChk.HeaderCell = cbIHeader

        cbSHeader = New DatagridViewCheckBoxHeader
        Me.ColHSChk.HeaderCell = cbSHeader

        Call loadHoldTag()
    End Sub

    ''' <summary>
    ''' Rebuilds the current page of tags. It resets the selection and buttons, counts all tags,
    ''' derives and clamps the page numbers, and queries just that page's window. It then fills the
    ''' grid and the dataset's Tag table together, updates the pager and takes the first row as
    ''' tagid. The child grids are only cleared here; they are refilled when SelectionChanged finds
    ''' a selected row.
    ''' </summary>
    Private Sub loadHoldTag()
        Dim errMsg As String = ""
        Dim objDb As New DbExecute
        Dim rowsTag As DataTable
        Dim row As DataRow
        Dim tagRow As dsHoldings.TagRow

        ' Everything below the tag grid is emptied first and only tag Add stays enabled, so a
        ' failed query leaves no stale subfields or indicators and no child buttons active.
        tagid = ""
        dgvHTag.Rows.Clear()
        dgvHSubfield.Rows.Clear()
        dgvHIndicator.Rows.Clear()
        tsbHTAdd.Enabled = True
        tsbHTDel.Enabled = False
        tsbHSAdd.Enabled = False
        tsbHSDel.Enabled = False
        tsbHIAdd.Enabled = False
        tsbHIDel.Enabled = False

        strSQL = "select count(tagid) from lib_srltag"
        totalRecord = CInt(objDb.GetResult(strSQL))
        errMsg = objDb.GetError
        ' On a count error the method returns before paging, so the grids stay empty and the pager
        ' labels keep their previous values.
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + errMsg, "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' totalRecord / perPage is floating-point division in VB, so Ceiling rounds a partial page
        ' up. For example, 45 tags at 20 per page gives 2.25 and pageMax 3, while 40 tags gives
        ' exactly 2. No tags gives 0, which is raised to 1 so the pager reads "1 / 1".
        pageMax = CInt(System.Math.Ceiling(totalRecord / perPage))
        If pageMax = 0 Then
            pageMax = 1
        End If
        ' When deletes shrink the list, a pageNo past the last page is pulled back. For example,
        ' on page 3 of 3, deleting the last 5 of 45 tags leaves 40 tags, pageMax 2, and pageNo 2.
        If pageMax < pageNo Then
            pageNo = pageMax
        End If

        ' Oracle numbers rows with rownum as they are returned, so a lower bound on rownum in the
        ' same query would match nothing. The ordered list is therefore numbered in a subquery as
        ' myrow and filtered outside it. With pageNo 2 and perPage 20 the window is myrow 21
        ' through 40.
        strSQL = "select * from ("
        strSQL += "select rownum as myrow, a.* from ("
        strSQL += "select tagid, tagname, repeatable, description from lib_srltag order by tagid) a)"
        strSQL += "where myrow between " & ((pageNo - 1) * perPage + 1) & " and " & (pageNo * perPage)
        rowsTag = objDb.GetRows(strSQL)
        If rowsTag Is Nothing Then
            errMsg = objDb.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") + vbCrLf + errMsg, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        ' The dataset's Tag table holds only the current page. It is cleared here and refilled in
        ' step with the grid.
        InitialLoadData.dsHold.Tag.Rows.Clear()
        For Each row In rowsTag.Rows
            ' The row has its tag and its edit and delete images (Mono draws a cross in an image
            ' cell without one) before it is added: Mono's Rows.Add(values) adds the row first,
            ' and SelectionChanged then read the new current row's empty tag.
            Dim tagGridRow As New DataGridViewRow
            ' Values go in column order: check box False, tag id, empty description and repeatable
            ' cells, then the edit and delete images. The description and repeatable cells are
            ' filled by column name after the row is added.
            tagGridRow.CreateCells(dgvHTag, False, row("tagid").ToString, "", "", ColHTEdit.Image, ColHTDel.Image)
            dgvHTag.Rows.Add(tagGridRow)

            With tagGridRow
                .Cells("ColHTDesc").Value = row("tagname").ToString
                ' A repeatable value of "1" shows Y, and anything else, including a null read as
                ' "", shows N. The dataset stores the same test as a Boolean.
                .Cells("ColHTRepeat").Value = If(row("repeatable").ToString = "1", "Y", "N")
            End With

            'load dataset
            tagRow = InitialLoadData.dsHold.Tag.NewTagRow
            tagRow.TagID = row("tagid").ToString
            tagRow.TagName = row("tagname").ToString
            tagRow.Repeatable = (row("repeatable").ToString = "1")
            tagRow.Description = row("description").ToString
            InitialLoadData.dsHold.Tag.AddTagRow(tagRow)
        Next
        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        ' First and Prev are enabled only above page 1, and Next and Last only below pageMax. This
        ' is what keeps Navigate_Click from leaving the page range.
        tsbFirst.Enabled = (pageNo > 1)
        tsbPrev.Enabled = (pageNo > 1)
        tsbNext.Enabled = (pageNo < pageMax)
        tsbLast.Enabled = (pageNo < pageMax)

        ' Tag delete and the subfield and indicator Add buttons are enabled only when this page
        ' has at least one tag, since they act on a chosen tag.
        tsbHTDel.Enabled = (dgvHTag.Rows.Count > 0)
        tsbHSAdd.Enabled = (dgvHTag.Rows.Count > 0)
        tsbHIAdd.Enabled = (dgvHTag.Rows.Count > 0)

        cbTHeader.CheckState = False

        ' tagid defaults to the first row's id. SelectionChanged replaces it with the selected
        ' row's id when a row is selected.
        If dgvHTag.Rows.Count > 0 Then

            tagid = dgvHTag.Rows.Item(0).Cells("ColHTID").Value.ToString
        End If

    End Sub

    ''' <summary>
    ''' Refills the indicator grid for one tag and replaces that tag's rows in dsHold.Indicator. The
    ''' parameter shadows the field of the same name, so the field itself is not changed here.
    ''' </summary>
    Private Sub loadHoldIndicator(ByVal tagid As String)
        Dim errMsg As String = ""
        Dim objDb As New DbExecute
        Dim rowsIndicator As DataTable
        Dim row As DataRow
        Dim rowsData() As DataRow
        Dim indicatorRow As dsHoldings.IndicatorRow

        ' The current indicator key is cleared and delete stays disabled until rows are loaded.
        indicatorno = ""
        indicatorcode = ""
        dgvHIndicator.Rows.Clear()
        tsbHIAdd.Enabled = True
        tsbHIDel.Enabled = False

        strSQL = "select tagid, indicatorno, indicatorcode, description from lib_srlindicator"
        ' Single quotes are doubled so an id containing an apostrophe stays inside one string
        ' literal. The same escaping is used in every query and delete in this class and in the
        ' DataTable.Select filter below.
        strSQL += " where tagid='" & tagid.Replace("'", "''") & "'"
        ' Rows are sorted by number then code, so the first row, whose key becomes the default
        ' below, has the lowest indicator number.
        strSQL += " order by indicatorno, indicatorcode"
        rowsIndicator = objDb.GetRows(strSQL)
        If rowsIndicator Is Nothing Then
            errMsg = objDb.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbCrLf + errMsg, "", _
                         MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        'remove Indicator from dataset before load
        rowsData = InitialLoadData.dsHold.Indicator.Select("tagid='" & tagid.Replace("'", "''") & "' ")
        For Each row In rowsData
            InitialLoadData.dsHold.Indicator.Rows.Remove(row)
        Next

        For Each row In rowsIndicator.Rows
            ' The cells are the check box False, empty number, code and description, then the edit
            ' and delete images. The text cells are filled by name just after.
            dgvHIndicator.Rows.Add(False, "", "", "", ColHIEdit.Image, ColHIDel.Image)
            With dgvHIndicator.Rows(dgvHIndicator.Rows.Count - 1)
                .Cells("ColHINo").Value = row.Item("indicatorno").ToString
                .Cells("ColHICode").Value = row.Item("indicatorcode").ToString
                .Cells("ColHIDesc").Value = row.Item("description").ToString
            End With

            'load dataset
            indicatorRow = InitialLoadData.dsHold.Indicator.NewIndicatorRow
            indicatorRow.TagID = row("tagid").ToString
            ' The dataset keeps the indicator number as an integer through CInt, while the grid
            ' keeps the text form used to build delete keys.
            indicatorRow.IndicatorNo = CInt(row("indicatorno"))
            indicatorRow.IndicatorCode = row("indicatorcode").ToString
            indicatorRow.Description = row("description").ToString
            InitialLoadData.dsHold.Indicator.AddIndicatorRow(indicatorRow)
        Next

        tsbHIDel.Enabled = (dgvHIndicator.Rows.Count > 0)
        cbIHeader.CheckState = False
        ' The first row's number and code become the default indicator key, matching the first row
        ' shown.
        If dgvHIndicator.Rows.Count > 0 Then
            indicatorno = dgvHIndicator.Rows.Item(0).Cells("ColHINo").Value.ToString
            indicatorcode = dgvHIndicator.Rows.Item(0).Cells("ColHICode").Value.ToString

        End If
    End Sub

    ''' <summary>
    ''' Refills the subfield grid for one tag and replaces that tag's rows in dsHold.Subfield, in
    ''' the same way loadHoldIndicator does for indicators. The field tagid is again shadowed and
    ''' left unchanged.
    ''' </summary>
    Private Sub loadHoldSubfield(ByVal tagid As String)
        Dim errMsg As String = ""
        Dim objDb As New DbExecute
        Dim rowsSubfield As DataTable
        Dim row As DataRow
        Dim rowsData() As DataRow
        Dim subfieldRow As dsHoldings.SubfieldRow

        subfieldid = ""
        dgvHSubfield.Rows.Clear()
        tsbHSAdd.Enabled = True
        tsbHSDel.Enabled = False

        strSQL = "select tagid, subfield, repeatable, description from lib_srlsubfield"
        strSQL += " where tagid='" & tagid.Replace("'", "''") & "'"
        ' Subfields are ordered by their code, so the default subfieldid set below is the lowest
        ' one.
        strSQL += " order by subfield"
        rowsSubfield = objDb.GetRows(strSQL)
        If rowsSubfield Is Nothing Then
            errMsg = objDb.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbCrLf + errMsg, "", _
                         MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        'remove Subfield from dataset before load
        rowsData = InitialLoadData.dsHold.Subfield.Select("tagid='" & tagid.Replace("'", "''") & "' ")
        For Each row In rowsData
            InitialLoadData.dsHold.Subfield.Rows.Remove(row)
        Next

        For Each row In rowsSubfield.Rows
            dgvHSubfield.Rows.Add(False, "", "", "", ColHSEdit.Image, ColHSDel.Image)
            With dgvHSubfield.Rows(dgvHSubfield.Rows.Count - 1)
                .Cells("ColHSID").Value = row.Item("subfield").ToString
                .Cells("ColHSDesc").Value = row.Item("description").ToString
                ' The same "1" to Y/N rule as for tags applies here, with the dataset storing a
                ' Boolean.
                .Cells("ColHSRepeat").Value = If(row.Item("repeatable").ToString = "1", "Y", "N")
            End With

            'load dataset
            subfieldRow = InitialLoadData.dsHold.Subfield.NewSubfieldRow
            subfieldRow.TagID = row.Item("tagid").ToString
            subfieldRow.Subfield = row.Item("subfield").ToString
            subfieldRow.Repeatable = (row.Item("repeatable").ToString = "1")
            subfieldRow.Description = row.Item("description").ToString
            InitialLoadData.dsHold.Subfield.AddSubfieldRow(subfieldRow)
        Next

        tsbHSDel.Enabled = (dgvHSubfield.Rows.Count > 0)
        cbSHeader.CheckState = False
        If dgvHSubfield.Rows.Count > 0 Then

            subfieldid = dgvHSubfield.Rows.Item(0).Cells("ColHSID").Value.ToString
        End If

    End Sub

    ''' <summary>
    ''' Deletes each tag in arTag together with its subfields and indicators, using one connection
    ''' and one transaction per tag. Children are removed first, then the tag. An exception rolls
    ''' back all three deletes for that tag only, so tags already processed stay deleted. If a
    ''' connection cannot be opened, the error is shown and the remaining tags are skipped.
    ''' </summary>
    Private Sub deleteHTag(ByVal arTag() As String)
        Dim objDb As New DbExecute
        Dim tx As Oracle.ManagedDataAccess.Client.OracleTransaction
        Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand

        For Each strTag As String In arTag
            If objDb.OpenConn(Nothing) Then
                cmd = objDb.Conn.CreateCommand
                tx = objDb.Conn.BeginTransaction
                ' The command is bound to the transaction so all three deletes below commit or
                ' roll back together.
                cmd.Transaction = tx
                Try
                    strSQL = "delete lib_srlsubfield where tagid='" & strTag.Replace("'", "''") & "'"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete lib_srlindicator where tagid='" & strTag.Replace("'", "''") & "'"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "delete lib_srltag where tagid='" & strTag.Replace("'", "''") & "'"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    tx.Commit()
                Catch ex As System.Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tx.Rollback()
                Finally
                    ' Finally closes the connection after either commit or rollback, and the next
                    ' tag in the loop opens a new one.
                    objDb.CloseConn(Nothing)
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") + vbCrLf + objDb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes the listed subfields of one tag one statement at a time, without a transaction. A
    ''' result of 0 or less with no error text means nothing matched, and the loop goes on. With
    ''' error text, the message is shown and the remaining subfields are skipped, while those
    ''' already deleted stay deleted.
    ''' </summary>
    Private Sub deleteHSubfield(ByVal tagid As String, ByVal arSubfield() As String)
        Dim errMsg As String = ""
        Dim objDb As New DbExecute

        For Each field As String In arSubfield
            strSQL = "delete lib_srlsubfield where tagid='" & tagid.Replace("'", "''") & "' and subfield='" & field.Replace("'", "''") & "'"
            If objDb.Execute(strSQL) <= 0 Then
                errMsg = objDb.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") + vbCrLf + errMsg, "", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Indicators are matched by number and code joined with a hyphen, the same "no-code" form the
    ''' callers build. For example, number 1 with code "0" is sent as "1-0" and compared with
    ''' indicatorno||'-'||indicatorcode. Errors stop the loop the same way as in deleteHSubfield.
    ''' </summary>
    Private Sub deleteHIndicator(ByVal tagid As String, ByVal arIndicator() As String)
        Dim errMsg As String = ""
        Dim objDb As New DbExecute

        For Each indiNo As String In arIndicator
            strSQL = "delete lib_srlindicator where tagid='" & tagid.Replace("'", "''") & "' and indicatorno||'-'||indicatorcode='" & indiNo.Replace("'", "''") & "'"
            If objDb.Execute(strSQL) <= 0 Then
                errMsg = objDb.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") + vbCrLf + errMsg, "", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The tag list is reloaded only when the dialog returns OK, so a cancelled add leaves the page
    ''' as it was.
    ''' </summary>
    Private Sub tsbHTAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHTAdd.Click
        Dim frm As New FrmSrlHoldTag
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadHoldTag()
        End If
    End Sub

    'Delete Tag
    Private Sub tsbHTDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHTDel.Click
        Dim listTag As New List(Of String)
        Dim msg As String = ""
        ' EndEdit commits a check box the user has just ticked. Without it, the cell still being
        ' edited would hold its old value when read below.
        dgvHTag.EndEdit()

        For Each row As DataGridViewRow In dgvHTag.Rows
            If CBool(row.Cells("ColHTChk").Value) Then
                listTag.Add(row.Cells("ColHTID").Value.ToString)
            End If
        Next

        ' With nothing ticked, a warning is shown and no confirmation or delete follows.
        If listTag.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        msg += getMessage("การลบเขตข้อมูลจำเป็นต้องลบ vbCrLf - เขตข้อมูลย่อย vbCrLf - ตัวบ่งชี้") & vbNewLine
        msg += getMessage("ท่านต้องการลบเขตข้อมูลจำนวน {0} รายการ ใช่หรือไม่", listTag.Count)

        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Call deleteHTag(listTag.ToArray)

            ' Reloading recounts the tags, so if the deleted rows emptied the last page, pageNo is
            ' pulled back to the new last page.
            Call loadHoldTag()
        End If

    End Sub

    Private Sub dgvHTag_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHTag.CellClick
        ' Clicks on the column header row (RowIndex -1) or the row header column (ColumnIndex -1)
        ' are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        ' A click on any cell of a row updates tagid, even outside the edit and delete columns.
        tagid = dgvHTag.CurrentRow.Cells("ColHTID").Value.ToString

        ' Only the edit and delete image columns start an action. The check box and text columns
        ' just record tagid.
        Select Case dgvHTag.Columns(e.ColumnIndex).Name
            'Tag
            Case Me.dgvHTag.Columns("ColHTEdit").Name
                Dim frm As New FrmSrlHoldTag(tagid)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call loadHoldTag()
                End If

            Case Me.dgvHTag.Columns("ColHTDel").Name
                Dim msg As String = ""
                msg += getMessage("การลบเขตข้อมูลจำเป็นต้องลบ vbCrLf - เขตข้อมูลย่อย vbCrLf - ตัวบ่งชี้") & vbNewLine
                msg += getMessage("ท่านต้องการลบเขตข้อมูล ""{0}"" ใช่หรือไม่", dgvHTag.CurrentRow.Cells("ColHTID").Value.ToString)

                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Call deleteHTag(New String() {dgvHTag.CurrentRow.Cells("ColHTID").Value.ToString})

                    Call loadHoldTag()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' A double-click on any data cell opens the same edit dialog as the edit column.
    ''' </summary>
    Private Sub dgvHTag_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHTag.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        tagid = dgvHTag.CurrentRow.Cells("ColHTID").Value.ToString

        Dim frm As New FrmSrlHoldTag(tagid)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadHoldTag()
        End If
    End Sub

    Private Sub dgvHTag_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvHTag.SelectionChanged
        ' No row is selected while the grid is being cleared or is empty, and there is no tag to
        ' load children for. The selected row is read, not the current one: after an edit from
        ' the grid, Mono selects the clicked row of the reloaded list while the current row stays
        ' the first one.
        If dgvHTag.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' Each selection change reloads both child grids from the database for the selected tag.
        tagid = dgvHTag.SelectedRows(0).Cells("ColHTID").Value.ToString
        Call loadHoldSubfield(tagid)
        Call loadHoldIndicator(tagid)
    End Sub


    ''' <summary>
    ''' On Enter, the typed page is clamped and loaded. For example, 0 becomes 1, 9 with pageMax 3
    ''' becomes 3, and text that doesn't parse is replaced by the current page. NumberStyles.Number
    ''' accepts group separators such as "1,000", matching the "#,##0" format the box is filled
    ''' with.
    ''' </summary>
    Private Sub tstPageNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp

        Select Case e.KeyCode
            Case Keys.Enter, Keys.Return
                Dim page As Integer
                If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                    If page <= 0 Then
                        tstPageNo.Text = "1"
                    ElseIf page > pageMax Then
                        ' pageMax is at least 1 after loadHoldTag, so Math.Abs leaves it
                        ' unchanged.
                        tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                    End If
                    pageNo = CInt(tstPageNo.Text)
                    Call loadHoldTag()
                Else
                    tstPageNo.Text = pageNo.ToString("#,##0")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Select Case True runs the first Case whose test is True, which is the one matching the
    ''' clicked button. Prev and Next don't clamp here; they rely on the enabled states set in
    ''' loadHoldTag, and loadHoldTag still pulls a too-large pageNo back.
    ''' </summary>
    Private Sub Navigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                      Handles tsbPrev.Click, tsbNext.Click, tsbLast.Click, tsbFirst.Click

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
        Call loadHoldTag()
    End Sub

    ''' <summary>
    ''' New subfields are added to the current tagid, and only the subfield grid is reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub tsbHSAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHSAdd.Click
        Dim frm As New FrmSrlHoldSubfield(tagid)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadHoldSubfield(tagid)
        End If
    End Sub

    ''' <summary>
    ''' Deletes all ticked subfields of the current tag after one confirmation, then reloads that
    ''' tag's subfields.
    ''' </summary>
    Private Sub tsbHSDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHSDel.Click
        Dim listSubfield As New List(Of String)
        dgvHSubfield.EndEdit()
        For Each row As System.Windows.Forms.DataGridViewRow In dgvHSubfield.Rows
            If CBool(row.Cells("ColHSChk").Value) Then
                listSubfield.Add(row.Cells("ColHSID").Value.ToString)
            End If
        Next

        If listSubfield.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลย่อยจำนวน {0} รายการ ใช่หรือไม่", listSubfield.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Call deleteHSubfield(tagid, listSubfield.ToArray)
            Call loadHoldSubfield(tagid)
        End If
    End Sub

    Private Sub dgvHSubfield_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHSubfield.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        ' Any click on a data cell records subfieldid before the column decides whether to edit or
        ' delete.
        subfieldid = dgvHSubfield.CurrentRow.Cells("ColHSID").Value.ToString

        Select Case dgvHSubfield.Columns(e.ColumnIndex).Name
            Case Me.dgvHSubfield.Columns("ColHSEdit").Name
                Dim frm As New FrmSrlHoldSubfield(tagid, subfieldid)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call loadHoldSubfield(tagid)
                End If
            Case Me.dgvHSubfield.Columns("ColHSDel").Name
                Dim msg As String = getMessage("ท่านต้องการลบเขตข้อมูลย่อย ""{0}"" ใช่หรือไม่", _
                                               dgvHSubfield.CurrentRow.Cells("ColHSID").Value.ToString)

                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Call deleteHSubfield(tagid, New String() {dgvHSubfield.CurrentRow.Cells("ColHSID").Value.ToString})

                    Call loadHoldSubfield(tagid)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' A double-click opens the edit dialog for the clicked subfield of the current tag.
    ''' </summary>
    Private Sub dgvHSubfield_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHSubfield.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        subfieldid = dgvHSubfield.CurrentRow.Cells("ColHSID").Value.ToString

        Dim frm As New FrmSrlHoldSubfield(tagid, subfieldid)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadHoldSubfield(tagid)
        End If
    End Sub

    ''' <summary>
    ''' New indicators are added to the current tagid, and only the indicator grid is reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub tsbHIAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHIAdd.Click
        Dim frm As New FrmSrlHoldIndicator(tagid)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadHoldIndicator(tagid)
        End If
    End Sub

    Private Sub tsbHIDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHIDel.Click
        Dim listIndicator As New List(Of String)
        dgvHIndicator.EndEdit()
        For Each row As System.Windows.Forms.DataGridViewRow In dgvHIndicator.Rows
            If CBool(row.Cells("ColHIChk").Value) Then
                ' Ticked indicators are collected as "no-code" strings, the key form
                ' deleteHIndicator compares against.
                listIndicator.Add(row.Cells("ColHINo").Value.ToString & "-" & row.Cells("ColHICode").Value.ToString)
            End If
        Next

        If listIndicator.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim msg As String = getMessage("ท่านต้องการลบตัวบ่งชี้จำนวน {0} รายการ ใช่หรือไม่", listIndicator.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Call deleteHIndicator(tagid, listIndicator.ToArray)
            Call loadHoldIndicator(tagid)
        End If
    End Sub
    
    Private Sub dgvHIndicator_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHIndicator.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        ' The indicator key is taken from the clicked row before the column decides whether to
        ' edit or delete.
        indicatorno = dgvHIndicator.CurrentRow.Cells("ColHINo").Value.ToString
        indicatorcode = dgvHIndicator.CurrentRow.Cells("ColHICode").Value.ToString

        Select Case dgvHIndicator.Columns(e.ColumnIndex).Name
            Case Me.dgvHIndicator.Columns("ColHIEdit").Name
                Dim frm As New FrmSrlHoldIndicator(tagid, indicatorno, indicatorcode)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call loadHoldIndicator(tagid)
                End If
            Case Me.dgvHIndicator.Columns("ColHIDel").Name
                ' The message receives the code first and the number second, in the order of its
                ' {0} and {1} placeholders.
                Dim msg As String = getMessage("ท่านต้องการลบตัวบ่งชี้ ""{0}"" ตำแหน่งที่ ""{1}"" ใช่หรือไม่", _
                                               indicatorcode, indicatorno)

                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Call deleteHIndicator(tagid, New String() {indicatorno & "-" & indicatorcode})

                    Call loadHoldIndicator(tagid)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' A double-click opens the edit dialog for the clicked indicator, keyed by tag, number and
    ''' code.
    ''' </summary>
    Private Sub dgvHIndicator_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHIndicator.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        indicatorno = dgvHIndicator.CurrentRow.Cells("ColHINo").Value.ToString
        indicatorcode = dgvHIndicator.CurrentRow.Cells("ColHICode").Value.ToString

        Dim frm As New FrmSrlHoldIndicator(tagid, indicatorno, indicatorcode)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadHoldIndicator(tagid)
        End If
    End Sub

End Class
