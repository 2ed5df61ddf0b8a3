' Drives the catalog search form's result grid and facet tree. Each grid row is bound to a
' SearchResult. Heading rows whose hit is not "" or "1" can be expanded or collapsed, either
' through the plus/minus glyph that dgvSearch_CellPainting draws and dgvSearch_MouseUp hit-tests,
' or by double-click. Record and item rows send icon-column clicks and context-menu commands to
' cmi handlers. Those handlers act on dgvSearch.CurrentRow, resolve the bib ID through findBibID,
' and open the matching form: as a maximized MDI child when this form sits in the main form,
' otherwise as a modal dialog. Serial forms are loaded at run time from SerialControl.exe.
#Region "Imports"
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Reflection
Imports NorvilorLib = BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports System.Collections.Generic
Imports System.Linq
#End Region

Partial Public NotInheritable Class FrmSearch
    Inherits _inheritForm
    Implements ItfCatSearch

#Region "Variables"
#End Region

#Region "Designer"
#End Region

#Region "Structure"
    Class Locations
        Property LocationID As String
        Property LocationName As String
    End Class
    ''' <summary>
    ''' One grid row: a heading with its hit count (expand not None), a record (bibid set) or an
    ''' item (itemid set); level sets the indent, 12 px per level, for both text and glyph.
    ''' </summary>
    Public Class SearchResult
        Property likeKeyword As String
        Property title As String
        ''' <summary>
        ''' Kept as text and compared as strings, so "" and "1" mark a single record while values
        ''' such as "2" or "15" compare greater than "1" and are treated as headings.
        ''' </summary>
        Property hit As String
        Property bibid As String
        Property itemid As String
        Property indexid As String
        Property bibstatusid As String
        ''' <summary>
        ''' None marks a row that cannot be expanded; Collapse draws a plus glyph and Expand a minus
        ''' glyph.
        ''' </summary>
        Property expand As ExpandedMode = ExpandedMode.None
        Property parent As SearchResult
        Property recno As String
        Property level As Integer
        ' Filled when a heading or a bib row is expanded (nodeExpand)
        Property pubbeyear As String
        Property barcode As String
        Property canAdjustBarcode As Boolean
    End Class
    Public Class Mattypes
        Public MattypeID As String
        Public MattypeName As String
    End Class
    Public Class Languages
        Public LangCode As String
        Public LangName As String
    End Class
    ''' <summary>
    ''' Three SQL texts, each kept with its own parameter list.
    ''' </summary>
    Public Class ListSQL
        Public Search As String
        Public Total As String
        Public Facet As String
        Public SearchParam As New List(Of SQLParam)
        Public TotalParam As New List(Of SQLParam)
        Public FacetParam As New List(Of SQLParam)
    End Class
#End Region

#Region "tree facet"
    ''' <summary>
    ''' Facet values sit one level below a group node whose Tag carries the SearchFacet.FacetType;
    ''' that Tag is paired with the value text to form the new facet.
    ''' </summary>
    Private Sub trvFacet_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseDoubleClick
        ' Group nodes and nodes that carry their own Tag are not facet values and are ignored.
        If e.Node.Level = 0 OrElse e.Node.Tag IsNot Nothing Then Exit Sub
        If isBasicSearch Then
            ' The node text ends in a count in parentheses; cutting at the last "(" and trimming
            ' turns "Fiction (12)" into "Fiction".
            If searchBasic.AddFacet(New KeyValuePair(Of SearchFacet.FacetType, String)(e.Node.Parent.Tag, e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim())) Then
                ' The tree is cleared and the search re-run only when AddFacet returns True;
                ' otherwise the grid and tree stay as they are.
                trvFacet.Nodes.Clear()
                btnSearch_Click(Nothing, System.EventArgs.Empty)
            End If
        Else
            If searchAdvance.AddFacet(New KeyValuePair(Of SearchFacet.FacetType, String)(e.Node.Parent.Tag, e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim())) Then
                trvFacet.Nodes.Clear()
                btnSearch_Click(Nothing, System.EventArgs.Empty)
            End If
        End If
    End Sub
#End Region

#Region "dgvSearch"
    ''' <summary>
    ''' Rules which context-menu commands apply before the menu shows; dgvSearch_MouseDown has
    ''' already moved the current row under the cursor.
    ''' </summary>
    Private Sub cmsSearch_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsSearch.Opening
        If dgvSearch.CurrentRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        ' Heading rows grouping several hits have no single record to act on, so no menu opens for
        ' them.
        If row.hit > "1" Then
            e.Cancel = True
            Exit Sub
        End If

        If isBasicSearch Then
            Select Case searchBasic.searchPart.searchType
                ' For identifier searches in basic mode, Copy and History are turned off; advanced
                ' search always enables both.
                Case SearchFrom.Issn_All, SearchFrom.Isbn_All, SearchFrom.Bookcode_All, SearchFrom.Issn_Key, SearchFrom.Isbn_Key, SearchFrom.Bookcode_Key
                    cmiCopy.Enabled = False
                    cmiHistory.Enabled = False
                Case Else
                    cmiCopy.Enabled = True
                    cmiHistory.Enabled = True
            End Select
        Else
            cmiCopy.Enabled = True
            cmiHistory.Enabled = True
        End If

        ' Item editing is offered only on rows that carry an item ID.
        If row.itemid = "" Then cmiEditItem.Visible = False Else cmiEditItem.Visible = True

    End Sub
    ''' <summary>
    ''' Every cmi handler follows the same first steps: take CurrentRow, resolve the bib ID with
    ''' findBibID, and stop on an empty result.
    ''' </summary>
    Private Sub cmiEditBib_Click(sender As Object, e As System.EventArgs) Handles cmiEditBib.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        Dim frm = New FrmMarcEditor(RecordSource.Database)
        frm.getForm(bibID, OpenBibMode.Update)
        ' Inside the main MDI window the editor opens as a maximized child and this form stays
        ' usable; anywhere else it opens modally.
        If Me.ParentForm Is PublicVar.MainForm Then
            frm.MdiParent = PublicVar.MainForm
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            frm.ShowDialog()
        End If

    End Sub
    Private Sub cmiEditItem_Click(sender As Object, e As System.EventArgs) Handles cmiEditItem.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        ' Serial items are edited by a form from the separate SerialControl program; all other
        ' items use FrmItem.
        If GlobalFunction.getMatType(bibID) = MatType.Continue Then
            '#### กรณีที่เป็น Serial ####
            If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe") Then
                MessageBox.Show(getMessage("ระบบไม่รองรับงานวารสารและสิ่งพิมพ์ต่อเนื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The type is looked up by the assembly's own name plus ".FrmSrlItem" and checked
            ' against ItfSrlItem before the cast, so a mismatched executable shows a warning
            ' instead of throwing on DirectCast.
            Dim assy As [Assembly] = [Assembly].LoadFrom(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe")
            Dim form As Type = assy.GetType(assy.GetName().Name & ".FrmSrlItem")
            Dim isCastable As Boolean = GetType(ItfSrlItem).IsAssignableFrom(form)
            If isCastable Then  'จะต้อง assign ได้ ถึงจะ cast
                Dim frm As ItfSrlItem = DirectCast(Activator.CreateInstance(form), ItfSrlItem)
                Dim winform As Form = frm.getForm(bibID, row.itemid, "", "", OpenMode.Update)
                winform.ShowDialog()
            Else
                MessageBox.Show(getMessage("ไม่สามารถแสดงรายการได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        ' The item form is modal and is disposed once it closes.
        Dim frm2 = New FrmItem(bibID, row.itemid, OpenMode.Update)
        frm2.ShowDialog()
        frm2.Dispose()

    End Sub
    ''' <summary>
    ''' Same flow as editing the bib, but the MARC editor opens in Copy mode.
    ''' </summary>
    Private Sub cmiCopy_Click(sender As Object, e As System.EventArgs) Handles cmiCopy.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        Dim frm = New FrmMarcEditor(RecordSource.Database)
        frm.getForm(bibID, OpenBibMode.Copy)
        If Me.ParentForm Is PublicVar.MainForm Then
            frm.MdiParent = PublicVar.MainForm
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            frm.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Rows without an item ID delete the whole bibliographic record; item rows delete only that
    ''' item. Each case asks first.
    ''' </summary>
    Private Sub cmiDelete_Click(sender As Object, e As System.EventArgs) Handles cmiDelete.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        If row.itemid = "" Then
            If MessageBox.Show(getMessage("คุณต้องการลบระเบียนบรรณานุกรม ""{0}"" ใช่หรือไม่", bibID), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim f As New FrmMarcEditor(RecordSource.Database)
                f.deleteBib(bibID)
                ' Reloads the current page so the deleted row disappears from the grid.
                NavigatePage(pageNo)
            End If
        Else
            If MessageBox.Show(getMessage("คุณต้องการลบรายการทรัพยากร ""{0}"" ใช่หรือไม่", row.itemid), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim f As New FrmItemList()
                f.deleteItem(New String() {row.itemid})
                NavigatePage(pageNo)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the list of items belonging to the resolved bib record.
    ''' </summary>
    Private Sub cmiItem_Click(sender As Object, e As System.EventArgs) Handles cmiItem.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        Dim frm = New FrmItemList()
        frm.getForm(bibID)
        If Me.ParentForm Is PublicVar.MainForm Then
            frm.MdiParent = PublicVar.MainForm
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            frm.ShowDialog()
        End If


    End Sub
    ''' <summary>
    ''' Holding editing applies only to serial records; other material types get a warning and stop
    ''' here.
    ''' </summary>
    Private Sub cmiHolding_Click(sender As Object, e As System.EventArgs) Handles cmiHolding.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        If GlobalFunction.getMatType(bibID) <> MatType.Continue Then
            MessageBox.Show(getMessage("ไม่สามารถแก้ไขได้ เนื่องจากระเบียน ""{0}"" ไม่ใช่วารสารหรือสิ่งพิมพ์ต่อเนื่อง", bibID), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim holdingForm As New FrmHoldingList(bibID)
        ' Nothing more happens unless the holding list dialog returns OK; holdingForm.getHoldingID
        ' is read after it closes.
        If holdingForm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The executable is checked only after the holding dialog, so the user picks a holding
        ' before learning that serial support is missing.
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe") Then
            MessageBox.Show(getMessage("ระบบไม่รองรับงานวารสารและสิ่งพิมพ์ต่อเนื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim assy As [Assembly] = [Assembly].LoadFrom(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe")
        ' The check-in form is loaded the same way as FrmSrlItem and must implement
        ' ItfMainCheckin.
        Dim formType As Type = assy.GetType(assy.GetName().Name & ".FrmMainCheckin")
        Dim isCastable As Boolean = GetType(ItfMainCheckin).IsAssignableFrom(formType)

        If isCastable Then  'จะต้อง assign ได้ ถึงจะ cast
            ' Disposes any check-in form of the same type already in the parent container before a
            ' new one is created.
            If Me.Parent IsNot Nothing Then
                For Each ctrl As Control In Me.Parent.Controls
                    If ctrl.GetType() Is formType Then
                        ctrl.Dispose()
                    End If
                Next
            End If

            Dim checkinFrm As ItfMainCheckin = DirectCast(Activator.CreateInstance(formType), ItfMainCheckin)
            ' An empty holding ID opens the check-in form in HoldingEdit mode; a chosen holding
            ' opens it in HoldingRecon mode.
            Dim frm = checkinFrm.getForm(bibID, holdingForm.getHoldingID, If(holdingForm.getHoldingID = "", SerialMode.HoldingEdit, SerialMode.HoldingRecon))
            If Me.ParentForm Is PublicVar.MainForm Then
                frm.MdiParent = PublicVar.MainForm
                frm.WindowState = FormWindowState.Maximized
                frm.Show()
            Else
                frm.ShowDialog()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Used when the form is opened to pick a record: the caller reads selectedBibID and
    ''' selectedItemID afterwards.
    ''' </summary>
    Private Sub cmiSelect_Click(sender As Object, e As System.EventArgs) Handles cmiSelect.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If
        selectedBibID = bibID
        selectedItemID = row.itemid
        ' Setting DialogResult closes a modally shown form and returns OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub cmiHistory_Click(sender As Object, e As System.EventArgs) Handles cmiHistory.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        Dim frm As New FrmBibHistory(bibID)
        frm.ShowDialog()
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' likeKeyword can span several lines; splitting on CR and LF keeps only the text before the
    ''' first line break for BrowseAlpha.
    ''' </summary>
    Private Sub cmiBrowse_Click(sender As Object, e As System.EventArgs) Handles cmiBrowse.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim mainText As String = row.likeKeyword.Split(vbCrLf.ToCharArray())(0)
        BrowseAlpha(mainText)
    End Sub
    ''' <summary>
    ''' Bib rows are shown in the MARC viewer; item rows open FrmItem read-only.
    ''' </summary>
    Private Sub cmiView_Click(sender As Object, e As System.EventArgs) Handles cmiView.Click
        Dim row As SearchResult = dgvSearch.CurrentRow.DataBoundItem
        Dim bibID As String = findBibID(row.bibid, row.indexid)
        If bibID = "" Then
            Exit Sub
        End If

        If row.itemid = "" Then 'แสดงระเบียนบรรณานุกรม
            Dim frmView As FrmViewMarc
            ' Reuses an already open FrmViewMarc so each new bib is added to the same viewer
            ' instead of opening another window.
            Dim frm As Form = (From o As Form In My.Application.OpenForms Where TypeOf o Is FrmViewMarc).FirstOrDefault
            If frm Is Nothing Then
                frmView = New FrmViewMarc()
            Else
                frmView = DirectCast(frm, FrmViewMarc)
            End If
            frmView.AddBib(bibID)
            frmView.Show()
            frmView.Select()

        Else
            'แสดงระเบียนทรัพยากร
            Dim frm = New FrmItem(bibID, row.itemid, OpenMode.ReadOnly)
            frm.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' After each bind, blanks icons that do not apply to a row and marks rows whose bibstatusid is
    ''' "0" in red.
    ''' </summary>
    Private Sub dgvSearch_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvSearch.DataBindingComplete
        If dgvSearch.Rows.Count = 0 Then Exit Sub

        For Each r As DataGridViewRow In dgvSearch.Rows
            Dim row As SearchResult = r.DataBoundItem
            ' Single-record rows keep their icons, except the select icon when the row lacks the
            ' ID the current selectMode needs.
            If row.hit = "" OrElse row.hit = "1" Then
                If selectMode = SelectMode.BibSelect Then
                    If row.bibid = "" Then
                        r.Cells(ColSelect1.Name).Value = blankImage
                    End If
                ElseIf selectMode = SelectMode.ItemSelect Then
                    If row.itemid = "" Then
                        r.Cells(ColSelect1.Name).Value = blankImage
                    End If
                End If
            Else
                ' Heading rows lose the edit, select, browse and view icons, which matches
                ' dgvSearch_CellClick ignoring expandable rows.
                r.Cells(ColEdit1.Name).Value = blankImage
                r.Cells(ColSelect1.Name).Value = blankImage
                r.Cells(ColBrowse1.Name).Value = blankImage
                r.Cells(ColView1.Name).Value = blankImage
            End If
            If row.bibstatusid = "0" Then     '0: รายการที่ถูกลบ
                r.DefaultCellStyle.BackColor = Color.Red
            End If
        Next
    End Sub
    ''' <summary>
    ''' Double-clicking a record acts like clicking its Edit icon (Display mode) or its Select icon;
    ''' double-clicking a heading toggles it.
    ''' </summary>
    Private Sub dgvSearch_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearch.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub
        Dim row As SearchResult = dgvSearch.Rows(e.RowIndex).DataBoundItem
        ' hit is compared as a string here too: "" and "1" count as single records, and so does
        ' any row whose expand is None.
        If row.hit <= "1" OrElse row.expand = ExpandedMode.None Then
            If selectMode = SelectMode.Display Then
                ' The reached handlers act on dgvSearch.CurrentRow, not on e.RowIndex.
                dgvSearch_CellClick(Nothing, New DataGridViewCellEventArgs(ColEdit1.Index, e.RowIndex))
            Else
                dgvSearch_CellClick(Nothing, New DataGridViewCellEventArgs(ColSelect1.Index, e.RowIndex))
            End If
        Else
            If row.expand = ExpandedMode.Collapse Then
                nodeExpand(searchBasic.searchPart.searchType, searchBasic.searchPart.searchLocID, row)
            ElseIf row.expand = ExpandedMode.Expand Then
                nodeCollapse(row)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Dispatches clicks on the icon columns to the matching context-menu handler.
    ''' </summary>
    Private Sub dgvSearch_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearch.CellClick
        If e.RowIndex = -1 Then Exit Sub
        Dim row As SearchResult = dgvSearch.Rows(e.RowIndex).DataBoundItem
        ' Expandable heading rows have blanked icons and no single record, so their clicks are
        ' ignored.
        If row.expand <> ExpandedMode.None Then Exit Sub

        Select Case dgvSearch.Columns(e.ColumnIndex).Name
            Case ColEdit1.Name
                If row.itemid = "" Then
                    cmiEditBib_Click(Nothing, New EventArgs)
                Else
                    cmiEditItem_Click(Nothing, New EventArgs)
                End If
            Case ColSelect1.Name
                cmiSelect_Click(Nothing, New EventArgs)
            Case ColBrowse1.Name
                cmiBrowse_Click(Nothing, New EventArgs)
            Case ColView1.Name
                cmiView_Click(Nothing, New EventArgs)
        End Select

    End Sub
    ''' <summary>
    ''' A right-click selects the row under the cursor before cmsSearch opens, so the menu handlers
    ''' reading CurrentRow act on that row.
    ''' </summary>
    Private Sub dgvSearch_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvSearch.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = dgvSearch.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell Then
                ' An already selected row is left alone, so an existing multi-row selection is
                ' kept.
                If dgvSearch.Rows(ht.RowIndex).Selected = False Then
                    dgvSearch.ClearSelection()
                    dgvSearch.CurrentCell = dgvSearch.Rows(ht.RowIndex).Cells(0)
                    dgvSearch.Rows(ht.RowIndex).Selected = True
                End If	'row.Selected
            End If	'HitTestType.Cell
        End If	'Button.Right
    End Sub
    ''' <summary>
    ''' A left click on the key column toggles a heading only when it lands near the glyph drawn by
    ''' dgvSearch_CellPainting.
    ''' </summary>
    Private Sub dgvSearch_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvSearch.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ht As DataGridView.HitTestInfo = dgvSearch.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.ColumnIndex = ColKey1.Index Then
                Dim row As SearchResult = dgvSearch.Rows(ht.RowIndex).DataBoundItem
                If row.expand <> ExpandedMode.None Then
                    Dim pt = dgvSearch.GetCellDisplayRectangle(ht.ColumnIndex, ht.RowIndex, False).Location
                    ' The 9x9 glyph at Left+2+level*12, Top+7 gets 4 px of slack on every side,
                    ' giving 17x17; for a level-1 cell at (100,40) the glyph spans x 114..122 and
                    ' the hit box x 110..126.
                    Dim bounds = New Rectangle(pt.X + 2 + row.level * 12 - 4, pt.Y + 7 - 4, 17, 17)
                    If bounds.Contains(e.X, e.Y) Then
                        If row.expand = ExpandedMode.Collapse Then
                            nodeExpand(searchBasic.searchPart.searchType, searchBasic.searchPart.searchLocID, row)
                        ElseIf row.expand = ExpandedMode.Expand Then
                            nodeCollapse(row)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies only to the key column in basic search.
    ''' </summary>
    Private Sub dgvSearch_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSearch.CellFormatting
        If e.RowIndex = -1 OrElse e.ColumnIndex <> ColKey1.Index OrElse Not isBasicSearch Then Exit Sub
        ' The rows nodeExpand lists under a heading carry no key: a record shows its title and year,
        ' an item its barcode.
        Dim row As SearchResult = dgvSearch.Rows(e.RowIndex).DataBoundItem
        If row.likeKeyword <> "" Then Exit Sub
        ' Item rows show their barcode; record rows show the title, followed by the year in
        ' parentheses when pubbeyear is not empty.
        e.Value = If(row.itemid <> "", row.barcode, row.title & If(row.pubbeyear <> "", " (" & row.pubbeyear & ")", ""))
    End Sub
    ''' <summary>
    ''' Paints the key column itself: indent, selection background, plus/minus glyph, gold
    ''' highlights under the search key, then the text.
    ''' </summary>
    Private Sub dgvSearch_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSearch.CellPainting
        On Error GoTo 0
        If e.RowIndex = -1 OrElse e.ColumnIndex <> ColKey1.Index OrElse Not isBasicSearch Then Exit Sub

        Dim row As SearchResult = dgvSearch.Rows(e.RowIndex).DataBoundItem
        ' Left padding grows by (level+1)*12, so the text starts right after the glyph; at level 2
        ' the glyph covers +26..+34 and the text starts at +36.
        e.CellStyle.Padding = New Padding(e.CellStyle.Padding.Left + (row.level + 1) * 12, e.CellStyle.Padding.Top, e.CellStyle.Padding.Right, e.CellStyle.Padding.Bottom)
        ' Marks the cell as painted here, so the grid does not draw it again over this painting.
        e.Handled = True

        e.PaintBackground(e.CellBounds, True)
        ' Mono paints no selection colour here, though PaintContent writes the text in the selection's
        ' colour (white on white): the selected cell gets its background as .NET paints it.
        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
            Using br As New SolidBrush(e.CellStyle.SelectionBackColor)
                e.Graphics.FillRectangle(br, e.CellBounds.Left, e.CellBounds.Top, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
            End Using
        End If
        ' Glyph position, which dgvSearch_MouseUp's hit box must match; rows whose expand is None
        ' get no glyph.
        Dim rect As Rectangle = New Rectangle(e.CellBounds.Left + 2 + row.level * 12, e.CellBounds.Top + 7, 9, 9)
        If row.expand = ExpandedMode.Collapse Then
            e.Graphics.DrawImageUnscaled(My.Resources.Plus, rect)
        ElseIf row.expand = ExpandedMode.Expand Then
            e.Graphics.DrawImageUnscaled(My.Resources.Minus, rect)
        End If

        ' Only the first line of the displayed value is searched for the key, ignoring case.
        If isKeySearch AndAlso searchBasic.searchPart.searchKey <> "" Then
            ' Uses FormattedValue, so rows given text by dgvSearch_CellFormatting are highlighted
            ' on that text.
            Dim mainText As String = e.FormattedValue.ToString().Split(ControlChars.Lf).First()
            Dim bound_text As New Rectangle(e.CellBounds.Left + e.CellStyle.Padding.Left, e.CellBounds.Top, e.CellBounds.Width, e.CellBounds.Height)
            Dim bound_keyword As New Rectangle()
            bound_keyword.Y = bound_text.Y + 2
            Dim keywordIndex As Integer = mainText.IndexOf(searchBasic.searchPart.searchKey, 0, StringComparison.InvariantCultureIgnoreCase)
            While keywordIndex > -1
                Dim text_leading As String = mainText.Substring(0, keywordIndex)
                Dim keyword As String = mainText.Substring(keywordIndex, searchBasic.searchPart.searchKey.Length)
                Dim size_leading As Size = TextRenderer.MeasureText(e.Graphics, text_leading, e.CellStyle.Font, bound_text.Size, TextFormatFlags.NoPadding)
                Dim size_keyword As Size = TextRenderer.MeasureText(e.Graphics, keyword, e.CellStyle.Font, bound_text.Size, TextFormatFlags.NoPadding)
                bound_keyword.Width = size_keyword.Width
                bound_keyword.Height = size_keyword.Height + 2
                ' The box starts at the indented text start plus the measured width of the text
                ' before the match; e.g. key "art" in "Art and Heart" gives boxes at index 0 and
                ' index 10.
                bound_keyword.X = bound_text.X + size_leading.Width + 3
                Dim br As New SolidBrush(Color.Gold)
                e.Graphics.FillRectangle(br, bound_keyword)
                br.Dispose()

                ' Searching again from one character past the last match also highlights
                ' overlapping occurrences.
                keywordIndex = mainText.IndexOf(searchBasic.searchPart.searchKey, keywordIndex + 1, StringComparison.InvariantCultureIgnoreCase)
            End While
        End If
        ' Text is drawn last so it stays on top of the selection fill and the gold boxes.
        e.PaintContent(e.CellBounds)
    End Sub
#End Region

End Class
