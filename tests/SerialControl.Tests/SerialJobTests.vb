Imports BelsaVik.Database

''' <summary>
''' The serial control jobs, each opened from the module's menu node as the shell's drop-down does,
''' against the stand-in database (db/seed/serial.sql).
''' </summary>
Public Class SerialJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As SerialControl.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New SerialControl.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>Runs action while onForm handles the first open window that match picks (a dialog action shows).</summary>
    Friend Shared Sub WithForm(match As Func(Of Form, Boolean), onForm As Action(Of Form), action As Action)
        Dim handled As Boolean = False
        Dim tm As New Timer With {.Interval = 150}
        AddHandler tm.Tick, Sub()
                                Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                If handled OrElse f Is Nothing Then Return
                                handled = True
                                tm.Stop()
                                onForm(f)
                                ' Mono's modal loop waits for one more message before it sees DialogResult.
                                If f.Visible AndAlso f.DialogResult <> DialogResult.None Then f.Close()
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Stop()
            tm.Dispose()
        End Try
    End Sub

    Friend Shared Sub WithDialog(Of T As Form)(onDialog As Action(Of T), action As Action)
        WithForm(Function(f) TypeOf f Is T, Sub(f) onDialog(CType(f, T)), action)
    End Sub

    ''' <summary>Runs action, typing text into the InputBox it asks.</summary>
    Friend Shared Sub WithInput(text As String, action As Action)
        WithForm(Function(f) f.GetType Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any,
                 Sub(f)
                     f.Controls.OfType(Of TextBox).First.Text = text
                     f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                 End Sub, action)
    End Sub

    ''' <summary>
    ''' E01: a journal waiting for its holdings record gets one (the built-in worksheet, 008 and a
    ''' monthly 853), its card predicts a year of issues of which the first is the one in hand, and
    ''' the next one is checked in from the check-in grid.
    ''' </summary>
    <Fact>
    Public Sub AHoldingIsCreatedItsIssuesPredictedAndOneCheckedIn()
        Dim search = Session.OpenFromMenu(menu, "ChnodeNormalCk")
        Dim waiting = Session.Find(Of DataGridView)(search, "dgvMainHold")
        Dim row = waiting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColBibIDlist").Value) = "7001")
        waiting.CurrentCell = row.Cells("ColBibIDlist")
        Session.Raise(search, "dgvMainHold_CellDoubleClick", waiting, New DataGridViewCellEventArgs(waiting.CurrentCell.ColumnIndex, row.Index))
        Dim checkin = CType(BelsaVik.PublicVar.MainForm.ActiveMdiChild, SerialControl.FrmMainCheckin)
        Dim editor = Session.Find(Of TabPage)(checkin, "T1").Controls.OfType(Of SerialControl.UscMARCHoldEditor).Single
        Dim tags = Session.Find(Of DataGridView)(editor, "dgvHoldsWorkSheet").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList
        Assert.Equal({"008", "853"}, tags)
        Dim said As New List(Of String)
        WithDialog(Of SerialControl.DlgSavePattern)(Sub(d) d.Close(), Sub() said = Session.Answering("OK", Sub() Session.Raise(editor, "tbBtSave_Click", Nothing, EventArgs.Empty)))
        Dim hold As String = Scalar("select holdingid from lib_srlmarcholding where bibid='7001'")
        Assert.True(hold <> "", String.Join(" | ", said))
        Assert.Equal("2", Scalar("select count(*) from lib_srltaglist where holdingid=:h", New SQLParam(":h", hold)))

        Dim card = Session.Find(Of TabPage)(checkin, "T2").Controls.OfType(Of SerialControl.CheckInCard).Single
        Session.Find(Of DateTimePicker)(card, "dtpExpect").Value = New Date(2024, 1, 10)
        Dim start = Session.Find(Of DataGridView)(card, "dgvStart")
        For Each r As DataGridViewRow In start.Rows
            r.Cells(2).Value = If(CStr(r.Cells(0).Value) = "a", "5", If(CStr(r.Cells(0).Value) = "b", "1", If(CStr(r.Cells(0).Value) = "i", "2024", "01")))
        Next
        WithDialog(Of SerialControl.FrmPreview)(Sub(p) Session.Raise(p, "BtnSuccess_Click", Nothing, EventArgs.Empty),
                                                Sub() Session.Answering("OK", Sub() Session.Raise(card, "btnGenerate_Click", Nothing, EventArgs.Empty)))
        Dim issues = db.GetRows("select enumlev1, enumlev2, chrolev2, checkstatus, checkinid from lib_srlcheckin where holdingid=:h order by orderno", New SQLParam(":h", hold))
        Assert.Equal(12, issues.Rows.Count)
        Assert.Equal("29", issues.Rows(0)("checkstatus").ToString)
        Assert.Equal({"5", "12", "12"}, {issues.Rows(11)("enumlev1").ToString, issues.Rows(11)("enumlev2").ToString, issues.Rows(11)("chrolev2").ToString})

        Dim grid = Session.Find(Of TabPage)(checkin, "T3").Controls.OfType(Of SerialControl.MCheckin).Single
        Dim page = Session.Find(Of DataGridView)(grid, "dtgCheck")
        Dim second As String = issues.Rows(1)("checkinid").ToString
        page.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColChk").Value) = second).Cells("ColCID").Value = True
        Session.Answering("OK", Sub() Session.Raise(grid, "cmdCheckin_Click", Nothing, EventArgs.Empty))
        Assert.Equal("29", Scalar("select checkstatus from lib_srlcheckin where checkinid=:c", New SQLParam(":c", second)))
        checkin.Close()
        search.Close()
    End Sub

    ''' <summary>
    ''' E01: a Bib ID search keeps its type and finds the journal's holding, and a double-click on a
    ''' title search's heading opens the holding's check-in.
    ''' </summary>
    <Fact>
    Public Sub TheHoldingsSearchFindsByBibIdAndOpensATitlesHolding()
        Dim search = Session.OpenFromMenu(menu, "ChnodeNormalCk")
        Session.Find(Of TabControl)(search, "TabMainHold").SelectedIndex = 1
        Dim types = Session.Find(Of ComboBox)(search, "cmbType")
        Dim found = Session.Find(Of DataGridView)(search, "tgvSearch")
        types.SelectedValue = BelsaVik.SearchFrom.BibID
        Session.Find(Of TextBox)(search, "txtSearch").Text = "7003"
        Dim said = Session.Answering("OK", Sub() Session.Raise(search, "btnSearch_Click", search, EventArgs.Empty))
        Assert.Equal(BelsaVik.SearchFrom.BibID, CType(types.SelectedValue, BelsaVik.SearchFrom))
        Assert.True(found.Rows.Count > 0, String.Join(" | ", said))
        Assert.Equal("h00000003", CStr(found.Rows(0).Cells("ColHoldID").Value))
        types.SelectedValue = BelsaVik.SearchFrom.Title
        Session.Find(Of TextBox)(search, "txtSearch").Text = "journal"
        said = Session.Answering("OK", Sub() Session.Raise(search, "btnSearch_Click", search, EventArgs.Empty))
        Assert.True(found.Rows.Count > 0, String.Join(" | ", said))
        found.CurrentCell = found.Rows(0).Cells(1)
        Session.Raise(search, "tgvSearch_CellDoubleClick", found, New DataGridViewCellEventArgs(1, 0))
        Dim checkin = BelsaVik.PublicVar.MainForm.ActiveMdiChild
        Assert.IsType(Of SerialControl.FrmMainCheckin)(checkin)
        Assert.Contains(Session.Find(Of DataGridView)(checkin, "dgvHeader").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "7002")
        checkin.Close()
        search.Close()
    End Sub

    ''' <summary>
    ''' E08, E06: a late issue checked in on the grid and undone is late again without a receive date
    ''' (so the claims count it), and the grid keeps showing its year after each.
    ''' </summary>
    <Fact>
    Public Sub AnIssueCheckedInAndUndoneIsLateAgainAndTheGridStays()
        db.Execute("update lib_srlcheckin set checkstatus=30 where checkinid=10")
        Dim checkin = OpenCheckIn("7002", "h00000001")
        Dim grid = Session.Find(Of TabPage)(checkin, "T3").Controls.OfType(Of SerialControl.MCheckin).Single
        Dim years = Session.Find(Of TabControl)(grid, "tbpCheckin")
        For Each action In {"cmdCheckin_Click", "tsmUndoCheck_Click"}
            Dim page = Session.Find(Of DataGridView)(years.SelectedTab, "dtgCheck")
            page.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColChk").Value) = "10").Cells("ColCID").Value = True
            page.Focus()
            Session.Answering("Yes", Sub() Session.Raise(grid, action, Nothing, EventArgs.Empty))
            Assert.True(years.SelectedTab IsNot Nothing AndAlso years.SelectedTab.Controls(0).Visible, action)
        Next
        Assert.Equal({"30", ""}, {Scalar("select checkstatus from lib_srlcheckin where checkinid=10"), Scalar("select receivedate from lib_srlcheckin where checkinid=10")})
        checkin.Close()
    End Sub

    ''' <summary>E04: two received issues ticked on the check-in grid are prepared as one bound volume.</summary>
    <Fact>
    Public Sub TwoReceivedIssuesArePreparedForBinding()
        Dim checkin = OpenCheckIn("7002", "h00000001")
        Dim grid = Session.Find(Of TabPage)(checkin, "T3").Controls.OfType(Of SerialControl.MCheckin).Single
        Dim page = Session.Find(Of DataGridView)(grid, "dtgCheck")
        For Each r In page.Rows.Cast(Of DataGridViewRow).Where(Function(x) {"2", "3"}.Contains(CStr(x.Cells("ColChk").Value)))
            r.Cells("ColCID").Value = True
        Next
        Dim said = Session.Answering("OK", Sub() Session.Raise(grid, "smiCreateBind_Click", Nothing, EventArgs.Empty))
        Dim bind As String = Scalar("select bindid from lib_srlcheckin where checkinid=2")
        Assert.True(bind <> "", String.Join(" | ", said))
        Assert.Equal("2", Scalar("select count(*) from lib_srlcheckin where bindid=:b and checkstatus=48", New SQLParam(":b", bind)))
        Assert.Equal("46", Scalar("select checkstatus from lib_srlcheckin where bindid=:b and issuetype=50", New SQLParam(":b", bind)))
        checkin.Close()
    End Sub

    ''' <summary>E01 (MCheckin's cancel): an awaited issue ticked on the check-in grid and cancelled is stored as cancelled (41).</summary>
    <Fact>
    Public Sub AnAwaitedIssueCancelledOnTheGridIsStoredAsCancelled()
        Dim checkin = OpenCheckIn("7002", "h00000001")
        Dim grid = Session.Find(Of TabPage)(checkin, "T3").Controls.OfType(Of SerialControl.MCheckin).Single
        Dim page = Session.Find(Of DataGridView)(grid, "dtgCheck")
        page.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColChk").Value) = "12").Cells("ColCID").Value = True
        Dim said = Session.Answering("Yes", Sub() Session.Raise(grid, "tsmCancelList_Click", Nothing, EventArgs.Empty))
        Assert.True("41" = Scalar("select checkstatus from lib_srlcheckin where checkinid=12"), String.Join(" | ", said))
        checkin.Close()
    End Sub

    ''' <summary>E01 (MCheckin's edit): moving an awaited issue's expected date 10 days with the shift option moves each later issue by 10 days too.</summary>
    <Fact>
    Public Sub ShiftingAnExpectedDateMovesEachLaterIssueByTheSameDays()
        Dim edit As New SerialControl.FrmEditCheck(103, "h00000003")
        Session.Find(Of CheckBox)(edit, "chkChange").Checked = True
        Dim picker = Session.Find(Of DateTimePicker)(edit, "dtpExp")
        picker.Value = picker.Value.AddDays(10)
        Session.Answering("OK", Sub() Session.Raise(edit, "cmdOK_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"25670711", "25671011"}, {Scalar("select expectdate from lib_srlcheckin where checkinid=103"), Scalar("select expectdate from lib_srlcheckin where checkinid=104")})
        edit.Dispose()
    End Sub

    ''' <summary>E01: the check-in of a holding saved without its 853 pattern, so with no issues yet, opens.</summary>
    <Fact>
    Public Sub TheCheckInOfAHoldingWithoutAPatternOpens()
        db.Execute("insert into lib_srlmarcholding (holdingid, bibid, leader, vdid, locationid, freqid) values ('h00000009', '7003', '00000ny   2200000   4500', 5, 1, 'q')")
        db.Execute("insert into lib_srltaglist (holdingid, tagid, indicator1, indicator2, subfield, linenumber) values ('h00000009', '008', '', '', concat('6701014q    0   4001uutha0670101', chr(30)), 1)")
        Try
            Dim checkin As Form = Nothing
            Dim said = Session.Answering("OK", Sub() checkin = OpenCheckIn("7003", "h00000009"))
            Assert.Empty(said)
            checkin.Close()
        Finally
            db.Execute("delete from lib_srltaglist where holdingid='h00000009'")
            db.Execute("delete from lib_srlmarcholding where holdingid='h00000009'")
        End Try
    End Sub

    ''' <summary>The check-in window of a holding as cataloguing opens it (ItfMainCheckin), on its grid's tab.</summary>
    Private Shared Function OpenCheckIn(bib As String, hold As String) As Form
        Dim asm = GetType(SerialControl.FrmMenu).Assembly
        Dim checkin = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".FrmMainCheckin")), BelsaVik.ItfMainCheckin).getForm(bib, hold, BelsaVik.SerialMode.Control)
        checkin.MdiParent = BelsaVik.PublicVar.MainForm
        checkin.Show()
        Session.Find(Of TabControl)(checkin, "TabControl1").SelectedIndex = 2
        Application.DoEvents()
        Return checkin
    End Function

    ''' <summary>E02: the ISSN typed at the quick check-in receives the earliest issue still awaited (the late April one).</summary>
    <Fact>
    Public Sub QuickCheckInReceivesTheEarliestAwaitedIssueOfTheIssn()
        Dim said As New List(Of String)
        WithInput("1234-5679", Sub() said = Session.Answering("Yes", Sub() Session.OpenFromMenu(menu, "ChnodeQuickCk")))
        Assert.Contains("Journal of Library Science", said(0))
        Assert.Equal("29", Scalar("select checkstatus from lib_srlcheckin where checkinid=4"))
        Assert.Equal("28", Scalar("select checkstatus from lib_srlcheckin where checkinid=5"))
    End Sub

    ''' <summary>
    ''' E03: a received issue waiting for its articles gets one through the article worksheet; the
    ''' article is stored, put in the article title index and found by the article search.
    ''' </summary>
    <Fact>
    Public Sub AnArticleOfAReceivedIssueIsIndexedAndFound()
        Dim index = Session.OpenFromMenu(menu, "nodeArticle")
        Dim waiting = Session.Find(Of DataGridView)(index, "dgvMainIndex")
        Dim row = waiting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColChkid").Value) = "1")
        waiting.CurrentCell = row.Cells("ColNew")
        Session.Raise(index, "dgvMainIndex_CellContentClick", waiting, New DataGridViewCellEventArgs(waiting.Columns("ColNew").Index, row.Index))
        Dim articles = CType(BelsaVik.PublicVar.MainForm.ActiveMdiChild, SerialControl.FrmAddArticles)
        Dim sheet = Session.Find(Of DataGridView)(articles._WsEditor, "dgvWorksheet")
        For Each r As DataGridViewRow In sheet.Rows
            Select Case CStr(r.Cells(0).Value)
                Case "100" : r.Cells(3).Value = "$aสมชาย ใจดี"
                Case "245" : r.Cells(3).Value = "$aนิสัยการอ่านของนักศึกษา"
                Case "650" : r.Cells(3).Value = "$aการอ่าน"
            End Select
        Next
        Dim said = Session.Answering("OK", Sub() Session.Raise(articles._WsEditor, "btnSave_Click", sheet, EventArgs.Empty))
        Dim jmarc As String = articles._WsEditor.GetJmarcid
        Assert.True(jmarc <> "j########", String.Join(" | ", said))
        Assert.Equal("1", Scalar("select checkinid from lib_srljmarcindex where jmarcid=:j", New SQLParam(":j", jmarc)))
        Assert.Equal("นิสัยการอ่านของนักศึกษา", Scalar("select title from lib_srljfilter where jmarcid=:j", New SQLParam(":j", jmarc)))
        Assert.Equal("44", Scalar("select idxfinishstatus from lib_srlcheckin where checkinid=1"))
        Assert.True(Scalar("select count(*) from lib_pjtitle where jmarcid=:j", New SQLParam(":j", jmarc)) <> "0", String.Join(" | ", said))
        said = Session.Answering("Yes", Sub() articles.Close())
        Assert.Equal("45", Scalar("select idxfinishstatus from lib_srlcheckin where checkinid=1"))
        Dim types = Session.Find(Of ComboBox)(index, "cmbType")
        types.SelectedIndex = types.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) Not IsDBNull(r("value")) AndAlso CInt(r("value")) = BelsaVik.SearchFrom.NAME_JOURNALS)
        Session.Find(Of TextBox)(index, "txtSearch").Text = "นิสัยการอ่าน"
        Session.Raise(index, "btnSearch_Click", Session.Find(Of Button)(index, "btnSearch"), EventArgs.Empty)
        Assert.Equal(BelsaVik.SearchFrom.NAME_JOURNALS, CType(types.SelectedValue, BelsaVik.SearchFrom))
        Dim found = Session.Find(Of DataGridView)(index, "tgvSearch")
        Assert.Contains(found.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColKey").Value).Contains("นิสัยการอ่านของนักศึกษา"))
        index.Close()
    End Sub

    ''' <summary>
    ''' E04: receiving the second quarter completes a two-issue volume, which waits in the binding
    ''' list until it is sent to the bindery with a vendor, then shows among the sent volumes.
    ''' </summary>
    <Fact>
    Public Sub ACompleteVolumeIsListedForBindingAndSent()
        WithInput("0857-7099", Sub() Session.Answering("Yes", Sub() Session.OpenFromMenu(menu, "ChnodeQuickCk")))
        Assert.Equal("48", Scalar("select checkstatus from lib_srlcheckin where checkinid=102"))
        Dim bind As String = Scalar("select bindid from lib_srlcheckin where checkinid=102")
        Dim binding = Session.OpenFromMenu(menu, "ChnodeBinding")
        Dim waiting = Session.Find(Of DataGridView)(binding, "DtgBindlist")
        Dim row = waiting.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColBidID").Value) = bind)
        row.Cells("ColBindChk").Value = True
        WithDialog(Of SerialControl.FrmBindData)(Sub(d)
                                                      Session.Find(Of ComboBox)(d, "cmbbvd").SelectedIndex = 1
                                                      Session.Answering("Yes", Sub()
                                                                                   Session.Raise(d, "BntSave_Click", Nothing, EventArgs.Empty)
                                                                                   d.Close()
                                                                               End Sub)
                                                  End Sub, Sub() Session.Answering("OK", Sub() Session.Raise(binding, "BntSent_Click", Nothing, EventArgs.Empty)))
        Assert.Equal("1", Scalar("select bvdid from lib_srlbinding where bindid=:b", New SQLParam(":b", bind)))
        Assert.Equal("47", Scalar("select checkstatus from lib_srlcheckin where issuetype=50 and bindid=:b", New SQLParam(":b", bind)))
        Session.Raise(binding, "bntfind_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Session.Find(Of DataGridView)(binding, "DtgSentLst").Rows.Cast(Of DataGridViewRow), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) CStr(c.Value) = "วารสารวิทยาศาสตร์ไทย"))
        binding.Close()
    End Sub

    ''' <summary>
    ''' E05: a bindery is added in the vendor form the list opens (refused while a required field
    ''' is empty), edited, and listed.
    ''' </summary>
    <Fact>
    Public Sub ABinderyIsAddedEditedAndListed()
        Dim list = CType(Session.OpenFromMenu(menu, "ChnodeVendor"), SerialControl.FrmBindVenderlist)
        Dim add As New SerialControl.FrmAddbindVendor("")
        add.Show()
        Session.Find(Of TextBox)(add, "TxtVdName").Text = "ร้านเย็บเล่มเชียงใหม่"
        Dim refused = Session.Answering("OK", Sub() Session.Raise(add, "btnSuccess_Click", Nothing, EventArgs.Empty))
        Assert.Contains(refused, Function(m) m.Contains("*"))
        Assert.Equal(DialogResult.None, add.DialogResult)
        Session.Find(Of TextBox)(add, "TxtAdd1").Text = "12 ถนนนิมมานเหมินท์"
        Session.Find(Of TextBox)(add, "TxtVdTel").Text = "053-111-222"
        Session.Find(Of TextBox)(add, "TxtCon").Text = "คุณสมศรี"
        Session.Find(Of ComboBox)(add, "CBAdd3").SelectedItem = "เชียงใหม่"
        Session.Answering("OK", Sub() Session.Raise(add, "btnSuccess_Click", Nothing, EventArgs.Empty))
        Assert.Equal(DialogResult.OK, add.DialogResult)
        Dim id As String = Scalar("select bvdid from lib_srlbindingvendor where bvdname='ร้านเย็บเล่มเชียงใหม่'")
        Assert.Equal("50", Scalar("select bvdprovid from lib_srlbindingvendor where bvdid=:id", New SQLParam(":id", id)))
        Dim edit As New SerialControl.FrmAddbindVendor(id)
        edit.Show()
        Assert.Equal("053-111-222", Session.Find(Of TextBox)(edit, "TxtVdTel").Text)
        Session.Find(Of TextBox)(edit, "TxtVdTel").Text = "053-999-000"
        Session.Answering("OK", Sub() Session.Raise(edit, "btnSuccess_Click", Nothing, EventArgs.Empty))
        Assert.Equal("053-999-000", Scalar("select bvdtel from lib_srlbindingvendor where bvdid=:id", New SQLParam(":id", id)))
        list.loadBvd()
        Assert.Contains(Session.Find(Of DataGridView)(list, "dgvBvdList").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColBvdID").Value) = id)
        list.Close()
    End Sub

    ''' <summary>
    ''' E06: the vendor's late June issue is claimed (refused while none is ticked): the letter is built
    ''' from the branch's claim letter and opened from Send e-mail, printed, the e-mail to the vendor
    ''' sent (refused without a password) through the mail server's port 587 with STARTTLS, and the
    ''' issue is claimed with a new expected date and found in the claim history.
    ''' </summary>
    <Fact>
    Public Sub ALateIssueIsClaimedByLetterAndEmail()
        Dim claim = Session.OpenFromMenu(menu, "nodeClaim")
        Dim vendors = Session.Find(Of DataGridView)(claim, "dgvdata")
        Dim row = vendors.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColVdID").Value) = "5")
        vendors.CurrentCell = row.Cells("Coledit")
        Session.Raise(claim, "dgvdata_CellClick", vendors, New DataGridViewCellEventArgs(row.Cells("Coledit").ColumnIndex, row.Index))
        Dim said = Session.Answering("OK", Sub() Session.Raise(claim, "BntPrint_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"กรุณาเลือกรายการที่ต้องการทวง"}, said)
        Dim issues = Session.Find(Of DataGridView)(claim, "DtgClaimlist")
        issues.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColChkID").Value) = "6").Cells("ColClaimChk").Value = True
        Session.Raise(claim, "BntPrint_Click", Nothing, EventArgs.Empty)
        Assert.Equal("เรื่อง ขอทวงวารสารที่ยังไม่ได้รับ", Session.Find(Of TextBox)(claim, "TxtTitle").Text)
        Dim mailTo As String = "", letter As String = ""
        ' The mail sink's Maildir (stubs/files/serve.sh), under the repository's out/.
        Dim maildir As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SerialJobTests).Assembly.Location), "..", "..", "..", "..", "out", "servers", "mail", "new")
        Dim before = IO.Directory.GetFiles(maildir)
        WithDialog(Of SerialControl.FrmPrintdocClaim)(
            Sub(p)
                letter = IO.File.ReadAllText(CType(p.GetType.GetField("EmailFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p), String))
                WithDialog(Of SerialControl.FrmDrafEmail)(
                    Sub(d)
                        mailTo = Session.Find(Of TextBox)(d, "TxtTo").Text
                        said.AddRange(Session.Answering("OK", Sub() Session.Raise(d, "BtnSent_Click", Nothing, EventArgs.Empty)))
                        Session.Find(Of TextBox)(d, "TextPassword").Text = "claim"
                        said.AddRange(Session.Answering("OK", Sub() Session.Raise(d, "BtnSent_Click", Nothing, EventArgs.Empty)))
                        d.Close()
                    End Sub, Sub() said = Session.Answering("Yes", Sub() Session.Raise(p, "BtnClose_Click", Nothing, EventArgs.Empty)))
            End Sub, Sub() Session.Raise(claim, "BtnSendMail_Click", Nothing, EventArgs.Empty))
        Assert.Contains("Journal of Library Science", letter)
        Assert.Equal("orders@thaijournals.example", mailTo)
        Assert.Contains("กรุณาระบุรหัสผ่านอีเมล์", said)
        Assert.Contains("ส่งอีเมล์และบันทึกประวัติการส่งอีเมล์ทวงเรียบร้อยแล้ว", said)
        Dim mail As String = IO.File.ReadAllText(IO.Directory.GetFiles(maildir).Except(before).Single)
        Assert.Contains("To: orders@thaijournals.example", mail)
        Assert.Contains("port 587 with ESMTPSA", mail)
        Assert.Equal("31", Scalar("select checkstatus from lib_srlcheckin where checkinid=6"))
        Dim list As String = Scalar("select claimlstid from lib_srlclaimlst where checkinid=6")
        Assert.Equal({"1", "1", "5"}, {Scalar("select printflag from lib_srlclaimlst where checkinid=6"), Scalar("select count(*) from lib_srlclaimhistory where claimlstid=:c", New SQLParam(":c", list)), Scalar("select vdid from lib_srlclaimhistory where claimlstid=:c", New SQLParam(":c", list))})
        Dim history = Session.Find(Of TabControl)(claim, "TabClaim")
        history.SelectedIndex = 2
        Assert.Contains(Session.Find(Of DataGridView)(claim, "dtgSearch").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColCChkID").Value) = "6")
        claim.Close()
    End Sub

    ''' <summary>
    ''' E06: a claimed issue whose caption has a fourth enumeration level ($d) is listed in the claim
    ''' history with it.
    ''' </summary>
    <Fact>
    Public Sub TheClaimHistoryListsAnIssueWithAFourthLevel()
        db.Execute("insert into lib_srltaglist (holdingid, tagid, subfield, linenumber) values ('h00000001', '853', concat(chr(31), 'av. ', chr(31), 'dpt. ', chr(30)), 9)")
        db.Execute("insert into lib_srlcheckin (checkinid, holdingid, expectdate, issuetype, checkstatus, tagline, enumlev1, enumlev4, orderno) values (901, 'h00000001', '25680115', 26, 31, 9, '13', '2', 901)")
        db.Execute("insert into lib_srlclaimlst (claimlstid, checkinid, emailflag, printflag, claimcnt) values ('C00000000', 901, '0', '1', 1)")
        db.Execute("insert into lib_srlclaimhistory (claimlstid, dateact, timeact, officerid, locationid, vdid) values ('C00000000', :d, '100000', 1, 1, 5)", New SQLParam(":d", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
        Try
            Dim claim = Session.OpenFromMenu(menu, "nodeClaim")
            Session.Find(Of TabControl)(claim, "TabClaim").SelectedIndex = 2
            Dim row = Session.Find(Of DataGridView)(claim, "dtgSearch").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColCChkID").Value) = "901")
            Assert.Contains("pt. 2", CStr(row.Cells("ColIssue").Value))
            claim.Close()
        Finally
            db.Execute("delete from lib_srlclaimhistory where claimlstid='C00000000'")
            db.Execute("delete from lib_srlclaimlst where claimlstid='C00000000'")
            db.Execute("delete from lib_srlcheckin where checkinid=901")
            db.Execute("delete from lib_srltaglist where holdingid='h00000001' and linenumber=9")
        End Try
    End Sub

    ''' <summary>
    ''' E07: the dashboard the home window creates from the module counts the late issues (one more
    ''' falls late) and opens the claims from their row.
    ''' </summary>
    <Fact>
    Public Sub TheDashboardCountsLateIssuesAndOpensTheClaims()
        db.Execute("update lib_srlcheckin set checkstatus=30 where checkinid=9")
        Dim asm = GetType(SerialControl.FrmMenu).Assembly
        Dim dash = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".FrmDash")), BelsaVik.ItfDash)
        dash.loadTask()
        Dim late = dash.getTaskList()(3)
        Assert.Equal(Scalar("select count(*) from lib_srlcheckin where checkstatus=30"), late.Amount)
        dash.CallForm(late.RowID)
        Dim claim = BelsaVik.PublicVar.MainForm.ActiveMdiChild
        Assert.IsType(Of SerialControl.FrmMainClaim)(claim)
        Assert.Contains(Session.Find(Of DataGridView)(claim, "dgvdata").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColVdID").Value) = "5")
        claim.Close()
    End Sub

    ''' <summary>
    ''' E08: the screens cataloguing opens by reflection: the check-in of a journal's holding
    ''' (ItfMainCheckin, as the MARC editor's menu does) lists its issues, and a copy of the journal
    ''' registered through ItfSrlItem (as the item list does), refused without a barcode, is stored.
    ''' </summary>
    <Fact>
    Public Sub CataloguingOpensTheCheckInAndRegistersACopy()
        Dim asm = GetType(SerialControl.FrmMenu).Assembly
        Dim checkin = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".FrmMainCheckin")), BelsaVik.ItfMainCheckin).getForm("7002", "h00000001", BelsaVik.SerialMode.Control)
        checkin.MdiParent = BelsaVik.PublicVar.MainForm
        checkin.Show()
        Dim grid = Session.Find(Of TabPage)(checkin, "T3").Controls.OfType(Of SerialControl.MCheckin).Single
        Assert.Contains(Session.Find(Of DataGridView)(grid, "dtgCheck").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColChk").Value) = "7")
        checkin.Close()
        Dim item = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".FrmSrlItem")), BelsaVik.ItfSrlItem).getForm("7002", "", "", "", BelsaVik.OpenMode.Add)
        item.Show()
        Dim said = Session.Answering("OK", Sub() Session.Raise(item, "btnSuccess_Click", Nothing, EventArgs.Empty))
        Assert.Contains(said, Function(m) m.Contains("กรุณาระบุบาร์โค้ด"))
        Session.Find(Of TextBox)(item, "txtBarcode").Text = "S0000123"
        Session.Find(Of TextBox)(item, "txtVolume").Text = "12(2567)"
        said = Session.Answering("OK", Sub() Session.Raise(item, "btnSuccess_Click", Nothing, EventArgs.Empty))
        Assert.True(item.DialogResult = DialogResult.OK, String.Join(" | ", said))
        Assert.Equal("7002", Scalar("select bibid from lib_item where barcode='S0000123'"))
        item.Close()
    End Sub

    ''' <summary>
    ''' E08: an item lent twice shows its latest loan in the copy's last-loan boxes.
    ''' </summary>
    <Fact>
    Public Sub ACopyLentTwiceShowsItsLatestLoan()
        db.Execute("insert into lib_circulation (cirid, itemid, checkoutdate, duedate, returndate, renew) values (9001, 'i00000100', '25670105', '25670119', '25670110', 0)")
        db.Execute("insert into lib_circulation (cirid, itemid, checkoutdate, duedate, returndate, renew) values (9002, 'i00000100', '25670305', '25670319', '25670312', 1)")
        Try
            Dim asm = GetType(SerialControl.FrmMenu).Assembly
            Dim item = DirectCast(Activator.CreateInstance(asm.GetType(asm.GetName.Name & ".FrmSrlItem")), BelsaVik.ItfSrlItem).getForm("b00000100", "i00000100", "", "", BelsaVik.OpenMode.Edit)
            Assert.Equal(BelsaVik.Dates.DateTime.to_ShortDate("25670305"), Session.Find(Of TextBox)(item, "txtLastBorrow").Text)
            Assert.Equal("1", Session.Find(Of TextBox)(item, "txtContinue").Text)
            item.Close()
        Finally
            db.Execute("delete from lib_circulation where cirid in (9001, 9002)")
        End Try
    End Sub

    ''' <summary>
    ''' E01: the check-in cards read the row colours set in the colour settings
    ''' (SerialControl\SrlRowColor.xml) and leave them, not writing the defaults over them.
    ''' </summary>
    <Fact>
    Public Sub TheCheckInCardsKeepTheRowColoursSet()
        Dim file = IO.Path.Combine(My.Application.Info.DirectoryPath, "SerialControl", "SrlRowColor.xml")
        Dim colours = String.Concat({"28", "29", "30", "31", "41", "46", "47", "48", "49", "57", "74"}.Select(Function(c) "<Color" & c & ">Red</Color" & c & ">"))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "<System><ParameterInfo>" & colours & "</ParameterInfo></System>")
        Dim cards As New SerialControl.CheckinPage2("h00000001", "") With {.SetData = New DataRow() {}}
        Session.Raise(cards, "SrlUcCheckin_Load", cards, EventArgs.Empty)
        Assert.Contains("<Color28>Red</Color28>", IO.File.ReadAllText(file))
        IO.File.Delete(file)
    End Sub
End Class
