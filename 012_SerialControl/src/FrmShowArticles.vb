' Shows the articles indexed against one serial check-in and lets the user open each article in an
' editor or delete it. The constructor and Refresh both run getData, which builds the issue
' caption, and then LoadAllidx, which fills the article grid, using the check-in id passed in.
' Grid clicks either host a UscArticleEditor on the second tab or call deleteArticle.
' deleteArticle removes each confirmed article's rows and index entries, reloads the grid, and
' sets upstatus when the check-in has no articles left; callers read this through datachage.
Imports Oracle.ManagedDataAccess.Client
Imports System.Text.RegularExpressions
Imports BelsaVik
Public Class FrmShowArticles
    Inherits _inheritForm
    Private Const formID As Integer = 74
    Dim dtsub As New DataTable
    Dim strSQL As String
    Dim Comm As OracleCommand
    Dim da As OracleDataAdapter
    Dim DR As OracleDataReader
    Dim FC As New SRLFunction
    ''' <summary>
    ''' Bound as :checkinid in every query, so it must be set before getData or LoadAllidx runs.
    ''' </summary>
    Dim _Chkinid As String
    Dim _Jtitle As String
    Dim _Holdid As String
    Dim _ISSN As String
    Dim Line As String
    Dim En1 As String
    Dim En2 As String
    Dim En3 As String
    Dim En4 As String
    Dim En5 As String
    Dim En6 As String
    Dim Chr1 As String
    Dim Chr2 As String
    Dim Chr3 As String
    Dim Chr4 As String
    Dim Issuetype As String
    Dim Lang As String
    Public WsEditor As UscArticleEditor
    ''' <summary>
    ''' Starts as "notchange" and becomes "change" only in deleteArticle, when the last article of
    ''' the check-in is removed. Nothing in the form sets it back.
    ''' </summary>
    Dim upstatus As String = "notchange"
    Public Sub New(Checkinid As String, title As String, issn As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' These assignments come before getData and LoadAllidx because both bind _Chkinid in their
        ' queries.
        _Chkinid = Checkinid
        _Jtitle = title
        _ISSN = issn
        getData()
        LoadAllidx()
    End Sub
    Public ReadOnly Property datachage As String
        Get
            Return upstatus
        End Get
    End Property
    Public Overrides Sub Refresh()
        ' Runs in the same order as the constructor: the caption first, then the grid.
        getData()
        LoadAllidx()
    End Sub
    Private Sub getData()
        'Load Holdingid
        strSQL = "select a.*, "
        strSQL &= "b.holdingid, a.tagline, a.issuetype "
        strSQL &= "from lib_srlcheckin a, lib_srlmarcholding b, lib_srlstatus d "
        strSQL &= "where a.checkinid = :checkinid "
        strSQL &= "and a.holdingid=b.holdingid"
        Dim db As New Database.DbExecute
        Dim dt As New DataTable
        Try
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add(New OracleParameter("checkinid", _Chkinid))
            da = New OracleDataAdapter(Comm)
            da.Fill(dt)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            db.CloseConn()
        End Try
        ' Copies the tag line, holding id, the six enumeration levels, the four chronology levels
        ' and the issue type from the first check-in row. The second query and the caption below
        ' use these values.
        With dt.Rows(0)
            Line = .Item("tagline").ToString
            _Holdid = .Item("holdingid").ToString
            En1 = .Item("enumlev1").ToString
            En2 = .Item("enumlev2").ToString
            En3 = .Item("enumlev3").ToString
            En4 = .Item("enumlev4").ToString
            En5 = .Item("enumlev5").ToString
            En6 = .Item("enumlev6").ToString
            Chr1 = .Item("chrolev1").ToString
            Chr2 = .Item("chrolev2").ToString
            Chr3 = .Item("chrolev3").ToString
            Chr4 = .Item("chrolev4").ToString
            Issuetype = .Item("issuetype").ToString
        End With
        Dim FullIdx As String = ""
        Dim SubField As String = ""
        strSQL = "select subfield from LIB_SRLTAGLIST where linenumber=:linenumber"
        strSQL &= " and holdingid =:holdingid"
        ' This block has no Catch, so an error here closes the reader and connection in Finally
        ' and then goes on up to the caller.
        Try
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.BindByName = True
        Comm.Parameters.Add(New OracleParameter("linenumber", Line))
        Comm.Parameters.Add(New OracleParameter("holdingid", _Holdid))
        ' Reads only the first matching tag-list row. Its subfield text holds the captions, each
        ' one starting with ChrW(31) and a letter code.
        DR = Comm.ExecuteReader
        DR.Read()
        SubField = DR.Item("subfield").ToString
        ' The dataset is created fresh before FC.SearchSubfields runs, and the "SubFields" table
        ' is then read from it, so the two steps must stay in this order.
        SRLGlobalVar.dsVerify = New DataSet
        FC.SearchSubfields("008", _Holdid, SRLFunction.MarcType.Holding)
        dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")

        With dtsub.Rows(0)
            ' Takes characters 22 to 24 of the 008 value, which the MARC holdings format uses for
            ' the language code, and passes them to every ChangeDisplay call below.
            Lang = .Item("subfield").ToString.Substring(22, 3)
        End With
        ' Enumeration subfields a to f pair with En1 to En6 in that order, and each adds "caption
        ' value, ". If only a and b are present, FullIdx becomes "<a caption> <En1>, <b caption>
        ' <En2>, ".
        If SubField.IndexOf(ChrW(31) & "a") <> -1 Then
            FullIdx &= FC.SplitSubF(SubField, "a", 2) & " " & En1 & ", "
        End If
        If SubField.IndexOf(ChrW(31) & "b") <> -1 Then
            FullIdx &= FC.SplitSubF(SubField, "b", 2) & " " & En2 & ", "
        End If
        If SubField.IndexOf(ChrW(31) & "c") <> -1 Then
            FullIdx &= FC.SplitSubF(SubField, "c", 2) & " " & En3 & ", "
        End If
        If SubField.IndexOf(ChrW(31) & "d") <> -1 Then
            FullIdx &= FC.SplitSubF(SubField, "d", 2) & " " & En4 & ", "
        End If
        If SubField.IndexOf(ChrW(31) & "e") <> -1 Then
            FullIdx &= FC.SplitSubF(SubField, "e", 2) & " " & En5 & ", "
        End If
        If SubField.IndexOf(ChrW(31) & "f") <> -1 Then
            FullIdx &= FC.SplitSubF(SubField, "f", 2) & " " & En6 & ", "
        End If

        ' Chronology subfields are added in reverse, l to i with Chr4 to Chr1, so the highest
        ' chronology level is shown first. Each adds the ChangeDisplay result and a space.
        If SubField.IndexOf(ChrW(31) & "l") <> -1 Then
            FullIdx &= FC.ChangeDisplay(Chr4, FC.SplitSubF(SubField, "l", 2), Lang) & " "
        End If
        If SubField.IndexOf(ChrW(31) & "k") <> -1 Then
            FullIdx &= FC.ChangeDisplay(Chr3, FC.SplitSubF(SubField, "k", 2), Lang) & " "
        End If
        If SubField.IndexOf(ChrW(31) & "j") <> -1 Then
            FullIdx &= FC.ChangeDisplay(Chr2, FC.SplitSubF(SubField, "j", 2), Lang) & " "
        End If
        If SubField.IndexOf(ChrW(31) & "i") <> -1 Then
            FullIdx &= FC.ChangeDisplay(Chr1, FC.SplitSubF(SubField, "i", 2), Lang) & " "
        End If
        DR.Close()
        ' The caption goes through FC.subSymbol once, after every part has been joined, and only
        ' then is shown in LbLIssue.
        FullIdx = FC.subSymbol(FullIdx)
        LbLIssue.Text = FullIdx
        Finally
            If DR IsNot Nothing Then DR.Close()
            db.CloseConn()
        End Try
    End Sub
    Private Sub LoadAllidx()
        dgvAllidx.Rows.Clear()
        ' Joins each article to its tag 773 (the MARC host item entry) row. That row's subfield
        ' text is read as "page" so the page reference can be pulled from it.
        strSQL = "select a.jmarcid,a.title,a.author,c.subfield as page, a.source from "
        strSQL &= "Lib_srljfilter a, Lib_srljmarcindex b, Lib_srljtaglist c "
        strSQL &= "where b.checkinid = :checkinid and a.jmarcid = b.jmarcid and b.jmarcid=c.jmarcid "
        strSQL &= "and c.tagid = 773 order by b.jmarcid"
        Dim db As New Database.DbExecute
        Dim dt As New DataTable
        Try
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add(New OracleParameter("checkinid", _Chkinid))
            da = New OracleDataAdapter(Comm)
            da.Fill(dt)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            db.CloseConn()
        End Try

        With dgvAllidx
            .Rows.Clear()
            Dim cnt As Integer = 0
            For Each dr As DataRow In dt.Rows
                .Rows.Add(1)
                With .Rows(.Rows.Count - 1)
                    ' Row numbers start at 1 and follow the jmarcid order from the query, not the
                    ' database ids.
                    .Cells("ColNo").Value = cnt + 1
                    .Cells("ColJmarcid").Value = dr.Item("jmarcid").ToString
                    .Cells("ColTitle").Value = dr.Item("title").ToString
                    .Cells("ColAuthor").Value = dr.Item("author").ToString

                    Dim Fields As String = dr.Item("page").ToString
                    Dim pg As String = ""
                    Dim gg As String = ""
                    Dim tt As String = ""
                    ' Finds a subfield x, which starts with ChrW(31) and ends at the next
                    ' delimiter or at the end of the text. Whether one is present decides how the
                    ' page text is cut out below.
                    Dim matchX As String = Regex.Match(Fields, "\x1F(x.*?)(\x1F|$)").ToString
                    If matchX <> "" Then
                        If Fields.IndexOf("หน้า") <> -1 Then
                            ' Takes the text from "หน้า" up to the next delimiter or the letter x,
                            ' and that ending character stays in the match.
                            tt = Regex.Match(Fields, "(หน้า.*?)(\x1F|x)").ToString
                        ElseIf Fields.IndexOf("p.") <> -1 Then 'p.400 
                            ' With "\x1Fgp.12\x1Fx0125", pg is "12\x1Fx0125" and gg is
                            ' "p.12\x1Fx0125". The regex then gives "p.12" followed by the 0x1F
                            ' that ended the match.
                            pg = Fields.Substring(Fields.IndexOf("p.") + 2)
                            gg = "p." & pg
                            tt = Regex.Match(gg, "(p.*?)(\x1F|x)").ToString
                        End If
                    Else
                        ' With no subfield x, everything after the marker is kept. "หน้า" is four
                        ' UTF-16 characters, hence the +4, and "\x1Fgp.400" gives "p.400". If
                        ' neither marker is found, the page cell stays empty.
                        If Fields.IndexOf("หน้า") <> -1 Then
                            gg = Fields.Substring(Fields.IndexOf("หน้า") + 4)
                            tt = "หน้า" & gg
                        ElseIf Fields.IndexOf("p.") <> -1 Then
                            pg = Fields.Substring(Fields.IndexOf("p.") + 2)
                            tt = "p." & pg
                        End If
                    End If
                    .Cells("Colpage").Value = tt
                    .Cells("ColEdit").Value = My.Resources.GridEdit16
                    .Cells("ColDel").Value = My.Resources.GridDelete16
                    cnt = cnt + 1
                End With
            Next
        End With
        ' FormatNumber with 0 decimals adds thousands grouping, so 1234 rows show as "1,234"
        ' followed by the unit word.
        LblCntRowfind.Text = FormatNumber(dgvAllidx.Rows.Count, 0).ToString & " รายการ"

    End Sub
    ''' <summary>
    ''' Keys are jmarcids and values are titles, and the titles are only used in the confirmation
    ''' prompt. Each article is confirmed and deleted on its own connection, and any error ends the
    ''' whole loop through Exit Sub.
    ''' </summary>
    Private Sub deleteArticle(arArticle As Dictionary(Of String, String))
        Dim strError As String = ""
        Dim mySolrIndex As BelsaVik.SolrIndex = New BelsaVik.SolrIndex
        Dim mySrlIndex As SRLIndex
        For Each art As KeyValuePair(Of String, String) In arArticle
            Dim message As String = getMessage("ท่านต้องการลบบทความ ""{0}"" ใช่หรือไม่ ", {art.Value})
            If MessageBox.Show(message, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim db As New Database.DbExecute
                If db.OpenConn Then
                    Try
                        ' The check-in item keeps its row, and only its link to the article is
                        ' cleared. The rows for the article in the tag list, the index and the
                        ' filter tables are then deleted, in that order.
                        strSQL = "update lib_srlcheckinitem Set jmarcid = null "
                        strSQL &= "where(jmarcid=:jmarcid) and checkinid=:checkinid"
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.BindByName = True
                        Comm.Parameters.Add(New OracleParameter("jmarcid", art.Key))
                        Comm.Parameters.Add(New OracleParameter("checkinid", _Chkinid))
                        Comm.ExecuteNonQuery()

                        strSQL = "delete lib_srljtaglist where(jmarcid=:jmarcid)"
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.BindByName = True
                        Comm.Parameters.Add(New OracleParameter("jmarcid", art.Key))
                        Comm.ExecuteNonQuery()

                        strSQL = "delete lib_srljmarcindex where(jmarcid=:jmarcid)"
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.BindByName = True
                        Comm.Parameters.Add(New OracleParameter("jmarcid", art.Key))
                        Comm.ExecuteNonQuery()


                        strSQL = "delete lib_srljfilter where jmarcid=:jmarcid"
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.BindByName = True
                        Comm.Parameters.Add(New OracleParameter("jmarcid", art.Key))
                        Comm.ExecuteNonQuery()

                        ' The Solr entry is removed only when the Solr index is turned on. The
                        ' SRLIndex remove and add calls run every time.
                        If mySolrIndex.UseSolr Then
                            mySolrIndex.RemoveIndex(art.Key, True)
                        End If
                        mySrlIndex = New SRLIndex(SrlIndexType.Article)
                        mySrlIndex.removeIdx(art.Key)
                        mySrlIndex.addIdx(art.Key)

                        FC.saveHistory(art.Key, BelsaVik.Biblio.ActivityLog1.ลบบทความ_สารสังเขปบทความ)
                        'update สถานะถ้าบทความใน Checkin ถูกลบออกหมดแล้ว
                        Dim _Cnt As Integer = 0
                        ' Counts the articles still linked to this check-in, after this article's
                        ' index row has been deleted.
                        strSQL = "select count(jmarcid) from lib_srljmarcindex where checkinid=:checkinid"
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.BindByName = True
                        Comm.Parameters.Add(New OracleParameter("checkinid", _Chkinid))
                        _Cnt = Convert.ToInt32(Comm.ExecuteScalar())

                        strError = db.GetError
                        If strError <> "" Then
                            MessageBox.Show(String.Concat(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1"), vbNewLine, strError), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        ' Only when no articles are left is the check-in's idxfinishstatus set to
                        ' 43, and upstatus is then marked so callers can see the change.
                        If _Cnt = 0 Then
                            strSQL = "update lib_srlcheckin set idxfinishstatus=43 where checkinid=:checkinid"
                            db.OpenConn()
                            Comm = New OracleCommand(strSQL, db.Conn)
                            Comm.BindByName = True
                            Comm.Parameters.Add(New OracleParameter("checkinid", _Chkinid))
                            Comm.ExecuteNonQuery()
                            db.CloseConn()
                            upstatus = "change"
                        End If
                        MessageBox.Show(getMessage("ลบรายการบทความเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(String.Concat(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "3"), vbNewLine, ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Finally
                        db.CloseConn()
                        LoadAllidx()

                        If T2.Controls.Contains(WsEditor) Then
                            T2.Controls.Remove(WsEditor)
                        End If

                    End Try
                End If
            End If
        Next
    End Sub

    Private Sub TabShowArti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabShowArti.SelectedIndexChanged
        ' Going back to the list tab reloads the grid so that changes saved in the editor show up.
        If TabShowArti.SelectedIndex = 0 Then
            LoadAllidx()
        End If
    End Sub
    Private Sub dgvAllidx_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAllidx.CellClick
        ' A header row or header column gives an index of -1, so those clicks are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        End If

        Dim jm As String = dgvAllidx.CurrentRow.Cells("ColJmarcid").Value.ToString
        Select Case dgvAllidx.Columns(e.ColumnIndex).Name
            Case dgvAllidx.Columns("ColEdit").Name
                ' Only one editor is hosted at a time, and it opens in Edit mode for the clicked
                ' jmarcid. Setting SelectedIndex to 1 raises SelectedIndexChanged, but that
                ' handler only reloads for tab 0.
                T2.Controls.Clear()
                WsEditor = New UscArticleEditor(_Chkinid, jm, "", "", "", "", BelsaVik.OpenBibMode.Edit)
                WsEditor.Dock = DockStyle.Fill
                T2.Controls.Add(WsEditor)
                TabShowArti.SelectedIndex = 1
                LoadAllidx()
                Exit Sub
            Case dgvAllidx.Columns("ColDel").Name
                ' Passes a dictionary with a single entry. deleteArticle reloads the grid in its
                ' Finally block, and the call below reloads it once more.
                deleteArticle(New Dictionary(Of String, String) From {{dgvAllidx.CurrentRow.Cells("ColJmarcid").Value.ToString, dgvAllidx.CurrentRow.Cells("ColTitle").Value.ToString}})
                LoadAllidx()
                Exit Sub
        End Select
    End Sub


End Class
