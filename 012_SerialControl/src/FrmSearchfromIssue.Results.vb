' Fills the result grid with one page of search results, adds per-row article counts or index IDs
' read from Oracle tables, and then sets up the paging toolbar. NavigatePage runs the stored basic
' or advanced search for a page, copies its totalRecord and searchResult into form state, and
' calls DisplayResult, which reads that state together with pageNo, pageMax and the page size
' typed in tscPage. The per-row queries reuse the form-level strSQL, Comm, dr and dr2 fields, so
' each reader is closed before those fields are reassigned for the next row. Smaller helpers quote
' values for SQL literals, build a blank copy-column image, map an index ID to a bibid, and check
' or refresh the lock row in lib_bibhandle for IDs that start with "j".
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports BelsaVik
Imports BelsaVik.Database

Partial Public NotInheritable Class FrmSearchfromIssue
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch


    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a single-quoted SQL literal, e.g.
    ''' O'Neil becomes O''Neil; Nothing becomes an empty string, so callers can pass unset fields
    ''' without a check.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Clears the grid and rebuilds it from resultRecord. The branch is chosen by isBasicSearch,
    ''' and the search type then decides what goes into the key, count, ID and copy columns of each
    ''' row.
    ''' </summary>
    Private Sub DisplayResult()
        tgvSearch.Rows.Clear()
        ' True only for the basic search types listed below; it decides both the row numbering
        ' offset and which toolbar layout is shown at the end.
        Dim page As Boolean = False
        Dim bibid As String = ""
        Dim bibid_fm_name As String = ""
        Dim bibid_copy As String = ""
        Dim bibid_lv As String = ""
        Dim indexingflag As String = ""

        Me.Cursor = Cursors.WaitCursor
        If isBasicSearch = True Then
            Dim sType As String
            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.contrpref_browse, SearchFrom.author_alpha, SearchFrom.subject_alpha, _
                    SearchFrom.conference_browse, SearchFrom.namedevent_browse, SearchFrom.title_alpha, _
                    SearchFrom.series_alpha, SearchFrom.author_import, SearchFrom.titile_import, _
                    SearchFrom.contrpref_alpha, SearchFrom.callnumber_alpha
                    page = True
            End Select

            sType = searchBasic.searchPart.searchType.ToString

            If resultRecord IsNot Nothing AndAlso resultRecord.Count > 0 Then
                Dim runNo As Integer = 0
                If page = True Then
                    ' Page count is the total divided by the page size, rounded up: 45 records at
                    ' 20 per page gives 2.25, which rounds up to 3.
                    pageMax = CInt(Math.Ceiling(totalRecord / CInt(tscPage.Text)))
                    ' A total of 0 gives 0 pages; forcing 1 keeps the page label from reading "/
                    ' 0" and keeps runNo from going negative.
                    If pageMax = 0 Then
                        pageMax = 1
                    End If
                    ' Pulls pageNo back to the last page when the result set has shrunk below the
                    ' page that was requested.
                    If pageMax < pageNo Then
                        pageNo = pageMax
                    End If
                    ' Offset for row numbering: page 3 at 20 per page gives 40, so the first row
                    ' shows 41.
                    runNo = (pageNo - 1) * CInt(tscPage.Text)
                End If
                For i As Integer = 0 To resultRecord.Count - 1
                    ' The grid was cleared at the top of the method, so the row just added always
                    ' sits at index i, which the following lines use in place of n.
                    Dim n As Integer = tgvSearch.Rows.Add("")
                    ' "#,##0" adds thousands grouping, so row 1234 shows as 1,234.
                    tgvSearch.Rows(i).Cells("ColNoFin").Value = (runNo + i + 1).ToString("#,##0")
                    ' For subject_alpha, title_alpha and callnumber_alpha the key column joins the
                    ' matched keyword and the title, and the ColallId header is renamed; every
                    ' other type shows the keyword alone.
                    Select Case searchBasic.searchPart.searchType
                        Case SearchFrom.subject_alpha
                            tgvSearch.Rows(i).Cells("ColKey").Value = resultRecord(i).likeKeyword & " : " & resultRecord(i).title
                            tgvSearch.Columns(ColallId.Name).HeaderText = "BibID"
                        Case SearchFrom.title_alpha, SearchFrom.callnumber_alpha
                            tgvSearch.Rows(i).Cells("ColKey").Value = resultRecord(i).likeKeyword & " : " & resultRecord(i).title
                            tgvSearch.Columns(ColallId.Name).HeaderText = "JmarcID"
                        Case Else
                            tgvSearch.Rows(i).Cells("ColKey").Value = resultRecord(i).likeKeyword
                    End Select

                    ' hit and indexID are copied only when they are non-empty, so empty values
                    ' leave those cells blank.
                    If resultRecord(i).hit <> "" Then
                        tgvSearch.Rows(i).Cells("ColBHit").Value = resultRecord(i).hit.ToString
                    End If

                    If resultRecord(i).indexID <> "" Then
                        tgvSearch.Rows(i).Cells("ColIndexID").Value = resultRecord(i).indexID.ToString
                    End If
                    ' Second pass over the search type fills the count, ID, edit flag and copy
                    ' cells. Select Case takes the first matching Case, so a type listed in two
                    ' Cases is handled only by the first.
                    Select Case searchBasic.searchPart.searchType
                        Case SearchFrom.author_alpha, SearchFrom.author_browse, SearchFrom.series_browse, _
                            SearchFrom.subject_alpha, SearchFrom.subject_browse
                            tgvSearch.Columns.Item("Colcnt").Visible = True
                            ' A record that carries a bibid is looked up directly in the holdings;
                            ' a record without one is resolved through the index table by its
                            ' indexID.
                            If resultRecord(i).bibid <> "" Then
                                tgvSearch.Rows(i).Cells("ColBibIDFin").Value = resultRecord(i).bibid.ToString
                                tgvSearch.Rows(i).Cells("ColallId").Value = resultRecord(i).bibid.ToString
                                'ตรวจสอบจำนวนบทความ
                                strSQL = "select h.indexingflag from lib_srlmarcholding h where bibid = '" & EscapeSql(resultRecord(i).bibid.ToString) & "' and substr(leader,6,1)<>'d' "
                                ' A new connection is opened for each row and closed after both
                                ' readers finish, so the row loop makes one connection per row.
                                Dim db1000 As New DbExecute
                                db1000.OpenConn()
                                Comm = New OracleCommand(strSQL, db1000.Conn)
                                ' Reads each holding of the bibid whose sixth leader character is
                                ' not 'd'; Oracle substr is 1-based. For each holding it counts
                                ' the index rows tied to any check-in of any such holding of the
                                ' bibid.
                                dr = Comm.ExecuteReader()
                                While dr.Read
                                    indexingflag = dr.Item("indexingflag").ToString()
                                    strSQL = "select count(checkinid) as cnt  from lib_srljmarcindex where checkinid in "
                                    strSQL &= "(select checkinid from lib_srlcheckin where holdingid in (select holdingid from lib_srlmarcholding where bibid = '" & EscapeSql(resultRecord(i).bibid.ToString) & "' and substr(leader,6,1)<>'d' ))"
                                    Comm = New OracleCommand(strSQL, db1000.Conn)
                                    dr2 = Comm.ExecuteReader()
                                    While dr2.Read
                                        bibid_lv = dr2.Item("cnt").ToString()
                                        ' Turns the count into the cell text: flag "0" with count
                                        ' "0" gives the not-indexed label, flag "1" with count "0"
                                        ' gives the no-articles label, and flag "1" with a
                                        ' non-zero count gives the count. Any other pair, such as
                                        ' flag "0" with count "5", keeps the raw count "5".
                                        If indexingflag = "0" And bibid_lv = "0" Then
                                            bibid_lv = "ไม่จัดทำดรรชนี"
                                        ElseIf indexingflag = "1" And bibid_lv = "0" Then
                                            bibid_lv = "ไม่มีบทความ"
                                        ElseIf indexingflag = "1" And bibid_lv <> "0" Then
                                            bibid_lv = dr2.Item("cnt").ToString()
                                        End If
                                        ' The count query is an aggregate and returns one row, so
                                        ' the cell is written once for each holding read.
                                        tgvSearch.Rows(i).Cells("Colcnt").Value = bibid_lv
                                    End While
                                    dr2.Close()
                                    ' Each row starts with the edit checkbox cleared and Collv set
                                    ' to "0".
                                    tgvSearch.Rows(i).Cells("Colep").Value = False
                                    tgvSearch.Rows(i).Cells("Collv").Value = "0"
                                End While
                                dr.Close()
                                db1000.CloseConn()
                            Else
                                ' The table name is "lib_p" plus the full enum name, suffix
                                ' included, e.g. author_browse gives lib_pauthor_browse. The join
                                ' picks the holdings of every bibid filed under the index entry.
                                strSQL = "select h.bibid,h.indexingflag from lib_p" & sType & " p , lib_srlmarcholding h "
                                ' indexid and indexID name the same member, because Visual Basic
                                ' ignores case.
                                strSQL &= "where indexid='" & EscapeSql(resultRecord(i).indexid.ToString) & "' and p.bibid=h.bibid"
                                Dim db1000 As New DbExecute
                                db1000.OpenConn()
                                Comm = New OracleCommand(strSQL, db1000.Conn)
                                dr = Comm.ExecuteReader()
                                While dr.Read
                                    bibid = dr.Item("bibid").ToString()
                                    indexingflag = dr.Item("indexingflag").ToString()
                                    strSQL = "select count(checkinid) as cnt  from lib_srljmarcindex where checkinid in "
                                    strSQL &= "(select checkinid from lib_srlcheckin where holdingid in (select holdingid from lib_srlmarcholding where bibid = '" & EscapeSql(bibid) & "' and substr(leader,6,1)<>'d' ))"
                                    Comm = New OracleCommand(strSQL, db1000.Conn)
                                    dr2 = Comm.ExecuteReader()
                                    While dr2.Read
                                        bibid_lv = dr2.Item("cnt").ToString()
                                        If indexingflag = "0" And bibid_lv = "0" Then
                                            bibid_lv = "ไม่จัดทำดรรชนี"
                                        ElseIf indexingflag = "1" And bibid_lv = "0" Then
                                            bibid_lv = "ไม่มีบทความ"
                                        ElseIf indexingflag = "1" And bibid_lv <> "0" Then
                                            bibid_lv = dr2.Item("cnt").ToString()
                                        End If
                                    End While
                                    ' Written once for each holding that is read, so when the
                                    ' index entry maps to several holdings the last one read
                                    ' decides both the count and the ID shown.
                                    tgvSearch.Rows(i).Cells("Colcnt").Value = bibid_lv
                                    tgvSearch.Rows(i).Cells("ColallId").Value = bibid
                                End While
                                tgvSearch.Rows(i).Cells("Colep").Value = False
                                tgvSearch.Rows(i).Cells("Collv").Value = "0"
                                dr.Close()
                                dr2.Close()
                                db1000.CloseConn()
                            End If
                            Dim FNameImg As Image

                            ' A blank 16x16 bitmap goes into the copy column for these counted
                            ' rows, so they show no copy icon.
                            FNameImg = createTransparentImage()
                            tgvSearch.Rows(i).Cells("ColCopy").Value = FNameImg

                        Case SearchFrom.author_import, SearchFrom.titile_import, SearchFrom.subject_import, _
                            SearchFrom.callnumber_import, SearchFrom.series_import, SearchFrom.contrpref_import
                            ' Removes the _alpha, _browse and _import suffixes to get the index
                            ' table stem, e.g. author_import becomes author and the query reads
                            ' lib_pauthor.
                            Dim strType As String = searchBasic.searchPart.searchType.ToString.Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")

                            tgvSearch.Columns.Item("Colcnt").Visible = True
                            tgvSearch.Rows(i).Cells("Colcnt").Value = resultRecord(i).hit.ToString
                            Dim Jindx As String = ""
                            ' Lists the article records filed under the index entry that have a
                            ' check-in.
                            strSQL = "select pj.Jmarcid from lib_p" & strType & " pj,lib_srljmarcindex b "
                            strSQL &= "where indexid='" & EscapeSql(resultRecord(i).indexID.ToString) & "'"
                            strSQL &= "and pj.jmarcid = b.jmarcid and b.checkinid is not null"
                            Dim db1000 As New DbExecute
                            db1000.OpenConn()
                            Comm = New OracleCommand(strSQL, db1000.Conn)
                            dr = Comm.ExecuteReader()

                            ' Appends every JMARCID with no separator, and the cell then gets an
                            ' "a" prefix: rows j1 and j2 give "aj1j2", and no rows gives "a".
                            While dr.Read
                                Jindx &= dr.Item("JMARCID").ToString
                            End While
                            tgvSearch.Rows(i).Cells("ColallId").Value = "a" & Jindx
                            tgvSearch.Rows(i).Cells("Colep").Value = False
                            tgvSearch.Rows(i).Cells("Collv").Value = "0"
                            Dim FNameImg As Image = createTransparentImage()
                            tgvSearch.Rows(i).Cells("ColCopy").Value = FNameImg
                            dr.Close()
                            db1000.CloseConn()
                        ' Rows of these types hide the count column, show the record's bibid and
                        ' get the copy icon from the resources.
                        Case SearchFrom.title_alpha, SearchFrom.series_alpha, SearchFrom.downloadname_browse, _
                            SearchFrom.downloadmattype_browse, SearchFrom.contrpref_alpha, SearchFrom.callnumber_alpha
                            tgvSearch.Columns.Item("Colcnt").Visible = False
                            tgvSearch.Rows(i).Cells("ColallId").Value = resultRecord(i).bibid.ToString
                            tgvSearch.Rows(i).Cells("ColCopy").Value = My.Resources.Copy16
                    End Select
                Next
            End If

        Else 'แสดงจาก Result
            ' Results from the advanced path are always paged, and the key column always shows the
            ' title, whatever the search type.
            Dim sType As String = searchBasic.searchPart.searchType.ToString
            If resultRecord IsNot Nothing AndAlso resultRecord.Count > 0 Then
                Dim runNo As Integer = 0

                ' Same rounding and clamping as in the basic branch, applied here without checking
                ' the search type.
                pageMax = CInt(Math.Ceiling(totalRecord / CInt(tscPage.Text)))
                If pageMax = 0 Then
                    pageMax = 1
                End If
                If pageMax < pageNo Then
                    pageNo = pageMax
                End If
                runNo = (pageNo - 1) * CInt(tscPage.Text)
                For i As Integer = 0 To resultRecord.Count - 1
                    Dim n As Integer = tgvSearch.Rows.Add("")
                    tgvSearch.Rows(i).Cells("ColNoFin").Value = (runNo + i + 1).ToString("#,##0")
                    tgvSearch.Rows(i).Cells("ColKey").Value = resultRecord(i).title
                    ' Set for every row before the type check, so the Case branches below only add
                    ' to it.
                    tgvSearch.Rows(i).Cells("ColBibIDFin").Value = resultRecord(i).bibid
                    Select Case searchBasic.searchPart.searchType
                        Case SearchFrom.author_alpha, SearchFrom.author_browse, SearchFrom.series_browse, _
                            SearchFrom.subject_alpha, SearchFrom.subject_browse
                            tgvSearch.Columns.Item("Colcnt").Visible = True
                            If resultRecord(i).bibid <> "" Then
                                tgvSearch.Rows(i).Cells("ColBibIDFin").Value = resultRecord(i).bibid.ToString
                            End If
                            ' Queries the holdings by the record's own bibid, with no fallback
                            ' through indexID as the basic branch has; the count mapping below
                            ' follows the same rules as the basic branch.
                            strSQL = "select bibid,holdingid, indexingflag from lib_srlmarcholding where bibid = '" & EscapeSql(resultRecord(i).bibid.ToString) & "' and substr(leader,6,1) <> 'd'"
                            Dim db1000 As New DbExecute
                            db1000.OpenConn()
                            Comm = New OracleCommand(strSQL, db1000.Conn)
                            dr = Comm.ExecuteReader()
                            While dr.Read
                                bibid = dr.Item("bibid").ToString()
                                indexingflag = dr.Item("indexingflag").ToString()
                                strSQL = "select count(checkinid) as cnt  from lib_srljmarcindex where checkinid in "
                                strSQL &= "(select checkinid from lib_srlcheckin where holdingid in (select holdingid from lib_srlmarcholding where bibid = '" & EscapeSql(bibid) & "' and substr(leader,6,1)<>'d' ))"
                                Comm = New OracleCommand(strSQL, db1000.Conn)
                                dr2 = Comm.ExecuteReader()
                                While dr2.Read
                                    bibid_lv = dr2.Item("cnt").ToString()
                                    If indexingflag = "0" And bibid_lv = "0" Then
                                        bibid_lv = "ไม่จัดทำดรรชนี"
                                    ElseIf indexingflag = "1" And bibid_lv = "0" Then
                                        bibid_lv = "ไม่มีบทความ"
                                    ElseIf indexingflag = "1" And bibid_lv <> "0" Then
                                        bibid_lv = dr2.Item("cnt").ToString()
                                    End If
                                End While
                                tgvSearch.Rows(i).Cells("Colcnt").Value = bibid_lv
                                ' As in the basic branch, the last holding read decides the count
                                ' and the ID shown.
                                tgvSearch.Rows(i).Cells("ColallId").Value = bibid
                            End While
                            tgvSearch.Rows(i).Cells("Colep").Value = False
                            tgvSearch.Rows(i).Cells("Collv").Value = "0"
                            dr.Close()
                            dr2.Close()
                            db1000.CloseConn()
                        Case SearchFrom.author_import, SearchFrom.titile_import, SearchFrom.subject_import, _
                            SearchFrom.callnumber_import, SearchFrom.series_import, SearchFrom.contrpref_import
                            Dim strType As String = searchBasic.searchPart.searchType.ToString.Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")

                            tgvSearch.Columns.Item("Colcnt").Visible = True
                            tgvSearch.Rows(i).Cells("Colcnt").Value = resultRecord(i).hit.ToString
                            Dim Jindx As String = ""
                            strSQL = "select pj.Jmarcid from lib_p" & strType & " pj,lib_srljmarcindex b "
                            strSQL &= "where indexid='" & EscapeSql(resultRecord(i).indexID.ToString) & "'"
                            strSQL &= "and pj.jmarcid = b.jmarcid and b.checkinid is not null"
                            Dim db1000 As New DbExecute
                            db1000.OpenConn()
                            Comm = New OracleCommand(strSQL, db1000.Conn)
                            dr = Comm.ExecuteReader()

                            ' Unlike the basic import branch, only the last JMARCID read is kept
                            ' and no "a" prefix is added: rows j1 and j2 give "j2".
                            While dr.Read
                                Jindx = dr.Item("JMARCID").ToString
                            End While
                            tgvSearch.Rows(i).Cells("ColallId").Value = Jindx
                            tgvSearch.Rows(i).Cells("Colep").Value = False
                            tgvSearch.Rows(i).Cells("Collv").Value = "0"
                            Dim FNameImg As Image = createTransparentImage()
                            tgvSearch.Rows(i).Cells("ColCopy").Value = FNameImg
                            dr.Close()

                            db1000.CloseConn()
                        ' Same handling as the matching basic Case: the count column is hidden,
                        ' the bibid is shown and the copy icon is set.
                        Case SearchFrom.title_alpha, SearchFrom.series_alpha, SearchFrom.downloadname_browse, _
                            SearchFrom.downloadmattype_browse, SearchFrom.contrpref_alpha, SearchFrom.callnumber_alpha
                            tgvSearch.Columns.Item("Colcnt").Visible = False
                            tgvSearch.Rows(i).Cells("ColallId").Value = resultRecord(i).bibid.ToString
                            tgvSearch.Rows(i).Cells("ColCopy").Value = My.Resources.Copy16
                    End Select
                Next
            End If
        End If

        ' Paged results show the total, the current page and the page count. First and Previous
        ' are enabled only after page 1, and Next and Last only before the last page.
        If page = True Or isBasicSearch = False Then
            tslResult.Visible = True
            ToolStripSeparator1.Visible = True
            tstPageNo.Visible = True
            tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", totalRecord.ToString("#,##0"))
            tstPageNo.Text = pageNo.ToString("#,##0")
            tslAllPage.Text = "/ " & pageMax.ToString("#,##0")

            ' Example: on page 1 of 3, First and Previous are disabled while Next and Last stay
            ' enabled.
            If pageNo <= 1 Then
                tsbFirst.Enabled = False
                tsbPrev.Enabled = False
            Else
                tsbFirst.Enabled = True
                tsbPrev.Enabled = True
            End If

            If pageNo >= pageMax Then
                tsbNext.Enabled = False
                tsbLast.Enabled = False
            Else
                tsbNext.Enabled = True
                tsbLast.Enabled = True
            End If
        Else
            ' An unpaged basic search has no known total, so the counters are hidden and only
            ' Previous and Next can be enabled, depending on the page size check below.
            tslResult.Visible = False
            ToolStripSeparator1.Visible = False
            tstPageNo.Visible = False
            tslResult.Text = ""
            tstPageNo.Text = ""
            ' Blanks put in place of the page count keep the label's space in the toolbar.
            tslAllPage.Text = "            "


            tsbFirst.Enabled = False
            tsbPrev.Enabled = True
            tsbNext.Enabled = True
            tsbLast.Enabled = False

            ' Fewer rows than the page size means this is the last page. Page 1 then disables both
            ' Previous and Next, a later page disables only Next, and a page number below 1
            ' disables only Previous. Example: 7 rows at 20 per page on page 1 disables both.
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

        ' The grid and toolbar are already reset by this point, so the no-data message is shown
        ' over an empty grid.
        If resultRecord Is Nothing OrElse resultRecord.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The parameter hides the form's pageNo field, which DisplayResult clamps and shows but which
    ''' is not changed here. The search criteria are restored from the stored searchPart before the
    ''' page is fetched.
    ''' </summary>
    Private Sub NavigatePage(ByVal pageNo As Integer)
        Me.Cursor = Cursors.WaitCursor
        If isBasicSearch = True Then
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
        DisplayResult()
    End Sub

    ''' <summary>
    ''' Draws a fully transparent 16x16 bitmap; the Graphics object is disposed here, and the bitmap
    ''' itself is handed to the caller.
    ''' </summary>
    Private Function createTransparentImage() As Bitmap
        Dim bi As New Bitmap(16, 16)
        Dim g As Graphics = Graphics.FromImage(bi)

        g.FillRectangle(Brushes.Transparent, 0, 0, 16, 16)
        g.Dispose()

        Return bi
    End Function

    ''' <summary>
    ''' Looks up the bibid for an index ID. title_browse reads lib_ptitle joined to lib_bibinfo,
    ''' limited to tag 245 and mattypeid 2; other types strip _alpha and _browse (but not _import)
    ''' to name the table, e.g. subject_alpha reads lib_psubject.
    ''' </summary>
    Private Function getBibByIndex(ByVal searchType As BelsaVik.SearchFrom, ByVal indexID As String) As String
        Dim db As New DbExecute
        Dim bibid As String = ""
        Dim strType As String = ""


        Select Case searchType
            Case SearchFrom.title_browse
                strType = "title"
            Case Else
                strType = searchType.ToString.Replace("_alpha", "").Replace("_browse", "")
        End Select

        Select Case searchType
            Case SearchFrom.title_browse
                strSQL = "select a.bibid from lib_ptitle a, lib_bibinfo b where a.indexid='" & EscapeSql(indexID) & "' and a.tagid='245' and b.mattypeid=2 and a.bibid=b.bibid "
            Case Else
                strSQL = "select bibid from lib_p" & strType & " where indexid='" & EscapeSql(indexID) & "' "
        End Select

        bibid = db.GetResult(strSQL)
        Dim errMsg As String = db.GetError
        ' On a database error it shows the code "05.<formID>.5.1" with the message and still
        ' returns whatever bibid holds.
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return bibid
    End Function

    ''' <summary>
    ''' Returns True when the record is locked by another officer or when the lock query reports an
    ''' error, and False otherwise. Only IDs starting with "j" are checked; an empty jid makes
    ''' Substring(0, 1) throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Function IsHandled(ByVal jid As String) As Boolean
        Dim db As New DbExecute
        Dim dt As New DataTable
        Dim errMsg As String

        If jid.Substring(0, 1) = "j" Then
            strSQL = "select h.officerid, h.ipaddress, h.usebibdate, h.usebibtime, o.username "
            strSQL &= "from lib_bibhandle h, lib_ptofficer o "
            strSQL &= "where bibid='" & EscapeSql(jid) & "' and h.officerid = o.officerid"
            dt = db.GetRows(strSQL)
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "1") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return True
            End If
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' When the lock already belongs to the current user, the lock row's IP, date and
                ' time are refreshed and the record stays open to that user.
                If dt.Rows(0)("officerid").ToString = BelsaVik.Member.Users.UserID Then
                    ' The server time comes back as a "yyyyMMdd HH24MISS" string; splitting on the
                    ' space gives the date part at index 0 and the time part at index 1.
                    Dim usePoint As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" "c)
                    strSQL = "update lib_bibhandle set ipaddress='" & BelsaVik.getIP.IP & "', usebibdate='" & usePoint(0) & "', usebibtime='" & usePoint(1) & "' "
                    strSQL &= "where bibid='" & EscapeSql(jid) & "' "

                    db.Execute(strSQL)
                    errMsg = db.GetError
                    If errMsg <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "2") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ' Returns False even when the refresh update reports an error; that error only
                    ' shows the code "05.<formID>.6.2".
                    Return False
                Else
                    ' Tells the user who holds the record, from which IP, and when, using the date
                    ' and time stored on the lock row.
                    With dt.Rows(0)
                        MessageBox.Show(getMessage("ระเบียนดรรชนีบทความ หมายเลข " & jid & vbNewLine &
                                                   "กำลังเปิดใช้โดย " & .Item("username").ToString & vbNewLine &
                                                   "บนเครื่อง " & .Item("ipaddress").ToString & vbNewLine &
                                                   "เมื่อ " & BelsaVik.Dates.DateTime.to_ShortDate(.Item("usebibdate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(.Item("usebibtime").ToString)),
                                                   "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End With
                    Return True
                End If
            Else
                ' No lock row means the record is free; this function reads the lock table and
                ' never inserts a row into it.
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Class
