' Handles clicks on the eight detail grids of the non-MARC cataloging form. dgv_CellClick first
' picks the grid by the sender's Name and then the action by the clicked column's Name. An edit
' column is sent on to dgv_CellDoubleClick. A delete column asks for a Yes/No confirmation and
' then removes the row. dgv_CellDoubleClick opens a FrmInputBox filled from the row's cells,
' adding one field per column in a fixed order, and on OK writes the values back by those
' positions. Both handlers rely on the form's grid and column members and on the type dictionaries
' that fill the combo lists.
Imports _FindFunction._airDateFunc
Imports _FindFunction._genericFunc
Imports _Config.ConfigLoader
Partial Public NotInheritable Class FrmNonMarc
    Inherits BelsaVik._inheritForm

#Region "Declare Area"

    ''' <summary>
    ''' Click handler shared by all eight grids. Each grid has an edit column and a delete column,
    ''' and any other column falls through both Select blocks and does nothing.
    ''' </summary>
    Private Sub dgv_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Clicks on a column header or row header report index -1. Leaving here keeps Columns(-1)
        ' and Rows(-1) from being indexed below.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' Grids are told apart only by their Name. A grid whose Name matches none of the cases is
        ' ignored, and two grids with the same Name would both go to the first matching case.
        With DirectCast(sender, DataGridView)
            Select Case .Name
                Case dgvAuthor.Name
                    Select Case dgvAuthor.Columns(e.ColumnIndex).Name
                        Case ColAtEdit.Name
                            ' The click is passed on with the same column and row, so the edit
                            ' button and a double-click go through one editing path.
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColAtDel.Name
                            ' The prompt quotes the Name cell of the current row. ToString is
                            ' called on the value directly, so that cell must hold a value when
                            ' delete is clicked.
                            Dim str As String = String.Format("คุณต้องการลบชื่อผู้แต่ง ""{0}"" ใช่หรือไม่", dgvAuthor.CurrentRow.Cells(ColAtName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ' The row is removed by the clicked index only after Yes. No and
                                ' closing the box both leave the grid unchanged.
                                dgvAuthor.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvSubTitle.Name
                    Select Case dgvSubTitle.Columns(e.ColumnIndex).Name
                        Case ColStEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColStDel.Name
                            Dim str As String = String.Format("คุณต้องการลบชื่อเรื่องอื่นๆ ""{0}"" ใช่หรือไม่", dgvSubTitle.CurrentRow.Cells(ColStName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvSubTitle.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvISBN.Name
                    Select Case dgvISBN.Columns(e.ColumnIndex).Name
                        Case ColIsEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColIsDel.Name
                            Dim str As String = String.Format("คุณต้องการลบ ISBN/ISSN ""{0}"" ใช่หรือไม่", dgvISBN.CurrentRow.Cells(ColIsName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvISBN.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvPublication.Name
                    Select Case dgvPublication.Columns(e.ColumnIndex).Name
                        Case ColPbEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColPbDel.Name
                            Dim str As String = String.Format("คุณต้องการลบสถานที่พิมพ์ ""{0}"" ใช่หรือไม่", dgvPublication.CurrentRow.Cells(ColPbName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvPublication.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvEdition.Name
                    Select Case dgvEdition.Columns(e.ColumnIndex).Name
                        Case ColEdEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColEdDel.Name
                            Dim str As String = String.Format("คุณต้องการลบครั้งที่พิมพ์ ""{0}"" ใช่หรือไม่", dgvEdition.CurrentRow.Cells(ColEdName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvEdition.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvSubject.Name
                    Select Case dgvSubject.Columns(e.ColumnIndex).Name
                        Case ColSjEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColSjDel.Name
                            Dim str As String = String.Format("คุณต้องการลบหัวเรื่อง ""{0}"" ใช่หรือไม่", dgvSubject.CurrentRow.Cells(ColSjName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvSubject.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvPhysical.Name
                    Select Case dgvPhysical.Columns(e.ColumnIndex).Name
                        Case ColPhEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColPhDel.Name
                            ' The physical-details grid has no name column, so its confirmation
                            ' quotes the page cell.
                            Dim str As String = String.Format("คุณต้องการลบรายละเอียดทางกายภาพ ""{0}"" ใช่หรือไม่", dgvPhysical.CurrentRow.Cells(ColPhPage.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvPhysical.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
                Case dgvNote.Name
                    Select Case dgvNote.Columns(e.ColumnIndex).Name
                        Case ColNtEdit.Name
                            dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                        Case ColNtDel.Name
                            Dim str As String = String.Format("คุณต้องการลบหมายเหตุ ""{0}"" ใช่หรือไม่", dgvNote.CurrentRow.Cells(ColNtName.Name).Value.ToString())
                            If MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                dgvNote.Rows.RemoveAt(e.RowIndex)
                            End If
                    End Select
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Opens a modal editor for one row. The fields are added in column order, and
    ''' getResultControl(n) returns the nth added control, so the add order and the read-back
    ''' indexes must stay in step.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' The same guard as in the click handler. It matters here too because this method is also
        ' called directly from dgv_CellClick.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        With DirectCast(sender, DataGridView)
            Select Case .Name
                Case dgvAuthor.Name
                    ' The tab caption becomes the dialog title, so each editor is labelled by the
                    ' tab its grid sits on.
                    Dim FIB As New FrmInputBox(tabAuthor.Text, "")
                    ' The type combo starts at the row's current type and lists the authorType
                    ' dictionary's values. Index 0 is read from it below.
                    FIB.addComboBox(dgvAuthor.Columns(ColAtType.Name).HeaderText, dgvAuthor.Rows(e.RowIndex).Cells(ColAtType.Name).Value, authorType.Values.ToList)
                    ' Only the name field passes True with requireValue as a delegate. The type
                    ' combo gets no such argument.
                    FIB.addTextBox(dgvAuthor.Columns(ColAtName.Name).HeaderText, dgvAuthor.Rows(e.RowIndex).Cells(ColAtName.Name).Value, True, AddressOf requireValue, False)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' On OK both cells are overwritten with trimmed text, type from control 0
                        ' and name from control 1.
                        dgvAuthor.Rows(e.RowIndex).Cells(ColAtType.Name).Value = FIB.getResultControl(0).Text.Trim
                        dgvAuthor.Rows(e.RowIndex).Cells(ColAtName.Name).Value = FIB.getResultControl(1).Text.Trim
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so each branch
                    ' disposes its box itself.
                    FIB.Dispose()
                Case dgvSubTitle.Name
                    Dim FIB As New FrmInputBox(tabSubtitle.Text, "")
                    ' A multi-line box is used for the subtitle, with 50 as its last argument.
                    FIB.addTextBoxMultiLine(dgvSubTitle.Columns(ColStName.Name).HeaderText, dgvSubTitle.Rows(e.RowIndex).Cells(ColStName.Name).Value, True, AddressOf requireValue, 50)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' This is the only field stored exactly as entered, without Trim.
                        dgvSubTitle.Rows(e.RowIndex).Cells(ColStName.Name).Value = FIB.getResultControl(0).Text
                    End If
                    FIB.Dispose()
                Case dgvISBN.Name
                    Dim FIB As New FrmInputBox(tabISBN.Text, "")
                    FIB.addComboBox(dgvISBN.Columns(ColIsType.Name).HeaderText, dgvISBN.Rows(e.RowIndex).Cells(ColIsType.Name).Value, isnType.Values.ToList)
                    FIB.addTextBox(dgvISBN.Columns(ColIsName.Name).HeaderText, dgvISBN.Rows(e.RowIndex).Cells(ColIsName.Name).Value, True, AddressOf requireValue, False)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dgvISBN.Rows(e.RowIndex).Cells(ColIsType.Name).Value = FIB.getResultControl(0).Text.Trim
                        dgvISBN.Rows(e.RowIndex).Cells(ColIsName.Name).Value = FIB.getResultControl(1).Text.Trim
                    End If
                    FIB.Dispose()
                Case dgvPublication.Name
                    Dim FIB As New FrmInputBox(tabPublication.Text, "")
                    ' None of the three place, publisher and year fields gets the required flag.
                    ' The all-blank case is handled after OK instead.
                    FIB.addTextBox(dgvPublication.Columns(ColPbName.Name).HeaderText, dgvPublication.Rows(e.RowIndex).Cells(ColPbName.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvPublication.Columns(ColPbPublisher.Name).HeaderText, dgvPublication.Rows(e.RowIndex).Cells(ColPbPublisher.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvPublication.Columns(ColPbYear.Name).HeaderText, dgvPublication.Rows(e.RowIndex).Cells(ColPbYear.Name).Value, False, Nothing, False)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The three trimmed values are joined and compared with "", so the row is
                        ' updated when any field has text. For example, "", " " and "2560" join to
                        ' "2560", so all three cells are written and the first two become empty.
                        ' If every field is blank, the old values stay.
                        If FIB.getResultControl(0).Text.Trim & FIB.getResultControl(1).Text.Trim & FIB.getResultControl(2).Text.Trim <> "" Then
                            dgvPublication.Rows(e.RowIndex).Cells(ColPbName.Name).Value = FIB.getResultControl(0).Text.Trim
                            dgvPublication.Rows(e.RowIndex).Cells(ColPbPublisher.Name).Value = FIB.getResultControl(1).Text.Trim
                            dgvPublication.Rows(e.RowIndex).Cells(ColPbYear.Name).Value = FIB.getResultControl(2).Text.Trim
                        End If
                    End If
                    FIB.Dispose()
                Case dgvEdition.Name
                    Dim FIB As New FrmInputBox(tabEdition.Text, "")
                    ' The edition field is required through requireValue, like the author and ISBN
                    ' names.
                    FIB.addTextBox(dgvEdition.Columns(ColEdName.Name).HeaderText, dgvEdition.Rows(e.RowIndex).Cells(ColEdName.Name).Value, True, AddressOf requireValue, False)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' A plain number gets the Thai edition prefix. Entering 3 stores
                        ' "พิมพ์ครั้งที่ 3". Reopening that row and pressing OK without changes
                        ' gives non-numeric text, so it is stored trimmed as it is and the prefix
                        ' is not doubled.
                        If IsNumeric(FIB.getResultControl(0).Text) Then
                            dgvEdition.Rows(e.RowIndex).Cells(ColEdName.Name).Value = "พิมพ์ครั้งที่ " & FIB.getResultControl(0).Text.Trim
                        Else
                            dgvEdition.Rows(e.RowIndex).Cells(ColEdName.Name).Value = FIB.getResultControl(0).Text.Trim
                        End If
                    End If
                    FIB.Dispose()
                Case dgvSubject.Name
                    Dim FIB As New FrmInputBox(tabSubject.Text, "")
                    ' The dialog is widened to 500 for the subject editor, which holds a type
                    ' combo and four text fields.
                    FIB.Width = 500
                    ' Index 0 is the subject type combo, filled from subjectType's values. Indexes
                    ' 1 to 4 are name, subdivision, time and geographic, in the order they are
                    ' added.
                    FIB.addComboBox(dgvSubject.Columns(ColSjType.Name).HeaderText, dgvSubject.Rows(e.RowIndex).Cells(ColSjType.Name).Value, subjectType.Values.ToList)
                    FIB.addTextBox(dgvSubject.Columns(ColSjName.Name).HeaderText, dgvSubject.Rows(e.RowIndex).Cells(ColSjName.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvSubject.Columns(ColSjSub.Name).HeaderText, dgvSubject.Rows(e.RowIndex).Cells(ColSjSub.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvSubject.Columns(ColSjTime.Name).HeaderText, dgvSubject.Rows(e.RowIndex).Cells(ColSjTime.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvSubject.Columns(ColSjGeo.Name).HeaderText, dgvSubject.Rows(e.RowIndex).Cells(ColSjGeo.Name).Value, False, Nothing, False)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The same keep-if-all-blank rule as publication, but over five values,
                        ' including the combo's text. Once a type is chosen, the join is never
                        ' empty and all five cells are written.
                        If FIB.getResultControl(0).Text.Trim & FIB.getResultControl(1).Text.Trim & FIB.getResultControl(2).Text.Trim & FIB.getResultControl(3).Text.Trim & FIB.getResultControl(4).Text.Trim <> "" Then
                            dgvSubject.Rows(e.RowIndex).Cells(ColSjType.Name).Value = FIB.getResultControl(0).Text.Trim
                            dgvSubject.Rows(e.RowIndex).Cells(ColSjName.Name).Value = FIB.getResultControl(1).Text.Trim
                            dgvSubject.Rows(e.RowIndex).Cells(ColSjSub.Name).Value = FIB.getResultControl(2).Text.Trim
                            dgvSubject.Rows(e.RowIndex).Cells(ColSjTime.Name).Value = FIB.getResultControl(3).Text.Trim
                            dgvSubject.Rows(e.RowIndex).Cells(ColSjGeo.Name).Value = FIB.getResultControl(4).Text.Trim
                        End If
                    End If
                    FIB.Dispose()
                Case dgvPhysical.Name
                    Dim FIB As New FrmInputBox(tabPhysical.Text, "")
                    ' Page, size and detail are all optional. Their positions 0, 1 and 2 are read
                    ' back below.
                    FIB.addTextBox(dgvPhysical.Columns(ColPhPage.Name).HeaderText, dgvPhysical.Rows(e.RowIndex).Cells(ColPhPage.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvPhysical.Columns(ColPhSize.Name).HeaderText, dgvPhysical.Rows(e.RowIndex).Cells(ColPhSize.Name).Value, False, Nothing, False)
                    FIB.addTextBox(dgvPhysical.Columns(ColPhDetail.Name).HeaderText, dgvPhysical.Rows(e.RowIndex).Cells(ColPhDetail.Name).Value, False, Nothing, False)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The row is updated only if at least one of the three trimmed values is
                        ' non-empty. Otherwise the old physical details stay.
                        If FIB.getResultControl(0).Text.Trim & FIB.getResultControl(1).Text.Trim & FIB.getResultControl(2).Text.Trim <> "" Then
                            dgvPhysical.Rows(e.RowIndex).Cells(ColPhPage.Name).Value = FIB.getResultControl(0).Text.Trim
                            dgvPhysical.Rows(e.RowIndex).Cells(ColPhSize.Name).Value = FIB.getResultControl(1).Text.Trim
                            dgvPhysical.Rows(e.RowIndex).Cells(ColPhDetail.Name).Value = FIB.getResultControl(2).Text.Trim
                        End If
                    End If
                    FIB.Dispose()
                Case dgvNote.Name
                    Dim FIB As New FrmInputBox(tabNote.Text, "")
                    ' The note editor is also widened to 500 to make room for its multi-line text.
                    FIB.Width = 500
                    ' The note type combo lists noteType's values and comes first, so its text is
                    ' read from index 0.
                    FIB.addComboBox(dgvNote.Columns(ColNtType.Name).HeaderText, dgvNote.Rows(e.RowIndex).Cells(ColNtType.Name).Value, noteType.Values.ToList)
                    ' The note text is required and multi-line, with 75 as its last argument, and
                    ' is read back from index 1 as trimmed text.
                    FIB.addTextBoxMultiLine(dgvNote.Columns(ColNtName.Name).HeaderText, dgvNote.Rows(e.RowIndex).Cells(ColNtName.Name).Value, True, AddressOf requireValue, 75)
                    If FIB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dgvNote.Rows(e.RowIndex).Cells(ColNtType.Name).Value = FIB.getResultControl(0).Text.Trim
                        dgvNote.Rows(e.RowIndex).Cells(ColNtName.Name).Value = FIB.getResultControl(1).Text.Trim
                    End If
                    FIB.Dispose()
            End Select
        End With
    End Sub
#End Region
End Class
