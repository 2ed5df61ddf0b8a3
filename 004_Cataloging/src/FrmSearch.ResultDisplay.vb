' Displays catalog search results in the grid and handles paging, alphabetical browsing, opening
' result rows into child rows, and removing advanced-search criterion rows. NavigatePage,
' BrowseAlpha and AutoSearch run a search through searchBasic or searchAdvance, which fill
' totalRecord and resultRecord. SetInterface then sets the toolbar label and the columns.
' DisplayResult numbers the rows, sets each row's expand state, binds the list and updates the
' page controls. nodeExpand and nodeCollapse insert or remove rows in the bound list directly, so
' they rely on BindingSource1.DataSource holding a List(Of SearchResult). The form fields
' isBasicSearch, isKeySearch, pageNo, pageMax and strSQL are shared across these methods.
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik

Partial Public NotInheritable Class FrmSearch
    Inherits _inheritForm
    Implements ItfCatSearch

    ' private Sub set interface
    Private Sub SetInterface()
        ' For a basic search the label shows the search type and the key, and ColBrowse1 and
        ' cmiBrowse are shown only for the search types that BrowseAlpha can turn into a
        ' near-match list.
        If isBasicSearch Then

            ' Long keys are shortened for the status strip: a 25-character key becomes its first
            ' 20 characters followed by "...", and a key of 20 characters or fewer is shown
            ' unchanged.
            Dim key As String = If(searchBasic.searchPart.searchKey.Length > 20, searchBasic.searchPart.searchKey.Substring(0, 20) + "...", searchBasic.searchPart.searchKey)

            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.KEYWORD
                    tslKeyword.Text = getMessage("คำสำคัญ : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.TITLE_KEY
                    tslKeyword.Text = getMessage("ชื่อเรื่อง-คำสำคัญ : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.AUTHOR_KEY
                    tslKeyword.Text = getMessage("ชื่อผู้แต่ง-คำสำคัญ : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.SUBJECT_KEY
                    tslKeyword.Text = getMessage("หัวเรื่อง-คำสำคัญ : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.ICOS
                    tslKeyword.Text = getMessage("ชื่อเรื่อง-ลำดับตัวอักษร : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.ANAME
                    tslKeyword.Text = getMessage("ชื่อผู้แต่ง-ลำดับตัวอักษร : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.SUBJECTH
                    tslKeyword.Text = getMessage("หัวเรื่อง-ลำดับตัวอักษร : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.JNAME
                    tslKeyword.Text = getMessage("ชื่อวารสาร : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.CALLNO, SearchFrom.callno_alpha
                    tslKeyword.Text = getMessage("เลขเรียก : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.STAND_NO
                    tslKeyword.Text = getMessage("ISBN / ISSN : {0}", key)
                    ColBrowse1.Visible = False
                    cmiBrowse.Visible = False
                Case SearchFrom.BARCODE
                    tslKeyword.Text = getMessage("Barcode : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.barcode_alpha
                    tslKeyword.Text = getMessage("Barcode ที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.BIBID
                    tslKeyword.Text = getMessage("Bib ID : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.bibid_alpha
                    tslKeyword.Text = getMessage("Bib ID ที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.ItemID
                    tslKeyword.Text = getMessage("Item ID : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.itemid_alpha
                    tslKeyword.Text = getMessage("Item ID ที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.REGNO
                    tslKeyword.Text = getMessage("เลขทะเบียนทรัพยากร : {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.regno_alpha
                    tslKeyword.Text = getMessage("เลขทะเบียนที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.TITLEA
                    tslKeyword.Text = getMessage("ชื่อเรื่องที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.NAMEA
                    tslKeyword.Text = getMessage("ชื่อผู้แต่งที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
                Case SearchFrom.SUBJECTA
                    tslKeyword.Text = getMessage("หัวเรื่องที่ใกล้เคียงกับ {0}", key)
                    ColBrowse1.Visible = True
                    cmiBrowse.Visible = True
            End Select
            ' The header is the combo text after its first four characters, so cmbType.Text must
            ' be at least four characters long here.
            ColKey1.HeaderText = cmbType.Text.Substring(4)
        Else
            ' For an advanced search there is no single key to show, and browsing is unavailable.
            tslKeyword.Text = ""
            cmiBrowse.Visible = False
            ColBrowse1.Visible = False
            ColKey1.HeaderText = getMessage("ชื่อเรื่อง")
        End If
    End Sub

    ' private sub display result
    Private Sub DisplayResult(isFirstSearch As Boolean)
        Me.Cursor = Cursors.WaitCursor

        ' hasResult starts as True and is cleared only for a basic search whose list is empty, so
        ' the advanced path always goes on to bind resultRecord.
        Dim hasResult As Boolean = True

        ' canEditStatus
        If Not searchBasic Is Nothing Then
            ' Key searches return a known total and real page counts. The other types are
            ' alphabetical or near-match lists, which page without a known total.
            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.KEYWORD, SearchFrom.TITLE_KEY, SearchFrom.AUTHOR_KEY, SearchFrom.SUBJECT_KEY, SearchFrom.CALLNO, SearchFrom.BARCODE, SearchFrom.BIBID, SearchFrom.ItemID, SearchFrom.REGNO
                    isKeySearch = True
                Case Else
                    isKeySearch = False
            End Select

            ' alpha
            If resultRecord Is Nothing OrElse resultRecord.Count = 0 Then
                hasResult = False
            Else
                Select Case searchBasic.searchPart.searchType
                    ' For identifier-like searches, likeKeyword becomes the matched key, a CRLF,
                    ' and then the title, so the grid cell shows both. Later the first line is
                    ' split off again to recover the key alone.
                    Case SearchFrom.CALLNO, SearchFrom.STAND_NO, SearchFrom.BARCODE, SearchFrom.BIBID, SearchFrom.ItemID, SearchFrom.REGNO, SearchFrom.callno_alpha, SearchFrom.barcode_alpha, SearchFrom.bibid_alpha, SearchFrom.itemid_alpha, SearchFrom.regno_alpha
                        For Each sr As SearchResult In resultRecord
                            sr.likeKeyword = sr.likeKeyword & vbCrLf & sr.title
                        Next
                End Select
            End If
        End If

        If hasResult Then
            'calculate start number
            Dim no As Integer = 0
            ' Only key searches continue the numbering across pages. With page 3 and page size 20,
            ' no starts at 40 and the first row shows "41". Other lists restart at 1 on each page.
            If isKeySearch Then
                pageMax = GlobalFunction.ToInteger(totalRecord / CInt(tscPage.Text))
                ' pageMax is kept at 1 or more, and pageNo is pulled back to pageMax, so a
                ' shrunken result set never leaves the form on a page past the end.
                If pageMax = 0 Then pageMax = 1
                If pageMax < pageNo Then pageNo = pageMax
                no = (pageNo - 1) * CInt(tscPage.Text)
            End If

            ' set result record
            For Each sr As SearchResult In resultRecord
                no += 1
                ' The record number is formatted with thousands separators, so 1234 is shown as
                ' "1,234".
                sr.recno = no.ToString("#,##0")

                ' This is a string comparison, not a numeric one. "2" and "10" both compare
                ' greater than "1", while "1", "0" and "" do not. A row with more than one hit
                ' becomes a collapsed node that can be opened into its bibliographic records.
                If sr.hit > "1" Then
                    sr.expand = ExpandedMode.Collapse
                Else
                    ' A single-hit row is openable only when it lacks the record the current
                    ' select mode needs: a bib ID in bib mode, or an item ID in item mode. In any
                    ' other select mode the expand value is left as it was.
                    If selectMode = SelectMode.bib Then
                        If sr.bibid = "" Then
                            sr.expand = ExpandedMode.Collapse
                        Else
                            sr.expand = ExpandedMode.None
                        End If
                    ElseIf selectMode = SelectMode.item Then
                        If sr.itemid = "" Then
                            sr.expand = ExpandedMode.Collapse
                        Else
                            sr.expand = ExpandedMode.None
                        End If
                    End If
                End If
            Next
            ColNo1.DataPropertyName = "recno"
            ' Basic searches show likeKeyword in the key column, which can hold the key and title
            ' on two lines. Advanced searches show the title.
            If isBasicSearch Then
                ColKey1.DataPropertyName = "likeKeyword"
            Else
                ColKey1.DataPropertyName = "title"
            End If
            ColHit1.DataPropertyName = "hit"

            ' set binding
            ' Mono's grid moves to the old list position, which a shorter new list may not have.
            BindingSource1.Position = 0
            BindingSource1.DataSource = resultRecord
            ' ResetBindings(False) tells the grid that the list contents changed while the
            ' property schema did not.
            BindingSource1.ResetBindings(False)
            ' Mono binds the columns to their DataPropertyName only when the grid's DataSource is set
            dgvSearch.DataSource = Nothing
            dgvSearch.DataSource = BindingSource1
        End If

        ' set page status
        If isKeySearch OrElse Not isBasicSearch Then
            tslResult.Visible = True
            ToolStripSeparator1.Visible = True
            tstPageNo.Visible = True
            tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", totalRecord.ToString("#,##0"))
            tstPageNo.Text = pageNo.ToString("#,##0")
            tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
            tsbFirst.Enabled = (pageNo > 1)
            tsbPrev.Enabled = (pageNo > 1)
            tsbNext.Enabled = (pageNo < pageMax)
            tsbLast.Enabled = (pageNo < pageMax)
        Else
            tslResult.Visible = False
            ToolStripSeparator1.Visible = False
            tstPageNo.Visible = False
            tslResult.Text = ""
            tstPageNo.Text = ""
            tslAllPage.Text = "            "
            tsbFirst.Enabled = False
            tsbLast.Enabled = False

            ' On page 1, Previous is disabled for alphabetical lists except the call-number list.
            ' That list can page backwards to pages below 1, which the pageNo < 1 test below
            ' handles.
            If pageNo = 1 AndAlso searchBasic.searchPart.searchType <> SearchFrom.callno_alpha Then
                tsbPrev.Enabled = False
            Else
                tsbPrev.Enabled = True
            End If
            tsbNext.Enabled = True
            ' A page with fewer rows than the page size marks the end of the list in the direction
            ' of travel. For example, with page size 20, a first page of 12 rows disables both
            ' Previous and Next.
            If resultRecord Is Nothing OrElse resultRecord.Count < CInt(tscPage.Text) Then
                If pageNo < 1 Then
                    tsbPrev.Enabled = False
                ElseIf pageNo > 1 Then
                    tsbNext.Enabled = False
                Else
                    tsbPrev.Enabled = False
                    tsbNext.Enabled = False
                End If
            End If
        End If
        ' The cursor is restored before the message box so the warning is not shown under a wait
        ' cursor.
        Me.Cursor = Cursors.Default
        If resultRecord Is Nothing OrElse resultRecord.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' On a new basic search, the first row opens straight into the editor if its key
            ' matches the search key exactly. This ignores spaces and letter case, so "Harry
            ' Potter" matches "harrypotter". Nothing opens if no bib ID can be resolved for the
            ' row.
            If isBasicSearch AndAlso isFirstSearch Then
                Dim sr As SearchResult = DirectCast(dgvSearch.Rows(0).DataBoundItem, SearchResult)
                Dim bibid As String = findBibID(sr.bibid, sr.indexid)
                If bibid = "" Then Return


                Dim keyword As String = sr.likeKeyword
                ' Only the first line is compared, because identifier searches appended a line
                ' break and the title to likeKeyword.
                keyword = keyword.Split({ControlChars.Lf, ControlChars.Cr})(0)

                If keyword.Replace(" ", "").ToLower = searchBasic.searchPart.searchKey.Replace(" ", "").ToLower Then
                    ' A row without an item ID opens the bibliographic editor, and a row with an
                    ' item ID opens the item editor.
                    If sr.itemid = "" Then
                        cmiEditBib_Click(Nothing, New EventArgs)
                    Else
                        cmiEditItem_Click(Nothing, New EventArgs)
                    End If
                End If
            End If
        End If
    End Sub

    ' private sub navigate pos
    Private Sub NavigatePage(ByVal pageNo As Integer)
        Me.Cursor = Cursors.WaitCursor

        ' The stored search part is restored before the same search is re-run for the requested
        ' page. totalRecord and resultRecord are then replaced wholesale.
        If isBasicSearch Then
            restoreBasic(searchBasic.searchPart)
            ' The pageNo parameter shadows the form field of the same name. Search receives the
            ' parameter, while DisplayResult reads the field.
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
        ' DisplayResult is called with False so that paging never triggers the automatic opening
        ' of the editor.
        DisplayResult(False)
    End Sub

    ' private sub browse alphabetic list
    Private Sub BrowseAlpha(keyword As String)
        ' Browsing exists only for basic searches and always starts again from page 1.
        If searchBasic Is Nothing Then Return

        pageNo = 1
        ' Only the text before the first line break is kept, which drops the title that
        ' DisplayResult appended for identifier searches.
        keyword = Regex.Split(keyword, "[\x0A\x0D]")(0)

        ' find search type
        Dim searchType As SearchFrom = SearchFrom.TITLEA
        Select Case searchBasic.searchPart.searchType
            Case SearchFrom.BARCODE, SearchFrom.barcode_alpha
                searchType = SearchFrom.barcode_alpha
            Case SearchFrom.BIBID, SearchFrom.bibid_alpha
                searchType = SearchFrom.bibid_alpha
            Case SearchFrom.ItemID, SearchFrom.itemid_alpha
                searchType = SearchFrom.itemid_alpha
            Case SearchFrom.REGNO, SearchFrom.regno_alpha
                searchType = SearchFrom.regno_alpha
            Case SearchFrom.TITLE_KEY, SearchFrom.TITLEA
                searchType = SearchFrom.TITLEA
            Case SearchFrom.AUTHOR_KEY, SearchFrom.NAMEA
                searchType = SearchFrom.NAMEA
            Case SearchFrom.SUBJECT_KEY, SearchFrom.SUBJECTA
                searchType = SearchFrom.SUBJECTA
            Case SearchFrom.CALLNO, SearchFrom.callno_alpha
                searchType = SearchFrom.callno_alpha
        End Select

        ' initialize & navigate
        Me.Cursor = Cursors.WaitCursor
        ' The new command keeps the current search location, so the browse list stays filtered the
        ' same way as the original search.
        searchBasic.AddCommand(keyword, searchType, searchBasic.searchPart.searchLocID)
        searchBasic.Search(pageNo)
        totalRecord = searchBasic.totalRecord
        resultRecord = searchBasic.searchResult
        Me.Cursor = Cursors.Default

        ' SetInterface runs before DisplayResult because DisplayResult depends on the browse
        ' column and label state for the new search type. Passing True lets an exact match open
        ' the editor.
        SetInterface()
        DisplayResult(True)
    End Sub

    ''' <summary>
    ''' Opens a collapsed row into child rows inserted directly below it. A row without a bib ID is
    ''' an index entry, so its linked bibliographic records are loaded. A row with a bib ID gets
    ''' that record's items. If the parent is not found in the list, IndexOf gives -1 and the
    ''' children go to the top.
    ''' </summary>
    Private Sub nodeExpand(ByVal searchType As SearchFrom, ByVal searchLoc As String, ByVal parent As SearchResult)
        If parent Is Nothing Then Return
        Me.Cursor = Cursors.WaitCursor

        Dim indexID As String = parent.indexid
        Dim bibID As String = parent.bibid

        Dim errmsg As String = ""
        Dim db As New DbExecute
        If bibID = "" Then
            ' call bib children --------------------------------------------------
            Dim name As String = ""
            Select Case searchType
                Case SearchFrom.JNAME
                    name = "title"
                Case Else
                    ' The index table names come from FirstName with the "_alpha" and "_browse"
                    ' suffixes removed and "lib_p"/"lib_i" prefixed. Journal-name searches use the
                    ' title tables instead.
                    name = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "")
            End Select

            Dim sqlParams As New List(Of SQLParam)
            strSQL = "select a.title, a.bibid, a.pubbeyear from lib_bibinfo a "
            strSQL &= "join lib_p" & name & " pt on a.bibid=pt.bibid "
            strSQL &= "join lib_i" & name & " it on it.indexid=pt.indexid "
            ' A location of "0" means no location filter. Any other value keeps only records that
            ' have at least one item at that location.
            If searchLoc <> "0" Then
                strSQL &= "join (select distinct bibid from lib_item where locationid=:locationid) b on b.bibid=pt.bibid "
                sqlParams.Add(New SQLParam(":locationid", searchLoc, OracleDbType.Varchar2, 100))
            End If
            ' Oracle's LPAD pads or cuts each title to exactly 10 characters, so the descending
            ' order considers only the first ten characters.
            strSQL &= "where it.indexid=:indexid order by lpad(title, 10) desc "
            sqlParams.Add(New SQLParam(":indexid", indexID, OracleDbType.Varchar2, 100))
            Dim dbs As DataTable = db.GetRows(strSQL, sqlParams.ToArray)
            errmsg = db.GetError
            ' On a query error the list is left unchanged, and the message is prefixed with a code
            ' built from the form ID, method 4 and step 1.
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "1") & ControlChars.NewLine & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Cursor = Cursors.Default
                Return
            End If

            Dim results As List(Of SearchResult) = DirectCast(BindingSource1.DataSource, List(Of SearchResult))
            Dim index As Integer = results.IndexOf(parent)
            ' The bib children carry the parent's index ID and an empty hit. They cannot adjust
            ' barcodes.
            results.InsertRange(index + 1, From dr As DataRow In dbs Select New SearchResult() With {.likeKeyword = "", .title = dr!title.ToString, .hit = "", .bibid = dr!bibid.ToString, .indexid = indexID, .pubbeyear = dr!pubbeyear.ToString, .canAdjustBarcode = False})

            ' The list in BindingSource1 is changed in place, and ResetBindings refreshes the grid
            ' to show the inserted rows.
            parent.expand = ExpandedMode.Expand
            BindingSource1.DataSource = results
            BindingSource1.ResetBindings(False)
        Else
            ' call item children -------------------------------------------------
            strSQL = "select itemid, barcode from lib_item where bibid=:bibid order by unit, copy"
            Dim dbs As DataTable = db.GetRows(strSQL, New SQLParam() {New SQLParam(":bibid", bibID, OracleDbType.Varchar2, 100)})
            errmsg = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "2") & ControlChars.NewLine & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Cursor = Cursors.Default
                Return
            End If

            Dim results As List(Of SearchResult) = DirectCast(BindingSource1.DataSource, List(Of SearchResult))
            Dim index As Integer = results.IndexOf(parent)
            ' Whether the barcode can be adjusted is decided once per expansion from the search
            ' location and applies to every item row.
            results.InsertRange(index + 1, From dr As DataRow In dbs Select New SearchResult() With {.likeKeyword = "", .title = "", .hit = "", .bibid = bibID, .indexid = indexID, .itemid = dr!itemid.ToString, .barcode = dr!barcode.ToString, .canAdjustBarcode = GlobalFunction.CheckBarcodeEditable(searchLoc)})

            parent.expand = ExpandedMode.Expand
            BindingSource1.DataSource = results
            BindingSource1.ResetBindings(False)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Collapsing removes every row that shares the parent's bib ID and has an item ID, meaning the
    ''' item rows inserted by nodeExpand. Rows without an item ID stay in the list.
    ''' </summary>
    Private Sub nodeCollapse(ByVal parent As SearchResult)
        If parent Is Nothing Then Return

        Dim results As List(Of SearchResult) = DirectCast(BindingSource1.DataSource, List(Of SearchResult))
        results.RemoveAll(Function(sr) sr.bibid = parent.bibid AndAlso sr.itemid <> "")

        parent.expand = ExpandedMode.Collapse
        BindingSource1.DataSource = results
        BindingSource1.ResetBindings(False)
    End Sub

    ' private sub find bibID
    Private Function findBibID(ByVal bibID As String, ByVal indexID As String) As String
        ' validate
        If bibID <> "" Then Return bibID

        ' Only index-based search types can map an index entry to a bib ID. Every other type
        ' returns "", which callers treat as "no record".
        Select Case searchBasic.searchPart.searchType
            Case SearchFrom.TITLE_KEY, SearchFrom.AUTHOR_KEY, SearchFrom.SUBJECT_KEY, SearchFrom.ICOS, SearchFrom.ANAME, SearchFrom.SUBJECTH, SearchFrom.JNAME, SearchFrom.TITLEA, SearchFrom.NAMEA, SearchFrom.SUBJECTA
                Exit Select
            Case Else
                Return ""
        End Select

        ' find
        Select Case searchBasic.searchPart.searchType
            Case SearchFrom.JNAME
                ' For journal names, the candidate bib IDs are those linked through tag 245 to
                ' records of material type 2, in bib ID order.
                strSQL = "select a.bibid from lib_ptitle a, lib_bibinfo b where a.indexid=:indexID and a.tagid='245' and b.mattypeid=2 and a.bibid=b.bibid order by a.bibid"
            Case Else
                Dim name As String = FirstName(searchBasic.searchPart.searchType).Replace("_alpha", "").Replace("_browse", "")
                strSQL = "select bibid from lib_p" & name & " where indexid=:indexID order by bibid"
        End Select
        Dim db As New DbExecute
        ' The answer is whatever GetResult returns for the query ordered by bib ID. If the query
        ' fails, the error is shown and that value is still returned.
        bibID = db.GetResult(strSQL, New SQLParam() {New SQLParam(":indexID", indexID, OracleDbType.Varchar2, 100)})
        Dim errmsg As String = db.GetError
        If errmsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "1") & ControlChars.NewLine & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return bibID
    End Function

    ' public sub auto search
    Private Sub AutoSearch(ByVal searchKey As String, ByVal searchType As SearchFrom) Implements ItfCatSearch.AutoSearch
        ' An empty key is ignored. Otherwise the search box, location and type are set as if the
        ' user had entered them, and the normal search button handler runs.
        If searchKey = "" Then Return
        txtSearch.Text = searchKey
        cmbLocation.SelectedIndex = 0
        ' Near-match variants are mapped back to their base key type before the combo is set.
        ' Types without a variant are set as given.
        Select Case searchType
            Case SearchFrom.BARCODE, SearchFrom.barcode_alpha
                cmbType.SelectedValue = SearchFrom.BARCODE
            Case SearchFrom.BIBID, SearchFrom.bibid_alpha
                cmbType.SelectedValue = SearchFrom.BIBID
            Case SearchFrom.ItemID, SearchFrom.itemid_alpha
                cmbType.SelectedValue = SearchFrom.ItemID
            Case SearchFrom.REGNO, SearchFrom.regno_alpha
                cmbType.SelectedValue = SearchFrom.REGNO
            Case SearchFrom.TITLE_KEY, SearchFrom.TITLEA
                cmbType.SelectedValue = SearchFrom.TITLE_KEY
            Case SearchFrom.AUTHOR_KEY, SearchFrom.NAMEA
                cmbType.SelectedValue = SearchFrom.AUTHOR_KEY
            Case SearchFrom.SUBJECT_KEY, SearchFrom.SUBJECTA
                cmbType.SelectedValue = SearchFrom.SUBJECT_KEY
            Case SearchFrom.CALLNO, SearchFrom.callno_alpha
                cmbType.SelectedValue = SearchFrom.CALLNO
            Case Else
                cmbType.SelectedValue = searchType
        End Select
        btnSearch_Click(btnSearch, New EventArgs)
    End Sub

#Region "Advance"
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The tab control is resized to fit the visible page: the basic tab fits its layout panel,
        ' and the advanced tab ends just below txtAdvance.
        If TabControl1.SelectedTab Is TabPage1 Then
            TabControl1.Height = TableLayoutPanel1.Height + 28
        Else
            TabControl1.Height = txtAdvance.Bottom + 32
        End If
    End Sub

    ''' <summary>
    ''' Removes one advanced-search criterion row, which is identified by the cell of the delete
    ''' control that raised the event.
    ''' </summary>
    Private Sub ptbDel_Click(sender As Object, e As EventArgs)
        ' find position
        Dim position As TableLayoutPanelCellPosition = TableLayoutPanel3.GetCellPosition(DirectCast(sender, Control))

        ' Layout is suspended so that the dispose and move steps below cause one layout pass
        ' rather than one per control.
        TableLayoutPanel3.SuspendLayout()

        ' Dispose all child controls of the row
        Dim c As Control = Nothing
        Dim j As Integer
        For j = 0 To TableLayoutPanel3.ColumnCount - 1
            c = TableLayoutPanel3.GetControlFromPosition(j, position.Row)
            ' Every cell in the row must hold a control, because an empty cell would give Nothing
            ' here.
            c.Dispose()
        Next

        ' Shift up all rows under it
        Dim i As Integer
        ' Each control below the deleted row moves up one row, which leaves the last row empty so
        ' it can be dropped.
        For i = position.Row + 1 To TableLayoutPanel3.RowCount - 1
            For j = 0 To TableLayoutPanel3.ColumnCount - 1
                c = TableLayoutPanel3.GetControlFromPosition(j, i)
                TableLayoutPanel3.SetRow(c, i - 1)
            Next
        Next

        ' Remove the last row
        TableLayoutPanel3.RowStyles.RemoveAt(TableLayoutPanel3.RowCount - 1)
        ' RowStyles and RowCount are reduced together, which assumes there is one row style per
        ' row.
        TableLayoutPanel3.RowCount -= 1

        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()

        ' The tab control height is recalculated so the advanced tab shrinks with the panel.
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)

        ' If no CheckBox is left in the panel, a fresh criterion row is inserted so that at least
        ' one row remains.
        If Not (From a_ctrl In TableLayoutPanel3.Controls.Cast(Of Control)() Where TypeOf a_ctrl Is CheckBox).Any Then
            ptbIns_Click(Nothing, New EventArgs())
        End If
    End Sub
#End Region


End Class
