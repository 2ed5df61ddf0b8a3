Imports System.Data.OleDb
Imports BelsaVik
Imports SerialControl.SearchFacetFmIssue
Imports SerialControl.Allsubs
Imports System.Text
Imports System.ComponentModel
Imports System.ServiceModel

Partial Public NotInheritable Class FrmSearchfromIssue
    Inherits _inheritForm
    Implements ItfJindxSearch

    'for search

    Public Class Locations
        Public Property LocationID As String
        Public Property LocationName As String
    End Class
    Public Class Languages
        Public LangCode As String
        Public LangName As String
    End Class
    Public Class ListSQL
        Public Search As String
        Public Total As String
        Public Facet As String
        Public SearchParam As List(Of Database.SQLParam)
        Public TotalParam As List(Of Database.SQLParam)
        Public FacetParam As List(Of Database.SQLParam)
    End Class
    Public Class SearchResult
        Public likeKeyword As String
        Public title As String
        Public hit As String
        Public hhit As String
        Public jmarcid As String
        Public bibid As String
        Public itemid As String
        Public indexid As String
        Public bibstatusid As String
    End Class

#Region "Advanced search"
    Partial Private Class AdvancedControl
        Public ReadOnly Property TextboxBoolean As TextBox
    End Class
#End Region

    Private Sub UpdateCommand(s As Object, e As EventArgs)
        Dim bGroup As New Dictionary(Of String, String)
        Dim txtKey As String = ""
        Dim Sgroup As String = ""
        Dim ctl As Control = Nothing

        For i As Integer = 1 To TableLayoutPanel3.RowCount - 1
            ctl = TableLayoutPanel3.GetControlFromPosition(0, i)
            txtKey = Microsoft.VisualBasic.Right(ctl.Name, 2)
            Sgroup = TableLayoutPanel3.Controls("txtGroup" & txtKey).Text
            If TableLayoutPanel3.Controls("txtValue" & txtKey).Text.Trim = "" Then
                If TableLayoutPanel3.Controls("txtOperation" & txtKey).Text <> "Is null" AndAlso TableLayoutPanel3.Controls("txtOperation" & txtKey).Text <> "Is not null" Then
                    Exit For
                End If
            End If

            If Not bGroup.ContainsKey(Sgroup) Then
                bGroup.Add(Sgroup, "")
            End If

            If i > 1 Then
                bGroup(Sgroup) &= " " & TableLayoutPanel3.Controls("txtBoolean" & txtKey).Text
            End If
            bGroup(Sgroup) &= " " & If(CType(TableLayoutPanel3.Controls("chkNot" & txtKey), CheckBox).Checked, "Not", "")
            bGroup(Sgroup) &= " " & TableLayoutPanel3.Controls("txtField" & txtKey).Text

            Select Case TableLayoutPanel3.Controls("txtOperation" & txtKey).Text
                Case "Is null"
                    bGroup(Sgroup) &= " is null"
                Case "Is not null"
                    bGroup(Sgroup) &= " is not null"
                Case "Like"
                    bGroup(Sgroup) &= " like '%" & TableLayoutPanel3.Controls("txtValue" & txtKey).Text & "%'"
                Case "Start with"
                    bGroup(Sgroup) &= " like '" & TableLayoutPanel3.Controls("txtValue" & txtKey).Text & "%'"
                Case "End with"
                    bGroup(Sgroup) &= " like '%" & TableLayoutPanel3.Controls("txtValue" & txtKey).Text & "'"
                Case Else
                    bGroup(Sgroup) &= " " & TableLayoutPanel3.Controls("txtOperation" & txtKey).Text & " '" & TableLayoutPanel3.Controls("txtValue" & txtKey).Text & "'"
            End Select

        Next
        Dim r As String = ""
        For Each k As KeyValuePair(Of String, String) In bGroup
            Dim txt As String = System.Text.RegularExpressions.Regex.Replace(k.Value, "\s{2,}", " ").Trim
            Select Case True
                Case txt.StartsWith("And ")
                    r &= " And (" & txt.Substring(4) & ")"
                Case txt.StartsWith("Or ")
                    r &= " Or (" & txt.Substring(3) & ")"
                Case Else
                    r &= " (" & txt & ")"
            End Select
        Next
        txtAdvance.Text = r.Trim
    End Sub

    Private Sub cmsGroup_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsGroup.ItemClicked
        CType(cmsGroup.Tag, Control).Text = e.ClickedItem.Text
    End Sub
    Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        CType(cmsValue.Tag, Control).Text = e.ClickedItem.Text
    End Sub


