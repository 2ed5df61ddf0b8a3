' Handles the MARC editor's grid clicks, menu commands and background status checks. A click on a
' worksheet row does several things in turn. It opens a fixed-field dialog for tags 006–008, then
' an authority lookup for tags listed in HtAuthControl, then an indicator picker for tags above
' 009. Menu handlers turn the worksheet into a MARC string, save it and reload it, open help
' windows, and pass on template and export requests. Three BackgroundWorkers look up index,
' union-catalog and deletion status off the UI thread. Their completion handlers copy each Boolean
' result into a check box.
Imports System.IO
Imports System.ComponentModel
Partial Public NotInheritable Class FrmMarcEditor
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Every dialog branch writes its result straight into the clicked row's cells. It then calls
    ''' RefreshEdit so that an open cell editor shows the new value.
    ''' </summary>
    Private Sub dgvWorkSheet_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkSheet.CellClick
        Dim rs As DataGridViewRow = dgvWorkSheet.Rows(e.RowIndex)
        Dim tag As String = rs.Cells(ColTag.Name).Value
        Select Case tag
            Case "006"
                Dim value As String = rs.Cells(ColData.Name).Value
                ' When a 006 is still empty, it is seeded from the 008. Mid takes 17 characters
                ' from 1-based position 19, which are 008 positions 18–34 counted from zero. If
                ' the record has no 008, the dialog opens with the empty value.
                If value = "" Then
                    Dim row As DataGridViewRow = (From r As DataGridViewRow In dgvWorkSheet.Rows.Cast(Of DataGridViewRow) Where CStr(r.Cells(ColTag.Name).Value) = "008").FirstOrDefault
                    If row IsNot Nothing Then
                        value = Mid(row.Cells(ColData.Name).Value, 19, 17)
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor
                Dim matfrm As New Frm006
                ' The material type comes from leader characters 7 and 8 (1-based), which are
                ' leader positions 06 and 07. All three fixed-field dialogs receive the same
                ' material type.
                matfrm.getForm(value, getMatType(Mid(txtLeader.Text, 7, 1), Mid(txtLeader.Text, 8, 1)))
                Me.Cursor = Cursors.Default
                If matfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rs.Cells(ColData.Name).Value = matfrm.getValue
                    dgvWorkSheet.RefreshEdit()
                End If
            Case "007"
                Me.Cursor = Cursors.WaitCursor
                Dim matfrm As New Frm007
                matfrm.getForm(rs.Cells(ColData.Name).Value, getMatType(Mid(txtLeader.Text, 7, 1), Mid(txtLeader.Text, 8, 1)))
                Me.Cursor = Cursors.Default
                If matfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rs.Cells(ColData.Name).Value = matfrm.getValue
                    dgvWorkSheet.RefreshEdit()
                End If
            Case "008"
                Me.Cursor = Cursors.WaitCursor
                Dim matfrm As New Frm008
                matfrm.getForm(rs.Cells(ColData.Name).Value, getMatType(Mid(txtLeader.Text, 7, 1), Mid(txtLeader.Text, 8, 1)))
                Me.Cursor = Cursors.Default
                If matfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    rs.Cells(ColData.Name).Value = matfrm.getValue
                    dgvWorkSheet.RefreshEdit()
                End If
        End Select

        ' The authority lookup runs only for a tag that has an HtAuthControl entry and only when
        ' the data column was clicked. The entry's value ("1", "2" or "3") chooses how the
        ' returned indicators are placed.
        If Me.HtAuthControl.ContainsKey(rs.Cells(ColTag.Name).Value) Then
            If e.ColumnIndex = ColData.Index Then
                Dim inputed As String = Me.HtAuthControl.Item(rs.Cells(ColTag.Name).Value.ToString).ToString
                ' The message is shown and the handler returns when Authority.exe is not in the
                ' Authority subfolder of the application directory.
                If Not File.Exists(My.Application.Info.DirectoryPath & "\Authority\Authority.exe") Then MessageBox.Show(Me.getMessage("ระบบไม่รองรับงานควบคุมรายการหลักฐาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
                Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Authority\Authority.exe")
                ' The type is looked up by full name, the assembly's simple name plus
                ' ".AuthFrmUCLink". If it is not found, classType is Nothing and IsAssignableFrom
                ' returns False, which leads to the Exit Sub below.
                Dim classType As Type = asm.GetType(asm.GetName().Name & ".AuthFrmUCLink")
                Dim instance As Boolean = GetType(BelsaVik.ItfLinkAuth).IsAssignableFrom(classType)
                If instance Then
                    Dim obj As BelsaVik.ItfLinkAuth = System.Activator.CreateInstance(classType)
                    Dim AuthFrm As Form = obj.getForm(rs.Cells(ColTag.Name).Value, rs.Cells(ColData.Name).Value, inputed, rs.Cells(ColAuth.Name).Value, "BIB", "MARC")
                    If AuthFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' In each case the data and authority ID cells are replaced. For example,
                        ' tag 600 under "2" gets the authority's first indicator and second
                        ' indicator "4". Tag 650 under "2" falls to Case Else and gets "#" and the
                        ' authority's second indicator.
                        Select Case inputed
                            Case "1"
                                rs.Cells(ColData.Name).Value = obj.ReturnAuth
                                rs.Cells(ColAuth.Name).Value = obj.ReturnAuthID
                                Select Case rs.Cells(ColTag.Name).Value.ToString
                                    Case "130"
                                        rs.Cells(ColInd1.Name).Value = obj.ReturnAuthIndc2
                                        rs.Cells(ColInd2.Name).Value = "#"
                                    Case Else
                                        rs.Cells(ColInd1.Name).Value = obj.ReturnAuthIndc1
                                        rs.Cells(ColInd2.Name).Value = "#"
                                End Select
                            Case "2"
                                rs.Cells(ColData.Name).Value = obj.ReturnAuth
                                rs.Cells(ColAuth.Name).Value = obj.ReturnAuthID
                                Select Case rs.Cells(ColTag.Name).Value.ToString
                                    Case "600", "610", "611"
                                        rs.Cells(ColInd1.Name).Value = obj.ReturnAuthIndc1
                                        rs.Cells(ColInd2.Name).Value = "4"
                                    Case "630"
                                        rs.Cells(ColInd1.Name).Value = obj.ReturnAuthIndc2
                                        rs.Cells(ColInd2.Name).Value = "4"
                                    Case Else
                                        rs.Cells(ColInd1.Name).Value = "#"
                                        rs.Cells(ColInd2.Name).Value = obj.ReturnAuthIndc2
                                End Select
                            Case "3"
                                rs.Cells(ColData.Name).Value = obj.ReturnAuth
                                rs.Cells(ColAuth.Name).Value = obj.ReturnAuthID
                                Select Case rs.Cells(ColTag.Name).Value.ToString
                                    Case "830"
                                        rs.Cells(ColInd1.Name).Value = "#"
                                        rs.Cells(ColInd2.Name).Value = obj.ReturnAuthIndc2
                                    Case Else
                                        rs.Cells(ColInd1.Name).Value = obj.ReturnAuthIndc1
                                        rs.Cells(ColInd2.Name).Value = "#"
                                End Select
                        End Select
                        dgvWorkSheet.RefreshEdit()
                    End If
                Else
                    ' Returning here also skips the indicator menu and the row selection that
                    ' follow.
                    Exit Sub
                End If
            End If
        End If
        rs = Nothing


        Dim curRow As DataGridViewRow = dgvWorkSheet.Rows(e.RowIndex)

        ' The comparison is between strings, so "245" > "009" is true and "008" is false. Control
        ' fields 001–009 therefore get no indicator menu.
        If (CStr(curRow.Cells(ColTag.Name).Value) > "009") Then
            'Create Indicator 1 And 2
            AddHandler mnuInd.ItemClicked, Sub(s1 As Object, e1 As ToolStripItemClickedEventArgs)
                                               dgvWorkSheet.CurrentCell.Value = Mid(e1.ClickedItem.Text, 1, 1)
                                               dgvWorkSheet.RefreshEdit()
                                           End Sub
            Select Case dgvWorkSheet.Columns(e.ColumnIndex).Name
                Case ColInd1.Name
                    mnuInd.Items.Clear()
                    ' "# Undefined" is added only when the tag has no indicator rows at all for
                    ' either indicator. A tag with rows for indicator 2 only still gets an empty
                    ' indicator 1 menu.
                    If (From x As BelsaVik.CatData.BibIndicatorRow In mngfile.Data.BibIndicator Where x.Tag = curRow.Cells(ColTag.Name).Value).Any = False Then
                        mnuInd.Items.Add("# Undefined")
                    End If
                    mnuInd.Items.AddRange((From r As BelsaVik.CatData.BibIndicatorRow In mngfile.Data.BibIndicator Where r.Tag = curRow.Cells(ColTag.Name).Value AndAlso r.Ind = "1" _
                                           Select New ToolStripButton(r.IndicatorCode & " " & r.Description)).ToArray)

                    ' PerformLayout sizes the rebuilt item list before the menu is shown at the
                    ' point FixedFieldGrid.belowCell works out for the current cell.
                    mnuInd.PerformLayout()
                    mnuInd.Show(dgvWorkSheet, FixedFieldGrid.belowCell(dgvWorkSheet))
                Case ColInd2.Name
                    mnuInd.Items.Clear()
                    If (From x As BelsaVik.CatData.BibIndicatorRow In mngfile.Data.BibIndicator Where x.Tag = curRow.Cells(ColTag.Name).Value).Any = False Then
                        mnuInd.Items.Add("# Undefined")
                    End If
                    mnuInd.Items.AddRange((From r As BelsaVik.CatData.BibIndicatorRow In mngfile.Data.BibIndicator Where r.Tag = curRow.Cells(ColTag.Name).Value AndAlso r.Ind = "2" _
                                           Select New ToolStripButton(r.IndicatorCode & " " & r.Description)).ToArray)
                    mnuInd.PerformLayout()
                    mnuInd.Show(dgvWorkSheet, FixedFieldGrid.belowCell(dgvWorkSheet))
            End Select
        End If
        ' The clicked row is highlighted after any dialog or menu, but only if no earlier Exit Sub
        ' returned.
        dgvWorkSheet.CurrentRow.Selected = True

    End Sub


    ''' <summary>
    ''' The worksheet is turned into a MARC string and edited in FrmNonMarc. Cancelling either
    ''' dialog leaves the current record unchanged.
    ''' </summary>
    Private Sub mnuEditor_MenuOpenNonMarc() Handles mnuEditor.MenuOpenNonMarc
        Dim mrc As String = worksheet2Marc(txtLeader.Text, dgvWorkSheet, ColTag, ColInd1, ColInd2, ColData, Nothing)
        Dim frmNonMarc As New FrmNonMarc(mrc, mngfile.Data.Language)
        If frmNonMarc.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim input As New FrmInputBox("ระเบียนบรรณานุกรมอย่างง่าย", "โปรดเลือก")
            input.addRadioButton("สร้างระเบียนใหม่", True)
            input.addRadioButton("แทนที่ระเบียนเดิม", False)

            If input.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim controls = input.getResultControl
                ' Select Case True runs the first option whose radio button is checked. The first
                ' button ("new record") is checked by default.
                Select Case True
                    Case CType(controls(0), RadioButton).Checked
                        Dim frm As New FrmMarcEditor(BelsaVik.RecordSource.None)
                        ' The new editor is opened in CREATE mode as a maximized MDI child, so the
                        ' current record stays as it was.
                        frm.getForm(System.Text.Encoding.UTF8.GetBytes(frmNonMarc.getMARC), BelsaVik.OpenBibMode.CREATE)
                        frm.MdiParent = BelsaVik.PublicVar.MainForm
                        frm.WindowState = FormWindowState.Maximized
                        frm.Show()
                        frm.BringToFront()
                    Case CType(controls(1), RadioButton).Checked
                        ' The source is reset before this form reloads from the edited MARC bytes,
                        ' keeping its current open mode.
                        _source = BelsaVik.RecordSource.None
                        getForm(System.Text.Encoding.UTF8.GetBytes(frmNonMarc.getMARC), _mode)
                End Select

            End If

        End If
    End Sub

    ''' <summary>
    ''' _SaveCompleted is cleared first, so it reads True only after saveBibRecord reports success
    ''' through Loading.Show. On success the record is reloaded by _BibID in UPDATE mode, so the
    ''' grid shows the saved state.
    ''' </summary>
    Private Sub mnuEditor_MenuSaveRecord() Handles mnuEditor.MenuSaveRecord
        _SaveCompleted = False
        If BelsaVik.Loading.Show(AddressOf saveBibRecord, "กำลังบันทึก ...") Then
            _SaveCompleted = True
            _source = BelsaVik.RecordSource.None
            getForm(_BibID, BelsaVik.OpenBibMode.UPDATE)
        End If
    End Sub

    Private Sub mnuEditor_MenuHelpMarc() Handles mnuEditor.MenuHelpMarc
        Dim wdn As New FrmHelpMarc(mngfile.Data)
        Dim wma As New BelsaVik.WindowsAlphaSlide(wdn)
        AddHandler wdn.Activated, AddressOf wma.ShowBackGround
        AddHandler wdn.Deactivate, AddressOf wma.HideBackGround
        ' The help window is centred on this form. A form width of 1000 and a help width of 600
        ' give pntX = 200. A help window wider than the form is clamped to 0.
        Dim pntX As Integer = (Me.Width - wdn.Width) / 2
        If pntX < 0 Then pntX = 0
        Dim pntY As Integer = (Me.Height - wdn.Height) / 2
        If pntY < 0 Then pntY = 0
        ' WindowsAlphaSlide shows the window at the screen point converted from form coordinates.
        ' The Activated and Deactivate handlers above show and hide its background.
        wma.ShowForm(Me.PointToScreen(New Point(pntX, pntY)), wdn.Size)
    End Sub

    Private Sub cmiSubfield_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiSubfield.Click
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        ' Subfield help applies only to tags after "009", which have subfields.
        If CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value) > "009" = False Then Exit Sub

        Dim bibTag As BelsaVik.CatData.BibTagRow = (From o As BelsaVik.CatData.BibTagRow In mngfile.Data.BibTag Where o.TagID = CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value)).FirstOrDefault
        Dim sub2Rows = From o As BelsaVik.CatData.BibSubfieldRow In mngfile.Data.BibSubfield Where o.TagID = CStr(dgvWorkSheet.CurrentRow.Cells(ColTag.Name).Value)
        ' bibTag comes from FirstOrDefault. A tag missing from BibTag gives Nothing here, and
        ' reading its TagID fails.
        Dim wdn As New FrmHelpSubfield(bibTag.TagID, bibTag.TagName, sub2Rows)
        Dim wma As New BelsaVik.WindowsAlphaSlide(wdn)
        AddHandler wdn.Activated, AddressOf wma.ShowBackGround
        AddHandler wdn.Deactivate, AddressOf wma.HideBackGround
        ' Choosing a subfield in the help window calls help_SubfieldSelected, which appends the
        ' code to the current row.
        AddHandler wdn.SubfieldSelected, AddressOf help_SubfieldSelected
        wdn.Show()
    End Sub

    Private Sub help_SubfieldSelected(ByVal subfield As String)
        ' EndEdit commits any pending cell edit first, so the appended text builds on what the
        ' user typed and the edit is not lost.
        dgvWorkSheet.EndEdit()
        With dgvWorkSheet.CurrentRow.Cells(ColData.Name)
            If CStr(.Value).Trim = "" Then
                .Value = BelsaVik.Library.LibConfig.SubfieldCode & subfield
            Else
                ' Existing text is trimmed and the new subfield follows one space. "abc" with
                ' subfield "b" becomes "abc " plus the configured subfield code plus "b".
                .Value = CStr(.Value).Trim & " " & BelsaVik.Library.LibConfig.SubfieldCode & subfield
            End If
            dgvWorkSheet.RefreshEdit()
        End With

    End Sub

    Private Sub mnuEditor_MenuTemplateChange(ByVal templateid As String) Handles mnuEditor.MenuTemplateChange
        loadTemplate(templateid)
    End Sub

    Private Sub mnuEditor_MenuExportRecord(ByVal format As ExportFormat) Handles mnuEditor.MenuExportRecord
        exportMARC(format)
    End Sub

    Private Sub bgwIndex_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwIndex.DoWork
        Dim idx As New BelsaVik.SolrIndex
        If idx.UseSolr Then
            ' The worker's argument is passed to ExistBib. When Solr is not in use, the result is
            ' False and the index box ends up unchecked.
            e.Result = idx.ExistBib(e.Argument)
        Else
            e.Result = False
        End If
    End Sub

    Private Sub bgwIndex_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwIndex.RunWorkerCompleted
        ' A worker may finish after the form has closed. Changing a control on a disposed form
        ' would throw, so the handler returns first.
        If Me.IsDisposed Then Exit Sub
        chkIndex.CheckState = If(CBool(e.Result), CheckState.Checked, CheckState.Unchecked)
    End Sub

    Private Sub bgwUnion_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwUnion.DoWork
        Dim um As New UnionCatalog
        ' If the connection fails, e.Result stays Nothing, and CBool(Nothing) is False, so
        ' chkUnion is left unchecked.
        If Not um.OpenConnection Then Exit Sub
        e.Result = um.checkExistBib(e.Argument)
    End Sub

    Private Sub bgwUnion_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwUnion.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        chkUnion.CheckState = If(CBool(e.Result), CheckState.Checked, CheckState.Unchecked)
    End Sub

    Private Sub bgwStatus_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwStatus.DoWork
        ' This runs on the worker thread, so checkBibDeleted is called off the UI thread with the
        ' worker's argument.
        e.Result = Me.checkBibDeleted(e.Argument)
    End Sub

    Private Sub bgwStatus_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwStatus.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        chkDelete.CheckState = If(CBool(e.Result), CheckState.Checked, CheckState.Unchecked)
    End Sub

    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHide.Click
        ' One button toggles the editor menu and swaps its arrow icon to show which way the next
        ' click moves it.
        If mnuEditor.Visible Then
            btnHide.Image = My.Resources.ToDown24
            mnuEditor.Visible = False
        Else
            btnHide.Image = My.Resources.ToUp24
            mnuEditor.Visible = True
        End If
    End Sub

    Private Sub myContextMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles myContextMenuStrip.ItemClicked
        ' The context menu is closed before forwarding. Each item then clicks the matching editor
        ' button, so the add, remove and repeat logic lives only in mnuEditor.
        Me.myContextMenuStrip.Close()
        Select Case e.ClickedItem.Name
            Case cmiAddTag.Name
                CType(mnuEditor.btnAddTag, Windows.Forms.Button).PerformClick()
            Case cmiRemTag.Name
                CType(mnuEditor.btnRemTag, Windows.Forms.Button).PerformClick()
            Case cmiRepTag.Name
                CType(mnuEditor.btnRepTag, Windows.Forms.Button).PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' This closes the indicator menu after a pick. The value itself is written by the handlers
    ''' attached in dgvWorkSheet_CellClick.
    ''' </summary>
    Private Sub mnuInd_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked
        Me.mnuInd.Close()

    End Sub
End Class
