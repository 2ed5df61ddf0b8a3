' Menu and grid event handlers for the MARC editor form, all working on the dgvWorkSheet grid,
' whose rows hold a tag, two indicators, data, an authority value and a line number. A downloaded
' union-catalog record either opens in a new editor window or is merged into the current grid. The
' copy handler writes the grid to the clipboard as text, and the tag commands insert, repeat,
' remove or reorder rows relative to the current row. The handlers for the editing textbox store
' the caret position in mpos, which the symbol-insert command reads later, and CellEndEdit passes
' edited tags and data to verify. Repeatable-tag rules come from mngfile.Data, and required tags
' come from requireTags.
Imports System.Text.RegularExpressions
Imports BelsaVik

Partial Public NotInheritable Class FrmMarcEditor
    Inherits _inheritForm
    Implements ItfMarcEditor

    ''' <summary>
    ''' Merge works on the marc argument. A tag is taken from it only if the grid lacks that tag or
    ''' the tag is repeatable, and the grid is re-sorted afterwards.
    ''' </summary>
    Private Sub mnuEditor_MenuUnionDownLoad(ByVal marc As String) Handles mnuEditor.MenuUnionDownLoad
        Dim tmpForm As New FrmViewUC(marc)
        If tmpForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Select Case tmpForm.getNewOrReplace
                Case NewOrReplace.New
                    Dim child As New FrmMarcEditor(RecordSource.FromNewTag)
                    child.getForm(System.Text.Encoding.UTF8.GetBytes(tmpForm.getMARC), OpenBibMode.FromUnionCatalog)
                    child.MdiParent = PublicVar.MainForm
                    child.WindowState = FormWindowState.Maximized
                    child.Show()
                    child.BringToFront()
                Case NewOrReplace.Merge

                    ' Tag IDs flagged Repeatable in the bibliographic tag table. These may be
                    ' added even when the grid already has them.
                    Dim exTag = (From t In mngfile.Data.BibTag Where t.Repeatable Select t.TagID).ToList

                    Dim tagList = (From r As DataGridViewRow _
                                   In dgvWorkSheet.Rows _
                                   Select CStr(r.Cells(ColTag.Name).Value)).Distinct.ToList

                    ' The leader is dropped so that it is never added as a row.
                    Dim wc As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(marc)
                    wc.Remove("leader")
                    For Each tmpPair In wc
                        ' For example, if the grid already has 245 and 245 is not repeatable, the
                        ' downloaded 245 is skipped. A repeatable 650 is appended even when one is
                        ' already present.
                        If (Not tagList.Contains(tmpPair.Key)) OrElse (tagList.Contains(tmpPair.Key) AndAlso exTag.Contains(tmpPair.Key)) Then
                            Dim iLine As Integer = dgvWorkSheet.Rows.Count + 1
                            For Each tmpSubTag In tmpPair.Value
                                ' Removes the field terminator (0x1E) so that only subfield
                                ' delimiters remain.
                                Dim subTmp As String = tmpSubTag.Replace(ChrW(30), "")
                                ' The value after a delimiter followed by "_" is the authority
                                ' link. It runs up to the next control character, is cut out of
                                ' the data and is passed separately as auth.
                                Dim auth = Regex.Match(subTmp, "(?<=\x1F[_])[^\p{C}]+").ToString
                                If auth <> "" Then subTmp = Regex.Replace(subTmp, ("\x1F_" & Regex.Escape(auth)), "")
                                ' The remaining delimiters (0x1F) become the configured display
                                ' subfield code, the form the grid shows.
                                subTmp = subTmp.Replace(ChrW(31), Library.LibConfig.SubfieldCode)
                                Dim i1, i2 As String
                                ' Ordinal string comparison: tags up to "009" are control fields
                                ' with no indicators. For other tags the first two characters are
                                ' indicators, so "10" followed by the subfields gives i1 "1", i2
                                ' "0" and the rest as data.
                                If Not tmpPair.Key > "009" Then
                                    i1 = ""
                                    i2 = ""
                                Else
                                    i1 = Mid$(subTmp, 1, 1)
                                    i2 = Mid$(subTmp, 2, 1)
                                    subTmp = Mid$(subTmp, 3)
                                End If
                                iLine += 1
                                performAddTag(tmpPair.Key, i1, i2, subTmp.Trim, auth.Trim, iLine)
                            Next
                        End If
                    Next
                    ' Sorts by tag and then line number, so merged rows fall in among existing
                    ' rows with the same tag.
                    dgvWorkSheet.Sort(New TagCompare(New TagCompare.ColumnType() {New TagCompare.ColumnType(ColTag.Name, True), New TagCompare.ColumnType(ColLine.Name, True)}.ToList))
            End Select
        End If
    End Sub

    Private Sub mnuEditor_MenuCopyRecord() Handles mnuEditor.MenuCopyRecord
        ' Commits a pending cell edit so that the text being typed is included.
        dgvWorkSheet.EndEdit()

        Dim strCopy As String = ""
        For Each r As DataGridViewRow In dgvWorkSheet.Rows
            Dim tmpTag As String = CStr(r.Cells(ColTag.Name).Value)
            ' Skips the local tag, 003, 005 and 008.
            If Not (tmpTag <> Library.LibConfig.LocalTagID AndAlso tmpTag <> "003" AndAlso tmpTag <> "005") OrElse tmpTag = "008" Then
                Continue For
            End If

            Dim sTag, sInd1, sInd2, sData As String
            sTag = CStr(r.Cells(ColTag.Name).Value).Trim
            sData = CStr(r.Cells(ColData.Name).Value).Trim
            ' Skips tags that are not three characters long, and fields whose data is blank once
            ' every subfield code plus its digit or lowercase letter is removed.
            If sTag.Length <> 3 OrElse Regex.Replace(sData, "\" & Library.LibConfig.SubfieldCode & "[0-9a-z]", "").Trim = "" Then Continue For

            If Not sTag > "009" Then
                sInd1 = ""
                sInd2 = ""
            Else
                ' A space is appended before taking the first character, so an empty indicator is
                ' copied as a blank.
                sInd1 = CStr((CStr(r.Cells(ColInd1.Name).Value) & " ").First)
                sInd2 = CStr((CStr(r.Cells(ColInd2.Name).Value) & " ").First)
            End If

            ' One line per field in the form "tag, space, two indicators, space, data". A control
            ' field gets two spaces between tag and data.
            strCopy &= sTag & " " & sInd1 & sInd2 & " " & sData & vbCrLf
        Next

        Try
            ' Any failure here, including SetText rejecting an empty string when every row was
            ' skipped, shows the exception text in a warning.
            Clipboard.SetText(strCopy)
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถคัดลอกระเบียนได้ vbCrLf เนื่องจาก : {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub mnuEditor_MenuPasteRecord() Handles mnuEditor.MenuPasteRecord
        pasteContent()
    End Sub

    Private Sub mnuEditor_MenuMediaUpload() Handles mnuEditor.MenuMediaUpload
        ' Each link string returned by the upload dialog becomes an 856 field with blank
        ' indicators.
        Dim tmpForm As New FrmUpLink(tmpFolder)
        If tmpForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each f In tmpForm.getLinkTags
                performAddTag("856", " ", " ", f, "", dgvWorkSheet.RowCount)
            Next
        End If
    End Sub

    Private Sub mnuEditor_MenuTagInsert() Handles mnuEditor.MenuTagInsert
        Dim tmpForm As New FrmAddTag(mngfile.Data.BibIndicator)
        If tmpForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Authority tags and control fields are added empty, and their data cell is then
            ' clicked in code. This picks the row just added with that tag.
            If GlobalVar.AuthorityTag.Contains(tmpForm.TagID) OrElse Not tmpForm.TagID > "009" Then
                ' Snapshot of the existing rows, so that the row AddTag creates can be told apart
                ' from earlier rows with the same tag.
                Dim oldRows As List(Of DataGridViewRow) = dgvWorkSheet.Rows.Cast(Of DataGridViewRow).ToList
                AddTag(tmpForm.TagID, tmpForm.Indicator1, tmpForm.Indicator2, "", "", dgvWorkSheet.Rows.Count)
                Dim row As DataGridViewRow = (From r As DataGridViewRow In dgvWorkSheet.Rows Where CStr(r.Cells(ColTag.Name).Value) = tmpForm.TagID AndAlso Not oldRows.Contains(r)).FirstOrDefault
                If row IsNot Nothing Then
                    ' Made current as a click would (the handler ends by selecting the current row).
                    dgvWorkSheet.CurrentCell = row.Cells(ColData.Index)
                    dgvWorkSheet_CellClick(dgvWorkSheet, New DataGridViewCellEventArgs(ColData.Index, row.Index))
                End If
            Else
                ' Other tags are added with the data typed in the dialog and no authority value.
                AddTag(tmpForm.TagID, tmpForm.Indicator1, tmpForm.Indicator2, tmpForm.Data, "", dgvWorkSheet.Rows.Count)
            End If
        End If
    End Sub

    Private Sub mnuEditor_MenuTagRemove() Handles mnuEditor.MenuTagRemove
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        Dim tag As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value)
        ' Blocks the delete only when this is the last row carrying a required tag. If the tag
        ' appears twice, one copy may be removed.
        If requireTags.Contains(tag) AndAlso (From r As DataGridViewRow In dgvWorkSheet.Rows Where CStr(r.Cells(ColTag.Name).Value) = tag).Count = 1 Then
            MessageBox.Show(getMessage("ไม่สามารถลบเขตข้อมูล ""{0}"" ได้ เนื่องจากเป็นเขตข้อมูลบังคับ", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dgvWorkSheet.Rows.Remove(dgvWorkSheet.CurrentRow)
    End Sub

    Private Sub mnuEditor_MenuTagRepeat() Handles mnuEditor.MenuTagRepeat
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        ' Commits the edit so that the repeated row copies the current text.
        dgvWorkSheet.EndEdit()
        With dgvWorkSheet.CurrentRow
            AddTag(CStr(.Cells(ColTag.Name).Value), CStr(.Cells(ColInd1.Name).Value), CStr(.Cells(ColInd2.Name).Value), CStr(.Cells(ColData.Name).Value), CStr(.Cells(ColAuth.Name).Value), dgvWorkSheet.RowCount)
        End With
    End Sub

    Private Sub mnuEditor_MenuMoveUp() Handles mnuEditor.MenuMoveUp
        If dgvWorkSheet.CurrentRow Is Nothing OrElse dgvWorkSheet.CurrentRow.Index = 0 Then Exit Sub
        Dim pos As Integer = dgvWorkSheet.CurrentRow.Index
        ' Moves a row only within a run of rows with the same tag. With pos 5, a blank row is
        ' inserted at 4, which pushes the current row to 6. Row 6 is copied into row 4, row 6 is
        ' removed, and the cursor follows the row to 4.
        If CStr(dgvWorkSheet.Rows(pos).Cells(ColTag.Name).Value) = CStr(dgvWorkSheet.Rows(pos - 1).Cells(ColTag.Name).Value) Then
            dgvWorkSheet.Rows.Insert(pos - 1, 1)
            For i As Integer = 0 To dgvWorkSheet.Columns.Count - 1
                dgvWorkSheet.Rows(pos - 1).Cells(i).Value = dgvWorkSheet.Rows(pos + 1).Cells(i).Value
            Next
            dgvWorkSheet.Rows.RemoveAt(pos + 1)
            dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows(pos - 1).Cells(dgvWorkSheet.CurrentCell.ColumnIndex)
        End If
    End Sub

    Private Sub mnuEditor_MenuMoveDown() Handles mnuEditor.MenuMoveDown
        If dgvWorkSheet.CurrentRow Is Nothing OrElse dgvWorkSheet.CurrentRow.Index = dgvWorkSheet.Rows.Count - 1 Then Exit Sub
        Dim pos As Integer = dgvWorkSheet.CurrentRow.Index
        ' Moves a row only within a run of rows with the same tag. With pos 5, a blank row is
        ' inserted at 7 after the next row, and row 5 is copied into it. Removing row 5 leaves the
        ' copy at 6, where the cursor goes.
        If CStr(dgvWorkSheet.Rows(pos).Cells(ColTag.Name).Value) = CStr(dgvWorkSheet.Rows(pos + 1).Cells(ColTag.Name).Value) Then
            dgvWorkSheet.Rows.Insert(pos + 2, 1)
            For i As Integer = 0 To dgvWorkSheet.Columns.Count - 1
                dgvWorkSheet.Rows(pos + 2).Cells(i).Value = dgvWorkSheet.Rows(pos).Cells(i).Value
            Next
            dgvWorkSheet.Rows.RemoveAt(pos)
            dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows(pos + 1).Cells(dgvWorkSheet.CurrentCell.ColumnIndex)
        End If
    End Sub

    Private Sub mnuEditor_MenuInsertSymbol(ByVal symbol As String) Handles mnuEditor.MenuInsertSymbol
        ' Works only in the data column. The editor is opened, the caret is restored to mpos, and
        ' the symbol is typed there as keystrokes.
        If dgvWorkSheet.CurrentRow Is Nothing OrElse dgvWorkSheet.CurrentCell.ColumnIndex <> ColData.Index Then Exit Sub
        dgvWorkSheet.BeginEdit(False)
        TryCast(dgvWorkSheet.EditingControl, DataGridViewTextBoxEditingControl).SelectionStart = mpos
        System.Windows.Forms.SendKeys.Send(symbol)
    End Sub

    Private Sub mnuEditor_MenuOpenDraftFile(ByVal recordList As List(Of String)) Handles mnuEditor.MenuOpenDraftFile
        ' Passes the draft's records to selectMARC with the flag set to True.
        selectMARC(recordList, True)
    End Sub

    Private Sub dgvWorkSheet_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvWorkSheet.EditingControlShowing
        Dim tmpTextbox As DataGridViewTextBoxEditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        ' Read-only is reset first because the grid reuses one editing textbox across cells.
        ' Indicator cells are never typed into, and the tag and data of a control field (tag up to
        ' "009") are locked.
        tmpTextbox.ReadOnly = False
        Select Case dgvWorkSheet.Columns(dgvWorkSheet.CurrentCell.ColumnIndex).Name
            Case ColInd1.Name, ColInd2.Name
                tmpTextbox.ReadOnly = True
            Case ColTag.Name, ColData.Name
                If Not CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value) > "009" Then
                    tmpTextbox.ReadOnly = True
                End If
        End Select

        ' Removing the handlers before adding them keeps a single subscription on the reused
        ' textbox. Without this, each edit session would add another copy of each handler.
        RemoveHandler tmpTextbox.KeyUp, AddressOf editingTextbox_KeyUp
        RemoveHandler tmpTextbox.MouseClick, AddressOf editingTextbox_MouseClick
        AddHandler tmpTextbox.KeyUp, AddressOf editingTextbox_KeyUp
        AddHandler tmpTextbox.MouseClick, AddressOf editingTextbox_MouseClick

        tmpTextbox = Nothing
    End Sub

    Private Sub editingTextbox_KeyUp(ByVal s1 As Object, ByVal e1 As KeyEventArgs)
        ' Saves the caret position after each key, for the symbol-insert command.
        mpos = CType(s1, Windows.Forms.TextBox).SelectionStart
    End Sub

    Private Sub editingTextbox_MouseClick(ByVal s1 As Object, ByVal e1 As MouseEventArgs)
        ' Saves the caret position after each click, for the symbol-insert command.
        mpos = CType(s1, Windows.Forms.TextBox).SelectionStart
    End Sub

    Private Sub dgvWorkSheet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkSheet.CellEndEdit
        Select Case e.ColumnIndex
            Case ColTag.Index
                Dim tag As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value)
                Dim err As String
                ' A tag edit is checked by verify.ip using the row's line number and three
                ' callbacks. Any non-empty result is shown as a warning, and the edited value
                ' stays in the cell.
                err = verify.ip(tag, CInt(dgvWorkSheet.CurrentRow.Cells(ColLine.Name).Value), AddressOf CheckExistTag, AddressOf CheckMainEntry, AddressOf CheckSeries)
                If err <> "" Then
                    MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                End If
            Case ColData.Index
                Dim tag As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value)
                Dim i1 As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColInd1.Name).Value)
                Dim i2 As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColInd2.Name).Value)
                Dim data As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColData.Name).Value)

                ' A data edit is checked against the row's tag and indicators. Errors are only
                ' reported, never reverted.
                Dim err As String = verify.VerifyData(tag, i1, i2, data)
                If err <> "" Then
                    MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                End If
            Case Else
        End Select
    End Sub

    Private Sub dgvWorkSheet_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgvWorkSheet.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim i As Windows.Forms.DataGridView.HitTestInfo = dgvWorkSheet.HitTest(e.X, e.Y)
            If i.Type = DataGridViewHitTestType.Cell Then
                ' A right-click on a cell makes it current, so menu commands that act on
                ' CurrentRow use the clicked row.
                dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows(i.RowIndex).Cells(i.ColumnIndex)
            End If
        End If
    End Sub

    Private Sub dgvWorkSheet_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkSheet.CellDoubleClick
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        dgvWorkSheet.EndEdit()
        If CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value) = "856" Then
            Dim s As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColData.Name).Value)
            ' The display text is converted back to MARC delimiters, and subfield u is read up to
            ' the first control character.
            s = GlobalFunction.Disp2Marc(s)
            s = Regex.Match(s, "(?<=\x1F[u])[^\p{C}]+").ToString
            Dim link As Uri = Nothing
            ' Opens the link only when it parses as an absolute http, https or ftp URI. Other
            ' schemes, relative paths and an empty subfield u are ignored.
            If s <> "" AndAlso Uri.TryCreate(s.Trim, UriKind.Absolute, link) AndAlso _
               (link.Scheme = Uri.UriSchemeHttp OrElse link.Scheme = Uri.UriSchemeHttps OrElse link.Scheme = Uri.UriSchemeFtp) Then
                Process.Start(link.AbsoluteUri)
            End If
        End If
    End Sub

End Class
