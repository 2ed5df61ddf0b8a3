Imports BelsaVik.Database
Imports CreateList

''' <summary>The create-list jobs, opened from the part's two menus as the shell opens them.</summary>
Public Class ListJobTests
    Private ReadOnly db As New DbExecute

    Public Sub New()
        Session.SignIn()
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>Two bibs whose title holds the word, and one that doesn't.</summary>
    Private Function TitledBibs(word As String) As String()
        Dim titles = {word & " one", word & " two", "Other"}
        Dim bibs = titles.Select(Function(t) Records.AddBib("245|10|$a" & t)).ToArray
        For i = 0 To 2
            db.Execute("update lib_bibinfo set title=:t where bibid=:b", New SQLParam(":t", titles(i)), New SQLParam(":b", bibs(i)))
        Next
        Return bibs
    End Function

    ''' <summary>Clicks a cell of the statement grid and chooses item text (its Tag tag) from the menu it opens.</summary>
    Private Shared Sub Choose(frm As Form, row As Integer, column As String, handler As String, text As String, Optional tag As Object = Nothing)
        Dim grid = Session.Find(Of DataGridView)(frm, "dgvStatement")
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Application.DoEvents()
        Session.Raise(frm, handler, Nothing, New ToolStripItemClickedEventArgs(New ToolStripMenuItem(text) With {.Tag = tag}))
    End Sub

    ''' <summary>A new bib list as the list screen's New button opens it: title contains word, showing the title.</summary>
    Private Function NewTitleList(word As String) As FrmCreateList
        Dim frm As New FrmCreateList(FrmCreateList.ListType.CreateList, CreateListType.Bibliographic, "", "")
        frm.Show()
        Choose(frm, 0, "ColField", "cmsField_ItemClicked", "Title", 11D)
        Choose(frm, 0, "ColCond", "cmsCond_ItemClicked", "contains", 11S)
        Session.Find(Of DataGridView)(frm, "dgvStatement").Rows(0).Cells("ColValue1").Value = word
        Session.Find(Of ListView)(frm, "lsvGen").Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Title").Checked = True
        Return frm
    End Function

    ''' <summary>The list and its review file, saved from the list dialog; returns their ids.</summary>
    Private Function SavedReviewFile(word As String) As String()
        Dim frm = NewTitleList(word)
        Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty)
        Session.Find(Of TextBox)(frm, "txtCrlName").Text = word
        Session.Answering("OK", Sub() Session.Raise(frm, "tsbStmSaveAs_Click", Nothing, EventArgs.Empty))
        Session.Find(Of TextBox)(frm, "txtRvfName").Text = word & " file"
        Session.Answering("OK", Sub() Session.Raise(frm, "tsbRvfSaveAs_Click", Nothing, EventArgs.Empty))
        frm.Close()
        Dim crlid = Scalar("select crlid from lib_crl where crlname=:n and crlstatus='1'", New SQLParam(":n", word))
        Return {crlid, Scalar("select rvfid from lib_crlreviewfile where crlid=:c", New SQLParam(":c", crlid))}
    End Function

    <Fact>
    Public Sub T02_ReviewFileOpensWithItsRecordsAndIsDeletedAfterItsBackup()
        Dim word As String = "Rvf" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        Dim rvfid = SavedReviewFile(word)(1)
        Dim opened As New FrmReviewFile(rvfid)
        Dim records = Session.Find(Of DataGridView)(opened, "dgvRecord").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(0))).ToList
        Assert.Equal({bibs(0), bibs(1)}, records.OrderBy(Function(x) x))
        ' A record removed from the file stays removed once it is saved.
        Dim recordGrid = Session.Find(Of DataGridView)(opened, "dgvRecord")
        Session.Raise(opened, "dgvRecord_CellClick", recordGrid, New DataGridViewCellEventArgs(recordGrid.Columns("coldel").Index, records.IndexOf(bibs(0))))
        Session.Answering("OK", Sub() Session.Raise(opened, "btnRvfSave_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"1", "1"}, {Scalar("select rvfsumrecord from lib_crlreviewfile where rvfid=:r", New SQLParam(":r", rvfid)),
                                  Scalar("select count(*) from lib_crlreviewfilerec where rvfid=:r", New SQLParam(":r", rvfid))})
        opened.Dispose()

        Dim form = Session.OpenFromMenu(New FrmMenu(True), "mnuReviewFile")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvRvf")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColRvfID").Value) = rvfid)
        Assert.Equal("1", CStr(row.Cells("ColRvfTotal").Value))
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(form, "dgvRvf_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColRvfDel").Index, row.Index)))
        Assert.Single(asked)
        Assert.Equal("0", Scalar("select rvfstatus from lib_crlreviewfile where rvfid=:r", New SQLParam(":r", rvfid)))
        Assert.Equal("0", Scalar("select count(*) from lib_crlreviewfilerec where rvfid=:r", New SQLParam(":r", rvfid)))
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColRvfID").Value) = rvfid)
        form.Close()
    End Sub

    ''' <summary>The records of a review file, sent from the global update's review-file tab to its commands.</summary>
    Private Function SentToCommands(form As Form, rvfid As String) As Form
        Dim search = Session.Find(Of Form)(form, "FrmGBSearchRvf")
        Dim types = Session.Find(Of ToolStrip)(search, "tscRvf").Items.OfType(Of ToolStripComboBox).First
        types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = 1)("typeid")
        Dim files = Session.Find(Of DataGridView)(search, "dgvRvf")
        files.CurrentCell = files.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColRvfID").Value) = rvfid).Cells("ColRvfName")
        Session.Raise(search, "tsbViewRvf_Click", Nothing, EventArgs.Empty)
        Session.Raise(search, "btnSend_Click", Nothing, EventArgs.Empty)
        Return Session.Find(Of Form)(form, "FrmGbCommand")
    End Function

    ''' <summary>Previews the general command on the bibs' language and runs it; returns the messages.</summary>
    Private Function LanguageChanged(command As Form, commandName As String, value As String) As List(Of String)
        Dim general = Session.Find(Of ucCommandGeneral)(command, "ucCommandGeneral")
        Dim fields = Session.Find(Of ComboBox)(general, "cmbField")
        fields.SelectedItem = fields.Items.Cast(Of DataRowView).First(Function(r) CStr(r("listfieldname")) = "Language")
        Dim commands = Session.Find(Of ComboBox)(general, "cmbCommand")
        commands.SelectedItem = commands.Items.Cast(Of DataRowView).First(Function(r) CStr(r("cmdname")) = commandName)
        Session.Find(Of TextBox)(general, "txtValue1").Text = value
        Session.Raise(general, "btnPreview_Click", Nothing, EventArgs.Empty)
        Return Session.Answering("OK", Sub() Session.Raise(command, "btnUpdate_Click", Nothing, EventArgs.Empty))
    End Function

    <Fact>
    Public Sub T03_GlobalUpdateChangesTheReviewFilesRecordsAndKeepsTheirOldValues()
        Dim word As String = "Gb" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        For Each b In bibs
            db.Execute("update lib_bibinfo set lang='eng' where bibid=:b", New SQLParam(":b", b))
        Next
        Dim rvfid = SavedReviewFile(word)(1)
        Dim form = Session.OpenFromMenu(New FrmMenu(False), "mnuGlobalUpdate")
        Dim command = SentToCommands(form, rvfid)
        Assert.Equal({"ปรับปรุงข้อมูลเสร็จสิ้น"}, LanguageChanged(command, "Add to end of field", "-x"))
        Assert.Equal({"eng-x", "eng-x", "eng"}, bibs.Select(Function(b) Scalar("select lang from lib_bibinfo where bibid=:b", New SQLParam(":b", b))))
        Dim gbid = Scalar("select max(gbid) from lib_gb")
        Assert.Equal("2", Scalar("select count(*) from lib_gbdata where gbid=:g and gbpredata='eng' and gbpostdata='eng-x'", New SQLParam(":g", gbid)))
        Session.Raise(command, "btnResult_Click", Nothing, EventArgs.Empty)
        Assert.Equal(2, Session.Find(Of DataGridView)(Session.Find(Of Form)(form, "FrmGbResult"), "dgvSuccess").Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub T03_APatronSearchListsThePatronsCodesAndNames()
        Dim form = Session.OpenFromMenu(New FrmMenu(False), "mnuGlobalUpdate")
        Dim search = Session.Find(Of Form)(form, "FrmGbSearch")
        Dim types = Session.Find(Of ToolStrip)(search, "ToolStrip5").Items.OfType(Of ToolStripComboBox).First
        types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = 4)("typeid")
        Choose(search, 0, "ColField", "cmsField_ItemClicked", "User code", 32D)
        Choose(search, 0, "ColCond", "cmsCond_ItemClicked", "begins with", 9S)
        Session.Find(Of DataGridView)(search, "dgvStatement").Rows(0).Cells("ColValue1").Value = "P100"
        Session.Raise(search, "tsbViewCrl_Click", Nothing, EventArgs.Empty)
        Dim found = CType(Session.Find(Of DataGridView)(search, "dgvCrlRecords").DataSource, DataTable)
        Assert.Equal({"User code", "First name", "Last name"}, found.Columns.Cast(Of DataColumn).Skip(1).Select(Function(c) c.ColumnName))
        Assert.Equal({"P1001", "P1002", "P1003"}, found.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("User code"))).OrderBy(Function(c) c))
        form.Close()
    End Sub

    <Fact>
    Public Sub T04_RollbackRestoresTheBatchsRecords()
        Dim word As String = "Rb" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        For Each b In bibs
            db.Execute("update lib_bibinfo set lang='eng' where bibid=:b", New SQLParam(":b", b))
        Next
        Dim update = Session.OpenFromMenu(New FrmMenu(False), "mnuGlobalUpdate")
        LanguageChanged(SentToCommands(update, SavedReviewFile(word)(1)), "Change field", "tha")
        update.Close()
        Dim gbid = Scalar("select max(gbid) from lib_gb")
        Assert.Equal("tha", Scalar("select lang from lib_bibinfo where bibid=:b", New SQLParam(":b", bibs(0))))

        Dim form = Session.OpenFromMenu(New FrmMenu(False), "mnuRollback")
        Dim types = Session.Find(Of ToolStrip)(form, "tscRvf").Items.OfType(Of ToolStripComboBox).First
        types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = 1)("typeid")
        Dim batches = Session.Find(Of DataGridView)(form, "dgvGBTransac")
        Dim row = batches.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colgbid").Value) = gbid)
        Session.Raise(form, "dgvGBTransac_CellClick", batches, New DataGridViewCellEventArgs(batches.Columns("colgbview").Index, row.Index))
        Assert.Equal(2, Session.Find(Of DataGridView)(form, "dgvRbRecords").Rows.Count)
        Assert.Equal({"ปรับปรุงข้อมูลเสร็จสิ้น"}, Session.Answering("OK", Sub() Session.Raise(form, "btnUpdate_Click", Nothing, EventArgs.Empty)))
        Assert.Equal({"eng", "eng", "eng"}, bibs.Select(Function(b) Scalar("select lang from lib_bibinfo where bibid=:b", New SQLParam(":b", b))))
        Assert.Equal("1", Scalar("select gbrollbackst from lib_gb where gbid=:g", New SQLParam(":g", gbid)))
        form.Close()
    End Sub

    <Fact>
    Public Sub T01_ListFindsTheRecordsAndIsSavedWithItsReviewFile()
        Dim word As String = "Crl" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        Dim list = Session.OpenFromMenu(New FrmMenu(True), "mnuCreateList")
        Dim frm = NewTitleList(word)
        Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty)
        Dim found = Session.Find(Of DataGridView)(frm, "dgvRecord").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(0))).ToList
        Assert.Equal({bibs(0), bibs(1)}, found.OrderBy(Function(x) x))

        Assert.Contains("กรุณาระบุชื่อ Create list", Session.Answering("OK", Sub() Session.Raise(frm, "tsbStmSaveAs_Click", Nothing, EventArgs.Empty)))
        Session.Find(Of TextBox)(frm, "txtCrlName").Text = word
        Session.Answering("OK", Sub() Session.Raise(frm, "tsbStmSaveAs_Click", Nothing, EventArgs.Empty))
        Dim crlid = Scalar("select crlid from lib_crl where crlname=:n and crlstatus='1'", New SQLParam(":n", word))
        Assert.NotEqual("", crlid)
        Session.Find(Of TextBox)(frm, "txtRvfName").Text = word & " file"
        Session.Answering("OK", Sub() Session.Raise(frm, "tsbRvfSaveAs_Click", Nothing, EventArgs.Empty))
        Dim rvfid = Scalar("select rvfid from lib_crlreviewfile where crlid=:c", New SQLParam(":c", crlid))
        Assert.Equal("2", Scalar("select rvfsumrecord from lib_crlreviewfile where rvfid=:r", New SQLParam(":r", rvfid)))
        Assert.Equal("2", Scalar("select count(*) from lib_crlreviewfilerec where rvfid=:r", New SQLParam(":r", rvfid)))
        frm.Close()

        ' The list screen shows the saved list under its type, with its review file.
        Dim types = Session.Find(Of ToolStrip)(list, "ToolStrip1").Items.OfType(Of ToolStripComboBox).First
        types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = 1)("typeid")
        Dim lists = Session.Find(Of DataGridView)(list, "dgvCrl")
        Dim row = lists.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColCrlName").Value) = word)
        lists.CurrentCell = row.Cells("ColCrlName")
        Assert.Equal(word & " file", CStr(Session.Find(Of DataGridView)(list, "dgvRvf").Rows(0).Cells("ColRvfName").Value))
        list.Close()
    End Sub
    ''' <summary>Runs action, filling in with fill the dialog of type T that it opens.</summary>
    Private Shared Sub Filling(Of T As Form)(fill As Action(Of T), action As Action)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   timer.Stop()
                                   fill(dialog)
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub T01_SubfieldConditionAndASecondGroupJoinedByAndNarrowTheList()
        Dim word As String = "Sf" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        Dim frm As New FrmCreateList(FrmCreateList.ListType.CreateList, CreateListType.Bibliographic, "", "")
        frm.Show()
        Dim grid = Session.Find(Of DataGridView)(frm, "dgvStatement")
        grid.CurrentCell = grid.Rows(0).Cells("ColField")
        Application.DoEvents()
        ' 245 $a begins with the word: the subfield dialog, searched through V_BIBSUBFIELD.
        Filling(Of FrmListSubfield)(Sub(d)
                                        Session.Find(Of TextBox)(d, "txtTagID").Text = "245"
                                        Dim subfields = Session.Find(Of ComboBox)(d, "cmbSubfield")
                                        subfields.SelectedIndex = subfields.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) CStr(r("description")).StartsWith("a "))
                                        Session.Find(Of ComboBox)(d, "cmbCondition").SelectedItem = "begins with"
                                        Session.Find(Of TextBox)(d, "txtValue1").Text = word
                                        Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                    End Sub,
                                    Sub() Session.Raise(frm, "cmsField_ItemClicked", Nothing, New ToolStripItemClickedEventArgs(New ToolStripMenuItem("เขตข้อมูลย่อย") With {.Tag = "#Sub"})))
        ' A second group, joined by "and": the title contains "two".
        Session.Raise(frm, "tsbStatement_Click", Nothing, EventArgs.Empty)
        Choose(frm, 1, "ColBoolean", "cmsBool_ItemClicked", "and")
        Choose(frm, 1, "ColField", "cmsField_ItemClicked", "Title", 11D)
        Choose(frm, 1, "ColCond", "cmsCond_ItemClicked", "contains", 11S)
        grid.Rows(1).Cells("ColValue1").Value = "two"
        Choose(frm, 1, "ColGroup", "cmsGroup_ItemClicked", "2")
        Session.Find(Of ListView)(frm, "lsvGen").Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Title").Checked = True
        Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty)
        Dim found = Session.Find(Of DataGridView)(frm, "dgvRecord").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(0)))
        Assert.Equal({bibs(1)}, found)
        frm.Close()
    End Sub

    <Fact>
    Public Sub T01_AListIsNotSavedTwiceUnderOneNameNorDeletedWhileItHasAReviewFile()
        Dim word As String = "Dup" & Guid.NewGuid.ToString("N").Substring(0, 6)
        TitledBibs(word)
        Dim crlid = SavedReviewFile(word)(0)
        Dim again = NewTitleList(word)
        Session.Find(Of TextBox)(again, "txtCrlName").Text = word.ToUpper
        Dim said = Session.Answering("OK", Sub() Session.Raise(again, "tsbStmSaveAs_Click", Nothing, EventArgs.Empty))
        Assert.Contains("ชื่อ Create list ไม่สามารถซ้ำได้", said.Single)
        Assert.Equal("1", Scalar("select count(*) from lib_crl where lower(crlname)=lower(:n)", New SQLParam(":n", word)))
        again.Close()

        Dim list = Session.OpenFromMenu(New FrmMenu(True), "mnuCreateList")
        Dim types = Session.Find(Of ToolStrip)(list, "ToolStrip1").Items.OfType(Of ToolStripComboBox).First
        types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = 1)("typeid")
        Dim lists = Session.Find(Of DataGridView)(list, "dgvCrl")
        Dim row = lists.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColCrlID").Value) = crlid)
        said = Session.Answering("Yes", Sub() Session.Raise(list, "dgvCrl_CellClick", lists, New DataGridViewCellEventArgs(lists.Columns("ColCrlDel").Index, row.Index)))
        Assert.Equal({"ไม่สามารถลบได้ เนื่องจากมี Review file ที่เชื่อมโยงกัน"}, said)
        Assert.Equal("1", Scalar("select crlstatus from lib_crl where crlid=:c", New SQLParam(":c", crlid)))
        list.Close()
    End Sub

    <Fact>
    Public Sub T01_TheFoundRecordsAreExportedToExcelWithTheChosenColumns()
        Dim word As String = "Xl" & Guid.NewGuid.ToString("N").Substring(0, 6)
        TitledBibs(word)
        Dim frm = NewTitleList(word)
        Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), word & ".xlsx")
        Dim said As List(Of String) = Nothing
        Filling(Of FrmRvfExportCol)(Sub(d) Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty),
                                    Sub() said = Session.Answering("OK", Sub() Session.Raise(frm, "tsbRvfExport_Click", Nothing, EventArgs.Empty), file))
        Assert.Equal({"ส่งออกไฟล์ Excel เสร็จสมบูรณ์"}, said)
        Using book As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            Dim sheet = book.Workbook.Worksheets("Export")
            Assert.Equal({"bibid", "Title"}, {sheet.Cells(5, 1).Text, sheet.Cells(5, 2).Text})
            Assert.Equal({word & " one", word & " two"}, {sheet.Cells(6, 2).Text, sheet.Cells(7, 2).Text})
        End Using
        IO.File.Delete(file)
        frm.Close()
    End Sub

    <Fact>
    Public Sub T04_RollbackLeavesARecordChangedSinceTheUpdateAsItIs()
        Dim word As String = "Ri" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        Dim update = Session.OpenFromMenu(New FrmMenu(False), "mnuGlobalUpdate")
        Dim command = SentToCommands(update, SavedReviewFile(word)(1))
        ' The second indicator of 245 becomes 4.
        Session.Find(Of ComboBox)(command, "cmbScope").SelectedIndex = 2
        Dim tag = Session.Find(Of ucCommandTag)(command, "ucCommandTag")
        Dim commands = Session.Find(Of ComboBox)(tag, "cmbCommand")
        commands.SelectedItem = commands.Items.Cast(Of DataRowView).First(Function(r) CStr(r("cmdname")) = "Change indicator 2")
        Session.Find(Of TextBox)(tag, "txtTag1").Text = "245"
        Session.Raise(tag, "txtTag1_KeyUp", Nothing, Nothing)
        Session.Find(Of ComboBox)(tag, "cmbIndicator2").SelectedValue = "4"
        Session.Raise(tag, "btnPreview_Click", Nothing, EventArgs.Empty)
        Session.Answering("OK", Sub() Session.Raise(command, "btnUpdate_Click", Nothing, EventArgs.Empty))
        update.Close()
        Dim indicator2 = Function(b As String) Scalar("select indicator2 from lib_bibdirdf where bibid=:b and tagid='245'", New SQLParam(":b", b))
        Assert.Equal({"4", "4"}, {indicator2(bibs(0)), indicator2(bibs(1))})
        ' The second record is edited again before the rollback.
        db.Execute("update lib_bibdirdf set indicator2='7' where bibid=:b and tagid='245'", New SQLParam(":b", bibs(1)))

        Dim form = Session.OpenFromMenu(New FrmMenu(False), "mnuRollback")
        Dim types = Session.Find(Of ToolStrip)(form, "tscRvf").Items.OfType(Of ToolStripComboBox).First
        types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = 1)("typeid")
        Dim batches = Session.Find(Of DataGridView)(form, "dgvGBTransac")
        Dim row = batches.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colgbid").Value) = Scalar("select max(gbid) from lib_gb"))
        Session.Raise(form, "dgvGBTransac_CellClick", batches, New DataGridViewCellEventArgs(batches.Columns("colgbview").Index, row.Index))
        Session.Answering("OK", Sub() Session.Raise(form, "btnUpdate_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"0", "7"}, {indicator2(bibs(0)), indicator2(bibs(1))})
        form.Close()
    End Sub

    <Fact>
    Public Sub T03_AControlTagIsDeletedFromTheReviewFilesRecords()
        Dim word As String = "Ct" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        For Each b In bibs
            db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:b, '005', ' ', ' ', '20240101000000.0', 2)", New SQLParam(":b", b))
        Next
        Dim update = Session.OpenFromMenu(New FrmMenu(False), "mnuGlobalUpdate")
        Dim command = SentToCommands(update, SavedReviewFile(word)(1))
        Session.Find(Of ComboBox)(command, "cmbScope").SelectedIndex = 2
        Dim tag = Session.Find(Of ucCommandTag)(command, "ucCommandTag")
        Dim commands = Session.Find(Of ComboBox)(tag, "cmbCommand")
        commands.SelectedItem = commands.Items.Cast(Of DataRowView).First(Function(r) CStr(r("cmdname")) = "Delete tag")
        ' A control tag loads no indicator lists.
        Session.Find(Of TextBox)(tag, "txtTag1").Text = "005"
        Session.Raise(tag, "btnPreview_Click", Nothing, EventArgs.Empty)
        Session.Answering("OK", Sub() Session.Raise(command, "btnUpdate_Click", Nothing, EventArgs.Empty))
        update.Close()
        Assert.Equal({"0", "0", "1"}, bibs.Select(Function(b) Scalar("select count(*) from lib_bibdirdf where bibid=:b and tagid='005'", New SQLParam(":b", b))))
    End Sub

    <Fact>
    Public Sub T01_ACodeChosenFromItsValueMenuIsSearchedByTheCode()
        Dim frm As New FrmCreateList(FrmCreateList.ListType.CreateList, CreateListType.Patron, "", "")
        frm.Show()
        Choose(frm, 0, "ColField", "cmsField_ItemClicked", "Patron type code", 164D)
        ' The click that opens the value menu still reaches the grid; the menu shows the type's name and keeps its code.
        Dim grid = Session.Find(Of DataGridView)(frm, "dgvStatement")
        grid.CurrentCell = grid.Rows(0).Cells("ColValue1")
        Application.DoEvents()
        Session.Raise(frm, "dgvStatement_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColValue1").Index, 0))
        Session.Raise(frm, "cmsValue_ItemClicked", Nothing, New ToolStripItemClickedEventArgs(New ToolStripMenuItem("นักศึกษา") With {.Tag = "1"}))
        Session.Find(Of ListView)(frm, "lsvGen").Items.Cast(Of ListViewItem).First(Function(i) i.Text = "User code").Checked = True
        Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty)
        Assert.Equal(CInt(Scalar("select count(*) from lib_ptuser where pttypeid=1")), Session.Find(Of DataGridView)(frm, "dgvRecord").Rows.Count)
        frm.Close()
    End Sub
    <Fact>
    Public Sub T01_ASubfieldConditionAfterATitleConditionInTheSameGroupNarrowsTheList()
        Dim word As String = "Sg" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        Dim frm = NewTitleList("two")
        Dim grid = Session.Find(Of DataGridView)(frm, "dgvStatement")
        Session.Raise(frm, "tsbStatement_Click", Nothing, EventArgs.Empty)
        Choose(frm, 1, "ColBoolean", "cmsBool_ItemClicked", "and")
        grid.CurrentCell = grid.Rows(1).Cells("ColField")
        Application.DoEvents()
        ' And 245 $a begins with the word, in the same group as the title.
        Filling(Of FrmListSubfield)(Sub(d)
                                        Session.Find(Of TextBox)(d, "txtTagID").Text = "245"
                                        Dim subfields = Session.Find(Of ComboBox)(d, "cmbSubfield")
                                        subfields.SelectedIndex = subfields.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) CStr(r("description")).StartsWith("a "))
                                        Session.Find(Of ComboBox)(d, "cmbCondition").SelectedItem = "begins with"
                                        Session.Find(Of TextBox)(d, "txtValue1").Text = word
                                        Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                    End Sub,
                                    Sub() Session.Raise(frm, "cmsField_ItemClicked", Nothing, New ToolStripItemClickedEventArgs(New ToolStripMenuItem("เขตข้อมูลย่อย") With {.Tag = "#Sub"})))
        Session.Answering("OK", Sub() Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty))
        Dim found = Session.Find(Of DataGridView)(frm, "dgvRecord").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(0)))
        Assert.Equal({bibs(1)}, found)
        frm.Close()
    End Sub

    <Fact>
    Public Sub T01_ATitleBetweenTwoValuesTakesItsSecondValue()
        Dim word As String = "Bw" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibs = TitledBibs(word)
        Dim frm = NewTitleList(word & " o")
        Choose(frm, 0, "ColCond", "cmsCond_ItemClicked", "between", 7S)
        ' Starting to edit the second value looks up the chosen condition.
        Dim grid = Session.Find(Of DataGridView)(frm, "dgvStatement")
        grid.CurrentCell = grid.Rows(0).Cells("ColValue2")
        Session.Raise(frm, "dgvStatement_EditingControlShowing", grid, New DataGridViewEditingControlShowingEventArgs(New DataGridViewTextBoxEditingControl With {.EditingControlDataGridView = grid}, New DataGridViewCellStyle))
        Assert.False(grid.Rows(0).Cells("ColValue2").ReadOnly)
        grid.EndEdit()
        grid.Rows(0).Cells("ColValue2").Value = word & " p"
        Session.Raise(frm, "tsbStmView_Click", Nothing, EventArgs.Empty)
        Dim found = Session.Find(Of DataGridView)(frm, "dgvRecord").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(0)))
        Assert.Equal({bibs(0)}, found)
        frm.Close()
    End Sub

    <Fact>
    Public Sub T03_TheReviewFileTabListsTheUsersPrivateFileUnderItsTypeOnly()
        Dim word As String = "Pv" & Guid.NewGuid.ToString("N").Substring(0, 6)
        TitledBibs(word)
        Dim rvfid = SavedReviewFile(word)(1)
        db.Execute("update lib_crlreviewfile set rvfprivacy=0 where rvfid=:r", New SQLParam(":r", rvfid))
        Dim form = Session.OpenFromMenu(New FrmMenu(False), "mnuGlobalUpdate")
        Dim search = Session.Find(Of Form)(form, "FrmGBSearchRvf")
        Dim types = Session.Find(Of ToolStrip)(search, "tscRvf").Items.OfType(Of ToolStripComboBox).First
        Dim files = Session.Find(Of DataGridView)(search, "dgvRvf")
        Dim listed = Function(typeid As Integer)
                         types.ComboBox.SelectedValue = types.ComboBox.Items.Cast(Of DataRowView).First(Function(r) CInt(r("typeid")) = typeid)("typeid")
                         Return files.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("ColRvfID").Value) = rvfid)
                     End Function
        Assert.True(listed(1))
        db.Execute("update lib_crlreviewfile set rvfprivacy=1 where rvfid=:r", New SQLParam(":r", rvfid))
        Assert.False(listed(4))
        form.Close()
    End Sub
End Class
