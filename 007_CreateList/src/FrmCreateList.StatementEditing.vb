' Drives the condition grid of the create-list form. When a cell starts editing, most columns open
' a context menu under it, and the picked item fills the cell: its Value holds the display text
' and its Tag holds the code. Each menu's ItemClicked handler may reset dependent cells in the row
' and then calls the CellEndEdit handler, which rebuilds txtStatement through genStatement.
' Choices chain left to right: the Type tag picks the field list, the Field tag picks conditions
' and value queries, and the condition's condValue2 decides whether a second value is allowed. The
' remaining methods enable panels by user privilege and the related-review-file flag, and validate
' name, rows and checked outputs before updating or inserting the list.
Partial Public NotInheritable Class FrmCreateList
    Inherits BelsaVik._inheritForm

#Region " Declare "

#End Region

#Region " Filter condition "

    ''' <summary>
    ''' Runs whenever a grid cell enters edit mode; instead of letting the user type, most columns
    ''' open a menu under the cell and mark the cell read-only, so the menu's ItemClicked handler is
    ''' what sets Value and Tag. Each column reads the Tag of an earlier cell in the same row, so a
    ''' row must be filled Type, Field, Condition, then values; if that Tag is still Nothing the
    ''' cell just becomes read-only with no menu.
    ''' </summary>
    Private Sub dgvStatement_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvStatement.EditingControlShowing

        Dim Cell As DataGridViewCell = Nothing
        ' Only a text box editing control yields the current cell; any other editor leaves Cell as
        ' Nothing.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Cell = CType(e.Control, DataGridViewTextBoxEditingControl).EditingControlDataGridView.CurrentCell
        End If

        If Cell Is Nothing Then
            Cell.ReadOnly = True
            Exit Sub
        End If

        ' The cell's on-screen rectangle is used so each menu opens at the cell's lower-left
        ' corner.
        Dim Rec As Rectangle = dgvStatement.GetCellDisplayRectangle(Cell.ColumnIndex, Cell.RowIndex, False)

        Select Case dgvStatement.Columns(Cell.ColumnIndex).Name

            Case ColBoolean.Name
                cmsBool.Show(dgvStatement, Rec.Left, Rec.Bottom)
                Cell.ReadOnly = True

            Case ColType.Name
                cmsType.Show(dgvStatement, Rec.Left, Rec.Bottom)
                Cell.ReadOnly = True

            Case ColField.Name
                ' The Type cell's Tag, set by cmsType_ItemClicked, is the code that
                ' setFieldStatement receives before the field menu is shown.
                Dim FieldType As String = dgvStatement.Rows(Cell.RowIndex).Cells(ColType.Name).Tag
                If FieldType Is Nothing Then
                    Cell.ReadOnly = True
                    Exit Sub
                End If
                setFieldStatement(FieldType)
                cmsField.Show(dgvStatement, Rec.Left, Rec.Bottom)
                Cell.ReadOnly = True

            Case ColCond.Name

                Dim FieldID As String = dgvStatement.Rows(Cell.RowIndex).Cells(ColField.Name).Tag
                If FieldID Is Nothing Then
                    Cell.ReadOnly = True
                    Exit Sub
                End If
                cmsCond.Items.Clear()
                ' Only conditions whose fieldID matches the row's field are listed; each item
                ' shows condSymbol and carries condID in its Tag for cmsCond_ItemClicked to store.
                For Each Row As Cond In dtAllCond.Where(Function(Cond) Cond.fieldID = FieldID)
                    Dim rowNewCond As New ToolStripMenuItem(Row.condSymbol)
                    rowNewCond.Tag = Row.condID
                    cmsCond.Items.Add(rowNewCond)
                Next

                cmsCond.Show(dgvStatement, Rec.Left, Rec.Bottom)
                Cell.ReadOnly = True

            Case ColValue1.Name

                Dim FieldID As String = dgvStatement.Rows(Cell.RowIndex).Cells(ColField.Name).Tag
                If FieldID Is Nothing Then
                    Cell.ReadOnly = True
                    Exit Sub
                End If

                ' The field's fieldSQL is the query that supplies its value choices.
                Dim FieldSQL As String = (From Field In dtAllField
                                          Where Field.fieldID = FieldID).ElementAtOrDefault(0).fieldSQL

                ' A field with an empty query leaves the cell writable and skips the EndEdit
                ' below, so its value is typed freely instead of picked.
                If FieldSQL = "" Then Exit Sub
                Dim dt As DataTable = GlobalFunction.getDataFromSQL(FieldSQL)

                cmsValue.Items.Clear()
                For Each row As DataRow In dt.Rows
                    Dim rowNewValue As New ToolStripMenuItem
                    ' Column 0 of the query result is the displayed text and column 1 the code
                    ' kept in the Tag, so the query must return at least two columns.
                    rowNewValue.Text = row(0).ToString
                    rowNewValue.Tag = row(1).ToString
                    cmsValue.Items.Add(rowNewValue)

                Next

                cmsValue.Show(dgvStatement, Rec.Left, Rec.Bottom)
                Cell.ReadOnly = True

            Case ColValue2.Name

                ' Value 2 depends on the chosen condition rather than directly on the field.
                Dim CondID As String = dgvStatement.Rows(Cell.RowIndex).Cells(ColCond.Name).Tag
                If CondID Is Nothing Then
                    Cell.ReadOnly = True
                    Exit Sub
                End If

                Dim CondValue2 As String = (From Cond In dtAllCond
                                            Where Cond.condID = CondID).ElementAtOrDefault(0).condValue2

                ' Only a condition whose condValue2 is "1" takes a second value; any other value
                ' locks the cell with no menu, matching the gray background set in
                ' cmsCond_ItemClicked.
                If CondValue2 <> "1" Then
                    Cell.ReadOnly = True
                Else
                    Dim FieldID As String = dgvStatement.Rows(Cell.RowIndex).Cells(ColField.Name).Tag
                    If FieldID Is Nothing Then
                        Cell.ReadOnly = True
                        Exit Sub
                    End If

                    ' From here the Value 2 menu is built from the same field query as Value 1.
                    Dim FieldSQL As String = (From Field In dtAllField
                                              Where Field.fieldID = FieldID).ElementAtOrDefault(0).fieldSQL

                    If FieldSQL = "" Then Exit Sub
                    Dim dt As DataTable = GlobalFunction.getDataFromSQL(FieldSQL)

                    cmsValue.Items.Clear()
                    For Each row As DataRow In dt.Rows
                        Dim rowNewValue As New ToolStripMenuItem
                        rowNewValue.Text = row(0).ToString
                        rowNewValue.Tag = row(1).ToString
                        cmsValue.Items.Add(rowNewValue)

                    Next

                    cmsValue.Show(dgvStatement, Rec.Left, Rec.Bottom)
                    Cell.ReadOnly = True
                End If

            Case ColGroup.Name

                ' MinGroup ends as the highest group number in any row, since an empty group cell
                ' converts to 0 through CInt and never beats the starting 1.
                Dim MinGroup As Integer = 1
                For Each Row As DataGridViewRow In dgvStatement.Rows
                    If CInt(Row.Cells(ColGroup.Name).Value) > MinGroup Then
                        MinGroup = CInt(Row.Cells(ColGroup.Name).Value)
                    End If
                Next

                cmsGroup.Items.Clear()
                ' The menu offers 1 up to the larger of that highest group and the row count plus
                ' one, so an unused group number is always available; e.g. three rows grouped 1,
                ' 1, 5 give 1 to 5, while two rows grouped 1, 2 give 1 to 3.
                For i As Integer = 1 To Math.Max(MinGroup, dgvStatement.Rows.Count + 1)
                    cmsGroup.Items.Add(i.ToString)
                Next

                cmsGroup.Show(dgvStatement, Rec.Left, Rec.Bottom)
                Cell.ReadOnly = True

        End Select
        ' Mono keeps the text box of a cell that turns read-only open and later writes its text
        ' over the value the menu sets; the edit ends here, as .NET ends it.
        If Cell.ReadOnly Then BeginInvoke(New MethodInvoker(Sub() dgvStatement.EndEdit()))

    End Sub

    ''' <summary>
    ''' Called by the grid and directly by the menu handlers with Nothing arguments, which it never
    ''' reads. The statement text is only regenerated while the last grid row has a field value, so
    ''' an unfinished last row leaves txtStatement as it was.
    ''' </summary>
    Private Sub dgvStatement_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStatement.CellEndEdit
        If dgvStatement.Rows(dgvStatement.Rows.Count - 1).Cells(ColField.Name).Value Is Nothing Then Exit Sub
        txtStatement.Text = genStatement()
    End Sub

    Private Sub cmsBool_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsBool.ItemClicked
        ' Boolean and group cells keep only the item text, with no Tag.
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement_CellEndEdit(Nothing, Nothing)
    End Sub

    Private Sub cmsGroup_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsGroup.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement_CellEndEdit(Nothing, Nothing)
        ' Sorting by group right after the pick keeps rows of the same group next to each other in
        ' the grid.
        dgvStatement.Sort(ColGroup, System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub cmsCond_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsCond.ItemClicked
        ' The symbol is shown, and condID goes into the Tag that the Value 2 branch of the editing
        ' handler looks up.
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag

        'กำหนดค่า2เงื่อนไข
        Dim CondValue2 As String = (From Cond In dtAllCond
                                    Where Cond.condID = e.ClickedItem.Tag).ElementAtOrDefault(0).condValue2
        ' A white Value 2 cell marks that the condition needs a second value; otherwise the old
        ' second value is cleared and the cell grayed.
        If CondValue2 = "1" Then
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Style.BackColor = Color.White
        Else
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Value = ""
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Style.BackColor = Color.LightGray
        End If
        dgvStatement_CellEndEdit(Nothing, Nothing)
    End Sub

    Private Sub cmsValue_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag
        ' Mono still raises CellClick after the menu opened on the mouse-down (.NET gives the mouse-up
        ' to the menu), which made the cell editable again; a chosen code is read from the Tag.
        dgvStatement.CurrentCell.ReadOnly = True
        dgvStatement_CellEndEdit(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Field items whose Tag starts with "#" open a picker dialog for structured fields instead of
    ''' setting the field directly; in both branches the packed tag data in ColTagField is cleared
    ''' first, so it survives only when a dialog sets it again.
    ''' </summary>
    Private Sub cmsField_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsField.ItemClicked
        dgvStatement.CurrentRow.Cells(ColTagField.Name).Value = Nothing
        If Not e.ClickedItem.Tag.ToString.StartsWith("#") Then
            dgvStatement.CurrentCell.Value = e.ClickedItem.Text
            dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag
            ' SelectedField is the first dtAllField entry with the chosen fieldID.
            Dim SelectedField As Field = Nothing
            SelectedField = (From _Field In dtAllField
                             Where _Field.fieldID = dgvStatement.CurrentCell.Tag).ElementAtOrDefault(0)

            'กำหนดค่าเงื่อนไข
            If dgvStatement.CurrentRow.Cells(ColCond.Name).Value IsNot Nothing Then
                ' When the row already has a condition and the new field has no conditions of its
                ' own in dtAllCond, the condition falls back to "=" with the condID of the first
                ' "=" entry, and Value 2 is cleared and grayed.
                If Not dtAllCond.Any(Function(Cond) Cond.fieldID = SelectedField.fieldID) Then
                    dgvStatement.CurrentRow.Cells(ColCond.Name).Value = "="
                    dgvStatement.CurrentRow.Cells(ColCond.Name).Tag = (From Cond In dtAllCond Where Cond.condSymbol = "=" Select Cond.condID).ElementAtOrDefault(0)
                    dgvStatement.CurrentRow.Cells(ColValue2.Name).Value = ""
                    dgvStatement.CurrentRow.Cells(ColValue2.Name).Style.BackColor = Color.LightGray
                End If
            End If

            'กำหนดค่าข้อมูล
            If SelectedField.fieldSQL <> "" Then
                ' A field with a value query drops any earlier values and their codes, which came
                ' from another list; fields without a query keep the values already typed.
                dgvStatement.CurrentRow.Cells(ColValue1.Name).Value = Nothing
                dgvStatement.CurrentRow.Cells(ColValue2.Name).Value = Nothing
                dgvStatement.CurrentRow.Cells(ColValue1.Name).Tag = Nothing
                dgvStatement.CurrentRow.Cells(ColValue2.Name).Tag = Nothing
            End If
        Else
            ' Mono leaves the menu open over the dialog the item opens; it closes first, as in .NET.
            cmsField.Close()
            ' These stay empty unless the dialog closes with OK, and an empty FontID below leaves
            ' the row untouched, so a cancelled dialog only loses the cleared ColTagField.
            Dim FontID As String = ""
            Dim CondID As String = ""
            Dim Value1 As String = ""
            Dim Display1 As String = ""
            Dim Value2 As String = ""
            Dim Display2 As String = ""
            Dim FieldTagID As String = ""
            Dim CondTagID As String = ""
            Dim ValueTagID As String = ""
            ' Each "#" tag selects one dialog; all of them return field and condition codes and a
            ' first value, only the subfield, 007 and 008 dialogs return a second value, and the
            ' 007, 008 and Ldr dialogs return no tag IDs.
            Select Case e.ClickedItem.Tag.ToString
                Case "#Tag"
                    Dim _frm As New FrmListTag
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value1
                        Display1 = _frm.Display1
                        FieldTagID = _frm.FieldTagID
                        CondTagID = _frm.CondTagID
                        ValueTagID = _frm.ValueTagID
                    End If
                Case "#TagSrl"
                    Dim _frm As New FrmListTagSrl
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value1
                        Display1 = _frm.Display1
                        FieldTagID = _frm.FieldTagID
                        CondTagID = _frm.CondTagID
                        ValueTagID = _frm.ValueTagID
                    End If
                Case "#Sub"
                    ' The subfield and indicator dialogs receive the list type from _listtypeid.
                    Dim _frm As New FrmListSubfield(CInt(_listtypeid).ToString)
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value1
                        Display1 = _frm.Display1
                        Value2 = _frm.Value2
                        Display2 = _frm.Display2
                        FieldTagID = _frm.FieldTagID
                        CondTagID = _frm.CondTagID
                        ValueTagID = _frm.ValueTagID
                    End If
                Case "#SubSrl"
                    Dim _frm As New FrmListSubfieldSrl
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value1
                        Display1 = _frm.Display1
                        Value2 = _frm.Value2
                        Display2 = _frm.Display2
                        FieldTagID = _frm.FieldTagID
                        CondTagID = _frm.CondTagID
                        ValueTagID = _frm.ValueTagID
                    End If
                Case "#007"
                    Dim _frm As New FrmList007
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value1
                        Display1 = _frm.Display1
                        Value2 = _frm.Value2
                        Display2 = _frm.Display2
                    End If
                Case "#008"
                    Dim _frm As New FrmList008
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value1
                        Display1 = _frm.Display1
                        Value2 = _frm.Value2
                        Display2 = _frm.Display2
                    End If
                Case "#Ldr"
                    Dim _frm As New FrmListLdr
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        ' This dialog names its single value Value and Display rather than Value1
                        ' and Display1.
                        Value1 = _frm.Value
                        Display1 = _frm.Display
                    End If
                Case "#Ind"
                    Dim _frm As New FrmListInd(CInt(_listtypeid))
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value
                        Display1 = _frm.Display
                        FieldTagID = _frm.FieldTagID
                        CondTagID = _frm.CondTagID
                        ValueTagID = _frm.ValueTagID
                    End If
                Case "#IndSrl"
                    Dim _frm As New FrmListIndSrl
                    If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        FontID = _frm.FieldID
                        CondID = _frm.CondID
                        Value1 = _frm.Value
                        Display1 = _frm.Display
                        FieldTagID = _frm.FieldTagID
                        CondTagID = _frm.CondTagID
                        ValueTagID = _frm.ValueTagID
                    End If
            End Select

            'กำหนดเขตข้อมูล
            Dim AddText As String = ""
            With dgvStatement.CurrentRow
                If FontID <> "" Then
                    ' When tag IDs exist they are packed into ColTagField joined by ChrW(18), e.g.
                    ' IDs A, B, C become A, ChrW(18), B, ChrW(18), C, and the value tag is
                    ' appended to the field's shown name as " (C) ".
                    If FieldTagID <> "" Then
                        .Cells(ColTagField.Name).Value = FieldTagID & ChrW(18) & CondTagID & ChrW(18) & ValueTagID
                        AddText &= " (" & ValueTagID & ") "
                    End If
                    With .Cells(ColField.Name)
                        ' The shown field name is the listFieldName of the returned fieldID plus
                        ' any appended tag text, while the Tag keeps the bare fieldID.
                        .Value = (From _Field In dtAllField
                                  Where _Field.fieldID = FontID).Select(Function([field]) [field].listFieldName).ElementAtOrDefault(0) & AddText
                    End With
                    .Cells(ColField.Name).Tag = FontID

                    'กำหนดเงื่อนไข
                    With .Cells(ColCond.Name)
                        .Value = (From Cond In dtAllCond
                                  Where Cond.condID = CondID _
                                  ).Select(Function(cond) cond.condSymbol).ElementAtOrDefault(0)
                    End With
                    .Cells(ColCond.Name).Tag = CondID

                    'กำหนดค่า1
                    .Cells(ColValue1.Name).Value = Display1
                    .Cells(ColValue1.Name).Tag = Value1

                    'กำหนดค่า2
                    .Cells(ColValue2.Name).Value = Display2
                    ' Value 2 is written even when the dialog gave no second value, which leaves
                    ' both its text and code as empty strings.
                    .Cells(ColValue2.Name).Tag = Value2
                End If
            End With
        End If
        ' Runs after both branches, so the statement is rebuilt even when a dialog was cancelled.
        dgvStatement_CellEndEdit(Nothing, Nothing)
    End Sub

    Private Sub cmsType_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsType.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        ' The type code stored here is what the Field column later passes to setFieldStatement.
        dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag
        dgvStatement_CellEndEdit(Nothing, Nothing)
    End Sub

#End Region

#Region " ToolStrip, MenuStrip "

    ''' <summary>
    ''' IsEnable is overridden to False unless the user holds CRLADMIN or CRLREVIEWFILEPRIV, so
    ''' passing True only enables the review-file panel and its save, save-as and export buttons for
    ''' users with one of those.
    ''' </summary>
    Public Sub ReviewFilePanel(ByVal IsEnable As Boolean)
        If Not BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") _
            AndAlso Not BelsaVik.Member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") _
            Then IsEnable = False
        TableLayoutPanel2.Enabled = IsEnable
        tsbRvfSave.Enabled = IsEnable
        tsbRvfSaveAs.Enabled = IsEnable
        tsbRvfExport.Enabled = IsEnable
    End Sub

    ''' <summary>
    ''' IsEnable is forced False without CRLADMIN or CRLCREATLISTPRIV, and also whenever
    ''' crlHasRelatedRvf is set, which locks editing of a list that has a related review file.
    ''' </summary>
    Public Sub CreateListPanel(ByVal IsEnable As Boolean, ByVal SaveASEnable As Boolean)
        If Not BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") _
            AndAlso Not BelsaVik.Member.UserPrivilege.Permission("CRLCREATLISTPRIV") _
            Then IsEnable = False
        If crlHasRelatedRvf Then IsEnable = False
        ' Walks only the direct children of Panel1 and treats a few of them specially; any other
        ' child simply follows IsEnable.
        For Each _ctl As Control In Panel1.Controls
            If _ctl Is ToolStrip3 Then
                For Each ctlsub As ToolStripItem In ToolStrip3.Items
                    ' View is always enabled here, and Save As follows SaveASEnable alone,
                    ' unaffected by privilege or related review files, so a locked list can still
                    ' be saved under a new record.
                    If ctlsub Is tsbStmView Then
                        tsbStmView.Enabled = True
                    ElseIf ctlsub Is tsbStmSaveAs Then
                        tsbStmSaveAs.Enabled = SaveASEnable
                    ElseIf ctlsub Is tsbStmSave Then
                        If crlHasRelatedRvf Then
                            tsbStmSave.Enabled = False
                        Else
                            tsbStmSave.Enabled = IsEnable
                        End If
                    Else
                        ctlsub.Enabled = IsEnable
                    End If
                Next
            ElseIf _ctl Is TableLayoutPanel1 Then
                ' TableLayoutPanel1 keeps whatever enabled state it already has.
                Continue For
            ElseIf _ctl Is TabControl1 Then
                ' Inside TabControl1 only lsvGen on tbpGen is toggled, so other tab pages and
                ' their controls keep their state.
                For Each ctl2 As Control In TabControl1.Controls
                    If ctl2 Is tbpGen Then
                        For Each ctlsub As Control In tbpGen.Controls
                            If ctlsub Is lsvGen Then
                                ctlsub.Enabled = IsEnable
                            End If
                        Next
                    End If
                Next
            Else
                _ctl.Enabled = IsEnable
            End If
        Next
    End Sub

#End Region

    Private Sub tsbStmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStmSave.Click

        ' A list without _crlid has no stored record, so Save becomes Save As and inserts it
        ' instead of updating.
        If _crlid = "" Then
            tsbStmSaveAs_Click(Nothing, EventArgs.Empty)
            Exit Sub
        End If

        ' The same three checks as Save As run before any write: a non-blank name, at least one
        ' condition row and at least one checked output item; each failure shows a warning and
        ' saves nothing.
        If txtCrlName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อ Create list", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If dgvStatement.Rows.Count = 0 Then
            MessageBox.Show("กรุณาระบุเงื่อนไขในการสร้าง Create list", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If lsvGen.CheckedItems.Count = 0 Then
            MessageBox.Show("กรุณาระบุข้อมูลที่ต้องการแสดง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' After a successful update both panels are re-enabled, still subject to privilege, and
        ' crlCurtStatement records the saved statement text as the new baseline.
        If crlUpdate() Then
            MessageBox.Show("บันทึก Create list เรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReviewFilePanel(True)
            CreateListPanel(True, True)
            crlCurtStatement = txtStatement.Text
        End If

    End Sub

    Private Sub tsbStmSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStmSaveAs.Click

        If txtCrlName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อ Create list", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If dgvStatement.Rows.Count = 0 Then
            MessageBox.Show("กรุณาระบุเงื่อนไขในการสร้าง Create list", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If lsvGen.CheckedItems.Count = 0 Then
            MessageBox.Show("กรุณาระบุข้อมูลที่ต้องการแสดง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If crlSave() Then
            MessageBox.Show("บันทึก Create list เรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' A newly inserted list is marked as having no related review file, so CreateListPanel
            ' below does not lock it.
            crlHasRelatedRvf = False
            ReviewFilePanel(True)
            CreateListPanel(True, True)
            crlCurtStatement = txtStatement.Text
        End If

    End Sub


End Class
