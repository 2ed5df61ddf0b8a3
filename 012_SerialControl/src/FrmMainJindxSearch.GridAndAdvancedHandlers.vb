' Runs the search grid as an expandable tree and manages the rows of the advanced-search condition
' panel. A double click on a grid row reads the first character of its ColallId cell to choose the
' level. A "j" row opens its index detail. An expanded row (Colep true) collapses. Other rows
' query Oracle and insert child rows directly below themselves, or show child rows that were
' hidden. TableLayoutPanel3 holds one condition per row: ptbIns_Click and ptbDel_Click add and
' remove rows by shifting the controls beneath them, and each row's text boxes open their menus
' through ShowRowMenu. Both grid handlers work through the shared strSQL, Comm and reader fields
' rather than locals, so each query overwrites the previous one.
Imports SerialControl.SRLGlobalVar
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik

Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

#Region " Variable "


#End Region

#Region " Event Handles "

    Private Sub tgvSearch_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tgvSearch.CellDoubleClick
        Dim row As DataGridViewRow
        Dim flgEx As Boolean = True
        Dim strSrl As String, strIdx As String
        Dim strBindId As String = ""
        Dim intTotal As Integer = 0
        Dim indexParent As Integer
        ' Children are inserted starting just below the clicked row; every insert moves tmpRow
        ' down one, so the children keep the order the query returns them in.
        Dim tmpRow As Integer = e.RowIndex + 1
        Dim i As Integer
        Dim icon As Image
        Dim dbExe As New BelsaVik.Database.DbExecute
        ' This image fills the two image columns of inserted holding and checkin rows; index rows
        ' get the edit and delete images instead.
        icon = Me.createTransparentImage()

        ' Fill appends to a table that already exists, so the tables from an earlier expansion are
        ' dropped first; otherwise old rows would be inserted into the grid again.
        If DS.Tables.IndexOf("Checkin") <> -1 Then DS.Tables.Remove("Checkin")
        If DS.Tables.IndexOf("Index") <> -1 Then DS.Tables.Remove("Index")
        If DS.Tables.IndexOf("Index2") <> -1 Then DS.Tables.Remove("Index2")

        ' A header double click has RowIndex -1 and stops here, after the tables are already
        ' cleared.
        If e.RowIndex < 0 Then Exit Sub
        row = tgvSearch.Rows(e.RowIndex)

        ' The id's first character selects the handling, so the id must be non-empty; Substring(0,
        ' 1) throws on an empty string.
        Select Case row.Cells("ColallId").Value.ToString.Substring(0, 1)
            Case "j"

                ' When IsHandled returns True the double click does nothing further.
                If Not IsHandled(tgvSearch.CurrentRow.Cells("ColallId").Value) Then

                    strSQL = "select checkinid from lib_srljmarcindex "
                    strSQL &= "where jmarcid =:jmarcid"
                    dbExe.OpenConn()
                    Comm = New OracleCommand(strSQL, dbExe.Conn)
                    Comm.Parameters.Add(New OracleParameter("jmarcid", tgvSearch.CurrentRow.Cells("ColallId").Value.ToString))
                    ' Only the first matching index row is read, and its checkinid goes to
                    ' SetTpJDetial together with the jmarcid.
                    dr = Comm.ExecuteReader
                    dr.Read()
                    _Chk = dr("checkinid").ToString
                    dr.Close()
                    dbExe.CloseConn()
                    SetTpJDetial(tgvSearch.CurrentRow.Cells("ColallId").Value, _Chk, OpenBibMode.Edit)

                Else
                    Exit Sub
                End If
            Case Else
                ' Colep True marks a row as expanded, so this double click collapses it.
                If CBool(row.Cells("Colep").Value) = True Then
                    row.Cells("Colep").Value = False
                    ' Rows are scanned while their Collv is greater than the clicked row's, and
                    ' the first row at the same or a shallower level ends the scan. For example, a
                    ' clicked level "2" followed by "3", "3", "4", "2" processes three rows. The
                    ' comparison is on strings, which orders the single-digit levels 0 to 4 used
                    ' by the inserts.
                    For i = e.RowIndex + 1 To tgvSearch.Rows.Count - 1
                        ' The For bound is fixed when the loop starts, but removals shrink the
                        ' collection, so this check stops before indexing past the last row.
                        If i > tgvSearch.Rows.Count - 1 Then Exit For
                        If (row.Cells("Collv").Value.ToString < tgvSearch.Rows(i).Cells("Collv").Value.ToString) Then
                            ' Under a level-0 or holding row every deeper row is removed, as
                            ' expanding again inserts them anew. Under deeper levels, index rows
                            ' are removed and the others are only hidden, so case "e" can show
                            ' them again.
                            If row.Cells("Collv").Value.ToString = "0" OrElse row.Cells("Collv").Value.ToString = "1" Then
                                tgvSearch.Rows.RemoveAt(i)
                                ' After RemoveAt, the following row moves up into index i, so the
                                ' index steps back to examine it next.
                                i -= 1
                            Else
                                If tgvSearch.Rows(i).Cells("ColallId").Value.ToString.Substring(0, 1) = "j" Then
                                    tgvSearch.Rows.RemoveAt(i)
                                    i -= 1
                                Else
                                    tgvSearch.Rows(i).Visible = False
                                End If

                            End If
                        Else
                            Exit For
                        End If

                    Next i
                Else
                    ' The row is collapsed, so it is expanded according to its id prefix.
                    Select Case row.Cells("ColallId").Value.ToString.Substring(0, 1)

                        Case "b" 'Holding lv.6
                            Dim sHoldingID As String = ""
                            Dim sLocationName As String = ""
                            Dim sCount As String = ""
                            row.Cells("Colep").Value = True

                            ' Holdings of this record are listed, skipping any whose leader has
                            ' 'd' at position 6 (Oracle substr is 1-based). Each holding gets a
                            ' level-1 row whose id cell holds the bare holdingid.
                            strSQL = "select holdingid, locationinitial,locationinitial||' - '||locationnamethai locationname from lib_srlmarcholding a, lib_location b "
                            strSQL &= "where bibid =:bibid "
                            strSQL &= "and substr(leader,6,1)<>'d' and a.locationid=b.locationid"
                            dbExe.OpenConn()
                            Comm = New OracleCommand(strSQL, dbExe.Conn)
                            Comm.Parameters.Add(New OracleParameter("bibid", row.Cells("ColallId").Value.ToString()))
                            dr3 = Comm.ExecuteReader
                            While dr3.Read
                                sHoldingID = dr3("holdingid").ToString
                                sLocationName = dr3("locationname").ToString

                                ' For each holding, this counts index records attached to any of
                                ' its checkins. It runs on the same connection while dr3 is still
                                ' open.
                                strSQL = "select count(checkinid) as cnt "
                                strSQL &= " from lib_srljmarcindex where checkinid in "
                                strSQL &= "(select checkinid from lib_srlcheckin where holdingid = :holdingid)"

                                Comm = New OracleCommand(strSQL, dbExe.Conn)
                                Comm.Parameters.Add(New OracleParameter("holdingid", sHoldingID))
                                dr1 = Comm.ExecuteReader
                                ' The count query returns a single row; the loop keeps its value
                                ' in sCount.
                                While dr1.Read
                                    sCount = dr1("cnt").ToString
                                End While
                                dr1.Close()
                                tgvSearch.Rows.Insert(tmpRow, "", "- สถานที่จัดเก็บ : " & sLocationName & " (" & sHoldingID & ")", sCount, "", "", "", sHoldingID, "", icon, icon, False, 1)
                                tmpRow += 1
                            End While
                            dr3.Close()
                            If dr1 IsNot Nothing Then dr1.Close()
                            dbExe.CloseConn()

                        ' Loads the holding's checkins with their index counts, excluding the
                        ' listed checkstatus and issuetype values. The bind grouping below expects
                        ' checkins with the same bindid to arrive next to one another in this
                        ' order.
                        Case "h"
                            row.Cells("Colep").Value = True
                            strSQL = "select enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, chrolev1, chrolev2, chrolev3, chrolev4, "
                            strSQL &= "subfield, a.checkinid, idxfinishstatus, count(c.checkinid) as cnt, issuetype, orderno, bindid, checkstatus "
                            strSQL &= "from (lib_srlcheckin a left outer join lib_srljmarcindex c on a.checkinid=c.checkinid), lib_srltaglist b "
                            strSQL &= "where a.holdingid=:holdingid "
                            strSQL &= "and linenumber=tagline and a.holdingid=b.holdingid and checkstatus not in(28,30,31,49) and issuetype <> 58 "
                            strSQL &= "group by enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, subfield, "
                            strSQL &= "a.checkinid, idxfinishstatus, issuetype, orderno, bindid, checkstatus, chrolev1, chrolev2, chrolev3, chrolev4 "
                            strSQL &= "order by orderno, a.checkinid"
                            dbExe.OpenConn()
                            DA = New OracleDataAdapter(strSQL, dbExe.Conn)
                            DA.SelectCommand.Parameters.Add(New OracleParameter("holdingid", row.Cells("ColallId").Value.ToString()))
                            DA.Fill(DS, "Checkin")
                            dbExe.CloseConn()

                            ' dsVerify is renewed before the call, and its SubFields table is read
                            ' right after it.
                            dsVerify = New DataSet
                            Fc.SearchSubfields("008", row.Cells("ColallId").Value.ToString(), SRLFunction.MarcType.Holding)
                            dtsub = dsVerify.Tables("SubFields")

                            ' Lang is taken from characters 22 to 24 (zero-based) of the first
                            ' row's subfield and is passed to every chronology label below. This
                            ' requires at least one row and 25 characters.
                            Dim rows As DataRow = dtsub.Rows(0)
                            Lang = rows("subfield").ToString.Substring(22, 3)
                            rows = Nothing

                            ' Each checkin's caption is built from the pattern in its subfield
                            ' text, where each code follows ChrW(31). Codes a to f each append
                            ' their SplitSubF piece, a space, the matching enumlev value and ", ".
                            ' Then l, k, j and i, in that order, append ChangeDisplay of chrolev4
                            ' down to chrolev1.
                            For Each r As DataRow In DS.Tables("Checkin").Rows
                                strSrl = ""
                                strIdx = r("subfield").ToString()
                                'ex \u001Fiจำนวน\u001Fjเลม\u001Flทั้งหมด
                                If strIdx.IndexOf(ChrW(31) & "a") <> -1 Then strSrl &= Fc.SplitSubF(strIdx, "a", 2) & " " & r("enumlev1").ToString & ", "
                                If strIdx.IndexOf(ChrW(31) & "b") <> -1 Then strSrl &= Fc.SplitSubF(strIdx, "b", 2) & " " & r("enumlev2").ToString & ", "
                                If strIdx.IndexOf(ChrW(31) & "c") <> -1 Then strSrl &= Fc.SplitSubF(strIdx, "c", 2) & " " & r("enumlev3").ToString & ", "
                                If strIdx.IndexOf(ChrW(31) & "d") <> -1 Then strSrl &= Fc.SplitSubF(strIdx, "d", 2) & " " & r("enumlev4").ToString & ", "
                                If strIdx.IndexOf(ChrW(31) & "e") <> -1 Then strSrl &= Fc.SplitSubF(strIdx, "e", 2) & " " & r("enumlev5").ToString & ", "
                                If strIdx.IndexOf(ChrW(31) & "f") <> -1 Then strSrl &= Fc.SplitSubF(strIdx, "f", 2) & " " & r("enumlev6").ToString & ", "

                                If strIdx.IndexOf(ChrW(31) & "l") <> -1 Then
                                    strSrl &= Fc.ChangeDisplay(r("chrolev4").ToString, Fc.SplitSubF(strIdx, "l", 2), Lang) & " "
                                End If
                                If strIdx.IndexOf(ChrW(31) & "k") <> -1 Then
                                    strSrl &= Fc.ChangeDisplay(r("chrolev3").ToString, Fc.SplitSubF(strIdx, "k", 2), Lang) & " "
                                End If
                                If strIdx.IndexOf(ChrW(31) & "j") <> -1 Then
                                    strSrl &= Fc.ChangeDisplay(r("chrolev2").ToString, Fc.SplitSubF(strIdx, "j", 2), Lang) & " "
                                End If
                                If strIdx.IndexOf(ChrW(31) & "i") <> -1 Then
                                    strSrl &= Fc.ChangeDisplay(r("chrolev1").ToString, Fc.SplitSubF(strIdx, "i", 2), Lang) & " "
                                End If
                                strSrl = Fc.subSymbol(strSrl)

                                ' Checkins with issuetype 53 get " (Supplement)" appended to the
                                ' caption.
                                If r("issuetype").ToString = "53" Then strSrl &= " (Supplement)"
                                ' A checkin with no bindid becomes one visible level-2 row whose
                                ' id is "c" plus its checkinid.
                                If r("bindid").ToString = "" Then
                                    tgvSearch.Rows.Insert(tmpRow, "", "   " & strSrl, r("Cnt").ToString, "", "", "", "c" & r("checkinid").ToString, "", icon, icon, False, 2)
                                    tmpRow += 1
                                Else
                                    ' The first checkin of a new bindid adds a visible level-2
                                    ' parent and a hidden level-3 copy of itself. indexParent
                                    ' remembers the parent's position, and intTotal restarts from
                                    ' this checkin's count.
                                    If strBindId <> r("bindid").ToString Then
                                        strBindId = r("bindid").ToString
                                        'Insert "เล่มเดียวกัน/ปึกเดียวกัน ใช้ element ของชุดแรก
                                        intTotal = 0
                                        indexParent = tmpRow
                                        tgvSearch.Rows.Insert(tmpRow, "", "   " & strSrl, r("Cnt").ToString, "", "", "", "c" & r("checkinid").ToString, "", icon, icon, False, 2)
                                        tmpRow += 1
                                        tgvSearch.Rows.Insert(tmpRow, "", "-- " & strSrl, r("Cnt").ToString, "", "", "", "c" & r("checkinid").ToString, "", icon, icon, False, 3)
                                        tgvSearch.Rows(tmpRow).Visible = False
                                        tmpRow += 1
                                        intTotal = intTotal + CInt(r("Cnt"))
                                    Else
                                        ' An issuetype 50 checkin in the group rewrites the parent
                                        ' row: its caption, the group total so far, and an id of
                                        ' "e" plus its checkinid, so the next double click reaches
                                        ' case "e". For example, counts 2 and 3 followed by the 50
                                        ' row set the parent's count to 5.
                                        If r("issuetype").ToString = "50" Then
                                            tgvSearch.Rows(indexParent).Cells("ColKey").Value = strSrl
                                            tgvSearch.Rows(indexParent).Cells("Colcnt").Value = intTotal
                                            tgvSearch.Rows(indexParent).Cells("ColallId").Value = "e" & r("checkinid").ToString
                                        ElseIf r("checkstatus").ToString = "46" And r("issuetype").ToString = "26" Then
                                            tgvSearch.Rows.Insert(tmpRow, "", "  " & strSrl, r("Cnt").ToString, "", "", "", "c" & r("checkinid").ToString, "", icon, icon, False, 2)
                                            tmpRow += 1
                                        Else
                                            ' Any other checkin of the group becomes a hidden
                                            ' level-3 row, and its count adds to intTotal.
                                            tgvSearch.Rows.Insert(tmpRow, "", "-- " & strSrl, r("Cnt").ToString, "", "", "", "c" & r("checkinid").ToString, "", icon, icon, False, 3)
                                            tgvSearch.Rows(tmpRow).Visible = False
                                            tmpRow += 1
                                            intTotal = intTotal + CInt(r("Cnt"))
                                        End If
                                    End If
                                End If
                            Next r

                        ' Shows the hidden rows directly below until the first visible one.
                        ' Collapsing at level 2 or deeper only hides non-index rows, so this
                        ' brings them back; flgEx serves as the stop flag.
                        Case "e"
                            row.Cells("Colep").Value = True
                            For i = e.RowIndex + 1 To tgvSearch.Rows.Count - 1
                                flgEx = tgvSearch.Rows(i).Visible
                                If flgEx = True Then
                                    Exit For
                                Else
                                    tgvSearch.Rows(i).Visible = True
                                End If
                            Next i

                        Case "c"
                            Select Case row.Cells("Colcnt").Value.ToString()
                                ' A count of "0" means the checkin has no index yet. AddIdx runs
                                ' instead of an expansion, and Colep stays False.
                                Case "0"
                                    Call AddIdx()
                                Case Else
                                    row.Cells("Colep").Value = True
                                    ' Dropping the "c" prefix leaves the checkinid used as the
                                    ' query parameter.
                                    strIdx = row.Cells("ColallId").Value.ToString.Substring(1)
                                    strSQL = "select title, a.jmarcid "
                                    strSQL &= "from lib_srljfilter a, lib_srljmarcindex b "
                                    strSQL &= "where a.jmarcid=b.jmarcid and checkinid=:checkinid "
                                    strSQL &= "order by title"
                                    dbExe.OpenConn()
                                    DA = New OracleDataAdapter(strSQL, dbExe.Conn)
                                    DA.SelectCommand.Parameters.Add(New OracleParameter("checkinid", strIdx))
                                    DA.Fill(DS, "Index")
                                    dbExe.CloseConn()
                                    For Each drs As DataRow In DS.Tables("Index").Rows
                                        ' Index rows are level 4, carry the jmarcid as their id,
                                        ' and get the edit and delete images; the True value goes
                                        ' in the column the trailing remark names.
                                        tgvSearch.Rows.Insert(tmpRow, "", "  ----" & drs("title").ToString(), "", "", "", "", drs("jmarcid").ToString(), "", My.Resources.GridEdit16, My.Resources.GridDelete16, True, 4) 'idxfinishstatus
                                        tmpRow += 1
                                    Next drs
                            End Select

                        Case "a"
                            row.Cells("Colep").Value = True
                            ' Above 999 entries the ids are looked up through lib_pjsubject by
                            ' indexid, one title query per jmarcid on the still-open dr4
                            ' connection. Otherwise the ids are read from the row's own id cell.
                            If CInt(tgvSearch.CurrentRow.Cells("Colcnt").Value.ToString) > 999 Then
                                Dim _indexid As String = row.Cells("ColIndexID").Value.ToString
                                Dim _jmarcid As String = ""
                                Dim _title As String = ""

                                '################### DataGridView #######################
                                strSQL = "select pj.Jmarcid from lib_pjsubject pj,lib_srljmarcindex b "
                                strSQL &= "where indexid=:indexid "
                                strSQL &= "and pj.jmarcid = b.jmarcid and b.checkinid is not null"

                                dbExe.OpenConn()
                                Comm = New OracleCommand(strSQL, dbExe.Conn)
                                Comm.Parameters.Add(New OracleParameter("indexid", _indexid))
                                dr4 = Comm.ExecuteReader
                                While dr4.Read
                                    _jmarcid = dr4("JMARCID").ToString

                                    strSQL = "select title, a.jmarcid "
                                    strSQL &= "from lib_srljfilter a, lib_srljmarcindex b "
                                    strSQL &= "where a.jmarcid = :jmarcid And a.jmarcid = b.jmarcid "
                                    strSQL &= "order by substr(title,1,300)"

                                    Comm = New OracleCommand(strSQL, dbExe.Conn)
                                    Comm.Parameters.Add(New OracleParameter("jmarcid", _jmarcid))
                                    dr5 = Comm.ExecuteReader
                                    While dr5.Read
                                        _title = dr5("title").ToString
                                    End While
                                    dr5.Close()
                                    ' _title holds the last title read for this jmarcid, or the
                                    ' previous one's title if the query returned nothing.
                                    tgvSearch.Rows.Insert(tmpRow, "", "  ----" & _title, "", "", "", "", _jmarcid, "", My.Resources.GridEdit16, My.Resources.GridDelete16, True, 4) 'idxfinishstatus
                                    tmpRow += 1
                                End While
                                dr4.Close()
                                If dr5 IsNot Nothing Then dr5.Close()
                                dbExe.CloseConn()
                            Else
                                '################### Dataset #######################
                                Dim idxItems() As String = CStr(tgvSearch.CurrentRow.Cells("ColallId").Value).Replace("j", vbNullChar & "j").Split(CChar(vbNullChar))
                                strIdx = ""
                                ' One placeholder per item is built, so the list above gives
                                ' ":p0,:p1,:p2". The ids are bound as parameters instead of being
                                ' written into the SQL text.
                                For i = 0 To idxItems.Length - 1
                                    If i > 0 Then strIdx &= ","
                                    strIdx &= ":p" & i
                                Next i

                                strSQL = "select title, a.jmarcid "
                                strSQL &= "from lib_srljfilter a, lib_srljmarcindex b "
                                strSQL &= "where a.jmarcid in(" & strIdx & ") and a.jmarcid=b.jmarcid "
                                strSQL &= "order by substr(title,1,300)"
                                dbExe.OpenConn()
                                DA = New OracleDataAdapter(strSQL, dbExe.Conn)
                                For i = 0 To idxItems.Length - 1
                                    DA.SelectCommand.Parameters.Add(New OracleParameter("p" & i, idxItems(i)))
                                Next i
                                DA.Fill(DS, "Index2")
                                dbExe.CloseConn()

                                For Each drs As DataRow In DS.Tables("Index2").Rows
                                    tgvSearch.Rows.Insert(tmpRow, "", "  ----" & drs("title").ToString(), "", "", "", "", drs("jmarcid").ToString(), "", My.Resources.GridEdit16, My.Resources.GridDelete16, True, 4) 'idxfinishstatus
                                    tmpRow += 1
                                Next drs
                            End If
                    End Select
                End If
        End Select
        row = Nothing
    End Sub

    Private Sub tgvSearch_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tgvSearch.CellClick
        ' No current row means there is nothing to act on.
        If tgvSearch.CurrentRow Is Nothing Then Exit Sub
        Dim strId As String = ""
        Dim dbExe As New BelsaVik.Database.DbExecute

        ' CStr gives an empty string for an empty cell, so rows with no id are skipped.
        If CStr(tgvSearch.CurrentRow.Cells("ColallId").Value) <> "" Then
            strId = CStr(tgvSearch.CurrentRow.Cells("ColallId").Value)
            Select Case strId.Substring(0, 1)
                Case "j"
                    strSQL = "select checkinid from lib_srljmarcindex "
                    strSQL &= "where jmarcid =:jmarcid"
                    dbExe.OpenConn()
                    Comm = New OracleCommand(strSQL, dbExe.Conn)
                    Comm.Parameters.Add(New OracleParameter("jmarcid", strId))
                    ' The reader stays open while SetTpJDetial or DelIndex runs and is closed
                    ' after the Select. Reading checkinid expects a matching index row.
                    dr = Comm.ExecuteReader
                    dr.Read()
                    _Chk = dr("checkinid").ToString
                    ' ColumnIndex -1 (the row header) is excluded. Only the ColEdit and ColDel
                    ' columns act, compared by column name.
                    If Not IsHandled(strId) AndAlso e.ColumnIndex >= 0 Then
                        Select Case tgvSearch.Columns(e.ColumnIndex).Name
                            Case tgvSearch.Columns("ColEdit").Name
                                SetTpJDetial(strId, _Chk, OpenBibMode.Edit)
                            Case tgvSearch.Columns("ColDel").Name
                                DelIndex(strId)
                        End Select
                    End If
            End Select
        End If
        ' Runs for every click, including rows whose id is not an index id.
        If dr IsNot Nothing Then dr.Close()
        dbExe.CloseConn()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The tab control's height follows its content: the first page fits TableLayoutPanel1 plus
        ' 28, and any other page reaches 32 below txtAdvance. The row handlers call this again
        ' after the condition panel grows or shrinks.
        If TabControl1.SelectedTab Is TabPage1 Then
            TabControl1.Height = TableLayoutPanel1.Height + 28
        Else
            TabControl1.Height = Me.txtAdvance.Bottom + 32
        End If
    End Sub

    Private Sub ptbDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The clicked picture box's cell position gives the condition row to remove.
        Dim clickedCellPosition As TableLayoutPanelCellPosition = _
            TableLayoutPanel3.GetCellPosition(DirectCast(sender, Control))

        ' Layout is suspended so that disposing controls and moving rows cause one layout pass at
        ' the end.
        TableLayoutPanel3.SuspendLayout()
        Dim positionedControl As Control = Nothing
        For column As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
            positionedControl = _
                TableLayoutPanel3.GetControlFromPosition(column, clickedCellPosition.Row)
            ' Disposing a control also removes it from the panel, which empties every cell of the
            ' row.
            positionedControl.Dispose()
        Next column
        ' Every control in the rows below moves up by one to close the gap. Then the last row
        ' style and row are dropped, since the last row is now the empty one.
        For row As Integer = clickedCellPosition.Row + 1 To TableLayoutPanel3.RowCount - 1
            For column As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
                positionedControl = _
                    TableLayoutPanel3.GetControlFromPosition(column, row)
                TableLayoutPanel3.SetRow(positionedControl, row - 1)
            Next column
        Next row
        TableLayoutPanel3.RowStyles.RemoveAt(TableLayoutPanel3.RowCount - 1)
        TableLayoutPanel3.RowCount -= 1
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)

        ' Every condition row holds a CheckBox. When none remain, a fresh row is added so the
        ' panel is never left without a condition.
        If (From c As Control In TableLayoutPanel3.Controls Where TypeOf (c) Is CheckBox).Any = False Then
            ptbIns_Click(Nothing, New EventArgs)
        End If
    End Sub

    Private Sub ptbIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new row gets suffix "01" at row 1 unless other rows or a clicked row say otherwise.
        Dim _sInd As String, _index As Integer = 1
        _sInd = "01"

        Dim maxIndex As IEnumerable(Of Control) = (From c As Control In TableLayoutPanel3.Controls Where TypeOf (c) Is CheckBox)

        If maxIndex.Count > 0 Then
            ' Max compares names as strings, and the number after "chkNot" plus one becomes the
            ' new suffix. For example, chkNot01 and chkNot03 give "04".
            _sInd = maxIndex.Max(Function(c As Control) c.Name)
            _sInd = (CInt(_sInd.Replace("chkNot", "")) + 1).ToString("00")
        End If

        ' When called with no sender, as from ptbDel_Click, the row goes to index 1. Otherwise it
        ' goes just below the clicked row.
        If sender IsNot Nothing Then
            _index = TableLayoutPanel3.GetCellPosition(DirectCast(sender, Control)).Row + 1
        End If

        TableLayoutPanel3.SuspendLayout()
        ' A row is added and the rows from the old last one down to _index shift down by one.
        ' Working bottom-up means each control moves into a cell that has already been emptied, so
        ' GetControlFromPosition never picks up a control that was just moved.
        TableLayoutPanel3.RowCount += 1
        TableLayoutPanel3.RowStyles.Insert(_index, New RowStyle(SizeType.AutoSize))
        Dim positionedControl As Control = Nothing
        For row As Integer = TableLayoutPanel3.RowCount - 2 To _index Step -1
            For column As Integer = 0 To TableLayoutPanel3.ColumnCount - 1
                positionedControl = TableLayoutPanel3.GetControlFromPosition(column, row)
                TableLayoutPanel3.SetRow(positionedControl, row + 1)
            Next column
        Next row


        ' The new row's controls fill columns 0 to 7. LostFocus on each box and CheckedChanged on
        ' the check box call UpdateCommand, and Click opens the matching menu. The row's picture
        ' boxes wire back to these same two handlers, so any row can add or remove rows.
        Dim newAdvancedControl As New AdvancedControl(_sInd)

        TableLayoutPanel3.Controls.Add(newAdvancedControl.TextboxBoolean, 0, _index)
        AddHandler newAdvancedControl.TextboxBoolean.LostFocus, New EventHandler(AddressOf UpdateCommand)
        AddHandler newAdvancedControl.TextboxBoolean.Click, New EventHandler(AddressOf SetTextBoolean)
        TableLayoutPanel3.Controls.Add(newAdvancedControl.CheckboxNot, 1, _index)
        AddHandler newAdvancedControl.CheckboxNot.CheckedChanged, New EventHandler(AddressOf UpdateCommand)
        TableLayoutPanel3.Controls.Add(newAdvancedControl.TextboxField, 2, _index)
        AddHandler newAdvancedControl.TextboxField.LostFocus, New EventHandler(AddressOf UpdateCommand)
        AddHandler newAdvancedControl.TextboxField.Click, New EventHandler(AddressOf SetTextField)
        TableLayoutPanel3.Controls.Add(newAdvancedControl.TextboxOperation, 3, _index)
        AddHandler newAdvancedControl.TextboxOperation.LostFocus, New EventHandler(AddressOf UpdateCommand)
        AddHandler newAdvancedControl.TextboxOperation.Click, New EventHandler(AddressOf SetTextOperation)
        TableLayoutPanel3.Controls.Add(newAdvancedControl.TextboxValue, 4, _index)
        AddHandler newAdvancedControl.TextboxValue.LostFocus, New EventHandler(AddressOf UpdateCommand)
        AddHandler newAdvancedControl.TextboxValue.Click, New EventHandler(AddressOf SetTextValue)
        TableLayoutPanel3.Controls.Add(newAdvancedControl.TextboxGroup, 5, _index)
        AddHandler newAdvancedControl.TextboxGroup.LostFocus, New EventHandler(AddressOf UpdateCommand)
        AddHandler newAdvancedControl.TextboxGroup.Click, New EventHandler(AddressOf SetTextGroup)


        TableLayoutPanel3.Controls.Add(newAdvancedControl.PictureboxDel, 6, _index)
        AddHandler newAdvancedControl.PictureboxDel.Click, New EventHandler(AddressOf ptbDel_Click)
        TableLayoutPanel3.Controls.Add(newAdvancedControl.PictureboxIns, 7, _index)
        AddHandler newAdvancedControl.PictureboxIns.Click, New EventHandler(AddressOf ptbIns_Click)

        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        ' Resizes the tab control for the taller panel.
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)
    End Sub

