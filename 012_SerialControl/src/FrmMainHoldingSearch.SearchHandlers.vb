' Handles the holdings search form's events: the type list, starting basic or advanced searches,
' paging, the facet tree, highlighting of matched text, and the result grid. btnSearch_Click
' builds a SearchBasic from the basic tab or a SearchAdvance from the rows of TableLayoutPanel3,
' then subscribes facet_LoadCompleted, runs page 1, copies totalRecord and searchResult, and calls
' SetInterface and DisplayResult. isBasicSearch then decides which search object the paging,
' per-page, facet, painting and expanding handlers use. A facet double-click adds the facet to the
' current search object and calls btnSearch_Click with a Nothing sender, so that object is
' searched again instead of being rebuilt from the inputs.
Imports BelsaVik

Partial Public Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm
    Implements ItfHoldingsSearch

    ''' <summary>
    ''' Owner-draws each cmbType entry from its DataTable row. A row whose "value" is empty, and
    ''' DBNull also gives "", is drawn bold italic, and all other rows use the form font; index -1
    ''' means there is no item to draw.
    ''' </summary>
    Private Sub cmbType_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles cmbType.DrawItem
        If e.Index = -1 Then Exit Sub
        Dim dgb As Drawing.Graphics = e.Graphics
        dgb.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.DrawBackground()
        e.DrawFocusRectangle()
        Dim text As String = ""
        Dim value As String = ""
        Dim BoldFont As Drawing.Font = Nothing
        With DirectCast(cmbType.DataSource, DataTable).Rows(e.Index)
            text = .Item("name").ToString
            value = .Item("value").ToString
        End With
        ' A new font is created on every draw, so it is disposed once the text is drawn.
        BoldFont = New Drawing.Font(Me.Font.FontFamily, Me.Font.Size, Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
        Using Brush As New System.Drawing.SolidBrush(e.ForeColor)
            dgb.DrawString(text, If(value = "", BoldFont, Me.Font), Brush, CSng(e.Bounds.X), CSng(e.Bounds.Y))
        End Using
        BoldFont.Dispose()
    End Sub

    ''' <summary>
    ''' Records which way the keyboard moved the selection so cmbType_SelectedIndexChanged can skip
    ''' heading rows in the same direction. Other keys leave typeDirect as it is.
    ''' </summary>
    Private Sub cmbType_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbType.KeyDown
        Select Case e.KeyCode
            Case Keys.Left, Keys.Up
                typeDirect = Keys.Up
            Case Keys.Right, Keys.Down
                typeDirect = Keys.Down
        End Select
    End Sub

    ''' <summary>
    ''' Rows with a DBNull value cannot stay selected, so the selection moves one step. Changing
    ''' SelectedIndex raises this event again before typeDirect is reset, so runs of several heading
    ''' rows are skipped in the same direction.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If Not IsDBNull(cmbType.SelectedValue) Then Exit Sub
        If typeDirect = Keys.Up Then
            ' Moving up stops above index 0. A heading at index 3 goes to 2, but a heading at
            ' index 1 gives 1-1=0, which is not greater than 0, so it goes down to 2.
            If cmbType.SelectedIndex - 1 > 0 Then cmbType.SelectedIndex -= 1 Else cmbType.SelectedIndex += 1
        Else
            cmbType.SelectedIndex += 1
        End If
        ' Clearing the direction makes a later mouse selection of a heading row move down.
        typeDirect = Nothing
    End Sub

    Private Sub chkFacet_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkFacet.CheckedChanged
        SplitContainer1.Panel1Collapsed = Not chkFacet.Checked
    End Sub

    ''' <summary>
    ''' On the basic tab, resets the inputs to their first entries. Otherwise it removes every
    ''' criteria row below row 0 and then calls ptbIns_Click.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        If (TabControl1.SelectedTab Is TabPage1) Then
            cmbLocation.SelectedIndex = 0
            cmbType.SelectedIndex = 0
            txtSearch.Text = ""
        Else
            Me.TableLayoutPanel3.SuspendLayout()
            Dim ctl As Control = Nothing
            ' Rows are removed from the bottom up so RowCount-1 is always the row whose controls
            ' were just disposed. Row 0 is kept. Layout is suspended to avoid a relayout on each
            ' removal.
            For i As Integer = Me.TableLayoutPanel3.RowCount - 1 To 1 Step -1
                For j As Integer = 0 To Me.TableLayoutPanel3.ColumnCount - 1
                    ctl = Me.TableLayoutPanel3.GetControlFromPosition(j, i)
                    ctl.Dispose()
                Next
                Me.TableLayoutPanel3.RowStyles.RemoveAt(Me.TableLayoutPanel3.RowCount - 1)
                Me.TableLayoutPanel3.RowCount -= 1
            Next
            Me.TableLayoutPanel3.ResumeLayout(False)
            Me.TableLayoutPanel3.PerformLayout()
            ptbIns_Click(Nothing, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Enter starts a search only when the box holds non-blank text. btnSearch is passed as the
    ''' sender so the search is built again from the inputs.
    ''' </summary>
    Private Sub txtSearch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        If txtSearch.Text.Trim = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then btnSearch_Click(btnSearch, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' A Nothing sender skips rebuilding and reruns the current search object, which keeps facets
    ''' added by trvFacet_NodeMouseDoubleClick.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        If sender IsNot Nothing Then
            trvFacet.Nodes.Clear()
            If TabControl1.SelectedTab Is TabPage1 Then
                isBasicSearch = True
                searchBasic = New SearchBasic(listLocation, listLanguage, tscPage.Text)
                RemoveHandler searchBasic.facetLoadCompleted, AddressOf facet_LoadCompleted
                AddHandler searchBasic.facetLoadCompleted, AddressOf facet_LoadCompleted
                searchBasic.AddCommand(txtSearch.Text.Trim, cmbType.SelectedValue, cmbLocation.SelectedValue)
                ' Facets are offered only for the listed search types. For any other type,
                ' unchecking also collapses the facet panel through chkFacet_CheckedChanged.
                Select Case CType(cmbType.SelectedValue, SearchFrom)
                    Case SearchFrom.Fulltext, SearchFrom.Field, SearchFrom.Crossref, SearchFrom.Phase, SearchFrom.MagCollection, SearchFrom.AuthorityAuthor, SearchFrom.AuthorityTitle, SearchFrom.AuthorityEmployee, SearchFrom.AuthoritySubject
                        chkFacet.Enabled = True
                    Case Else
                        chkFacet.Checked = False
                        chkFacet.Enabled = False
                End Select
                ' Adds the search text to the autocomplete list only once.
                If Not txtSearch.AutoCompleteCustomSource.Contains(txtSearch.Text.Trim) Then
                    txtSearch.AutoCompleteCustomSource.Add(txtSearch.Text.Trim)
                End If
            Else
                isBasicSearch = False
                searchAdvance = New SearchAdvance(listLocation, listLanguage, tscPage.Text)

                RemoveHandler searchAdvance.facetLoadCompleted, AddressOf facet_LoadCompleted

                AddHandler searchAdvance.facetLoadCompleted, AddressOf facet_LoadCompleted

                ' Row 0 is skipped. Each later row gives columns 0 to 5 as one command, and the
                ' column 0 text is passed as "" for the first criteria row.
                With TableLayoutPanel3
                    For i As Integer = 1 To .RowCount - 1
                        searchAdvance.AddCommand(If(i = 1, "", .GetControlFromPosition(0, i).Text), DirectCast(.GetControlFromPosition(1, i), CheckBox).Checked, .GetControlFromPosition(2, i).Text, .GetControlFromPosition(2, i).Tag, .GetControlFromPosition(3, i).Text, .GetControlFromPosition(4, i).Text, .GetControlFromPosition(5, i).Text)
                    Next
                End With
            End If
        End If
        ' Every new or rerun search starts at page 1. The wait cursor covers the Search call,
        ' which runs on this thread.
        pageNo = 1
        Me.Cursor = Cursors.WaitCursor
        If isBasicSearch Then
            restoreBasic(searchBasic.searchPart)
            searchBasic.Search(pageNo)
            totalRecord = searchBasic.totalRecord
            resultRecord = searchBasic.searchResult
        Else
            restoreAdvance(searchAdvance.searchPart)
            searchAdvance.Search(pageNo)
            totalRecord = searchAdvance.totalRecord
            resultRecord = searchAdvance.searchResult
        End If
        Me.Cursor = Cursors.Default
        SetInterface()
        DisplayResult()
    End Sub

    ''' <summary>
    ''' Does nothing if no search object exists yet for the current mode. The first, previous, next
    ''' and last buttons set pageNo, and a result of 0 is then handled by search type.
    ''' </summary>
    Private Sub Navigate_Click(sender As System.Object, e As System.EventArgs) Handles tsbLast.Click, tsbNext.Click, tsbPrev.Click, tsbFirst.Click
        If isBasicSearch Then
            If searchBasic Is Nothing Then Exit Sub
        Else
            If searchAdvance Is Nothing Then Exit Sub
        End If
        Select Case True
            Case sender Is tsbFirst
                pageNo = 1
            Case sender Is tsbPrev
                pageNo -= 1
            Case sender Is tsbNext
                pageNo += 1
            Case sender Is tsbLast
                pageNo = pageMax
        End Select
        ' Page 0 is reached by Prev from page 1 or Next from page -1. Basic searches of types
        ' Fulltext to Phase and AuthorityAuthor to AuthorityEmployee pass 0 on unchanged, and
        ' these ranges depend on the SearchFrom member order. All other searches skip 0: Prev from
        ' 1 gives 0 and then -1, and Next from -1 gives 0 and then 1.
        If pageNo = 0 Then
            If isBasicSearch Then
                With searchBasic.searchPart
                    Select Case .searchType
                        Case SearchFrom.Fulltext To SearchFrom.Phase, SearchFrom.AuthorityAuthor To SearchFrom.AuthorityEmployee
                        Case Else
                            If sender Is tsbPrev Then
                                pageNo = -1
                            End If
                            If sender Is tsbNext Then
                                pageNo = 1
                            End If
                    End Select
                End With
            Else
                If sender Is tsbPrev Then
                    pageNo = -1
                End If
                If sender Is tsbNext Then
                    pageNo = 1
                End If
            End If
        End If
        NavigatePage(pageNo)
    End Sub

    ''' <summary>
    ''' Pushes the new per-page size into the current search object and, when results are shown,
    ''' recomputes the last page and clamps pageNo. For example, 45 records at 20 per page gives
    ''' Ceiling(2.25)=3, so page 5 becomes 3. Zero records give 0, which is raised to 1.
    ''' </summary>
    Private Sub tscPage_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tscPage.SelectedIndexChanged
        If isBasicSearch Then
            If searchBasic Is Nothing Then Exit Sub
            searchBasic.perpage = tscPage.Text
        Else
            If searchAdvance Is Nothing Then Exit Sub
            searchAdvance.perpage = tscPage.Text
        End If
        If tgvSearch.Nodes.Count > 0 Then
            pageMax = Math.Ceiling(totalRecord / CInt(tscPage.Text))
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo Then pageNo = pageMax
            NavigatePage(pageNo)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on Enter. Text that parses is clamped to the range 1 to pageMax, and navigation
    ''' happens only when the page changes. Text that does not parse is reset to the current page.
    ''' </summary>
    Private Sub tstPageNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim page As Integer
        ' NumberStyles.Number accepts group separators, so "1,234" parses as 1234, matching the
        ' "#,##0" format written back into the box.
        If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
            If Not page > 0 Then
                tstPageNo.Text = "1"
            ElseIf page > pageMax Then
                tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
            End If
            If Not pageNo = CInt(tstPageNo.Text) Then
                pageNo = tstPageNo.Text
                NavigatePage(pageNo)
            End If
        Else
            tstPageNo.Text = pageNo.ToString("#,##0")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the facet dictionary for later expand and collapse clicks. A null or empty result
    ''' unchecks and disables the facet checkbox.
    ''' </summary>
    Private Sub facet_LoadCompleted(value As Dictionary(Of SearchFacet.FacetType, List(Of String)))
        allFacet = value
        If allFacet Is Nothing OrElse allFacet.Count = 0 Then
            chkFacet.Checked = False
            chkFacet.Enabled = False
            Exit Sub
        Else
            chkFacet.Enabled = True
        End If
        ' Adds one root per facet type, ordered by key and tagged with that key. Each root lists
        ' its top minFacet values by count, followed by a "... more ..." node tagged "+" if more
        ' values exist. Value nodes get no Tag, which the click handlers depend on.
        For Each emp As KeyValuePair(Of SearchFacet.FacetType, List(Of String)) In allFacet.OrderBy(Function(f) f.Key)
            With trvFacet.Nodes.Add(emp.Key.ToString)
                .Tag = emp.Key
                ' The count is read from the last parenthesis, so "Thai (12)" sorts as 12. A value
                ' without a trailing "(number)" makes CInt throw.
                For Each val As String In From v In emp.Value Order By CInt(v.Substring(v.LastIndexOf("("c) + 1).Trim(")"c)) Descending Take minFacet
                    .Nodes.Add(val)
                Next
                If emp.Value.Count > minFacet Then
                    .Nodes.Add("... more ...").Tag = "+"
                End If
            End With
        Next
        trvFacet.ExpandAll()
    End Sub

    ''' <summary>
    ''' Clicking "... more ..." (+) lists every value of that facet in text order and ends with "...
    ''' less ..." (-). Clicking "... less ..." restores the top minFacet values by count. Value
    ''' nodes, whose Tag is Nothing, are ignored.
    ''' </summary>
    Private Sub trvFacet_NodeMouseClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseClick
        If e.Node.Tag Is Nothing Then
            Exit Sub
        End If
        If e.Node.Tag.ToString = "+" Then
            With e.Node.Parent
                .Nodes.Clear()
                For Each val As String In From v In allFacet.Item(CType(.Tag, SearchFacet.FacetType)) Order By v
                    .Nodes.Add(val)
                Next
                .Nodes.Add("... less ...").Tag = "-"
            End With
        ElseIf e.Node.Tag.ToString = "-" Then
            With e.Node.Parent
                .Nodes.Clear()
                For Each val As String In From v In allFacet.Item(CType(.Tag, SearchFacet.FacetType)) Order By CInt(v.Substring(v.LastIndexOf("("c) + 1).Trim(")"c)) Descending Take minFacet
                    .Nodes.Add(val)
                Next
                .Nodes.Add("... more ...").Tag = "+"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only value nodes qualify: the node is not a root, and its Tag is Nothing, which excludes the
    ''' more and less nodes. The trailing count is stripped, so "Thai (12)" adds the facet "Thai".
    ''' When AddFacet returns True, the search is rerun with a Nothing sender.
    ''' </summary>
    Private Sub trvFacet_NodeMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseDoubleClick
        If e.Node.Level = 0 OrElse Not e.Node.Tag Is Nothing Then Exit Sub

        If isBasicSearch Then
            If searchBasic.AddFacet(New KeyValuePair(Of SearchFacet.FacetType, String)(e.Node.Parent.Tag, e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim)) = True Then
                trvFacet.Nodes.Clear()
                btnSearch_Click(Nothing, EventArgs.Empty)
            End If
        Else
            If searchAdvance.AddFacet(New KeyValuePair(Of SearchFacet.FacetType, String)(e.Node.Parent.Tag, e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim)) = True Then
                trvFacet.Nodes.Clear()
                btnSearch_Click(Nothing, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Highlights the search key in column 1 of data rows at tree level 1 or less, and only for
    ''' basic searches of the listed field-style types.
    ''' </summary>
    Private Sub tgvSearch_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles tgvSearch.CellPainting
        If e.RowIndex = -1 OrElse e.ColumnIndex <> 1 Then Exit Sub

        If DirectCast(tgvSearch.Rows(e.RowIndex), TreeGridNode).Level > 1 Then Exit Sub

        Try
            ' Only basic search results are highlighted. Any exception before
            ' e.Handled is set leaves the cell to default painting.
            If Not isBasicSearch Then Exit Sub
            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.Field, SearchFrom.Crossref, SearchFrom.Phase, SearchFrom.MagCollection, SearchFrom.AuthorityAuthor, SearchFrom.AuthorityTitle, SearchFrom.AuthorityEmployee
                Case Else
                    Exit Sub
            End Select

            ' Setting Handled stops the default painting, so both background and content are
            ' painted here. When the key is not found, the cell is painted without a highlight.
            e.Handled = True
            e.PaintBackground(e.CellBounds, True)

            Dim content As String = e.FormattedValue.ToString
            ' The match ignores case. The key is taken from the cell's own text, so its measured
            ' width matches what is drawn.
            Dim iSearchKeyLoc As Integer = content.ToLower.IndexOf(searchBasic.searchPart.searchKey.ToLower)
            If iSearchKeyLoc >= 0 Then
                Dim left As New Rectangle
                left.Y = e.CellBounds.Y + 2
                left.Height = e.CellBounds.Height - 5

                Dim front As String = content.Substring(0, iSearchKeyLoc)
                Dim key As String = content.Substring(iSearchKeyLoc, searchBasic.searchPart.searchKey.Length)

                Dim frontSize As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, front, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                Dim keySize As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, key, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                ' The -5 and -6 trim TextRenderer padding around the measured text. A prefix of 5
                ' pixels or less, such as a key at the start, begins at X+2. For example, a prefix
                ' 40 wide on a level-1 row gives X = cell.X + 35 + 20, the 20 being the per-level
                ' indent.
                If frontSize.Width > 5 Then
                    left.X = e.CellBounds.X + frontSize.Width - 5
                    left.Width = keySize.Width - 6
                    left.Height = keySize.Height + 2
                Else
                    left.X = e.CellBounds.X + 2
                    left.Width = keySize.Width - 6
                    left.Height = keySize.Height + 2
                End If
                left.X += (DirectCast(tgvSearch.Rows(e.RowIndex), TreeGridNode).Level) * 20
                Dim bgBrush As Brush
                If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                    bgBrush = New SolidBrush(Color.Gold)
                Else
                    bgBrush = New SolidBrush(Color.Gold)
                End If
                e.Graphics.FillRectangle(bgBrush, left)
                bgBrush.Dispose()
            End If

            ' Content is drawn after the gold rectangle so the text sits on top of it.
            e.PaintContent(e.CellBounds)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rows without children are left alone. Existing child rows are cleared and reloaded by
    ''' nodeExpand on each expand, and advanced searches always expand as AuthorityTitle.
    ''' </summary>
    Private Sub tgvSearch_NodeExpanding(sender As Object, e As BelsaVik.ExpandingEventArgs) Handles tgvSearch.NodeExpanding
        If e.Node.Nodes.Count = 0 Then Exit Sub
        e.Node.Nodes.Clear()
        If isBasicSearch Then
            nodeExpand(searchBasic.searchPart.searchType, e.Node, e.Node.Cells("ColIndexID").Value, e.Node.Cells("ColBibID").Value)
            tgvSearch.EndEdit()
        Else
            nodeExpand(SearchFrom.AuthorityTitle, e.Node, e.Node.Cells("ColIndexID").Value, e.Node.Cells("ColBibID").Value)
            tgvSearch.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' A right-click on a row that is not selected makes it the only selected row and the current
    ''' cell. A right-click inside an existing selection keeps that selection.
    ''' </summary>
    Private Sub tgvSearch_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tgvSearch.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim row As Windows.Forms.DataGridView.HitTestInfo = tgvSearch.HitTest(e.X, e.Y)
        If row.Type = DataGridViewHitTestType.Cell AndAlso Not tgvSearch.Rows(row.RowIndex).Selected Then
            tgvSearch.ClearSelection()
            tgvSearch.CurrentCell = tgvSearch.Rows(row.RowIndex).Cells(0)
            tgvSearch.Rows(row.RowIndex).Selected = True
        End If
    End Sub


End Class
