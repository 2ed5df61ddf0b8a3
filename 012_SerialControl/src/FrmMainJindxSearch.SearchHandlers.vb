' Event handlers for a search form with a basic tab (TabPage1) and an advanced tab whose criteria
' are rows of controls in TableLayoutPanel3. The context menus write the clicked item into the
' control held in their Tag, and UpdateCommand rebuilds a readable filter from those rows.
' btnSearch_Click creates a SearchBasicIndex or SearchAdvanceIndex, hooks facet_LoadCompleted,
' fetches page 1 and copies totals into form fields for SetInterface and DisplayResult. The paging
' handlers then move pageNo and call NavigatePage. Facet double-clicks add a facet to the current
' search object and re-run it. isBasicSearch, set on each search, decides which search object
' every later handler uses.
Imports System.Text.RegularExpressions
Imports BelsaVik

Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm

#Region "Advance Search"

    ''' <summary>
    ''' Rebuilds txtAdvance from the criteria rows, grouping clauses by each row's group text. It
    ''' stops at the first row whose value is blank, unless that row's operation is Is null or Is
    ''' not null, so rows after it are left out of the text even if filled.
    ''' </summary>
    Private Sub UpdateCommand(ByVal s As Object, ByVal e As EventArgs)
        Dim dic As New Dictionary(Of String, String), suffix As String = "", group As String = ""
        Dim c As Control = Nothing


        ' Row 0 is skipped. Each later row's controls share a two-character name suffix, taken
        ' from the column 0 control, which is how the sibling txtGroup, txtValue, txtOperation,
        ' chkNot and txtField controls are looked up.
        For i As Integer = 1 To Me.TableLayoutPanel3.RowCount - 1
            c = Me.TableLayoutPanel3.GetControlFromPosition(0, i)
            ' For example, a column 0 control named "txtBoolean03" gives suffix "03", so the row's
            ' value box is "txtValue03".
            suffix = Strings.Right(c.Name, 2)
            group = Me.TableLayoutPanel3.Controls("txtGroup" & suffix).Text

            If Me.TableLayoutPanel3.Controls("txtValue" & suffix).Text.Trim = "" AndAlso Me.TableLayoutPanel3.Controls("txtOperation" & suffix).Text <> "Is null" AndAlso Me.TableLayoutPanel3.Controls("txtOperation" & suffix).Text <> "Is not null" Then
                Exit For
            ElseIf Not dic.ContainsKey(group) Then
                dic.Add(group, "")
            End If

            ' The first row's connector is never written. A group first met on a later row
            ' therefore starts with "And " or "Or ", which the second loop moves outside that
            ' group's parentheses.
            If i > 1 Then
                dic(group) &= " " & Me.TableLayoutPanel3.Controls("txtBoolean" & suffix).Text
            End If

            ' An unchecked box appends a lone space. The resulting double spaces are collapsed by
            ' the Regex.Replace in the second loop.
            dic(group) &= " " & If(CType(Me.TableLayoutPanel3.Controls("chkNot" & suffix), CheckBox).Checked, "Not", "")
            dic(group) &= " " & Me.TableLayoutPanel3.Controls("txtField" & suffix).Text

            ' For example, field Title, operation Like and value abc add " Title like '%abc%'".
            ' Start with and End with keep only the trailing or leading wildcard. Null checks
            ' ignore the value.
            Select Case Me.TableLayoutPanel3.Controls("txtOperation" & suffix).Text
                Case "Is null"
                    dic(group) &= " is null"
                Case "Is not null"
                    dic(group) &= " is not null"
                Case "Like"
                    dic(group) &= " like '%" & Me.TableLayoutPanel3.Controls("txtValue" & suffix).Text & "%'"
                Case "Start with"
                    dic(group) &= " like '" & Me.TableLayoutPanel3.Controls("txtValue" & suffix).Text & "%'"
                Case "End with"
                    dic(group) &= " like '%" & Me.TableLayoutPanel3.Controls("txtValue" & suffix).Text & "'"
                Case Else
                    ' Any other operation text, such as "=" or "<>", is placed as-is between the
                    ' field and the quoted value.
                    dic(group) &= " " & Me.TableLayoutPanel3.Controls("txtOperation" & suffix).Text & " '" & Me.TableLayoutPanel3.Controls("txtValue" & suffix).Text & "'"
            End Select
        Next

        Dim str As String = ""
        ' Each group becomes one parenthesised clause. For example, {"A": " Author like '%x%'",
        ' "B": " Or Title = 'y'"} gives "(Author like '%x%') Or (Title = 'y')".
        For Each kvp As KeyValuePair(Of String, String) In dic
            Dim str2Filter = Regex.Replace(kvp.Value, "\s{2,}", " ").Trim
            Select Case True
                Case str2Filter.StartsWith("And ")
                    str &= " And (" & str2Filter.Substring(4) & ")"
                Case str2Filter.StartsWith("Or ")
                    str &= " Or (" & str2Filter.Substring(3) & ")"
                Case Else
                    str &= " (" & str2Filter & ")"
            End Select
        Next
        Me.txtAdvance.Text = str.Trim
    End Sub

    ''' <summary>
    ''' Each menu's Tag holds the control it was opened for. The clicked item's text is copied into
    ''' that control.
    ''' </summary>
    Private Sub cmsBoolean_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsBoolean.ItemClicked
        CType(Me.cmsBoolean.Tag, Control).Text = e.ClickedItem.Text
    End Sub

    Private Sub cmsField_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsField.ItemClicked
        Dim c As Control

        c = CType(Me.cmsField.Tag, Control)
        c.Text = e.ClickedItem.Text
        ' The item's Tag (an AdvSearchFrom value) is kept on the field control.
        ' cmsOperation_ItemClicked and btnSearch_Click read it from there.
        c.Tag = e.ClickedItem.Tag

        ' Picking an Agency field clears that row's value.
        Select Case CType(e.ClickedItem.Tag, AdvSearchFrom)
            Case AdvSearchFrom.AgencyArabic, AdvSearchFrom.AgencyEnglish, AdvSearchFrom.AgencyThai
                Dim val As Control = Me.TableLayoutPanel3.Controls("txtValue" & Strings.Right(c.Name, 2))
                val.Text = ""
        End Select

        c = Nothing
    End Sub

    Private Sub cmsOperation_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsOperation.ItemClicked
        ' Finds the field control in the same row as the operation control, using the shared name
        ' suffix.
        Dim fld As Control = Me.TableLayoutPanel3.Controls("txtField" & Strings.Right(CType(Me.cmsOperation.Tag, Control).Name, 2))
        Dim opText As String = e.ClickedItem.Text

        ' Agency fields accept only "=" or "<>". Any other choice is replaced by "=" before it is
        ' shown.
        Select Case CType(fld.Tag, AdvSearchFrom)
            Case AdvSearchFrom.AgencyArabic, AdvSearchFrom.AgencyEnglish, AdvSearchFrom.AgencyThai
                If opText <> "=" AndAlso opText <> "<>" Then
                    opText = "="
                End If
        End Select


        CType(Me.cmsOperation.Tag, Control).Text = opText

        ' Null checks take no value, so the row's value box is cleared.
        Select Case opText
            Case "Is null", "Is not null"
                Dim val As Control = Me.TableLayoutPanel3.Controls("txtValue" & Strings.Right(CType(Me.cmsOperation.Tag, Control).Name, 2))
                val.Text = ""
        End Select
    End Sub

    Private Sub cmsGroup_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsGroup.ItemClicked
        CType(Me.cmsGroup.Tag, Control).Text = e.ClickedItem.Text
    End Sub

    Private Sub cmsValue_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        CType(Me.cmsValue.Tag, Control).Text = e.ClickedItem.Text
    End Sub


#End Region

#Region "main control"

    ''' <summary>
    ''' Owner-draws cmbType from its DataTable DataSource. Rows whose "value" column is empty
    ''' (DBNull gives "" through ToString) are drawn bold italic. These same rows are skipped by
    ''' cmbType_SelectedIndexChanged, so they act as non-selectable headings.
    ''' </summary>
    Private Sub cmbType_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cmbType.DrawItem
        ' Index is -1 when there is no item to draw, for example when the list is empty.
        If e.Index = -1 Then Exit Sub
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.DrawBackground()
        e.DrawFocusRectangle()

        Dim displaytext As String = "", internalvalue As String = "", bfont As Font

        With CType(Me.cmbType.DataSource, DataTable).Rows(e.Index)
            displaytext = .Item("name").ToString
            internalvalue = .Item("value").ToString
        End With
        ' A new bold italic font is created on every draw and disposed after the text is drawn.
        bfont = New Font(Me.Font.FontFamily, Me.Font.Size, Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)

        Using sb As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(displaytext, If(internalvalue = "", bfont, Me.Font), sb, e.Bounds.X, e.Bounds.Y)
        End Using
        bfont.Dispose()
    End Sub

    ''' <summary>
    ''' Remembers the last arrow direction so that cmbType_SelectedIndexChanged skips heading rows
    ''' the same way. Left counts as Up and Right as Down.
    ''' </summary>
    Private Sub cmbType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbType.KeyDown
        Select Case e.KeyCode
            Case Keys.Left, Keys.Up
                Me.typeDirect = Keys.Up
            Case Keys.Right, Keys.Down
                Me.typeDirect = Keys.Down
        End Select
    End Sub

    ''' <summary>
    ''' When a heading row (DBNull value) is selected, it moves up if Up was pressed and index-1 is
    ''' above 0, and otherwise moves down. For example, from index 5 going up it moves to 4, but
    ''' from index 1 going up it moves to 2. Setting SelectedIndex raises this event again before
    ''' typeDirect is reset, so a run of heading rows is skipped in one direction.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbType.SelectedIndexChanged
        If IsDBNull(Me.cmbType.SelectedValue) Then
            If Me.typeDirect = Keys.Up Then
                If Me.cmbType.SelectedIndex - 1 > 0 Then
                    Me.cmbType.SelectedIndex -= 1
                Else
                    Me.cmbType.SelectedIndex += 1
                End If
            Else
                Me.cmbType.SelectedIndex += 1
            End If
            Me.typeDirect = Keys.None
        End If
    End Sub

    Private Sub chkFacet_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFacet.CheckedChanged
        Me.SplitContainer1.Panel1Collapsed = Not Me.chkFacet.Checked
    End Sub

    ''' <summary>
    ''' On the basic tab this resets location, type and text. On the advanced tab every criteria row
    ''' except row 0 is disposed and removed, and then ptbIns_Click is invoked.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If Me.TabControl1.SelectedTab Is Me.TabPage1 Then
            Me.cmbLocation.SelectedIndex = 0
            Me.cmbType.SelectedIndex = 0
            Me.txtSearch.Text = ""
        Else
            Me.TableLayoutPanel3.SuspendLayout()

            Dim c As Control = Nothing

            ' Rows are removed from the last one backwards, so RowCount-1 is always the row whose
            ' controls were just disposed and whose RowStyle is being removed.
            For i As Integer = Me.TableLayoutPanel3.RowCount - 1 To 1 Step -1
                For j As Integer = 0 To Me.TableLayoutPanel3.ColumnCount - 1
                    c = Me.TableLayoutPanel3.GetControlFromPosition(j, i)
                    c.Dispose()
                Next
                Me.TableLayoutPanel3.RowStyles.RemoveAt(Me.TableLayoutPanel3.RowCount - 1)
                Me.TableLayoutPanel3.RowCount -= 1
            Next

            ' Layout is suspended while rows are removed so the panel lays out once at the end
            ' instead of for each control.
            Me.TableLayoutPanel3.ResumeLayout(False)
            Me.TableLayoutPanel3.PerformLayout()
            Me.ptbIns_Click(Nothing, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Enter starts a search only when the text is not blank. btnSearch is passed as sender so that
    ''' the search command is rebuilt.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        If Me.txtSearch.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then
            Me.btnSearch_Click(btnSearch, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A non-Nothing sender builds a new search from the active tab. A Nothing sender, used after a
    ''' facet double-click, keeps the existing search object with its added facets and only fetches
    ''' page 1 again.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If Not sender Is Nothing Then
            Me.trvFacet.Nodes.Clear()

            If Me.TabControl1.SelectedTab Is Me.TabPage1 Then
                Me.isBasicSearch = True
                ' A new search object is created on each search, with the page size read from
                ' tscPage.
                Me.searchBasic = New SearchBasicIndex(Me.listLocation, Me.listLanguage, CInt(Me.tscPage.Text))
                RemoveHandler Me.searchBasic.facetLoadCompleted, AddressOf Me.facet_LoadCompleted
                AddHandler Me.searchBasic.facetLoadCompleted, AddressOf Me.facet_LoadCompleted
                Me.searchBasic.AddCommand(Me.txtSearch.Text.Trim, CType(Me.cmbType.SelectedValue, SearchFrom), CStr(Me.cmbLocation.SelectedValue))

                ' Only search types 0 to 3 and 12 to 15 allow facets. For any other type the box
                ' is unchecked, which also collapses the facet panel through
                ' chkFacet_CheckedChanged. Navigate_Click uses the same ranges.
                Select Case CInt(Me.cmbType.SelectedValue)
                    Case 0 To 3, 12 To 15
                        Me.chkFacet.Enabled = True
                    Case Else
                        Me.chkFacet.Checked = False
                        Me.chkFacet.Enabled = False
                End Select

                ' Adds the query to the autocomplete list unless it is already there.
                If Not Me.txtSearch.AutoCompleteCustomSource.Contains(Me.txtSearch.Text.Trim) Then
                    Me.txtSearch.AutoCompleteCustomSource.Add(Me.txtSearch.Text.Trim)
                End If
            Else
                Me.isBasicSearch = False
                Me.searchAdvance = New SearchAdvanceIndex(Me.listLocation, Me.listLanguage, CInt(Me.tscPage.Text))

                RemoveHandler Me.searchAdvance.facetLoadCompleted, AddressOf Me.facet_LoadCompleted
                AddHandler Me.searchAdvance.facetLoadCompleted, AddressOf Me.facet_LoadCompleted

                ' Every row is passed by column position from 0 to 5, with the field's
                ' AdvSearchFrom taken from the column 2 Tag. Row 1 gets an empty connector,
                ' matching UpdateCommand. Unlike UpdateCommand, this loop does not stop at a row
                ' with a blank value.
                For i As Integer = 1 To Me.TableLayoutPanel3.RowCount - 1
                    With Me.TableLayoutPanel3
                        Me.searchAdvance.AddCommand(If(i = 1, "", .GetControlFromPosition(0, i).Text), CType(.GetControlFromPosition(1, i), CheckBox).Checked _
                                        , .GetControlFromPosition(2, i).Text, CType(.GetControlFromPosition(2, i).Tag, AdvSearchFrom) _
                                        , .GetControlFromPosition(3, i).Text, .GetControlFromPosition(4, i).Text _
                                        , .GetControlFromPosition(5, i).Text)
                    End With
                Next
            End If
        End If

        ' Every search, including a facet re-run, restarts at page 1.
        Me.pageNo = 1
        Me.Cursor = Cursors.WaitCursor
        If Me.isBasicSearch Then
            Me.restoreBasic(Me.searchBasic.searchPart)
            Me.searchBasic.Search(Me.pageNo)
            Me.totalRecord = Me.searchBasic.totalRecord
            Me.resultRecord = Me.searchBasic.searchResult
        Else
            Me.restoreAdvance(Me.searchAdvance.searchPart)
            Me.searchAdvance.Search(Me.pageNo)
            Me.totalRecord = Me.searchAdvance.totalRecord
            Me.resultRecord = Me.searchAdvance.searchResult
        End If
        Me.Cursor = Cursors.Default

        ' SetInterface and DisplayResult read the totalRecord and resultRecord values just copied
        ' from the search object.
        Me.SetInterface()
        Me.DisplayResult()
    End Sub

    ''' <summary>
    ''' Shared by the four navigation buttons. It does nothing until a search of the current mode
    ''' exists.
    ''' </summary>
    Private Sub Navigate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbLast.Click, tsbNext.Click, tsbPrev.Click, tsbFirst.Click
        If Me.isBasicSearch Then
            If Me.searchBasic Is Nothing Then Exit Sub
        Else
            If Me.searchAdvance Is Nothing Then Exit Sub
        End If

        Select Case True
            Case sender Is Me.tsbFirst
                Me.pageNo = 1
            Case sender Is Me.tsbPrev
                Me.pageNo -= 1
            Case sender Is Me.tsbNext
                Me.pageNo += 1
            Case sender Is Me.tsbLast
                Me.pageNo = Me.pageMax
        End Select

        ' Page 0 comes from Prev on page 1, or Next on page -1. For basic search types 0 to 3 and
        ' 12 to 15, 0 is passed on unchanged. Otherwise Prev turns it into -1 and Next into 1.
        If Me.pageNo = 0 Then
            If Me.isBasicSearch Then
                With Me.searchBasic.searchPart
                    Select Case CInt(.searchType)
                        Case 0 To 3, 12 To 15
                        Case Else
                            If sender Is Me.tsbPrev Then Me.pageNo = -1
                            If sender Is Me.tsbNext Then Me.pageNo = 1
                    End Select
                End With
            Else
                If sender Is Me.tsbPrev Then Me.pageNo = -1
                If sender Is Me.tsbNext Then Me.pageNo = 1
            End If
        End If

        Me.NavigatePage(Me.pageNo)
    End Sub

    ''' <summary>
    ''' Pushes the new page size into the active search object. pageMax and the current page are
    ''' recalculated only when the grid already shows rows.
    ''' </summary>
    Private Sub tscPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tscPage.SelectedIndexChanged
        If Me.isBasicSearch Then
            If Me.searchBasic Is Nothing Then Exit Sub
            Me.searchBasic.perpage = CInt(Me.tscPage.Text)
        Else
            If Me.searchAdvance Is Nothing Then Exit Sub
            Me.searchAdvance.perpage = CInt(Me.tscPage.Text)
        End If

        If Me.tgvSearch.Rows.Count > 0 Then
            ' The VB "/" operator does floating division, so Ceiling rounds up. For example, 95
            ' records at 20 per page gives Ceiling(4.75) = 5. Zero records would give 0, which the
            ' next line raises to 1.
            Me.pageMax = CInt(Math.Ceiling(Me.totalRecord / CInt(Me.tscPage.Text)))
            If Me.pageMax = 0 Then Me.pageMax = 1
            If Me.pageMax < Me.pageNo Then Me.pageNo = Me.pageMax

            Me.NavigatePage(Me.pageNo)
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the typed page is clamped to 1 through pageMax. Text that cannot be parsed is
    ''' replaced by the current page. NumberStyles.Number accepts thousands separators, like the
    ''' "#,##0" format used to display the page.
    ''' </summary>
    Private Sub tstPageNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            If Integer.TryParse(Me.tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    Me.tstPageNo.Text = "1"
                ElseIf page > Me.pageMax Then
                    Me.tstPageNo.Text = Math.Abs(Me.pageMax).ToString("#,##0")
                End If
                ' Navigates only when the page actually changes.
                If Not CInt(Me.tstPageNo.Text) = Me.pageNo Then
                    Me.pageNo = CInt(Me.tstPageNo.Text)
                    Me.NavigatePage(Me.pageNo)
                End If
            Else
                Me.tstPageNo.Text = Me.pageNo.ToString("#,##0")
            End If
        End If
    End Sub

#End Region

#Region "facet control"

    ''' <summary>
    ''' Receives the facets for the current search and keeps them in allFacet for the expand and
    ''' collapse clicks. Nodes are appended, not replaced, so callers clear trvFacet first, as
    ''' btnSearch_Click and the facet double-click do.
    ''' </summary>
    Private Sub facet_LoadCompleted(ByVal value As Dictionary(Of SearchFacetIndex.FacetType, List(Of String)))
        Me.allFacet = value
        If Me.allFacet Is Nothing OrElse Me.allFacet.Count = 0 Then
            Me.chkFacet.Checked = False
            Me.chkFacet.Enabled = False
        Else
            Me.chkFacet.Enabled = True

            ' One root node is made per facet type, ordered by key, with the key in its Tag. Its
            ' children are the minFacet entries with the highest count, which is parsed from the
            ' text after the last "(". For example, "Bangkok (42)" counts as 42.
            For Each kvp As KeyValuePair(Of SearchFacetIndex.FacetType, List(Of String)) In Me.allFacet.OrderBy(Function(f) f.Key)
                Dim node1 As TreeNode = Me.trvFacet.Nodes.Add(kvp.Key.ToString)
                node1.Tag = kvp.Key
                For Each itm As String In kvp.Value.OrderByDescending(Function(v) CInt(v.Substring(v.LastIndexOf("("c) + 1).Trim(")"c))).Select(Function(v) v).Take(Me.minFacet)
                    node1.Nodes.Add(itm)
                Next
                ' A "... more ..." node tagged "+" is added only when some entries are hidden.
                If kvp.Value.Count > Me.minFacet Then
                    node1.Nodes.Add("... more ...").Tag = "+"
                End If
            Next

            Me.trvFacet.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' Entry nodes have no Tag and are ignored. Root nodes carry a FacetType, whose text matches
    ''' neither "+" nor "-".
    ''' </summary>
    Private Sub trvFacet_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseClick
        If e.Node.Tag Is Nothing Then Exit Sub
        ' "+" replaces the children with all entries sorted alphabetically, followed by "... less
        ' ..." tagged "-". "-" restores the top minFacet entries by count and the "+" node.
        If e.Node.Tag.ToString = "+" Then
            Dim node1 As TreeNode = e.Node.Parent
            node1.Nodes.Clear()
            For Each itm As String In Me.allFacet(CType(node1.Tag, SearchFacetIndex.FacetType)).OrderBy(Function(v) v)
                node1.Nodes.Add(itm)
            Next
            node1.Nodes.Add("... less ...").Tag = "-"

        ElseIf e.Node.Tag.ToString = "-" Then
            Dim node1 As TreeNode = e.Node.Parent
            node1.Nodes.Clear()
            For Each itm As String In Me.allFacet(CType(node1.Tag, SearchFacetIndex.FacetType)).OrderByDescending(Function(v) CInt(v.Substring(v.LastIndexOf("("c) + 1).Trim(")"c))).Select(Function(v) v).Take(Me.minFacet)
                node1.Nodes.Add(itm)
            Next
            node1.Nodes.Add("... more ...").Tag = "+"
        End If
    End Sub

    ''' <summary>
    ''' Acts only on entry nodes: not roots (level 0), and not the tagged more or less nodes.
    ''' </summary>
    Private Sub trvFacet_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseDoubleClick
        If e.Node.Level = 0 OrElse Not e.Node.Tag Is Nothing Then Exit Sub

        If Me.isBasicSearch Then
            ' The facet value is the text before the last "(", trimmed, so "Bangkok (42)" gives
            ' "Bangkok". When AddFacet returns True, the search is re-run with a Nothing sender so
            ' the command is not rebuilt.
            If Me.searchBasic.AddFacet(New KeyValuePair(Of SearchFacetIndex.FacetType, String)(CType(e.Node.Parent.Tag, SearchFacetIndex.FacetType), e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim)) Then
                Me.trvFacet.Nodes.Clear()
                Me.btnSearch_Click(Nothing, EventArgs.Empty)
            End If
        Else
            If Me.searchAdvance.AddFacet(New KeyValuePair(Of SearchFacetIndex.FacetType, String)(CType(e.Node.Parent.Tag, SearchFacetIndex.FacetType), e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim)) Then
                Me.trvFacet.Nodes.Clear()
                Me.btnSearch_Click(Nothing, EventArgs.Empty)
            End If
        End If
    End Sub

#End Region

#Region "Search Result"

    Private Sub tgvSearch_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles tgvSearch.CellPainting
        ' Only column 1 of data rows gets a highlight, and only after a basic search.
        If e.RowIndex = -1 OrElse e.ColumnIndex <> 1 OrElse Not Me.isBasicSearch Then Exit Sub

        ' For the listed search types, the first case-insensitive occurrence of searchKey in the
        ' cell text gets a gold rectangle behind it. The background is painted first, then the
        ' rectangle, then the text on top. e.Handled stops the grid's default painting.
        Try
            Select Case Me.searchBasic.searchPart.searchType
                Case SearchFrom.Title, SearchFrom.SearchStandardNumber, SearchFrom.AnyProper, SearchFrom.AnyWord, SearchFrom.Location, SearchFrom.AllField, SearchFrom.AgencyArabic, SearchFrom.AgencyEnglish, SearchFrom.AgencyThai
                    e.Handled = True
                    e.PaintBackground(e.CellBounds, True)
                    Dim title As String = e.FormattedValue.ToString
                    Dim pos As Integer = title.ToLower.IndexOf(Me.searchBasic.searchPart.searchKey.ToLower)
                    If pos >= 0 Then
                        Dim ball As New Rectangle
                        ball.Y = e.CellBounds.Y + 2
                        ball.Height = e.CellBounds.Height - 5

                        Dim str1 As String = title.Substring(0, pos)
                        Dim str2 As String = title.Substring(pos, Me.searchBasic.searchPart.searchKey.Length)
                        ' NoPrefix keeps "&" in the text from being treated as a mnemonic marker,
                        ' so widths match the displayed text.
                        Dim size1 As Size = TextRenderer.MeasureText(e.Graphics, str1, e.CellStyle.Font, e.CellBounds.Size, Windows.Forms.TextFormatFlags.NoPrefix)
                        Dim size2 As Size = TextRenderer.MeasureText(e.Graphics, str2, e.CellStyle.Font, e.CellBounds.Size, Windows.Forms.TextFormatFlags.NoPrefix)

                        ' The rectangle starts at the width of the text before the match, minus 5.
                        ' For example, a prefix 40 pixels wide in a cell at X 100 gives X 135, and
                        ' a 30-pixel match gives width 24. A match at or near the start is placed
                        ' at the cell's X plus 2.
                        If size1.Width > 5 Then
                            ball.X = e.CellBounds.X + size1.Width - 5
                            ball.Width = size2.Width - 6
                            ball.Height = size2.Height + 2
                        Else
                            ball.X = e.CellBounds.X + 2
                            ball.Width = size2.Width - 6
                            ball.Height = size2.Height + 2
                        End If

                        Dim br As SolidBrush
                        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                            br = New SolidBrush(Color.Gold)
                        Else
                            br = New SolidBrush(Color.Gold)
                        End If
                        e.Graphics.FillRectangle(br, ball)
                        br.Dispose()
                    End If
                    ' Content is painted after the rectangle so the text is drawn on top of the
                    ' highlight.
                    e.PaintContent(e.CellBounds)
            End Select


        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
