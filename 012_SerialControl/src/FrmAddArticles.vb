' Hosts the article-indexing worksheet for one serial check-in. It shows a header grid and a cover
' thumbnail, an article editor on the first tab, and on the second tab a grid of the articles
' already indexed for that check-in. The constructor stores the bib, holding, check-in, issue and
' ISSN values in fields that every later step reads, then builds the header and cover, opens a
' fresh editor and fills the article grid. Deletes run through deleteArticle, which clears
' database rows and search indexes, may reset the check-in's index status and replaces the editor
' if it showed a removed article. On closing, the form asks about the check-in's index status,
' releases the lib_bibhandle row for the editor's record, and reloads any open FrmMainJindxSearch
' window.
Imports BelsaVik
Imports System.Text.RegularExpressions
Public Class FrmAddArticles
    Inherits BelsaVik._inheritForm
    Const formID As Integer = 51

#Region "Variables"
    ''' <summary>
    ''' The editor currently shown in tab T1. loadTab, the grid's edit cell and deleteArticle each
    ''' replace it, and FormClosing reads its jmarc id, mode and save state.
    ''' </summary>
    Public _WsEditor As UscArticleEditor
    Private Fc As New SRLFunction
    Private JmarcID As String
    Private Jtitle As String
    Private editorMode As BelsaVik.OpenBibMode
    ''' <summary>
    ''' Shared by the SQL-building methods, so each one builds a new statement into it before use;
    ''' getUrlPath declares its own local of the same name.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Reused for every Oracle command the form issues; each statement creates a fresh command on
    ''' the connection of the DbExecute in hand.
    ''' </summary>
    Private Comm As Oracle.ManagedDataAccess.Client.OracleCommand
    Private DR As Oracle.ManagedDataAccess.Client.OracleDataReader
    Private Subfield As String
    Private DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter
    Private DS As New DataSet
    Private Lang As String
    Private tag853 As String
    ''' <summary>
    ''' The configured subfield delimiter as stored in the database. LoadAllidx swaps it for
    ''' ChrW(31) so the page patterns can match on \x1F.
    ''' </summary>
    Private _subfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' Exposed through datachage. It becomes "change" only when a delete leaves the check-in with
    ''' no index rows, and nothing sets it back.
    ''' </summary>
    Private upstatus As String = "notchange"

    ''' <summary>
    ''' Header values passed to the constructor; they feed the header grid, the cover file name and
    ''' every editor the form creates.
    ''' </summary>
    Private _title As String
    Private _ckid As String
    Private _bibid As String
    Private _holdid As String
    Private _unit As String
    Private _issn As String

    ''' <summary>
    ''' Filled by getUrlPath from one lib_fileurl row. picPath is the server location listed by
    ''' FileOperator, and dwnPath is the base for cover URLs; both stay empty if no row is found.
    ''' </summary>
    Private picPath As String = ""
    Private dwnPath As String = ""
    Private _picPath As String
    Private _picUser As String
    Private _picPass As String

    ''' <summary>
    ''' Cover file stem built from the numeric bib id followed by the holding id and the check-in
    ''' id; it is recomputed before each use.
    ''' </summary>
    Private picname As String
#End Region

    ''' <summary>
    ''' After every "b" is removed, bibid must still be numeric, because loadHeadder converts it
    ''' with CInt and throws otherwise.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal ckid As String, bibid As String, holdid As String, unit As String, issn As String, mode As OpenBibMode)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _title = title
        ' The fields have to be set before loadHeadder and loadTab run, because both read the
        ' fields rather than the parameters.
        _unit = unit
        _ckid = ckid
        _bibid = bibid
        _holdid = holdid
        _issn = issn

        loadHeadder()

        ' loadTab builds a blank editor in Eadd mode; LoadAllidx then fills the article list for
        ' _ckid.
        loadTab(_ckid, _title, _holdid, _unit, _issn, mode)
        LoadAllidx()
    End Sub

    ''' <summary>
    ''' Overridden with an empty body, so a Refresh call on this form does no work.
    ''' </summary>
    Public Overrides Sub Refresh()
    End Sub

    ''' <summary>
    ''' Returns upstatus: "notchange" from construction, and "change" once deleteArticle has left
    ''' the check-in with no index rows.
    ''' </summary>
    Public ReadOnly Property datachage() As String
        Get
            Return upstatus
        End Get
    End Property

    ''' <summary>
    ''' Fills the two-column header grid and then starts loading the cover thumbnail. Only the Title
    ''' and Issue labels depend on SysCulture; Bib ID and ISSN are the same in both branches.
    ''' </summary>
    Private Sub loadHeadder()
        dgvHeader.Rows.Clear()
        If ((BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en")) Then
            'bibid, ckid, issn ,title, unit  
            dgvHeader.Rows.Add("Bib ID", _bibid)
            dgvHeader.Rows.Add("ISSN", _issn)
            dgvHeader.Rows.Add("Title", _title)
            dgvHeader.Rows.Add("Issue", _unit)
        Else
            'bibid, ckid, issn ,title, unit  
            dgvHeader.Rows.Add("Bib ID", _bibid)
            dgvHeader.Rows.Add("ISSN", _issn)
            dgvHeader.Rows.Add("ชื่อเรื่อง", _title)
            dgvHeader.Rows.Add("ข้อมูลตัวเล่ม", _unit)
        End If
        '-- Start Show Cover -------------------------------------------------
        getUrlPath()
        ' Every "b" is removed and CInt drops leading zeros. For example, bibid "b00123" with
        ' holdid "7" and ckid "55" gives no "123" and picname "123755".
        Dim no As String = CInt(_bibid.Replace("b", "")).ToString
        picname = no & _holdid & _ckid
        ' getUrlPath must have run first so that dwnPath holds the base. The example gives
        ' dwnPath/123/123755-fc-t.gif?r= plus the ticks, and the tick count makes each load a
        ' distinct URL, so a cached thumbnail is not reused.
        Dim _strUrl As String = dwnPath & "/" & no & "/" & picname & "-fc-t.gif?r=" & Now.Ticks.ToString
        ' showFullCover is handed to ImageOnBrowser as the action for the cover control;
        ' btnCover_Click passes Nothing here instead.
        Dim _func As Action = AddressOf showFullCover
        ' Local fallback image path, with spaces encoded as %20 so it can be used inside the
        ' browser control's URL.
        Dim _NoImage As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
        Dim img As New BelsaVik.ImageOnBrowser()
        img.NavigateUrl(wbsCover, _strUrl, True, "", _NoImage, CType(_func, [Delegate]))
        '-- End Show Cover -------------------------------------------------
    End Sub

    ''' <summary>
    ''' Opens the full-size cover only when the server listing for /images/ plus the bib number
    ''' holds a name starting with picname followed by -fc-a.jpg; otherwise it does nothing.
    ''' </summary>
    Private Sub showFullCover()
        '*********************************************************************************
        '-- Start Show full cover -------------------------------------------------
        Dim no As String = CInt(_bibid.Replace("b", "")).ToString
        picname = no & _holdid & _ckid
        Dim fso As New BelsaVik.FileOperator
        'Get all files in server
        Dim FileServer As List(Of String) = fso.GetAllFile(picPath, "/images/" & no, 1, 0).Split("?").ToList
        If FileServer.Any(Function(o) o.StartsWith(picname & "-fc-a.jpg")) Then
            Dim FFull As New FrmFullCover(dwnPath & "/" & no & "/" & picname & "-fc-a.jpg")
            FFull.ShowDialog()
        End If
        '-- End Show full cover -------------------------------------------------
        '*********************************************************************************
    End Sub

    ''' <summary>
    ''' Replaces whatever is in T1 with a blank editor for the check-in, always in Eadd mode with
    ''' jmarc id "j########"; FormClosing compares the editor's id against that same literal.
    ''' </summary>
    Private Sub loadTab(ByVal ckid As String, ByVal title As String, holdid As String, unit As String, ByVal issn As String, ByVal m As OpenBibMode)
        T1.Controls.Clear()

        _WsEditor = New UscArticleEditor(ckid, "j########", title, holdid, unit, issn, OpenBibMode.Eadd)
        _WsEditor.Dock = DockStyle.Fill
        T1.Controls.Add(_WsEditor)
    End Sub

    ''' <summary>
    ''' Rebuilds the article grid from a join of the article filter, index and tag tables, keeping
    ''' the tag 773 rows for this check-in. The page text is cut out of each 773 field, and only
    ''' rows that have a subfield g are shown.
    ''' </summary>
    Private Sub LoadAllidx()
        dgvAllidx.Rows.Clear()
        '---------------
        strSQL = "select a.jmarcid,a.title,a.author,c.subfield as page, a.source from "
        strSQL &= "Lib_srljfilter a, Lib_srljmarcindex b, Lib_srljtaglist c "
        strSQL &= "where b.checkinid = :CheckinID and a.jmarcid = b.jmarcid and b.jmarcid=c.jmarcid "
        strSQL &= "and c.tagid = 773 order by b.jmarcid"
        '---------------
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim inParam() As BelsaVik.Database.SQLParam = _
            {New BelsaVik.Database.SQLParam(":CheckinID", _ckid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        dt = db.GetRows(strSQL, inParam)
        If dt Is Nothing Then
            Dim strms As String = db.GetError
            If strms <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & strms, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        '-------------
        dgvAllidx.Rows.Clear()

        ' n counts only the rows actually added, so ColNum stays 1-based and gap-free when rows
        ' without a subfield g are skipped.
        Dim n As Integer = 0
        For Each drArticle As DataRow In dt.Rows
            ' After this replace, each subfield starts with \x1F, the character the patterns below
            ' anchor on.
            Dim p As String = drArticle("page").ToString.Replace(_subfieldCode, ChrW(31))
            '-- แยก page -------------
            Dim pPart As String = ""
            Dim pPartFix As String = ""
            Dim fnPage As String = ""
            ' If the 773 text has no subfield g, the row is not added to the grid at all.
            Dim pageMatch As String = Regex.Match(p, "\x1F(g.*?)(\x1F|$)").ToString
            If pageMatch.Length > 0 Then
                ' When a subfield x is present, the page text ends at the next \x1F or a literal
                ' x; without one, everything after the page marker is kept.
                Dim pageSf As String = Regex.Match(p, "\x1F(x.*?)(\x1F|$)").ToString
                If pageSf <> "" Then
                    If (p.IndexOf("หน้า") <> -1) Then
                        ' Lazy match from "หน้า" up to the first \x1F or x; the match keeps that
                        ' ending character.
                        fnPage = Regex.Match(p, "(หน้า.*?)(\x1F|x)").ToString
                    ElseIf (p.IndexOf("p.") <> -1) Then
                        ' Only the first "p." counts. The text after it is given the "p." prefix
                        ' again and then cut at the next \x1F or x, keeping that character.
                        pPart = p.Substring(p.IndexOf("p.") + 2)
                        pPartFix = "p." & pPart
                        fnPage = Regex.Match(pPartFix, "(p.*?)(\x1F|x)").ToString
                    End If

                Else
                    If (p.IndexOf("หน้า") <> -1) Then
                        ' Adding 4 skips the four characters of "หน้า"; the marker is then put
                        ' back in front of the rest.
                        pPart = p.Substring(p.IndexOf("หน้า") + 4)
                        fnPage = "หน้า" & pPart
                    ElseIf (p.IndexOf("p.") <> -1) Then
                        ' Example: "\x1FgVol.3 p.12-15" has no subfield x and no "หน้า", so pPart
                        ' is "12-15" and fnPage is "p.12-15". Text with neither marker leaves
                        ' fnPage empty.
                        pPart = p.Substring(p.IndexOf("p.") + 2)
                        fnPage = "p." & pPart
                    End If
                End If

                ' Adds one row and then addresses it as the last row, filling its cells by column
                ' name.
                dgvAllidx.Rows.Add(1)
                Dim row As DataGridViewRow = dgvAllidx.Rows(dgvAllidx.Rows.Count - 1)
                row.Cells("ColNum").Value = n + 1
                row.Cells("ColJmarcID").Value = drArticle("jmarcid").ToString
                row.Cells("ColTitle").Value = drArticle("title").ToString
                row.Cells("ColAuthor").Value = drArticle("author").ToString
                row.Cells("Colpage").Value = fnPage
                row.Cells("ColEdit").Value = My.Resources.Resources.GridEdit16
                row.Cells("ColDel").Value = My.Resources.Resources.GridDelete16
                n += 1
            End If

        Next

        ' The delete button is enabled only when at least one article is listed. The select-all
        ' box is reset, and the tab caption shows the count with thousands separators, e.g. 1234
        ' as "1,234".
        tsbDel.Enabled = (dgvAllidx.Rows.Count > 0)
        '-------------
        ChkArtiAll.Checked = False
        '-----------
        T2.Text = getMessage("รายการบทความที่มีในฉบับ {0} รายการ", (dgvAllidx.Rows.Count).ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Handles each article in turn, keyed by jmarc id, with the title used in the prompt. A Yes
    ''' clears the article from the database and both search indexes, while a No unticks every grid
    ''' row. Either way, if the editor holds that article, it is replaced with a blank one.
    ''' </summary>
    Private Sub deleteArticle(ByVal arArticle As Dictionary(Of String, String))
        Dim strms As String = ""
        For Each sArt As KeyValuePair(Of String, String) In arArticle
            '------ ActivityLog1 --------------
            Dim msg As String = getMessage("ท่านต้องการลบบทความ ""{0}"" ใช่หรือไม่ ", sArt.Value)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim db As New BelsaVik.Database.DbExecute
                ' If the connection does not open, the article's rows are not touched, but the
                ' editor check below still runs.
                If db.OpenConn Then
                    Try
                        ' Detaches the check-in item first, then removes the tag, index and filter
                        ' rows for the jmarc id in that order, all on the one open connection.
                        strSQL = "update lib_srlcheckinitem set jmarcid = null "
                        strSQL &= "where(jmarcid=:jmarcid) and checkinid=:checkinid"
                        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", sArt.Key))
                        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", _ckid))
                        Comm.ExecuteNonQuery()
                        '---------
                        strSQL = "delete lib_srljtaglist where(jmarcid=:jmarcid)"
                        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", sArt.Key))
                        Comm.ExecuteNonQuery()
                        '---------
                        strSQL = "delete lib_srljmarcindex where(jmarcid=:jmarcid)"
                        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", sArt.Key))
                        Comm.ExecuteNonQuery()
                        '-------------
                        strSQL = "delete lib_srljfilter where jmarcid=:jmarcid"
                        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("jmarcid", sArt.Key))
                        Comm.ExecuteNonQuery()
                        '-- Delete Cache and Search Engine. ----------------------------------
                        Dim Solr As New BelsaVik.SolrIndex
                        If Solr.UseSolr Then
                            Solr.RemoveIndex(sArt.Key, True)
                        End If
                        Dim idx As New SRLIndex(BelsaVik.Catalogue.srlArticle)
                        idx.removeIdx(sArt.Key)
                        '------------------------------------------------------------------
                        Fc.saveHistory(sArt.Key, BelsaVik.Biblio.ActivityLog1.ลบบทความ_สารสังเขปบทความ)
                        ' Counts the index rows still attached to this check-in. When none remain,
                        ' idxfinishstatus is set to 43 and upstatus becomes "change".
                        Dim n As Integer = 0
                        strSQL = "select count(jmarcid) from lib_srljmarcindex where checkinid=:CheckinID"
                        Dim countParam() As BelsaVik.Database.SQLParam = _
                            {New BelsaVik.Database.SQLParam(":CheckinID", _ckid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
                        n = db.ExecuteScalar(strSQL, countParam)
                        strms = db.GetError()
                        ' An Exit Sub here or in the Catch abandons the rest of the dictionary and
                        ' the search-window refresh; Finally still closes the connection and
                        ' reloads the grid.
                        If strms <> "" Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & strms, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        If n = 0 Then
                            strSQL = "update lib_srlcheckin set idxfinishstatus=43 where checkinid=:checkinid"
                            db.OpenConn()
                            Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                            Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", _ckid))
                            Comm.ExecuteNonQuery()
                            db.CloseConn()
                            upstatus = "change"
                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Finally
                        ' Runs on every outcome, including the Exit Sub paths, so the grid
                        ' reflects whichever deletes did complete.
                        db.CloseConn()
                        LoadAllidx()
                    End Try
                    MessageBox.Show(getMessage("ลบรายการบทความเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' Declining clears the tick on all rows, not just this article's; later articles
                ' in the same dictionary are still prompted.
                For Each rowA As DataGridViewRow In dgvAllidx.Rows
                    rowA.Cells("ColArtChk").Value = False
                Next
            End If
            ' The editor's current values are read before the comparison, so a replacement editor
            ' keeps the title, holding, issue and ISSN it had.
            Dim editorJmarcId As String = _WsEditor.GetJmarcid()
            Dim Title As String = _WsEditor.GetTitle
            Dim holdid As String = _WsEditor.Getholdid
            Dim unit As String = _WsEditor.GetUnit
            Dim issn As String = _WsEditor.GetIssn
            ' If the editor shows the article just handled, T1 gets a fresh Eadd editor and tab 0
            ' is selected; this happens even when the delete was declined.
            If editorJmarcId = sArt.Key Then
                T1.Controls.Clear()
                Dim EditData As New UscArticleEditor
                EditData = New UscArticleEditor(_ckid, "j########", Title, holdid, unit, issn, OpenBibMode.Eadd)
                EditData.Dock = DockStyle.Fill
                T1.Controls.Add(EditData)
                _WsEditor = EditData
                '---------------
                TabCtArt.SelectedIndex = 0
            End If
        Next

        ' Runs once after the loop and reloads any open FrmMainJindxSearch MDI child;
        ' Me.ParentForm is dereferenced, so the form must have a parent here.
        For Each mdiChildrenForm As System.Windows.Forms.Form In Me.ParentForm.MdiChildren
            If mdiChildrenForm.Name = "FrmMainJindxSearch" Then
                DirectCast(mdiChildrenForm, FrmMainJindxSearch).loadMainIndex(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads the Book Cover row from lib_fileurl as one string joined by "|" and splits it into
    ''' picPath (part 0) and dwnPath (part 1).
    ''' </summary>
    Private Sub getUrlPath()
        Dim db As New BelsaVik.Database.DbExecute
        Dim strSQL As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim inParam() As BelsaVik.Database.SQLParam = _
            {New BelsaVik.Database.SQLParam(":GroupName", "Book Cover", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim result As String = db.GetResult(strSQL, inParam)
        If (result = "") AndAlso (db.GetError() <> "") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 8, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf result <> "" Then
            picPath = result.Split("|")(0)
            dwnPath = result.Split("|")(1)
        End If
    End Sub

    ''' <summary>
    ''' After the cover dialog closes, the thumbnail is reloaded with a new tick value so the
    ''' browser fetches the file again; no full-cover action is attached this time.
    ''' </summary>
    Private Sub btnCover_Click(sender As Object, e As EventArgs) Handles btnCover.Click
        Dim frm As New FrmSrlCover(_bibid, _holdid, _ckid, _title)
        frm.ShowDialog()
        Dim no As String = CInt(_bibid.Replace("b", "")).ToString
        picname = no & _holdid & _ckid
        Dim _strUrl As String = dwnPath & "/" & no & "/" & picname & "-fc-t.gif?r=" & Now.Ticks.ToString
        Dim _func As Action = Nothing
        Dim _NoImage As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
        Dim img As New BelsaVik.ImageOnBrowser()
        img.NavigateUrl(wbsCover, _strUrl, True, "", _NoImage, CType(_func, [Delegate]))
    End Sub

    ''' <summary>
    ''' Tab 1 is the article list; switching to it reloads from the database, so edits saved in the
    ''' editor tab appear.
    ''' </summary>
    Private Sub TabCtArt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabCtArt.SelectedIndexChanged
        If TabCtArt.SelectedIndex = 1 Then LoadAllidx()
    End Sub

    ''' <summary>
    ''' Ticks or clears every row; LoadAllidx sets the box back to unchecked after each reload.
    ''' </summary>
    Private Sub ChkArtiAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkArtiAll.CheckedChanged
        For Each row As DataGridViewRow In dgvAllidx.Rows
            row.Cells("ColArtChk").Value = ChkArtiAll.Checked
        Next
    End Sub
    ''' <summary>
    ''' EndEdit commits a checkbox that is still being edited so its tick is seen. Ticked rows
    ''' become a jmarc id to title map, and Dictionary.Add throws if the same id is ticked on two
    ''' rows.
    ''' </summary>
    Private Sub tsbDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click
        Dim arrArticle As New Dictionary(Of String, String)
        dgvAllidx.EndEdit()
        For Each row As DataGridViewRow In dgvAllidx.Rows
            '-- หา JmarcId ที่ถูกทำเครื่องหมาย -----------------
            If CType(row.Cells("ColArtChk").Value, Boolean) Then
                arrArticle.Add(row.Cells("ColJmarcID").Value.ToString, row.Cells("ColTitle").Value.ToString)
            End If
        Next
        '----------------------------------------------
        If arrArticle.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        deleteArticle(arrArticle)
        ' deleteArticle already reloads the grid in its Finally; this reload also covers the case
        ' where nothing was confirmed.
        LoadAllidx()
    End Sub
    ''' <summary>
    ''' Clicks on header cells (index -1) are ignored. The edit column opens the row's article in a
    ''' new Edit-mode editor built from the form's own header fields, and the delete column ticks
    ''' the row and deletes just that article.
    ''' </summary>
    Private Sub dgvAllidx_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAllidx.CellClick
        If (e.RowIndex = -1) OrElse (e.ColumnIndex = -1) Then Exit Sub
        Dim selJmarcId As String = dgvAllidx.CurrentRow.Cells("ColJmarcID").Value.ToString
        Dim ColName As String = dgvAllidx.Columns(e.ColumnIndex).Name
        If ColName = dgvAllidx.Columns("ColEdit").Name Then
            Dim Title As String = _title
            Dim holdid As String = _holdid
            Dim Unit As String = _unit
            Dim issn As String = _issn
            '------------------
            T1.Controls.Clear()
            _WsEditor = New UscArticleEditor(_ckid, selJmarcId, Title, holdid, Unit, issn, OpenBibMode.Edit)
            _WsEditor.Dock = DockStyle.Fill
            T1.Controls.Add(_WsEditor)
            '---------------
            TabCtArt.SelectedIndex = 0
        ElseIf ColName = dgvAllidx.Columns("ColDel").Name Then
            dgvAllidx.CurrentRow.Cells("ColArtChk").Value = True
            Dim arArt As New Dictionary(Of String, String)
            arArt.Add(dgvAllidx.CurrentRow.Cells("ColJmarcID").Value.ToString, dgvAllidx.CurrentRow.Cells("ColTitle").Value.ToString)
            deleteArticle(arArt)
            LoadAllidx()
        End If
    End Sub

    ''' <summary>
    ''' Takes one of two paths based on the editor's jmarc id. While the id is still "j########",
    ''' only a close confirmation is asked. Otherwise, the check-in's index row count, its
    ''' idxfinishstatus and the editor's save state choose among prompts that update lib_srlcheckin
    ''' and remove the lib_bibhandle row for this record, IP address and officer.
    ''' </summary>
    Private Sub FrmAddArticles_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim editorJmarcId As String
        '----------------
        Dim n As Integer = 0
        editorJmarcId = _WsEditor.GetJmarcid()
        editorMode = _WsEditor.GetMode()
        If editorJmarcId <> "j########" Then
            strSQL = "select count(jmarcid) from lib_srljmarcindex where checkinid=:CheckinID"
            Dim db As New BelsaVik.Database.DbExecute
            Dim countParam() As BelsaVik.Database.SQLParam = _
                {New BelsaVik.Database.SQLParam(":CheckinID", _ckid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            ' With no index rows for the check-in, the handler returns at once and the form closes
            ' without any prompt.
            n = db.ExecuteScalar(strSQL, countParam)
            If n = 0 Then Exit Sub
            '----------------
            strSQL = "select idxfinishstatus from lib_srlcheckin where checkinid=:CheckinID"
            Dim statusParam() As BelsaVik.Database.SQLParam = _
                {New BelsaVik.Database.SQLParam(":CheckinID", _ckid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            Dim status As String = db.GetResult(strSQL, statusParam)
            ' The status prompts apply only when the editor reports a completed save and was not
            ' opened in Eadd; otherwise control goes straight to the close confirmation below.
            If (_WsEditor.isSaveComplete) And (editorMode <> OpenBibMode.Eadd) Then
                If status <> "45" Then '<> บทความสมบูรณ์ 
                    Select Case MessageBox.Show("คุณจัดทำดรรชนีบทความในฉบับนี้เสร็จสมบูรณ์แล้วหรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        ' Yes sets status 45, sets itemstatusid 34 on the item linked to this
                        ' check-in, and releases the lib_bibhandle row; No sets status 44 and
                        ' releases the row. After either one, control continues to the close
                        ' confirmation.
                        Case Windows.Forms.DialogResult.Yes
                            Me.Cursor = Cursors.WaitCursor
                            If db.OpenConn() Then
                                Try
                                    strSQL = "update lib_srlcheckin set idxfinishstatus=45 where checkinid= :checkinid"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", _ckid))
                                    Comm.ExecuteNonQuery()
                                    '-----------
                                    strSQL = "update lib_item set itemstatusid=34 where itemid =(select itemid from lib_srlcheckin where  checkinid=:checkinid)"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", _ckid))
                                    Comm.ExecuteNonQuery()
                                    strSQL = "delete from lib_bibhandle where(bibid=:bibid)"
                                    strSQL &= " and (ipaddress = :ipaddress)"
                                    strSQL &= " and (officerid = :officerid)"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bibid", editorJmarcId))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("ipaddress", getIP.IP()))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", Member.Users.UserID))
                                    Comm.ExecuteNonQuery()
                                Catch ex As Exception
                                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                Finally
                                    db.CloseConn()
                                    For Each mdiChildrenForm As System.Windows.Forms.Form In Me.ParentForm.MdiChildren
                                        If mdiChildrenForm.Name = "FrmMainJindxSearch" Then
                                            DirectCast(mdiChildrenForm, FrmMainJindxSearch).loadMainIndex(1)
                                        End If
                                    Next
                                End Try
                                Me.Cursor = Cursors.Default
                            End If
                        Case Windows.Forms.DialogResult.No
                            Me.Cursor = Cursors.WaitCursor
                            If db.OpenConn() Then
                                Try
                                    strSQL = "update lib_srlcheckin set idxfinishstatus=44 where checkinid=:checkinid"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", _ckid))
                                    Comm.ExecuteNonQuery()
                                    strSQL = "delete from lib_bibhandle where(bibid=:bibid)"
                                    strSQL &= " and (ipaddress = :ipaddress)"
                                    strSQL &= " and (officerid = :officerid)"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bibid", editorJmarcId))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("ipaddress", getIP.IP()))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", Member.Users.UserID))
                                    Comm.ExecuteNonQuery()
                                Catch ex As Exception
                                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                Finally
                                    db.CloseConn()
                                    For Each mdiChildrenForm As System.Windows.Forms.Form In Me.ParentForm.MdiChildren
                                        If mdiChildrenForm.Name = "FrmMainJindxSearch" Then
                                            DirectCast(mdiChildrenForm, FrmMainJindxSearch).loadMainIndex(1)
                                        End If
                                    Next
                                End Try
                                Me.Cursor = Cursors.Default
                            End If
                        Case Else
                            ' Cancel keeps the form open; the close confirmation below still
                            ' follows, and only its No changes e.Cancel again.
                            e.Cancel = True
                    End Select
                Else
                    ' Reached when the status is already 45. Yes runs the editor's own save
                    ' handler, releases lib_bibhandle and returns, so the form closes without the
                    ' confirmation; No releases the row and returns the same way. If the
                    ' connection fails to open, control falls through to the confirmation.
                    Select Case MessageBox.Show("คุณต้องการบันทึกข้อมูลใช่หรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            _WsEditor.btnSave_Click(Nothing, Nothing)
                            If db.OpenConn() Then
                                Try
                                    strSQL = "delete from lib_bibhandle where(bibid=:bibid)"
                                    strSQL &= " and (ipaddress = :ipaddress)"
                                    strSQL &= " and (officerid = :officerid)"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bibid", editorJmarcId))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("ipaddress", getIP.IP()))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", Member.Users.UserID))
                                    Comm.ExecuteNonQuery()
                                Catch ex As Exception
                                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                Finally
                                    db.CloseConn()
                                    e.Cancel = False
                                End Try
                                Exit Sub
                            End If
                        Case Windows.Forms.DialogResult.No
                            e.Cancel = False
                            If db.OpenConn() Then
                                Try
                                    strSQL = "delete from lib_bibhandle where(bibid=:bibid)"
                                    strSQL &= " and (ipaddress = :ipaddress)"
                                    strSQL &= " and (officerid = :officerid)"
                                    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bibid", editorJmarcId))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("ipaddress", getIP.IP()))
                                    Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", Member.Users.UserID))
                                    Comm.ExecuteNonQuery()
                                Catch ex As Exception
                                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "4") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                Finally
                                    db.CloseConn()
                                End Try
                                Exit Sub
                            End If
                        Case Else
                            e.Cancel = True
                    End Select
                End If
            End If

            ' Yes releases the record through Fc.deleteBibHandle and reloads the search window; No
            ' cancels the close.
            Select Case MessageBox.Show("คุณต้องการปิดหน้า worksheet ใช่หรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    Fc.deleteBibHandle(editorJmarcId)
                    Me.Cursor = Cursors.WaitCursor
                    For Each mdiChildrenForm As System.Windows.Forms.Form In Me.ParentForm.MdiChildren
                        If mdiChildrenForm.Name = "FrmMainJindxSearch" Then
                            DirectCast(mdiChildrenForm, FrmMainJindxSearch).loadMainIndex(1)
                        End If
                    Next
                Case Windows.Forms.DialogResult.No
                    Me.Cursor = Cursors.Default
                    e.Cancel = True
            End Select
        Else
            ' For an editor still on "j########", closing only needs confirming and the search
            ' window reloaded.
            Select Case MessageBox.Show("คุณต้องการปิดหน้า worksheet ใช่หรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    Me.Cursor = Cursors.WaitCursor
                    For Each mdiChildrenForm As System.Windows.Forms.Form In Me.ParentForm.MdiChildren
                        If mdiChildrenForm.Name = "FrmMainJindxSearch" Then
                            DirectCast(mdiChildrenForm, FrmMainJindxSearch).loadMainIndex(1)
                        End If
                    Next
                Case Windows.Forms.DialogResult.No
                    Me.Cursor = Cursors.Default
                    e.Cancel = True
            End Select
        End If

    End Sub

End Class
