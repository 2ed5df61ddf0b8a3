' Handles the add, delete, confirm and cancel buttons and the language combo box of the non-MARC
' cataloging form. Each add button opens an input dialog and appends one row to the matching grid.
' Subjects instead come from a linking form that is loaded by reflection from a separate Authority
' executable. Each delete button removes the ticked rows of its grid after the user confirms. The
' confirm button converts marcDict to MARC only after saveNonMarc reports success. The language
' combo box takes its preset value from field 008 of the same dictionary.
Imports System.IO
Imports BelsaVik
Imports BelsaVik.Library

Partial Public NotInheritable Class FrmNonMarc
    Inherits BelsaVik._inheritForm

#Region "NonmarcEvent"

    ''' <summary>
    ''' Shared handler for the add buttons. It has no Handles clause, so it dispatches on the
    ''' sender's Name. The sender must be a ToolStripButton, and a name that matches no case does
    ''' nothing.
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As EventArgs)
        Select Case CType(sender, ToolStripButton).Name
            Case tsbAtAdd.Name
                ' Every FrmInputBox case reads its results by position from getResultControl, in
                ' the order the fields were added. If a field is inserted or reordered, the Item
                ' indices below must change with it.
                Dim frm As New FrmInputBox(tabAuthor.Text, "")
                frm.addComboBox(dgvAuthor.Columns(ColAtType.Name).HeaderText, "", authorType.Values.ToList)
                frm.addTextBox(dgvAuthor.Columns(ColAtName.Name).HeaderText, "", True, AddressOf requireValue, False)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dgvAuthor.Rows.Add(1)
                    With dgvAuthor.Rows(dgvAuthor.Rows.Count - 1)
                        ' Values are trimmed before storing, so padding typed in the dialog never
                        ' reaches the grid.
                        .Cells(ColAtType.Name).Value = frm.getResultControl.Item(0).Text.Trim
                        .Cells(ColAtName.Name).Value = frm.getResultControl.Item(1).Text.Trim
                        ' The summary cell gets a literal format template with one placeholder per
                        ' entered field. No value is substituted into it in this file.
                        .Cells(ColAtAll.Name).Value = "  {0}"
                    End With
                End If

            Case tsbStAdd.Name
                Dim frm As New FrmInputBox(tabSubtitle.Text, "")
                frm.Width = 500
                frm.addTextBoxMultiLine(dgvSubTitle.Columns(ColStName.Name).HeaderText, "", True, AddressOf requireValue, 45)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dgvSubTitle.Rows.Add(1)
                    With dgvSubTitle.Rows(dgvSubTitle.Rows.Count - 1)
                        .Cells(ColStName.Name).Value = frm.getResultControl.Item(0).Text.Trim

                        .Cells(ColStAll.Name).Value = "  {0}"
                    End With
                End If

            Case tsbIsAdd.Name
                Dim frm As New FrmInputBox(tabISBN.Text, "")
                frm.addComboBox(dgvISBN.Columns(ColIsType.Name).HeaderText, "", isnType.Values.ToList())
                frm.addTextBox(dgvISBN.Columns(ColIsName.Name).HeaderText, "", True, AddressOf requireValue, False)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dgvISBN.Rows.Add(1)
                    With dgvISBN.Rows(dgvISBN.Rows.Count - 1)
                        .Cells(ColIsType.Name).Value = frm.getResultControl.Item(0).Text.Trim
                        .Cells(ColIsName.Name).Value = frm.getResultControl.Item(1).Text.Trim
                        .Cells(ColIsAll.Name).Value = "  {0}"
                    End With
                End If
            Case tsbPbAdd.Name
                Dim frm As New FrmInputBox(tabPublication.Text, "")
                ' All three publication fields are optional (no validator), unlike the required
                ' fields in the author, subtitle, ISBN, edition and note cases.
                frm.addTextBox(dgvPublication.Columns(ColPbName.Name).HeaderText, "", False, Nothing, False)
                frm.addTextBox(dgvPublication.Columns(ColPbPublisher.Name).HeaderText, "", False, Nothing, False)
                frm.addTextBox(dgvPublication.Columns(ColPbYear.Name).HeaderText, "", False, Nothing, False)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The & operator binds tighter than =, so the three trimmed values are joined
                    ' and compared once. A row is added only if at least one field has text. If
                    ' all three are blank, the handler returns and the grid is unchanged.
                    If frm.getResultControl.Item(0).Text.Trim & frm.getResultControl.Item(1).Text.Trim & frm.getResultControl.Item(2).Text.Trim = "" Then
                        Return
                    End If
                    dgvPublication.Rows.Add(1)
                    With dgvPublication.Rows(dgvPublication.Rows.Count - 1)
                        .Cells(ColPbName.Name).Value = frm.getResultControl.Item(0).Text.Trim
                        .Cells(ColPbPublisher.Name).Value = frm.getResultControl.Item(1).Text.Trim
                        .Cells(ColPbYear.Name).Value = frm.getResultControl.Item(2).Text.Trim
                        .Cells(ColPbAll.Name).Value = "  {0} {1} {2}"
                    End With
                End If
            Case tsbEdAdd.Name
                Dim frm As New FrmInputBox(tabEdition.Text, "")
                frm.addTextBox(dgvEdition.Columns(ColEdName.Name).HeaderText, "", True, AddressOf requireValue, False)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dgvEdition.Rows.Add(1)
                    With dgvEdition.Rows(dgvEdition.Rows.Count - 1)
                        ' Only the first character of the untrimmed input is tested. For example,
                        ' "2" gets the fixed Thai prefix and becomes prefix + "2", while " 2" with
                        ' a leading space is not numeric at position 1 and is stored as "2"
                        ' without the prefix.
                        If IsNumeric(Mid(frm.getResultControl.Item(0).Text, 1, 1)) Then
                            .Cells(ColEdName.Name).Value = "พิมพ์ครั้งที่ " & frm.getResultControl.Item(0).Text.Trim
                        Else
                            .Cells(ColEdName.Name).Value = frm.getResultControl.Item(0).Text.Trim
                        End If
                        .Cells(ColEdAll.Name).Value = "  {0}"
                    End With
                End If
            Case tsbSjAdd.Name
                Dim LinkPath As String = "2"
                ' The subject picker exists only when Authority.exe sits in an Authority folder
                ' under the application directory. Without it, the user gets a warning and no row
                ' is added.
                If Not File.Exists(My.Application.Info.DirectoryPath & "\Authority\Authority.exe") Then
                    MessageBox.Show(getMessage($"ระบบไม่รองรับงานควบคุมรายการหลักฐาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                Dim myassembly As System.Reflection.Assembly
                ' The assembly is loaded from that path, and the class is looked up as the
                ' assembly's simple name followed by ".AuthFrmUCLink".
                myassembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Authority\" & "Authority.exe")
                Dim myclass1 As System.Type = myassembly.GetType(myassembly.GetName.Name & ".AuthFrmUCLink")
                ' If the type is not found, GetType returns Nothing, IsAssignableFrom returns
                ' False, and the handler exits silently. The same happens when the type does not
                ' implement ItfLinkAuth, so CType below cannot fail on the cast.
                If Not GetType(ItfLinkAuth).IsAssignableFrom(myclass1) Then Exit Sub
                Dim myclass2 As ItfLinkAuth = CType(Activator.CreateInstance(myclass1), ItfLinkAuth)
                Dim frm As Form = myclass2.getForm("", "", LinkPath, "", "BIB", "NONMARC")
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The returned heading's subfield marker, LibConfig.SubfieldCode, is replaced
                    ' with character 31, the MARC subfield delimiter. The result is then prefixed
                    ' with the fixed indicator text. The same string fills both the summary and
                    ' MARC cells.
                    Dim AuthName As String = " 4" & myclass2.ReturnAuth.Replace(LibConfig.SubfieldCode, ChrW(31))
                    Dim SubjectHeading As String = myclass2.ReturnAuthHeading
                    ' The subject tag is derived from the authority tag by replacing its first
                    ' character with "6". For example, a returned tag "150" gives "650", which is
                    ' then used as the key into subjectType.
                    Dim SubjectCode As String = "6" & myclass2.ReturnAuthTag.Substring(1).ToString
                    dgvSubject.Rows.Add(1)
                    With dgvSubject.Rows(dgvSubject.Rows.Count - 1)
                        .Cells(ColSjName.Name).Value = SubjectHeading
                        ' Subdivision, time and geographic cells are set to empty strings rather
                        ' than left unset, so later reads of these cells see text instead of
                        ' Nothing.
                        .Cells(ColSjSub.Name).Value = ""
                        .Cells(ColSjTime.Name).Value = ""
                        .Cells(ColSjGeo.Name).Value = ""
                        .Cells(ColSjType.Name).Value = subjectType.Item(SubjectCode)
                        .Cells(ColSjAll.Name).Value = AuthName
                        .Cells(ColSjMARC.Name).Value = AuthName
                    End With
                End If

            Case tsbPhAdd.Name
                Dim frm As New FrmInputBox(tabPhysical.Text, "")
                frm.addTextBox(dgvPhysical.Columns(ColPhPage.Name).HeaderText, "", False, Nothing, False)
                frm.addTextBox(dgvPhysical.Columns(ColPhSize.Name).HeaderText, "", False, Nothing, False)
                frm.addTextBox(dgvPhysical.Columns(ColPhDetail.Name).HeaderText, "", False, Nothing, False)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Same rule as the publication case: the physical fields are all optional, and
                    ' the dialog adds nothing when all three are blank after trimming.
                    If frm.getResultControl.Item(0).Text.Trim & frm.getResultControl.Item(1).Text.Trim & frm.getResultControl.Item(2).Text.Trim = "" Then
                        Return
                    End If
                    dgvPhysical.Rows.Add(1)
                    With dgvPhysical.Rows(dgvPhysical.Rows.Count - 1)
                        .Cells(ColPhPage.Name).Value = frm.getResultControl.Item(0).Text.Trim
                        .Cells(ColPhSize.Name).Value = frm.getResultControl.Item(1).Text.Trim
                        .Cells(ColPhDetail.Name).Value = frm.getResultControl.Item(2).Text.Trim
                        .Cells(ColPhAll.Name).Value = "  {0} {1} {2}"
                    End With
                End If
            Case tsbNtAdd.Name
                Dim frm As New FrmInputBox(tabNote.Text, "")
                frm.Width = 500
                frm.addComboBox(dgvNote.Columns(ColNtType.Name).HeaderText, "", noteType.Values.ToList)
                ' The combo box was added first and the text box second. That is why the note text
                ' is read from Item(1) and the type from Item(0) below.
                frm.addTextBoxMultiLine(dgvNote.Columns(ColNtName.Name).HeaderText, "", True, AddressOf requireValue, 75)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dgvNote.Rows.Add(1)
                    With dgvNote.Rows(dgvNote.Rows.Count - 1)
                        .Cells(ColNtName.Name).Value = frm.getResultControl.Item(1).Text.Trim
                        .Cells(ColNtType.Name).Value = frm.getResultControl.Item(0).Text.Trim
                        .Cells(ColNtAll.Name).Value = "  {0}"
                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shared handler for the delete buttons, also dispatched on the sender's Name. Each case
    ''' follows the same steps: commit the edit, collect the ticked rows, stop if there are none,
    ''' confirm with the count, then remove the rows.
    ''' </summary>
    Private Sub tsbDel_Click(sender As Object, e As EventArgs)
        Dim DelRowIndex As New List(Of Integer)
        Select Case CType(sender, ToolStripButton).Name
            Case tsbStDel.Name
                ' EndEdit commits a checkbox that is still in edit mode. Without it, the row the
                ' user just ticked could read its old value and be skipped.
                dgvSubTitle.EndEdit()
                ' The check cell's Object value is converted to Boolean, so only ticked rows are
                ' kept. Enumeration goes in grid order, so the list holds ascending row indices.
                DelRowIndex = (From r As DataGridViewRow In dgvSubTitle.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColStChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบชื่อเรื่องรองจำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Rows are removed from the highest index down. Going upward would shift later
                    ' rows. For example, with rows 1 and 3 ticked, removing 1 first would move the
                    ' old row 3 to index 2, and RemoveAt(3) would then delete the wrong row or go
                    ' out of range.
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvSubTitle.Rows().RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
            Case tsbIsDel.Name
                dgvISBN.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvISBN.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColIsChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบ ISBN/ISSN จำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvISBN.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
            Case tsbPbDel.Name
                dgvPublication.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvPublication.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColPbChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบสถานที่พิมพ์จำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvPublication.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
            Case tsbEdDel.Name
                dgvEdition.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvEdition.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColEdChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบข้อมูลสถานะทรัพยากรจำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvEdition.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
            Case tsbSjDel.Name
                dgvSubject.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvSubject.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColSjChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบหัวเรื่องจำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvSubject.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If

            Case tsbPhDel.Name
                dgvPhysical.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvPhysical.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColPhChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบรายละเอียดทางกายภาพจำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvPhysical.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
            Case tsbNtDel.Name
                dgvNote.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvNote.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColNtChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบหมายเหตุจำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvNote.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
            Case tsbAtDel.Name
                dgvAuthor.EndEdit()
                DelRowIndex = (From r As DataGridViewRow In dgvAuthor.Rows.Cast(Of DataGridViewRow)
                               Where r.Cells(ColAtChk.Name).Value
                               Select r.Index).ToList
                If DelRowIndex.Count = 0 Then
                    MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim msg As String = $"คุณต้องการลบชื่อผู้แต่งจำนวน {DelRowIndex.Count} รายการ ใช่หรือไม่"
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim end1 As Integer = DelRowIndex.Count - 1
                    For i As Integer = end1 To 0 Step -1
                        dgvAuthor.Rows.RemoveAt(DelRowIndex.Item(i))
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When saveNonMarc returns False, the form stays open and _getMARC is left untouched.
    ''' </summary>
    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        If saveNonMarc() Then
            ' _getMARC is filled before DialogResult is set. Setting DialogResult closes the modal
            ' form, so a caller that reads the result after ShowDialog sees the new MARC.
            _getMARC = MARCConverter.Dictionary2MARC(marcDict)
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult to Cancel closes the modal form without changing _getMARC.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

#Region "Nonmarc"

    ''' <summary>
    ''' Acts only while the combo shows a placeholder item of the form "--- text ---". Picking that
    ''' placeholder swaps it for the full language list and opens the drop-down at the record's
    ''' current language.
    ''' </summary>
    Private Sub cmbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLanguage.SelectedIndexChanged
        If Me.cmbLanguage.Text Like "--- * ---" Then
            ' Thai is the default when the record has no 008 field.
            Dim langCode As String = "tha"
            If marcDict.ContainsKey("008") Then
                ' Mid is 1-based, so positions 36 to 38 are the 0-based characters 35 to 37 of the
                ' first 008 value, the MARC language code. Blanks become "#", so for example "en "
                ' is searched as "en#".
                langCode = Mid(marcDict("008")(0), 36, 3).Replace(" ", "#")
            End If
            Me.cmbLanguage.Items.Clear()
            ' Items are listed as "code - English name". This lets FindString, a prefix match,
            ' locate the entry by its three-letter code.
            Me.cmbLanguage.Items.AddRange(_dtLang.Select(Function(r As CatData.LanguageRow) r.LangCode & " - " & r.LangNameEng).ToArray)
            Me.cmbLanguage.Sorted = True
            ' Changing the index raises SelectedIndexChanged again, but the new text no longer
            ' matches the placeholder pattern, so the handler does not repeat. If no item starts
            ' with the code, FindString returns -1 and the selection is cleared.
            Me.cmbLanguage.SelectedIndex = Me.cmbLanguage.FindString(langCode)
            Me.cmbLanguage.DroppedDown = True
        End If
    End Sub

#End Region

End Class
