' Provides the holdings search form's tree expansion, index-to-bibliographic lookup, record-lock
' check and advanced-search row editor. nodeExpand queries holdings either through an index entry
' or for one bibliographic ID and adds one child node per row, keeping the raw IDs in their own
' cells. IsHandled reads the lock table: if the current user holds the lock it refreshes the IP
' and server date/time, otherwise it reports who holds it. The advanced tab keeps editable rows in
' TableLayoutPanel3 from row 1 down, each made of eight controls whose names share a two-digit
' suffix. ptbIns_Click and ptbDel_Click insert or remove rows and shift the others, and
' UpdateCommand rebuilds txtAdvance from the rows whenever a row control loses focus or the Not
' box changes.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports System.Text.RegularExpressions
Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfHoldingsSearch

    'แทนตัวแปร FormID ของฟอร์มนี้

#Region " Expand เรียกรายชื่อผู้จัดทำ "
    ''' <summary>
    ''' Runs in one of two modes. With an empty BibID it lists holdings of every bibliographic
    ''' record linked to indexID, through the index table lib_i&lt;name&gt; and the posting table
    ''' lib_p&lt;name&gt;. With a BibID it lists that record's holdings only. On a query error it
    ''' shows code 05.&lt;formID&gt;.4.1 and collapses parentNode, so the node is not left open with
    ''' no children.
    ''' </summary>
    Private Sub nodeExpand(ByVal searchType As SearchFrom, ByVal parentNode As BelsaVik.TreeGridNode, ByVal indexID As String, ByVal BibID As String)
        Dim colmunName As String = ""
        Dim strOmitVar As String = ""
        Dim strSuMonth As String = ""
        Dim strOmitID As String = ""

        Dim db As New DbExecute
        Dim dt As New DataTable
        If BibID = "" Then
            'เลือกรายการย่อย
            Select Case searchType
                Case SearchFrom.Serial_alpha
                    '------ SELECT part ------
                    colmunName = "title"

                    strSQL = "select a.title, a.bibid,h.holdingid, locationinitial||' - '||locationnamethai locationname "
                    strSQL &= "from lib_bibinfo a,lib_srlmarcholding h,lib_location l , lib_i" & colmunName & " iT, lib_p" & colmunName & " pT "
                    strSQL &= "where a.bibid=pT.bibid and a.bibid=h.bibid and iT.indexID = pT.indexID and iT.indexID = :indexID "
                    ' Skips records whose leader character at position 6 is 'd', which is the MARC
                    ' record-status value for a deleted record. Oracle's LPAD pads short location
                    ' names with leading spaces and cuts longer ones to 10 characters, so the
                    ' descending sort uses only those 10 characters.
                    strSQL &= "and substr(leader,6,1)<>'d' and h.locationid=l.locationid order by bibid,lpad(locationname, 10) desc"

                    dt = db.GetRows(strSQL, New SQLParam(":indexID", indexID, OracleDbType.Varchar2, 100))
                Case Else
                    '------ SELECT part ------
                    colmunName = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "").Replace("_info", "")

                    strSQL = "select a.title, a.bibid,h.holdingid, locationinitial||' - '||locationnamethai locationname "
                    strSQL &= "from lib_bibinfo a,lib_srlmarcholding h,lib_location l , lib_i" & colmunName & " iT, lib_p" & colmunName & " pT "
                    strSQL &= "where a.bibid=pT.bibid and a.bibid=h.bibid and iT.indexID = pT.indexID and iT.indexID = :indexID "
                    strSQL &= "and substr(leader,6,1)<>'d' and h.locationid=l.locationid order by bibid,lpad(locationname, 10) desc"

                    dt = db.GetRows(strSQL, New SQLParam(":indexID", indexID, OracleDbType.Varchar2, 100))
            End Select
            '------ Check Error -----
            If db.GetError <> "" Then
                ' The message code is built by concatenation; a formID of F would give "05.F.4.1"
                ' above the database error text.
                MessageBox.Show("05" & "." & formID & "." & "4" & "." & "1" _
                                 & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                parentNode.Collapse()
                Exit Sub
            End If
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim node1 As BelsaVik.TreeGridNode = parentNode.Nodes.Add("")

                Select Case searchType
                    ' Only these search types put the title in the node label; the other types
                    ' show just the BibID, location and holding ID.
                    Case SearchFrom.Serial_alpha, SearchFrom.Serial_eisbnin, SearchFrom.Serial_eissnin, SearchFrom.Serial_intelsubjectin
                        ' The culture check ignores case, so "EN" also selects the English labels;
                        ' any other value selects the Thai labels.
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            node1.Cells(tgvSearch.Columns(ColKey.Name).Index).Value = "BibID : " & dt.Rows(i)("bibid").ToString() _
                                & "- Location : " & dt.Rows(i)("locationname").ToString() _
                                & " - Title : " & dt.Rows(i)("title").ToString() _
                                & " - Holding ID : " & dt.Rows(i)("holdingid").ToString()
                        Else
                            node1.Cells(tgvSearch.Columns(ColKey.Name).Index).Value = "BibID : " & dt.Rows(i)("bibid").ToString() _
                                & "- สถานที่จัดเก็บ : " & dt.Rows(i)("locationname").ToString() _
                                & " - ชื่อเรื่อง : " & dt.Rows(i)("title").ToString() _
                                & " - Holding ID : " & dt.Rows(i)("holdingid").ToString()
                        End If

                    Case Else
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            node1.Cells(tgvSearch.Columns(ColKey.Name).Index).Value = "BibID : " & dt.Rows(i)("bibid").ToString() _
                                & "- Location : " & dt.Rows(i)("locationname").ToString() _
                                & " - Holding ID : " & dt.Rows(i)("holdingid").ToString()
                        Else
                            node1.Cells(tgvSearch.Columns(ColKey.Name).Index).Value = "BibID : " & dt.Rows(i)("bibid").ToString() _
                                & "- สถานที่จัดเก็บ : " & dt.Rows(i)("locationname").ToString() _
                                & " - Holding ID : " & dt.Rows(i)("holdingid").ToString()
                        End If
                End Select

                ' The raw BibID and holding ID go into their own cells, apart from the composite
                ' label in ColKey, so code that reads them needs no parsing.
                node1.Cells(tgvSearch.Columns(ColBibID.Name).Index).Value = dt.Rows(i)("bibid").ToString()
                node1.Cells(tgvSearch.Columns(ColHoldID.Name).Index).Value = dt.Rows(i)("holdingid").ToString()
                ' Each new row's edit and delete cells take the tooltip text of their column.
                node1.Cells(tgvSearch.Columns(ColEdit.Name).Index).ToolTipText = tgvSearch.Columns(ColEdit.Name).ToolTipText
                node1.Cells(tgvSearch.Columns(ColDel.Name).Index).ToolTipText = tgvSearch.Columns(ColDel.Name).ToolTipText
                Dim btm As Image = SrlGlobalFuction.createTransparentImage()
                node1 = Nothing
            Next
        Else
            'เลือกระเบียน
            '------ SELECT part ------
            strSQL = "select a.title, a.bibid,h.holdingid, locationinitial||' - '||locationnamethai locationname "
            strSQL &= "from lib_bibinfo a,lib_srlmarcholding h,lib_location l "
            strSQL &= "where h.bibid in (:bibid) and a.bibid=h.bibid "
            strSQL &= "and substr(leader,6,1)<>'d' and h.locationid=l.locationid order by lpad(locationname, 10) desc"

            dt = db.GetRows(strSQL, New SQLParam(":bibid", BibID, OracleDbType.Varchar2, 100))
            '------ Check Error -----
            If db.GetError <> "" Then
                MessageBox.Show("05" & "." & formID & "." & "4" & "." & "1" _
                                 & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                parentNode.Collapse()
                Exit Sub
            End If
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim node1 As BelsaVik.TreeGridNode = parentNode.Nodes.Add("")

                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    node1.Cells(tgvSearch.Columns(ColKey.Name).Index).Value = "BibID : " & dt.Rows(i)("bibid").ToString() _
                        & "- Location : " & dt.Rows(i)("locationname").ToString() _
                        & " - Holding ID : " & dt.Rows(i)("holdingid").ToString()
                Else
                    node1.Cells(tgvSearch.Columns(ColKey.Name).Index).Value = "BibID : " & dt.Rows(i)("bibid").ToString() _
                        & "- สถานที่จัดเก็บ : " & dt.Rows(i)("locationname").ToString() _
                        & " - Holding ID : " & dt.Rows(i)("holdingid").ToString()
                End If

                node1.Cells(tgvSearch.Columns(ColBibID.Name).Index).Value = dt.Rows(i)("bibid").ToString()
                node1.Cells(tgvSearch.Columns(ColHoldID.Name).Index).Value = dt.Rows(i)("holdingid").ToString()
                node1.Cells(tgvSearch.Columns(ColEdit.Name).Index).ToolTipText = tgvSearch.Columns(ColEdit.Name).ToolTipText
                node1.Cells(tgvSearch.Columns(ColDel.Name).Index).ToolTipText = tgvSearch.Columns(ColDel.Name).ToolTipText
                Dim btm As Image = SrlGlobalFuction.createTransparentImage()
                node1 = Nothing
            Next
        End If
    End Sub
#End Region

#Region " ดึง Bib จากเลข Index "
    ''' <summary>
    ''' Maps an index entry to the bibliographic ID that GetResult returns. On error it shows code
    ''' 05.&lt;formID&gt;.5.1 and still returns whatever GetResult produced, so callers must handle
    ''' an empty or unusable result.
    ''' </summary>
    Private Function getBibByIndex(ByVal searchType As SearchFrom, ByVal indexID As String) As String
        Dim db As New DbExecute
        Dim bibID As String = ""
        Dim colmunName As String = ""
        Select Case searchType
            Case SearchFrom.Serial_alpha
                colmunName = "title"
            Case Else

                colmunName = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "").Replace("_info", "")
        End Select

        Select Case searchType
            Case SearchFrom.Serial_alpha
                ' For title searches, only postings from MARC tag 245 (the title statement) on
                ' records with mattypeid 2 are taken.
                strSQL = "select a.bibid from lib_ptitle a, lib_bibinfo b where a.indexid=:indexID and a.tagid='245' and b.mattypeid=2 and a.bibid=b.bibid "
            Case Else
                ' Other types read the posting table directly, using the same suffix derivation as
                ' nodeExpand.
                strSQL = "select bibid from lib_p" & colmunName & " where indexid=:indexID "

        End Select
        bibID = db.GetResult(strSQL, New SQLParam(":indexID", indexID, OracleDbType.Varchar2, 100))
        Dim lastError As String = db.GetError
        If lastError <> "" Then
            MessageBox.Show("05" & "." & formID & "." & "5" & "." & "1" _
                         & vbCrLf & lastError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

        Return bibID
    End Function
#End Region

#Region " IsHandled "
    ''' <summary>
    ''' Returns True when the record must not be opened: either another officer holds the lock or
    ''' the lock query failed. Returns False when no lock row exists or when the current user
    ''' already holds it; in the second case the lock's IP and timestamp are refreshed first.
    ''' </summary>
    Private Function IsHandled(ByVal holdid As String) As Boolean
        '------ SELECT part ------
        strSQL = "select h.officerid, h.ipaddress, h.usebibdate, h.usebibtime, o.username "
        strSQL &= "from lib_bibhandle h, lib_ptofficer o "
        strSQL &= "where bibid=:bibid and h.officerid = o.officerid "

        Dim db As New DbExecute
        Dim dt As New DataTable

        dt = db.GetRows(strSQL, New SQLParam(":bibid", holdid, OracleDbType.Varchar2, 100))
        Dim lastError As String = db.GetError
        If lastError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, "6", "1") _
                         & vbCrLf & lastError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failed lookup counts as locked, so the caller does not proceed on an unknown lock
            ' state.
            Return True
        Else
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If dt.Rows(0).Item("officerid").ToString = Member.Users.UserID Then
                    ' The server time comes back as an eight-digit date and a six-digit time
                    ' separated by one space. Splitting on that space gives the date in element 0
                    ' and the time in element 1.
                    Dim dtTemp() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" "c)

                    strSQL = "update lib_bibhandle set ipaddress=:ipaddress, usebibdate=:usebibdate, usebibtime=:usebibtime "
                    strSQL &= "where bibid=:bibid "

                    ' Restamps the lock with this machine's IP and the server time. If the update
                    ' fails, the error is shown but False is still returned, so opening goes
                    ' ahead.
                    db.Execute(strSQL, New SQLParam(":ipaddress", getIP.IP(), OracleDbType.Varchar2, 100),
                               New SQLParam(":usebibdate", dtTemp(0), OracleDbType.Varchar2, 100),
                               New SQLParam(":usebibtime", dtTemp(1), OracleDbType.Varchar2, 100),
                               New SQLParam(":bibid", holdid, OracleDbType.Varchar2, 100))
                    lastError = db.GetError
                    If lastError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, "6", "2") _
                                     & vbCrLf & lastError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    End If
                    Return False
                Else
                    ' The warning names the holder's username, IP address and the stored date and
                    ' time, formatted by to_ShortDate and to_LongTime.
                    With dt.Rows(0)
                        MessageBox.Show(getMessage("ระเบียน MARC Holdings หมายเลข " & holdid _
                                            & vbCrLf & "กำลังเปิดใช้โดย " & .Item("username").ToString() _
                                            & vbCrLf & "บนเครื่อง " & .Item("ipaddress").ToString() _
                                            & vbCrLf & "เมื่อ " & Dates.DateTime.to_ShortDate(.Item("usebibdate").ToString) & " " & Dates.DateTime.to_LongTime(.Item("usebibtime").ToString) _
                                        , {"", MessageBoxButtons.OK, MessageBoxIcon.Warning}))
                    End With
                    Return True
                End If

            End If
        End If
        ' Reached when the query succeeds but returns no lock row, meaning the record is free.
        Return False
    End Function
#End Region

#Region " Search Advance "
    ''' <summary>
    ''' Sizes the tab control to its current page. On the basic page the height is TableLayoutPanel1
    ''' plus 28; otherwise it is the bottom of txtAdvance plus 32. Row insert and delete also call
    ''' this directly with a Nothing sender, so the height follows the row count.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is TabPage1 Then
            TabControl1.Height = TableLayoutPanel1.Height + 28
        Else
            TabControl1.Height = txtAdvance.Bottom + 32
        End If
    End Sub

    ''' <summary>
    ''' sender is the row's delete picture box, and its cell position gives the row to remove. All
    ''' controls in that row are disposed, every later row moves up one, and the now-empty last row
    ''' slot and its style are dropped.
    ''' </summary>
    Private Sub ptbDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cellPosition As TableLayoutPanelCellPosition = TableLayoutPanel3.GetCellPosition(sender)
        TableLayoutPanel3.SuspendLayout()

        Dim c As Control = Nothing
        For col As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
            c = TableLayoutPanel3.GetControlFromPosition(col, cellPosition.Row)
            c.Dispose()
        Next

        ' Moving rows upward from the row just after the deleted one means each target row is
        ' already empty when a control moves into it.
        For row As Integer = cellPosition.Row + 1 To TableLayoutPanel3.RowCount - 1
            For col = 0 To TableLayoutPanel3.ColumnCount - 1
                c = TableLayoutPanel3.GetControlFromPosition(col, row)
                TableLayoutPanel3.SetRow(c, row - 1)
            Next
        Next
        TableLayoutPanel3.RowStyles.RemoveAt(TableLayoutPanel3.RowCount - 1)
        TableLayoutPanel3.RowCount -= 1
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)

        ' If no Not checkbox remains, no data rows are left, so a fresh row is inserted at row 1
        ' and the editor always keeps at least one row.
        If Not TableLayoutPanel3.Controls.Cast(Of Control).Any(Function(ctl) TypeOf ctl Is CheckBox) Then
            ptbIns_Click(Nothing, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Picks the next suffix as one more than the highest existing chkNot number. With chkNot01 and
    ''' chkNot03 present, Max gives "chkNot03" and the new suffix is "04". The string Max matches
    ''' numeric order here because suffixes are zero-padded to two digits; with no rows the suffix
    ''' starts at "01".
    ''' </summary>
    Private Sub ptbIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim maxNum As String = "01"
        Dim currentRow As Integer = 1

        Dim allCheckbox = From ctl As Control In TableLayoutPanel3.Controls Where TypeOf ctl Is CheckBox
        If allCheckbox.Count > 0 Then
            maxNum = allCheckbox.Max(Function(ctl) ctl.Name)
            maxNum = (CInt(maxNum.Replace("chkNot", "")) + 1).ToString("00")
        End If
        ' A Nothing sender, as from ptbDel_Click, inserts at row 1; a click on a row's insert
        ' button places the new row directly below it.
        If sender IsNot Nothing Then currentRow = TableLayoutPanel3.GetCellPosition(sender).Row + 1

        TableLayoutPanel3.SuspendLayout()
        ' Grows the grid, then shifts rows from the old last row down to currentRow one place
        ' lower. Going bottom-up stops a moved control from landing on a cell whose control has
        ' not moved yet.
        TableLayoutPanel3.RowCount += 1
        TableLayoutPanel3.RowStyles.Insert(currentRow, New RowStyle(SizeType.AutoSize))
        Dim c As Control = Nothing
        For row As Integer = TableLayoutPanel3.RowCount - 2 To currentRow Step -1
            For col As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
                c = TableLayoutPanel3.GetControlFromPosition(col, row)
                TableLayoutPanel3.SetRow(c, row + 1)
            Next
        Next

        ' AdvancedControl creates the row's controls named with maxNum. rowMenus links this row to
        ' the form so clicks on its text boxes open the matching menus.
        Dim CustomControl As New AdvancedControl(maxNum)
        Dim rowMenus As New AdvancedRowMenus(Nothing) With {.SearchForm = Me, .Row = CustomControl}

        With TableLayoutPanel3
            ' Column order 0 to 7 is boolean, Not, field, operation, value, group, delete and
            ' insert. UpdateCommand and cmsField_ItemClicked rely on the name suffix that every
            ' control in a row shares.
            .Controls.Add(CustomControl.TextboxBoolean, 0, currentRow)
            AddHandler CustomControl.TextboxBoolean.LostFocus, AddressOf UpdateCommand
            AddHandler CustomControl.TextboxBoolean.Click, AddressOf rowMenus.cmdBoolean_Click

            .Controls.Add(CustomControl.CheckboxNot, 1, currentRow)
            AddHandler CustomControl.CheckboxNot.CheckedChanged, AddressOf UpdateCommand

            .Controls.Add(CustomControl.TextboxField, 2, currentRow)
            AddHandler CustomControl.TextboxField.LostFocus, AddressOf UpdateCommand

            AddHandler CustomControl.TextboxField.Click, AddressOf rowMenus.cmdField_Click

            .Controls.Add(CustomControl.TextboxOperation, 3, currentRow)
            AddHandler CustomControl.TextboxOperation.LostFocus, AddressOf UpdateCommand
            AddHandler CustomControl.TextboxOperation.Click, AddressOf rowMenus.cmdOperation_Click

            .Controls.Add(CustomControl.TextboxValue, 4, currentRow)
            AddHandler CustomControl.TextboxValue.LostFocus, AddressOf UpdateCommand
            AddHandler CustomControl.TextboxValue.Click, AddressOf rowMenus.cmdValue_Click

            .Controls.Add(CustomControl.TextboxGroup, 5, currentRow)
            AddHandler CustomControl.TextboxGroup.LostFocus, AddressOf UpdateCommand
            AddHandler CustomControl.TextboxGroup.Click, AddressOf rowMenus.cmdGroup_Click

            .Controls.Add(CustomControl.PictureboxDel, 6, currentRow)
            AddHandler CustomControl.PictureboxDel.Click, AddressOf ptbDel_Click
            .Controls.Add(CustomControl.PictureboxIns, 7, currentRow)
            AddHandler CustomControl.PictureboxIns.Click, AddressOf ptbIns_Click
        End With

        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)
    End Sub

    ''' <summary>
    ''' Rebuilds the advanced expression from row 1 down. Each row's suffix comes from the last two
    ''' characters of its column-0 control name, and the sibling controls are found by name plus
    ''' that suffix. Clauses are collected per group text, so rows with the same group value end up
    ''' in one parenthesised clause.
    ''' </summary>
    Private Sub UpdateCommand(ByVal s As Object, ByVal e As EventArgs)
        Dim dic As New Dictionary(Of String, String)

        Dim PictureboxNum As String = ""
        Dim groupNum As String = ""
        Dim c As Control = Nothing
        For row As Integer = 1 To TableLayoutPanel3.RowCount - 1
            c = TableLayoutPanel3.GetControlFromPosition(0, row)
            PictureboxNum = Microsoft.VisualBasic.Right(c.Name, 2)
            groupNum = TableLayoutPanel3.Controls("txtGroup" & PictureboxNum).Text
            ' The first row with a blank value ends the scan unless its operation is a null test,
            ' so that row and every row below it are left out.
            If TableLayoutPanel3.Controls("txtValue" & PictureboxNum).Text.Trim = "" Then
                If Not (TableLayoutPanel3.Controls("txtOperation" & PictureboxNum).Text = "Is null" OrElse
                        TableLayoutPanel3.Controls("txtOperation" & PictureboxNum).Text = "Is not null") Then
                    Exit For
                End If
            End If

            If Not dic.ContainsKey(groupNum) Then dic.Add(groupNum, "")
            ' Row 1 gets no boolean connector, since nothing comes before it.
            If row > 1 Then dic(groupNum) &= " " & TableLayoutPanel3.Controls("txtBoolean" & PictureboxNum).Text
            dic(groupNum) &= " " & If(CType(TableLayoutPanel3.Controls("chkNot" & PictureboxNum), CheckBox).Checked, "Not", "")
            dic(groupNum) &= " " & TableLayoutPanel3.Controls("txtField" & PictureboxNum).Text

            ' Like wraps the value as %v%, Start with as v% and End with as %v. Any other
            ' operation text is used as the operator with a quoted value. Single quotes in values
            ' are doubled so they stay inside the SQL literal.
            Select Case TableLayoutPanel3.Controls("txtOperation" & PictureboxNum).Text
                Case "Is null"
                    dic(groupNum) &= " is null"
                Case "Is not null"
                    dic(groupNum) &= " is not null"
                Case "Like"
                    dic(groupNum) &= " like '%" & TableLayoutPanel3.Controls("txtValue" & PictureboxNum).Text.Replace("'", "''") & "%'"
                Case "Start with"
                    dic(groupNum) &= " like '" & TableLayoutPanel3.Controls("txtValue" & PictureboxNum).Text.Replace("'", "''") & "%'"
                Case "End with"
                    dic(groupNum) &= " like '%" & TableLayoutPanel3.Controls("txtValue" & PictureboxNum).Text.Replace("'", "''") & "'"
                Case Else
                    dic(groupNum) &= " " & TableLayoutPanel3.Controls("txtOperation" & PictureboxNum).Text & " '" & TableLayoutPanel3.Controls("txtValue" & PictureboxNum).Text.Replace("'", "''") & "'"
            End Select
        Next

        ' Example: row 1 is Title Like abc in group 1, and row 2 is And X = 5 in group 2.
        ' Collapsing spaces gives "Title like '%abc%'" and "And X = '5'". The leading And moves
        ' outside the parentheses, so the result is "(Title like '%abc%') And (X = '5')".
        Dim advanceString As String = ""
        For Each val As KeyValuePair(Of String, String) In dic
            Dim newvalue As String = Regex.Replace(val.Value, "\s{2,}", " ").Trim
            Select Case True
                ' Substring(4) drops "And " and Substring(3) drops "Or ", so a group's connector
                ' sits between groups rather than inside the parentheses.
                Case newvalue.StartsWith("And ")
                    advanceString &= " And (" & newvalue.Substring(4) & ")"
                Case newvalue.StartsWith("Or ")
                    advanceString &= " Or (" & newvalue.Substring(3) & ")"
                Case Else
                    advanceString &= " (" & newvalue & ")"
            End Select
        Next
        txtAdvance.Text = advanceString.Trim
    End Sub

    Private Sub cmsBoolean_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsBoolean.ItemClicked
        ' The menu's Tag holds the text box that opened it; the chosen item's text is written into
        ' that box.
        CType(cmsBoolean.Tag, Control).Text = e.ClickedItem.Text
    End Sub

    ''' <summary>
    ''' Besides the field text, the item's Tag (an AdvSearchFrom value) is copied into the field
    ''' box's Tag, and cmsOperation_ItemClicked later reads it from there. For eIsbn, eIssn and
    ''' IntelSubject, the value box on the same row is cleared.
    ''' </summary>
    Private Sub cmsField_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsField.ItemClicked
        With CType(cmsField.Tag, Control)
            .Text = e.ClickedItem.Text
            .Tag = e.ClickedItem.Tag
            Select Case CType(e.ClickedItem.Tag, AdvSearchFrom)
                Case AdvSearchFrom.eIsbn, AdvSearchFrom.eIssn, AdvSearchFrom.IntelSubject
                    Dim txtValue As Control = TableLayoutPanel3.Controls("txtValue" & Microsoft.VisualBasic.Right(.Name, 2))
                    txtValue.Text = ""
            End Select

        End With
    End Sub

    Private Sub cmsOperation_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsOperation.ItemClicked
        Dim txtField As Control = TableLayoutPanel3.Controls("txtField" & Microsoft.VisualBasic.Right(CType(cmsOperation.Tag, Control).Name, 2))
        Dim opText As String = e.ClickedItem.Text
        ' For eIsbn, eIssn and IntelSubject fields only = and <> are accepted; any other pick,
        ' including Like or the null tests, becomes "=".
        Select Case CType(txtField.Tag, AdvSearchFrom)
            Case AdvSearchFrom.eIsbn, AdvSearchFrom.eIssn, AdvSearchFrom.IntelSubject
                If Not (opText = "=" OrElse opText = "<>") Then
                    opText = "="
                End If
        End Select

        CType(cmsOperation.Tag, Control).Text = opText

        ' Null tests take no value, so the row's value box is emptied, and UpdateCommand keeps
        ' such a row even with a blank value.
        Select Case opText
            Case "Is null", "Is not null"
                Dim txtValue As Control = TableLayoutPanel3.Controls("txtValue" & Microsoft.VisualBasic.Right(CType(cmsOperation.Tag, Control).Name, 2))
                txtValue.Text = ""
        End Select
    End Sub

    Private Sub cmsGroup_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsGroup.ItemClicked
        ' Group text decides which dictionary entry in UpdateCommand receives the row's clause.
        CType(cmsGroup.Tag, Control).Text = e.ClickedItem.Text
    End Sub

    Private Sub cmsValue_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        ' The value text is set straight from the menu item, with no check against the row's field
        ' or operation.
        CType(cmsValue.Tag, Control).Text = e.ClickedItem.Text
    End Sub
#End Region

End Class
