' Fills the search-results grid from the current result list, moves between result pages, and
' guards opening a journal index record for editing with a lock row in lib_bibhandle. NavigatePage
' reruns the basic or advanced search for a page, copies its totals and rows into shared fields,
' and then calls DisplayResult. DisplayResult numbers each row and fills its cells according to
' the search type, running Oracle queries per row for holding counts and ids, and then sets the
' pager controls. When a basic keyword search returns exactly one row with an id, DisplayResult
' checks the lock with IsHandled and opens the record in the editor tab through SetTpJDetial,
' which first removes this user's lock on the editor it replaces. The shared fields strSQL, Comm,
' DR, DR2, _chk, pageNo, pageMax, totalRecord and resultRecord carry state between these methods.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits _inheritForm
    Implements ItfJindxSearch

#Region " DisplayResult "
    ''' <summary>
    ''' Reads resultRecord, totalRecord, pageNo and the page size typed in tscPage, and writes the
    ''' grid, pageMax, pageNo and the pager controls. The grid is cleared first, so the row just
    ''' added in each loop pass has the same index as iPos.
    ''' </summary>
    Private Sub DisplayResult()
        tgvSearch.Rows.Clear()
        ' blnShowPage decides two things in basic mode: whether row numbers are offset by the page
        ' start, and whether the page count labels are shown at the end.
        Dim blnShowPage As Boolean = False
        Dim Jmarcid As String = ""
        Dim TempBib As String = ""
        Dim Jid As String = ""
        Dim strHoldingid As String = ""
        Dim indexingflag As String = ""
        Me.Cursor = Cursors.WaitCursor
        'If Basic Search
        If isBasicSearch Then
            ' In basic mode only these search types are paged; every other type, such as the _kw
            ' keyword types, gets no numbering offset and only prev/next navigation.
            Select Case searchBasic.searchPart.searchType
                'BibID, BibID_alpha, IBSN, LC_Call_No, Dewey_Call_No, Title, Title_alpha, Subject, Series_Title, Series_Title_alpha
                Case SearchFrom.bibid, SearchFrom.bibid_alpha, SearchFrom.isbn, SearchFrom.callno_LC,
                    SearchFrom.callno_Dewey, SearchFrom.title, SearchFrom.title_alpha, SearchFrom.subject,
                    SearchFrom.seriesTitle, SearchFrom.seriesTitle_alpha, SearchFrom.simpleSearch,SearchFrom.simpleSearch_alpha,SearchFrom.simpleSearch_browse,
                    SearchFrom.ejindex,SearchFrom.ejindex_alpha
                    blnShowPage = True
            End Select

            Dim searchType As String = searchBasic.searchPart.searchType.ToString
            If Not resultRecord Is Nothing AndAlso resultRecord.Count > 0 Then 'ค้นหาเจอ
                Dim SeqBegin As Integer = 0
                'จำนวนหน้า
                If blnShowPage Then 'แยกเป็นหน้า
                    ' Worked example: totalRecord 45 with page size 20 gives 45 / 20 = 2.25, and
                    ' Math.Ceiling makes it 3 pages. With totalRecord 0 the result is 0, which the
                    ' next line raises to 1.
                    pageMax = Math.Ceiling(totalRecord / CInt(tscPage.Text))
                    If pageMax = 0 Then pageMax = 1
                    ' Clamps a page number past the end to the last page, e.g. pageNo 5 with
                    ' pageMax 3 becomes 3, so SeqBegin and the pager stay in range.
                    If pageMax < pageNo Then pageNo = pageMax 'ถ้าเกิน ก็ข้อมูลสุดท้าย
                    ' Zero-based offset of the first row on this page, e.g. page 3 with size 20
                    ' gives 40, so the first grid row shows number 41.
                    SeqBegin = (pageNo - 1) * CInt(tscPage.Text)
                End If
                ' วนเท่าจำนวน Result + SeqBegin
                For iPos As Integer = 0 To resultRecord.Count - 1
                    Dim I As Integer = tgvSearch.Rows.Add("")
                    Dim gridRow As DataGridViewRow = tgvSearch.Rows(iPos)
                    ' The "#,##0" format adds thousands separators, e.g. 1234 is shown as "1,234".
                    gridRow.Cells("ColNoFin").Value = (SeqBegin + iPos + 1).ToString("#,##0")
                    Select Case searchBasic.searchPart.searchType
                        ' Only the title case and the subject/ejindex case change the ColallId
                        ' header, to "BibID" or "JmarcID". Every other type leaves the header as
                        ' an earlier search set it.
                        Case SearchFrom.title 'ถ้าเป็นชื่อเรื่อง ให้แสดงแบบ หมายเลข key : ชื่อเรื่อง (เน้นหมายเลข key)
                            gridRow.Cells("ColKey").Value = resultRecord(iPos).likeKeyword & " : " & resultRecord(iPos).title
                            tgvSearch.Columns(ColallId.Name).HeaderText = "BibID"
                        Case SearchFrom.subject,SearchFrom.ejindex,SearchFrom.ejindex_alpha
                            gridRow.Cells("ColKey").Value = resultRecord(iPos).bibid & " : " & resultRecord(iPos).title
                            tgvSearch.Columns(ColallId.Name).HeaderText = "JmarcID"
                        Case Else 'ถ้าเป็นเลขอื่น แสดงแค่เลขอย่างเดียว
                            'แสดงอย่างเดียว
                            gridRow.Cells("ColKey").Value = resultRecord(iPos).likeKeyword
                    End Select

                    'Hit (จำนวนเอกสาร)
                    If resultRecord(iPos).hit <> "" Then gridRow.Cells("ColBHit").Value = resultRecord(iPos).hit.ToString
                    'indexid 
                    If resultRecord(iPos).indexid <> "" Then gridRow.Cells("ColIndexID").Value = resultRecord(iPos).indexid.ToString
                    Dim imgFin As Image
                    Select Case searchBasic.searchPart.searchType
                        ' Aggregated search types: the row either carries a bibid, which is used
                        ' directly, or only an indexid, which is resolved to bibs through the
                        ' posting table. In both cases the count column is filled from the
                        ' database.
                        Case SearchFrom.title, SearchFrom.subject, SearchFrom.seriesTitle, SearchFrom.simpleSearch, SearchFrom.ejindex
                            tgvSearch.Columns("Colcnt").Visible = True
                            If resultRecord(iPos).bibid <> "" Then
                                gridRow.Cells("ColBibIDFin").Value = resultRecord(iPos).bibid.ToString
                                gridRow.Cells("ColallId").Value = resultRecord(iPos).bibid.ToString

                                ' Oracle substr is 1-based, so this excludes holdings whose leader
                                ' has 'd' as its sixth character. The same filter is repeated in
                                ' the count subquery below.
                                strSQL = "select h.indexingflag from lib_srlmarcholding h " &
                                         "where bibid = :bibid and substr(leader,6,1)<>'d' "
                                Dim db_insert As New Database.DbExecute
                                db_insert.OpenConn()
                                Comm = New OracleCommand(strSQL, db_insert.Conn)
                                Comm.Parameters.Add(New OracleParameter("bibid", resultRecord(iPos).bibid.ToString))
                                ' For each holding row, a nested count runs on the same
                                ' connection. The count covers index entries checked in against
                                ' any non-'d' holding of the bib, so it is the same for every
                                ' holding. Only the indexingflag can differ, and the last
                                ' holding's flag decides the label.
                                DR = Comm.ExecuteReader
                                While DR.Read
                                    indexingflag = DR("indexingflag").ToString
                                    strSQL = "select count(checkinid) as cnt " &
                                            " from lib_srljmarcindex where checkinid in "
                                    strSQL &= "(select checkinid from lib_srlcheckin where holdingid in (select holdingid from lib_srlmarcholding where bibid = :bibid and substr(leader,6,1)<>'d' ))"

                                    Comm = New OracleCommand(strSQL, db_insert.Conn)
                                    Comm.Parameters.Add(New OracleParameter("bibid", resultRecord(iPos).bibid.ToString))
                                    DR2 = Comm.ExecuteReader
                                    While DR2.Read
                                        strHoldingid = DR2("cnt").ToString
                                        ' Label mapping: flag "0" with count 0 gives the
                                        ' not-indexed text, flag "1" with count 0 gives the
                                        ' no-articles text, and flag "1" with a nonzero count
                                        ' keeps the number. Any other combination, such as flag
                                        ' "0" with count 5, leaves the raw count "5".
                                        If indexingflag = "0" And strHoldingid = "0" Then strHoldingid = "ไม่จัดทำดรรชนี"
                                        If indexingflag = "1" And strHoldingid = "0" Then strHoldingid = "ไม่มีบทความ"
                                        If indexingflag = "1" And strHoldingid <> "0" Then strHoldingid = DR2("cnt").ToString
                                        gridRow.Cells("Colcnt").Value = strHoldingid
                                    End While
                                    ' In this bibid branch Colep and Collv are set only inside the
                                    ' loop, so a bib with no matching holding leaves them empty.
                                    ' The indexid branch below sets them after its loop in every
                                    ' case.
                                    gridRow.Cells("Colep").Value = False
                                    gridRow.Cells("Collv").Value = "0"
                                End While
                            Else
                                ' The posting table name is built from the enum name, e.g.
                                ' SearchFrom.subject gives lib_psubject. Each bib joined to the
                                ' indexid then gets its own holding count.
                                strSQL = "select h.bibid,h.indexingflag from lib_p" & searchType & " p , lib_srlmarcholding h "
                                strSQL &= "where indexid=:indexid and p.bibid=h.bibid"
                                Dim adcmd As New Database.DbExecute
                                adcmd.OpenConn()
                                Comm = New OracleCommand(strSQL, adcmd.Conn)
                                Comm.Parameters.Add(New OracleParameter("indexid", resultRecord(iPos).indexid.ToString))
                                DR = Comm.ExecuteReader
                                While DR.Read
                                    TempBib = DR("bibid").ToString
                                    indexingflag = DR("indexingflag").ToString
                                    strSQL = "select count(checkinid) as cnt " &
                                            " from lib_srljmarcindex where checkinid in "
                                    strSQL &= "(select checkinid from lib_srlcheckin where holdingid in (select holdingid from lib_srlmarcholding where bibid = :bibid and substr(leader,6,1)<>'d' ))"

                                    Comm = New OracleCommand(strSQL, adcmd.Conn)
                                    Comm.Parameters.Add(New OracleParameter("bibid", TempBib))
                                    DR2 = Comm.ExecuteReader
                                    While DR2.Read
                                        strHoldingid = DR2("cnt").ToString
                                        If indexingflag = "0" And strHoldingid = "0" Then strHoldingid = "ไม่จัดทำดรรชนี"
                                        If indexingflag = "1" And strHoldingid = "0" Then strHoldingid = "ไม่มีบทความ"
                                        If indexingflag = "1" And strHoldingid <> "0" Then strHoldingid = DR2("cnt").ToString
                                    End While
                                    ' Each joined bib overwrites Colcnt and ColallId, so the row
                                    ' ends up showing the last bib the reader returned.
                                    gridRow.Cells("Colcnt").Value = strHoldingid
                                    gridRow.Cells("ColallId").Value = TempBib
                                End While
                                gridRow.Cells("Colep").Value = False
                                gridRow.Cells("Collv").Value = "0"
                                DR.Close()
                                DR2.Close()
                                adcmd.CloseConn()
                            End If
                            ' Aggregated rows get a blank 16x16 image in the edit and delete
                            ' cells, while the exact-id types below get real icons.
                            imgFin = createTransparentImage()
                            gridRow.Cells("ColEdit").Value = imgFin
                            gridRow.Cells("ColDel").Value = imgFin
                        ' Browse and alpha types: the count column shows the hit count the search
                        ' already returned, and the id column is built from journal index records
                        ' linked to the indexid.
                        Case SearchFrom.callno_LC_kw, SearchFrom.callno_Dewey_kw, SearchFrom.title_alpha,
                             SearchFrom.subject_alpha, SearchFrom.seriesTitle_alpha, SearchFrom.simpleSearch_browse
                            Dim strNewSearchType As String = searchBasic.searchPart.searchType.ToString
                            ' Strips the suffixes to reach the posting table name, e.g.
                            ' title_alpha becomes title and maps to lib_ptitle. Names without
                            ' these suffixes, such as callno_LC_kw, are used unchanged.
                            strNewSearchType = strNewSearchType.Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")
                            tgvSearch.Columns("Colcnt").Visible = True
                            gridRow.Cells("Colcnt").Value = resultRecord(iPos).hit.ToString

                            Dim dbJ As New Database.DbExecute
                            Dim Jmarcid_ As String = ""

                            ' Only index records that have a checkinid are taken, because of the
                            ' inner join with lib_srljmarcindex and the not-null test.
                            strSQL = "select pj.Jmarcid from lib_p" & strNewSearchType & " pj,lib_srljmarcindex b "
                            strSQL &= "where indexid=:indexid "
                            strSQL &= "and pj.jmarcid = b.jmarcid and b.checkinid is not null"

                            dbJ.OpenConn()
                            Comm = New OracleCommand(strSQL, dbJ.Conn)
                            Comm.Parameters.Add(New OracleParameter("indexid", resultRecord(iPos).indexid.ToString))
                            DR = Comm.ExecuteReader
                            While DR.Read
                                ' Every returned Jmarcid is appended with no separator between
                                ' them, and the next step stores the result with an "a" prefix.
                                Jmarcid_ &= DR("JMARCID").ToString
                            End While

                            gridRow.Cells("ColallId").Value = "a" & Jmarcid_
                            gridRow.Cells("Colep").Value = False
                            gridRow.Cells("Collv").Value = "0"
                            imgFin = createTransparentImage()
                            gridRow.Cells("ColEdit").Value = imgFin
                            gridRow.Cells("ColDel").Value = imgFin
                            DR.Close()
                            dbJ.CloseConn()
                        ' Exact-id types have no per-row count, so the count column is hidden.
                        ' ColallId holds the bibid, and real edit/delete icons are shown.
                        Case SearchFrom.bibid, SearchFrom.bibid_alpha, SearchFrom.isbn, SearchFrom.callno_LC,
                            SearchFrom.callno_Dewey, SearchFrom.title_kw, SearchFrom.seriesTitle_kw, SearchFrom.simpleSearch_kw,SearchFrom.ejindex_kw
                            'col. จำนวนฉบับ  ไม่แสดง
                            tgvSearch.Columns("Colcnt").Visible = False
                            gridRow.Cells("ColallId").Value = resultRecord(iPos).bibid.ToString
                            'Image Edit
                            gridRow.Cells("ColEdit").Value = My.Resources.GridEdit16
                            'Image Delete
                            gridRow.Cells("ColDel").Value = My.Resources.GridDelete16
                        Case Else
                            'No thing
                    End Select
                Next
            End If
        Else 'ถ้าเป็นค้นแบบ Advance
            ' Advanced mode always pages, whatever the search type, so blnShowPage is not
            ' consulted here.
            Dim searchType As String = searchBasic.searchPart.searchType.ToString
            If Not resultRecord Is Nothing AndAlso resultRecord.Count > 0 Then 'ค้นหาเจอ
                Dim SeqBegin As Integer = 0
                'จำนวนหน้า
                pageMax = Math.Ceiling(totalRecord / CInt(tscPage.Text))
                If pageMax = 0 Then pageMax = 1
                If pageMax < pageNo Then pageNo = pageMax 'ถ้าเกิน ก็ข้อมูลสุดท้าย
                SeqBegin = (pageNo - 1) * CInt(tscPage.Text)
                ' วนเท่าจำนวน Result + SeqBegin
                For iPos As Integer = 0 To resultRecord.Count - 1
                    Dim I As Integer = tgvSearch.Rows.Add("")
                    Dim gridRow As DataGridViewRow = tgvSearch.Rows(iPos)

                    'No.
                    gridRow.Cells("ColNoFin").Value = (SeqBegin + iPos + 1).ToString("#,##0")
                    'ชื่อเรื่อง
                    gridRow.Cells("ColKey").Value = resultRecord(iPos).title
                    'BibID 
                    gridRow.Cells("ColBibIDFin").Value = resultRecord(iPos).bibid
                    Dim imgFin As Image
                    Select Case searchBasic.searchPart.searchType
                        Case SearchFrom.title, SearchFrom.subject, SearchFrom.seriesTitle, SearchFrom.simpleSearch,SearchFrom.ejindex
                            tgvSearch.Columns("Colcnt").Visible = True
                            If resultRecord(iPos).bibid <> "" Then
                                gridRow.Cells("ColBibIDFin").Value = resultRecord(iPos).bibid.ToString
                            End If

                            ' Unlike the basic branch, this holding query runs for every
                            ' aggregated row, whether or not it has a bibid.
                            strSQL = "select bibid,holdingid, indexingflag from lib_srlmarcholding where bibid = :bibid and substr(leader,6,1) <> 'd'"
                            Dim db_insert As New Database.DbExecute
                            db_insert.OpenConn()
                            Comm = New OracleCommand(strSQL, db_insert.Conn)
                            Comm.Parameters.Add(New OracleParameter("bibid", resultRecord(iPos).bibid.ToString))
                            DR = Comm.ExecuteReader
                            ' Each holding row overwrites Colcnt and ColallId, so the last holding
                            ' returned decides what the row shows. Colep and Collv are set after
                            ' the loop in every case.
                            While DR.Read
                                TempBib = DR("bibid").ToString
                                indexingflag = DR("indexingflag").ToString

                                strSQL = "select count(checkinid) as cnt " &
                                        " from lib_srljmarcindex where checkinid in "
                                strSQL &= "(select checkinid from lib_srlcheckin where holdingid in (select holdingid from lib_srlmarcholding where bibid = :bibid and substr(leader,6,1)<>'d' ))"

                                Comm = New OracleCommand(strSQL, db_insert.Conn)
                                Comm.Parameters.Add(New OracleParameter("bibid", TempBib))
                                DR2 = Comm.ExecuteReader
                                While DR2.Read
                                    strHoldingid = DR2("cnt").ToString
                                    If indexingflag = "0" And strHoldingid = "0" Then strHoldingid = "ไม่จัดทำดรรชนี"
                                    If indexingflag = "1" And strHoldingid = "0" Then strHoldingid = "ไม่มีบทความ"
                                    If indexingflag = "1" And strHoldingid <> "0" Then strHoldingid = DR2("cnt").ToString
                                End While
                                gridRow.Cells("Colcnt").Value = strHoldingid
                                gridRow.Cells("ColallId").Value = TempBib

                            End While
                            gridRow.Cells("Colep").Value = False
                            gridRow.Cells("Collv").Value = "0"
                            DR.Close()

                            DR2.Close()
                            db_insert.CloseConn()

                            imgFin = createTransparentImage()
                            gridRow.Cells("ColEdit").Value = imgFin
                            gridRow.Cells("ColDel").Value = imgFin
                        Case SearchFrom.callno_LC_kw, SearchFrom.callno_Dewey_kw, SearchFrom.title_alpha,
                             SearchFrom.subject_alpha, SearchFrom.seriesTitle_alpha, SearchFrom.simpleSearch_browse
                            Dim strNewSearchType As String = searchBasic.searchPart.searchType.ToString
                            strNewSearchType = strNewSearchType.Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")
                            tgvSearch.Columns("Colcnt").Visible = True
                            gridRow.Cells("Colcnt").Value = resultRecord(iPos).hit.ToString

                            Dim dbJ As New Database.DbExecute
                            Dim Jmarcid_ As String = ""

                            strSQL = "select pj.Jmarcid from lib_p" & strNewSearchType & " pj,lib_srljmarcindex b "
                            strSQL &= "where indexid=:indexid "
                            strSQL &= "and pj.jmarcid = b.jmarcid and b.checkinid is not null"

                            dbJ.OpenConn()
                            Comm = New OracleCommand(strSQL, dbJ.Conn)
                            Comm.Parameters.Add(New OracleParameter("indexid", resultRecord(iPos).indexid.ToString))
                            DR = Comm.ExecuteReader
                            While DR.Read
                                ' Unlike the basic branch, each read replaces Jmarcid_, so only
                                ' the last returned id is kept, and no "a" prefix is added.
                                Jmarcid_ = DR("JMARCID").ToString
                            End While

                            gridRow.Cells("ColallId").Value = Jmarcid_
                            gridRow.Cells("Colep").Value = False
                            gridRow.Cells("Collv").Value = "0"
                            imgFin = createTransparentImage()
                            gridRow.Cells("ColEdit").Value = imgFin
                            gridRow.Cells("ColDel").Value = imgFin
                            DR.Close()
                            dbJ.CloseConn()

                        Case SearchFrom.bibid, SearchFrom.bibid_alpha, SearchFrom.isbn, SearchFrom.callno_LC,
                            SearchFrom.callno_Dewey, SearchFrom.title_kw, SearchFrom.seriesTitle_kw, SearchFrom.simpleSearch_kw,SearchFrom.ejindex_kw
                            'col. จำนวนฉบับ  ไม่แสดง
                            tgvSearch.Columns("Colcnt").Visible = False
                            gridRow.Cells("ColallId").Value = resultRecord(iPos).bibid.ToString
                            'Image Edit
                            gridRow.Cells("ColEdit").Value = My.Resources.GridEdit16
                            'Image Delete
                            gridRow.Cells("ColDel").Value = My.Resources.GridDelete16
                        Case Else
                            'No thing
                    End Select
                Next
            End If
        End If

        ' Paged display: shows the total, "page / pages", and enables first/prev when pageNo > 1
        ' and next/last when pageNo < pageMax. For example, on page 1 of 3 only next and last are
        ' enabled.
        If blnShowPage OrElse Not isBasicSearch Then 'ถ้าเป็นการค้นแบบ Advance แสดงบรรทัดทีจำนวนหน้า
            tslResult.Visible = True
            ToolStripSeparator1.Visible = True
            tstPageNo.Visible = True

            tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", CStr(totalRecord.ToString("#,##0")))
            tstPageNo.Text = pageNo.ToString("#,##0")
            tslAllPage.Text = "/ " & pageMax.ToString("#,##0")

            'ปุ่มเลื่อน
            tsbFirst.Enabled = pageNo > 1
            tsbPrev.Enabled = pageNo > 1
            tsbNext.Enabled = pageNo < pageMax
            tsbLast.Enabled = pageNo < pageMax
        Else 'ถ้าเป็นการค้นแบบ Basic สำหรับการค้นรายการชื่อเรื่อง, ISBN, ISSN ให้ปุ่ม next prev ได้เหมือนเดิม
            ' Unpaged basic display hides the page labels. Prev and next start enabled and first
            ' and last disabled, because there is no total to jump to.
            tslResult.Visible = False
            ToolStripSeparator1.Visible = False
            tstPageNo.Visible = False

            tslResult.Text = ""
            tstPageNo.Text = ""
            tslAllPage.Text = "            "

            'ปุ่มนำทาง
            tsbFirst.Enabled = False
            tsbPrev.Enabled = True
            tsbNext.Enabled = True
            tsbLast.Enabled = False

            ' A short or missing page is treated as the final chunk. With pageNo below 1 only prev
            ' is disabled, above 1 only next is disabled, and at exactly 1 both are. For example,
            ' page 2 holding 7 rows with page size 20 keeps prev but disables next.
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


        ' Runs after the grid and pager are updated, so an empty search still leaves a cleared
        ' grid behind the warning.
        If resultRecord Is Nothing OrElse resultRecord.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If isBasicSearch Then
            ' With exactly one hit from a simpleSearch_kw or ejindex_kw search and a non-empty id,
            ' the record opens straight away unless IsHandled reports it locked. IsHandled needs
            ' the id to be non-empty because it reads its first character.
            If resultRecord IsNot Nothing AndAlso resultRecord.Count = 1 Then
                If Not CStr(tgvSearch.Rows(0).Cells("ColallId").Value) = "" Then
                    Select Case searchBasic.searchPart.searchType
                        Case SearchFrom.simpleSearch_kw,SearchFrom.ejindex_kw
                            If Not IsHandled(CStr(tgvSearch.Rows(0).Cells("ColallId").Value)) Then
                                strSQL = "select checkinid from lib_srljmarcindex "
                                strSQL &= "where jmarcid =:jmarcid"

                                Dim cmd_ As New Database.DbExecute
                                cmd_.OpenConn()
                                Comm = New OracleCommand(strSQL, cmd_.Conn)
                                Comm.Parameters.Add(New OracleParameter("jmarcid", tgvSearch.CurrentRow.Cells("ColallId").Value.ToString))
                                DR = Comm.ExecuteReader
                                ' Only the first checkinid is read. It is kept in the shared _chk,
                                ' which SetTpJDetial receives here as its Title argument and also
                                ' passes as the editor's first constructor argument.
                                DR.Read()
                                _chk = DR("checkinid").ToString

                                SetTpJDetial(CStr(tgvSearch.Rows(0).Cells("ColallId").Value), _chk, OpenBibMode.ReadWrite)
                                DR.Close()
                                cmd_.CloseConn()
                            Else
                                ' The record is locked by someone else; IsHandled has already
                                ' shown who holds it, and the grid stays as displayed.
                                Exit Sub
                            End If
                        Case Else
                    End Select

                End If
            End If
        End If
    End Sub
#End Region

#Region " NavigatePage "
    ''' <summary>
    ''' The parameter pageNo hides the field of the same name. The search gets the parameter, but
    ''' DisplayResult reads the field, so the caller must keep the field on the same page. The
    ''' stored searchPart is handed to restoreBasic or restoreAdvance before searching again, and
    ''' the totals and rows are copied into the fields DisplayResult reads.
    ''' </summary>
    Private Sub NavigatePage(pageNo As Integer)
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
        ' The cursor is reset before DisplayResult, which sets the wait cursor again itself and
        ' resets it when done.
        Me.Cursor = Cursors.Default
        DisplayResult()
    End Sub
#End Region

#Region " createTransparentImage "
    ''' <summary>
    ''' Returns a new 16x16 bitmap filled with the transparent brush on each call, used so that
    ''' image cells for aggregated rows show nothing. The Graphics object is disposed here; the
    ''' bitmap belongs to the caller.
    ''' </summary>
    Private Function createTransparentImage() As Bitmap
        Dim img As New Bitmap(16, 16)
        Dim g As Graphics = Graphics.FromImage(img)
        g.FillRectangle(System.Drawing.Brushes.Transparent, 0, 0, 16, 16)
        g.Dispose()
        Return img
    End Function
