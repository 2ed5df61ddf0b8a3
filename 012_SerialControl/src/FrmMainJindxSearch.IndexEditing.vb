' Handles article-index work for the check-in row selected in the search grid: starting an index
' record, opening one for editing, deleting one, and reverting the indexing status of issues. It
' also fills the location filter list. The selected row's ColallId cell is the shared input;
' AddIdx and CalIndex drop its first character to get a check-in id, while EditIdx and DelIdx pass
' the whole value on. Every query goes through a DbExecute connection and reuses the form-level
' strSQL, Comm and reader fields, so each statement is built and run before the next one
' overwrites them. AddIdx moves idxfinishstatus from 56 to 43 and CalIndex moves it back, either
' for one issue or for that issue and every later one of the same holding by orderno.
Imports BelsaVik
Imports System.Data.SqlClient
Imports System.Math
Imports BelsaVik.Database

Partial Public Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

#Region "Jindx func"
    ''' <summary>
    ''' Gathers what the article editor needs for the selected check-in: a trimmed title, the
    ''' bibliographic and holding ids, an enumeration/chronology caption and the ISSN/ISBN. It may
    ''' then update the indexing status before opening a UscArticleEditor in Add mode on TpJDetial.
    ''' Each query reads only its first row and expects one to exist.
    ''' </summary>
    Private Sub AddIdx()
        Dim Addjtitle As String = ""
        Dim Addbibid As String = ""
        Dim Addholdingid As String = ""
        Dim AddFinish As String
        Dim db As DbExecute = New DbExecute
        ' Drops the first character of ColallId to get the check-in id, so "c1234" gives "1234";
        ' CalIndex tests for the same "c" prefix.
        Dim Addcheckinid As String = tgvSearch.CurrentRow.Cells("ColallId").Value.ToString.Substring(1)
        Dim enumchroH As String = ""
        Dim Sbj As String = ""
        ' The join walks from check-in to holding to bibliographic record, and b.* brings in the
        ' tagline, enumlev1-6, chrolev1-4 and issuetype columns used further down.
        strSQL = "select distinct d.bibid,title,c.holdingid,b.* from  lib_srlcheckin b, lib_srlmarcholding c, lib_bibinfo d "
        strSQL &= "where b.checkinid=:checkinid and  b.holdingid=c.holdingid and c.bibid=d.bibid"
        db.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", Addcheckinid))
        dr = Comm.ExecuteReader
        ' This reader's columns are used up to the issuetype test; dr is then replaced by the ISSN
        ' query, so any new use of these columns has to come before that point.
        dr.Read()     'read 1 record

        Addjtitle = dr("title").ToString
        ' Cuts the title at the first "=" and then at the first ":", so "Journal of X : bulletin =
        ' Y" becomes "Journal of X " with its trailing space kept, since nothing trims it.
        If dr("title").ToString.IndexOf("=") <> -1 Then
            Addjtitle = Addjtitle.Substring(0, Addjtitle.IndexOf("="))
        End If

        If (Addjtitle.IndexOf(":") <> -1) Then
            Addjtitle = Addjtitle.Substring(0, Addjtitle.IndexOf(":"))
        End If
        Addbibid = dr("bibid").ToString
        Addholdingid = dr("holdingid").ToString
        enumchroH = ""
        ' The holding's tag line, chosen by the check-in's tagline value, supplies the subfield
        ' string Sbj, whose subfield codes decide which caption parts appear.
        strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
        strSQL &= " and holdingid =:holdingid"

        db.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("linenumber", dr("tagline").ToString))
        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", dr("holdingid").ToString))
        dr1 = Comm.ExecuteReader
        dr1.Read()
        Sbj = dr1("subfield").ToString
        dr1.Close()
        'Start Retrieve 008

        SRLGlobalVar.dsVerify = New DataSet
        ' SearchSubfields fills SRLGlobalVar.dsVerify, which was replaced by a new DataSet just
        ' before, so the SubFields table read next belongs to this call.
        Fc.SearchSubfields("008", dr("holdingid").ToString, SRLFunction.MarcType.Holding)
        dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
        With dtsub.Rows(0)
            ' Takes three characters starting at index 22 of the first 008 subfield as Lang, which
            ' is passed to ChangeDisplay for the chronology parts; a value shorter than 25
            ' characters throws here.
            Lang = .Item("subfield").ToString.Substring(22, 3)
        End With

        ' Each enumeration subfield a to f found in Sbj (character 31 followed by the code) adds
        ' SplitSubF's text for that code, a space and the matching enumlev value. Subfield a is
        ' followed by ", " and the others by a space. If SplitSubF gave "v." and "no." with
        ' enumlev1 "12" and enumlev2 "3", the text so far would be "v. 12, no. 3 ".
        If (Sbj.IndexOf(chr(31) & "a") <> -1) Then enumchroH = enumchroH & Fc.SplitSubF(Sbj, "a", 2) & " " & dr("enumlev1").ToString & ", "
        If (Sbj.IndexOf(chr(31) & "b") <> -1) Then enumchroH = enumchroH & Fc.SplitSubF(Sbj, "b", 2) & " " & dr("enumlev2").ToString & " "
        If (Sbj.IndexOf(chr(31) & "c") <> -1) Then enumchroH = enumchroH & Fc.SplitSubF(Sbj, "c", 2) & " " & dr("enumlev3").ToString & " "
        If (Sbj.IndexOf(chr(31) & "d") <> -1) Then enumchroH = enumchroH & Fc.SplitSubF(Sbj, "d", 2) & " " & dr("enumlev4").ToString & " "
        If (Sbj.IndexOf(chr(31) & "e") <> -1) Then enumchroH = enumchroH & Fc.SplitSubF(Sbj, "e", 2) & " " & dr("enumlev5").ToString & " "
        If (Sbj.IndexOf(chr(31) & "f") <> -1) Then enumchroH = enumchroH & Fc.SplitSubF(Sbj, "f", 2) & " " & dr("enumlev6").ToString & " "
        ' Chronology is added inside parentheses in the order l, k, j, i, taking chrolev4 down to
        ' chrolev1, each formatted by ChangeDisplay with Lang. The "(" is added even when no
        ' chronology subfield exists, and ")" is added only with subfield i.
        enumchroH = enumchroH & "("
        If (Sbj.IndexOf(chr(31) & "l") <> -1) Then enumchroH = enumchroH & Fc.ChangeDisplay(dr("chrolev4").ToString, Fc.SplitSubF(Sbj, "l", 2), Lang) & " "
        If (Sbj.IndexOf(chr(31) & "k") <> -1) Then enumchroH = enumchroH & Fc.ChangeDisplay(dr("chrolev3").ToString, Fc.SplitSubF(Sbj, "k", 2), Lang) & " "
        If (Sbj.IndexOf(chr(31) & "j") <> -1) Then enumchroH = enumchroH & Fc.ChangeDisplay(dr("chrolev2").ToString, Fc.SplitSubF(Sbj, "j", 2), Lang) & " "
        If (Sbj.IndexOf(chr(31) & "i") <> -1) Then enumchroH = enumchroH & Fc.ChangeDisplay(dr("chrolev1").ToString, Fc.SplitSubF(Sbj, "i", 2), Lang) & ")"
        'End Retrieve

        enumchroH = Fc.subSymbol(enumchroH)
        ' An issuetype of "53" adds " (Supplement)" to the caption after subSymbol has run.
        If dr("issuetype").ToString = "53" Then
            enumchroH = enumchroH & " (Supplement)"
        End If

        db.CloseConn()
        Dim SrlNumberH As String = ""
        ' The left outer join keeps the record when it has no ISSN/ISBN row, which leaves
        ' SrlNumberH empty; when there are several rows, only the first one read is used.
        strSQL = "select isbnissn from (lib_bibinfo a left outer join lib_bibisbn b on a.bibid = b.bibid) "
        strSQL &= "where a.bibid =:bibid"
        db.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bibid", Addbibid))
        dr = Comm.ExecuteReader
        dr.Read()     'read 1 record
        SrlNumberH = dr("isbnissn").ToString
        dr.Close()

        'ReAdjust when job is submited
        Dim allMsg, SumOldF As String
        allMsg = ""

        ' Re-reads the status from lib_srlcheckin; only "56" leads to the prompt, and any other
        ' value goes straight on to opening the editor.
        strSQL = "select idxfinishstatus from  lib_srlcheckin where checkinid = :checkinid"
        db.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", Addcheckinid))
        dr = Comm.ExecuteReader
        dr.Read()
        AddFinish = dr("idxfinishstatus").ToString
        db.CloseConn()
        If AddFinish = "56" Then
            allMsg &= getMessage("ท่านต้องการลงดรรชนีบทความตั้งแต่ฉบับนี้ใช่หรือไม่ ?" & vbCrLf)
            allMsg &= getMessage("- Yes หากต้องการลงดรรชนีบทความตั้งแต่ฉบับนี้ " & vbCrLf)
            allMsg &= getMessage("- No หากต้องการลงดรรชนีบทความเฉพาะฉบับนี้")
            ' Yes sets 43 on this check-in and on every check-in of the same holding still at 56
            ' whose orderno is not lower, and also sets the holding's indexingflag to '1'. No sets
            ' 43 on this check-in only. Cancel changes nothing and opens no editor.
            Select Case MessageBox.Show(allMsg, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    strSQL = "update lib_srlcheckin set idxfinishstatus=43 "
                    strSQL &= "where idxfinishstatus=56 and holdingid=:holdingid "
                    strSQL &= "and orderno>=(select orderno from lib_srlcheckin where checkinid=:checkinid)"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", Addholdingid))
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", Addcheckinid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "update lib_srlmarcholding set indexingflag='1' "
                    strSQL &= "where  holdingid=:holdingid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", Addholdingid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    MessageBox.Show(getMessage("แก้ไขเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                Case Windows.Forms.DialogResult.No
                    strSQL = "update lib_srlcheckin set idxfinishstatus=43 "
                    strSQL &= "where checkinid =:checkinid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", Addcheckinid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    MessageBox.Show(getMessage("แก้ไขเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        ' When IsHandled returns True no editor is opened, although a status change made above
        ' stays in place.
        If Not IsHandled(Addcheckinid) Then
            TpJDetial.Controls.Clear()
            ' TpJDetial is cleared first so it holds only this new editor, which receives the
            ' collected title, ids, caption and number in Add mode.
            Idxeditor = New UscArticleEditor(Addcheckinid, "j########", Addjtitle, Addholdingid, enumchroH, SrlNumberH, OpenBibMode.Add)
            Idxeditor.Parent = TpJDetial
            Idxeditor.Dock = DockStyle.Fill
            TpJDetial.Controls.Add(Idxeditor)
            TabIdx.SelectedIndex = TabIdx.TabPages.Count - 1 'Jump to latest added page
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Opens the selected record in Edit mode through SetTpJDetial, passing the whole ColallId
    ''' value without dropping its first character; this is skipped when IsHandled returns True.
    ''' </summary>
    Private Sub EditIdx()
        Dim CheckinID As String
        CheckinID = tgvSearch.CurrentRow.Cells("ColallId").Value
        If Not IsHandled(CheckinID) Then
            SetTpJDetial(CheckinID, "", OpenBibMode.Edit)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected record via DelIndex and then reloads the current page with
    ''' NavigatePage(pageNo); both steps are skipped when IsHandled returns True.
    ''' </summary>
    Private Sub DelIdx()
        Dim CheckinID As String
        CheckinID = tgvSearch.CurrentRow.Cells("ColallId").Value
        If Not IsHandled(CheckinID) Then
            DelIndex(CheckinID)
            NavigatePage(pageNo)
        End If
    End Sub
    ''' <summary>
    ''' Deletes an article record by jmarcid after a Yes/No confirmation, with the steps chosen by
    ''' searchBasic's search type. Rows are deleted from lib_srljtaglist, lib_srljmarcindex and
    ''' lib_srljfilter, each on its own connection. Then the SRLIndex article index is removed and
    ''' re-added for the id, the Solr entry is dropped when Solr is in use, and the deletion is
    ''' logged with saveHistory.
    ''' </summary>
    Private Sub DelIndex(ByVal Jid As String)
        Dim solr As New BelsaVik.SolrIndex
        Dim db As New DbExecute
        Dim iStatus As BelsaVik.SearchFrom
        iStatus = Me.searchBasic.searchPart.searchType
        Select Case iStatus
            'normal status
            Case BelsaVik.SearchFrom.Journal_index, BelsaVik.SearchFrom.Journal_index_normalsearch
                ' Journal-index searches delete the record rows only; the Exit Sub below means
                ' DisplayResult is not called on this path, whether or not the user confirmed.
                If MessageBox.Show("ต้องการลบรายการดรรชนีบทความนี้ออกจากฐานข้อมูลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    strSQL = "delete lib_srljtaglist where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "delete lib_srljmarcindex where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "delete lib_srljfilter where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                    Dim SrlIdx As SRLIndex = New SRLIndex(SrlIndexType.Article)
                    SrlIdx.removeIdx(Jid)
                    SrlIdx.addIdx(Jid)
                    If solr.UseSolr Then solr.RemoveIndex(Jid, True)
                    Fc.saveHistory(Jid, BelsaVik.Biblio.ActivityLog1.ลบบทความ_สารสังเขปบทความ)
                    MessageBox.Show(getMessage("ลบรายการบทความเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                End If
                Exit Sub

                'end normal status
            Case Else
                ' Other search types first clear jmarcid in lib_srlcheckinitem so no check-in item
                ' still points at the deleted id, then delete as above and take the editor off
                ' TpJDetial if it is shown; DisplayResult then runs whether or not the user
                ' confirmed.
                If MessageBox.Show("ต้องการลบรายการดรรชนีบทความนี้ออกจากฐานข้อมูลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    strSQL = "update lib_srlcheckinitem set jmarcid = null "
                    strSQL &= "where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "delete lib_srljtaglist where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "delete lib_srljmarcindex where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "delete lib_srljfilter where jmarcid=:jmarcid"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", Jid))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                    Dim SrlIdx As SRLIndex = New SRLIndex(SrlIndexType.Article)
                    SrlIdx.removeIdx(Jid)
                    SrlIdx.addIdx(Jid)
                    If solr.UseSolr Then solr.RemoveIndex(Jid, True)
                    Fc.saveHistory(Jid, BelsaVik.Biblio.ActivityLog1.ลบบทความ_สารสังเขปบทความ)
                    MessageBox.Show(getMessage("ลบรายการบทความออกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                    If TpJDetial.Controls.Contains(Idxeditor) Then
                        TpJDetial.Controls.Remove(Idxeditor)

                    End If

                End If
        End Select

        DisplayResult()
    End Sub
    ''' <summary>
    ''' Reverts indexing status for the selected issue after a Yes/No/Cancel prompt, undoing
    ''' AddIdx's change: 43 goes back to 56 and 44 goes to 45. Nothing happens without a current
    ''' row, and Cancel returns without refreshing the results.
    ''' </summary>
    Private Sub CalIndex()
        Dim AllMsg, checkinid As String
        AllMsg = ""
        checkinid = ""
        If Me.tgvSearch.CurrentRow Is Nothing OrElse Me.tgvSearch.CurrentRow.Index = -1 Then Exit Sub
        AllMsg &= getMessage("คุณต้องการยกเลิกการจัดทำบทความตั้งแต่ฉบับนี้ใช่หรือไม่ ?" & vbCrLf)
        AllMsg &= getMessage("- Yes หากต้องการยกเลิกตั้งแต่ฉบับนี้ " & vbCrLf)
        AllMsg &= getMessage("- No หากต้องการยกเลิกเฉพาะฉบับนี้")
        Select Case MessageBox.Show(AllMsg, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                Dim db As New DbExecute
                ' Yes acts only when ColallId starts with "c"; otherwise nothing is updated,
                ' though DisplayResult still runs. The variable checkinid actually receives the
                ' holding id of the selected check-in. Both updates then cover every check-in of
                ' that holding whose orderno is not below the selected one's.
                If CStr(Me.tgvSearch.CurrentRow.Cells.Item("ColallId").Value).Substring(0, 1) = "c" Then
                    strSQL = "select holdingid from lib_srlcheckin where checkinid =" & CStr(Me.tgvSearch.CurrentRow.Cells.Item("ColallId").Value).Substring(1)
                    db.OpenConn()
                    checkinid = db.GetResult(strSQL)
                    strSQL = "update lib_srlcheckin set idxfinishstatus=56 "
                    strSQL &= "where idxfinishstatus=43 and holdingid=:holdingid "
                    strSQL &= "and orderno>=(select orderno from lib_srlcheckin where checkinid=:checkinid)"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", checkinid))
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", CStr(Me.tgvSearch.CurrentRow.Cells.Item("ColallId").Value).Substring(1)))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    strSQL = "update lib_srlcheckin set idxfinishstatus=45 "
                    strSQL &= "where idxfinishstatus=44 and holdingid=:holdingid "
                    strSQL &= "and orderno>=(select orderno from lib_srlcheckin where checkinid=:checkinid)"
                    db.OpenConn()
                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", checkinid))
                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", CStr(Me.tgvSearch.CurrentRow.Cells.Item("ColallId").Value).Substring(1)))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()
                    MessageBox.Show(getMessage("ยกเลิกการจัดทำบทความเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                End If
            Case Windows.Forms.DialogResult.No
                ' No sets 56 on the selected check-in only, whatever its current status, and does
                ' not test for the "c" prefix.
                strSQL = "update lib_srlcheckin set idxfinishstatus=56 "
                strSQL &= "where checkinid =:checkinid"
                Dim db As New DbExecute
                db.OpenConn()
                Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", CStr(Me.tgvSearch.CurrentRow.Cells.Item("ColallId").Value).Substring(1)))
                Comm.ExecuteNonQuery()
                db.CloseConn()
                MessageBox.Show(getMessage("ยกเลิกการจัดทำบทความเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
        DisplayResult()
    End Sub

#End Region

#Region "Get Data"
    ''' <summary>
    ''' Fills the tscLocationfilter combo with active locations (locationstatus '1', excluding id
    ''' '99') ordered by id. Each is shown as "initial - name", in English when SysCulture is "en"
    ''' and in Thai otherwise.
    ''' </summary>
    Private Sub loadLocationfilter()
        strSQL = "select locationid, "
        If LocalSettings.Default.SysCulture.ToLower = "en" Then
            strSQL &= "locationinitial||' - '||locationnameeng locationname "
        Else
            strSQL &= "locationinitial||' - '||locationnamethai locationname "
        End If
        strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by locationid"

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        ' When GetRows returns Nothing along with an error text, the message is shown with code
        ' "05.<formID>.1.1" and the combo is left unbound.
        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' An "All Location" entry with id "0" is inserted at the top of the list, ahead of the
        ' ordered rows, with its label following the same culture test.
        Dim dr As DataRow = dt.NewRow
        dr("locationid") = "0"
        If LocalSettings.Default.SysCulture.ToLower = "en" Then
            dr("locationname") = "All Location"
        Else
            dr("locationname") = "ทั้งหมด"
        End If
        dt.Rows.InsertAt(dr, 0)
        ' DisplayMember and ValueMember are set before DataSource, so the first binding already
        ' uses these columns.
        ' Mono binds a list in a tool strip only once it has its form's binding context.
        tscLocationfilter.ComboBox.BindingContext = Me.BindingContext
        tscLocationfilter.ComboBox.DisplayMember = "locationname"
        tscLocationfilter.ComboBox.ValueMember = "locationid"
        tscLocationfilter.ComboBox.DataSource = dt
    End Sub

#End Region


End Class