#End Region


#Region "Advanced search row menus"
    ''' <summary>
    ''' A condition row's box opens its menu below itself; the menu's Tag keeps the box the
    ''' ItemClicked handler writes into.
    ''' </summary>
    Private Sub ShowRowMenu(ByVal menu As ContextMenuStrip, ByVal sender As Object)
        ' The sender must be a TextBox; CType throws for any other control.
        Dim tb As TextBox = CType(sender, TextBox)
        menu.Tag = tb
        menu.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
    End Sub
    Private Sub SetTextBoolean(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsBoolean, sender)
    End Sub
    Private Sub SetTextField(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsField, sender)
    End Sub
    Private Sub SetTextOperation(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsOperation, sender)
    End Sub
    Private Sub SetTextGroup(ByVal sender As Object, ByVal e As EventArgs)
        ShowRowMenu(cmsGroup, sender)
    End Sub
    ''' <summary>
    ''' The value box lists the branches or languages when its row's field is one of them; other
    ''' fields take a typed value. Null tests take no value.
    ''' </summary>
    Private Sub SetTextValue(ByVal sender As Object, ByVal e As EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        ' The last two characters of the box name are the row suffix. For example, txtValue04
        ' gives "04", which finds txtOperation04 and txtField04 in the same row.
        Dim suffix As String = Microsoft.VisualBasic.Right(tb.Name, 2)
        Select Case TableLayoutPanel3.Controls("txtOperation" & suffix).Text
            Case "Is null", "Is not null"
                tb.Text = ""
                Exit Sub
        End Select
        ' The field box's Tag holds an AdvSearchFrom value when a field is chosen; Nothing means
        ' no list applies.
        Dim fieldTag As Object = TableLayoutPanel3.Controls("txtField" & suffix).Tag
        cmsValue.Items.Clear()
        If fieldTag IsNot Nothing AndAlso CType(fieldTag, AdvSearchFrom) = AdvSearchFrom.BRANCH_ID Then
            ' Entries whose id is "0" are left out, and each menu item's Tag keeps the id while
            ' its text shows the name.
            cmsValue.Items.AddRange(listLocation.Where(Function(r) r.LocationID <> "0").Select(Function(r) New ToolStripMenuItem(r.LocationName) With {.Tag = r.LocationID}).ToArray())
        ElseIf fieldTag IsNot Nothing AndAlso CType(fieldTag, AdvSearchFrom) = AdvSearchFrom.LANGCODE Then
            cmsValue.Items.AddRange(listLanguage.Where(Function(r) r.LangCode <> "0").Select(Function(r) New ToolStripMenuItem(r.LangName) With {.Tag = r.LangCode}).ToArray())
        End If
        If cmsValue.Items.Count > 0 Then
            ShowRowMenu(cmsValue, sender)
        Else
            ' With no list to choose from, the box becomes editable so a value can be typed.
            tb.ReadOnly = False
        End If
    End Sub
#End Region

End Class
