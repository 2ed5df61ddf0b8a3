Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
''' <summary>
''' The MARC worksheet of one journal article (the article index): tag, indicators and data rows
''' checked against the article format (VerifyJTag), saved as lib_srljmarcindex (the article of a
''' checked-in issue), lib_srljtaglist (its fields) and lib_srljfilter (title, author, language,
''' branch, source and year the searches filter on), then put in the article search indexes
''' (SRLIndex, and Solr when it is used). A new article starts from the issue's host entry (773).
''' </summary>
Public Class UscArticleEditor
    Private Const formID As Integer = 143
    Private Const NewID As String = "j########"
    Private _checkinID, _jmarcID, _title, _holdID, _unit, _issn As String
    Private _mode As OpenBibMode
    Private _isSave As Boolean = True
    Private _saveComplete As Boolean = False
    Private _verify As VerifyJTag
    Private Fc As New SRLFunction
    Private code As String = Library.LibConfig.SubfieldCode

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal checkinID As String, ByVal jmarcID As String, ByVal title As String, ByVal holdID As String, ByVal unit As String, ByVal issn As String, ByVal mode As OpenBibMode)
        Me.New()
        _checkinID = checkinID : _jmarcID = jmarcID : _title = title : _holdID = holdID : _unit = unit : _issn = issn : _mode = mode
        _verify = New VerifyJTag
        lblIssue.Text = String.Join("  ", {title, unit, issn}.Where(Function(s) s <> ""))
        If jmarcID = NewID OrElse jmarcID = "" Then
            _jmarcID = NewID
            txtLeader.Text = "00000naa a2200000 a 4500"
            dgvWorksheet.Rows.Add("100", "0", " ", code & "a")
            dgvWorksheet.Rows.Add("245", "1", "0", code & "a")
            dgvWorksheet.Rows.Add("650", " ", "4", code & "a")
            dgvWorksheet.Rows.Add("773", "0", " ", code & "t" & title & If(unit <> "", " " & code & "g" & unit, "") & If(issn <> "" AndAlso issn <> "-", " " & code & "x" & issn, ""))
        Else
            Dim db As New DbExecute
            txtLeader.Text = db.GetResult("select leader from lib_srljmarcindex where jmarcid=:jmarcid", New SQLParam(":jmarcid", jmarcID))
            If _checkinID = "" Then _checkinID = db.GetResult("select checkinid from lib_srljmarcindex where jmarcid=:jmarcid", New SQLParam(":jmarcid", jmarcID))
            Dim dt As DataTable = db.GetRows("select tagid, indicator1, indicator2, subfield from lib_srljtaglist where jmarcid=:jmarcid order by linenumber", New SQLParam(":jmarcid", jmarcID))
            If dt IsNot Nothing Then
                For Each r As DataRow In dt.Rows
                    dgvWorksheet.Rows.Add(r("tagid").ToString, r("indicator1").ToString, r("indicator2").ToString, r("subfield").ToString.Replace(Chr(31), code).Replace(Chr(30), ""))
                Next
            End If
        End If
        Dim ro As Boolean = mode = OpenBibMode.ViewBib
        dgvWorksheet.ReadOnly = ro
        btnSave.Enabled = Not ro : btnAddTag.Enabled = Not ro : btnDelTag.Enabled = Not ro
    End Sub

    Public Function GetJmarcid() As String
        Return _jmarcID
    End Function
    Public Function GetTitle() As String
        Return _title
    End Function
    Public Function Getholdid() As String
        Return _holdID
    End Function
    Public Function GetUnit() As String
        Return _unit
    End Function
    Public Function GetIssn() As String
        Return _issn
    End Function
    Public Function GetMode() As OpenBibMode
        Return _mode
    End Function
    Public Function GetCheckin() As String
        Return _checkinID
    End Function
    ''' <summary>True while the worksheet holds no change left unsaved.</summary>
    Public Function GetSave() As Boolean
        Return _isSave
    End Function
    ''' <summary>True once the article has been saved from this editor.</summary>
    Public ReadOnly Property isSaveComplete As Boolean
        Get
            Return _saveComplete
        End Get
    End Property

    Private Sub dgvWorksheet_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvWorksheet.CellValueChanged
        If e.RowIndex >= 0 Then _isSave = False
    End Sub

    Private Sub btnAddTag_Click(sender As Object, e As EventArgs) Handles btnAddTag.Click
        Dim frm As New FrmIndxAddTag
        If frm.ShowDialog = DialogResult.OK Then
            dgvWorksheet.Rows.Add(frm.MarcTag, frm.Ind1, frm.Ind2, If(frm.Data = "", code & "a", frm.Data))
            _isSave = False
        End If
    End Sub

    Private Sub btnDelTag_Click(sender As Object, e As EventArgs) Handles btnDelTag.Click
        If dgvWorksheet.CurrentRow Is Nothing OrElse dgvWorksheet.CurrentRow.IsNewRow Then Exit Sub
        dgvWorksheet.Rows.Remove(dgvWorksheet.CurrentRow)
        _isSave = False
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Dim frm As New FrmIndxHelpMarc
        frm.Show()
    End Sub

    ''' <summary>The first value of a subfield of the first row with the tag, or "".</summary>
    Private Function Value(ByVal tag As String, ByVal subfield As String) As String
        For Each r As DataGridViewRow In dgvWorksheet.Rows
            If Not r.IsNewRow AndAlso CStr(r.Cells(0).Value) = tag Then Return Fc.SplitSubF(If(CStr(r.Cells(3).Value), ""), subfield, 2).Trim(" "c, "/"c, ":"c, "."c, ","c)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Saves the worksheet. Called by the Save button and by the screens that close the editor.
    ''' </summary>
    Public Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        dgvWorksheet.EndEdit()
        Dim rows = dgvWorksheet.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells(0).Value) <> "").ToList
        For Each r In rows
            ' The article format checks a blank indicator written as "#".
            Dim ind1 As String = If(CStr(r.Cells(1).Value), "").Trim, ind2 As String = If(CStr(r.Cells(2).Value), "").Trim
            Dim msg As String = _verify.VerifyData(CStr(r.Cells(0).Value), If(ind1 = "", "#", ind1), If(ind2 = "", "#", ind2), If(CStr(r.Cells(3).Value), ""))
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        Dim title As String = Value("245", "a")
        If title = "" Then
            MessageBox.Show(MessageLanguage.getMessage([GetType], "กรุณาระบุชื่อบทความ (245 $a)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim isNew As Boolean = _jmarcID = NewID
        Dim db As New DbExecute
        If Not db.OpenConn Then Exit Sub
        Dim tx As OracleTransaction = db.Conn.BeginTransaction
        Dim cm As OracleCommand = db.Conn.CreateCommand
        cm.Transaction = tx
        cm.BindByName = True
        Dim run = Sub(sql As String, args() As Object)
                      cm.CommandText = sql
                      cm.Parameters.Clear()
                      For i As Integer = 0 To args.Length - 1 Step 2
                          cm.Parameters.Add(New OracleParameter(CStr(args(i)), args(i + 1)))
                      Next
                      cm.ExecuteNonQuery()
                  End Sub
        Try
            If isNew Then
                _jmarcID = Fc.genJmarcID
                run("insert into lib_srljmarcindex(checkinid, jmarcid, leader) values(:checkinid, :jmarcid, :leader)", {"checkinid", _checkinID, "jmarcid", _jmarcID, "leader", txtLeader.Text})
            Else
                run("update lib_srljmarcindex set leader=:leader where jmarcid=:jmarcid", {"leader", txtLeader.Text, "jmarcid", _jmarcID})
                run("delete from lib_srljtaglist where jmarcid=:jmarcid", {"jmarcid", _jmarcID})
                run("delete from lib_srljfilter where jmarcid=:jmarcid", {"jmarcid", _jmarcID})
            End If
            Dim line As Integer = 1
            For Each r In rows
                Dim tag As String = CStr(r.Cells(0).Value)
                run("insert into lib_srljtaglist(jmarcid, tagid, indicator1, indicator2, subfield, linenumber) values(:jmarcid, :tagid, :ind1, :ind2, :subfield, :line)",
                    {"jmarcid", _jmarcID, "tagid", tag, "ind1", If(CStr(r.Cells(1).Value), " "), "ind2", If(CStr(r.Cells(2).Value), " "), "subfield", SrlGlobalFuction.Disp2Marc(tag, If(CStr(r.Cells(3).Value), "")), "line", line})
                line += 1
            Next
            run("insert into lib_srljfilter(jmarcid, bibid, title, author, lang, locationid, source, pubbeyear, checkinid) " &
                "select :jmarcid, h.bibid, :title, :author, nvl(b.lang, 'tha'), h.locationid, :source, :year, c.checkinid " &
                "from lib_srlcheckin c join lib_srlmarcholding h on h.holdingid=c.holdingid left join lib_bibinfo b on b.bibid=h.bibid where c.checkinid=:checkinid",
                {"jmarcid", _jmarcID, "title", title, "author", Value("100", "a"), "source", Value("773", "t"), "year", ArticleYear(), "checkinid", _checkinID})
            ' The issue is being indexed once it has an article.
            run("update lib_srlcheckin set idxfinishstatus=44 where checkinid=:checkinid and idxfinishstatus=43", {"checkinid", _checkinID})
            tx.Commit()
        Catch ex As Exception
            tx.Rollback()
            db.CloseConn()
            If isNew Then _jmarcID = NewID
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        db.CloseConn()
        Dim idx As New SRLIndex(Catalogue.srlArticle)
        If Not isNew Then idx.removeIdx(_jmarcID)
        idx.addIdx(_jmarcID)
        Dim solr As New SolrIndex
        If solr.UseSolr Then
            If isNew Then solr.CreateIndex(_jmarcID, True) Else solr.UpdateIndex(_jmarcID, True)
        End If
        Fc.saveHistory(_jmarcID, If(isNew, 1, 2))
        ' A saved new article is an existing one from now on.
        If isNew Then _mode = OpenBibMode.Edit
        _isSave = True
        _saveComplete = True
        If sender IsNot Nothing Then MessageBox.Show(MessageLanguage.getMessage([GetType], "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>The article's year: from the host entry's $g ("2024"), else the check-in's first chronology level.</summary>
    Private Function ArticleYear() As String
        Dim m = System.Text.RegularExpressions.Regex.Match(Value("773", "g"), "[0-9]{4}")
        If m.Success Then Return m.Value
        Return New DbExecute().GetResult("select chrolev1 from lib_srlcheckin where checkinid=:checkinid", New SQLParam(":checkinid", _checkinID))
    End Function
End Class
