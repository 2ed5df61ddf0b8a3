' Lists serial issues that have claim history for the configured location in a paged grid, and
' raises a new claim letter for the issues the user ticks. loadSearch first counts the matching
' check-ins, then fetches one page using Oracle rownum. For each row it runs further lookups to
' build the issue label, claim count, latest claim date and print status. Createclaim reads the
' ticked grid rows, inserts one claim-list row per check-in under a single new claim ID, then
' opens the print form and reloads the same page through loadSearch. Both methods share form-level
' fields such as strSQL, Comm, the readers and pageNo2, so each query replaces the previous
' command text.
Option Explicit On
Imports BelsaVik.Library
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Partial Public NotInheritable Class FrmMainClaim
    Inherits BelsaVik._inheritForm
#Region "Declade"

#End Region

#Region "load from search"
    ''' <summary>
    ''' Rebuilds the grid for the given 1-based page, runs the count query and then the page query,
    ''' and finally updates the pager controls and the reprint button.
    ''' </summary>
    Sub loadSearch(page As Integer)
        Dim cnt As String
        Dim pagcount As Integer
        Dim Db As New DbExecute
        Dim strID, calimID, strName As String
        Dim strdt, StrStatusTitle As String
        Dim dt As DataTable
        Dim dw As DataRow
        Dim fcut As String
        Dim ISBNsum As String = ""
        Dim sdt, edt As String
        ' An empty page-size box falls back to 20 rows per page; any other text must convert to an
        ' integer or CInt throws.
        If tscPage2.Text = "" Then
            pagcount = 20
        Else
            pagcount = CInt(tscPage2.Text)
        End If
        ' pageNo2 is stored at form level so that Createclaim can reload the page the user is on.
        pageNo2 = page
        Me.dtgSearch.Rows.Clear()
        ' The dates are formatted as yyyyMMdd so they compare as plain strings against f.dateact,
        ' with both ends of the range inclusive.
        sdt = Format(dtpStdate.Value, "yyyyMMdd")
        edt = Format(dtpEddate.Value, "yyyyMMdd")
        If Not txtSearch.Text = "" Then
            ' With search text, the count is limited by title or by vendor contact plus Thai name,
            ' depending on cmbIndex; the text is lower-cased and single quotes are doubled.
            strSQL = "select count(checkinid) from (select  g.* from "
            strSQL &= "( "
            strSQL &= "select b.bibid,a.holdingid,a.checkinid "
            strSQL &= "from lib_srlclaimhistory f, lib_srlclaimlst e, lib_srlcheckin a, lib_srlmarcholding b,lib_acqvendor  c, "
            strSQL &= "(lib_bibinfo d left outer join lib_bibisbn h on d.bibid=h.bibid) "
            strSQL &= "where (f.dateact>='" & sdt & "' and f.dateact<='" & edt & "') "
            If cmbIndex.SelectedIndex = 0 Then
                strSQL &= "and lower(title) like '%" & LCase(txtSearch.Text.Replace("'", "''")) & "%' "
            Else
                strSQL &= "and lower(c.vdcontectperson ||'  '|| c.vdnameth) like '%" & LCase(txtSearch.Text.Replace("'", "''")) & "%' "
            End If
            strSQL &= "and a.checkstatus = '31' "
            ' The filter drops holdings whose sixth leader character (substr counts from 1) is
            ' 'd'.
            strSQL &= "and substr(b.leader,6,1)<>'d' "
            strSQL &= "and a.checkinid = e.checkinid and e.claimlstid = f.claimlstid "
            strSQL &= "and b.holdingid = a.holdingid and b.bibid =d.bibid "
            strSQL &= "and c.vdid =  b.vdid "
            strSQL &= "and b.locationid='" & LibConfig.LocationID & "' "
            strSQL &= "group by b.bibid,a.holdingid, a.checkinid, nvl(c.vdnameth, c.vdnameeng), c.vdcontectperson ||'  '|| c.vdnameth,"
            strSQL &= "a.enumlev1, a.enumlev2, a.enumlev3, a.chrolev1, a.chrolev2, a.chrolev3, d.title, a.tagline, a.issuetype, b.vdid, a.expectdate ,h.isbnissn "
            strSQL &= "order by c.vdcontectperson ||'  '|| c.vdnameth ,d.title,a.expectdate "
            strSQL &= ")g) "
        Else
            ' Without search text, the count query leaves out the text filter entirely, while the
            ' row query below still adds it, so an empty search becomes a like '%%' pattern.
            strSQL = "select count(checkinid) from (select  g.* from "
            strSQL &= "( "
            strSQL &= "select b.bibid,a.holdingid,a.checkinid "
            strSQL &= "from lib_srlclaimhistory f, lib_srlclaimlst e, lib_srlcheckin a, lib_srlmarcholding b,lib_acqvendor  c, "
            strSQL &= "(lib_bibinfo d left outer join lib_bibisbn h on d.bibid=h.bibid) "
            strSQL &= "where (f.dateact>='" & sdt & "' and f.dateact<='" & edt & "') "
            strSQL &= "and a.checkstatus = '31' "
            strSQL &= "and substr(b.leader,6,1)<>'d' "
            strSQL &= "and a.checkinid = e.checkinid and e.claimlstid = f.claimlstid "
            strSQL &= "and b.holdingid = a.holdingid and b.bibid =d.bibid "
            strSQL &= "and c.vdid =  b.vdid "
            strSQL &= "and b.locationid='" & LibConfig.LocationID & "' "
            strSQL &= "group by b.bibid,a.holdingid, a.checkinid, nvl(c.vdnameth, c.vdnameeng), c.vdcontectperson ||'  '|| c.vdnameth,"
            strSQL &= "a.enumlev1, a.enumlev2, a.enumlev3, a.chrolev1, a.chrolev2, a.chrolev3, d.title, a.tagline, a.issuetype, b.vdid, a.expectdate ,h.isbnissn "
            strSQL &= "order by c.vdcontectperson ||'  '|| c.vdnameth ,d.title,a.expectdate "
            strSQL &= ")g) "

        End If
        ' total3 holds the total number of grouped check-in rows; it drives both whether rows are
        ' fetched and how many pages there are.
        total3 = Db.ExecuteScalar(strSQL)
        If Not total3 = 0 Then
            ' The inner query is sorted by contact name, title and expected date, and rownum is
            ' then applied outside it, so the page boundaries follow that order.
            strSQL = "select * from (select rownum rnum, g.* from "
            strSQL &= "( "
            strSQL &= "select b.bibid,a.holdingid,a.checkinid,nvl(c.vdnameth,c.vdnameeng) as vdnameth,c.vdcontectperson ||'  '|| c.vdnameth as contactname,"
            strSQL &= "a.enumlev1,a.enumlev2, a.enumlev3, a.enumlev4, a.enumlev5, a.enumlev6, a.chrolev1, a.chrolev2, a.chrolev3, a.chrolev4,d.title,a.tagline, a.issuetype,b.vdid,h.isbnissn "
            strSQL &= "from lib_srlclaimhistory f, lib_srlclaimlst e, lib_srlcheckin a, lib_srlmarcholding b,lib_acqvendor  c, "
            strSQL &= "(lib_bibinfo d left outer join lib_bibisbn h on d.bibid=h.bibid) "
            strSQL &= "where (f.dateact>='" & sdt & "' and f.dateact<='" & edt & "') "
            If cmbIndex.SelectedIndex = 0 Then
                strSQL &= "and lower(title) like '%" & LCase(txtSearch.Text.Replace("'", "''")) & "%' "
            Else
                strSQL &= "and lower(c.vdcontectperson ||'  '|| c.vdnameth) like '%" & LCase(txtSearch.Text.Replace("'", "''")) & "%' "
            End If
            strSQL &= "and a.checkstatus = '31' "
            strSQL &= "and substr(b.leader,6,1)<>'d' "
            strSQL &= "and a.checkinid = e.checkinid and e.claimlstid = f.claimlstid "
            strSQL &= "and b.holdingid = a.holdingid and b.bibid =d.bibid "
            strSQL &= "and c.vdid =  b.vdid "
            strSQL &= "and b.locationid='" & LibConfig.LocationID & "' "
            strSQL &= "group by b.bibid,a.holdingid, a.checkinid, nvl(c.vdnameth, c.vdnameeng), c.vdcontectperson ||'  '|| c.vdnameth,"
            strSQL &= "a.enumlev1, a.enumlev2, a.enumlev3, a.enumlev4, a.enumlev5, a.enumlev6, a.chrolev1, a.chrolev2, a.chrolev3, a.chrolev4, d.title, a.tagline, a.issuetype, b.vdid, a.expectdate ,h.isbnissn "
            strSQL &= "order by c.vdcontectperson ||'  '|| c.vdnameth ,d.title,a.expectdate "
            strSQL &= ")g "
            ' The window is inclusive, for example page 3 with 20 rows per page gives rnum 41 to
            ' 60.
            strSQL &= ")where rnum between " & ((pageNo2 - 1) * pagcount + 1) & " and " & (pageNo2 * pagcount)

            dt = Db.GetRows(strSQL)

            If dt Is Nothing Then
                ' When GetRows returns Nothing with error text, a message code built from "05",
                ' formID, 5 and "1" is shown together with the database error, and the grid stays
                ' empty.
                fcut = Db.GetError
                If Not fcut = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbNewLine & fcut, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            End If
            For Each dw In dt.Rows
                strID = ""
                ' Loads the subfield pattern for this holding's tag line; it supplies the captions
                ' used to build the issue label below.
                strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
                strSQL &= " and holdingid =:holdingid"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("linenumber", dw("tagline").ToString)
                Comm.Parameters.Add("holdingid", dw("holdingid").ToString)
                dr = Comm.ExecuteReader
                dr.Read()
                strName = dr("subfield").ToString

                dr.Close()
                Db.CloseConn()

                ' The 008 subfield for the holding is read, and three characters starting at
                ' zero-based offset 22 are kept in cnt for ChangeDisplay; a shorter value makes
                ' Substring throw.
                strSQL = "select subfield from lib_srltaglist where tagid = '008' "
                strSQL &= "and holdingid =:holdingid"
                Db.OpenConn()

                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("holdingid", dw("holdingid").ToString)
                dr1 = Comm.ExecuteReader
                dr1.Read()
                cnt = dr1("subfield").ToString.Substring(22, 3)

                dr1.Close()
                Db.CloseConn()

                ' Chr(31), the ASCII unit separator, precedes each subfield code, so each IndexOf
                ' test checks whether the pattern defines that code. For codes a to f, the value
                ' from Fc.SplitSubF is joined with enumlev1 to enumlev6, and only level 1 is
                ' followed by a comma.
                If Not strName.IndexOf(Chr(31) & "a") = -1 Then
                    strID &= Fc.SplitSubF(strName, "a", 2) & " " & dw("enumlev1").ToString & ", "
                End If
                If Not strName.IndexOf(Chr(31) & "b") = -1 Then
                    strID &= Fc.SplitSubF(strName, "b", 2) & " " & dw("enumlev2").ToString & " "
                End If
                If Not strName.IndexOf(Chr(31) & "c") = -1 Then
                    strID &= Fc.SplitSubF(strName, "c", 2) & " " & dw("enumlev3").ToString & " "
                End If
                If Not strName.IndexOf(Chr(31) & "d") = -1 Then
                    strID &= Fc.SplitSubF(strName, "d", 2) & " " & dw("enumlev4").ToString & " "
                End If
                If Not strName.IndexOf(Chr(31) & "e") = -1 Then
                    strID &= Fc.SplitSubF(strName, "e", 2) & " " & dw("enumlev5").ToString & " "
                End If
                If Not strName.IndexOf(Chr(31) & "f") = -1 Then
                    strID &= Fc.SplitSubF(strName, "f", 2) & " " & dw("enumlev6").ToString & " "
                End If

                ' The chronology part goes in brackets and is built from the highest level to the
                ' lowest (l, k, j, i paired with chrolev4 down to chrolev1). The closing bracket
                ' is added only when code i exists.
                strID &= "("

                If Not strName.IndexOf(Chr(31) & "l") = -1 Then
                    strID &= Fc.ChangeDisplay(dw("chrolev4").ToString, Fc.SplitSubF(strName, "l", 2), cnt) & " "
                End If
                If Not strName.IndexOf(Chr(31) & "k") = -1 Then
                    strID &= Fc.ChangeDisplay(dw("chrolev3").ToString, Fc.SplitSubF(strName, "k", 2), cnt) & " "
                End If
                If Not strName.IndexOf(Chr(31) & "j") = -1 Then
                    strID &= Fc.ChangeDisplay(dw("chrolev2").ToString, Fc.SplitSubF(strName, "j", 2), cnt) & " "
                End If
                If Not strName.IndexOf(Chr(31) & "i") = -1 Then
                    strID &= Fc.ChangeDisplay(dw("chrolev1").ToString, Fc.SplitSubF(strName, "i", 2), cnt) & ")"
                End If

                strID = Fc.subSymbol(strID)
                ' cnt is reused here: its 008 value is no longer needed and now becomes the number
                ' of claim rows for this check-in. The highest claimlstid is kept as the latest
                ' claim.
                strSQL = "select count(checkinid)as cnt, max(a.claimlstid) as mID "
                strSQL &= "from lib_srlclaimlst a, lib_srlclaimhistory b where a.claimlstid = b.claimlstid and checkinid =:checkinid"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("checkinid", dw("checkinid").ToString)
                dr3 = Comm.ExecuteReader
                dr3.Read()
                cnt = dr3("cnt").ToString
                calimID = dr3("mID").ToString
                Db.CloseConn()
                ' The latest claim's action date and print flag are read; a flag of "0" selects
                ' the first status label and any other value selects the second.
                strSQL = "select a.printflag, b.dateact "
                strSQL &= "from lib_srlclaimlst a, lib_srlclaimhistory b where a.claimlstid=:claimlstid "
                strSQL &= "and checkinid =:checkinid "
                strSQL &= "and a.claimlstid = b.claimlstid"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("claimlstid", calimID)
                Comm.Parameters.Add("checkinid", dw("checkinid").ToString)
                dr2 = Comm.ExecuteReader
                dr2.Read()
                strdt = Fc.dFormat(dr2("dateact").ToString)
                If dr2("printflag").ToString = "0" Then
                    StrStatusTitle = "ยังไม่พิมพ์"

                Else
                    StrStatusTitle = "พิมพ์แล้ว"
                End If
                ' An empty ISBN/ISSN from the outer join is shown as "-".
                If Not dw("isbnissn").ToString = "" Then
                    ISBNsum = dw("isbnissn").ToString
                Else
                    ISBNsum = "-"
                End If
                Db.CloseConn()
                ' The cells are added in the grid's column order: tick box (unticked), a blank
                ' cell, title, ISBN, issue label, vendor, claim date, claim count, print status,
                ' icon, then the hidden IDs that Createclaim reads back.
                dtgSearch.Rows.Add(CStr(False), "", dw("title").ToString, ISBNsum, strID, dw("vdnameth").ToString, strdt, cnt, StrStatusTitle, My.Resources.Holding16, calimID, dw("checkinid").ToString, dw("vdid").ToString, dw("holdingid").ToString, dw("bibid").ToString)
            Next
        Else
            ' With no matches, the grid was already cleared above, so only the message is shown.
            MessageBox.Show(getMessage("ไม่พบข้อมูลที่สืบค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
        End If
        ' Pages are rounded up, for example 45 rows at 20 per page gives 3 pages; zero results
        ' still count as one page so the pager reads "1 / 1".
        pageMax = CInt(Math.Ceiling(total3 / pagcount))
        If pageMax = 0 Then
            pageMax = 1
        End If
        tslTotalPage2.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage2.Text = pageNo2.ToString("#,##0")
        tstCurrentPage2.Width = tslTotalPage2.Width
        tsbFirst2.Enabled = pageNo2 > 1
        tsbPrev2.Enabled = pageNo2 > 1
        tsbNext2.Enabled = pageNo2 < pageMax
        tsbLast2.Enabled = pageNo2 < pageMax
        ' The reprint button is only switched on here; a page with no rows leaves it in its
        ' previous state.
        If Not dtgSearch.RowCount = 0 Then
            BntRepntclaim.Enabled = True
        End If
    End Sub
#End Region
#Region "createclaim"
    ''' <summary>
    ''' Inserts a new claim-list entry for every ticked check-in under one generated claim ID, then
    ''' hands the vendor, body and IDs to the print form.
    ''' </summary>
    Private Sub Createclaim()
        Dim chk As DataGridViewRow = Me.dtgSearch.CurrentRow
        Dim tagchk As String = ""
        Dim holdingstr As String = ""
        Dim no2 As String
        Dim Db As DbExecute
        Dim claimcnt As String
        Dim tempEmailBody As FrmPrintdocClaim
        Dim StrArray() As String
        ' The check-in IDs and holding IDs are joined with commas in grid order, and ckVdid ends
        ' up holding the vendor of the last ticked row.
        For Each r As DataGridViewRow In dtgSearch.Rows
            If CBool(r.Cells("ColHchk").Value) Then
                tagchk &= CStr(r.Cells("ColCChkID").Value) & ","
                ckVdid = CStr(r.Cells("ColAVID").Value)
                holdingstr &= CStr(r.Cells("ColHid").Value) & ","
            End If
        Next
        tagchk = Fc.subSymbol(tagchk)
        Db = New DbExecute
        ' The claim ID is generated before the selection is checked, so it is requested even when
        ' nothing is ticked.
        no2 = genclaimID()
        If tagchk.Length = 0 Then
            'ส่งเตือน
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องพิมพ์จดหมายทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))

        Else
            ' Each ID in the list gets its own lookup and insert, and all of them share the claim
            ' ID no2.
            StrArray = Fc.subSymbol(tagchk).Split(","c)
            For i As Integer = 0 To StrArray.Length - 1
                claimcnt = Nothing
                ' The claim number is taken from the first existing row for the check-in: no row
                ' gives "1", and an existing 1 or 2 gives "2". Any other stored value leaves
                ' claimcnt Nothing, which is inserted as an empty string.
                strSQL = "select claimcnt from lib_srlclaimlst where checkinid = :checkinid"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("checkinid", StrArray(i))
                dr = Comm.ExecuteReader
                dr.Read()
                If dr.HasRows = False Then
                    claimcnt = "1"
                End If
                If dr.HasRows Then
                    If dr("claimcnt").ToString = "1" Then
                        claimcnt = "2"
                    End If
                    If dr("claimcnt").ToString = "2" Then
                        claimcnt = "2"
                    End If
                End If
                dr.Close()
                Db.CloseConn()
                ' The new row starts with the email and print flags at '0', so loadSearch shows it
                ' with the not-yet-printed status.
                strSQL = "insert into lib_srlclaimlst(claimlstid, checkinid, emailflag,printflag,claimcnt)"
                strSQL &= "values(:claimlstid"
                strSQL &= ",:checkinid"
                strSQL &= ",'0'"
                strSQL &= ",'0'"
                strSQL &= ",:claimcnt"
                strSQL &= ")"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("claimlstid", no2)
                Comm.Parameters.Add("checkinid", StrArray(i))
                Comm.Parameters.Add("claimcnt", If(claimcnt, ""))
                Comm.ExecuteNonQuery()
                Db.CloseConn()

            Next

            ' CreateBody2 must fill EmailBody; if it stays empty, the policy warning is shown, but
            ' the claim rows inserted above remain.
            CreateBody2()
            No = "0"
            If EmailBody.Count > 0 Then
                tempEmailBody = New FrmPrintdocClaim(ckVdid, EmailBody, no2, holdingstr, tagchk)
                tempEmailBody.ShowDialog()
                ' The same page is reloaded after the modal print form closes, so the new claim
                ' counts and print status appear.
                loadSearch(pageNo2)
            Else
                'ส่งเตือน
                MessageBox.Show(getMessage("ไม่พบ policy ในการออกเอกสารสามารถเข้าไปกำหนดที่เมนู Policy Management > งานสิ่งพิมพ์ต่อเนื่อง > เอกสารการทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            End If
        End If
        chk = Nothing
    End Sub

#End Region

End Class
