' Builds and handles the issue search result grid as a tree, and manages the advanced search
' condition rows. Double-clicking a grid row expands or collapses it by inserting rows directly
' beneath it: bibliographic rows list holdings, holdings list check-ins (bound issues fold under
' one row), and check-ins list indexed titles; the first letter of ColallId picks the row type.
' The copy column rebuilds the current record as tag lines, puts them on the clipboard and can
' close the form with OK. The advanced tab keeps a TableLayoutPanel of condition rows that
' ptbIns_Click and ptbDel_Click add and remove, refitting the tab each time; each row's boxes open
' context menus through ShowRowMenu. Form-level strSQL, Comm, DA, DS and readers carry query state
' between these handlers.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Partial Public NotInheritable Class FrmSearchfromIssue
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch


    'ย้ายโค้ดมาจาก original
    Private Sub Copy()
        ' SelText collects one line per kept tag; the same text goes to the clipboard and into the
        ' confirmation box.
        Dim SelText As String = ""
        Dim Db = New DbExecute

        ' The union turns the leader into a pseudo-tag named Leader with line number 0, and the
        ' ORDER BY maps it to '000' so it sorts ahead of every three-digit tag, then by line
        ' number within a tag.
        strSQL = "select tagid, indicator1, indicator2, subfield, authlink from ("
        strSQL &= "select 'Leader' tagid, '' indicator1, '' indicator2, leader subfield, '' authlink, 0 linenumber from lib_srljmarcindex where jmarcid=:jmarcid "
        strSQL &= "union "
        strSQL &= "select tagid, indicator1, indicator2, to_char(subfield) subfield, authlink, linenumber from lib_srljtaglist where jmarcid=:jmarcid"
        strSQL &= ") order by decode(tagid, 'Leader', '000', tagid), linenumber"

        Db.OpenConn()
        Comm = New OracleCommand(strSQL, Db.Conn)
        Comm.BindByName = True
        ' The jmarcid comes from the grid's current row, so that row must be the record to copy;
        ' BindByName lets the one named parameter fill both occurrences of :jmarcid.
        Comm.Parameters.Add("jmarcid", CStr(tgvSearch.CurrentRow.Cells("ColallId").Value))
        dr = Comm.ExecuteReader

        Dim strid As String
        Dim strind1, strind2 As String
        Dim strData As String
        Dim strDataIns As String

        ' This read consumes the first row before the loop, so that row never reaches SelText; by
        ' the ordering it is the Leader row whenever the index table holds this jmarcid.
        dr.Read()
        Do While dr.Read
            strid = dr("tagid").ToString
            strind1 = dr("indicator1").ToString
            strind2 = dr("indicator2").ToString
            ' Chr(31) subfield delimiters become the form's _subfieldCode and Chr(30) field
            ' terminators are dropped, so the text reads like typed input.
            strData = Replace(Replace(dr("subfield").ToString, Chr(31), _subfieldCode), Chr(30), "")

            If strid = "001" Or strid = "003" Or strid = "005" Or strid = "008" Or strid = "773" Or strid = "999" Then
                Continue Do
            End If

            'Tag
            If strind1 Is Nothing Then strind1 = ""
            If strind2 Is Nothing Then strind2 = ""
            If strData Is Nothing Then strData = ""

            'เกิดการตรวจสอบความผิดพลาด ให้แสดงเฉพาะ fix field ไม่ใส่ indicator
            If Len(Trim(strid)) <> 3 Then
                Continue Do
            ElseIf strid = "100" Or strid = "245" Or strid = "250" _
                    Or strid = "260" Or strid > "499" And strid < "700" Then
                ' Because And binds tighter than Or, the range test reads (strid > "499" And strid
                ' < "700"), a string comparison that for three-digit tags covers 500 to 699; those
                ' tags and 100, 245, 250 and 260 lose one trailing full stop, so "ABTitle."
                ' becomes "ABTitle".
                Dim strDataBlank = Trim(strData)
                If Mid(strDataBlank, Len(strDataBlank), 1) = "." Then 'เพื่อให้มีสัญลักษณ์ประกอบ เมื่อนำไปใส่ใน Search เวลา copy ออกมา
                    strDataBlank = Mid(strDataBlank, 1, Len(strDataBlank) - 1)
                End If

                ' Mid from position 3 drops the first two characters of the trimmed data, and tag
                ' and indicators are joined by single spaces: tag 245, indicators 1 and 0, data
                ' "ABcd" give "245 1 0cd".
                strDataIns = strid & " " & strind1 & " " & strind2 & Mid(Trim(strDataBlank), 3)
                SelText = SelText & strDataIns & vbNewLine
            Else
                ' Every other tag takes the same shape but keeps its trailing full stop.
                strDataIns = strid & " " & strind1 & " " & strind2 & Mid(Trim(strData), 3)
                SelText = SelText & strDataIns & vbNewLine
            End If
        Loop
        ' Reader and connection are closed before the clipboard and message box, so nothing stays
        ' open while the dialog waits.
        dr.Close()
        Db.CloseConn()

        Try
            ' Clipboard.SetText throws on an empty string, so a record with no kept tags ends in
            ' the Catch branch.
            Clipboard.SetText(SelText)

            ' Yes ends the form with DialogResult OK; No only resets the cursor and leaves the
            ' form open.
            Select Case MessageBox.Show("_รายการที่ต้องการ copy ทั้งหมด_" & vbNewLine & _
                    "------------------------------------" & vbNewLine & _
                    SelText & "------------------------------------", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Case Windows.Forms.DialogResult.No
                    Me.Cursor = Cursors.Default
            End Select
        Catch ex As Exception
            ' Any failure in the clipboard or dialog step is shown with the full exception text
            ' rather than raised.
            MessageBox.Show(getMessage("ไม่สามารถคัดลอกระเบียนได้" & vbNewLine & _
                            "เนื่องจาก : " & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End Try
    End Sub

    ''' <summary>
    ''' Child rows are inserted at intnewrow, which starts just below the clicked row and moves down
    ''' one per insert, so children sit directly under their parent in query order.
    ''' </summary>
    Private Sub tgvSearch_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tgvSearch.CellDoubleClick

        Dim TF As Boolean = True
        Dim currentSubF As String
        Dim showSubF As String
        Dim strBindId As String = ""
        Dim intcntIssueNo As Integer = 0
        Dim intnewrow As Integer = e.RowIndex + 1 'row ใหม่
        Dim BindRowIndex As Integer = 0 'Row bindid เพื่อ sum ยอดจำนวน
        ' The transparent image fills the copy column of holding and issue rows; only title rows
        ' get the copy icon.
        Dim imgCopy = createTransparentImage()
        Dim Db = New DbExecute

        ' The working tables are dropped on every double-click, even a header one, because DA.Fill
        ' appends into an existing table and old rows would reappear under the new node.
        If DS.Tables.IndexOf("Checkin") <> -1 Then
            DS.Tables.Remove("Checkin")
        End If

        If DS.Tables.IndexOf("Index") <> -1 Then
            DS.Tables.Remove("Index")
        End If

        If DS.Tables.IndexOf("Index2") <> -1 Then
            DS.Tables.Remove("Index2")
        End If

        ' Header clicks carry row index -1 and stop here.
        If e.RowIndex = -1 Then Exit Sub

        Dim dr As DataGridViewRow
        dr = tgvSearch.Rows(e.RowIndex)

        ' Rows whose id starts with j are titles and do nothing here; every other prefix toggles
        ' on Colep, where True means expanded.
        Select Case dr.Cells("ColallId").Value.ToString.Substring(0, 1)
            Case Is <> "j"
                If CBool(dr.Cells("Colep").Value) = TF Then '"ยุบ"
                    dr.Cells("Colep").Value = False
                    ' Collapse walks down while the row below has a higher Collv, compared as
                    ' strings. RemoveAt shifts the next row up to index i, so i is stepped back;
                    ' the For bound was fixed at entry, so the guard that follows stops the walk
                    ' once rows run out.
                    For i As Integer = e.RowIndex + 1 To Me.tgvSearch.Rows.Count - 1
                        If i > tgvSearch.Rows.Count - 1 Then Exit For
                        If dr.Cells("Collv").Value.ToString < Me.tgvSearch.Rows(i).Cells("Collv").Value.ToString Then
                            ' Under a level 0 or 1 node every descendant is deleted and re-queried
                            ' on the next expand; deeper nodes delete only j rows and hide the
                            ' rest, so hidden bound issues survive for the e case to show again.
                            If dr.Cells("Collv").Value.ToString = "0" OrElse dr.Cells("Collv").Value.ToString = "1" Then
                                Me.tgvSearch.Rows.RemoveAt(i)
                                i -= 1
                            Else
                                'ถ้าเป็น j และอยู่ใน Root เดียวกันให้ลบทิ้ง
                                If Me.tgvSearch.Rows(i).Cells("ColallId").Value.ToString.Substring(0, 1) = "j" Then
                                    Me.tgvSearch.Rows.RemoveAt(i)
                                    i -= 1
                                Else
                                    Me.tgvSearch.Rows(i).Visible = False
                                End If

                            End If
                        Else
                            Exit For
                        End If
                    Next

                Else

                    'ถ้าคลิกครั้งแรกให้ขยาย
                    Select Case dr.Cells("ColallId").Value.ToString.Substring(0, 1)
                        ' A bibliographic row lists its holdings.
                        Case "b" 'ถ้าครั้งแรกเป็น j
                            'เป็น bibliography ให้แสดง holding 
                            Dim colllocation As String = ""
                            Dim collstorageloc As String = ""
                            Dim collcnt As String = ""

                            dr.Cells("Colep").Value = TF

                            ' substr(leader,6,1) is leader position 05, the MARC record status, so
                            ' holdings marked deleted (d) are left out.
                            strSQL = "select holdingid, locationinitial,locationinitial||' - '||locationnamethai locationname from lib_srlmarcholding a, lib_location b "
                            strSQL &= "where bibid =:bibid and substr(leader,6,1)<>'d' and a.locationid=b.locationid"

                            Db.OpenConn()
                            Comm = New OracleCommand(strSQL, Db.Conn)
                            Comm.Parameters.Add("bibid", dr.Cells("ColallId").Value.ToString)
                            dr3 = Comm.ExecuteReader

                            ' For each holding, a second reader on the same connection counts
                            ' index records across all its check-ins; a count query always returns
                            ' one row, so collcnt is set on every pass.
                            Do While dr3.Read
                                colllocation = dr3("holdingid").ToString
                                collstorageloc = dr3("locationname").ToString

                                strSQL = "select count(checkinid) as cnt  from lib_srljmarcindex where checkinid in "
                                strSQL &= "(select checkinid from lib_srlcheckin where holdingid = :holdingid)"
                                Comm = New OracleCommand(strSQL, Db.Conn)
                                Comm.Parameters.Add("holdingid", colllocation)
                                dr1 = Comm.ExecuteReader

                                Do While dr1.Read
                                    collcnt = dr1("cnt").ToString
                                Loop
                                dr1.Close()

                                ' Holding rows go in at depth 1, carry the holding id as their row
                                ' id and show the index count.
                                Me.tgvSearch.Rows.Insert(intnewrow, "", "- สถานที่จัดเก็บ : " & collstorageloc & " (" & colllocation & ")", collcnt, "", "", "", colllocation, "", imgCopy, False, 1)

                                intnewrow += 1
                            Loop

                            dr3.Close()
                            If dr1 IsNot Nothing Then dr1.Close()
                            Db.CloseConn()

                        ' A holding row lists its check-ins.
                        Case "h" 'ถ้าครั้งแรกเป็น b
                            dr.Cells("Colep").Value = TF

                            strSQL = "select enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, chrolev1, chrolev2, chrolev3, chrolev4, "
                            ' The left outer join with grouping makes cnt the number of index
                            ' records per check-in, zero when none; fixed status and issue type
                            ' codes are filtered out.
                            strSQL &= "subfield, a.checkinid, idxfinishstatus, count(c.checkinid) as cnt, issuetype, orderno, bindid, checkstatus "
                            strSQL &= "from (lib_srlcheckin a left outer join lib_srljmarcindex c on a.checkinid=c.checkinid), lib_srltaglist b "
                            strSQL &= "where a.holdingid=:holdingid "
                            strSQL &= "and linenumber=tagline and a.holdingid=b.holdingid and checkstatus not in(28,30,31,49) and issuetype <> 58 "
                            strSQL &= "group by enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, subfield, "
                            strSQL &= "a.checkinid, idxfinishstatus, issuetype, orderno, bindid, checkstatus, chrolev1, chrolev2, chrolev3, chrolev4 "
                            strSQL &= "order by orderno, a.checkinid"

                            Db.OpenConn()
                            DA = New OracleDataAdapter(strSQL, Db.Conn)
                            DA.SelectCommand.Parameters.Add("holdingid", dr.Cells("ColallId").Value.ToString)
                            DA.Fill(DS, "Checkin")

                            Db.CloseConn()

                            ' dsVerify is reset before SearchSubfields so SubFields holds only
                            ' this holding's 008; its first row is read directly, so the call must
                            ' return at least one row.
                            SRLGlobalVar.dsVerify = New DataSet

                            Fc.SearchSubfields("008", dr.Cells("ColallId").Value.ToString, SRLFunction.MarcType.Holding)

                            dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")

                            Dim dr008 As DataRow
                            dr008 = dtsub.Rows(0)
                            ' Characters at zero-based positions 22 to 24 of that 008 become Lang,
                            ' which ChangeDisplay receives for every chronology caption.
                            Lang = dr008.Item("subfield").ToString.Substring(22, 3)

                            For Each dro As DataRow In DS.Tables("Checkin").Rows
                                currentSubF = ""
                                showSubF = dro("subfield").ToString

                                ' Each enumeration subfield a to f present in the holding's
                                ' pattern adds the text SplitSubF returns for it, a space, the
                                ' matching enumlev value and ", ".
                                If showSubF.IndexOf(Chr(31) & "a") <> -1 Then currentSubF &= Fc.SplitSubF(showSubF, "a", 2) & " " & dro("enumlev1").ToString & ", "
                                If showSubF.IndexOf(Chr(31) & "b") <> -1 Then currentSubF &= Fc.SplitSubF(showSubF, "b", 2) & " " & dro("enumlev2").ToString & ", "
                                If showSubF.IndexOf(Chr(31) & "c") <> -1 Then currentSubF &= Fc.SplitSubF(showSubF, "c", 2) & " " & dro("enumlev3").ToString & ", "
                                If showSubF.IndexOf(Chr(31) & "d") <> -1 Then currentSubF &= Fc.SplitSubF(showSubF, "d", 2) & " " & dro("enumlev4").ToString & ", "
                                If showSubF.IndexOf(Chr(31) & "e") <> -1 Then currentSubF &= Fc.SplitSubF(showSubF, "e", 2) & " " & dro("enumlev5").ToString & ", "
                                If showSubF.IndexOf(Chr(31) & "f") <> -1 Then currentSubF &= Fc.SplitSubF(showSubF, "f", 2) & " " & dro("enumlev6").ToString & ", "

                                ' Chronology subfields run from l down to i, pairing chrolev4 down
                                ' to chrolev1, each through ChangeDisplay with Lang; the whole
                                ' caption then passes through subSymbol.
                                If showSubF.IndexOf(Chr(31) & "l") <> -1 Then currentSubF &= Fc.ChangeDisplay(dro("chrolev4").ToString, Fc.SplitSubF(showSubF, "l", 2), Lang) & " "
                                If showSubF.IndexOf(Chr(31) & "k") <> -1 Then currentSubF &= Fc.ChangeDisplay(dro("chrolev3").ToString, Fc.SplitSubF(showSubF, "k", 2), Lang) & " "
                                If showSubF.IndexOf(Chr(31) & "j") <> -1 Then currentSubF &= Fc.ChangeDisplay(dro("chrolev2").ToString, Fc.SplitSubF(showSubF, "j", 2), Lang) & " "
                                If showSubF.IndexOf(Chr(31) & "i") <> -1 Then currentSubF &= Fc.ChangeDisplay(dro("chrolev1").ToString, Fc.SplitSubF(showSubF, "i", 2), Lang) & " "
                                currentSubF = Fc.subSymbol(currentSubF)

                                'ตรวจสอบว่าเป็นฉบับเพิ่มเติมให้แสดง
                                If dro("issuetype").ToString = "53" Then
                                    currentSubF &= " (Supplement)"
                                End If

                                ' A check-in with no bindid becomes one visible depth-2 row whose
                                ' id is c plus the check-in id.
                                If dro("bindid").ToString = "" Then
                                    Me.tgvSearch.Rows.Insert(intnewrow, "", "   " & currentSubF, dro("Cnt").ToString, "", "", "", "c" & dro("checkinid").ToString, "", imgCopy, False, 2)
                                    intnewrow += 1
                                Else

                                    'ข้อมูล Bindid
                                    'หาrowindexในกลุ่ม bindid ให้บวก issue ที่เหลือ
                                    If strBindId <> dro("bindid").ToString Then
                                        ' A group starts whenever bindid differs from the previous
                                        ' row's, so only consecutive rows in orderno, checkinid
                                        ' order share a group. Its first row gets a visible
                                        ' depth-2 row, remembered in BindRowIndex, plus a hidden
                                        ' depth-3 copy, and its count starts intcntIssueNo.
                                        strBindId = dro("bindid").ToString
                                        intcntIssueNo = 0

                                        BindRowIndex = intnewrow 'เก็บ Row เดิม สำหรับ Bindid เป็น เก็บ570d
                                        Me.tgvSearch.Rows.Insert(intnewrow, "", "   " & currentSubF, dro("Cnt").ToString, "", "", "", "c" & dro("checkinid").ToString, "", imgCopy, False, 2)
                                        intnewrow += 1

                                        'แสดง issue id ซ่อน
                                        Me.tgvSearch.Rows.Insert(intnewrow, "", "-- " & currentSubF, dro("Cnt").ToString, "", "", "", "c" & dro("checkinid").ToString, "", imgCopy, False, 3)
                                        Me.tgvSearch.Rows(intnewrow).Visible = False

                                        intnewrow += 1
                                        intcntIssueNo += CInt(dro("Cnt"))
                                    Else
                                        'เพิ่ม row ของ issue ที่ซ่อนไว้
                                        If dro("issuetype").ToString = "50" Then 'frbr work
                                            ' An issue type 50 row rewrites the remembered visible
                                            ' row with its caption, the sum so far and an id
                                            ' starting with e, so that double-click later unhides
                                            ' instead of querying. Counts 2 and 3 before it give
                                            ' Colcnt 5; its own count and later rows in the group
                                            ' are not reflected.
                                            Me.tgvSearch.Rows(BindRowIndex).Cells("ColKey").Value = currentSubF
                                            Me.tgvSearch.Rows(BindRowIndex).Cells("Colcnt").Value = intcntIssueNo
                                            Me.tgvSearch.Rows(BindRowIndex).Cells("ColallId").Value = "e" & dro("checkinid").ToString
                                        Else
                                            'ตรวจสอบว่าถ้าขาดรับ แสดงเอง
                                            If dro("checkstatus").ToString = "46" And dro("issuetype").ToString = "26" Then
                                                ' A check-in with checkstatus 46 and issue type 26
                                                ' stays visible as its own depth-2 row and stays out
                                                ' of the group sum.
                                                Me.tgvSearch.Rows.Insert(intnewrow, "", "  " & currentSubF, dro("Cnt").ToString, "", "", "", "c" & dro("checkinid").ToString, "", imgCopy, False, 2)
                                                intnewrow += 1
                                            Else
                                                ' Other bound issues go in as hidden depth-3 rows
                                                ' and add their counts to the group sum.
                                                Me.tgvSearch.Rows.Insert(intnewrow, "", "-- " & currentSubF, dro("Cnt").ToString, "", "", "", "c" & dro("checkinid").ToString, "", imgCopy, False, 3)
                                                Me.tgvSearch.Rows(intnewrow).Visible = False

                                                intnewrow += 1
                                                intcntIssueNo += CInt(dro("Cnt"))
                                            End If
                                        End If

                                    End If
                                End If
                            Next

                        ' An e row only unhides the hidden rows directly below it, stopping at the
                        ' first visible one; nothing is queried.
                        Case "e"
                            dr.Cells("Colep").Value = TF
                            For i As Integer = e.RowIndex + 1 To Me.tgvSearch.Rows.Count - 1
                                If Me.tgvSearch.Rows(i).Visible = TF Then
                                    Exit For
                                Else
                                    Me.tgvSearch.Rows(i).Visible = True
                                End If
                            Next

                        ' A check-in row lists its titles only when its count is not "0";
                        ' otherwise Colep stays False and nothing is inserted.
                        Case "c" 'ถ้าครั้งแรกเป็น h
                            Dim strcolcnt As String = dr.Cells("Colcnt").Value.ToString
                            If strcolcnt <> "0" Then
                                dr.Cells("Colep").Value = TF

                                ' Stripping the leading c leaves the check-in id.
                                Dim strcheckinid As String = dr.Cells("ColallId").Value.ToString.Substring(1)

                                strSQL = "select title, a.jmarcid "
                                strSQL &= "from lib_srljfilter a, lib_srljmarcindex b "
                                strSQL &= "where a.jmarcid=b.jmarcid and checkinid=:checkinid "
                                strSQL &= "order by title"

                                Db.OpenConn()
                                DA = New OracleDataAdapter(strSQL, Db.Conn)
                                DA.SelectCommand.Parameters.Add("checkinid", strcheckinid)
                                DA.Fill(DS, "Index")
                                Db.CloseConn()

                                For Each dro As DataRow In DS.Tables("Index").Rows
                                    ' Title rows go in at depth 4 with the jmarcid as id and the
                                    ' copy icon.
                                    Me.tgvSearch.Rows.Insert(intnewrow, "", "  ----" & dro("title").ToString, "", "", "", "", dro("jmarcid").ToString, "", My.Resources.Copy16, True, 4)
                                    intnewrow += 1
                                Next

                            End If

                        Case "a"
                            dr.Cells("Colep").Value = TF

                            ' The a row's id holds j-prefixed ids after its first letter; quotes
                            ' are doubled, then each j opens a new quoted literal, so "aj5j9"
                            ' becomes 'a','j5','j9' in the IN list. The id is read from
                            ' CurrentRow, not from the clicked row.
                            Dim strJmarcids As String = "'" & CStr(tgvSearch.CurrentRow.Cells("ColallId").Value).Replace("'", "''").Replace("j", "','j") & "'"

                            strSQL = "select title, a.jmarcid "
                            strSQL &= "from lib_srljfilter a, lib_srljmarcindex b "
                            strSQL &= "where a.jmarcid in(" & strJmarcids & ") and a.jmarcid=b.jmarcid "
                            strSQL &= "order by substr(title,1,300)"

                            Db.OpenConn()
                            DA = New OracleDataAdapter(strSQL, Db.Conn)
                            DA.Fill(DS, "Index2")
                            Db.CloseConn()

                            For Each dro As DataRow In DS.Tables("Index2").Rows
                                Me.tgvSearch.Rows.Insert(intnewrow, "", "  ----" & dro("title").ToString, "", "", "", "", dro("jmarcid").ToString, "", My.Resources.Copy16, True, 4)
                                intnewrow += 1
                            Next
                    End Select


                End If
        End Select

    End Sub

    ''' <summary>
    ''' Only clicks in the ColCopy column act; Copy reads the record id from tgvSearch.CurrentRow
    ''' rather than from e.
    ''' </summary>
    Private Sub tgvSearch_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tgvSearch.CellClick
        ' Clicks on the header row or row-header column carry -1 and are ignored.
        If ((e.RowIndex = -1) OrElse (e.ColumnIndex = -1)) Then Exit Sub

        Dim Current_Index As String = tgvSearch.Columns(e.ColumnIndex).Name
        Select Case Current_Index
            Case tgvSearch.Columns("ColCopy").Name
                Copy()

        End Select
    End Sub



    ''' <summary>
    ''' Sizes the tab control to the page shown: TableLayoutPanel1 plus 28, or txtAdvance's bottom
    ''' plus 32. The row insert and delete handlers call it directly after changing rows.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged

        If TabControl1.SelectedTab Is TabPage1 Then
            TabControl1.Height = TableLayoutPanel1.Height + 28
        Else
            TabControl1.Height = txtAdvance.Bottom + 32
        End If

    End Sub

    ''' <summary>
    ''' The clicked delete box gives the row: every control in it is disposed, then each control
    ''' below moves up one row.
    ''' </summary>
    Private Sub ptbDel_Click(ByVal sender As Object, ByVal e As EventArgs)
        'http://stackoverflow.com/questions/2090486/removing-rows-from-tablelayoutpanel
        Dim position As TableLayoutPanelCellPosition = TableLayoutPanel3.GetCellPosition(sender)
        'remove controls from row
        TableLayoutPanel3.SuspendLayout()

        Dim ctrl As Control = Nothing

        ' Each cell of the row is expected to hold a control; disposing a child control also
        ' removes it from the panel.
        For col As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
            ctrl = TableLayoutPanel3.GetControlFromPosition(col, position.Row)
            ctrl.Dispose()
        Next

        'remove any rows bellow the clicked button
        For row As Integer = position.Row + 1 To TableLayoutPanel3.RowCount - 1
            ' Rows shift top-down, which works because each target row has just been emptied.
            For col As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
                ctrl = TableLayoutPanel3.GetControlFromPosition(col, row)
                TableLayoutPanel3.SetRow(ctrl, row - 1)
            Next
        Next

        ' With every row moved up, the last row is empty, so the last RowStyle is removed and
        ' RowCount drops by one; the clicked row's own style is not the one removed.
        TableLayoutPanel3.RowStyles.RemoveAt(TableLayoutPanel3.RowCount - 1)
        TableLayoutPanel3.RowCount -= 1

        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()

        ' The tab is refitted to the shorter panel.
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)

        ' With no CheckBox left, no condition row remains, so a fresh one is added at row 1,
        ' keeping at least one row.
        If (TableLayoutPanel3.Controls.Cast(Of Control).Any(Function(c) TypeOf c Is CheckBox) = False) Then
            ptbIns_Click(Nothing, New EventArgs)
        End If


    End Sub

    ''' <summary>
    ''' Inserts a condition row below the row whose insert box was clicked, or at row 1 when called
    ''' without a sender.
    ''' </summary>
    Private Sub ptbIns_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Here we have to detect the maximum control counter in the table. 
        Dim counter As String = "01"
        Dim IdxInsert As Integer = 1
        Dim listCheckBox As IEnumerable(Of Control)
        listCheckBox = TableLayoutPanel3.Controls.Cast(Of Control). _
        Where(Function(c) TypeOf c Is CheckBox)

        If (listCheckBox.Count > 0) Then
            ' The new row number is the highest CheckBox name after chkNot, plus one, padded to
            ' two digits: chkNot01 and chkNot03 give "04".
            counter = (CInt(listCheckBox.Max(Function(c) c.Name).Replace("chkNot", "")) + 1).ToString("00")
        End If

        If sender IsNot Nothing Then
            IdxInsert = TableLayoutPanel3.GetCellPosition(sender).Row + 1
        End If

        TableLayoutPanel3.SuspendLayout()

        ' RowCount grows first and the style goes in at the new index, so styles line up with rows
        ' after the shift.
        TableLayoutPanel3.RowCount += 1
        TableLayoutPanel3.RowStyles.Insert(IdxInsert, New RowStyle(SizeType.AutoSize))
        Dim ctrl As Control = Nothing

        ' Place the other controls below (Algorithm lifted from above)
        For row = TableLayoutPanel3.RowCount - 2 To IdxInsert Step -1
            For col = 0 To TableLayoutPanel3.ColumnCount - 1
                ctrl = TableLayoutPanel3.GetControlFromPosition(col, row)
                TableLayoutPanel3.SetRow(ctrl, row + 1)
            Next
        Next

        ' AdvancedControl builds one row's boxes from the counter; dbValue later finds a row's
        ' sibling boxes by the last two characters of their names. Every box runs UpdateCommand on
        ' LostFocus, and clicking a box opens its menu.
        With New AdvancedControl(counter)
            TableLayoutPanel3.Controls.Add(.TextboxBoolean, 0, IdxInsert)
            AddHandler .TextboxBoolean.LostFocus, AddressOf UpdateCommand
            AddHandler .TextboxBoolean.Click, AddressOf ActionClick

            TableLayoutPanel3.Controls.Add(.CheckboxNot, 1, IdxInsert)
            AddHandler .CheckboxNot.CheckedChanged, AddressOf UpdateCommand

            TableLayoutPanel3.Controls.Add(.TextboxField, 2, IdxInsert)
            AddHandler .TextboxField.LostFocus, AddressOf UpdateCommand
            AddHandler .TextboxField.Click, AddressOf dbSearch

            TableLayoutPanel3.Controls.Add(.TextboxOperation, 3, IdxInsert)
            AddHandler .TextboxOperation.LostFocus, AddressOf UpdateCommand
            AddHandler .TextboxOperation.Click, AddressOf Operation

            TableLayoutPanel3.Controls.Add(.TextboxValue, 4, IdxInsert)
            AddHandler .TextboxValue.LostFocus, AddressOf UpdateCommand
            AddHandler .TextboxValue.Click, AddressOf dbValue

            TableLayoutPanel3.Controls.Add(.TextboxGroup, 5, IdxInsert)
            AddHandler .TextboxGroup.LostFocus, AddressOf UpdateCommand
            AddHandler .TextboxGroup.Click, AddressOf Grouping

            TableLayoutPanel3.Controls.Add(.PictureboxDel, 6, IdxInsert)
            ' The delete and insert boxes pass themselves as sender, which is how those handlers
            ' find their row.
            AddHandler .PictureboxDel.Click, AddressOf ptbDel_Click

            TableLayoutPanel3.Controls.Add(.PictureboxIns, 7, IdxInsert)
            AddHandler .PictureboxIns.Click, AddressOf ptbIns_Click
        End With

        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()

        ' The tab is refitted to the taller panel.
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)
    End Sub


#Region "Advanced search row menus"
    ''' <summary>
    ''' A condition row's box opens its menu below itself; the menu's Tag keeps the box the
    ''' ItemClicked handler writes into.
    ''' </summary>
    Private Sub ShowRowMenu(ByVal menu As ContextMenuStrip, ByVal sender As Object)
        Dim tb As TextBox = CType(sender, TextBox)
        menu.Tag = tb
        ' Location is relative to the parent, so adding the box height puts the menu's corner at
        ' the box's lower left.
        menu.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
    End Sub
    ''' <summary>
    ''' The four click handlers differ only in which menu they open for the clicked box.
    ''' </summary>
    Private Sub ActionClick(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsBoolean, sender)
    End Sub
    Private Sub dbSearch(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsField, sender)
    End Sub
    Private Sub Operation(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsOperation, sender)
    End Sub
    Private Sub Grouping(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsGroup, sender)
    End Sub
    ''' <summary>
    ''' The value box lists the branches or languages when its row's field is one of them; other
    ''' fields take a typed value. Null tests take no value.
    ''' </summary>
    Private Sub dbValue(ByVal sender As Object, ByVal e As EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        ' The last two characters of the box name are the row number that links it to its row's
        ' other boxes.
        Dim suffix As String = Microsoft.VisualBasic.Right(tb.Name, 2)
        Select Case TableLayoutPanel3.Controls("txtOperation" & suffix).Text
            Case "Is null", "Is not null"
                tb.Text = ""
                Exit Sub
        End Select
        ' The field box's Tag holds the chosen AdvSearchFrom value; it is Nothing until a field is
        ' picked, and then no list is built.
        Dim fieldTag As Object = TableLayoutPanel3.Controls("txtField" & suffix).Tag
        ' Items are cleared first, so a row never shows a list built for another row.
        cmsValue.Items.Clear()
        If fieldTag IsNot Nothing AndAlso CType(fieldTag, AdvSearchFrom) = AdvSearchFrom.Loc_Id Then
            ' Entries with id "0" are left out; each item shows the name and keeps the id in its
            ' Tag.
            cmsValue.Items.AddRange(listLocation.Where(Function(r) r.LocationID <> "0").Select(Function(r) New ToolStripMenuItem(r.LocationName) With {.Tag = r.LocationID}).ToArray())
        ElseIf fieldTag IsNot Nothing AndAlso CType(fieldTag, AdvSearchFrom) = AdvSearchFrom.Jnl_Language Then
            cmsValue.Items.AddRange(listLanguage.Where(Function(r) r.LangCode <> "0").Select(Function(r) New ToolStripMenuItem(r.LangName) With {.Tag = r.LangCode}).ToArray())
        End If
        ' When no list applies, the box is made editable so a value can be typed.
        If cmsValue.Items.Count > 0 Then
            ShowRowMenu(cmsValue, sender)
        Else
            tb.ReadOnly = False
        End If
    End Sub
#End Region

End Class
