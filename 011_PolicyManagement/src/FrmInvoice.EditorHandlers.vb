' Runs the editor form for invoice and receipt print templates: rows of template data in dgvData
' are dragged onto the header, body and footer panels, where each becomes a Label whose Name is
' the row's template data id. That shared name is the link between the two views. Grid checkbox
' changes find the matching panel control by it, and the ordering, alignment and delete buttons
' act on the control picked through Label_Click or btnPic_Click. Refresh must run after
' construction, because the constructor only stores the open mode and template id and Refresh
' loads everything from them. The add/edit panel pnlAddnew is shared by the add, edit, save and
' cancel handlers, which open, fill, clear and close it.
Imports BelsaVik
Partial Public Class FrmInvoice
    Inherits BelsaVik._inheritForm

    Private strSQL As String = ""
    ''' <summary>
    ''' The constructor always overwrites this with its optional argument, so it is "" unless the
    ''' caller passes an id. Refresh skips loading on an empty id in Add mode, and
    ''' btnViewDisplay_Click refuses to preview with one.
    ''' </summary>
    Private invdtemplateid As String = "1"
    Private invdtemplatefintype As String = ""
    ''' <summary>
    ''' Label size applied only when an edited template has print type 1, paired with A4PaperSize
    ''' for the paper panel.
    ''' </summary>
    Private A4size As New Size(793, 26)
    Private A4PaperSize As New Size(793, 1122)
    Private Slipsize As New Size(232, 26)
    ''' <summary>
    ''' Starts at the slip size and switches to A4size only in Edit mode for print type 1; Add mode
    ''' never changes it here.
    ''' </summary>
    Private labelsize As Size = Slipsize
    Dim imgPath As String = ""
    Private dictTempid As New Dictionary(Of String, String)

    ''' <summary>
    ''' Only records the mode and id; no data is read until Refresh runs.
    ''' </summary>
    Public Sub New(openmode As BelsaVik.OpenMode, Optional invdtemplateid As String = "")
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.openMode = openmode
        Me.invdtemplateid = invdtemplateid
    End Sub

    ''' <summary>
    ''' The FTP path and combos load before the mode switch so that the SelectedValue assignments
    ''' below have items to match. In Edit mode a missing template row exits early, which also skips
    ''' the header label setup at the end.
    ''' </summary>
    Public Overrides Sub Refresh()
        loadFtpPath()
        Call LoadCombo()
        Select Case openMode
            Case OpenMode.Add
                btnLoaddefault.Visible = True
                If invdtemplateid <> "" Then
                    tempCopy = getTemplateDetail(invdtemplateid)
                    Print_type = tempCopy.Item("printtype")
                    cboprinttype.SelectedValue = Print_type.ToString

                    invdtemplatefintype = GetTemplateType(invdtemplateid)
                    ' The fine-type combo is matched on a decimal value, so the string from
                    ' GetTemplateType is converted with CDec, which throws on an empty or
                    ' non-numeric string.
                    cbofintype.SelectedValue = CDec(invdtemplatefintype)

                    Load_TemplateData(invdtemplateid)
                    Load_TemplateView(invdtemplateid, False)
                End If
            Case OpenMode.Edit
                invdtemplateid = invdtemplateid
                btnLoaddefault.Visible = False
                Dim getTemplateData As DataRow = getTemplateDetail(invdtemplateid)
                If getTemplateData Is Nothing Then Exit Sub

                Print_type = getTemplateData.Item("printtype")
                cboprinttype.SelectedValue = Print_type.ToString
                ' Print type 1 switches the label size and paper panel to A4 and hides the slip
                ' width inputs; any other value shows the slip width inputs and hides the A4
                ' labels.
                If Print_type = 1 Then
                    labelsize = A4size
                    pnlPaperpage.Size = A4PaperSize

                    lbSlipPapersize.Visible = False
                    lbslipWidth.Visible = False
                    txtSlipWidth.Visible = False
                    lbSlipcm.Visible = False
                    lbA4Papersize.Visible = True
                    lbA4size.Visible = True
                Else
                    lbSlipPapersize.Visible = True
                    lbslipWidth.Visible = True
                    txtSlipWidth.Visible = True
                    lbSlipcm.Visible = True
                    lbA4Papersize.Visible = False
                    lbA4size.Visible = False
                End If
                ' Receives the same template row, after the paper panel size has been chosen
                ' above.
                getPaperSize(getTemplateData)

                invdtemplatefintype = GetTemplateType(invdtemplateid)
                cbofintype.SelectedValue = CDec(invdtemplatefintype)
                Load_TemplateData(invdtemplateid)
                Load_TemplateView(invdtemplateid, False)
        End Select

        ' Fine type "2" shows only the left header with a looked-up message; "3", "4" and "5" hide
        ' both header labels; any other value leaves them as the designer set them.
        If invdtemplatefintype <> "" Then
            Select Case invdtemplatefintype
                Case "2"
                    lblHeaderleft.Visible = True
                    lblHeaderleft.Text = getMessage("รายการทรัพยากรหาย")
                    lblheaderright.Visible = False
                Case "3", "4", "5"
                    lblHeaderleft.Visible = False
                    lblheaderright.Visible = False
            End Select
        End If

    End Sub

    Private Sub btnNewDetail_Click(sender As Object, e As EventArgs)
        If pnlAddnew.Visible Then
            pnlAddnew.Visible = False
        Else
            pnlAddnew.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons and picks the alignment by the sender's Name, so
    ''' renaming a button in the designer leaves its case unmatched and the click does nothing. All
    ''' three alignments keep the text on the top row.
    ''' </summary>
    Private Sub btnAlignLeft_Click(sender As Object, e As EventArgs) Handles btnAlignLeft.Click, btnAlignCenter.Click, btnAlignRight.Click
        If IsNothing(CurrentLabel) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการจัดรูปแบบ"))
        Else
            Dim obj As ToolStripButton = CType(sender, ToolStripButton)
            Select Case obj.Name
                Case "btnAlignLeft"
                    CurrentLabel.TextAlign = ContentAlignment.TopLeft
                Case "btnAlignCenter"
                    CurrentLabel.TextAlign = ContentAlignment.TopCenter
                Case "btnAlignRight"
                    CurrentLabel.TextAlign = ContentAlignment.TopRight
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Looks for the selected label by Name in header, then body, then footer, and stops at the
    ''' first match. Top-docked controls stack by child index, with higher indexes docked first, so
    ''' raising the index by one moves the label one place up.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If IsNothing(CurrentLabel) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการจัดรูปแบบ"))
        Else
            For i As Integer = 0 To pnlHeader.Controls.Count - 1
                If pnlHeader.Controls(i).Name = CurrentLabel.Name Then
                    pnlHeader.Controls.SetChildIndex(pnlHeader.Controls.Item(i), i + 1)
                    Exit Sub
                End If
            Next

            For i As Integer = 0 To pnlbody.Controls.Count - 1
                If pnlbody.Controls(i).Name = CurrentLabel.Name Then
                    pnlbody.Controls.SetChildIndex(pnlbody.Controls.Item(i), i + 1)
                    pnlbody.Refresh()
                    Exit Sub
                End If
            Next

            For i As Integer = 0 To pnlfooter.Controls.Count - 1
                If pnlfooter.Controls(i).Name = CurrentLabel.Name Then
                    pnlfooter.Controls.SetChildIndex(pnlfooter.Controls.Item(i), i + 1)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click: lowering the child index by one moves the matched control one place
    ''' down among the top-docked controls.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        If IsNothing(CurrentLabel) Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการจัดรูปแบบ"))
        Else
            For i As Integer = 0 To pnlHeader.Controls.Count - 1
                If pnlHeader.Controls(i).Name = CurrentLabel.Name Then
                    pnlHeader.Controls.SetChildIndex(pnlHeader.Controls.Item(i), i - 1)
                    Exit Sub
                End If
            Next

            For i As Integer = 0 To pnlbody.Controls.Count - 1
                If pnlbody.Controls(i).Name = CurrentLabel.Name Then
                    pnlbody.Controls.SetChildIndex(pnlbody.Controls.Item(i), i - 1)
                    pnlbody.Refresh()
                    Exit Sub
                End If
            Next

            For i As Integer = 0 To pnlfooter.Controls.Count - 1
                If pnlfooter.Controls(i).Name = CurrentLabel.Name Then
                    pnlfooter.Controls.SetChildIndex(pnlfooter.Controls.Item(i), i - 1)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Hides the control instead of removing it, so it keeps its Name in the panel and ticking its
    ''' row's visibility checkbox in dgvData shows it again. The label and picture selections are
    ''' cleared by each other's click handlers, so at most one of them is set here.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If IsNothing(CurrentLabel) Then
            If IsNothing(CurrentBtnPic) Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการจัดรูปแบบ"))
            Else
                CurrentBtnPic.Visible = False
            End If
        Else
            CurrentLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Bold text is the only selection marker: the previous label goes back to regular, the clicked
    ''' one turns bold, and any picture selection is dropped so btnDelete_Click acts on the label.
    ''' </summary>
    Private Sub Label_Click(sender As Object, e As EventArgs) Handles LblBarcode.Click, lblBib.Click, lblCallno.Click, lblitemfine.Click, lblLocation.Click,
    lblLocationTel.Click, lblOfficerName.Click, lblOrg.Click, lblPatronname.Click, lblPatrontype.Click, lblReceipt.Click,
    lblSignature.Click, lblTitle_.Click
        If Not IsNothing(CurrentLabel) Then
            PrevLabel = New Label
            PrevLabel = CurrentLabel
            PrevLabel.Font = New Font(PrevLabel.Font, FontStyle.Regular)
        End If

        If Not IsNothing(CurrentBtnPic) Then
            CurrentBtnPic = Nothing
        End If

        CurrentLabel = New Label
        CurrentLabel = CType(sender, Label)
        CurrentLabel.Font = New Font(CurrentLabel.Font, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Clears the label selection, restoring its font, so btnDelete_Click hides this button
    ''' instead.
    ''' </summary>
    Private Sub btnPic_Click(sender As Object, e As EventArgs)
        If Not IsNothing(CurrentLabel) Then
            PrevLabel = New Label
            PrevLabel = CurrentLabel
            PrevLabel.Font = New Font(PrevLabel.Font, FontStyle.Regular)
        End If

        CurrentLabel = Nothing
        CurrentBtnPic = New Button
        CurrentBtnPic = CType(sender, Button)
    End Sub

    ''' <summary>
    ''' Keeps column 1 as a 1-based row number, so row index 4 shows 5. It writes only when the text
    ''' differs, because each write raises CellValueChanged and forces another paint.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvData.RowPrePaint
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If CStr(dgv.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Mouse-down on any data cell starts a drag, except in the two checkbox columns, so clicks
    ''' there still toggle the box.
    ''' </summary>
    Private Sub DataGridView_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvData.CellMouseDown
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        If dgvData.Columns(e.ColumnIndex).Name = "colCheckvisible" Then Exit Sub
        If dgvData.Columns(e.ColumnIndex).Name = "ChkData" Then Exit Sub

        ' The payload is "id,display,part". Panel_DragDrop splits it on commas and reads fields 0,
        ' 1 and 2, so the display text must hold no comma.
        Dim selectedData As String = dgvData.Rows(e.RowIndex).Cells("COLINVTEMPDATAID").Value.ToString & "," & dgvData.Rows(e.RowIndex).Cells("coldisplay").Value.ToString & "," & dgvData.Rows(e.RowIndex).Cells("colinvdpart").Value.ToString
        dgvData.DoDragDrop(selectedData, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub dgvData_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvData.CellValueChanged
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' Mono raises this for each value Rows.Add sets: the row is whole once its id is in.
        If dgvData.Rows(e.RowIndex).Cells("COLINVTEMPDATAID").Value Is Nothing Then Exit Sub
        ' Commits the cell so the checkbox value read below is the new one; the invalidate
        ' repaints the toggled box at once.
        dgvData.EndEdit()
        If dgvData.Columns(e.ColumnIndex).Name = "colCheckvisible" Then dgvData.Invalidate()

        Dim templateDataID As String = dgvData.Rows(e.RowIndex).Cells("COLINVTEMPDATAID").Value.ToString
        Dim state As Boolean
        If CBool(dgvData.Rows(e.RowIndex).Cells("colCheckvisible").Value) Then
            state = True
        Else
            state = False
        End If

        ' In the header, a Button match is skipped and the search goes on, while Label and
        ' PictureBox matches take the new visibility and end the handler.
        For i As Integer = 0 To pnlHeader.Controls.Count - 1
            If pnlHeader.Controls(i).Name = templateDataID Then
                Select Case pnlHeader.Controls(i).GetType.ToString
                    Case "System.Windows.Forms.Button"

                    Case "System.Windows.Forms.Label"
                        Dim lbl As New Label
                        lbl = CType(pnlHeader.Controls(i), Label)
                        lbl.Visible = state
                        Exit Sub
                    Case "System.Windows.Forms.PictureBox"
                        Dim pic As New PictureBox
                        pic = CType(pnlHeader.Controls(i), PictureBox)
                        pic.Visible = state
                        Exit Sub
                End Select
            End If
        Next

        ' Body and footer matches are cast straight to Label, so these panels are expected to hold
        ' only labels.
        For i As Integer = 0 To pnlbody.Controls.Count - 1
            If pnlbody.Controls(i).Name = templateDataID Then
                Dim lbl As New Label
                lbl = CType(pnlbody.Controls(i), Label)
                lbl.Visible = state
                Exit Sub
            End If
        Next

        For i As Integer = 0 To pnlfooter.Controls.Count - 1
            If pnlfooter.Controls(i).Name = templateDataID Then
                Dim lbl As New Label
                lbl = CType(pnlfooter.Controls(i), Label)
                lbl.Visible = state
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits a checkbox click at once, so CellValueChanged fires on the click instead of when the
    ''' cell loses focus.
    ''' </summary>
    Private Sub dgvFine_CurrentCellDirtyStateChanged(sender As System.Object, e As System.EventArgs) Handles dgvData.CurrentCellDirtyStateChanged
        If dgvData.IsCurrentCellDirty Then
            dgvData.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' On success the panel closes and the grid reloads for the current template. On failure the
    ''' fields are cleared but the panel stays open.
    ''' </summary>
    Private Sub btnAddnewSave_Click(sender As Object, e As EventArgs) Handles btnAddnewSave.Click
        If AddnewSave() Then
            pnlAddnew.Visible = False
            Call CleanPnlAddnew()
            Call Load_TemplateData(invdtemplateid)
        Else
            Call CleanPnlAddnew()
        End If
    End Sub

    ''' <summary>
    ''' Acts as a toggle, and clears stale input before showing the panel.
    ''' </summary>
    Private Sub tsbadd_Click(sender As Object, e As EventArgs) Handles tsbadd.Click
        If Not pnlAddnew.Visible Then
            Call CleanPnlAddnew()
            pnlAddnew.Visible = True
        Else
            pnlAddnew.Visible = False
        End If
    End Sub

    Private Sub tsbedit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Dim lstid As New List(Of String)
        Dim invstempdataid As String = ""
        Dim selectedTypeID As String = ""

        ' Ends any pending edit so a ChkData box ticked just before this click is counted.
        dgvData.EndEdit()
        Dim selectdatarow As New DataGridViewRow
        For Each row As DataGridViewRow In dgvData.Rows
            If CBool(row.Cells("ChkData").Value) Then
                selectdatarow = row
                lstid.Add(row.Cells("colINVTEMPDATAID").Value.ToString)
                invstempdataid = row.Cells("colINVTEMPDATAID").Value.ToString
            End If
        Next

        ' Editing needs exactly one ticked row: none and more than one each show a warning and
        ' stop.
        If lstid.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf lstid.Count > 1 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไขครั้งละ 1 รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' If the panel is already open its fields are not cleared; the lines below overwrite them.
        If Not pnlAddnew.Visible Then
            pnlAddnew.Visible = True
            Call CleanPnlAddnew()
        End If

        ' The row whose display name is "Logo" keeps its name locked; only its detail can change.
        If selectdatarow.Cells("coldisplay").Value.ToString = "Logo" Then
            txtaddname.Enabled = False
        Else
            txtaddname.Enabled = True
        End If
        ' The row's id travels with the name box in its Tag.
        txtaddname.Tag = invstempdataid
        txtaddname.Text = selectdatarow.Cells("coldisplay").Value.ToString
        txtadddata.Text = selectdatarow.Cells("colDetail").Value.ToString
    End Sub

    Private Sub btnAddnewCancel_Click(sender As Object, e As EventArgs) Handles btnAddnewCancel.Click
        pnlAddnew.Visible = False
        Call CleanPnlAddnew()
    End Sub

    Private Sub btnViewDisplay_Click(sender As Object, e As EventArgs) Handles btnViewDisplay.Click
        ' An empty id means the template has not been saved yet, so there is nothing to preview.
        If invdtemplateid = "" Then
            MessageBox.Show(getMessage("กรุณาบันทึกเทมเพลทก่อนแสดงตัวอย่าง"))
            Exit Sub
        End If
        Load_TemplateView(invdtemplateid, True)
    End Sub

    Private Sub btnViewStruc_Click(sender As Object, e As EventArgs) Handles tsbViewStucture.Click
        Load_TemplateView(invdtemplateid, False)
    End Sub

    Private Sub btnLoaddefault_Click(sender As Object, e As EventArgs) Handles btnLoaddefault.Click
        ' No fine type (LoadCombo's "0" matches none, so nothing is selected) or print type "0"
        ' means nothing has been chosen, and a default layout needs both choices.
        If cbofintype.SelectedValue Is Nothing OrElse cbofintype.SelectedValue.ToString = "0" Then
            MessageBox.Show(getMessage("กรุณาระบุประเภทค่าปรับ"))
            Exit Sub
        End If
        If cboprinttype.SelectedValue.ToString = "0" Then
            MessageBox.Show(getMessage("กรุณาระบุปรูปแบบการพิมพ์"))
            Exit Sub
        End If
        Load_default()
    End Sub

    ' #######################################Paper size
    Private Sub btnSavePaperSize_Click(sender As Object, e As EventArgs) Handles btnSavePaperSize.Click
        ' Only empty text and exactly "0" are rejected: "0.0" passes this check. SaveAndDisplay
        ' runs only when SaveCopyFirst returns True.
        If txtSlipWidth.Text = "" OrElse txtSlipWidth.Text = "0" Then
            MessageBox.Show("กรุณาระบุค่าความกว้างกระดาษ")
            txtSlipWidth.Select()
            Exit Sub
        ElseIf SaveCopyFirst() Then
            SaveAndDisplay()
        End If
    End Sub

    ' #############################Drag&Drop
    Private Sub Panel_DragEnter(sender As Object, e As DragEventArgs) Handles pnlfooter.DragEnter, pnlbody.DragEnter, pnlHeader.DragEnter
        ' Accepts only text, which is the format dgvData_CellMouseDown sends.
        If (e.Data.GetDataPresent(DataFormats.Text)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub Panel_DragDrop(sender As Object, e As DragEventArgs) Handles pnlHeader.DragDrop, pnlfooter.DragDrop, pnlbody.DragDrop
        Dim lb As New Label
        Dim rowObj As String = e.Data.GetData(DataFormats.Text).ToString
        Dim selectedData() As String = rowObj.Split(","c)

        Dim pnlObj As Panel = CType(sender, Panel)
        Dim obj As New Control
        ' Removes any control already named with this id from the target panel, so dropping the
        ' same row twice leaves one label.
        For Each obj In pnlObj.Controls
            If obj.Name.Equals(selectedData(0)) Then
                pnlObj.Controls.Remove(obj)
            End If
        Next

        ' Section
        Dim dict_section As New Dictionary(Of String, String)
        dict_section.Add("1", "Header-หัวใบเสร็จรับเงิน")
        dict_section.Add("2", "Body-เนื้อหาเสร็จรับเงิน")
        dict_section.Add("3", "Footer-ท้ายใบเสร็จรับเงิน")
        ' A row with a non-empty part may only land on the panel whose Tag equals that part, "1",
        ' "2" or "3". For example, part "3" dropped on a panel tagged "1" shows a message naming
        ' the section for "3" and adds nothing. A blank part fits any panel.
        If Trim(selectedData(2)) <> "" And pnlObj.Tag.ToString <> selectedData(2) Then
            MessageBox.Show("ข้อมูล" & selectedData(1) & " สามารถใช้งานได้ในส่วน " & dict_section(selectedData(2)))
            Exit Sub
        End If

        lb.Text = selectedData(1)
        lb.Name = selectedData(0)
        lb.AutoSize = False
        lb.TextAlign = ContentAlignment.TopLeft
        ' The width is replaced once the label is docked to the top and stretched across the
        ' panel; the 26-pixel height is what remains.
        lb.Size = New Size(232, 26)
        AddHandler lb.Click, AddressOf Label_Click
        pnlObj.Controls.Add(lb)

        lb.Dock = DockStyle.Top
        ' Child index 0 makes the label the last one docked, so it appears below the existing
        ' top-docked labels.
        pnlObj.Controls.SetChildIndex(lb, 0)
        pnlObj.Refresh()

    End Sub

    ' ##################################Change Width Paper size
    Private Sub txtWidth_MouseDown(sender As Object, e As MouseEventArgs) Handles txtSlipWidth.MouseDown, txtMGTop.MouseDown, txtMGRight.MouseDown, txtMGLeft.MouseDown, txtMGbottom.MouseDown
        ' Highlights any size or margin box on mouse-down; only the slip width box is reset on
        ' mouse leave, so margin boxes keep the highlight.
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = SystemColors.Info
    End Sub

    Private Sub txtNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSlipWidth.KeyPress, txtMGTop.KeyPress, txtMGRight.KeyPress, txtMGLeft.KeyPress, txtMGbottom.KeyPress
        Dim asciiCode As Integer = Asc(e.KeyChar)
        ' Allows digits, backspace (8), delete (127) and the dot (46); any other typed key is
        ' dropped, so "1.5" can be typed but "-" cannot.
        If (asciiCode >= 48 AndAlso asciiCode <= 57) Then Exit Sub
        If (asciiCode = 8) Then Exit Sub
        If (asciiCode = 127) Then Exit Sub
        If (asciiCode = 46) Then Exit Sub 'จุด "."
        e.Handled = True
    End Sub

    Private Sub txtWidth_MouseLeave(sender As Object, e As EventArgs) Handles txtSlipWidth.MouseLeave
        Dim txt As TextBox = CType(sender, TextBox)
        txt.BackColor = SystemColors.Window
    End Sub

    ' ##################################Change Paragraph Picture
    Private Sub LeftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeftToolStripMenuItem.Click
        ' Acts on the first Button found in pnlPic, not on CurrentBtnPic; the Right and Center
        ' menu items below do the same with their own alignment.
        For Each obj In pnlPic.Controls
            If TypeOf (obj) Is Button Then
                Dim pic As Button = CType(obj, Button)
                pic.ImageAlign = ContentAlignment.TopLeft
                Exit For
            End If
        Next
    End Sub

    Private Sub RightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RightToolStripMenuItem.Click
        For Each obj In pnlPic.Controls
            If TypeOf (obj) Is Button Then
                Dim pic As Button = CType(obj, Button)
                pic.ImageAlign = ContentAlignment.TopRight
                Exit For
            End If
        Next
    End Sub

    Private Sub CenterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CenterToolStripMenuItem.Click
        For Each obj In pnlPic.Controls
            If TypeOf (obj) Is Button Then
                Dim pic As Button = CType(obj, Button)
                pic.ImageAlign = ContentAlignment.TopCenter
                Exit For
            End If
        Next
    End Sub

End Class
