Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
''' <summary>
''' The rest of the holdings editor: its templates, the tag rows it adds and checks, saving a new
''' holding, and the handlers of its buttons, menus and worksheet.
''' </summary>
Partial Public Class UscMARCHoldEditor
    Private templates As DataTable

    Private Function getMessage(ByVal key As String, ByVal ParamArray args() As Object) As String
        Return MessageLanguage.getMessage([GetType], key, args)
    End Function

#Region "Templates"
    ''' <summary>The holdings templates the officer owns or shares, the default first; defaultTemplate is set to it.</summary>
    Private Sub getAllTemplate()
        Dim sql As String = "select a.templateid, a.templatename, decode(b.templateid, null, 'N', 'Y') isdefault from " &
            "(select templateid, templatename from lib_template where templatetype=:type1 and (ownerid=:ownerid or shared='Y')) a left join " &
            "(select templateid from lib_templatedefault where templatetype=:type2 and officerid=:officerid) b on a.templateid=b.templateid " &
            "order by decode(b.templateid, null, '1', '0')||lower(a.templatename)"
        Dim type As String = CInt(TemplateType.Holding).ToString
        templates = New DbExecute().GetRows(sql, New SQLParam(":type1", type), New SQLParam(":ownerid", Member.Users.UserID),
                                            New SQLParam(":type2", type), New SQLParam(":officerid", Member.Users.UserID))
        defaultTemplate = ""
        If templates IsNot Nothing AndAlso templates.Rows.Count > 0 Then defaultTemplate = templates.Rows(0)("templateid").ToString
    End Sub

    ''' <summary>
    ''' Fills the worksheet with a template's fields (or the built-in holdings worksheet,
    ''' lib_initemplate type 2, when none is given); without either, the default 008.
    ''' </summary>
    Private Sub loadDefaultTemplate(ByVal templateID As String)
        Dim db As New DbExecute
        Dim dt As DataTable = Nothing
        If templateID <> "" Then
            dt = db.GetRows("select tagid, indicator1, indicator2, subfield from lib_templatedata where templateid=:id order by linenumber", New SQLParam(":id", templateID))
            Dim ldr As String = db.GetResult("select leader from lib_template where templateid=:id", New SQLParam(":id", templateID))
            If ldr.Length = 24 Then DefaultLdr = ldr
        End If
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            dt = db.GetRows("select tagid, indicator1, indicator2, subfield from lib_initemplate where type='2' and tagid<>'ldr' order by tagid")
        End If
        dgvHoldsWorkSheet.Rows.Clear()
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            dgvHoldsWorkSheet.Rows.Add("008", "", "", Defult008, "1")
        Else
            For Each r As DataRow In dt.Rows
                Dim data As String = r("subfield").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), "")
                If r("tagid").ToString = "008" AndAlso data.Trim("#"c, " "c) = "" Then data = Defult008
                dgvHoldsWorkSheet.Rows.Add(r("tagid").ToString, r("indicator1").ToString, r("indicator2").ToString, data, (dgvHoldsWorkSheet.Rows.Count + 1).ToString)
            Next
        End If
        txtLeader.Text = DefaultLdr
    End Sub

    Private Sub cmsTemplate_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsTemplate.Opening
        cmsTemplate.Items.Clear()
        If templates Is Nothing Then getAllTemplate()
        If templates Is Nothing OrElse templates.Rows.Count = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        For Each r As DataRow In templates.Rows
            cmsTemplate.Items.Add(New ToolStripMenuItem(r("templatename").ToString) With {.Tag = r("templateid").ToString})
        Next
    End Sub

    Private Sub cmsTemplate_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsTemplate.ItemClicked
        ApplyTemplate(CStr(e.ClickedItem.Tag))
    End Sub

    Private Sub btnTemplate_Click(sender As Object, e As EventArgs) Handles btnTemplate.Click
        ApplyTemplate(defaultTemplate)
    End Sub

    ''' <summary>Only a new holding's worksheet is replaced by a template.</summary>
    Private Sub ApplyTemplate(ByVal templateID As String)
        If _holdingID <> "h########" Then
            MessageBox.Show(getMessage("ใช้ template ได้เฉพาะระเบียนใหม่เท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        loadDefaultTemplate(templateID)
        genLeader()
        MarkChanged()
    End Sub
#End Region

#Region "Tags"
    Private Function ContainTag(ByVal tagid As String) As Boolean
        Return dgvHoldsWorkSheet.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("tagid").Value) = tagid)
    End Function

    ''' <summary>Adds a checked field as a new worksheet row at the given line number.</summary>
    Private Sub AddTag(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String, ByVal line As Integer)
        If Not _verify.Verify(tagid, ind1, ind2, data) Then Exit Sub
        If ContainTag(tagid) AndAlso Not _verify.isRepeatableTag(tagid) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 24, "1") & vbCrLf & "Tag " & tagid & getMessage(" ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim i As Integer = dgvHoldsWorkSheet.Rows.Add(tagid, ind1, ind2, data, line.ToString)
        If tagid < "010" Then dgvHoldsWorkSheet.Rows(i).Cells(1).ReadOnly = True : dgvHoldsWorkSheet.Rows(i).Cells(2).ReadOnly = True
        If tagid = "853" OrElse tagid = "854" OrElse tagid = "855" Then dgvHoldsWorkSheet.Rows(i).Cells(3).ReadOnly = True
        MarkChanged()
    End Sub

    Private Sub MarkChanged()
        If isSave Then
            isSave = False
            If Not Me.Text.EndsWith(" *") Then Me.Text &= " *"
        End If
    End Sub

    Private Sub btnAddTag_Click(sender As Object, e As EventArgs) Handles btnAddTag.Click, mnuAddTag.Click
        DlgAdd()
    End Sub

    ''' <summary>Removes the selected rows; a pattern line that issues already follow stays.</summary>
    Private Sub btnRemTag_Click(sender As Object, e As EventArgs) Handles btnRemTag.Click, mnuRemTag.Click
        Dim rows = dgvHoldsWorkSheet.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.OwningRow).Distinct.ToList
        If rows.Count = 0 AndAlso dgvHoldsWorkSheet.CurrentRow IsNot Nothing Then rows.Add(dgvHoldsWorkSheet.CurrentRow)
        For Each r In rows
            Dim tag As String = CStr(r.Cells("tagid").Value)
            If (tag = "853" OrElse tag = "854" OrElse tag = "855") AndAlso _holdingID <> "h########" AndAlso Fc.isPtUse(_holdingID, CStr(r.Cells(4).Value)) Then
                MessageBox.Show(getMessage("ไม่สามารถลบรูปแบบ {0} ที่มีการลงทะเบียนแล้วได้", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Continue For
            End If
            dgvHoldsWorkSheet.Rows.Remove(r)
            MarkChanged()
        Next
        genLeader()
    End Sub

    Private Sub btnRepTag_Click(sender As Object, e As EventArgs) Handles btnRepTag.Click, mnuRepTag.Click
        If dgvHoldsWorkSheet.CurrentRow Is Nothing Then Exit Sub
        RepeateTag(dgvHoldsWorkSheet.CurrentRow)
        MarkChanged()
        genLeader()
    End Sub
#End Region

#Region "Save"
    Private Sub mnSave_Click(sender As Object, e As EventArgs) Handles mnSave.Click
        saveHold()
    End Sub

    ''' <summary>
    ''' Saves the worksheet: every field must pass the holdings format and a location be chosen; a
    ''' new holding is created first (one per location of a bib), then its fields are written.
    ''' </summary>
    Private Sub saveHold()
        dgvHoldsWorkSheet.EndEdit()
        For Each r As DataGridViewRow In dgvHoldsWorkSheet.Rows
            If Not _verify.Verify(CStr(r.Cells("tagid").Value), CStr(r.Cells("I1").Value), CStr(r.Cells("I2").Value), CStr(r.Cells("Data").Value)) Then Exit Sub
        Next
        If cmbLocation.SelectedValue Is Nothing Then
            MessageBox.Show(getMessage("กรุณาเลือกสถานที่จัดเก็บ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If _holdingID = "h########" OrElse _holdingID = "" Then
            Dim db As New DbExecute
            Dim loc As String = cmbLocation.SelectedValue.ToString
            If db.ExecuteScalar("select count(holdingid) from lib_srlmarcholding where bibid=:bibid and locationid=:locationid and substr(leader,6,1)<>'d'",
                                New SQLParam(":bibid", _bibID), New SQLParam(":locationid", loc)) > 0 Then
                MessageBox.Show(getMessage("สถานที่จัดเก็บไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim hid As String = Fc.genHoldID
            db.Execute("insert into lib_srlmarcholding(holdingid, bibid, leader, vdid, locationid, indexingflag, numofyear, unitofbind, binddelay, claimintervel, reclaimintervel, maximumclaim, editmanualflag, delflag) " &
                       "values(:holdingid, :bibid, :leader, :vdid, :locationid, '1', 1, 12, 1, 30, 15, 3, 0, 0)",
                       New SQLParam(":holdingid", hid), New SQLParam(":bibid", _bibID), New SQLParam(":leader", txtLeader.Text),
                       New SQLParam(":vdid", If(cmbVendor.SelectedValue Is Nothing, "", cmbVendor.SelectedValue.ToString)), New SQLParam(":locationid", loc))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 22, "3") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            _holdingID = hid
            txtHoldingid.Text = hid
            Fc.saveHistory(hid, 12)
        End If
        UpdateHold()
    End Sub

    Private Sub tbBtNew_Click(sender As Object, e As EventArgs) Handles tbBtNew.Click
        If Not isSave AndAlso MessageBox.Show(getMessage("ข้อมูลยังไม่ได้บันทึก ต้องการสร้างระเบียนใหม่ใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        getForm(_bibID, "h########", SerialMode.Add)
    End Sub

    Private Sub tbBtDelHold_Click(sender As Object, e As EventArgs) Handles tbBtDelHold.Click
        If MessageBox.Show(getMessage("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Fc.UpdateHold_DeleteHold(_holdingID)
        Fc.saveHistory(_holdingID, 31)
        HoldResult = DialogResult.Abort
        If ParentForm IsNot Nothing Then ParentForm.Close()
    End Sub

    ''' <summary>The bib status of the holding's bibliographic record.</summary>
    Private Sub getBibStatus(ByVal holdingID As String)
        Dim s As String = New DbExecute().GetResult("select b.bibstatusid from lib_bibinfo b join lib_srlmarcholding h on h.bibid=b.bibid where h.holdingid=:holdingid", New SQLParam(":holdingid", holdingID))
        _bibStatus = If(IsNumeric(s), CType(CInt(s), BibStatus), BibStatus.Available)
    End Sub
#End Region

#Region "Worksheet"
    Private Sub UscMARCHoldEditor_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler dgvHoldsWorkSheet.CellBeginEdit, AddressOf dgvHoldsWorkSheet_CellBeginEdit
        If _holdingID <> "" AndAlso _holdingID <> "h########" Then
            Dim dt As DataTable = New DbExecute().GetRows("select min(dateact) firstdate, max(dateact) lastdate from lib_bibhistory where bibid=:id", New SQLParam(":id", _holdingID))
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                lblCreate.Text = getMessage("สร้าง: {0}", BelsaVik.Dates.DateTime.to_ShortDate(dt.Rows(0)("firstdate").ToString))
                lblLastUpd.Text = getMessage("แก้ไขล่าสุด: {0}", BelsaVik.Dates.DateTime.to_ShortDate(dt.Rows(0)("lastdate").ToString))
            End If
        End If
    End Sub

    Private Sub dgvHoldsWorkSheet_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvHoldsWorkSheet.EditingControlShowing
        _EditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        If _EditingControl IsNot Nothing Then prevCont = _EditingControl.Text
    End Sub

    ''' <summary>
    ''' An indicator cell lists the tag's indicator codes; the 008 and pattern data cells open their
    ''' own editors. Any change marks the worksheet unsaved.
    ''' </summary>
    Private Sub dgvHoldsWorkSheet_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHoldsWorkSheet.CellClick
        If e.RowIndex < 0 OrElse _mode = SerialMode.ViewDetail Then Exit Sub
        Dim row As DataGridViewRow = dgvHoldsWorkSheet.Rows(e.RowIndex)
        selectedItem = row
        Dim tag As String = CStr(row.Cells("tagid").Value)
        Select Case e.ColumnIndex
            Case 1, 2
                If tag < "010" Then Exit Sub
                MenuStripInd.Items.Clear()
                For Each ind In InitialLoadData.dsHold.Indicator.Where(Function(r) r.TagID = tag AndAlso r.IndicatorNo = e.ColumnIndex)
                    MenuStripInd.Items.Add(ind.IndicatorCode & " " & ind.Description)
                Next
                If MenuStripInd.Items.Count > 0 Then
                    MenuStripInd.Tag = row.Cells(e.ColumnIndex)
                    MenuStripInd.Show(dgvHoldsWorkSheet, dgvHoldsWorkSheet.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                End If
            Case 3
                If tag = "008" Then
                    oDlg008 = New FrmHold008(CStr(row.Cells(3).Value))
                    If oDlg008.ShowDialog = DialogResult.OK Then row.Cells(3).Value = oDlg008.get008 : MarkChanged()
                ElseIf (tag = "853" OrElse tag = "854" OrElse tag = "855") AndAlso Not (_holdingID <> "h########" AndAlso Fc.isPtUse(_holdingID, CStr(row.Cells(4).Value))) Then
                    oDlg853 = New FrmPatternTag(_holdingID, CInt(tag))
                    oDlg853.Indicator1 = CStr(row.Cells(1).Value)
                    oDlg853.Indicator2 = CStr(row.Cells(2).Value)
                    oDlg853.Data = CStr(row.Cells(3).Value)
                    If oDlg853.ShowDialog = DialogResult.OK Then
                        row.Cells(1).Value = oDlg853.Indicator1
                        row.Cells(2).Value = oDlg853.Indicator2
                        row.Cells(3).Value = oDlg853.Data
                        MarkChanged()
                        genLeader()
                    End If
                End If
        End Select
    End Sub

    Private Sub MenuStripInd_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStripInd.ItemClicked
        CType(MenuStripInd.Tag, DataGridViewCell).Value = e.ClickedItem.Text.Substring(0, 1)
        MarkChanged()
    End Sub

    ''' <summary>A right click selects the row under the mouse first, so the menu acts on it.</summary>
    Private Sub dgvHoldsWorkSheet_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvHoldsWorkSheet.CellMouseDown
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            dgvHoldsWorkSheet.CurrentCell = dgvHoldsWorkSheet.Rows(e.RowIndex).Cells(e.ColumnIndex)
            selectedItem = dgvHoldsWorkSheet.Rows(e.RowIndex)
        End If
    End Sub

    Private Sub dgvHoldsWorkSheet_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvHoldsWorkSheet.MouseDown
        If dgvHoldsWorkSheet.HitTest(e.X, e.Y).RowIndex < 0 Then dgvHoldsWorkSheet.ClearSelection()
    End Sub

    Private Sub btnFont_Click(sender As Object, e As EventArgs) Handles btnFont.Click
        myFontDialog.Font = dgvHoldsWorkSheet.Font
        If myFontDialog.ShowDialog = DialogResult.OK Then
            LocalSettings.Default.WorksheetFont = myFontDialog.Font
            LocalSettings.Default.Save()
            loadStyle()
        End If
    End Sub

    Private Sub btnBkColor_Click(sender As Object, e As EventArgs) Handles btnBkColor.Click
        myColorDialog.Color = dgvHoldsWorkSheet.BackgroundColor
        If myColorDialog.ShowDialog = DialogResult.OK Then
            LocalSettings.Default.WorksheetBackColor = myColorDialog.Color
            LocalSettings.Default.Save()
            loadStyle()
        End If
    End Sub

    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        LocalSettings.Default.WorksheetGrid = Not LocalSettings.Default.WorksheetGrid
        LocalSettings.Default.Save()
        loadStyle()
    End Sub

    ''' <summary>Folds the header's second row (vendor and subscription) away and back.</summary>
    Private Sub bntSplit_Click(sender As Object, e As EventArgs) Handles bntSplit.Click
        Dim folded As Boolean = bntSplit.ImageIndex = 1
        For Each c As Control In TableLayoutPanel1.Controls
            If TableLayoutPanel1.GetRow(c) > 0 AndAlso c IsNot bntSplit Then c.Visible = folded
        Next
        bntSplit.ImageIndex = If(folded, 0, 1)
    End Sub
#End Region

#Region "Other screens"
    Private Sub btnBtHelp_Click(sender As Object, e As EventArgs) Handles btnBtHelp.Click
        Dim frm As New FrmHelpHoldMarc
        frm.Show()
    End Sub

    Private Sub btnHistory_Click(sender As Object, e As EventArgs) Handles btnHistory.Click
        If _holdingID = "h########" Then Exit Sub
        Dim dlg As New DlgRecHistory(_holdingID, "")
        dlg.ShowDialog()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        print()
    End Sub

    ''' <summary>One page of the worksheet: the holding, its leader and a line per field.</summary>
    Private Sub PrintDoc_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        Dim y As Single = e.MarginBounds.Top
        Dim f As Font = dgvHoldsWorkSheet.Font
        Dim lines As New List(Of String) From {"MARC Holdings " & _holdingID, "LDR " & txtLeader.Text}
        For Each r As DataGridViewRow In dgvHoldsWorkSheet.Rows
            lines.Add(String.Format("{0} {1}{2} {3}", r.Cells("tagid").Value, If(CStr(r.Cells("I1").Value), " "), If(CStr(r.Cells("I2").Value), " "), r.Cells("Data").Value))
        Next
        For Each l In lines
            e.Graphics.DrawString(l, f, Brushes.Black, New RectangleF(e.MarginBounds.Left, y, e.MarginBounds.Width, e.MarginBounds.Bottom - y))
            y += e.Graphics.MeasureString(l, f, e.MarginBounds.Width).Height + 2
        Next
    End Sub

    Private Sub tbBtExp_Click(sender As Object, e As EventArgs) Handles tbBtExp.Click
        cmsExport.Show(tbBtExp, New Point(0, tbBtExp.Height))
    End Sub

    Private Sub cmsExport_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsExport.ItemClicked
        cmsExport.Close()
        Select Case True
            Case e.ClickedItem Is tmiMarc : exportMARC(ExportFormat.MARC)
            Case e.ClickedItem Is tmiXml : exportMARC(ExportFormat.MARCXML)
            Case e.ClickedItem Is tmiMods : exportMARC(ExportFormat.MODS)
            Case e.ClickedItem Is tmiDtd : exportMARC(ExportFormat.DTD)
        End Select
    End Sub

    ''' <summary>Opens the holding's bibliographic record in the cataloguing editor.</summary>
    Private Sub btnLinkBib_Click(sender As Object, e As EventArgs) Handles btnLinkBib.Click
        Dim path As String = My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe"
        If Not IO.File.Exists(path) Then
            MessageBox.Show(getMessage("ระบบไม่รองรับงานจัดทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim ass As Reflection.Assembly = Reflection.Assembly.LoadFrom(path)
        Dim editor As ItfMarcEditor = TryCast(ass.CreateInstance(ass.GetName.Name & ".FrmMarcEditor"), ItfMarcEditor)
        If editor Is Nothing Then Exit Sub
        Dim frm As Form = editor.getForm(_bibID, OpenBibMode.HoldingMode)
        If ParentForm IsNot Nothing AndAlso ParentForm.MdiParent IsNot Nothing Then frm.MdiParent = ParentForm.MdiParent
        frm.Show()
    End Sub

    ''' <summary>Picks another holding of the same bib and opens it in this editor.</summary>
    Private Sub btnLinkHolds_Click(sender As Object, e As EventArgs) Handles btnLinkHolds.Click
        Dim frm As New FrmAllHoldings(_bibID)
        If frm.ShowDialog = DialogResult.OK AndAlso frm._selecthid <> "" Then getForm(_bibID, frm._selecthid, SerialMode.Edit)
    End Sub

    Private Sub bntView_Click(sender As Object, e As EventArgs) Handles bntView.Click
        Dim frm As New FrmSubScripInfo(_bibID, If(cmbLocation.SelectedValue Is Nothing, "", cmbLocation.SelectedValue.ToString))
        frm.ShowDialog()
    End Sub

    ''' <summary>Registers a subscription for the bib in Acquisition (its DlgSubscription).</summary>
    Private Sub BntaddAcqsub_Click(sender As Object, e As EventArgs) Handles BntaddAcqsub.Click
        Dim path As String = My.Application.Info.DirectoryPath & "\Acquisition\Acquisition.exe"
        If Not IO.File.Exists(path) Then
            MessageBox.Show(getMessage("ระบบไม่รองรับงานจัดหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim ass As Reflection.Assembly = Reflection.Assembly.LoadFrom(path)
        Dim subscription As ItfSrlSubscription = TryCast(ass.CreateInstance(ass.GetName.Name & ".DlgSubscription"), ItfSrlSubscription)
        If subscription Is Nothing Then Exit Sub
        Dim db As New DbExecute
        Dim title As String = db.GetResult("select title from lib_bibinfo where bibid=:bibid", New SQLParam(":bibid", _bibID))
        Dim issn As String = db.GetResult("select isbnissn from lib_bibisbn where bibid=:bibid", New SQLParam(":bibid", _bibID))
        Dim lang As String = db.GetResult("select lang from lib_bibinfo where bibid=:bibid", New SQLParam(":bibid", _bibID))
        Dim loc As Integer = If(cmbLocation.SelectedValue Is Nothing, 0, CInt(cmbLocation.SelectedValue))
        If subscription.getForm(_bibID, _holdingID, loc, title, issn, lang, txtFreq.Text).ShowDialog = DialogResult.OK Then loadVendor()
    End Sub
#End Region
End Class
