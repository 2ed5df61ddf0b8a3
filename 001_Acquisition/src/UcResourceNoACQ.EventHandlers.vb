' Handles the user events of a control that lists acquisition items in a paged grid and lets the
' user cancel the acquisition of ticked items. The paging buttons, the page box and the page-size
' combo all set a zero-based page index and pass it to Load_ACQITEM. Refresh, a page-size change
' and a successful cancel first re-run Query_ACQITEM with the officer's location. While ModeSearch
' is on, the grid's tenth column is painted by hand to mark the search key, and checkbox clicks
' keep the select-all box in step with column 0.
Imports BelsaVik
Imports System.Collections.Generic
Imports System.Data.OleDb
Partial Public Class UcResourceNoACQ
    Inherits System.Windows.Forms.UserControl

    'Policy

    'Class



    Private Sub dgvSuggestion_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        ' Outside search mode the handler returns without setting Handled, so the grid paints the
        ' cell itself.
        If Not ModeSearch Then
            Exit Sub
        End If
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Only column index 9 is drawn by hand. Setting Handled stops the grid's own painting,
            ' so background, highlight and content are drawn here in that order, which puts the
            ' highlight under the text.
            If e.ColumnIndex = 9 Then
                e.Handled = True
                e.PaintBackground(e.CellBounds, True)
                Dim SearchKey = currentKey
                If Not String.IsNullOrEmpty(SearchKey) Then
                    Dim FullText As String = e.FormattedValue.ToString
                    ' Both strings are lowered, so the match ignores case, and only the first
                    ' occurrence is marked.
                    Dim idx As Integer = FullText.ToLower.IndexOf(SearchKey.ToLower)

                    If idx >= 0 Then
                        Dim rect As Rectangle
                        rect = New Rectangle
                        rect.Y = e.CellBounds.Y + 2
                        rect.Height = e.CellBounds.Height - 5

                        ' The text is split at the match. The width of the text before the match
                        ' places the highlight box, and the width of the match sets its size.
                        Dim showText0 As String = FullText.Substring(0, idx)
                        Dim showText1 As String = FullText.Substring(idx, SearchKey.Length)

                        Dim size0 As Size = TextRenderer.MeasureText(e.Graphics, showText0, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                        Dim size1 As Size = TextRenderer.MeasureText(e.Graphics, showText1, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                        ' For example, a prefix 40 px wide and a match 30 px wide give a box
                        ' starting at X + 35 that is 24 px wide. A prefix of 5 px or less, as when
                        ' the match starts the text, pins the box 2 px in from the cell edge
                        ' instead.
                        If size0.Width > 5 Then
                            rect.X = e.CellBounds.X + size0.Width - 5
                            rect.Width = size1.Width - 6
                            rect.Height = size1.Height - 2
                        Else
                            rect.X = e.CellBounds.X + 2
                            rect.Width = size1.Width - 6
                            rect.Height = size1.Height - 2
                        End If

                        Dim brush As SolidBrush
                        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                            brush = New SolidBrush(Color.Gold)
                        Else
                            brush = New SolidBrush(Color.Gold)
                        End If
                        e.Graphics.FillRectangle(brush, rect)
                        ' The brush is disposed right after use because this code runs for every
                        ' painted cell in the column.
                        brush.Dispose()
                    End If
                End If
                ' Content is drawn last, over the filled box. This also runs when the key is empty
                ' or not found, so the cell always shows its text.
                e.PaintContent(e.CellBounds)
            End If

        End If
    End Sub
    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        ' An empty grid is not queried again. Otherwise the query is re-run and the listing
        ' restarts at page 0.
        If dgvSuggestion.RowCount <> 0 Then
            pageNo = 0
            Query_ACQITEM(0, "9999", objClass.GetOfficerLocation(Member.Users.UserID), "9999", 0, "", "9999")
            Load_ACQITEM(pageNo)
        End If
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        ' Page indexes are zero-based: First loads 0 and Last loads pageCount - 1.
        pageNo = 0
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        pageNo = pageCount - 1
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
    End Sub

    Private Sub btnCancelACQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelACQ.Click
        ' Select_ACQITEMIDList fills List with the ids of the chosen rows. An empty list only
        ' shows a warning and cancels nothing.
        Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการยกเลิกการจัดซื้อจัดหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
        Else
            ' The ids are joined into a comma list: {"12","15"} builds "12,15," and Mid drops the
            ' last comma to give "12,15". SGIDList is not local, so it must be reset before each
            ' join.
            SGIDList = ""
            For Each str As String In List
                SGIDList &= str.ToString & ","
            Next
            SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการยกเลิกการจัดซื้อจัดหาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' Only after the user confirms and Cancel_ACQ returns True does the code show the
                ' saved message, pass the same id list to SendMailProcess, re-run the query and
                ' reload the current page.
                If Cancel_ACQ() Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    'mail
                    If objPolicy.SendMailProcess(0, SGIDList, Policy.mailType.user, 1) Then
                    End If
                    Query_ACQITEM(0, "9999", objClass.GetOfficerLocation(Member.Users.UserID), "9999", 0, "", "9999")
                    Load_ACQITEM(pageNo)
                End If
            End If
        End If
    End Sub

    Private Sub dgvSuggestion_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits the clicked checkbox, so the Value read below already holds the new
            ' tick.
            Me.dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim selRow As Integer = 0
                Dim id As String = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
                ' When select-all is on, the first row whose column 0 is empty or false clears it,
                ' so unticking any row turns select-all off.
                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf Not CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf Not ckbAll.Checked Then
                    ' When select-all is off, empty rows are skipped and a false row ends the
                    ' check. Select-all is ticked only when every row counted as ticked; with 3
                    ' rows all ticked, selRow reaches 3 and equals the row count.
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            selRow += 1
                        End If
                    Next
                    If selRow = dgvSuggestion.Rows.Count Then
                        ckbAll.Checked = True
                    End If
                End If
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                ' Non-numeric input is ignored. The page box is 1-based, so typing 3 loads index
                ' 2.
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_ACQITEM(page - 1)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Only control characters (codes 0 to 31, such as Backspace), the digits 0 to 9 (codes 48
        ' to 57) and Delete (127) get through. Every other key is marked handled, so it never
        ' reaches the box.
        Dim iAsc As Integer = Asc(e.KeyChar)
        If iAsc >= 0 AndAlso iAsc <= 31 Then
            Exit Sub
        End If
        If iAsc >= 48 AndAlso iAsc <= 57 Then
            Exit Sub
        End If
        If iAsc = 127 Then
            Exit Sub
        End If

        e.Handled = True
    End Sub

    Private Sub tsbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        ' Rows come from SGDT, not from the grid, and are added by position, so the eleven values
        ' must keep the column order of the table built for "noacq".
        Dim dt As DataTable = objClass.CreateDatatableForExport("noacq")
        For Each dr As DataRow In SGDT.Rows
            dt.Rows.Add(dr.Item("itemTitle").ToString, dr.Item("isbn").ToString, dr.Item("edition").ToString, dr.Item("year").ToString, dr.Item("publisher").ToString, dr.Item("langcode").ToString, dr.Item("quantity").ToString, _
                        dr.Item("netprice").ToString, dr.Item("repeatnote").ToString, dr.Item("usersuggest").ToString, dr.Item("causethai").ToString)
        Next
        ' The export form receives the filled table, and its dialog result changes nothing here.
        Dim newForm As New FrmExportItem(dt)
        If newForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        ' Refresh re-runs the query and always returns to page 0, unlike the cancel path, which
        ' reloads the current page.
        Query_ACQITEM(0, "9999", objClass.GetOfficerLocation(Member.Users.UserID), "9999", 0, "", "9999")
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Shows a view-mode detail control for the material type: 1 is book, 4 is map, and 3, 5, 6 and
    ''' 7 are computer file. Each kind keeps its own field. The panel is emptied, and an earlier
    ''' control of that kind disposed, before a new one is made. The panel size is taken from
    ''' the new control before it is docked to fill. Errors are ignored.
    ''' </summary>
    Private Sub cmbMatType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMatType.SelectedValueChanged
        Try
            Select Case cmbMatType.SelectedValue.ToString
                Case "1"
                    Try
                        pnlDetail.Controls.Clear()
                        If Not objBook Is Nothing Then
                            objBook.Dispose()
                        End If
                        objBook = New UcBook("view")
                        pnlDetail.Size = objBook.Size
                        pnlDetail.Controls.Add(objBook)
                        objBook.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                Case "4"
                    Try
                        pnlDetail.Controls.Clear()
                        If Not objMap Is Nothing Then
                            objMap.Dispose()
                        End If
                        objMap = New UcMap("view")
                        pnlDetail.Size = objMap.Size
                        pnlDetail.Controls.Add(objMap)
                        objMap.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                Case "3", "5", "6", "7"
                    Try
                        pnlDetail.Controls.Clear()
                        If Not objComputer Is Nothing Then
                            objComputer.Dispose()
                        End If
                        objComputer = New UcComputerFile("view")
                        pnlDetail.Size = objComputer.Size
                        pnlDetail.Controls.Add(objComputer)
                        objComputer.Dock = DockStyle.Fill
                    Catch ex As Exception
                    End Try
                Case Else
            End Select
        Catch ex As Exception
        End Try
    End Sub
End Class
