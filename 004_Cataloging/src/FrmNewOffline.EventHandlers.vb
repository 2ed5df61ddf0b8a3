' Handles the user actions of the offline cataloging form, where a MARC record is edited as grid
' rows of tag, two indicators and data. Rows are added, repeated, removed, reordered and checked
' here, and cells for control fields 006, 007 and 008 open their own editor dialogs. The text
' "b########" in txtBibID marks a record that has not been saved yet, and saving replaces it with
' the next free number taken from the files in the Offline folder. Handlers that read the grid
' call EndEdit first so that a cell still being edited is included. _oldTag carries a tag value
' from CellBeginEdit to CellEndEdit so a rejected tag can be put back.
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports BelsaVik
Partial Public NotInheritable Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Opens the leader editor on the current leader and writes back its result with spaces shown
    ''' as "#".
    ''' </summary>
    Private Sub txtLeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeader.Click
        Dim f As New FrmLeader
        f.getForm(txtLeader.Text)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLeader.Text = f.getValue.Replace(" ", "#")
            ' Mid is 1-based, so characters 7 and 8 are leader positions 06 and 07 (type of record
            ' and bibliographic level). FindString returns -1 when nothing matches, which clears
            ' the combo's selection.
            cmbLeader06.SelectedIndex = cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1))
            cmbLeader07.SelectedIndex = cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1))
        End If
    End Sub

    Private Sub btnAddTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTag.Click, cmiAddTag.Click
        Dim frmAdd As New FrmAddTag(mngFile.Data.BibIndicator)
        If frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Tags compare as strings, so "001" to "009" are control fields; they start empty and
            ' are filled through their own dialogs.
            Dim dataValue As String = If(frmAdd.TagID <= "009", "", frmAdd.Data)
            ' A data field without a leading subfield code is put under subfield a, so "Smith" is
            ' stored as the subfield code followed by "aSmith".
            If frmAdd.TagID > "009" AndAlso Not dataValue.StartsWith(_subfieldCode) Then dataValue = _subfieldCode + "a" + dataValue
            Me.AddTag(frmAdd.TagID, frmAdd.Indicator1, frmAdd.Indicator2, dataValue)

            dgvWorkSheet.EndEdit()
            ' Looks up the first row with the new tag after AddTag and simulates a click on column
            ' 3, so a control field's dialog or an indicator menu opens at once.
            Dim row As DataGridViewRow = (From r As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)() _
                          Where CStr(r.Cells(ColTag.Name).Value) = frmAdd.TagID).FirstOrDefault()
            If row IsNot Nothing Then
                dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows(row.Index).Cells(3)
                dgvWorkSheet_CellClick(dgvWorkSheet, New DataGridViewCellEventArgs(3, row.Index))
            End If

        End If
    End Sub

    ''' <summary>
    ''' A required tag can be removed only while at least one other row still holds that tag.
    ''' </summary>
    Private Sub btnRemTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemTag.Click, cmiRemTag.Click
        'check if delete require tag
        'If require tag show to user and not delete
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        Dim selTag As String = CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value)
        If _requireTags.Contains(selTag) Then
            Dim itemCount = (From r As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)() Where CStr(r.Cells(ColTag.Name).Value) = selTag).Count
            If itemCount = 1 Then
                MessageBox.Show("ไม่สามารถลบเขตข้อมูลนี้ได้ เนื่องจากเป็นเขตข้อมูลที่จำเป็น", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        dgvWorkSheet.Rows.Remove(dgvWorkSheet.CurrentRow)

    End Sub

    ''' <summary>
    ''' Adds a copy of the current row through AddTag. EndEdit commits pending typing first so the
    ''' copy has the latest values.
    ''' </summary>
    Private Sub btnRepTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepTag.Click, cmiRepTag.Click
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        dgvWorkSheet.EndEdit()

        Dim row As DataGridViewRow = dgvWorkSheet.CurrentRow
        AddTag(CStr(row.Cells(ColTag.Name).Value), CStr(row.Cells(ColInd1.Name).Value), _
                           CStr(row.Cells(ColInd2.Name).Value), CStr(row.Cells(ColData.Name).Value))
    End Sub

    ''' <summary>
    ''' Only the form is reset: the placeholder ID means the next save gets a new number, and the
    ''' template reloads the default rows.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("คุณต้องการลบระเบียนนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            txtBibID.Text = "b########"
            loadTemplate()
        End If
    End Sub

    ''' <summary>
    ''' New uses the first template in the template menu and goes through the same confirmation as
    ''' picking it by hand.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        cmsTemplate_ItemClicked(Nothing, New ToolStripItemClickedEventArgs(cmsTemplate.Items(0)))
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Both folders are created if they are missing, so GetFiles below never runs on a folder
        ' that does not exist.
        If Directory.Exists(My.Application.Info.DirectoryPath + "/Cataloging") = False Then Directory.CreateDirectory(My.Application.Info.DirectoryPath + "/Cataloging")
        If Directory.Exists(My.Application.Info.DirectoryPath + "/Cataloging/Offline") = False Then Directory.CreateDirectory(My.Application.Info.DirectoryPath + "/Cataloging/Offline")


        ' IDs are "b" plus eight digits, and the largest file name plus one gives the next. Files
        ' b00000007 and b00000012 make Max return "b00000012", which gives 12 and then
        ' "b00000013". Because the width is fixed, comparing them as strings gives the same order
        ' as comparing them as numbers.
        If txtBibID.Text = "b########" Then
            Dim files() As FileInfo
            Dim dir As DirectoryInfo
            dir = New DirectoryInfo(My.Application.Info.DirectoryPath + "/Cataloging/Offline")
            files = dir.GetFiles
            Dim maxid = (From f As FileInfo In files Select System.IO.Path.GetFileNameWithoutExtension(f.FullName)).Max
            ' Max over an empty list of strings returns Nothing, so an empty folder starts at
            ' b00000001.
            If maxid Is Nothing Then
                txtBibID.Text = "b00000001"
            Else
                maxid = maxid.Substring(1)
                txtBibID.Text = "b" & (CInt(maxid) + 1).ToString("00000000")
            End If
        End If

        ' Writes the record's ID into the data of the local-ID tag row before saving, so the saved
        ' MARC holds its own number.
        Dim row As DataGridViewRow = (From r In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)() _
                         Where CStr(r.Cells(ColTag.Name).Value) = _localtagid).FirstOrDefault()
        If row IsNot Nothing Then
            row.Cells(ColData.Name).Value = txtBibID.Text
        End If

        ' Loading.Show runs saveMarc with a progress caption and returns its error text. Blank
        ' text means success.
        Dim errs As String = Loading.Show(AddressOf saveMarc, "Save Bibliographic ...")
        If errs.Trim = "" Then
            Panel2.Visible = False
            MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Rebuilds the grid from the MARC text made from the current grid.
            loadWorkSheet(worksheet2Marc)
        Else
            Panel2.Visible = True
            dgvMistake.Rows.Clear()
            ' Each error is one line; the split is on LF, and the trailing CR of CRLF line ends is
            ' trimmed off before the line goes into the error grid.
            Dim msgs() As String = errs.Split(Microsoft.VisualBasic.vbLf)
            For Each line In msgs
                dgvMistake.Rows.Add(New Object() {line.Trim(vbCr)})
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the tag as it was before editing so CellEndEdit can restore it if the new tag is
    ''' rejected.
    ''' </summary>
    Private Sub dgvWorkSheet_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvWorkSheet.CellBeginEdit
        If e.ColumnIndex = 0 Then
            _oldTag = dgvWorkSheet.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        End If
    End Sub

    Private Sub dgvWorkSheet_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkSheet.CellEndEdit
        Dim row As DataGridViewRow = dgvWorkSheet.CurrentRow
        ' A row whose data cell has never been set is left alone.
        If row.Cells(ColData.Name).Value Is Nothing Then Exit Sub
        'Check valid Tag here
        If dgvWorkSheet.Columns(e.ColumnIndex).Name = ColTag.Name Then
            Dim TagID As String = CStr(row.Cells(ColTag.Name).Value)
            ' A tag must be numeric and exactly three characters long, for example "245". "24" or
            ' "2a5" is refused and the old tag is restored.
            If Not IsNumeric(TagID) Or Not Len(TagID) = 3 Then
                MessageBox.Show("เขตข้อมูลต้องเป็นตัวเลขเท่านั้น", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                row.Cells(ColTag.Name).Value = _oldTag
                Exit Sub
            End If

            ' These checks run in order and stop at the first one that fails: a non-repeatable tag
            ' already used on another row, a second 1xx main entry, then 130 and 240 being used
            ' together. Each failure restores _oldTag.
            If isContainTag(TagID, dgvWorkSheet.CurrentRow.Index) AndAlso Not isRepeatableTag(TagID) Then
                MessageBox.Show(getMessage("เขตข้อมูล {0} ไม่สามารถซ้ำได้", TagID), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                row.Cells(ColTag.Name).Value = _oldTag
                Exit Sub
            ElseIf Mid(TagID, 1, 1) = "1" AndAlso isMainEntryRepeat() Then
                MessageBox.Show("ไม่อนุญาตให้เขตข้อมูล 1xx มีมากกว่าหนึ่งได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                row.Cells(ColTag.Name).Value = _oldTag
                Exit Sub
            ElseIf (TagID = "130" Or TagID = "240") AndAlso isSeriesRepeat() Then
                MessageBox.Show("เขตข้อมูล 130 และ 240 มีได้ อย่างใดอย่างหนึ่ง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                row.Cells(ColTag.Name).Value = _oldTag
                Exit Sub
            End If
        End If


        ' Same rule as when adding a tag: data-field content without a leading subfield code goes
        ' under subfield a.
        If CStr(row.Cells(ColTag.Name).Value) > "009" AndAlso Not CStr(row.Cells(ColData.Name).Value).StartsWith(_subfieldCode) Then
            row.Cells(ColData.Name).Value = _subfieldCode & "a" & CStr(row.Cells(ColData.Name).Value)
        End If

        ' Verify checks the row. It is the last step, so a failed result only ends the handler.
        If Not Verify(CStr(row.Cells(ColTag.Name).Value), _
                    CStr(row.Cells(ColInd1.Name).Value), _
                    CStr(row.Cells(ColInd2.Name).Value), _
                    CStr(row.Cells(ColData.Name).Value)) Then Exit Sub

    End Sub

    Private Sub dgvWorkSheet_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkSheet.CellClick
        ' Clicks on headers (index -1) and on rows without a tag are ignored.
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 OrElse dgvWorkSheet.Rows(e.RowIndex).Cells(ColTag.Name).Value Is Nothing Then Exit Sub

        ' The material type comes from leader positions 06 and 07 and tells each fixed-field
        ' dialog which layout to show.
        Dim mtyp As MatType = GlobalFunction.getMatType(Mid(txtLeader.Text, 7, 1), Mid(txtLeader.Text, 8, 1))
        Dim row As DataGridViewRow = dgvWorkSheet.Rows(e.RowIndex)

        Select Case CStr(row.Cells(ColTag.Name).Value)
            Case "006"
                Dim vl As String = CStr(row.Cells(ColData.Name).Value)
                ' An empty 006 is prefilled from 008 characters 19 to 35 (008/18-34), the
                ' material-specific part that 006 repeats.
                If vl = "" Then
                    Dim rw As DataGridViewRow = (From r As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)() Where CStr(r.Cells(ColTag.Name).Value) = "008").FirstOrDefault()
                    If rw IsNot Nothing Then
                        vl = Mid(CStr(rw.Cells(ColData.Name).Value), 19, 17)
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                Dim f006 As New Frm006
                f006.getForm(vl, mtyp)
                Me.Cursor = Cursors.Default
                If f006.ShowDialog = Windows.Forms.DialogResult.OK Then
                    row.Cells("ColData").Value = f006.getValue
                    dgvWorkSheet.RefreshEdit()
                End If

            Case "007"
                Me.Cursor = Cursors.WaitCursor
                Dim f007 As New Frm007
                f007.getForm(CStr(row.Cells("ColData").Value), mtyp)
                Me.Cursor = Cursors.Default
                If f007.ShowDialog = Windows.Forms.DialogResult.OK Then
                    row.Cells("ColData").Value = f007.getValue
                    dgvWorkSheet.RefreshEdit()
                End If

            Case "008"
                Me.Cursor = Cursors.WaitCursor
                Dim f008 As New Frm008
                f008.getForm(CStr(row.Cells("ColData").Value), mtyp)
                Me.Cursor = Cursors.Default
                If f008.ShowDialog = Windows.Forms.DialogResult.OK Then
                    row.Cells("ColData").Value = f008.getValue
                    dgvWorkSheet.RefreshEdit()
                End If
        End Select

        ' Control fields have no indicators, so the indicator menus below apply only to tags above
        ' "009".
        If CStr(row.Cells(ColTag.Name).Value) <= "009" Then Exit Sub

        Select Case dgvWorkSheet.Columns(e.ColumnIndex).Name
            Case ColInd1.Name
                ' Unlocks the cell while the menu is being built. The chosen item's first
                ' character, its code, is written into the current cell.
                row.Cells(ColInd1.Name).ReadOnly = False
                'Change Indicator1 code to text and show popup menu
                AddHandler mnuInd.ItemClicked, Sub(s1 As Object, e1 As ToolStripItemClickedEventArgs)
                                                   dgvWorkSheet.CurrentCell.Value = Mid(e1.ClickedItem.Text, 1, 1)
                                               End Sub
                mnuInd.Items.Clear()

                ' "# Undefined" is offered when no indicator entry for this tag has the cell's
                ' current value as its code.
                If Not (From x In mngFile.Data.BibIndicator Where x.TagID = CStr(row.Cells(ColTag.Name).Value) AndAlso x.IndicatorCode = CStr(row.Cells(ColInd1.Name).Value)).Any Then
                    mnuInd.Items.Add("# Undefined")
                End If
                ' Lists the codes defined for the first indicator of this tag as "code
                ' description", so Mid(…,1,1) of the clicked text gives back the code.
                For Each ix In From r In mngFile.Data.BibIndicator Where r.TagID = CStr(row.Cells(ColTag.Name).Value) AndAlso r.Position = 1
                    mnuInd.Items.Add(ix.IndicatorCode & " " & ix.Description)
                Next

                mnuInd.Show(dgvWorkSheet, FixedFieldGrid.belowCell(dgvWorkSheet))
                row.Cells(ColInd1.Name).ReadOnly = True

            Case ColInd2.Name
                ' Same as the first indicator, but the codes come from position 2 entries.
                row.Cells(ColInd2.Name).ReadOnly = False
                'Change Indicator2 code to text and show popup menu
                AddHandler mnuInd.ItemClicked, Sub(s1 As Object, e1 As ToolStripItemClickedEventArgs)
                                                   dgvWorkSheet.CurrentCell.Value = Mid(e1.ClickedItem.Text, 1, 1)
                                               End Sub
                mnuInd.Items.Clear()
                If Not (From x In mngFile.Data.BibIndicator Where x.TagID = CStr(row.Cells(ColTag.Name).Value) AndAlso x.IndicatorCode = CStr(row.Cells(ColInd2.Name).Value)).Any Then
                    mnuInd.Items.Add("# Undefined")
                End If
                For Each ix In From r In mngFile.Data.BibIndicator Where r.TagID = CStr(row.Cells(ColTag.Name).Value) AndAlso r.Position = 2
                    mnuInd.Items.Add(ix.IndicatorCode & " " & ix.Description)
                Next

                mnuInd.Show(dgvWorkSheet, FixedFieldGrid.belowCell(dgvWorkSheet))
                row.Cells(ColInd2.Name).ReadOnly = True
        End Select
    End Sub

    Private Sub dgvWorkSheet_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvWorkSheet.EditingControlShowing
        ' Indicators are never typed; they are set only from the menu. For control fields the tag
        ' and data are locked too, because their dialogs edit them.
        Dim tx As DataGridViewTextBoxEditingControl = TryCast(e.Control, System.Windows.Forms.DataGridViewTextBoxEditingControl)
        tx.ReadOnly = False

        Select Case dgvWorkSheet.Columns(dgvWorkSheet.CurrentCell.ColumnIndex).Name
            Case ColInd1.Name, ColInd2.Name
                tx.ReadOnly = True
            Case ColTag.Name, ColData.Name
                If CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value) <= "009" Then
                    tx.ReadOnly = True
                End If
        End Select

        ' mpos tracks the caret position in the editing box after each key release and mouse
        ' click.
        AddHandler tx.KeyUp, Sub(s1 As Object, e1 As System.Windows.Forms.KeyEventArgs)
                                 mpos = CType(s1, TextBox).SelectionStart
                             End Sub
        AddHandler tx.MouseClick, Sub(s1 As Object, e1 As System.Windows.Forms.MouseEventArgs)
                                      mpos = CType(s1, TextBox).SelectionStart
                                  End Sub
        tx = Nothing
    End Sub

    ''' <summary>
    ''' A right-click moves the current cell to the clicked cell, so context-menu commands such as
    ''' add, remove and repeat act on the clicked row.
    ''' </summary>
    Private Sub dgvWorkSheet_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvWorkSheet.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dgvWorkSheet.HitTest(e.X, e.Y)

            If hti.Type = DataGridViewHitTestType.Cell Then
                dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows(hti.RowIndex).Cells(hti.ColumnIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the worksheet with the MARC text chosen in the import dialog.
    ''' </summary>
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        Dim opn As New FrmImpOffline(True)
        If opn.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim marc As String = opn.getMarc
            loadWorkSheet(marc)
        End If
    End Sub

    ''' <summary>
    ''' Builds plain text with one line per field, such as "245 10 " followed by the data. The local
    ''' ID, 003, 005 and 008 are left out, and blank indicators become spaces.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim marc As String = ""
        Dim tag As String = ""
        Dim ind1 As String = ""
        Dim ind2 As String = ""
        Dim data As String = ""
        dgvWorkSheet.EndEdit()
        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            Dim item As String = CStr(row.Cells("ColTag").Value)
            If item <> _localtagid AndAlso item <> "003" AndAlso item <> "005" AndAlso item <> "008" Then
                tag = CStr(row.Cells("ColTag").Value).Trim
                ind1 = CStr(row.Cells("ColInd1").Value)
                ind2 = CStr(row.Cells("ColInd2").Value)
                data = CStr(row.Cells("ColData").Value).Trim
                ' Skips rows whose tag is not three characters and rows whose data starts with the
                ' subfield code but is shorter than three characters.
                If tag.Length <> 3 OrElse (data.StartsWith(_subfieldCode) AndAlso data.Length < 3) Then
                    Continue For
                End If
                If ind1 = "" Then ind1 = " "
                If ind2 = "" Then ind2 = " "
                marc &= tag & " " & ind1 & ind2 & " " & data & vbCrLf
            End If
        Next

        ' Clipboard.SetText throws on an empty string, so nothing is copied when no rows
        ' qualified.
        If marc = "" Then Exit Sub
        ' Clipboard access can fail while another process holds the clipboard, so errors are shown
        ' as a warning rather than thrown.
        Try
            Clipboard.SetText(marc)
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถคัดลอกระเบียนได้ vbCrLf เนื่องจาก : {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        pasteContent()
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        Dim config As New FrmPasteConfig
        config.ShowDialog()
    End Sub

    Private Sub cmsTemplate_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsTemplate.ItemClicked
        ' Asks before replacing only when the record is unsaved and the grid has rows. The menu
        ' item's Tag holds the template number as an integer.
        If txtBibID.Text = "b########" AndAlso Me.dgvWorkSheet.Rows.Count > 0 Then
            If MessageBox.Show("คุณต้องการสร้างระเบียนใหม่แทนที่ระเบียนปัจจุบัน ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        ' The new record takes a new ID when it is saved, as after Delete; the saved one keeps its file.
        txtBibID.Text = "b########"
        getInitialTemplate(CInt(e.ClickedItem.Tag))
        loadTemplate()
    End Sub

    Private Sub btnSaveMarc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveMarc.Click
        ' Commits the cell being edited so worksheet2Marc sees it.
        dgvWorkSheet.EndEdit()
        Dim dialog1 As New Windows.Forms.SaveFileDialog()

        dialog1.RestoreDirectory = True
        dialog1.SupportMultiDottedExtensions = True
        dialog1.FileName = "Marc"
        dialog1.DefaultExt = "mrc"
        dialog1.Filter = "MARC files|*.mrc"

        If dialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        Try
            Dim marc As String = worksheet2Marc()
            ' Overwrites the chosen file with the MARC text in UTF-8 (append is False).
            Dim file As New System.IO.StreamWriter(dialog1.FileName, False, System.Text.Encoding.UTF8)
            file.WriteLine(marc)
            file.Close()

        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถบันทึกระเบียนเป็นแฟ้มข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' A row moves up only past a row with the same tag, so fields stay grouped by tag. A blank row
    ''' is inserted above the pair, which pushes the current row to index + 1. Its values are copied
    ''' into the blank row and it is removed. For 650 rows at 4 and 5 with row 5 current, the insert
    ''' goes at 4, row 6 is copied into it and row 6 is deleted, so the two rows swap.
    ''' </summary>
    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        If dgvWorkSheet.CurrentRow Is Nothing OrElse dgvWorkSheet.CurrentRow.Index = 0 Then Exit Sub
        Dim index As Integer = dgvWorkSheet.CurrentRow.Index

        If CStr(dgvWorkSheet.Rows(index).Cells(ColTag.Name).Value) = CStr(dgvWorkSheet.Rows(index - 1).Cells(ColTag.Name).Value) Then
            dgvWorkSheet.Rows.Insert(index - 1, 1)
            For i As Integer = 0 To dgvWorkSheet.Columns.Count - 1
                dgvWorkSheet.Rows(index - 1).Cells(i).Value = dgvWorkSheet.Rows(index + 1).Cells(i).Value
            Next
            dgvWorkSheet.Rows.RemoveAt(index + 1)
            ' Keeps the same column selected on the moved row.
            dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows(index - 1).Cells(dgvWorkSheet.CurrentCell.ColumnIndex)
        End If
    End Sub

End Class