#Region "Basic search"
    Private Sub cmbType_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles cmbType.DrawItem
        If e.Index = -1 Then Exit Sub
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.DrawBackground()
        e.DrawFocusRectangle()
        Dim txt As String = ""
        Dim val As String = ""
        Dim dr As DataRow = CType(cmbType.DataSource, DataTable).Rows(e.Index)
        txt = dr("name").ToString
        val = dr("value").ToString
        dr = Nothing

        Using Fontgroup As New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Bold Or FontStyle.Italic)
            Using brushfont As SolidBrush = New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(txt, If(val = "", Fontgroup, Me.Font), brushfont, e.Bounds.X, e.Bounds.Y)
            End Using
        End Using
    End Sub
    Private Sub cmbType_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbType.KeyDown
        Select Case e.KeyCode
            Case Keys.Down, Keys.Right
                typeDirect = Keys.Down
            Case Keys.Up, Keys.Left
                typeDirect = Keys.Up
        End Select

    End Sub
    Private Sub cmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbType.SelectedIndexChanged
        If IsDBNull(cmbType.SelectedValue) Then
            If typeDirect = Keys.Up Then
                If cmbType.SelectedIndex - 1 > 0 Then
                    cmbType.SelectedIndex -= 1
                Else
                    cmbType.SelectedIndex += 1
                End If
            Else
                cmbType.SelectedIndex += 1
            End If
            typeDirect = Keys.None
        End If
    End Sub

    Private Sub chkFacet_CheckedChanged(sender As Object, e As EventArgs) Handles chkFacet.CheckedChanged
        SplitContainer1.Panel1Collapsed = Not chkFacet.Checked
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If TabControl1.SelectedTab Is TabPage1 Then
            cmbLocation.SelectedIndex = 0
            cmbType.SelectedIndex = 0
            txtSearch.Text = ""
        Else
            TableLayoutPanel3.SuspendLayout()
            Dim ctl As Control = Nothing
            For i As Integer = TableLayoutPanel3.RowCount - 1 To 1 Step -1
                For y As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
                    ctl = TableLayoutPanel3.GetControlFromPosition(y, i)
                    ctl.Dispose()
                Next
                TableLayoutPanel3.RowStyles.RemoveAt(TableLayoutPanel3.RowCount - 1)
                TableLayoutPanel3.RowCount -= 1
            Next
            TableLayoutPanel3.ResumeLayout(False)
            TableLayoutPanel3.PerformLayout()
            ptbIns_Click(Nothing, New System.EventArgs)
        End If
    End Sub
#End Region

