' Event handlers for a search form with a basic tab (text box, type combo, location combo) and an
' advanced tab. On the advanced tab, each row of TableLayoutPanel3 from row 1 down is one
' criterion, built from eight controls whose names share a two-digit suffix. ptbIns_Click adds
' rows, the context-menu handlers fill a row's boxes, and UpdateCommand rebuilds a preview
' expression in txtAdvance from the rows. btnSearch_Click builds a SearchBasic or SearchAdvance
' for the active tab, runs page 1 and keeps totalRecord and resultRecord; the paging handlers then
' move through results via NavigatePage. Facet lists arrive through facetLoadCompleted and fill
' trvFacet, which can switch between the top minFacet values and the full list.
Imports System.Text.RegularExpressions
Imports System.Drawing.Text
Imports BelsaVik

Partial Public NotInheritable Class FrmSearch
  Inherits BelsaVik._inheritForm

  ''' <summary>
  ''' Inserts a criteria row just below the row of the clicked insert picture box, or at row 1 when
  ''' sender is Nothing. UpdateCommand and the menu handlers find a row's other controls by the name
  ''' suffix of its column-0 control, so the new controls must carry this rowName as their suffix.
  ''' </summary>
  Private Sub ptbIns_Click(sender As Object, e As System.EventArgs)
    Dim ach As AdvancedControl

    Dim rowName As String = "01"
    'find max innumber
    Dim minRow As Integer = 1

    ' The suffix is one more than the highest existing chkNot number, e.g. chkNot01 and chkNot03
    ' give "04". Max compares names as strings, which matches numeric order only because the
    ' numbers are zero-padded to the same width. Each CheckBox in the panel must be named chkNot
    ' plus digits, or CInt fails.
    If TableLayoutPanel3.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is CheckBox).Count > 0 Then
      rowName = TableLayoutPanel3.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is CheckBox).Max(Function(c) c.Name)
      rowName = (CInt(rowName.Replace("chkNot", "")) + 1).ToString("00")
    End If
    If sender IsNot Nothing Then minRow = TableLayoutPanel3.GetCellPosition(sender).Row + 1

    TableLayoutPanel3.SuspendLayout()

    ' The panel gets one more row, and a new AutoSize style is inserted at the insertion point so
    ' each row keeps its own style entry.
    TableLayoutPanel3.RowCount += 1
    TableLayoutPanel3.RowStyles.Insert(minRow, New RowStyle(SizeType.AutoSize))

    Dim re As Control = Nothing

    ' Moves the controls of every row from minRow down by one, starting at the bottom. RowCount -
    ' 2 is the last occupied row after the increment above. Working bottom-up moves each control
    ' into a cell that has just been vacated.
    For rw As Integer = TableLayoutPanel3.RowCount - 2 To minRow Step -1
      For cl As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
        re = TableLayoutPanel3.GetControlFromPosition(cl, rw)
        TableLayoutPanel3.SetRow(re, rw + 1)
      Next
    Next

    ach = New AdvancedControl(rowName)
    ' Columns: 0 boolean, 1 Not, 2 field, 3 operation, 4 value, 5 group, 6 delete, 7 insert.
    ' Editing any of the first six columns reruns UpdateCommand.
    TableLayoutPanel3.Controls.Add(ach.TextboxBoolean, 0, minRow)
    AddHandler ach.TextboxBoolean.LostFocus, AddressOf UpdateCommand
    AddHandler ach.TextboxBoolean.Click, Sub()
                                           ' The box's bottom-left corner is in its parent's
                                           ' client coordinates. It is converted to screen and
                                           ' then to form coordinates because Show(Me, point)
                                           ' positions the menu relative to the form. The menu's
                                           ' Tag records which box the chosen item goes into.
                                           Dim menuLoc As Point = Me.PointToClient(ach.TextboxBoolean.Parent.PointToScreen(New Point(ach.TextboxBoolean.Left, ach.TextboxBoolean.Bottom)))
                                           cmsBoolean.Tag = ach.TextboxBoolean
                                           cmsBoolean.Show(Me, menuLoc)
                                         End Sub

    TableLayoutPanel3.Controls.Add(ach.CheckboxNot, 1, minRow)
    AddHandler ach.CheckboxNot.CheckedChanged, AddressOf UpdateCommand

    TableLayoutPanel3.Controls.Add(ach.TextboxField, 2, minRow)
    AddHandler ach.TextboxField.LostFocus, AddressOf UpdateCommand
    AddHandler ach.TextboxField.Click, Sub()
                                         Dim menuLoc As Point = Me.PointToClient(ach.TextboxField.Parent.PointToScreen(New Point(ach.TextboxField.Left, ach.TextboxField.Bottom)))
                                         cmsField.Tag = ach.TextboxField
                                         cmsField.Show(Me, menuLoc)
                                       End Sub

    TableLayoutPanel3.Controls.Add(ach.TextboxOperation, 3, minRow)
    AddHandler ach.TextboxOperation.LostFocus, AddressOf UpdateCommand
    AddHandler ach.TextboxOperation.Click, Sub()
                                             Dim menuLoc As Point = Me.PointToClient(ach.TextboxOperation.Parent.PointToScreen(New Point(ach.TextboxOperation.Left, ach.TextboxOperation.Bottom)))
                                             cmsOperation.Tag = ach.TextboxOperation
                                             cmsOperation.Show(Me, menuLoc)
                                           End Sub

    TableLayoutPanel3.Controls.Add(ach.TextboxValue, 4, minRow)
    AddHandler ach.TextboxValue.LostFocus, AddressOf UpdateCommand
    AddHandler ach.TextboxValue.Click, Sub()
                                         Dim menuLoc As Point = Me.PointToClient(ach.TextboxValue.Parent.PointToScreen(New Point(ach.TextboxValue.Left, ach.TextboxValue.Bottom)))
                                         cmsValue.Tag = ach.TextboxValue
                                         cmsValue.Show(Me, menuLoc)
                                       End Sub

    TableLayoutPanel3.Controls.Add(ach.TextboxGroup, 5, minRow)
    AddHandler ach.TextboxGroup.LostFocus, AddressOf UpdateCommand
    AddHandler ach.TextboxGroup.Click, Sub()
                                         Dim menuLoc As Point = Me.PointToClient(ach.TextboxGroup.Parent.PointToScreen(New Point(ach.TextboxGroup.Left, ach.TextboxGroup.Bottom)))
                                         cmsGroup.Tag = ach.TextboxGroup
                                         cmsGroup.Show(Me, menuLoc)
                                       End Sub

    TableLayoutPanel3.Controls.Add(ach.PictureboxDel, 6, minRow)
    AddHandler ach.PictureboxDel.Click, AddressOf ptbDel_Click

    TableLayoutPanel3.Controls.Add(ach.PictureboxIns, 7, minRow)
    ' The new row's insert box calls this same method, so clicking it inserts below that row.
    AddHandler ach.PictureboxIns.Click, AddressOf ptbIns_Click

    TableLayoutPanel3.ResumeLayout(False)
    TableLayoutPanel3.PerformLayout()

    TabControl1_SelectedIndexChanged(Nothing, New EventArgs)
  End Sub

  ''' <summary>
  ''' Rows are read top-down and stop at the first row whose value is blank, unless its operation is
  ''' Is null or Is not null. Later rows are ignored. Each row's text is appended to the string for
  ''' its group text, and the first row's boolean is left out. Example: row 1 F1 Like cat, group 1;
  ''' row 2 And, F2 = dog, group 2. This gives "(F1 like '%cat%') And (F2 = 'dog')".
  ''' </summary>
  Private Sub UpdateCommand(s As Object, e As EventArgs)
    Dim cmd As New Generic.Dictionary(Of String, String)
    Dim groupno As String = ""
    Dim groupname As String = ""
    Dim ctrl As Control = Nothing

    For r As Integer = 1 To TableLayoutPanel3.RowCount - 1
      ctrl = TableLayoutPanel3.GetControlFromPosition(0, r)
      groupno = Strings.Right(ctrl.Name, 2)
      groupname = TableLayoutPanel3.Controls("txtGroup" & groupno).Text

      If TableLayoutPanel3.Controls("txtValue" & groupno).Text.Trim = "" Then
        If TableLayoutPanel3.Controls("txtOperation" & groupno).Text <> "Is null" AndAlso TableLayoutPanel3.Controls("txtOperation" & groupno).Text <> "Is not null" Then
          Exit For
        End If
      End If

      If Not cmd.ContainsKey(groupname) Then cmd.Add(groupname, "")
      If r > 1 Then cmd(groupname) += " " & TableLayoutPanel3.Controls("txtBoolean" & groupno).Text
      cmd(groupname) += " " & If(CType(TableLayoutPanel3.Controls("chkNot" & groupno), CheckBox).Checked, "Not", "")
      cmd(groupname) += " " & TableLayoutPanel3.Controls("txtField" & groupno).Text
      Select Case TableLayoutPanel3.Controls("txtOperation" & groupno).Text
        Case "Is null"
          cmd(groupname) += " is null"
        Case "Is not null"
          cmd(groupname) += " is not null"
        Case "Like"
          cmd(groupname) += " like '%" & TableLayoutPanel3.Controls("txtValue" & groupno).Text & "%'"
        Case "Start with"
          cmd(groupname) += " like '" & TableLayoutPanel3.Controls("txtValue" & groupno).Text & "%'"
        Case "End with"
          cmd(groupname) += " like '%" & TableLayoutPanel3.Controls("txtValue" & groupno).Text & "'"
        Case Else
          cmd(groupname) += " " & TableLayoutPanel3.Controls("txtOperation" & groupno).Text & " '" & TableLayoutPanel3.Controls("txtValue" & groupno).Text & "'"
      End Select
    Next

    Dim res As String = ""
    For Each v As KeyValuePair(Of String, String) In cmd
      ' Collapses the extra spaces left by an empty boolean or unchecked Not before the leading
      ' word is tested.
      Dim cmdText As String = Regex.Replace(v.Value, "\s{2,}", " ").Trim
      Select Case True
        ' A group that starts with "And " or "Or " has that word moved outside its parentheses so
        ' it joins the previous group. StartsWith here matches only that exact capitalisation.
        Case cmdText.StartsWith("And ") : res += " And (" & cmdText.Substring(4) & ")"
        Case cmdText.StartsWith("Or ") : res += " Or (" & cmdText.Substring(3) & ")"
        Case Else : res += " (" & cmdText & ")"
      End Select
    Next

    txtAdvance.Text = res.Trim
  End Sub

  Private Sub cmsBoolean_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsBoolean.ItemClicked
    ' Writes the chosen item into the box that opened the menu, as recorded in the menu's Tag.
    CType(cmsBoolean.Tag, Control).Text = e.ClickedItem.Text
  End Sub

  Private Sub cmsField_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsField.ItemClicked
    With CType(cmsField.Tag, Control)
      .Text = e.ClickedItem.Text
      ' The item's Tag, an AdvSearchFrom value, is copied to the field box.
      ' cmsOperation_ItemClicked and btnSearch_Click read it back. For Mattype, Language and
      ' Location the row's value box is cleared.
      .Tag = e.ClickedItem.Tag
      Select Case CType(e.ClickedItem.Tag, AdvSearchFrom)
        Case AdvSearchFrom.Mattype, AdvSearchFrom.Language, AdvSearchFrom.Location
          Dim txtS As Control = TableLayoutPanel3.Controls("txtValue" & Strings.Right(.Name, 2))
          txtS.Text = ""
      End Select
    End With
  End Sub

  Private Sub cmsOperation_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsOperation.ItemClicked
    ' Finds the field box of the same row from the operation box's name suffix. If no field has
    ' been chosen, its Tag is Nothing, and CType turns that into the enum's zero value.
    Dim txtField As Control = TableLayoutPanel3.Controls("txtField" & Strings.Right(CType(cmsOperation.Tag, Control).Name, 2))
    Dim opText As String = e.ClickedItem.Text
    Select Case CType(txtField.Tag, AdvSearchFrom)
      Case AdvSearchFrom.Mattype, AdvSearchFrom.Language, AdvSearchFrom.Location
        ' For Mattype, Language and Location only "=" and "<>" are kept; any other operation
        ' becomes "=".
        If opText <> "=" AndAlso opText <> "<>" Then
          opText = "="
        End If
    End Select

    CType(cmsOperation.Tag, Control).Text = opText

    Select Case opText
      Case "Is null", "Is not null"
        ' Null tests take no value, so the row's value box is emptied; txtField is reused to hold
        ' it.
        txtField = TableLayoutPanel3.Controls("txtValue" & Strings.Right(CType(cmsOperation.Tag, Control).Name, 2))
        txtField.Text = ""
    End Select
  End Sub

  Private Sub cmsGroup_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsGroup.ItemClicked
    CType(cmsGroup.Tag, Control).Text = e.ClickedItem.Text
  End Sub

  Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
    CType(cmsValue.Tag, Control).Text = e.ClickedItem.Text
  End Sub

  ''' <summary>
  ''' Owner-draws cmbType items from the name and value columns of its DataTable. A row whose value
  ''' is empty or DBNull (both read as "") is drawn bold italic; cmbType_SelectedIndexChanged steps
  ''' off DBNull-valued entries. Index -1 means there is no item to draw.
  ''' </summary>
  Private Sub cmbType_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cmbType.DrawItem
    If e.Index = -1 Then Exit Sub

    e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
    e.DrawBackground()
    e.DrawFocusRectangle()

    Dim itemName As String = ""
    Dim value As String = ""
    Dim fi As Font

    With CType(cmbType.DataSource, DataTable).Rows(e.Index)
      itemName = .Item("name").ToString
      value = .Item("value").ToString
    End With

    ' The bold italic font is created on every draw and disposed once the text is drawn.
    fi = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Bold Or FontStyle.Italic)

    Using b As New SolidBrush(e.ForeColor)
      e.Graphics.DrawString(itemName, If(value = "", fi, Me.Font), b, e.Bounds.X, e.Bounds.Y)
    End Using
    fi.Dispose()

  End Sub

  Private Sub cmbType_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbType.KeyDown
    Select Case e.KeyCode
      ' Remembers the arrow direction so cmbType_SelectedIndexChanged can skip a null-valued entry
      ' in the direction the user was moving.
      Case Keys.Up, Keys.Left : typeDirect = Keys.Up
      Case Keys.Down, Keys.Right : typeDirect = Keys.Down
    End Select
  End Sub

  Private Sub cmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbType.SelectedIndexChanged
    ' Landing on a DBNull value moves up when the last key was Up and the entry above is above
    ' index 0; otherwise it moves down. Example: going up onto index 3 selects 2, but going up
    ' onto index 1 selects 2. Setting SelectedIndex raises this event again before typeDirect is
    ' reset, so consecutive null entries are stepped over in the same direction.
    If IsDBNull(cmbType.SelectedValue) Then
      If typeDirect = Keys.Up Then
        If (cmbType.SelectedIndex - 1 > 0) Then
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
    ' On the advanced tab, every row from the bottom up to row 1 is disposed and then removed, so
    ' RowCount - 1 is always the row being cleared. One fresh empty row is then added at row 1.
    If TabControl1.SelectedTab Is TabPage1 Then
      cmbLocation.SelectedIndex = 0
      cmbType.SelectedIndex = 0
      txtSearch.Text = ""
    Else
      TableLayoutPanel3.SuspendLayout()

      Dim d As Control = Nothing
      For rw As Integer = TableLayoutPanel3.RowCount - 1 To 1 Step -1
        For cl As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
          d = TableLayoutPanel3.GetControlFromPosition(cl, rw)
          d.Dispose()
        Next
        TableLayoutPanel3.RowStyles.RemoveAt(TableLayoutPanel3.RowCount - 1)
        TableLayoutPanel3.RowCount -= 1
      Next

      TableLayoutPanel3.ResumeLayout(False)
      TableLayoutPanel3.PerformLayout()

      ptbIns_Click(Nothing, New EventArgs)
    End If
  End Sub

  Private Sub txtSearch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
    ' Enter runs the search only when the box holds non-blank text.
    If txtSearch.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then
      btnSearch_Click(btnSearch, New EventArgs)
    End If
  End Sub

  Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
    ' A Nothing sender skips building a new search object and reruns the existing one from page 1,
    ' in whichever mode isBasicSearch already holds.
    If sender IsNot Nothing Then
      trvFacet.Nodes.Clear()
      If TabControl1.SelectedTab Is TabPage1 Then
        isBasicSearch = True
        searchBasic = New SearchBasic(listLocation, listMattype, listLanguage, CInt(tscPage.Text))
        ' Removing before adding leaves exactly one subscription of facet_LoadCompleted.
        RemoveHandler searchBasic.facetLoadCompleted, AddressOf facet_LoadCompleted
        AddHandler searchBasic.facetLoadCompleted, AddressOf facet_LoadCompleted
        searchBasic.AddCommand(txtSearch.Text.Trim, CType(cmbType.SelectedValue, SearchFrom), CStr(cmbLocation.SelectedValue))
        Select Case CType(cmbType.SelectedValue, SearchFrom)
          ' Facets stay available for Title, Subject, Author, Series and every enum value from
          ' ISBN through DDC. For other types the facet panel is unchecked and disabled.
          Case SearchFrom.Title, SearchFrom.Subject, SearchFrom.Author, SearchFrom.Series,
               SearchFrom.ISBN To SearchFrom.DDC
            chkFacet.Enabled = True
          Case Else
            chkFacet.Checked = False
            chkFacet.Enabled = False
        End Select
        If Not txtSearch.AutoCompleteCustomSource.Contains(txtSearch.Text.Trim) Then txtSearch.AutoCompleteCustomSource.Add(txtSearch.Text.Trim)
      Else
        isBasicSearch = False
        searchAdvance = New SearchAdvance(listLocation, listMattype, listLanguage, CInt(tscPage.Text))
        RemoveHandler searchAdvance.facetLoadCompleted, AddressOf facet_LoadCompleted
        AddHandler searchAdvance.facetLoadCompleted, AddressOf facet_LoadCompleted
        ' Each advanced row is passed by column position, with an empty boolean for row 1. Unlike
        ' UpdateCommand, this loop passes every row, including rows with a blank value.
        For rw As Integer = 1 To TableLayoutPanel3.RowCount - 1
          With TableLayoutPanel3
            searchAdvance.AddCommand(If(rw = 1, "", .GetControlFromPosition(0, rw).Text),
                              CType(.GetControlFromPosition(1, rw), CheckBox).Checked,
                              .GetControlFromPosition(2, rw).Text,
                              CType(.GetControlFromPosition(2, rw).Tag, AdvSearchFrom),
                              .GetControlFromPosition(3, rw).Text,
                              .GetControlFromPosition(4, rw).Text,
                              .GetControlFromPosition(5, rw).Text)
          End With
        Next
      End If
    End If

    ' A new search always starts at page 1. The totals and results are copied into form fields
    ' that SetInterface and DisplayResult use.
    pageNo = 1

    Me.Cursor = Cursors.WaitCursor
    If isBasicSearch Then
      Call restoreBasic(searchBasic.searchPart)
      searchBasic.Search(pageNo)
      totalRecord = searchBasic.totalRecord
      resultRecord = searchBasic.searchResult
    Else
      Call restoreAdvance(searchAdvance.searchPart)
      searchAdvance.Search(pageNo)
      totalRecord = searchAdvance.totalRecord
      resultRecord = searchAdvance.searchResult
    End If
    Me.Cursor = Cursors.Default

    SetInterface()
    DisplayResult(True)
  End Sub

  Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbLast.Click, tsbNext.Click, tsbPrev.Click, tsbFirst.Click
    If isBasicSearch Then
      If searchBasic Is Nothing Then Exit Sub
    Else
      If searchAdvance Is Nothing Then Exit Sub
    End If

    ' Page changes are relative to pageNo; Last jumps to pageMax.
    Select Case True
      Case sender Is tsbFirst : pageNo = 1
      Case sender Is tsbPrev : pageNo -= 1
      Case sender Is tsbNext : pageNo += 1
      Case sender Is tsbLast : pageNo = pageMax
    End Select


    ' If a step lands on page 0, Prev sends -1 and Next sends 1, e.g. Prev on page 1 gives -1. In
    ' basic mode this happens only when isKeySearch is False; otherwise 0 is passed on as it is.
    If pageNo = 0 Then
      If isBasicSearch Then
        If isKeySearch = False Then
          If sender Is tsbPrev Then pageNo = -1
          If sender Is tsbNext Then pageNo = 1
        End If
      Else
        If sender Is tsbPrev Then pageNo = -1
        If sender Is tsbNext Then pageNo = 1
      End If
    End If
    Call NavigatePage(pageNo)
  End Sub

  ''' <summary>
  ''' Applies the new page size to the current search object. While results are shown, pageMax is
  ''' recomputed as total records divided by page size, kept at least 1, and the current page is
  ''' clamped to it before redisplay.
  ''' </summary>
  Private Sub tscPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage.SelectedIndexChanged
    If isBasicSearch Then
      If searchBasic Is Nothing Then Exit Sub
      searchBasic.perpage = CInt(tscPage.Text)
    Else
      If searchAdvance Is Nothing Then Exit Sub
      searchAdvance.perpage = CInt(tscPage.Text)
    End If

    If dgvSearch.Rows.Count > 0 Then
      pageMax = GlobalFunction.ToInteger(totalRecord / CInt(tscPage.Text))
      If pageMax = 0 Then pageMax = 1
      If pageMax < pageNo Then pageNo = pageMax
      Call NavigatePage(pageNo)
    End If
  End Sub

  Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
    If e.KeyCode = Keys.Enter Then
      Dim page As Integer
      ' NumberStyles.Number accepts group separators such as "1,200". Values below 1 become 1,
      ' values above pageMax become pageMax, and text that does not parse is replaced by the
      ' current page. Navigation happens only when the page actually changes.
      If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
        If page <= 0 Then
          tstPageNo.Text = "1"
        ElseIf page > pageMax Then
          tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
        End If

        If pageNo <> CInt(tstPageNo.Text) Then
          pageNo = CInt(tstPageNo.Text)
          Call NavigatePage(pageNo)
        End If
      Else
        tstPageNo.Text = pageNo.ToString("#,##0")
      End If
    End If
  End Sub

  ''' <summary>
  ''' Stores the facet lists that trvFacet_NodeMouseClick later expands and collapses. A Nothing or
  ''' empty dictionary turns the facet option off. Otherwise one parent node is added per facet
  ''' type, in key order, with the type in its Tag.
  ''' </summary>
  Private Sub facet_LoadCompleted(value As Generic.Dictionary(Of SearchFacet.FacetType, List(Of String)))
    allFacet = value

    If allFacet Is Nothing OrElse allFacet.Count = 0 Then
      chkFacet.Checked = False
      chkFacet.Enabled = False
    Else
      chkFacet.Enabled = True

      Dim n As TreeNode
      For Each item As KeyValuePair(Of SearchFacet.FacetType, List(Of String)) In allFacet.OrderBy(Function(f) f.Key)
        n = trvFacet.Nodes.Add(item.Key.ToString())
        n.Tag = item.Key
        ' Shows the minFacet values with the largest counts. Each value must end in a
        ' parenthesised integer, e.g. "English (42)": the text after the last "(" with ")" trimmed
        ' gives 42. A "... more ..." node tagged "+" is added only when values were left out.
        For Each v As String In item.Value.OrderByDescending(Function(c) CInt(c.Substring(c.LastIndexOf("("c) + 1).Trim(")"c))).Select(Function(s) s).Take(minFacet)
          n.Nodes.Add(v)
        Next
        If item.Value.Count > minFacet Then n.Nodes.Add("... more ...").Tag = "+"
      Next

      trvFacet.ExpandAll()
    End If
  End Sub

  ''' <summary>
  ''' Only the "+" and "-" nodes change the tree; plain value nodes have no Tag, and parent nodes
  ''' hold a facet type. "+" replaces the children with every value in alphabetical order of the
  ''' full text and adds "... less ...". "-" goes back to the top minFacet by count with "... more
  ''' ...".
  ''' </summary>
  Private Sub trvFacet_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvFacet.NodeMouseClick
    If e.Node.Tag Is Nothing Then Exit Sub
    If e.Node.Tag.ToString = "+" Then
      With e.Node.Parent
        .Nodes.Clear()
        For Each v As String In allFacet(CType(.Tag, SearchFacet.FacetType)).OrderBy(Function(c) c)
          .Nodes.Add(v)
        Next
        .Nodes.Add("... less ...").Tag = "-"
      End With
    ElseIf e.Node.Tag.ToString = "-" Then
      With e.Node.Parent
        .Nodes.Clear()
        For Each v As String In allFacet(CType(.Tag, SearchFacet.FacetType)).OrderByDescending(Function(c) CInt(c.Substring(c.LastIndexOf("("c) + 1).Trim(")"c))).Select(Function(s) s).Take(minFacet)
          .Nodes.Add(v)
        Next
        .Nodes.Add("... more ...").Tag = "+"
      End With
    End If
  End Sub

End Class