#End Region

#Region " getBibByIndex "
    ''' <summary>
    ''' Resolves an indexid to one bibid. All simpleSearch variants use the title posting table, and
    ''' plain simpleSearch also requires tag 245 and mattypeid 2 in lib_bibinfo. Other types drop
    ''' the _alpha/_browse suffix, e.g. subject_alpha reads lib_psubject.
    ''' </summary>
    Private Function getBibByIndex(searchType As BelsaVik.SearchFrom, indexID As String) As String
        Dim cmd As New Database.DbExecute
        Dim bibid As String = ""
        Dim strAlpha As String = ""
        Select Case searchType
            Case SearchFrom.simpleSearch, SearchFrom.simpleSearch_alpha, SearchFrom.simpleSearch_browse
                strAlpha = "title"
            Case Else
                strAlpha = searchType.ToString.Replace("_alpha", "").Replace("_browse", "")
        End Select

        Select Case searchType
            Case SearchFrom.simpleSearch
                strSQL = "select a.bibid from lib_ptitle a, lib_bibinfo b " &
                         "where a.indexid=:indexid and a.tagid='245' and b.mattypeid=2 and a.bibid=b.bibid "
            Case Else
                strSQL = "select bibid from lib_p" & strAlpha & " where indexid=:indexid "
        End Select
        Dim err As String = ""
        Try
            cmd.OpenConn()
            Comm = New OracleCommand(strSQL, cmd.Conn)
            Comm.Parameters.Add(New OracleParameter("indexid", indexID))
            ' ExecuteScalar returns only the first column of the first row, so an index shared by
            ' several bibs yields one of them. No row or a DBNull leaves bibid as "".
            Dim result As Object = Comm.ExecuteScalar()
            If result IsNot Nothing AndAlso Not IsDBNull(result) Then bibid = result.ToString
        Catch ex As Exception
            err = ex.Message
        Finally
            cmd.CloseConn()
        End Try
        If Not err = "" Then
            ' On a database error the message shows code 05.<formID>.5.1 followed by the exception
            ' text, and "" is returned.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", Me.formID, 5, "1") & vbCrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return bibid
    End Function
#End Region

#Region " IsHandled "
    ''' <summary>
    ''' Returns True when the record must not be opened. Ids not starting with "j" are never checked
    ''' and return False. For "j" ids, a query error returns True, a lock held by the current user
    ''' is refreshed and returns False, a lock held by anyone else is reported and returns True, and
    ''' no lock returns False.
    ''' </summary>
    Private Function IsHandled(ByVal jid As String) As Boolean
        Dim cmd As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable

        If jid.Substring(0, 1) = "j" Then

            strSQL = "select h.officerid, h.ipaddress, h.usebibdate, h.usebibtime, o.username "
            strSQL &= "from lib_bibhandle h, lib_ptofficer o "
            strSQL &= "where bibid=:bibid and h.officerid = o.officerid"
            Dim err As String = ""
            Try
                cmd.OpenConn()
                Comm = New OracleCommand(strSQL, cmd.Conn)
                Comm.Parameters.Add(New OracleParameter("bibid", jid))
                Dim da As New OracleDataAdapter(Comm)
                da.Fill(dt)
            Catch ex As Exception
                err = ex.Message
            Finally
                cmd.CloseConn()
            End Try
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", Me.formID, 6, "1") & vbCrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return True
            Else
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then 'ระเบียนนี้ถูกแก้ไข
                    ' Only the first lock row is compared with the signed-in user's id.
                    If dt.Rows(0).Item("officerid").ToString = BelsaVik.Member.users.userid Then
                        'ถ้าเป็นคนเดียวกัน เปลี่ยนเวลาแล้ว Return False ให้เข้าไปแก้ไขได้
                        Dim usedatetime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS").Split(" ")
                        strSQL = "update lib_bibhandle set ipaddress=:ipaddress, usebibdate=:usebibdate, usebibtime=:usebibtime "
                        strSQL &= "where bibid=:bibid "
                        err = ""
                        Try
                            cmd.OpenConn()
                            Comm = New OracleCommand(strSQL, cmd.Conn)
                            Comm.Parameters.Add(New OracleParameter("ipaddress", BelsaVik.getIP.IP))
                            Comm.Parameters.Add(New OracleParameter("usebibdate", usedatetime(0)))
                            Comm.Parameters.Add(New OracleParameter("usebibtime", usedatetime(1)))
                            Comm.Parameters.Add(New OracleParameter("bibid", jid))
                            Comm.ExecuteNonQuery()
                        Catch ex As Exception
                            err = ex.Message
                        Finally
                            cmd.CloseConn()
                        End Try
                        If Not err = "" Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", Me.formID, 6, "2") & vbCrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        ' Returns False even when the refresh update failed. The failure is only
                        ' reported with code 05.<formID>.6.2.
                        Return False
                    End If
                    ' Only the first lock row is reported, with its username, machine address and
                    ' formatted date and time.
                    Dim dr As DataRow = dt.Rows(0)
                    MessageBox.Show(getMessage("ระเบียนดรรชนีบทความ หมายเลข " & jid & vbCrLf _
                            & "กำลังเปิดใช้โดย " & dr("username").ToString & vbCrLf _
                            & "บนเครื่อง " & dr("ipaddress").ToString & vbCrLf _
                            & "เมื่อ " & BelsaVik.Dates.DateTime.to_ShortDate(dr("usebibdate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("usebibtime").ToString)) _
                            , "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    dr = Nothing
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            Return False
        End If
    End Function
#End Region

#Region " SetTpJDetial "
    ''' <summary>
    ''' If an editor is already in the tab, its lock row is deleted only where the bibid, this
    ''' machine's IP and the current officer all match, so a lock held by another user or machine
    ''' stays. The tab is then emptied and a new editor is built from _chk, Jid, Title and mode.
    ''' </summary>
    Private Sub SetTpJDetial(Jid As String, Title As String, mode As BelsaVik.OpenBibMode)
        Dim cmd As New Database.DbExecute
        Dim tabJ As TabPage = TpJDetial
        If tabJ.Controls.Contains(Idxeditor) Then
            Dim _bibid As String

            _bibid = Idxeditor.GetJmarcid
            strSQL = "delete from lib_bibhandle where(bibid=:bibid)"
            strSQL &= " and (ipaddress = :ipaddress)"
            strSQL &= " and (officerid = :officerid)"
            cmd.OpenConn()

            Comm = New OracleCommand(strSQL, cmd.Conn)
            Comm.Parameters.Add(New OracleParameter("bibid", _bibid))
            Comm.Parameters.Add(New OracleParameter("ipaddress", BelsaVik.getIP.IP))
            Comm.Parameters.Add(New OracleParameter("officerid", BelsaVik.Member.Users.UserID))
            Comm.ExecuteNonQuery()
            cmd.CloseConn()

        End If

        '*********************** ลบ edit panal ที่ Edt

        tabJ.Controls.Clear()
        ' The shared _chk must already hold the checkin id for this record; DisplayResult sets it
        ' just before calling here.
        Idxeditor = New UscArticleEditor(_chk,Jid,Title,"","","",mode)
        Idxeditor.Parent = tabJ
        Idxeditor.Dock = DockStyle.Fill
        tabJ.Controls.Add(Idxeditor)
        ' Selects the last page of TabIdx, which shows the new editor only while TpJDetial is the
        ' last tab page.
        TabIdx.SelectedIndex = TabIdx.TabPages.Count - 1
    End Sub
#End Region

End Class
