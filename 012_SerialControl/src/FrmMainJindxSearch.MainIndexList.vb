' Fills the main grid with one page of received serial check-in records (check status 29) that
' still await article indexing, and lets the user open the article-entry form or cancel indexing
' for an issue. loadMainIndex builds a ROWNUM-paged Oracle query, then for each row runs further
' lookups on one shared connection to build the issue caption, status text, bib id and ISBN/ISSN.
' It then runs a count query with the same filter to set the tab caption and pager buttons.
' Changing the location filter and both cancel paths reload the page stored in pageNo1, so the
' page query and the count query must keep identical WHERE clauses.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik._inheritForm
Imports BelsaVik.Database

Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

    ''' <summary>
    ''' Loads page number page into dgvMainIndex and updates the pager; the page is saved in pageNo1
    ''' so later reloads return to it.
    ''' </summary>
    Public Sub loadMainIndex(page As Integer)
        Dim countMain As Integer = 0
        Dim pageSize As Integer
        Dim TitleCast As String = ""
        Dim strSubf As String = ""
        pageNo1 = page
        ' An empty page-size box falls back to 15 rows; any other text is converted implicitly to
        ' Integer.
        If tscPage1.Text = "" Then
            pageSize = 15
        Else
            pageSize = tscPage1.Text
        End If
        dgvMainIndex.Rows.Clear()
        ' The inner query orders rows, the middle one numbers them with ROWNUM, and the outer one
        ' keeps a range. Column 0 of each result row is therefore rnum and column 1 is title,
        ' which row(1) relies on below.
        strSQL = "select * from (select rownum rnum, a.* from "
        strSQL &= "( "
        strSQL &= "select  a.title,b.*, d.srlstsdesc "
        strSQL &= "from lib_bibinfo a,lib_srlcheckin b,lib_srlmarcholding c,lib_srlstatus d "
        strSQL &= "where b.holdingid = c.holdingid  and a.bibid =c.bibid and b.checkstatus = 29 and b.idxfinishstatus = d.srlstsid "
        ' Index 0 of the location combo means no location filter; any other choice restricts the
        ' holding's locationid to the selected value.
        If tscLocationfilter.SelectedIndex <> 0 Then
            strSQL &= "and c.locationid = '" & tscLocationfilter.ComboBox.SelectedValue.ToString & "' "
        End If
        ' Oracle substr is 1-based, so this drops rows whose leader has 'd' as its sixth
        ' character; undated receipts are also left out.
        strSQL &= "and b.idxfinishstatus not in (45,56) and b.issuetype <> 58 " & _
        " and  substr(leader,6,1)<>'d' and b.receivedate is not null order by b.receivedate, a.title, b.checkinid " 'issuetype <>58 ไม่เอาแหล่งข้อมูล Profile
        strSQL &= ") a "
        ' For page 3 with pageSize 15 this keeps rnum 31 through 45.
        strSQL &= ") where rnum between " & ((pageNo1 - 1) * pageSize + 1) & " and " & (pageNo1 * pageSize)
        Dim db = New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim sQuestion As String = Nothing
        ' A Nothing table with an error text shows the error and stops; the message code combines
        ' "05", formID and "1.1".
        If dt Is Nothing Then
            sQuestion = db.GetError
            If sQuestion <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & sQuestion, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If
        ' One connection is opened for all per-row lookups below and closed after the loop.
        db.OpenConn()
        For Each row As DataRow In dt.Rows
            TitleCast = ""
            ' The tag line stored with this check-in and holding gives the subfield string whose
            ' captions label the enumeration and chronology levels.
            strSQL = "select subfield from lib_srltaglist where linenumber=:tagline"
            strSQL &= " and holdingid =:holdingid"
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(New OracleParameter("tagline", row("tagline").ToString))
            Comm.Parameters.Add(New OracleParameter("holdingid", row("holdingid").ToString))
            dr = Comm.ExecuteReader
            dr.Read()
            strSubf = dr("subfield").ToString
            dr.Close()

            SRLGlobalVar.dsVerify = New DataSet
            ' The holding's 008 field is loaded into SRLGlobalVar.dsVerify, which is reset just
            ' before so only this holding's subfields are read.
            Fc.SearchSubfields("008", row("holdingid").ToString, SRLFunction.MarcType.Holding)
            dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
            With dtsub.Rows(0)
                ' The three characters starting at index 22 of the first 008 subfield become Lang,
                ' which ChangeDisplay uses for the chronology values.
                Lang = .Item("subfield").ToString.Substring(22, 3)
            End With
            ' Each subfield a to f present in the tag line adds its Fc.SplitSubF result and the
            ' matching enumlev1 to enumlev6 value. Only level 1 is followed by a comma, so with a
            ' and b present the text reads "<a> <enumlev1>, <b> <enumlev2> ".
            If strSubf.IndexOf(Chr(Constants.US) & "a") <> -1 Then TitleCast &= Fc.SplitSubF(strSubf, "a", 2) & " " & row("enumlev1").ToString & ", "
            If strSubf.IndexOf(Chr(Constants.US) & "b") <> -1 Then TitleCast &= Fc.SplitSubF(strSubf, "b", 2) & " " & row("enumlev2").ToString & " "
            If strSubf.IndexOf(Chr(Constants.US) & "c") <> -1 Then TitleCast &= Fc.SplitSubF(strSubf, "c", 2) & " " & row("enumlev3").ToString & " "
            If strSubf.IndexOf(Chr(Constants.US) & "d") <> -1 Then TitleCast &= Fc.SplitSubF(strSubf, "d", 2) & " " & row("enumlev4").ToString & " "
            If strSubf.IndexOf(Chr(Constants.US) & "e") <> -1 Then TitleCast &= Fc.SplitSubF(strSubf, "e", 2) & " " & row("enumlev5").ToString & " "
            If strSubf.IndexOf(Chr(Constants.US) & "f") <> -1 Then TitleCast &= Fc.SplitSubF(strSubf, "f", 2) & " " & row("enumlev6").ToString & " "

            ' Chronology parts go inside parentheses in reverse order, l down to i (chrolev4 to
            ' chrolev1); only subfield i adds the closing parenthesis.
            TitleCast = TitleCast & "("
            If strSubf.IndexOf(Chr(Constants.US) & "l") <> -1 Then TitleCast = TitleCast & Fc.ChangeDisplay(row("chrolev4").ToString, Fc.SplitSubF(strSubf, "l", 2), Lang) & " "
            If strSubf.IndexOf(Chr(Constants.US) & "k") <> -1 Then TitleCast = TitleCast & Fc.ChangeDisplay(row("chrolev3").ToString, Fc.SplitSubF(strSubf, "k", 2), Lang) & " "
            If strSubf.IndexOf(Chr(Constants.US) & "j") <> -1 Then TitleCast = TitleCast & Fc.ChangeDisplay(row("chrolev2").ToString, Fc.SplitSubF(strSubf, "j", 2), Lang) & " "
            If strSubf.IndexOf(Chr(Constants.US) & "i") <> -1 Then TitleCast = TitleCast & Fc.ChangeDisplay(row("chrolev1").ToString, Fc.SplitSubF(strSubf, "i", 2), Lang) & ")"
            TitleCast = Fc.subSymbol(TitleCast)

            ' Supplement issues get a suffix so they stand apart from regular issues in the list.
            If row("issuetype").ToString = "53" Then 'Supplement
                TitleCast = TitleCast & " (Supplement)"
            End If

            Dim ColTitle = row(1).ToString
            Dim ColUnit As String = row("idxfinishstatus").ToString
            Dim ColHoldlist As String = row("srlstsdesc").ToString
            Dim ColBiblist As String
            Dim ColChkid As String
            ' For status 44 the number of article index records already linked to this check-in is
            ' appended to the status text, for example "<status> (3)".
            If ColUnit = "44" Then
                strSQL = "select count(jmarcid) as count from lib_srljmarcindex "
                strSQL &= "where checkinid =:checkinid "
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add(New OracleParameter("checkinid", row("checkinid").ToString))
                dr = Comm.ExecuteReader
                dr.Read()
                ColChkid = dr("count").ToString
                ColHoldlist = ColHoldlist & " (" & ColChkid & ")"
            End If
            Dim ColISSN As String = ""
            ' The bib id is read back from the holding; only the first row is used.
            strSQL = "select bibid from lib_srlmarcholding where holdingid =:holdingid"
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(New OracleParameter("holdingid", row("holdingid").ToString))
            dr = Comm.ExecuteReader
            dr.Read()
            ColBiblist = dr("bibid").ToString
            dr.Close()
            ' The left outer join keeps the bib row even when it has no ISBN/ISSN, so isbnissn is
            ' then DBNull and ToString gives an empty cell. With several ISBN/ISSN rows only the
            ' first is shown.
            strSQL = "select isbnissn from (lib_bibinfo a left outer join lib_bibisbn b on a.bibid = b.bibid) "
            strSQL &= "where a.bibid =:bibid"
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(New OracleParameter("bibid", ColBiblist))
            dr1 = Comm.ExecuteReader
            dr1.Read()
            ColISSN = dr1("isbnissn").ToString
            dr1.Close()
            ' Column order matters: row number (filled later by RowPrePaint), title, issue
            ' caption, receive date, status, two action icons, then check-in id, holding id, bib
            ' id and ISSN, which the click handlers read by column name.
            dgvMainIndex.Rows.Add("", row("title").ToString, TitleCast, Format(CDate(Fc.dFormat(row("RECEIVEDATE").ToString)), "d MMM yyyy"), ColHoldlist, My.Resources.JournalIndex16, My.Resources.NotEntrance16, row("CHECKINID").ToString, row("holdingid").ToString, ColBiblist, ColISSN)
        Next

        db.CloseConn()
        ' The total uses the same joins and filters as the page query, without ordering or paging.
        strSQL = "select count(checkinid) "
        strSQL &= "from lib_bibinfo a,lib_srlcheckin b,lib_srlmarcholding c,lib_srlstatus d "
        strSQL &= "where b.holdingid = c.holdingid  and a.bibid =c.bibid and b.checkstatus = 29 and b.idxfinishstatus = d.srlstsid "
        If tscLocationfilter.SelectedIndex <> 0 Then
            strSQL &= "and c.locationid = '" & tscLocationfilter.ComboBox.SelectedValue.ToString & "' "
        End If
        strSQL &= "and b.idxfinishstatus not in (45,56) and b.issuetype <> 58 " & _
        " and substr(leader,6,1)<>'d' and b.receivedate is not null"
        countMain = db.ExecuteScalar(strSQL)
        ' The tab caption shows the total with thousand separators, for example 1234 becomes
        ' 1,234.
        tpList.Text = getMessage("รายการรอลงระเบียนดรรชนีบทความ") & " " & FormatNumber(countMain, 0).ToString & " ฉบับ"
        ' With 31 rows and a page size of 15 there are 3 pages; an empty result still reports 1
        ' page, so the pager never shows "/ 0".
        pageMax = Math.Ceiling(countMain / pageSize)
        If pageMax = 0 Then pageMax = 1
        tslTotalPage1.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage1.Text = pageNo1.ToString("#,##0")
        ' The page box is sized to match the total-pages label so both keep the same width.
        tstCurrentPage1.Width = tslTotalPage1.Width
        ' First/Previous are enabled only after page 1 and Next/Last only before the last page.
        tsbFirst1.Enabled = pageNo1 > 1
        tsbPrev1.Enabled = pageNo1 > 1
        tsbNext1.Enabled = pageNo1 < pageMax
        tsbLast1.Enabled = pageNo1 < pageMax
    End Sub

    Private Sub tscLocationfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscLocationfilter.SelectedIndexChanged
        loadMainIndex(pageNo1)
    End Sub

    Private Sub dgvMainIndex_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMainIndex.CellClick
        ' Clicks on header cells (index -1) are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        Select Case dgvMainIndex.Columns(e.ColumnIndex).Name
            Case dgvMainIndex.Columns("ColNew").Name 'เพิ่มบทความ
                ' The new-article form takes its values from the grid's columns for the clicked
                ' row and opens maximized inside the main MDI window.
                Dim form As New FrmAddArticles(dgvMainIndex.CurrentRow.Cells("ColTitle").Value, dgvMainIndex.CurrentRow.Cells("ColChkid").Value, dgvMainIndex.CurrentRow.Cells("ColBiblist").Value, dgvMainIndex.CurrentRow.Cells("ColHoldlist").Value, dgvMainIndex.CurrentRow.Cells("ColUnit").Value, dgvMainIndex.CurrentRow.Cells("ColISSN").Value, OpenBibMode.AddNew)
                form.MdiParent = PublicVar.MainForm
                form.WindowState = FormWindowState.Maximized
                form.Show()
            Case dgvMainIndex.Columns("ColCanCel").Name
                Dim strSubf As String = ""
                If Not dgvMainIndex.CurrentRow.Index = -1 Then 'ยกเลิก
                    strSubf = strSubf & getMessage("คุณต้องการยกเลิกการจัดทำบทความตั้งแต่ฉบับนี้ใช่หรือไม่ ?" & vbCrLf)
                    strSubf = strSubf & getMessage("- Yes หากต้องการยกเลิกตั้งแต่ฉบับนี้ " & vbCrLf)
                    strSubf = strSubf & getMessage("- No หากต้องการยกเลิกเฉพาะฉบับนี้")
                    ' Yes cancels this issue and later ones of the same holding, No cancels only
                    ' this issue, and Cancel changes nothing but still reloads the list.
                    Select Case MessageBox.Show(strSubf, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case System.Windows.Forms.DialogResult.Yes 'ยกเลิก
                            ' Issues of this holding from this issue's orderno onward move from
                            ' status 43 to 56 and, in the next update, from 44 to 45. Statuses 45
                            ' and 56 are excluded by loadMainIndex, so these issues leave the
                            ' list.
                            strSQL = "update lib_srlcheckin set idxfinishstatus=56 "
                            strSQL &= "where idxfinishstatus=43 and holdingid=:holdingid "
                            strSQL &= "and orderno>=(select orderno from lib_srlcheckin where checkinid=:checkinid)"
                            Dim db = New DbExecute
                            db.OpenConn()
                            Comm = New OracleCommand(strSQL, db.Conn)
                            ' The holding id is bound from the ColHoldlist cell and the check-in
                            ' id from ColChkid of the current row.
                            Comm.Parameters.Add(New OracleParameter("holdingid", Convert.ToString(dgvMainIndex.CurrentRow.Cells("ColHoldlist").Value)))
                            Comm.Parameters.Add(New OracleParameter("checkinid", Convert.ToString(dgvMainIndex.CurrentRow.Cells("ColChkid").Value)))
                            Comm.ExecuteNonQuery()
                            db.CloseConn()
                            strSQL = "update lib_srlcheckin set idxfinishstatus=45 "
                            strSQL &= "where idxfinishstatus=44 and holdingid=:holdingid "
                            strSQL &= "and orderno>=(select orderno from lib_srlcheckin where checkinid=:checkinid)"
                            db.OpenConn()
                            Comm = New OracleCommand(strSQL, db.Conn)
                            Comm.Parameters.Add(New OracleParameter("holdingid", Convert.ToString(dgvMainIndex.CurrentRow.Cells("ColHoldlist").Value)))
                            Comm.Parameters.Add(New OracleParameter("checkinid", Convert.ToString(dgvMainIndex.CurrentRow.Cells("ColChkid").Value)))
                            Comm.ExecuteNonQuery()
                            db.CloseConn()
                            MessageBox.Show(getMessage("ยกเลิกการจัดทำบทความเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                        Case System.Windows.Forms.DialogResult.No 'บางตัว
                            ' Only this check-in is set to 56, whatever its current status, which
                            ' removes it from the list.
                            strSQL = "update lib_srlcheckin set idxfinishstatus=56 "
                            strSQL &= "where checkinid =:checkinid"
                            Dim db = New DbExecute
                            db.OpenConn()
                            Comm = New OracleCommand(strSQL, db.Conn)
                            Comm.Parameters.Add(New OracleParameter("checkinid", Convert.ToString(dgvMainIndex.CurrentRow.Cells("ColChkid").Value)))
                            Comm.ExecuteNonQuery()
                            db.CloseConn()
                            MessageBox.Show(getMessage("ยกเลิกการจัดทำบทความเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                    End Select
                    ' Reloads the same page so the list reflects the updated statuses.
                    loadMainIndex(pageNo1)
                End If
        End Select
    End Sub

    Private Sub dgvMainIndex_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvMainIndex.RowPrePaint
        ' Column ColNolist shows the 1-based row position, so numbering starts at 1 on each page.
        ' The value is written only when it differs, so a row that is already numbered is not
        ' written again on each paint.
        If Not Equals(dgvMainIndex.Rows(e.RowIndex).Cells("ColNolist").Value, e.RowIndex + 1) Then dgvMainIndex.Rows(e.RowIndex).Cells("ColNolist").Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Clicking the content of the ColNew icon opens the same new-article form as CellClick, using
    ''' the current row's values.
    ''' </summary>
    Private Sub dgvMainIndex_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMainIndex.CellContentClick
        Select Case dgvMainIndex.Columns(e.ColumnIndex).Name
            Case dgvMainIndex.Columns("ColNew").Name 'เพิ่มบทความ
                Dim form As New FrmAddArticles(dgvMainIndex.CurrentRow.Cells("ColTitle").Value, dgvMainIndex.CurrentRow.Cells("ColChkid").Value, dgvMainIndex.CurrentRow.Cells("ColBiblist").Value, dgvMainIndex.CurrentRow.Cells("ColHoldlist").Value, dgvMainIndex.CurrentRow.Cells("ColUnit").Value, dgvMainIndex.CurrentRow.Cells("ColISSN").Value, OpenBibMode.AddNew)
                form.MdiParent = PublicVar.MainForm
                form.WindowState = FormWindowState.Maximized
                form.Show()
        End Select
    End Sub
End Class
