' Lists vendors that have serial issues with check-in status '30' at the current location, and
' lets the user pick one vendor to build a claim letter for that vendor's issues. loadData pages
' the vendor grid. The edit-icon click calls loadTab2, which fills the claim-list grid and a
' parallel DataTable, selectDT, for the same rows. CreateClaimDoc then copies the ticked rows from
' selectDT into the claim grid and calls get_title to fill the letter text. State is shared
' through form fields: pageNo1 and total serve the vendor pager, pageNo and total2 serve the claim
' pager, and both pagers write the single pageMax. loadTab2 sets ckVdid and selectDT, so it must
' run before CreateClaimDoc and get_title.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Library

Partial Public NotInheritable Class FrmMainClaim
    Inherits _inheritForm

    ''' <summary>
    ''' Sets the date pickers to the earliest and latest dateact in the claim history. The aggregate
    ''' query returns one row even when the table is empty, so the single Read always has a row to
    ''' look at.
    ''' </summary>
    Private Sub setDate()
        strSQL = "select max(dateact) as dmax, min(dateact) as dmin from lib_srlclaimhistory "
        Dim db As New Database.DbExecute
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        dr = Comm.ExecuteReader
        dr.Read()
        ' dmin and dmax come from the same column, so dmin is NULL only when no dated row exists;
        ' in that case both pickers fall back to the current time.
        If Not IsDBNull(dr("dmin")) Then
            dtpStdate.Value = Fc.dFormat(dr("dmin").ToString)
            dtpEddate.Value = Fc.dFormat(dr("dmax").ToString)
        Else
            dtpStdate.Value = Now
            dtpEddate.Value = Now
        End If
        db.CloseConn()

    End Sub

    ''' <summary>
    ''' Reloads the vendor grid for a 1-based page number and recomputes the pager state from a
    ''' separate count query.
    ''' </summary>
    Private Sub loadData(ByVal page As Integer)
        Dim pagesize As Integer
        Dim dmay As String = ""
        Dim location As String
        location = LibConfig.LocationID
        pageNo1 = page

        ' An empty page-size box means 20 rows. dgvdata_RowPrePaint uses the same default, so the
        ' running numbers match the rows fetched.
        If tscPage1.Text = "" Then
            pagesize = 20
        Else
            pagesize = CInt(tscPage1.Text)
        End If

        Me.dgvdata.Rows.Clear()

        ' GRID Search

        strSQL = "select * from (select rownum rnum, a.* from "
        strSQL &= "( "
        ' One row per vendor. chkcount counts distinct check-in records, and nvl falls back to the
        ' English name when the Thai name is null.
        strSQL &= "select nvl(c.vdnameth,c.vdnameeng) as vdnameth," & _
                " c.vdcontectperson||' '|| c.vdnameth AS contactname,c.vdid,count(distinct(a.checkinid)) AS chkcount,c.vdcontactlang "
        strSQL &= "from lib_srlcheckin a,lib_srlmarcholding b,lib_bibinfo e,lib_acqvendor c "
        strSQL &= "where b.holdingid = a.holdingid and a.checkstatus = '30' "
        ' substr is 1-based in Oracle, so this reads leader position 05 and drops holdings whose
        ' record status is 'd' (deleted in MARC).
        strSQL &= "and  b.bibid = e.bibid and substr(b.leader,6,1)<>'d' "
        strSQL &= "and b.locationid=" & LibConfig.LocationID & " and b.vdid=c.vdid and b.vdid <> '0' "
        strSQL &= "group by nvl(c.vdnameth,c.vdnameeng),c.vdcontectperson ||' '|| c.vdnameth, c.vdid, c.vdcontactlang "
        strSQL &= ") a "
        ' The inner query numbers the rows and the outer query keeps one window of them. For
        ' example, page 3 with a page size of 20 keeps rnum 41 to 60.
        strSQL &= ") where rnum between " & ((pageNo1 - 1) * pagesize) + 1 & " and " & (pageNo1 * pagesize)

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        ' When the query fails with an error text, the error is shown with code 05.<formID>.1.1
        ' and the grid stays empty, because it was cleared above.
        If dt Is Nothing Then
            Dim MssgError As String = db.GetError
            If MssgError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & ControlChars.NewLine & MssgError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        For Each dr As DataRow In dt.Rows

            ' Column order matters: cell 0 is left blank for RowPrePaint to fill, and
            ' dgvdata_CellClick reads the name from index 1, vdid from index 4 and the contact
            ' language from index 5.
            Me.dgvdata.Rows.Add("", dr("vdnameth").ToString, dr("chkcount").ToString, My.Resources.GridEdit16, dr("vdid").ToString, dr("vdcontactlang").ToString, location)

        Next

        ' Counts distinct vendor ids under the list's filters. The result is kept in total so the
        ' page-size handler can rebuild pageMax without querying again.
        strSQL = "select count (vdid) from "
        strSQL &= "(select distinct (b.vdid) "
        strSQL &= "from lib_srlcheckin a, lib_srlmarcholding b ,lib_acqvendor c where checkstatus = '30' and a.holdingid = b.holdingid "
        strSQL &= "and b.locationid=" & LibConfig.LocationID & " and b.vdid=c.vdid and b.vdid <> '0' and substr(leader,6,1)<>'d') "
        total = db.ExecuteScalar(strSQL)

        ' For example, 45 vendors with a page size of 20 give Ceiling(2.25) = 3 pages. No vendors
        ' gives 0, which is raised to 1 so the label never shows "/ 0".
        pageMax = CInt(Math.Ceiling(total / pagesize))
        If pageMax = 0 Then pageMax = 1

        tslTotalPage1.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage1.Text = pageNo1.ToString("#,##0")
        tstCurrentPage1.Width = tslTotalPage1.Width

        ' Disabling these buttons at the edges keeps Navigate1_Click from moving pageNo1 outside
        ' 1..pageMax.
        tsbFirst1.Enabled = pageNo1 > 1
        tsbPrev1.Enabled = pageNo1 > 1
        tsbNext1.Enabled = pageNo1 < pageMax
        tsbLast1.Enabled = pageNo1 < pageMax

    End Sub
    ''' <summary>
    ''' Numbers rows across pages. For example, row index 0 on page 2 with a size of 20 shows 21.
    ''' The value is written only when it differs, which avoids an endless repaint from setting the
    ''' cell.
    ''' </summary>
    Private Sub dgvdata_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvdata.RowPrePaint
        Dim nolist As Integer = 0
        nolist = (pageNo1 - 1) * If(tscPage1.Text = "", 20, CInt(tscPage1.Text))
        If Not Equals(Me.dgvdata.Rows(e.RowIndex).Cells("ColNolist").Value, (nolist + e.RowIndex + 1).ToString("#,##0")) Then Me.dgvdata.Rows(e.RowIndex).Cells("ColNolist").Value = (nolist + e.RowIndex + 1).ToString("#,##0")


    End Sub
    Private Sub dgvdata_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvdata.CellClick
        ' A click on the row header has a negative column index and is ignored.
        If e.ColumnIndex < 0 Then Exit Sub
        Dim field As String = dgvdata.Columns(e.ColumnIndex).Name
        ' Only the edit-icon column opens the vendor. The vendor always opens on page 1 in tab
        ' index 1, and any text or rows from an earlier claim letter are cleared.
        If field = dgvdata.Columns("Coledit").Name Then
            loadTab2(dgvdata.CurrentRow.Cells(1).Value, dgvdata.CurrentRow.Cells(4).Value, dgvdata.CurrentRow.Cells(5).Value, 1)
            TabClaim.SelectTab(1)
            chkClaim.Checked = False

            TxtTitle.Text = ""
            TxtToDoner.Text = ""
            TxtMessage.Text = ""
            If DtgvSetClaim.Rows.Count > 0 Then
                DtgvSetClaim.Rows.Clear()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds pageMax from the stored total for the new page size and pulls pageNo1 back into
    ''' range. For example, page 3 of 45 rows, switched to 50 per page, becomes page 1. Nothing
    ''' happens while the grid is empty.
    ''' </summary>
    Private Sub tscPage1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscPage1.SelectedIndexChanged
        If dgvdata.Rows.Count > 0 Then
            pageMax = CInt(Math.Ceiling(total / CInt(tscPage1.Text)))
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo1 Then pageNo1 = pageMax
            Call loadData(pageNo1)
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all four buttons, and Select Case True runs the branch whose sender
    ''' matches. Prev and Next stay in range only because loadData enables them by page position.
    ''' </summary>
    Private Sub Navigate1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbLast1.Click, tsbNext1.Click, tsbPrev1.Click, tsbFirst1.Click
        Me.Cursor = Cursors.WaitCursor
        Select Case True
            Case sender Is tsbFirst1 : pageNo1 = 1
            Case sender Is tsbPrev1 : pageNo1 -= 1
            Case sender Is tsbNext1 : pageNo1 += 1
            Case sender Is tsbLast1 : pageNo1 = pageMax
        End Select
        Call loadData(pageNo1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the claim list for one vendor and page. Each displayed row is mirrored into a new
    ''' selectDT, and vdLang and ckVdid are saved for the later steps of the claim.
    ''' </summary>
    Private Sub loadTab2(ByVal vdname As String, ByVal vdid As String, ByVal lang As String, ByVal page As Integer)
        Dim pagesize As Integer
        Dim vol As String = ""
        Dim subfield As String = ""
        Dim issn As String = ""
        Txtvdname.Text = vdname
        vdLang = lang
        ckVdid = vdid

        selectDT = New DataTable("Result")
        selectDT.Columns.Add(New DataColumn("TITLE", GetType(String)))
        selectDT.Columns.Add(New DataColumn("ISSN", GetType(String)))
        selectDT.Columns.Add(New DataColumn("VOL", GetType(String)))
        selectDT.Columns.Add(New DataColumn("EXPECTDATE", GetType(String)))
        selectDT.Columns.Add(New DataColumn("CHECKINID", GetType(String)))
        selectDT.Columns.Add(New DataColumn("HOLDID", GetType(String)))
        selectDT.Columns.Add(New DataColumn("LOCATIONID", GetType(String)))

        pageNo = page

        If tscPage.Text = "" Then
            pagesize = 20
        Else
            pagesize = CInt(tscPage.Text)
        End If

        Me.DtgClaimlist.Rows.Clear()

        ' GRID Search

        strSQL = "select * from (select rownum rnum, a.* from "
        strSQL &= "( "
        strSQL &= "select e.title, a.enumlev1,a.enumlev2, a.enumlev3,a.enumlev4,a.enumlev5,a.expectdate, "
        strSQL &= "a.enumlev6, a.chrolev1, a.chrolev2, a.chrolev3, a.chrolev4, a.checkinid, b.holdingid, a.tagline, a.issuetype,b.locationid,f.isbnissn "
        strSQL &= "from lib_srlcheckin a, lib_srlmarcholding b,lib_acqvendor c, "
        ' The left outer join keeps titles that have no ISBN/ISSN row; they show "-" in the ISSN
        ' column.
        strSQL &= "(lib_bibinfo e left outer join lib_bibisbn f on e.bibid=f.bibid) "
        strSQL &= "where b.holdingid = a.holdingid and a.checkstatus = '30' "
        strSQL &= "and b.bibid = e.bibid and substr(b.leader,6,1)<>'d' "
        strSQL &= "and b.locationid=" & LibConfig.LocationID & " "
        strSQL &= "and c.vdid = :vdid "
        strSQL &= "and b.vdid = c.vdid "
        ' Sorting by title and then expected date gives the ROWNUM window a fixed order, so pages
        ' do not overlap.
        strSQL &= "order by e.title,a.expectdate "
        strSQL &= ") a "
        strSQL &= ") where rnum between " & ((pageNo - 1) * pagesize) + 1 & " and " & (pageNo * pagesize)

        Dim db As New Database.DbExecute
        Dim dt As DataTable = Nothing
        Try
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(New OracleParameter("vdid", vdid))
            dt = New DataTable
            DA = New OracleDataAdapter(Comm)
            DA.Fill(dt)
        Catch ex As Exception
            db.CloseConn()
            If ex.Message <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End Try

        ' For each issue, the caption subfield string is read from lib_srltaglist using the row's
        ' tagline and holding. Its caption codes decide which enumeration and chronology values
        ' appear in vol.
        For Each dra As DataRow In dt.Rows
            vol = ""
            strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
            strSQL &= " and holdingid =:holdingid"
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(New OracleParameter("linenumber", dra("tagline").ToString))
            Comm.Parameters.Add(New OracleParameter("holdingid", dra("holdingid").ToString))
            dr = Comm.ExecuteReader()
            dr.Read()
            subfield = dr("subfield").ToString
            dr.Close()

            ' dsVerify is replaced on every row, so the SubFields table read below belongs to this
            ' row's holding only.
            SerialControl.SRLGlobalVar.dsVerify = New DataSet

            Fc.SearchSubfields("008", dra("holdingid").ToString, SerialControl.SRLFunction.MarcType.Holding)
            dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
            With dtsub.Rows(0)
                ' Overwrites the lang parameter with the 3-character code at offset 22 of the
                ' holding's 008 subfield. vdLang was already saved from the original argument.
                lang = .Item("subfield").ToString.Substring(22, 3)
            End With
            ' ChrW(31) is the subfield delimiter. Each caption code from a to f that is present
            ' adds Fc.SplitSubF's value for that code, followed by enumlev1 to enumlev6 in order.
            ' Only $a is followed by a comma.
            If subfield.IndexOf(ChrW(31) & "a") <> -1 Then 'Check $a
                vol &= Fc.SplitSubF(subfield, "a", 2) & " " & dra("enumlev1").ToString & ", "
            End If
            If subfield.IndexOf(ChrW(31) & "b") <> -1 Then 'Check $b
                vol &= Fc.SplitSubF(subfield, "b", 2) & " " & dra("enumlev2").ToString & " "
            End If
            If subfield.IndexOf(ChrW(31) & "c") <> -1 Then 'Check $c
                vol &= Fc.SplitSubF(subfield, "c", 2) & " " & dra("enumlev3").ToString & " "
            End If
            If subfield.IndexOf(ChrW(31) & "d") <> -1 Then 'Check $d
                vol &= Fc.SplitSubF(subfield, "d", 2) & " " & dra("enumlev4").ToString & " "
            End If
            If subfield.IndexOf(ChrW(31) & "e") <> -1 Then
                vol &= Fc.SplitSubF(subfield, "e", 2) & " " & dra("enumlev5").ToString & " "
            End If
            If subfield.IndexOf(ChrW(31) & "f") <> -1 Then 'Check $f
                vol &= Fc.SplitSubF(subfield, "f", 2) & " " & dra("enumlev6").ToString & " "
            End If
            ' The chronology goes inside parentheses in the order l, k, j, i, paired with chrolev4
            ' down to chrolev1. Each part is passed through Fc.ChangeDisplay with the holding's
            ' language.
            vol &= "("
            If subfield.IndexOf(ChrW(31) & "l") <> -1 Then
                vol &= Fc.ChangeDisplay(dra("chrolev4").ToString, Fc.SplitSubF(subfield, "l", 2), lang) & " "
            End If
            If subfield.IndexOf(ChrW(31) & "k") <> -1 Then
                vol &= Fc.ChangeDisplay(dra("chrolev3").ToString, Fc.SplitSubF(subfield, "k", 2), lang) & " "
            End If
            If subfield.IndexOf(ChrW(31) & "j") <> -1 Then
                vol &= Fc.ChangeDisplay(dra("chrolev2").ToString, Fc.SplitSubF(subfield, "j", 2), lang) & " "
            End If
            If subfield.IndexOf(ChrW(31) & "i") <> -1 Then
                vol &= Fc.ChangeDisplay(dra("chrolev1").ToString, Fc.SplitSubF(subfield, "i", 2), lang) & ")"
            End If
            vol = Fc.subSymbol(vol)

            If dra("isbnissn").ToString <> "" Then
                issn = dra("isbnissn").ToString
            Else
                issn = "-"
            End If
            ' The first cell is the string "False", which leaves the claim box unticked. The
            ' expected date is shown as the day without a leading zero, an abbreviated month name
            ' and a four-digit year.
            Me.DtgClaimlist.Rows.Add(CStr(False), "", dra("title").ToString, issn, vol, Format(CDate(Fc.dFormat(dra("expectdate").ToString)), "d MMM yyyy"), "", dra("holdingid").ToString, dra("checkinid").ToString, dra("locationid").ToString)

            'dsClaimListNew
            selectDR = selectDT.NewRow
            ' This row copies the grid row's text, so CreateClaimDoc can find a ticked row's
            ' title, ISSN, volume and date by CHECKINID.
            selectDR("TITLE") = dra("title").ToString
            selectDR("ISSN") = issn
            selectDR("VOL") = vol
            selectDR("EXPECTDATE") = Format(CDate(Fc.dFormat(dra("expectdate").ToString)), "d MMM yyyy")
            selectDR("CHECKINID") = dra("checkinid").ToString
            selectDR("HOLDID") = dra("holdingid").ToString
            selectDR("LOCATIONID") = dra("locationid").ToString
            selectDT.Rows.Add(selectDR)

            ' myds is emptied and given the same selectDT object on every pass, so after the loop
            ' it holds exactly the current page's rows.
            myds.Tables.Clear()
            myds.Tables.Add(selectDT)

        Next

        DtgvSetClaim.Rows.Clear()
        ' total2 counts every listed issue for the vendor, not just this page. A count of zero
        ' disables Cancel and Print.
        strSQL = "select count(checkinid) "
        strSQL &= "from lib_bibinfo a,lib_srlcheckin b,lib_srlmarcholding c "
        strSQL &= "where b.holdingid = c.holdingid  and a.bibid =c.bibid and b.checkstatus = 30 "
        ' This count uses the same conditions as the list query. Page
        ' count and the Print and Cancel buttons follow this count.
        strSQL &= "and c.vdid = :vdid and c.locationid = '" & LibConfig.LocationID & "' "
        strSQL &= "and substr(leader,6,1)<>'d'"
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New OracleParameter("vdid", vdid))
        total2 = CInt(Comm.ExecuteScalar)
        db.CloseConn()

        If total2 <> 0 Then
            BntCancle.Enabled = True
            BntPrint.Enabled = True
        Else
            BntCancle.Enabled = False
            BntPrint.Enabled = False
        End If


        ' This writes the same pageMax field that the vendor pager uses, so after loadTab2 it
        ' holds the claim-list page count.
        pageMax = CInt(Math.Ceiling(total2 / pagesize))
        If pageMax = 0 Then pageMax = 1

        tslTotalPage.Text = "/ " & pageMax.ToString("#,##0")
        tstCurrentPage.Text = pageNo.ToString("#,##0")
        tstCurrentPage.Width = tslTotalPage.Width

        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

    End Sub

    ''' <summary>
    ''' Collects the ticked check-in IDs. When at least one is ticked, it loads the letter template
    ''' and copies the matching selectDT rows into DtgvSetClaim.
    ''' </summary>
    Private Sub CreateClaimDoc()
        Dim nocol As Integer = 0
        Dim vol As String = ""
        Dim issn As String = ""
        Dim pageNum As Integer
        Dim strArr() As String

        ChkListID = ""

        ' Commits a checkbox edit that is still open in the current cell, so its tick is counted.
        DtgClaimlist.EndEdit()
        Dim sCount As Integer = 0

        For Each row As DataGridViewRow In DtgClaimlist.Rows
            If row.Cells("ColClaimChk").Value Then
                ' ChkListID is a form field, rebuilt from empty on every call. The first element
                ' of the split decides whether any row was ticked.
                ChkListID &= CStr(row.Cells("ColChkID").Value) & ",  "
            End If
        Next
        strArr = Fc.subSymbol(ChkListID).Split(","c)


        If strArr(0) <> "" Then
            Call get_title()
            DtgvSetClaim.Rows.Clear()

            For Each row As DataGridViewRow In DtgClaimlist.Rows
                For Each drow As DataRow In selectDT.Rows
                    ' Matches ticked grid rows to selectDT by CHECKINID. selectDT holds only the
                    ' page loaded last, so only ticked rows on that page are copied.
                    If row.Cells("ColClaimChk").Value Then
                        If drow("CHECKINID").ToString = row.Cells("ColChkID").Value Then
                            DtgvSetClaim.Rows.Add("", drow("TITLE").ToString, drow("ISSN").ToString, drow("VOL").ToString, drow("EXPECTDATE").ToString, drow("CHECKINID").ToString)
                        End If
                    End If
                    DtgClaimlist.EndEdit()
                Next
            Next
        Else
            ' When nothing is ticked, a warning is shown and the claim grid and letter text are
            ' left unchanged.
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End If


    End Sub


    ''' <summary>
    ''' Reads the vendor's contact name and contact language by ckVdid; a blank language becomes
    ''' "tha". It then loads the claim message for this location and language, and the first row
    ''' fills the subject, the receiver plus contact name, and the body.
    ''' </summary>
    Private Sub get_title()
        Dim vdname As String = ""
        Dim vdl As String = ""
        Dim db As New Database.DbExecute

        strSQL = "select nvl(a.vdnameth,a.vdnameeng) as vdnameth,a.vdcontectperson ||'  '|| a.vdnameth AS contactname,a.vdcontactlang"
        strSQL &= " from lib_acqvendor a"
        strSQL &= " where a.vdid=:vdid "
        db.OpenConn()

        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New OracleParameter("vdid", ckVdid))
        dr = Comm.ExecuteReader

        dr.Read()

        vdname = dr("contactname").ToString
        vdl = dr("vdcontactlang").ToString
        If vdl = "" Then
            vdl = "tha"
        End If

        dr.Close()
        strSQL = "select * from lib_srlclaimmessage "
        strSQL &= "where locationid=:locationid and language = :language "
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New OracleParameter("locationid", CStr(LibConfig.LocationID)))
        Comm.Parameters.Add(New OracleParameter("language", vdl))

        DS = New DataSet
        DA = New OracleDataAdapter(Comm)
        DA.Fill(DS, "Load_Message")
        db.CloseConn()

        If DS.Tables("Load_Message").Rows.Count <> 0 Then
            TxtTitle.Text = DS.Tables("Load_Message").Rows(0)("SUBJECT").ToString
            TxtToDoner.Text = DS.Tables("Load_Message").Rows(0)("RECEIVER").ToString & "  " & vdname

            TxtMessage.Text = DS.Tables("Load_Message").Rows(0)("MESSAGE1").ToString
        Else
            ' When no message is set up for this location and language, only a warning is shown
            ' and the letter fields keep their earlier contents.
            MessageBox.Show(getMessage("ไม่พบ policy ในการออกเอกสารทวง โดยสามารถเข้าไปกำหนดค่าตั้งต้นที่เมนู งานผู้ดูแลระบบ > งานวารสาร > ทวงวารสาร", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End If
    End Sub
    ''' <summary>
    ''' Builds the next claim id: "C" followed by 8 zero-padded digits, one past the highest
    ''' existing number. Because the padding is fixed, text MAX matches numeric MAX. For example,
    ''' C00000041 gives 42 and so C00000042; an empty table gives C00000001. After an error, lastnum
    ''' stays 0 and C00000000 is returned.
    ''' </summary>
    Private Function genclaimID() As String
        Dim lastnum As Integer = 0
        Dim db As New Database.DbExecute

        Try
            strSQL = "select NVL(max(SUBSTR(CLAIMLSTID,2)),0) from lib_srlclaimlst"
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            lastnum = CInt(Comm.ExecuteScalar) + 1
            db.CloseConn()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถสร้างหมายเลขการทวงได้" & ControlChars.NewLine & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        Return "C" & Format(lastnum, "00000000")

    End Function

End Class