#Region "Search"
    Private Sub txtSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyUp
        If txtSearch.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then
            btnSearch_Click(btnSearch, New EventArgs)
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        If sender IsNot Nothing Then
            trvFacet.Nodes.Clear()
            If TabControl1.SelectedTab Is TabPage1 Then
                isBasicSearch = True
                searchBasic = New SearchBasicFmIssue(listLocation, listLanguage, CInt(tscPage.Text))
                RemoveHandler searchBasic.facetLoadCompleted, AddressOf facet_LoadCompleted
                AddHandler searchBasic.facetLoadCompleted, AddressOf facet_LoadCompleted
                searchBasic.AddCommand(txtSearch.Text.Trim, CType(cmbType.SelectedValue, SearchFrom), CStr(cmbLocation.SelectedValue))
                Select Case CType(cmbType.SelectedValue, SearchFrom)
                    Case 0, 1, 2, 3, 12, 13, 14, 15
                        chkFacet.Enabled = True
                    Case Else
                        chkFacet.Checked = False
                        chkFacet.Enabled = False
                End Select
                If Not txtSearch.AutoCompleteCustomSource.Contains(txtSearch.Text.Trim) Then txtSearch.AutoCompleteCustomSource.Add(txtSearch.Text.Trim)
            Else
                isBasicSearch = False
                searchAdvance = New SearchAdvanceFmIssue(listLocation, listLanguage, CInt(tscPage.Text))
                RemoveHandler searchAdvance.facetLoadCompleted, AddressOf facet_LoadCompleted
                AddHandler searchAdvance.facetLoadCompleted, AddressOf facet_LoadCompleted
                For i As Integer = 1 To TableLayoutPanel3.RowCount - 1
                    With TableLayoutPanel3
                        searchAdvance.AddCommand(If(i = 1, "", .GetControlFromPosition(0, i).Text), CType(.GetControlFromPosition(1, i), CheckBox).Checked, .GetControlFromPosition(2, i).Text, CType(.GetControlFromPosition(2, i).Tag, AdvSearchFrom), .GetControlFromPosition(3, i).Text, .GetControlFromPosition(4, i).Text, .GetControlFromPosition(5, i).Text)
                    End With
                Next
            End If
        End If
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
    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        If isBasicSearch AndAlso searchBasic Is Nothing Then
            Exit Sub
        ElseIf Not isBasicSearch AndAlso searchAdvance Is Nothing Then
            Exit Sub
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

        If pageNo = 0 Then
            If isBasicSearch Then
                Select Case searchBasic.searchPart.searchType
                    Case 0, 1, 2, 3, 12, 13, 14, 15
                    Case Else
                        If sender Is tsbPrev Then
                            pageNo = -1
                        ElseIf sender Is tsbNext Then
                            pageNo = 1
                        End If
                End Select
            Else
                If sender Is tsbPrev Then
                    pageNo = -1
                ElseIf sender Is tsbNext Then
                    pageNo = 1
                End If
            End If
        End If
        NavigatePage(pageNo)
    End Sub
    Private Sub tscPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage.SelectedIndexChanged
        If isBasicSearch Then
            If searchBasic Is Nothing Then Exit Sub
            searchBasic.perpage = CInt(tscPage.Text)
        Else
            If searchAdvance Is Nothing Then Exit Sub
            searchAdvance.perpage = CInt(tscPage.Text)
        End If
        If tgvSearch.Rows.Count > 0 Then
            pageMax = CInt(Math.Ceiling(totalRecord / CInt(tscPage.Text)))
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo Then pageNo = pageMax
            NavigatePage(pageNo)
        End If
    End Sub
    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                If pageNo <> CInt(tstPageNo.Text) Then
                    pageNo = CInt(tstPageNo.Text)
                    NavigatePage(pageNo)
                End If
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub facet_LoadCompleted(ByVal value As Dictionary(Of SearchFacetFmIssue.FacetType, List(Of String)))
        allFacet = value
        If allFacet Is Nothing OrElse allFacet.Count = 0 Then
            chkFacet.Checked = False
            chkFacet.Enabled = False
        Else
            chkFacet.Enabled = True
            Dim _node As TreeNode
            For Each facet As KeyValuePair(Of SearchFacetFmIssue.FacetType, List(Of String)) In allFacet.OrderBy(Function(f) f.Key)
                _node = trvFacet.Nodes.Add(facet.Key.ToString)
                _node.Tag = facet.Key
                For Each _item As String In facet.Value.OrderByDescending(Function(v) CInt(v.Substring(v.LastIndexOf("("c) + 1).Trim(")"c))).Select(Function(v) v).Take(minFacet)
                    _node.Nodes.Add(_item)
                Next
                If facet.Value.Count > minFacet Then
                    _node.Nodes.Add("... more ...").Tag = "+"
                End If
                _node = Nothing
            Next
            trvFacet.ExpandAll()
        End If
    End Sub
    Private Sub trvFacet_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseClick
        If e.Node.Tag Is Nothing Then Exit Sub
        Dim parent As TreeNode
        If e.Node.Tag.ToString = "+" Then
            parent = e.Node.Parent
            parent.Nodes.Clear()
            For Each _item As String In allFacet(CType(parent.Tag, SearchFacetFmIssue.FacetType)).OrderBy(Function(v) v)
                parent.Nodes.Add(_item)
            Next
            parent.Nodes.Add("... less ...").Tag = "-"
        ElseIf e.Node.Tag.ToString = "-" Then
            parent = e.Node.Parent
            parent.Nodes.Clear()
            For Each _item As String In allFacet(CType(parent.Tag, SearchFacetFmIssue.FacetType)).OrderByDescending(Function(v) CInt(v.Substring(v.LastIndexOf("("c) + 1).Trim(")"c))).Select(Function(v) v).Take(minFacet)
                parent.Nodes.Add(_item)
            Next
            parent.Nodes.Add("... more ...").Tag = "+"
        End If
    End Sub
    Private Sub trvFacet_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseDoubleClick
        If e.Node.Level = 0 OrElse e.Node.Tag IsNot Nothing Then Exit Sub
        If isBasicSearch Then
            If searchBasic.AddFacet(New KeyValuePair(Of SearchFacetFmIssue.FacetType, String)(CType(e.Node.Parent.Tag, SearchFacetFmIssue.FacetType), e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim)) Then
                trvFacet.Nodes.Clear()

                btnSearch_Click(Nothing, EventArgs.Empty)
            End If
        Else
            If searchAdvance.AddFacet(New KeyValuePair(Of SearchFacetFmIssue.FacetType, String)(CType(e.Node.Parent.Tag, SearchFacetFmIssue.FacetType), e.Node.Text.Substring(0, e.Node.Text.LastIndexOf("("c)).Trim)) Then
                trvFacet.Nodes.Clear()
                btnSearch_Click(Nothing, EventArgs.Empty)
            End If
        End If
    End Sub
    Private Sub tgvSearch_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles tgvSearch.CellPainting
        If e.RowIndex = -1 OrElse e.ColumnIndex <> 1 OrElse Not isBasicSearch Then Exit Sub
        Try
            Select Case searchBasic.searchPart.searchType
                Case 1, 10, 12, 13, 14, 15, 104, 105, 106
                    e.Handled = True
                    e.PaintBackground(e.CellBounds, True)

                    Dim _value As String = e.FormattedValue.ToString
                    Dim _point As Integer = _value.ToLower.IndexOf(searchBasic.searchPart.searchKey.ToLower)
                    If _point >= 0 Then
                        Dim rect As Rectangle = Nothing
                        rect.Y = e.CellBounds.Y + 2
                        rect.Height = e.CellBounds.Height - 5
                        Dim textBefore As String = _value.Substring(0, _point)
                        Dim textMatch As String = _value.Substring(_point, searchBasic.searchPart.searchKey.Length)

                        Dim beforeSize As Size = TextRenderer.MeasureText(e.Graphics, textBefore, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                        Dim matchSize As Size = TextRenderer.MeasureText(e.Graphics, textMatch, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                        If beforeSize.Width > 5 Then
                            rect.X = e.CellBounds.X + beforeSize.Width - 5
                            rect.Width = matchSize.Width - 6
                            rect.Height = matchSize.Height + 2
                        Else
                            rect.X = e.CellBounds.X + 2
                            rect.Width = matchSize.Width - 6
                            rect.Height = matchSize.Height + 2
                        End If

                        Dim cellForeBrush As SolidBrush
                        If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                            cellForeBrush = New SolidBrush(Color.Gold)
                        Else
                            cellForeBrush = New SolidBrush(Color.Gold)
                        End If

                        e.Graphics.FillRectangle(cellForeBrush, rect)
                        cellForeBrush.Dispose()
                    End If
                    e.PaintContent(e.CellBounds)
                Case Else

            End Select
        Catch ex As Exception

        End Try
    End Sub
#End Region


End Class
