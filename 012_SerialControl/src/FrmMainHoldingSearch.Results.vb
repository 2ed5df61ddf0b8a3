' Restores saved search criteria into the input controls, reruns the search for a page, and fills
' the tree grid with the results, looking up holding IDs in the database where a row needs one.
' NavigatePage drives paging: it restores the criteria, calls Search on searchBasic or
' searchAdvance (chosen by isBasicSearch), copies totalRecord and resultRecord, then DisplayResult
' builds the nodes and the pager. A second list, dgvMainHold, shows serial bib records that have
' no items and no live holding record. It is paged through loadMainhold with pageNo1, listPageMax
' and listTotalRecord, and its pager buttons, page-size combo and refresh button all call
' loadMainhold again. Both flows share the class-level pageMax and strSQL.
Imports BelsaVik
Imports BelsaVik.Database

Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits _inheritForm
    Implements ItfHoldingsSearch 'ตรวจสอบ interface ของ Form นี้ว่าสามารถเรียกได้จาก Form อื่น

    'สร้างตัวแปร บอกตำแหน่ง form และฟังก์ชั่นต่าง ๆ

    Dim searchBasic As SearchBasic
    ''' <summary>
    ''' searchBasic and searchAdvance keep the last criteria. NavigatePage reuses one of them,
    ''' chosen by isBasicSearch, so paging repeats the same query with a new page number.
    ''' </summary>
    Dim searchAdvance As SearchAdvance
    ''' <summary>
    ''' Page count of the pending-holdings list, set by loadMainhold; the Last button jumps straight
    ''' to it.
    ''' </summary>
    Dim listPageMax As Integer = 1
    ''' <summary>
    ''' Total from the last count query in loadMainhold, so a page-size change can recompute the
    ''' page count without counting again.
    ''' </summary>
    Dim listTotalRecord As Integer = 0

    ''' <summary>
    ''' The menu is cleared first so repeated calls do not duplicate entries; each item's Tag
    ''' carries the AdvSearchFrom value for the field it stands for.
    ''' </summary>
    Private Sub setKeyTypeAdv()
        cmsField.Items.Clear()
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ชื่อวารสาร")) With {.Tag = AdvSearchFrom.Journal})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("หัวเรื่อง")) With {.Tag = AdvSearchFrom.Subject})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ISSN")) With {.Tag = AdvSearchFrom.Issn})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("Bib ID")) With {.Tag = AdvSearchFrom.BibID})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("สาขาห้องสมุด")) With {.Tag = AdvSearchFrom.Branch})
        cmsField.Items.Add(New ToolStripMenuItem(getMessage("ภาษา")) With {.Tag = AdvSearchFrom.Language})
    End Sub

    ''' <summary>
    ''' Each exact/match pair maps to its base combo entry, so SearchQBibIDMatch shows as
    ''' SearchQBibID and LikeTitle as Title. Any type not listed is set into the combo unchanged.
    ''' </summary>
    Private Sub restoreBasic(part As SearchBasic.CommandPart)
        txtSearch.Text = part.searchKey
        cmbLocation.SelectedValue = part.searchLocID
        Select Case part.searchType
            Case SearchFrom.SearchQSubject, SearchFrom.SearchQSubjectMatch
                cmbType.SelectedValue = SearchFrom.SearchQSubject
            Case SearchFrom.SearchQBibID, SearchFrom.SearchQBibIDMatch
                cmbType.SelectedValue = SearchFrom.SearchQBibID
            Case SearchFrom.SearchQHoldingID, SearchFrom.SearchQHoldingIDMatch
                cmbType.SelectedValue = SearchFrom.SearchQHoldingID
            Case SearchFrom.LikeTitle
                cmbType.SelectedValue = SearchFrom.Title
            Case SearchFrom.LikeSubject
                cmbType.SelectedValue = SearchFrom.Subject
            Case Else
                cmbType.SelectedValue = part.searchType
        End Select
    End Sub

    ''' <summary>
    ''' Clears the criteria rows through btnCancel_Click, then writes part i into row i+1, columns 0
    ''' to 5. After every part but the last it calls ptbIns_Click so the next row exists; with three
    ''' parts that is two inserts. Row 1 must exist after the reset, or the lookups return Nothing.
    ''' </summary>
    Private Sub restoreAdvance(part As List(Of SearchAdvance.CommandPart))
        btnCancel_Click(Nothing, New EventArgs())
        For i = 0 To part.Count - 1
            Dim ctl As Control
            TableLayoutPanel3.GetControlFromPosition(0, i + 1).Text = part(i).andOr
            ' DirectCast throws if column 1 of that row is not a CheckBox.
            DirectCast(TableLayoutPanel3.GetControlFromPosition(1, i + 1), CheckBox).Checked = part(i).negative
            ctl = TableLayoutPanel3.GetControlFromPosition(2, i + 1)
            ctl.Text = part(i).field
            ' The field cell shows the field text, while its Tag keeps the field type that goes
            ' with it.
            ctl.Tag = part(i).fieldtype
            ctl = Nothing
            TableLayoutPanel3.GetControlFromPosition(3, i + 1).Text = part(i).operation
            TableLayoutPanel3.GetControlFromPosition(4, i + 1).Text = part(i).value
            TableLayoutPanel3.GetControlFromPosition(5, i + 1).Text = part(i).group
            If i < part.Count - 1 Then
                ptbIns_Click(Nothing, New EventArgs())
            End If
        Next
    End Sub

    ''' <summary>
    ''' For basic search, keys longer than 20 characters are cut: a 25-character key shows its first
    ''' 20 followed by "...". Search types with no Case, such as KeyAll, leave tslKeyword as it was.
    ''' </summary>
    Private Sub SetInterface()
        If isBasicSearch = True Then
            Dim likeString As String
            likeString = If(searchBasic.searchPart.searchKey.Length > 20, searchBasic.searchPart.searchKey.Substring(0, 20) + "...", searchBasic.searchPart.searchKey)
            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.KeyTitle
                    tslKeyword.Text = getMessage("ชื่อวารสาร-คำสำคัญ : {0}", likeString)
                Case SearchFrom.KeySubject
                    tslKeyword.Text = getMessage("หัวเรื่อง-คำสำคัญ : {0}", likeString)
                Case SearchFrom.Title
                    tslKeyword.Text = getMessage("ชื่อวารสาร-ลำดับตัวอักษร : {0}", likeString)
                Case SearchFrom.Subject
                    tslKeyword.Text = getMessage("หัวเรื่อง-ลำดับตัวอักษร : {0}", likeString)
                Case SearchFrom.SearchQTitle
                    tslKeyword.Text = getMessage("ชื่อวารสาร : {0}", likeString)
                Case SearchFrom.SearchQIssn
                    tslKeyword.Text = getMessage("ISSN : {0}", likeString)
                Case SearchFrom.SearchQBibID
                    tslKeyword.Text = getMessage("Bib ID : {0}", likeString)
                Case SearchFrom.SearchQBibIDMatch
                    tslKeyword.Text = getMessage("Bib ID ที่ใกล้เคียงกับ {0}", likeString)
                Case SearchFrom.SearchQHoldingID
                    tslKeyword.Text = getMessage("Holding ID : {0}", likeString)
                Case SearchFrom.LikeTitle
                    tslKeyword.Text = getMessage("ชื่อวารสารที่ใกล้เคียงกับ {0}", likeString)
                Case SearchFrom.LikeSubject
                    tslKeyword.Text = getMessage("หัวเรื่องที่ใกล้เคียงกับ {0}", likeString)
            End Select
            ' Substring(4) drops the first four characters of the combo text for the header, so
            ' the text must be at least four characters long.
            tgvSearch.Columns(ColKey.Name).HeaderText = cmbType.Text.Substring(4)
        Else
            ' Advanced results have no browse column or browse menu, and the key column always
            ' holds the title.
            tslKeyword.Text = ""
            tgvSearch.Columns(ColBrowse.Name).Visible = False 'or เรียกใช้ Property "ColBrowse ไปที่ Fasle
            cmiBrowse.Visible = False
            tgvSearch.Columns(ColKey.Name).HeaderText = getMessage("ชื่อวารสาร")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from resultRecord and totalRecord. It is called after NavigatePage has
    ''' refreshed both, so the tree always reflects the latest page.
    ''' </summary>
    Private Sub DisplayResult()
        'ลบข้อมูลเก่าออก ให้หมดก่อน
        tgvSearch.Nodes.Clear()

        'ตัวแปร 
        Dim isSerialMode As Boolean = False
        Dim strError As String
        Dim strFrom As String
        Dim dbExec As New DbExecute

        'ลักษณะ แสดงผลแบบรอสักครู่
        Me.Cursor = Cursors.WaitCursor

        '1 กรณีเป็นการค้นหาแบบพื้นฐาน
        If isBasicSearch Then ' in case of basic search
            'กำหนดการค้นหา แบบพื้นฐาน ตามชื่อ เรื่อง, ตัวอักษร
            Select Case searchBasic.searchPart.searchType
                ' Relies on enum order: every SearchFrom value from KeyAll through KeySubject, and
                ' from SearchQSubject through SearchQHoldingID, is paged with a known total. Other
                ' types get no page count, and their numbering starts at 1 on every page.
                Case SearchFrom.KeyAll To SearchFrom.KeySubject, SearchFrom.SearchQSubject To SearchFrom.SearchQHoldingID
                    isSerialMode = True
                Case Else
                    isSerialMode = False
            End Select
            ' strFrom is spliced into the table name lib_p<strFrom> for the bib lookup below.
            strFrom = FirstName(searchBasic.searchPart.searchType)
            If resultRecord IsNot Nothing AndAlso resultRecord.Count > 0 Then 'ตรวจสอบ เงื่อนไขถ้า มีผลการสืบค้น
                Dim no As Integer = 0
                'ตรวจสอบ search mode
                If isSerialMode Then 'กำหนดการค้นหา แบบวารสาร ชื่อ เรื่อง, ตัวอักษร
                    'GetPageMax
                    pageMax = Math.Ceiling(totalRecord / CInt(tscPage.Text))
                    ' Example: totalRecord 45 at 20 per page gives Ceiling(2.25) = 3. Zero records
                    ' would give 0, which is forced to 1. A pageNo of 5 is clamped to 3, and no
                    ' becomes (3 - 1) * 20 = 40, so the rows are numbered 41 onward.
                    If pageMax = 0 Then pageMax = 1
                    If pageMax < pageNo Then pageNo = pageMax
                    no = (pageNo - 1) * CInt(tscPage.Text)
                End If


                For i As Integer = 0 To resultRecord.Count - 1
                    'กำหนดเลขลำดับ
                    Dim tn As TreeGridNode = tgvSearch.Nodes.Add("")
                    ' "#,##0" groups thousands, so 1234 shows as 1,234.
                    tn.Cells(ColNo.Name).Value = (no + i + 1).ToString("#,##0")
                    Select Case searchBasic.searchPart.searchType
                        ' For ISSN, Bib ID and Holding ID searches the matched key is shown
                        ' together with its title.
                        Case SearchFrom.SearchQIssn, SearchFrom.SearchQBibID, SearchFrom.SearchQHoldingID
                            tn.Cells(ColKey.Name).Value = resultRecord(i).likeKeyword & " : " & resultRecord(i).title
                        Case Else
                            tn.Cells(ColKey.Name).Value = resultRecord(i).likeKeyword
                    End Select
                    tn.Cells(ColBHit.Name).Value = resultRecord(i).hit.ToString
                    tn.Cells(ColBibID.Name).Value = resultRecord(i).bibid.ToString
                    tn.Cells(ColIndexID.Name).Value = resultRecord(i).indexid.ToString
                    tn.Cells(ColHHit.Name).Value = resultRecord(i).hhit.ToString
                    tn.Cells(ColHoldID.Name).Value = resultRecord(i).holdingid.ToString
                    ' When both hit counts are empty, the row gets no lookup and the edit, delete
                    ' and history menu items are disabled. Nothing in this method enables them
                    ' again, so one such row leaves them off for the rest of the fill.
                    If resultRecord(i).hit <> "" OrElse resultRecord(i).hhit <> "" Then
                        ' Only when there is exactly one bib and one holding: the bib ID is found
                        ' through the lib_p table join, and then the holding ID is read from
                        ' records whose leader's sixth character is not 'd'.
                        If resultRecord(i).hit = "1" And resultRecord(i).hhit = "1" Then 'จะแสดง ชื่อเมื่อเข้าโมดูล Holding ไม่ใช่ Bib
                            strSQL = "select h.bibid from lib_p" & strFrom & " p , lib_srlmarcholding h "
                            strSQL &= "where indexid='" & quoteLiteral(resultRecord(i).indexid.ToString) & "' and p.bibid=h.bibid"
                            'ส่งค่าจาก strSQL ให้ result
                            Dim result As String = dbExec.GetResult(strSQL)
                            tn.Cells(ColBibID.Name).Value = result
                            ' A bib ID already present in the record overrides the one just looked
                            ' up.
                            If resultRecord(i).bibid <> "" Then tn.Cells(ColBibID.Name).Value = resultRecord(i).bibid.ToString
                            Dim resultHoldID As String = ""
                            strSQL = "select holdingid from lib_srlmarcholding where bibid = '" + quoteLiteral(tn.Cells(ColBibID.Name).Value.ToString) + "' and substr(leader,6,1) <> 'd'"
                            resultHoldID = dbExec.GetResult(strSQL)
                            ' Only the second query's error is checked. On error the cursor is
                            ' reset and the method returns, keeping the rows added so far.
                            strError = dbExec.GetError
                            If strError <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, resultRecord, 1) & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            tn.Cells(ColHoldID.Name).Value = resultHoldID
                            tn.Cells(ColEdit.Name).ToolTipText = tgvSearch.Columns(ColEdit.Name).ToolTipText
                            tn.Cells(ColDel.Name).ToolTipText = tgvSearch.Columns(ColDel.Name).ToolTipText
                        Else
                            ' For other hit counts, a row with a holding ID only disables the menu
                            ' items. A row without one also gets an empty child node, which makes
                            ' it expandable, and blank images in the edit and delete cells.
                            If resultRecord(i).holdingid.ToString <> "" Then
                                cmiEdit.Enabled = False
                                cmiDelete.Enabled = False
                                cmiHistory.Enabled = False
                            Else
                                ' The last node in the collection is tn, the node just added for
                                ' this record.
                                tgvSearch.Nodes.Item(tgvSearch.Nodes.Count - 1).Nodes.Add("")
                                cmiEdit.Enabled = False
                                cmiDelete.Enabled = False
                                cmiHistory.Enabled = False
                                Dim img As Image = SrlGlobalFuction.createTransparentImage()
                                tn.Cells(ColEdit.Name).Value = img
                                tn.Cells(ColDel.Name).Value = img
                            End If
                        End If
                    Else
                        cmiEdit.Enabled = False
                        cmiDelete.Enabled = False
                        cmiHistory.Enabled = False
                    End If
                Next
            End If
        Else
            If resultRecord IsNot Nothing AndAlso resultRecord.Count > 0 Then 'ตรวจสอบ เงื่อนไขถ้า มีผลการสืบค้น
                Dim no As Integer = 0
                ' Advanced results are always paged, using the same clamping and numbering as the
                ' serial basic mode.
                pageMax = Math.Ceiling(totalRecord / CInt(tscPage.Text))
                If pageMax = 0 Then pageMax = 1
                If pageMax < pageNo Then pageNo = pageMax
                no = (pageNo - 1) * CInt(tscPage.Text)

                For i As Integer = 0 To resultRecord.Count - 1
                    Dim tn As TreeGridNode = tgvSearch.Nodes.Add("")
                    tn.Cells(ColNo.Name).Value = (no + i + 1).ToString("#,##0")
                    tn.Cells(ColKey.Name).Value = resultRecord(i).title
                    tn.Cells(ColBibID.Name).Value = resultRecord(i).bibid
                    '*Add 1/3/2012
                    cmiOpenBib.Enabled = True
                    '*****Check ว่าสามารถ LOAD HOLDING ID ได้หรือไม่******
                    strSQL = "select count(holdingid) as cnt from lib_srlmarcholding where bibid = '" + quoteLiteral(tn.Cells(ColBibID.Name).Value.ToString) + "' and substr(leader,6,1) <> 'd'"
                    Dim countH As Integer = dbExec.ExecuteScalar(strSQL)
                    If countH = 1 Then
                        Dim resultHoldID As String = ""
                        strSQL = "select holdingid from lib_srlmarcholding where bibid = '" + quoteLiteral(tn.Cells(ColBibID.Name).Value.ToString) + "' and substr(leader,6,1) <> 'd'"
                        resultHoldID = dbExec.GetResult(strSQL)
                        strError = dbExec.GetError
                        If strError <> "" Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, resultRecord, 1) & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        tn.Cells(ColHoldID.Name).Value = resultHoldID
                        tn.Cells(ColEdit.Name).ToolTipText = tgvSearch.Columns(ColEdit.Name).ToolTipText
                        tn.Cells(ColDel.Name).ToolTipText = tgvSearch.Columns(ColDel.Name).ToolTipText
                    Else
                        tgvSearch.Nodes.Item(tgvSearch.Nodes.Count - 1).Nodes.Add("")
                        cmiEdit.Enabled = False
                        cmiDelete.Enabled = False
                        cmiHistory.Enabled = False
                        Dim img As Image = SrlGlobalFuction.createTransparentImage()
                        tn.Cells(ColEdit.Name).Value = img
                        tn.Cells(ColDel.Name).Value = img
                    End If
                Next
            End If
        End If

        ' The full pager with total and page count appears for serial-mode basic searches and for
        ' every advanced search.
        If isSerialMode OrElse Not isBasicSearch Then
            tslResult.Visible = True 'ผลการสืบค้น  r รายการ
            ToolStripSeparator1.Visible = True ' |(เส้นแบ่ง)
            tstPageNo.Visible = True 'text _ no

            'เป้าหมายหลัก คือ function nevigation ด้านบนขวาของ TreeGrid จะสามารถใช้งานได้
            tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", totalRecord.ToString("#,##0"))
            tstPageNo.Text = pageNo.ToString("#,##0")
            tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
            ' Example: page 1 of 3 disables First and Prev and enables Next and Last.
            tsbFirst.Enabled = (pageNo > 1) 'Enable תלוי (condition - True ). ตัวอย่าง หน้า ไม่น้อยกว่า 1
            tsbPrev.Enabled = (pageNo > 1) 'Enable תלוי (condition - True ). ถ้าหน้าน้อย ปุ่มก่อนหน้าไม่ทำงาน
            tsbNext.Enabled = (pageNo < pageMax) 'Enable תלוי (condition - True ). ถ้าหน้าเกิน pagemax ปุ่ม ถัดไป ไม่ทำงาน
            tsbLast.Enabled = (pageNo < pageMax) 'Enable תלוי (condition - True ). ปุ่ม ล่าสุด ก็ไม่ทำงาน ของปุ่ม(LAST)

        Else
            tslResult.Visible = False 'ปิด ผลการสืบค้น ..... รายการ
            ToolStripSeparator1.Visible = False
            tstPageNo.Visible = False 'ปิด อันสุดท้าย text _no
            'ไม่แสดง result return
            tslResult.Text = ""
            tstPageNo.Text = ""
            tslAllPage.Text = "            "
            tsbFirst.Enabled = False
            ' Without a total, Prev and Next start enabled, and a page shorter than the page size
            ' (or no results at all) is taken as the end. Page 1 then disables both buttons and a
            ' later page disables Next. Example: 12 rows at 20 per page on page 3 disables Next.
            tsbPrev.Enabled = True
            tsbNext.Enabled = True
            tsbLast.Enabled = False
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
        Me.Cursor = Cursors.Default
        ' The message comes after the cursor reset, so an empty search shows the normal cursor.
        If resultRecord Is Nothing OrElse resultRecord.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a '...' SQL literal: O'Brien becomes
    ''' O''Brien. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function quoteLiteral(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The argument goes to Search. DisplayResult reads the class-level pageNo, which this method
    ''' does not assign.
    ''' </summary>
    Private Sub NavigatePage(pageNo As Integer)
        ' Call Search Route according to SearchKind
        Me.Cursor = Cursors.WaitCursor
        If isBasicSearch Then
            ' Restoring first makes the input controls show the criteria of the page being
            ' fetched.
            restoreBasic(searchBasic.searchPart) 'ปุ่มนี้ทำสองหน้าที่ คือ ค้นหา และ กู้คืน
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

        DisplayResult() ' Call display result
    End Sub

    ''' <summary>
    ''' Page size comes from tscPage1, or 15 when it is empty. Titles are sorted inside the subquery
    ''' before rownum is assigned, so a page holds one slice of title order. Example: page 3 at 15
    ''' per page fetches rnum 31 to 45.
    ''' </summary>
    Public Sub loadMainhold(ByVal page As Integer)
        Dim totalrec As Integer = 0
        dgvMainHold.Rows.Clear()
        pageNo1 = page
        Dim pagemaxSize As Integer
        If tscPage1.Text = "" Then
            pagemaxSize = 15
        Else
            pagemaxSize = tscPage1.Text
        End If
        '*****BUILD SQL CONDITION OF LISH ITEM*Edit 27/12/2011
        strSQL = "select * from (select rownum rnum, a.* from "
        ' The left join can return one row per ISBN/ISSN, so a bib with two values fills two rows,
        ' while the count below uses distinct bib IDs.
        strSQL &= "(select a.bibid,a.title,isbnissn from (lib_bibinfo a left outer join lib_bibisbn b on a.bibid = b.bibid) "
        strSQL &= "where a.mattypeid='2' and a.bibstatusid in (1, 2) and a.title is not null "
        ' nvl turns NULL bib IDs into '0', because in SQL a single NULL in a NOT IN list makes the
        ' test exclude every row.
        strSQL &= "and a.bibid not in(select nvl(bibid,'0') from lib_item) "
        strSQL &= "and a.bibid not in(select bibid from lib_srlmarcholding where substr(leader,6,1)<>'d')"
        ' Only character 24 of the 008 field is read from the LOB. A bib is left out
        ' only when that character equals 's' or 'o'.
        strSQL &= "and a.bibid not in(select nvl(bibid,'0') as bibid from (select bibid,dbms_lob.substr(subfield,1,24) as sub from lib_bibdirdf where tagid ='008')"
        strSQL &= "where sub ='s' or sub ='o') order by lower(title)"
        strSQL &= ") a "
        strSQL &= ") where rnum between " & (pageNo1 - 1) * pagemaxSize + 1 & " and " & pageNo1 * pagemaxSize
        Dim dbExec As New DbExecute
        Dim rTable As New DataTable
        rTable = dbExec.GetRows(strSQL)
        If rTable Is Nothing Then
            Dim strError As String = dbExec.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, 1) & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        'CountTotalrecord
        strSQL = "select count(distinct a.bibid) from lib_bibinfo a "
        strSQL &= "where a.mattypeid='2' and a.bibstatusid in (1, 2) and a.title is not null "
        strSQL &= "and a.bibid not in (select nvl(bibid,'0') from lib_item) "
        strSQL &= "and a.bibid not in(select bibid from lib_srlmarcholding where substr(leader,6,1)<>'d')"
        strSQL &= "and a.bibid not in (select nvl(bibid,'0') as bibid from (select bibid,dbms_lob.substr(subfield,1,24) as sub from lib_bibdirdf where tagid ='008')"
        strSQL &= "where sub ='s' or sub ='o')"
        ' Repeats the filters without the join or paging; the total is cached in listTotalRecord
        ' for later page-size changes.
        totalrec = dbExec.ExecuteScalar(strSQL)
        listTotalRecord = totalrec
        For Each ritem As DataRow In rTable.Rows
            ' The number column is left empty here, because RowPrePaint fills it in; the bib ID
            ' goes to the last cell, where the click handlers read it.
            dgvMainHold.Rows.Add("", ritem.Item("title").ToString(), ritem.Item("isbnissn").ToString(), My.Resources.Holding16, ritem.Item("bibid").ToString())

        Next
        'Total Record ระเบียนรายการรออัพเดท
        tpList.Text = getMessage("รายการรอสร้างระเบียน MARC Holdings") & " " & FormatNumber(totalrec, 0).ToString & " " & "รายการ"
        ' Example: 40 records at 15 per page gives Ceiling(2.67) = 3 pages.
        pageMax = Math.Ceiling(totalrec / pagemaxSize)
        If pageMax = 0 Then pageMax = 1
        listPageMax = pageMax
        tslTotalPage.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage.Text = pageNo1.ToString("#,##0")
        ' The page box is sized to match the "/ n" label beside it.
        tstCurrentPage.Width = tslTotalPage.Width
        tsbFirst1.Enabled = (pageNo1 > 1)
        tsbPrev1.Enabled = (pageNo1 > 1)
        tsbNext1.Enabled = (pageNo1 < pageMax)
        tsbLast1.Enabled = (pageNo1 < pageMax)

    End Sub

    ''' <summary>
    ''' Header clicks arrive with index -1 and are ignored. Only the ColEditList column opens
    ''' FrmMainCheckin in edit mode for the row's bib, as a maximized child of the main MDI form.
    ''' </summary>
    Private Sub dgvMainHold_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMainHold.CellClick
        Dim colName As String
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        colName = dgvMainHold.Columns(e.ColumnIndex).Name

        Select Case colName
            Case dgvMainHold.Columns("ColEditList").Name
                Dim fEdit As New FrmMainCheckin
                fEdit.getForm(dgvMainHold.CurrentRow.Cells("ColBibIDlist").Value, "h########", SerialMode.Edit)
                fEdit.MdiParent = PublicVar.MainForm
                fEdit.WindowState = FormWindowState.Maximized
                fEdit.Show()

        End Select
    End Sub

    ''' <summary>
    ''' A double-click on any cell opens the same edit form for the current row's bib; both branches
    ''' do the same thing.
    ''' </summary>
    Private Sub dgvMainHold_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMainHold.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim colDName As String = dgvMainHold.Columns(e.ColumnIndex).Name
        Select Case colDName
            Case dgvMainHold.Columns("ColEditList").Name
                Dim fEdit As New FrmMainCheckin
                fEdit.getForm(dgvMainHold.CurrentRow.Cells("ColBibIDlist").Value, "h########", SerialMode.Edit)
                fEdit.MdiParent = PublicVar.MainForm
                fEdit.WindowState = FormWindowState.Maximized
                fEdit.Show()

            Case Else
                Dim fEdit As New FrmMainCheckin
                fEdit.getForm(dgvMainHold.CurrentRow.Cells("ColBibIDlist").Value, "h########", SerialMode.Edit)
                fEdit.MdiParent = PublicVar.MainForm
                fEdit.WindowState = FormWindowState.Maximized
                fEdit.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Numbers rows from 1 by row index, so numbering restarts on every page. The Equals test
    ''' writes only when the value differs, so painting does not keep setting the cell.
    ''' </summary>
    Private Sub dgvMainHold_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvMainHold.RowPrePaint
        If Not Equals(dgvMainHold.Rows(e.RowIndex).Cells("ColNolist").Value, e.RowIndex + 1) Then dgvMainHold.Rows(e.RowIndex).Cells("ColNolist").Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Select Case True runs the first branch whose button is the sender. Prev and Next move by one
    ''' and rely on loadMainhold having disabled the buttons at either end, which keeps pageNo1
    ''' inside 1 to listPageMax.
    ''' </summary>
    Private Sub Navigate1_Click(sender As Object, e As EventArgs) Handles tsbLast1.Click, tsbNext1.Click, tsbPrev1.Click, tsbFirst1.Click
        Me.Cursor = Cursors.WaitCursor
        '*24/1/2012---------------
        Select Case True
            Case sender Is tsbFirst1 : pageNo1 = 1 'ูตว่าก TRUE หรือ ไม่ ทั้งสองส่วน
            Case sender Is tsbPrev1 : pageNo1 -= 1
            Case sender Is tsbNext1 : pageNo1 += 1
            Case sender Is tsbLast1 : pageNo1 = listPageMax
        End Select
        loadMainhold(pageNo1)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Recomputes the page count from the cached total and clamps the current page. Example: 40
    ''' records with the size changed from 15 to 30 gives 2 pages, so page 3 becomes 2. An empty
    ''' list is not reloaded.
    ''' </summary>
    Private Sub tscPage1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage1.SelectedIndexChanged
        If dgvMainHold.Rows.Count > 0 Then
            pageMax = Math.Ceiling(listTotalRecord / CInt(tscPage1.Text))
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo1 Then pageNo1 = pageMax
            loadMainhold(pageNo1)
        End If
    End Sub

    Private Sub tstCurrentPage_KeyUp(sender As Object, e As KeyEventArgs) Handles tstCurrentPage.KeyUp

    End Sub

    ''' <summary>
    ''' Goes back to page 1 and reruns both the page query and the count.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Me.Cursor = Cursors.WaitCursor
        pageNo1 = 1
        loadMainhold(pageNo1)
        Me.Cursor = Cursors.Default

    End Sub
End Class
