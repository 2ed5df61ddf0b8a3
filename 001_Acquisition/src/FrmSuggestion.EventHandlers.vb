' Event handlers for a paged list of acquisition suggestions. Query_Suggestion fetches rows for a
' set of filters, Load_Suggestion(pageNo) shows one page of them in dgvSuggestion, and most
' actions that change data end by calling both again from page 0. Selecting a grid row sets SGID
' and selectRow and calls Load_Detail, which fills a detail control that ClearControl places in
' pnlDetail according to cmbMatType. The bulk actions first fill List through Select_SGIDList or
' Select_NOSGIDList, then join it into the comma-separated SGIDList that the dialogs, mail calls
' and SQL read. The fields editmode, ModeSearch and currentKey carry state between handlers:
' editmode guards unsaved detail edits, and ModeSearch with currentKey turns on highlighting of
' the search term in grid column 8.
#Region "Import"
Imports BelsaVik
Imports System.ComponentModel
#End Region

Partial Public Class FrmSuggestion
    Inherits BelsaVik._inheritForm
    Implements ItfAcquisition
#Region " Windows Form Designer generated code "

#End Region

#Region " Variable "

#End Region

#Region " Private Sub "
    ''' <summary>
    ''' Marks the rows gathered by Select_NOSGIDList as not to be acquired. DlgNotAcq gets the
    ''' joined SGIDList in suggest mode, and the list is mailed about and reloaded only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub btnNoAcq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoAcq.Click
        Me.Select_NOSGIDList()
        If Me.List.Count = 0 Then
            MessageBox.Show(getMessage("เลือกทรัพยากรที่ต้องไม่ต้องการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The loop leaves a trailing comma that Mid then cuts off. For example, List "12","15"
        ' becomes "12,15," and then "12,15". List is known to be non-empty here, so Len is at
        ' least 2.
        SGIDList = ""
        For Each tmpsuba As String In List
            SGIDList += tmpsuba.ToString & ","
        Next
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

        Dim dlgNotGet As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.suggest)
        If dlgNotGet.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The result of SendMailProcess is not acted on, so the reload below runs whether or
            ' not the mail was sent.
            If Me.objPolicy.SendMailProcess(0, SGIDList, Policy.mailType.user, 0) = True Then
            End If
            ' Reloads with the officer's location as the location filter and "9999" for the other
            ' filters, then shows the first page.
            Query_Suggestion(1, "", 0, "", Me.objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
            Load_Suggestion(0)
        End If
    End Sub

    ''' <summary>
    ''' This reads ckbAll.Checked when the box is clicked and copies it to column 0 of every row.
    ''' DoEvents runs once per row, so other events can fire before the loop ends.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        ' An empty grid does nothing, so ckbAll can change state without touching any row.
        If dgvSuggestion.RowCount > 0 Then

            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' The cursor is restored here too, so a failure part-way through the loop does not
                ' leave the form showing the wait cursor.
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' A click anywhere on a non-empty grid flips the current row's ColCheck value. CBool turns an
    ''' empty cell (Nothing) into False, so the first click on an untouched row checks it.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Answering Yes to the unsaved-changes question returns before SGID and the detail are
    ''' updated, so the detail panel keeps the edited record even though the grid selection has
    ''' already moved. Answering No loads the newly selected row without clearing editmode. Any
    ''' exception, such as from a missing CurrentRow, is caught and ignored.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.SelectionChanged
        Try

            If editmode = True Then
                Dim kk As DialogResult = MessageBox.Show(getMessage("คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If kk = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Return
                End If
            End If

            selectRow = dgvSuggestion.CurrentRow.Index
            SGID = dgvSuggestion.CurrentRow.Cells("ColSGID").Value.ToString()
            Load_Detail()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the detail panel (Panel2 of SplitContainer1) and its icon: ImageIndex 1 when
    ''' collapsed, 0 when shown. The detail control is first rebuilt in the current mode.
    ''' </summary>
    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If editmode = True Then
                ' ClearControl runs before the question is asked, so the detail control is already
                ' replaced by a fresh edit-mode one whichever answer is given.
                Me.ClearControl(GlobalVar.EditMode.Edit)
                Dim kk As DialogResult = MessageBox.Show(getMessage("คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If kk = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Return
                Else
                    Me.Cursor = Cursors.Default
                    If SplitContainer1.Panel2Collapsed = False Then
                        SplitContainer1.Panel2Collapsed = True
                        Me.lblSplit.ImageIndex = 1
                    Else
                        SplitContainer1.Panel2Collapsed = False
                        Me.lblSplit.ImageIndex = 0
                    End If
                    ' Only the No answer leaves edit mode. The Yes path returns above without
                    ' calling Load_Detail.
                    editmode = False
                End If
            Else
                Me.ClearControl(GlobalVar.EditMode.View)
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    Me.lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    Me.lblSplit.ImageIndex = 0
                End If
            End If
            ' Refills the freshly built detail control from the stored SGID. Load_Detail exits at
            ' once when SGID is empty.
            Load_Detail()


            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Paging keeps pageNo zero-based and hands it to Load_Suggestion.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_Suggestion(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_Suggestion(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_Suggestion(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        ' The last page is pageCount - 1 because pages count from 0. For example, pageCount 5
        ' gives pageNo 4.
        pageNo = pageCount - 1
        Load_Suggestion(pageNo)
    End Sub


    ''' <summary>
    ''' With rows showing, a new choice in cmbListNum reloads the list from the first page. With an
    ''' empty grid nothing is reloaded.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount <> 0 Then
            pageNo = 0
            Load_Suggestion(pageNo)
        End If
    End Sub

    ''' <summary>
    ''' For the ColPic column, shows a tooltip near the mouse for 1000 ms. The text is one of two
    ''' messages chosen by ColComplete being "No" or "Yes", followed by ColCompleteComment. Any
    ''' other value shows nothing. All values are read from CurrentRow, not from the row being
    ''' formatted.
    ''' </summary>
    Private Sub dgvSuggestion_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSuggestion.CellFormatting
        ' The mouse position is converted from screen to form coordinates because ToolTip1.Show is
        ' given Me as the window to position against.
        Dim mPoint As Point = PointToClient(Control.MousePosition)
        If dgvSuggestion.Columns(e.ColumnIndex).Name = "ColPic" Then
            If dgvSuggestion.CurrentRow.Cells("ColComplete").Value.ToString = "No" Then
                ToolTip1.Show("ข้อมูลทรัพยากรไม่สมบูรณ์" & vbNewLine & Me.dgvSuggestion.CurrentRow.Cells("ColCompleteComment").Value.ToString(), Me, mPoint, 1000)
            ElseIf dgvSuggestion.CurrentRow.Cells("ColComplete").Value.ToString = "Yes" Then
                ToolTip1.Show("ข้อมูลทรัพยากรสมบูรณ์" & vbNewLine & Me.dgvSuggestion.CurrentRow.Cells("ColCompleteComment").Value.ToString(), Me, mPoint, 1000)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets the search text and four filter combos to "9999" and turns off search highlighting.
    ''' Unlike btnClearSearch_Click, it leaves cmbSearchPriority as it is.
    ''' </summary>
    Private Sub txtClearSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        txtSearch.Text = ""
        SelectValue(Me.cmblocation, "9999")
        SelectValue(Me.cmbSearchBudget, "9999")
        SelectValue(Me.cmbPatron, "9999")
        SelectValue(Me.cmbCycle, "9999")
        ModeSearch = False
    End Sub

    ''' <summary>
    ''' Leaves edit mode: it disables the save tab and both pickers, rebuilds the detail control in
    ''' view mode, and reloads the stored SGID, so unsaved field values are replaced from the
    ''' database.
    ''' </summary>
    Private Sub tsbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbclear.Click
        editmode = False
        tabSave.Enabled = False
        btnSelectUser.Enabled = False
        btnSelectBudget.Enabled = False

        Me.ClearControl(GlobalVar.EditMode.View)
        Load_Detail()
    End Sub

    ''' <summary>
    ''' Keeps ckbAll in step with the row checkboxes after a cell click. EndEdit is called first so
    ''' that Cells(0).Value already holds the value just clicked.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim count As Integer = 0
                Dim tmpCurrentSelect As String = dgvSuggestion.CurrentRow.Cells("ColSGID").Value.ToString

                ' While ckbAll is checked, the first row found empty or False unchecks it and
                ' stops the scan.
                If Me.ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Return
                        End If

                        If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Return
                        End If
                    Next
                Else
                    If Me.ckbAll.Checked = False Then
                        ' Empty rows are skipped, and any False row ends the scan early. So count
                        ' reaches Rows.Count only when every row holds True. For example, three
                        ' rows all True give count 3 and ckbAll becomes checked, while three rows
                        ' with one empty give count 2 and it stays unchecked.
                        For i As Integer = 0 To dgvSuggestion.RowCount - 1
                            If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                                Continue For
                            End If

                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                                Me.Cursor = Cursors.Default
                                Return
                            End If
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = True Then
                                count += 1
                            End If

                        Next
                        If count = dgvSuggestion.Rows.Count Then
                            Me.ckbAll.Checked = True
                        End If
                    End If
                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads Patron\Patron.exe from the application folder by reflection and looks up the type
    ''' named after the assembly plus ".FrmPTSearch". It creates and shows that form only if the
    ''' type implements ItfPatronSearch. If the type is not found, GetType returns Nothing,
    ''' IsAssignableFrom returns False, and nothing is shown.
    ''' </summary>
    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") = True Then
            Dim owningAsm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim objtype As Type = owningAsm.GetType(owningAsm.GetName().Name & ".FrmPTSearch")
            Dim okBO As New Boolean

            okBO = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(objtype)

            If okBO = True Then
                Dim objInt As ItfPatronSearch = CType(Activator.CreateInstance(objtype), ItfPatronSearch)
                Dim objFrm As Form = objInt.getForm
                objInt.sSearchType = BelsaVik.GlobalVar.sPatron.COno

                ' On OK, the chosen member becomes UserID, and the approver name and e-mail are
                ' looked up from it.
                If objFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    UserID = objInt.sMemberID
                    Me.txtApprover.Text = Me.objClass.GetUserNameByUserID(UserID)
                    Me.txtEmail.Text = Me.objClass.GetUserEmailbyUserid(UserID)
                End If
            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Custom painting runs only in search mode and only for body cells of column index 8. It
    ''' paints the background, then a gold box behind the first case-insensitive match of
    ''' currentKey, then the text on top.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If ModeSearch = False Then Return
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex = 8 Then
            ' Setting Handled stops the grid's own painting, so both the background and the
            ' content must be painted in this handler.
            e.Handled = True

            e.PaintBackground(e.CellBounds, True)
            Dim currentKey As String = Me.currentKey

            If Not String.IsNullOrEmpty(currentKey) Then
                Dim value As String = e.FormattedValue.ToString()
                ' Only the first match is highlighted. For example, the value "Data Science" with
                ' key "sci" gives index 5, pre_text "Data " and hit_text "Sci".
                Dim index As Integer = value.ToLower().IndexOf(currentKey.ToLower())

                If index >= 0 Then
                    Dim hit_bound As Rectangle = New Rectangle()
                    hit_bound.Y = e.CellBounds.Y + 2
                    hit_bound.Height = e.CellBounds.Height - 5
                    Dim pre_text As String = value.Substring(0, index)
                    Dim hit_text As String = value.Substring(index, currentKey.Length)
                    Dim pre_size As Size = TextRenderer.MeasureText(e.Graphics, pre_text, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                    Dim hit_size As Size = TextRenderer.MeasureText(e.Graphics, hit_text, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                    ' The box starts where the text before the match ends, moved back 5 px. It is
                    ' the width of the match minus 6 px and its height minus 2 px. For example, a
                    ' 40 px prefix gives X = CellBounds.X + 35. A prefix 5 px wide or less, such
                    ' as an empty one at index 0, starts the box at CellBounds.X + 2 instead.
                    If pre_size.Width > 5 Then
                        hit_bound.X = e.CellBounds.X + pre_size.Width - 5
                        hit_bound.Width = hit_size.Width - 6
                        hit_bound.Height = hit_size.Height - 2
                    Else
                        hit_bound.X = e.CellBounds.X + 2
                        hit_bound.Width = hit_size.Width - 6
                        hit_bound.Height = hit_size.Height - 2
                    End If

                    Dim backColorBrush As SolidBrush

                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        backColorBrush = New SolidBrush(Color.Gold)
                    Else
                        backColorBrush = New SolidBrush(Color.Gold)
                    End If

                    e.Graphics.FillRectangle(backColorBrush, hit_bound)
                    ' A new brush is made for each painted cell, so it is disposed here straight
                    ' after use.
                    backColorBrush.Dispose()
                End If
            End If

            ' Content is drawn after the box so the highlighted text stays readable on top of it.
            e.PaintContent(e.CellBounds)
        End If

    End Sub


    ''' <summary>
    ''' Starts a search: it sets ModeSearch and currentKey for highlighting, sets SGIDFlag to 1, and
    ''' queries with every filter combo. Dates are passed as yyyyMMdd only when ckDate is checked,
    ''' otherwise as empty strings. The list then shows from page 0.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ModeSearch = True
        currentKey = Me.objClass.ReTextToInsert(txtSearch.Text)
        SGIDFlag = 1
        If ckDate.Checked Then
            Query_Suggestion(1, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, Me.dtpFrom.Value.ToString("yyyyMMdd"), Me.dtpTo.Value.ToString("yyyyMMdd"), Me.cmbSearchPriority.SelectedValue.ToString)
        Else
            Query_Suggestion(1, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", Me.cmbSearchPriority.SelectedValue.ToString)
        End If

        Load_Suggestion(0)
    End Sub

    ''' <summary>
    ''' Resets the search text and all five filter combos, including priority, to "9999" and turns
    ''' off search highlighting. It does not query again.
    ''' </summary>
    Private Sub btnClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtSearch.Text = ""
        SelectValue(Me.cmblocation, "9999")
        SelectValue(Me.cmbSearchBudget, "9999")
        SelectValue(Me.cmbPatron, "9999")
        SelectValue(Me.cmbCycle, "9999")
        SelectValue(Me.cmbSearchPriority, "9999")
        ModeSearch = False
    End Sub

    ''' <summary>
    ''' Enter runs the same search as btnSearch_Click, with a wait cursor around it. Every other key
    ''' passes through untouched.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                ModeSearch = True
                currentKey = Me.objClass.ReTextToInsert(txtSearch.Text)
                SGIDFlag = 1
                If ckDate.Checked Then
                    Query_Suggestion(1, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, Me.dtpFrom.Value.ToString("yyyyMMdd"), Me.dtpTo.Value.ToString("yyyyMMdd"), Me.cmbSearchPriority.SelectedValue.ToString)
                Else
                    Query_Suggestion(1, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", Me.cmbSearchPriority.SelectedValue.ToString)
                End If

                Load_Suggestion(0)
                Me.Cursor = Cursors.Default
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Exports every row of SGDT, not just the grid page. Rows.Add fills the table by position, so
    ''' the values must stay in the column order of the "book" table from CreateDatatableForExport.
    ''' The last value is a name looked up for each row's suggestuserid.
    ''' </summary>
    Private Sub tsbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then
            Return
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim tmpTable As DataTable = Me.objClass.CreateDatatableForExport("book")

        For Each dr As DataRow In SGDT.Rows
            tmpTable.Rows.Add(dr("sglist").ToString, _
                            dr("sgisbn").ToString, _
                            dr("sgedition").ToString, _
                            dr("sgyear").ToString, _
                            dr("publisher").ToString, _
                            dr("langcode").ToString, _
                            dr("sgquantity").ToString, _
                            dr("sgprice").ToString, _
                            dr("sgrepeat").ToString, _
                            Me.objClass.GetUserNameByUserID(dr("suggestuserid").ToString))
        Next

        Dim frmExp As New FrmExportItem(tmpTable)
        ' The dialog result is not used, and the cursor is restored whatever it returns.
        Dim res As DialogResult = frmExp.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads the default view: the officer's location, "9999" for the other filters, from the
    ''' first page.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Query_Suggestion(1, "", 0, "", Me.objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Load_Suggestion(0)
    End Sub

    ''' <summary>
    ''' Reads title, author, ISBN, edition, unit and year from the detail control as a UcBook. Only
    ''' title and author pass through ReTextToInsert. FrmCheckRepeatFromWeb gets these values with
    ''' the current SGID, and the list reloads only on OK.
    ''' </summary>
    Private Sub btnCheckRepeat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckRepeat.Click
        If dgvSuggestion.Rows.Count = 0 Then Return
        Dim tmpBook As New AcqResourceType.Book()
        For Each C As Control In pnlDetail.Controls
            If TypeOf (C) Is System.Windows.Forms.UserControl Then
                Dim objUcBook As UcBook = DirectCast(C, UcBook)
                tmpBook.TITLE = Me.objClass.ReTextToInsert(objUcBook.txtBookTitle.Text)
                tmpBook.AUTHOR = Me.objClass.ReTextToInsert(objUcBook.txtAuthor.Text)
                tmpBook.ISBN = objUcBook.txtISBN.Text
                tmpBook.EDITION = objUcBook.txtEdition.Text
                tmpBook.UNIT = objUcBook.txtUnit.Text
                tmpBook.YEAR = objUcBook.txtYear.Text
            End If
        Next

        Dim dlgSearch As New FrmCheckRepeatFromWeb(tmpBook.TITLE, tmpBook.AUTHOR, tmpBook.ISBN, tmpBook.YEAR, tmpBook.EDITION, SGID)
        If dlgSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Query_Suggestion(1, "", 0, "", Me.objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
            Load_Suggestion(0)
        End If
    End Sub

    ''' <summary>
    ''' Tab 0 reloads the list with "9999" as the location as well, unlike the refresh button, which
    ''' uses the officer's location.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Query_Suggestion(1, "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
                Load_Suggestion(0)
            Case 1
                Try
                    ' Each visit to tabs 1 and 2 removes and disposes the previous control, then
                    ' docks a new one, so the tab always starts from a fresh state. Errors while
                    ' building it are ignored.
                    If objSug IsNot Nothing Then
                        Me.TabPage3.Controls.Clear()
                        Me.objSug.Dispose()
                    End If
                    objSug = New UcWebSuggestion
                    Me.TabPage3.Controls.Add(objSug)
                    objSug.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try
            Case 2
                Try
                    If objUcNoACQ IsNot Nothing Then
                        Me.TabPage2.Controls.Clear()
                        Me.objUcNoACQ.Dispose()
                    End If
                    objUcNoACQ = New UcNoSuggestion()
                    Me.TabPage2.Controls.Add(objUcNoACQ)
                    objUcNoACQ.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try
        End Select
    End Sub


#End Region
    ''' <summary>
    ''' Turns the rows gathered by Select_SGIDList into gift requests after a confirmation. SGIDList
    ''' is built the same way as in btnNoAcq_Click.
    ''' </summary>
    Private Sub btnCMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCMP.Click
        Select_SGIDList()
        If Me.List.Count = 0 Then
            MessageBox.Show(getMessage("เลือกทรัพยากรที่ต้องการขออภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        SGIDList = ""
        For Each tmpsuba As String In List
            SGIDList += tmpsuba.ToString & ","
        Next
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

        If MessageBox.Show(getMessage("ยืนยันการขออภินันทนาการหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' The suggestions move to status 5 only if the insert succeeded. The list is not
            ' reloaded in this handler.
            If Insert_Compliment() = True Then
                Update_ResourceItem(5)
            End If
            Me.Cursor = Cursors.Default
        Else
            Return
        End If
    End Sub
#Region "Detail"
    ''' <summary>
    ''' Puts a new detail control for the chosen material type into pnlDetail: UcBook for books (1),
    ''' UcMap for maps (4), UcComputerFile for electronic resources (3, 5, 6, 7), in the given mode.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        ' Nothing happens when no material type is selected.
        If cmbMatType.SelectedValue Is Nothing Then Exit Sub
        Dim modeName As String = If(mode = GlobalVar.EditMode.Edit, "edit", If(mode = GlobalVar.EditMode.New, "new", "view"))
        Dim uc As UserControl
        ' Any other type value, such as 2, exits before the old control is removed, so the panel
        ' keeps its previous control.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                uc = New UcBook(modeName)
            Case 4
                uc = New UcMap(modeName)
            Case 3, 5, 6, 7
                uc = New UcComputerFile(modeName)
            Case Else
                Exit Sub
        End Select
        ' ToList takes a snapshot of the controls, so removing controls from pnlDetail.Controls
        ' does not change the collection being looped over.
        For Each old As Control In pnlDetail.Controls.OfType(Of UserControl).ToList()
            pnlDetail.Controls.Remove(old)
            old.Dispose()
        Next
        ' The panel takes the new control's design size before the control is docked to fill it.
        pnlDetail.Size = uc.Size
        pnlDetail.Controls.Add(uc)
        uc.Dock = DockStyle.Fill
        ' Only the field matching the new control's type is updated. The other two keep whatever
        ' they held before.
        If TypeOf uc Is UcBook Then objBook = uc Else If TypeOf uc Is UcMap Then objMap = uc Else objComputer = uc
    End Sub

    ''' <summary>
    ''' Shows suggestion SGID: its title in the detail control, its suggester, date, e-mail, repeat
    ''' note and budget unit.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            ' An empty SGID, or a query that returns no row, leaves the detail as it is.
            If SGID = "" Then Exit Sub
            Dim dt As DataTable = objResource.QuerySuggestion(1, SGID, 99, "", "9999", "9999", "9999", "9999", "", "", "9999", acqSort.Defaultvalue)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
            Dim row As DataRow = dt.Rows(0)
            ' The material type is selected before the control check, so a control built by
            ' ClearControl matches this record. An existing control is reused and filled by
            ' ShowResource.
            SelectValue(cmbMatType, row("MATTYPEID").ToString)
            If pnlDetail.Controls.OfType(Of UserControl).Count = 0 Then ClearControl(GlobalVar.EditMode.View)
            ShowResource(pnlDetail, row)
            UserID = row("SUGGESTUSERID").ToString
            BudgetID = row("upid").ToString
            txtApprover.Text = objClass.GetUserNameByUserID(UserID)
            txtEmail.Text = objClass.GetUserEmailbyUserid(UserID)
            txtSuggestDate.Text = objClass.ConvertLongDate(row("SGDATE").ToString)
            txtRepeat.Text = row("sgrepeatnote").ToString
            ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
        Catch ex As Exception
            ' The error text starts with a code "06.<formID>.11.1" followed by the exception
            ' message.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the publishers for the suggestions in SGIDList as gifts: each one becomes a gift request
    ''' (lib_acqcmpresource, SGTYPE 1, status 1) addressed to its publisher, for its suggesting
    ''' member.
    ''' </summary>
    Private Function Insert_Compliment() As Boolean
        Dim db As New DbExecute
        Dim ids As New List(Of String)
        ' Each id goes through CLng before it is placed in the IN list. For example, "007,12"
        ' becomes "7,12". A non-numeric entry throws out of this method.
        For Each id As String In SGIDList.Split(","c)
            ids.Add(CLng(id).ToString)
        Next
        ' A single INSERT ... SELECT copies one row per listed suggestion. The date and time come
        ' from the server through parameters, the member id is looked up from lib_ptuser by the
        ' suggesting user, VDID takes SGPUBLISHER, and RECPQTY starts at 0. LIB_ACQSUGGESTION
        ' itself is not changed here.
        strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGTITLE,SGAUTHOR,SGISBN,SGYEAR,SGEDITION,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
        strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE,SUGGESTUSERID,MATTYPEID,LOCATIONID,UNIT,PRIOID,SGREASON,VDID,SGTYPE,RECPQTY)"
        strSQL &= " SELECT s.SGTITLE,s.SGAUTHOR,s.SGISBN,s.SGYEAR,s.SGEDITION,s.SGPUBLISHER,s.SGQUANTITY,:pDate,:pTime"
        strSQL &= ",s.SGREPEATFLAG,s.SGREPEATNOTE,1,s.LANGCODE,(select u.memberid from lib_ptuser u where u.userid=s.suggestuserid)"
        strSQL &= ",s.MATTYPEID,s.LOCATIONID,s.UNIT,s.PRIOID,s.SGREASON,s.SGPUBLISHER,1,0"
        strSQL &= " FROM LIB_ACQSUGGESTION s WHERE s.SGID in (" & String.Join(",", ids) & ")"
        ' Returns True as soon as the statement succeeds. Otherwise it shows code
        ' "06.<formID>.12.1" with the database error and returns False.
        If db.Execute(strSQL, New SQLParam(":pDate", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)), New SQLParam(":pTime", objClass.GetServerTime)) Then Return True
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 12, 1) & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function
#End Region

#Region "Events"
    ''' <summary>
    ''' Accepts the checked suggestions for acquisition: each becomes an acquisition title with its
    ''' copies waiting to be selected (Insert_AcqItem), and the suggestions move to status 2.
    ''' </summary>
    Private Sub BtnACQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnACQ.Click
        Select_SGIDList()
        If List.Count = 0 Then
            MessageBox.Show(getMessage("เลือกทรัพยากรที่ต้องการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' String.Join adds no trailing comma, so there is nothing to trim, unlike the loops in the
        ' other handlers.
        SGIDList = String.Join(",", List.ToArray())
        ' Any answer other than Yes cancels before anything is written.
        If MessageBox.Show(getMessage("ยืนยันการจัดซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If Insert_AcqItem() Then
            ' Status 2 is set only when Insert_AcqItem succeeded, so a failed insert leaves the
            ' suggestions unchanged.
            Update_ResourceItem(2)
            ' The suggesters are told of the copies their suggestions became (by acquisition item).
            Dim items = From r As DataRow In New DbExecute().GetRows("select acqitemid from lib_acqitem where origin='SG' and processid=2 and originid in (" & SGIDList & ")").Rows Select CStr(r(0))
            ' The ids come from lib_acqitem rows whose origin is 'SG', whose processid is 2 and
            ' whose originid is one of SGIDList. If there are none, an empty string is passed.
            objPolicy.SendMailProcess(2, String.Join(",", items), Policy.mailType.user, 1)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Merges the checked suggestions of one title into one (DlgMerge).
    ''' </summary>
    Private Sub btnMerge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMerge.Click
        Select_SGIDList()
        ' A merge needs at least two checked suggestions.
        If List.Count < 2 Then
            MessageBox.Show(getMessage("เลือกทรัพยากรที่ต้องการรวม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim dlg As New DlgMerge(String.Join(",", List.ToArray()), "1")
        ' The list reloads only when the dialog returns OK.
        If dlg.ShowDialog() = DialogResult.OK Then
            Query_Suggestion(1, "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
            Load_Suggestion(0)
        End If
    End Sub

    ''' <summary>
    ''' The date pickers are enabled only when ckDate is checked, matching the searches, which pass
    ''' dates only in that case.
    ''' </summary>
    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckDate.CheckedChanged
        dtpFrom.Enabled = ckDate.Checked
        dtpTo.Enabled = ckDate.Checked
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for a user's choice, so the SelectValue call in
    ''' Load_Detail does not rebuild the control. A user's choice builds an Edit control while
    ''' editing and a New one otherwise.
    ''' </summary>
    Private Sub cmbMatType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMatType.SelectionChangeCommitted
        ClearControl(If(editmode, GlobalVar.EditMode.Edit, GlobalVar.EditMode.New))
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub tsbSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSort.Click
        ' The current _order seeds the dialog and is replaced, then the list reloaded, only on OK.
        Dim dlg As New DlgSort(_order)
        If dlg.ShowDialog = DialogResult.OK Then
            _order = dlg.Order
            Query_Suggestion(1, "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
            Load_Suggestion(0)
        End If
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        ' The typed page number counts from 1 and is changed to a zero-based index. For example,
        ' "3" loads page 2, and "0" is raised to 0 by Math.Max. Text that does not parse is
        ' ignored.
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then Load_Suggestion(Math.Max(page - 1, 0))
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Printable characters other than digits are blocked. Control keys such as Backspace still
        ' pass.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub
#End Region

End Class
