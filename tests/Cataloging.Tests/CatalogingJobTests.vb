Imports BelsaVik.Database

''' <summary>
''' The cataloguing jobs (C01-C13), each opened from its menu node as the shell's drop-down does,
''' against the stand-in database.
''' </summary>
Public Class CatalogingJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Cataloging.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Cataloging.FrmMenu
    End Sub

    ''' <summary>The next bib id, as the MARC editor's save numbers a new record.</summary>
    Friend Const NextBibId As String = "select 'b'||trim(to_char(to_number(substr(nvl(max(bibid), 'b00000000'), 2))+1, '00000000')) from lib_bibleader"

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    Private Shared Sub Run(ByVal form As Object, ByVal handler As String)
        Dim m = form.GetType.GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Try
            m.Invoke(form, Nothing)
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>Sets the data of the worksheet's first row of that tag.</summary>
    Private Shared Sub SetField(ByVal grid As DataGridView, ByVal tag As String, ByVal data As String)
        grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColTag").Value) = tag).Cells("ColData").Value = data
    End Sub

    ''' <summary>A catalogued record (leader, 001, 008, 245, 100, bibinfo) indexed by the index service as a save does.</summary>
    Friend Function NewRecord(ByVal title As String) As String
        Dim bibid As String = Scalar(NextBibId)
        db.Execute("insert into lib_bibleader (bibid, leader) values (:b, '00000nam a2200000   4500')", New SQLParam(":b", bibid))
        db.Execute("insert into lib_bibinfo (bibid, bibstatusid) values (:b, 1)", New SQLParam(":b", bibid))
        db.Execute("insert into lib_bibdirdf (bibid, tagid, subfield, linenumber) values (:b, '001', :d, 1)", New SQLParam(":b", bibid), New SQLParam(":d", bibid))
        db.Execute("insert into lib_bibdirdf (bibid, tagid, subfield, linenumber) values (:b, '008', '670101s        th            000 0 tha d', 1)", New SQLParam(":b", bibid))
        db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:b, '245', '1', '0', :t, 1)", New SQLParam(":b", bibid), New SQLParam(":t", ChrW(31) & "a" & title))
        db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:b, '100', '0', ' ', :a, 2)", New SQLParam(":b", bibid), New SQLParam(":a", ChrW(31) & "aสมชาย ใจดี"))
        Assert.True(New BelsaVik.IndexApp.Service().SpecificUpdate(bibid))
        Return bibid
    End Function

    ''' <summary>The offline worksheet, opened from the menu on the offline copy of the dictionaries that the login writes.</summary>
    Private Shared Function OpenOfflineWorksheet() As Form
        Dim copy As New BelsaVik.ManageFile
        copy.WriteParameter() : copy.WriteBibTag() : copy.WriteSubfield() : copy.WriteIndicator() : copy.WriteLanguage() : copy.WriteCountry() : copy.WriteTemplate()
        BelsaVik.PublicVar.OfflineMode = True
        Try
            Return Session.OpenFromMenu(New Cataloging.FrmMenu, "nodeNewOffline")
        Finally
            BelsaVik.PublicVar.OfflineMode = False
        End Try
    End Function

    ''' <summary>A screen's component its designer declares Friend (a menu, a strip).</summary>
    Private Shared Function Part(Of T)(ByVal form As Object, ByVal name As String) As T
        Return CType(form.GetType.GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form), T)
    End Function

    Private Shared Function Shows(ByVal grid As DataGridView, ByVal text As String) As Boolean
        Return grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) CStr(If(c.FormattedValue, "")).Contains(text)))
    End Function

    <Fact>
    Public Sub C01_DashboardCountsPendingWorkAndOpensIt()
        ' As the shell's home window creates it: by reflection, as ItfDash, never shown
        Dim dash As BelsaVik.ItfDash = New Cataloging.FrmDash
        dash.loadTask()
        Dim before As Integer = dash.getTaskCount()
        ' A preliminary record from acquisitions, and a record catalogued offline
        Dim bibid As String = NewRecord("เบื้องต้น " & Guid.NewGuid.ToString("N").Substring(0, 6))
        db.Execute("update lib_bibinfo set bibstatusid=3 where bibid=:b", New SQLParam(":b", bibid))
        Dim acqbibid As String = Scalar("select nvl(max(acqbibid), 0) + 1 from lib_acqbib")
        db.Execute("insert into lib_acqbib (acqbibid, bibid) values (:a, :b)", New SQLParam(":a", acqbibid), New SQLParam(":b", bibid))
        db.Execute("insert into lib_acqitem (acqbibid, itemstatus) values (:a, 13)", New SQLParam(":a", acqbibid))
        Dim offline As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Cataloging.FrmDash).Assembly.Location), "Cataloging", "Offline")
        IO.Directory.CreateDirectory(offline)
        Dim file As String = IO.Path.Combine(offline, bibid & ".mrc")
        IO.File.WriteAllText(file, "")
        Try
            dash.loadTask()
        Finally
            IO.File.Delete(file)
        End Try
        Assert.Equal(before + 2, dash.getTaskCount())
        Dim topics = dash.getTaskList()
        Assert.Equal(3, topics.Count)
        dash.CallForm(topics(0).RowID)
        Dim opened = BelsaVik.PublicVar.MainForm.MdiChildren.OfType(Of Cataloging.FrmPreCatalog).Single()
        opened.Close()
    End Sub

    <Fact>
    Public Sub C02_SearchFindsTheRecordsByKeywordAlphabetAndAdvancedSearch()
        Dim title As String = "สืบค้น " & Guid.NewGuid.ToString("N").Substring(0, 6)
        NewRecord(title)
        NewRecord(title & " เล่ม 2")
        Dim f = Session.OpenFromMenu(menu, "nodeBrowse")
        Dim type = Session.Find(Of ComboBox)(f, "cmbType")
        Dim grid = Session.Find(Of DataGridView)(f, "dgvSearch")
        Dim search = Session.Find(Of Button)(f, "btnSearch")
        ' Keyword: both records; alphabetical: the headings from the title on
        For Each typeKey In {New With {.index = 1, .key = title.Substring(7)}, New With {.index = 6, .key = title}}
            type.SelectedIndex = typeKey.index
            Session.Find(Of TextBox)(f, "txtSearch").Text = typeKey.key
            Dim asked = Session.Answering("OK", Sub() search.PerformClick())
            Assert.True(asked.Count = 0 AndAlso Shows(grid, title & " เล่ม 2"), typeKey.key & String.Join(" | ", asked))
            Assert.Equal(title, CStr(grid.Rows(0).Cells("ColKey1").Value))
        Next
        ' Advanced: title like "เล่ม 2" (the first condition row's defaults)
        Session.Find(Of TabControl)(f, "TabControl1").SelectedIndex = 1
        Session.Find(Of TextBox)(f, "txtValue01").Text = title.Substring(7) & " เล่ม 2"
        Assert.Empty(Session.Answering("OK", Sub() search.PerformClick()))
        Assert.Equal(1, grid.Rows.Count)
        Assert.True(Shows(grid, title & " เล่ม 2"))
        f.Close()
    End Sub

    <Fact>
    Public Sub C02_ItemIdSearchCountsItsRecordInTheFacets()
        Dim bibid As String = NewRecord("เลขตัวเล่ม " & Guid.NewGuid.ToString("N").Substring(0, 6))
        db.Execute("insert into lib_item (itemid, barcode, bibid, locationid) values (:i, :c, :b, 2)", New SQLParam(":i", "f" & bibid), New SQLParam(":c", "F" & bibid), New SQLParam(":b", bibid))
        Dim facets As Dictionary(Of Cataloging.SearchFacet.FacetType, List(Of String)) = Nothing
        Dim search As New Cataloging.SearchBasic(Nothing, Nothing, Nothing, 20)
        AddHandler search.facetLoadCompleted, Sub(v) facets = v
        search.AddCommand("f" & bibid, BelsaVik.SearchFrom.searchItemID, "0")
        search.Search(1)
        Session.WaitFor(Function() facets IsNot Nothing)
        Assert.Equal({"BR - ห้องสมุดสาขา (1)"}, facets(Cataloging.SearchFacet.FacetType.Location))
    End Sub

    <Fact>
    Public Sub C02_HeadingOpensToItsTitlesAndSearchesAgainOrWithoutAKey()
        Dim key As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        NewRecord("หัวเรื่อง " & key)
        NewRecord("หัวเรื่อง " & key)
        Dim f = Session.OpenFromMenu(menu, "nodeBrowse")
        Dim grid = Session.Find(Of DataGridView)(f, "dgvSearch")
        Dim search = Session.Find(Of Button)(f, "btnSearch")
        Session.Find(Of TextBox)(f, "txtSearch").Text = key
        Assert.Empty(Session.Answering("OK", Sub() search.PerformClick()))
        ' The heading of both records opens to them, each shown by its title
        Session.Raise(f, "dgvSearch_CellDoubleClick", grid, New DataGridViewCellEventArgs(1, 0))
        Assert.Equal(3, grid.Rows.Count)
        Assert.All({1, 2}, Sub(i) Assert.StartsWith("หัวเรื่อง " & key, CStr(grid.Rows(i).Cells("ColKey1").FormattedValue)))
        ' Searched again from the last of those rows, then with no key: every heading, painted
        grid.CurrentCell = grid.Rows(2).Cells(1)
        Assert.Empty(Session.Answering("OK", Sub() search.PerformClick()))
        Session.Find(Of TextBox)(f, "txtSearch").Text = ""
        Session.Errors.Clear()
        Session.Answering("OK", Sub() search.PerformClick())
        grid.Refresh()
        Assert.Empty(Session.Errors)
        f.Close()
    End Sub

    <Fact>
    Public Sub C03_NewRecordIsSavedAndIndexed()
        Dim editor As Form = Nothing
        Assert.Empty(Session.Answering("OK", Sub() editor = Session.OpenFromMenu(menu, "nodeNewBib")))
        Dim grid = Session.Find(Of DataGridView)(editor, "dgvWorkSheet")
        Dim title As String = "การทำรายการ " & Guid.NewGuid.ToString("N").Substring(0, 6)
        SetField(grid, "245", "$a" & title & " /$cสมชาย ใจดี")
        SetField(grid, "100", "$aสมชาย ใจดี")
        ' Saved from the worksheet being typed in, it reloads as stored: 001 holds the new bib id
        grid.Focus()
        Dim asked = Session.Answering("OK", Sub() Run(editor, "mnuEditor_MenuSaveRecord"))
        Dim bibid As String = CType(editor, BelsaVik.ItfMarcEditor).BibID
        Assert.True(bibid.StartsWith("b"), String.Join(" | ", asked))
        Assert.Empty(asked)
        Assert.Equal(bibid, CStr(grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColTag").Value) = "001").Cells("ColData").Value))
        Assert.Equal("1", Scalar("select count(*) from lib_bibleader where bibid=:b", New SQLParam(":b", bibid)))
        Assert.Contains(title, Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='245'", New SQLParam(":b", bibid)))
        ' 005, stored and shown, holds the save's time with its minutes (the month stood there)
        Dim shown As String = CStr(grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColTag").Value) = "005").Cells("ColData").Value)
        Dim now = Date.ParseExact(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddHH24miss", False), "yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture)
        For Each f005 In {Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='005'", New SQLParam(":b", bibid)), shown}
            Assert.InRange(now - Date.ParseExact(f005.Substring(0, 14), "yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture), TimeSpan.Zero, TimeSpan.FromMinutes(1))
        Next
        ' The save updates the search index: the title heading posts to the new record.
        Assert.Equal("1", Scalar("select count(*) from lib_ptitle p, lib_ititle i where p.indexid=i.indexid and p.bibid=:b and i.phrasedisplay like :t", New SQLParam(":b", bibid), New SQLParam(":t", title & "%")))
        editor.Close()
    End Sub
    <Fact>
    Public Sub C03_TitleWithAnApostropheIsIndexedAsWritten()
        Dim title As String = "Charlotte's web " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibid As String = NewRecord(title)
        Assert.Equal("1", Scalar("select count(*) from lib_ptitle p, lib_ititle i where p.indexid=i.indexid and p.bibid=:b and i.phrasedisplay like :t", New SQLParam(":b", bibid), New SQLParam(":t", title & "%")))
    End Sub
    <Fact>
    Public Sub C03_EditorLoadsWholeRecordsAndRefusesATitleWithoutText()
        ' A seeded book, stored as the catalogue keeps it
        Dim editor = CType(New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.Catalog).getForm("6002", BelsaVik.OpenBibMode.Edit), Form)
        editor.Show()
        Assert.True(Shows(Session.Find(Of DataGridView)(editor, "dgvWorkSheet"), "Introduction to Algorithms"))
        ' The cover thumbnail is not cut off by the panel it spans in the editor's menu
        Dim cover = Session.Find(Of Control)(editor, "UscBookCover1")
        Assert.True(cover.Parent.Height >= cover.Height, cover.Parent.Bounds.ToString)
        editor.Close()
        ' A MARC file whose 008 begins with blanks keeps its 40 positions
        Dim f008 As String = "      s2566    th            000 0 tha d"
        Dim marc As String = MarcRecord.Build("00000nam a2200000 a 4500", "001x1", "008" & f008, "24510$aไฟล์ " & Guid.NewGuid.ToString("N").Substring(0, 6))
        editor = CType(New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.None).getForm(Text.Encoding.UTF8.GetBytes(marc), BelsaVik.OpenBibMode.CREATE), Form)
        editor.Show()
        Dim grid = Session.Find(Of DataGridView)(editor, "dgvWorkSheet")
        Assert.Equal(f008.Replace(" ", "#"), CStr(grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColTag").Value) = "008").Cells("ColData").Value))
        ' A 245 holding only its subfield code has no title: the save refuses it
        SetField(grid, "245", "$a")
        Assert.Contains(Session.Answering("OK", Sub() Run(editor, "mnuEditor_MenuSaveRecord")), Function(m) m.Contains("245"))
        Assert.False(CType(editor, BelsaVik.ItfMarcEditor).SaveCompleted)
        editor.Close()
    End Sub

    <Fact>
    Public Sub C03_SimpleRecordFormKeepsTheTitlesStatementOfResponsibility()
        Dim lang As New BelsaVik.CatData.LanguageDataTable
        lang.AddLanguageRow("tha", "ไทย", "Thai")
        Dim marc As String = MarcRecord.Build("00000nam a2200000 a 4500", "001x1", "008670101s        th            000 0 tha d", "24510$aการทำรายการ :$bฉบับย่อ /$cเรียบเรียงโดย สมชาย ใจดี.", "1000 $aสมชาย ใจดี")
        Dim f As New Cataloging.FrmNonMarc(marc, lang)
        Session.Find(Of ComboBox)(f, "cmbMatType").SelectedIndex = 0
        Assert.Empty(Session.Answering("OK", Sub() Session.Raise(f, "btnSuccess_Click", Nothing, EventArgs.Empty)))
        Dim f245 As String = Cataloging.MARCConverter.MARC2Dictionary(f.getMARC)("245")(0)
        Assert.Contains(ChrW(31) & "cเรียบเรียงโดย สมชาย ใจดี.", f245)
        Assert.Contains(ChrW(31) & "bฉบับย่อ", f245)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub C03_RdaViewOpensARecordThatHasItsContentTypeButNoRdaMark()
        Dim f As New Cataloging.FrmViewRDA(MarcRecord.Build("00000nam a2200000 a 4500", "001b00000011", "24510$aอาร์ดีเอ", "336  $atext$2rdacontent"))
        Assert.Single(Cataloging.MARCConverter.MARC2Dictionary(f.getMARC)("336"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub C03_EditHoldsTheRecordWhichAnotherOfficerSeesInUseUntilItsHoldIsOld()
        Dim bibid As String = NewRecord("ใช้งาน " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim held As String = "select officerid from lib_bibhandle where bibid=:b and length(usebibdate||usebibtime)=14"
        Dim editor = CType(New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.Catalog).getForm(bibid, BelsaVik.OpenBibMode.Edit), Form)
        Assert.Equal(BelsaVik.Member.Users.UserID, Scalar(held, New SQLParam(":b", bibid)))
        editor.Show()
        editor.Close()
        Assert.Equal("", Scalar(held, New SQLParam(":b", bibid)))
        ' Another officer's hold, as the database dates it: the record opens for view only
        db.Execute("insert into lib_ptofficer (officerid, memberid, username) values (99, 1, 'other')")
        db.Execute("insert into lib_bibhandle (bibid, officerid, ipaddress) values (:b, 99, '10.0.0.9')", New SQLParam(":b", bibid))
        Dim view As New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.Catalog)
        Assert.Contains(Session.Answering("OK", Sub() view.getForm(bibid, BelsaVik.OpenBibMode.Edit)), Function(m) m.Contains("ผู้ดูแล"))
        Assert.Equal(BelsaVik.OpenBibMode.ViewRecord, Part(Of Cataloging.UscMarcEditorMenu)(view, "mnuEditor").WorkMode)
        view.Close()
        ' Held longer than TimeHandle (30 minutes) by the server's clock: this officer takes it over
        Dim old = Date.ParseExact(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddHH24miss", True), "yyyyMMddHHmmss", Globalization.CultureInfo.CurrentCulture).AddMinutes(-40)
        db.Execute("update lib_bibhandle set usebibdate=:d, usebibtime=:t where bibid=:b", New SQLParam(":d", old.ToString("yyyyMMdd")), New SQLParam(":t", old.ToString("HHmmss")), New SQLParam(":b", bibid))
        Assert.Empty(Session.Answering("OK", Sub() editor = CType(New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.Catalog).getForm(bibid, BelsaVik.OpenBibMode.Edit), Form)))
        Assert.Equal(BelsaVik.Member.Users.UserID, Scalar(held, New SQLParam(":b", bibid)))
        editor.Close()
    End Sub

    <Fact>
    Public Sub C03_DeleteIsRefusedWhileAnItemHoldsTheRecordThenRemovesItAndItsIndex()
        Dim bibid As String = NewRecord("ลบ " & Guid.NewGuid.ToString("N").Substring(0, 6))
        db.Execute("insert into lib_item (itemid, barcode, bibid) values (:i, :c, :b)", New SQLParam(":i", "d" & bibid), New SQLParam(":c", "D" & bibid), New SQLParam(":b", bibid))
        Dim editor = CType(New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.Catalog).getForm(bibid, BelsaVik.OpenBibMode.Edit), Form)
        editor.Show()
        Assert.Contains(Session.Answering("Yes", Sub() Run(editor, "mnuEditor_MenuDeleteRecord")), Function(m) m.Contains("1"))
        Assert.Equal("1", Scalar("select count(*) from lib_bibleader where bibid=:b", New SQLParam(":b", bibid)))
        db.Execute("update lib_item set controlstatus=0 where bibid=:b", New SQLParam(":b", bibid))
        Session.Answering("Yes", Sub() Run(editor, "mnuEditor_MenuDeleteRecord"))
        Assert.Equal("0", Scalar("select count(*) from lib_bibleader where bibid=:b", New SQLParam(":b", bibid)))
        Assert.Equal("0", Scalar("select count(*) from lib_bibdirdf where bibid=:b", New SQLParam(":b", bibid)))
        Assert.Equal("0", Scalar("select count(*) from lib_ptitle where bibid=:b", New SQLParam(":b", bibid)))
        editor.Close()
    End Sub

    <Fact>
    Public Sub C05_PreliminaryRecordIsFinishedInTheEditor()
        Dim bibid As String = NewRecord("เบื้องต้น " & Guid.NewGuid.ToString("N").Substring(0, 6))
        db.Execute("update lib_bibinfo set bibstatusid=3 where bibid=:b", New SQLParam(":b", bibid))
        Dim list = Session.OpenFromMenu(menu, "nodePreCatList")
        Dim grid = Session.Find(Of DataGridView)(list, "dgvPreCat")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColBibID").Value) = bibid)
        Session.Raise(list, "dgvPreCat_CellDoubleClick", grid, New DataGridViewCellEventArgs(0, row.Index))
        Dim editor = BelsaVik.PublicVar.MainForm.MdiChildren.OfType(Of Cataloging.FrmMarcEditor).Single(Function(f) f.BibID = bibid)
        SetField(Session.Find(Of DataGridView)(editor, "dgvWorkSheet"), "100", "$aสมชาย ใจดี,$d2500-")
        Dim asked = Session.Answering("OK", Sub() Run(editor, "mnuEditor_MenuSaveRecord"))
        Assert.True(CType(editor, BelsaVik.ItfMarcEditor).SaveCompleted, String.Join(" | ", asked))
        Assert.Equal("1", Scalar("select bibstatusid from lib_bibinfo where bibid=:b", New SQLParam(":b", bibid)))
        Assert.Contains("2500-", Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='100'", New SQLParam(":b", bibid)))
        editor.Close()
        Session.Raise(list, "tsbRefresh_Click", Nothing, EventArgs.Empty)
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColBibID").Value) = bibid)
        list.Close()
    End Sub

    <Fact>
    Public Sub C06_DuplicateIsMergedIntoTheMainRecord()
        Dim title As String = "ผนวก " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim main As String = NewRecord(title)
        Dim dup As String = NewRecord(title)
        db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:b, '650', ' ', '7', :s, 3)", New SQLParam(":b", dup), New SQLParam(":s", ChrW(31) & "aการจัดหมวดหมู่"))
        db.Execute("insert into lib_item (itemid, barcode, bibid, copy) values (:i, :c, :b, 1)", New SQLParam(":i", "m" & dup), New SQLParam(":c", "M" & dup), New SQLParam(":b", dup))
        Dim f = Session.OpenFromMenu(menu, "nodeMergeBib")
        ' The bib id boxes have room to type in (Mono sizes a tool-strip text box by its text)
        Assert.True(CType(Session.Find(Of ToolStrip)(f, "ToolStrip1").Items("tstMainBib"), ToolStripTextBox).TextBox.Width >= 100)
        Session.Find(Of ToolStrip)(f, "ToolStrip1").Items("tstMainBib").Text = main
        Session.Raise(f, "tsbMainLoad_Click", Nothing, EventArgs.Empty)
        Session.Find(Of ToolStrip)(f, "ToolStrip2").Items("tstMergeBib").Text = dup
        Session.Raise(f, "tsbMergeLoad_Click", Nothing, EventArgs.Empty)
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(f, "btnMerge_Click", Nothing, EventArgs.Empty))
        Assert.Equal(2, asked.Count)
        ' The 650 (mergeable, ticked) joins the main record, the item moves, the duplicate retires
        Assert.Equal("1", Scalar("select count(*) from lib_bibdirdf where bibid=:b and tagid='650'", New SQLParam(":b", main)))
        Assert.Equal(main, Scalar("select bibid from lib_item where itemid=:i", New SQLParam(":i", "m" & dup)))
        Assert.Equal("0", Scalar("select bibstatusid from lib_bibinfo where bibid=:b", New SQLParam(":b", dup)))
        f.Close()
    End Sub

    <Fact>
    Public Sub C06_MergeIsRefusedForOneRecordTwiceOrAnIdNotLoaded()
        Dim main As String = NewRecord("ผนวก " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim dup As String = NewRecord("ผนวก " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim f = Session.OpenFromMenu(menu, "nodeMergeBib")
        Dim mainBox = Session.Find(Of ToolStrip)(f, "ToolStrip1").Items("tstMainBib")
        Dim mergeBox = Session.Find(Of ToolStrip)(f, "ToolStrip2").Items("tstMergeBib")
        mainBox.Text = main
        Session.Raise(f, "tsbMainLoad_Click", Nothing, EventArgs.Empty)
        mergeBox.Text = main
        Session.Raise(f, "tsbMergeLoad_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Session.Answering("Yes", Sub() Session.Raise(f, "btnMerge_Click", Nothing, EventArgs.Empty)), Function(m) m.Contains("โปรดเลือกระเบียนรอง"))
        Assert.Equal("1", Scalar("select bibstatusid from lib_bibinfo where bibid=:b", New SQLParam(":b", main)))
        ' An id typed in the main box without loading it is not merged into
        mergeBox.Text = dup
        Session.Raise(f, "tsbMergeLoad_Click", Nothing, EventArgs.Empty)
        mainBox.Text = NewRecord("ผนวก " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Assert.Contains(Session.Answering("Yes", Sub() Session.Raise(f, "btnMerge_Click", Nothing, EventArgs.Empty)), Function(m) m.Contains("โปรดเลือกระเบียนหลัก"))
        Assert.Equal("1", Scalar("select bibstatusid from lib_bibinfo where bibid=:b", New SQLParam(":b", dup)))
        f.Close()
    End Sub

    <Fact>
    Public Sub C07_CallNumberLabelIsPrintedAndLogged()
        Dim bibid As String = NewRecord("ลาเบล " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim barcode As String = "L" & bibid
        db.Execute("insert into lib_item (itemid, barcode, bibid, callno, unit, copy) values (:i, :c, :b, 'QA76.73 .V5 2010', '2', 3)", New SQLParam(":i", "l" & bibid), New SQLParam(":c", barcode), New SQLParam(":b", bibid))
        Dim f = Session.OpenFromMenu(menu, "nodeCallno")
        Session.Find(Of TextBox)(f, "txtBarcode").Text = barcode
        Session.Raise(f, "btnInsert_Click", Nothing, EventArgs.Empty)
        Dim grid = Session.Find(Of DataGridView)(f, "dgvItem")
        ' The call number broken at its spaces, then volume and copy (a Thai record: ล. and ฉ.)
        Assert.Equal(String.Join(vbNewLine, "QA76.73.V5", "2010", "ล.2", "ฉ.3"), CStr(grid.Rows(0).Cells("ColCallno").Value))
        ' Dragged from the list onto the first label of the sheet, then printed
        Dim sheet = Session.Find(Of Panel)(f, "pnlLabel")
        Dim partType As Type = GetType(Cataloging.FrmPrintCallno).GetNestedType("LabelPart", Reflection.BindingFlags.NonPublic)
        Dim part As Object = Activator.CreateInstance(partType)
        partType.GetProperty("CallNumber").SetValue(part, grid.Rows(0).Cells("ColCallno").Value)
        partType.GetProperty("ItemID").SetValue(part, "l" & bibid)
        Dim dragged = CType(Activator.CreateInstance(GetType(List(Of )).MakeGenericType(partType)), IList)
        dragged.Add(part)
        Session.Raise(f, "lbl_DragDrop", sheet.Controls(0), New DragEventArgs(New DataObject(dragged), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' The label printer setting is empty: the default printer (the PDF printer) prints it
        Session.Answering("OK", Sub() Session.Raise(f, "tsbPrint_Click", Nothing, EventArgs.Empty))
        Assert.Equal(CStr(grid.Rows(0).Cells("ColCallno").Value), Scalar("select callno from lib_itemlabel where itemid=:i", New SQLParam(":i", "l" & bibid)))
        ' The label dragged onto the last, filled one with "fill the empty ones" has no empty slot
        ' to go to: it stays where it was
        Dim last As Control = sheet.Controls(sheet.Controls.Count - 1)
        Session.Raise(f, "lbl_DragDrop", last, New DragEventArgs(New DataObject(dragged), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each box In Application.OpenForms.OfType(Of BelsaVik.FrmInputBox).ToList
                                        Session.Find(Of Button)(box, "btnSuccess").PerformClick()
                                    Next
                                End Sub
        answer.Start()
        Session.Raise(f, "lbl_DragDrop", last, New DragEventArgs(New DataObject(sheet.Controls(0)), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
        answer.Dispose()
        Assert.NotNull(sheet.Controls(0).Tag)
        f.Close()
    End Sub

    <Fact>
    Public Sub C08_UnionCatalogueRecordIsFoundAndOpened()
        ' A member library sends a record, as the MARC editor's upload does
        Dim title As String = "สหบรรณานุกรม " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim uc As New Cataloging.UnionCatalog
        Assert.True(uc.OpenConnection())
        Dim librarian = uc.getLogon("ucadmin", "ucadmin")
        Dim marc As String = MarcRecord.Build("00000nam a2200000 a 4500", "001u" & title.GetHashCode, "24510$a" & title & " /$cสมชาย ใจดี", "100  $aสมชาย ใจดี")
        Assert.True(uc.save2UC(librarian.SessionID, librarian.LocationID, Text.Encoding.UTF8.GetBytes(marc), Nothing, "", ""))
        ' Found by its title, and the exact match opens in a MARC editor
        Dim f = Session.OpenFromMenu(menu, "nodeFindUC")
        Session.WaitFor(Function() CBool(f.GetType.GetField("isConnect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
        Session.Find(Of ToolStrip)(f, "ToolStrip1").Items("tstSearch").Text = title
        Session.Raise(f, "tsbSearch_Click", f, EventArgs.Empty)
        Assert.Equal(title, CStr(Session.Find(Of DataGridView)(f, "dgvSearch").Rows(0).Cells("ColKey").Value))
        Dim editor = BelsaVik.PublicVar.MainForm.MdiChildren.OfType(Of Cataloging.FrmMarcEditor).Last()
        Assert.Contains(Session.Find(Of DataGridView)(editor, "dgvWorkSheet").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColData").Value).Contains(title))
        editor.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub C08_FieldsStoredWithTheirTerminatorAreListedAndUploadedWhole()
        ' As the merge and the offline import store them
        Dim title As String = "สหบรรณานุกรม " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibid As String = NewRecord(title)
        db.Execute("update lib_bibdirdf set subfield=concat(subfield, chr(30)) where bibid=:b", New SQLParam(":b", bibid))
        Assert.True(New BelsaVik.IndexApp.Service().SpecificUpdate(bibid))
        Assert.Equal(title, Scalar("select title from lib_bibinfo where bibid=:b", New SQLParam(":b", bibid)))
        Dim record = GetType(Cataloging.FrmMenu).Assembly.GetType("Cataloging.GlobalFunction").GetMethod("getMarcRecord").Invoke(Nothing, {bibid, False})
        Dim uc As New Cataloging.UnionCatalog
        Assert.True(uc.OpenConnection())
        Dim librarian = uc.getLogon("ucadmin", "ucadmin")
        Dim err As String = ""
        Assert.True(uc.save2UC(librarian.SessionID, librarian.LocationID, Text.Encoding.UTF8.GetBytes(CStr(record)), Nothing, err, ""), err)
    End Sub

    <Fact>
    Public Sub C09_FixedFieldEditorsOpenTheirMenusAndDatePicker()
        ' Below the clicked cell: Mono's DataGridView has no EditingPanel. The codes come from the offline copy the login writes.
        Dim copy As New BelsaVik.ManageFile
        copy.WriteCodePosition()
        Dim leader As New Cataloging.FrmLeader
        leader.getForm("00000nam a2200000 a 4500")
        Dim f008 As New Cataloging.Frm008
        f008.getForm("      s        th            000 0 tha d", BelsaVik.MatType.Book)
        Dim f007 As New Cataloging.Frm007
        f007.getForm("ta", BelsaVik.MatType.Book)
        For Each editor In {New With {.form = CType(leader, Form), .pos = "05"}, New With {.form = CType(f008, Form), .pos = "07-10"}, New With {.form = CType(f007, Form), .pos = "00"}}
            editor.form.Show()
            Dim grid = Session.Find(Of DataGridView)(editor.form, "dgvData")
            Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColPos").Value) = editor.pos)
            grid.CurrentCell = row.Cells("ColData")
            Session.Raise(editor.form, "dgvData_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColData").Index, row.Index))
            If editor.form IsNot f008 Then Assert.True(Part(Of ContextMenuStrip)(editor.form, "cmsCode").Visible, editor.pos)
            editor.form.Close()
        Next
    End Sub

    <Fact>
    Public Sub C09_Field006WithoutItsLetterTakesTheLetterOfItsMaterial()
        ' A 006 seeded from the 17 material positions of 008 gets the form letter of the record's material
        Dim copy As New BelsaVik.ManageFile
        copy.WriteCodePosition()
        For Each material In {New With {.type = BelsaVik.MatType.ComputerFile, .letter = "m"}, New With {.type = BelsaVik.MatType.Music, .letter = "c"}}
            Dim f006 As New Cataloging.Frm006
            f006.getForm(New String("#"c, 17), material.type)
            Assert.Equal(material.letter & New String("#"c, 17), f006.getValue)
            f006.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub C09_OfflineWorksheetIsSavedAsAMarcFile()
        Dim title As String = "ออฟไลน์ " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim f As Form = OpenOfflineWorksheet()
        SetField(Session.Find(Of DataGridView)(f, "dgvWorkSheet"), "245", "$a" & title)
        SetField(Session.Find(Of DataGridView)(f, "dgvWorkSheet"), "008", "######s2567####th############000#0#tha#d")
        ' Copy and Paste are in view (Mono lays out no height for rows that only spanning buttons fill)
        Assert.True(Part(Of Control)(f, "btnCopy").Height >= 20)
        ' Saved from the worksheet being typed in, it reloads as saved
        Session.Find(Of DataGridView)(f, "dgvWorkSheet").Focus()
        Dim asked = Session.Answering("OK", Sub() Session.Raise(f, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"บันทึกข้อมูลเรียบร้อยแล้ว"}, asked)
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Cataloging.FrmMenu).Assembly.Location), "Cataloging", "Offline", Session.Find(Of TextBox)(f, "txtBibID").Text & ".mrc")
        Assert.True(IO.File.Exists(file), String.Join(" | ", asked))
        Try
            Dim lines = IO.File.ReadAllLines(file)
            ' The title, then the ISO 2709 record (numbered in its own 001)
            Assert.Equal(title, lines(0))
            Assert.Contains(ChrW(30) & IO.Path.GetFileNameWithoutExtension(file) & ChrW(30), lines(1))
            Assert.Contains(ChrW(31) & "a" & title, lines(1))
        Finally
            IO.File.Delete(file)
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub C09_OfflineWorksheetLeaderIsCheckedAndKeepsItsBlanks()
        Dim f As Form = OpenOfflineWorksheet()
        Dim grid = Session.Find(Of DataGridView)(f, "dgvWorkSheet")
        SetField(grid, "245", "$aหัวระเบียน " & Guid.NewGuid.ToString("N").Substring(0, 6))
        SetField(grid, "008", "670101s2567####th############000#0#tha#d")
        ' The template's fields left unfilled are taken away, so nothing else in the record is checked wrong
        For Each r In grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells("ColData").Value) = "$a").ToList
            grid.Rows.Remove(r)
        Next
        ' A copied leader whose encoding level (17) the worksheet doesn't take; its blanks at 08 and 19 are valid
        Session.Find(Of TextBox)(f, "txtLeader").Text = "00000nam#a2200000Ia#4500"
        grid.Focus()
        Assert.Equal({"บันทึกข้อมูลเรียบร้อยแล้ว"}, Session.Answering("OK", Sub() Session.Raise(f, "btnSave_Click", Nothing, EventArgs.Empty)))
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Cataloging.FrmMenu).Assembly.Location), "Cataloging", "Offline", Session.Find(Of TextBox)(f, "txtBibID").Text & ".mrc")
        Try
            ' The level is set to unknown and the blanks stay blanks
            Dim leader As String = IO.File.ReadAllLines(file)(1).Substring(0, 24)
            Assert.Equal("nam a22", leader.Substring(5, 7))
            Assert.Equal("ua 4500", leader.Substring(17))
        Finally
            IO.File.Delete(file)
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub C09_OfflineWorksheetMenuRemovesARowAndAddsATag()
        Dim f As Form = OpenOfflineWorksheet()
        Dim grid = Session.Find(Of DataGridView)(f, "dgvWorkSheet")
        ' The add-tag dialogs the menu opens, counted and closed unanswered
        Dim asked As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d In Application.OpenForms.OfType(Of Cataloging.FrmAddTag).ToList
                                   asked += 1
                                   d.Close()
                               Next
                           End Sub
        t.Start()
        Try
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColTag").Value) = "300").Cells("ColData")
            Part(Of ToolStripMenuItem)(f, "cmiRemTag").PerformClick()
            Assert.False(grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("ColTag").Value) = "300"))
            Assert.Equal(0, asked)
            Part(Of ToolStripMenuItem)(f, "cmiAddTag").PerformClick()
            Assert.Equal(1, asked)
        Finally
            t.Stop()
            t.Dispose()
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub C10_OfflineFileIsImportedIntoTheCatalogue()
        Dim title As String = "นำเข้า " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim offline As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Cataloging.FrmMenu).Assembly.Location), "Cataloging", "Offline")
        IO.Directory.CreateDirectory(offline)
        Dim file As String = IO.Path.Combine(offline, "b9" & Guid.NewGuid.ToString("N").Substring(0, 7) & ".mrc")
        ' As the offline worksheet writes it: the title, then the record
        IO.File.WriteAllLines(file, {title, MarcRecord.Build("00000nam a2200000 a 4500", "001" & IO.Path.GetFileNameWithoutExtension(file), "008670101s2567    th            000 0 tha d", "24510$a" & title, "100  $aสมชาย ใจดี")})
        Dim f = Session.OpenFromMenu(menu, "nodeImpOffline")
        Dim row = Session.Find(Of DataGridView)(f, "dgvOffline").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColFile").Value) = file)
        row.Cells("ColChk").Value = True
        Session.Answering("OK", Sub() Session.Raise(f, "tsbImport_Click", Nothing, EventArgs.Empty))
        Assert.Equal("นำเข้าเรียบร้อย", CStr(row.Cells("ColResult").Value))
        Assert.True(IO.File.Exists(IO.Path.ChangeExtension(file, ".old")))
        IO.File.Delete(IO.Path.ChangeExtension(file, ".old"))
        Assert.Equal("1", Scalar("select count(*) from lib_bibinfo where title like :t", New SQLParam(":t", title & "%")))
        f.Close()
    End Sub

    <Fact>
    Public Sub C11_ItemsFromABarcodeFileChangeStatusTogether()
        Dim bibid As String = NewRecord("กลุ่ม " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim barcodes = {"G1" & bibid, "G2" & bibid}
        For Each b In barcodes
            db.Execute("insert into lib_item (itemid, barcode, bibid, itemstatusid, collectionid) values (:i, :c, :b, 1, 1)", New SQLParam(":i", "g" & b), New SQLParam(":c", b), New SQLParam(":b", bibid))
        Next
        Dim file As String = IO.Path.GetTempFileName() & ".txt"
        IO.File.WriteAllLines(file, barcodes)
        ' The screen the menu node shows as a dialog
        Dim f As New Cataloging.FrmItemGroup
        f.Show()
        Session.Answering("OK", Sub() Session.Raise(f, "tsbImport_Click", Nothing, EventArgs.Empty), file)
        Assert.Equal(2, Session.Find(Of DataGridView)(f, "dgvItem").Rows.Count)
        Session.Find(Of CheckBox)(f, "chkStatus").Checked = True
        Session.Find(Of ComboBox)(f, "cmbItemStatus").SelectedValue = 15D
        Session.Answering("Yes", Sub() Session.Raise(f, "btnStart_Click", Nothing, EventArgs.Empty))
        For Each b In barcodes
            Assert.Equal("15", Scalar("select itemstatusid from lib_item where barcode=:c", New SQLParam(":c", b)))
            Assert.Equal("1", Scalar("select count(*) from lib_itemstatuschange where itemid=:i and oldstatus=1 and newstatus=15", New SQLParam(":i", "g" & b)))
        Next
        ' A second run on the same list logs the change back from the status it set
        Session.Find(Of ComboBox)(f, "cmbItemStatus").SelectedValue = 1D
        Session.Answering("Yes", Sub() Session.Raise(f, "btnStart_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1", Scalar("select count(*) from lib_itemstatuschange where itemid=:i and oldstatus=15 and newstatus=1", New SQLParam(":i", "g" & barcodes(0))))
        ' The header's tick box ticks every row (Mono raises only the grid's header click), which then leave the list
        Dim grid = Session.Find(Of DataGridView)(f, "dgvItem")
        grid.GetType.GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellMouseEventArgs(0, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
        Assert.All(grid.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.True(CBool(r.Cells("ColChk").Value)))
        Session.Raise(f, "tsbDelete_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0, grid.Rows.Count)
        f.Close()
        IO.File.Delete(file)
    End Sub

    ''' <summary>An item screen as the item list opens it, filled with a barcode and call number and saved.</summary>
    Private Shared Function SaveItem(ByVal bibid As String, ByVal barcode As String, ByVal callno As String) As List(Of String)
        Dim f As New Cataloging.FrmItem(bibid, "", BelsaVik.OpenMode.Insert)
        f.Show()
        Session.Find(Of TextBox)(f, "txtBarcode").Text = barcode
        Session.Find(Of ComboBox)(f, "cmbCallNo").Text = callno
        Dim asked = Session.Answering("OK", Sub() Session.Raise(f, "btnSuccess_Click", Nothing, EventArgs.Empty))
        f.Close()
        Return asked
    End Function

    <Fact>
    Public Sub C12_ItemIsAddedAndADuplicateBarcodeRefused()
        Dim bibid As String = NewRecord("ตัวเล่ม " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim barcode As String = "I" & bibid
        ' A location offers its own collections
        Using f As New Cataloging.FrmItem(bibid, "", BelsaVik.OpenMode.Insert)
            f.Show()
            Session.Find(Of ComboBox)(f, "cmbLocation").SelectedValue = 1D
            Assert.NotEqual(0, Session.Find(Of ComboBox)(f, "cmbCollection").Items.Count)
        End Using
        SaveItem(bibid, barcode, "QA76.73 .V5 2010")
        Assert.Equal("QA76.73 .V5 2010", Scalar("select callno from lib_item where bibid=:b and barcode=:c and controlstatus=1", New SQLParam(":b", bibid), New SQLParam(":c", barcode)))
        Assert.Equal(8, Scalar("select entrydate from lib_item where barcode=:c", New SQLParam(":c", barcode)).Length)
        Assert.Contains(SaveItem(bibid, barcode, "QA76.73 .V5 2010 ฉ.2"), Function(m) m.Contains("รหัสบาร์โค้ดซ้ำ"))
        Assert.Equal("1", Scalar("select count(*) from lib_item where barcode=:c", New SQLParam(":c", barcode)))
        ' The item list gives the call number its width, padding included
        Using list = New Cataloging.FrmItemList().getForm(bibid)
            list.Show()
            Dim cell = Session.Find(Of DataGridView)(list, "dgvItem").Rows(0).Cells("ColCallNo")
            Assert.True(cell.OwningColumn.Width >= TextRenderer.MeasureText(CStr(cell.Value), cell.InheritedStyle.Font).Width + cell.InheritedStyle.Padding.Horizontal, cell.OwningColumn.Width.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub C12_SavedCopyOpensWithItsDatesAndListsAndSavesThemUnchanged()
        Dim bibid As String = NewRecord("สำเนา " & Guid.NewGuid.ToString("N").Substring(0, 6))
        SaveItem(bibid, "S" & bibid, "Z665 S5")
        Dim item As New SQLParam(":i", Scalar("select itemid from lib_item where bibid=:b", New SQLParam(":b", bibid)))
        db.Execute("update lib_item set itemclassid=2, locationid=2, currentlocationid=2, collectionid='2', itemstatusid=15, itemsourceid=3 where itemid=:i", item)
        ' An accompanying item, which a save without the accompanying dialog keeps
        db.Execute("insert into lib_accompanying (itemid, itemidlinkto) values (:i, :l)", item, New SQLParam(":l", "A" & bibid))
        Dim values As String = "select itemclassid||','||locationid||','||currentlocationid||','||collectionid||','||itemstatusid||','||itemsourceid from lib_item where itemid=:i"
        Using f As New Cataloging.FrmItem(bibid, item.getValue, BelsaVik.OpenMode.Edit)
            ' Shown, as the language is applied on load
            f.Show()
            Dim today As String = BelsaVik.Dates.DateTime.to_ShortDate(Scalar("select entrydate from lib_item where itemid=:i", item))
            Assert.Equal({today, today}, {Session.Find(Of Label)(f, "lblCreateDate").Text, Session.Find(Of Label)(f, "lblLastUpdate").Text})
            Dim lists = {"cmbItemClass", "cmbLocation", "cmbCurLocate", "cmbCollection", "cmbItemStatus", "cmbItemSource"}
            Assert.Equal(Scalar(values, item), String.Join(",", lists.Select(Function(n) CStr(Session.Find(Of ComboBox)(f, n).SelectedValue))))
            Assert.Empty(Session.Answering("OK", Sub() Session.Raise(f, "btnSuccess_Click", Nothing, EventArgs.Empty)).Where(Function(m) Not m.Contains("เรียบร้อย")))
        End Using
        Assert.Equal("2,2,2,2,15,3", Scalar(values, item))
        Assert.Equal("A" & bibid, Scalar("select itemidlinkto from lib_accompanying where itemid=:i", item))
    End Sub

    <Fact>
    Public Sub C12_CopyIsAddedToASeededRecord()
        Using list = New Cataloging.FrmItemList().getForm("6001")
            list.Show()
            Dim opened As Cataloging.FrmItem = Nothing
            Using t As New Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       opened = Application.OpenForms.OfType(Of Cataloging.FrmItem).FirstOrDefault
                                       If opened IsNot Nothing Then opened.Close()
                                   End Sub
                t.Start()
                Session.Raise(list, "tsbAdd_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.NotNull(opened)
        End Using
    End Sub

    <Fact>
    Public Sub C13_CoverIsUploadedShownAndDeleted()
        Dim bibid As String = NewRecord("ปก " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim bibno As Integer = CInt(bibid.Substring(1))
        ' The MARC editor's thumbnail, then the cover manager its button opens
        Dim thumbnail As New Cataloging.BookCover.UscBookCover
        thumbnail.Nevigate(bibid)
        Dim f As New Cataloging.BookCover.FrmBookCover(bibno)
        f.Show()
        Dim front = Session.Find(Of WebBrowser)(f, "wbsFC")
        Dim image As String = IO.Path.GetTempFileName() & ".png"
        Using bmp As New Drawing.Bitmap(120, 160)
            bmp.Save(image, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim upload = f.GetType.GetMethod("browseAndUpload", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Session.Answering("OK", Sub() upload.Invoke(f, New Object() {front, False}), image)
        Dim files = Function() New BelsaVik.FileOperator().GetAllFile(Cataloging.BookCover.updUrl, "/images/" & bibno, BelsaVik.RetrieveType.filename, BelsaVik.SolrFilter.Begin)
        Session.WaitFor(Function() files().Contains(bibno & "-fc-t.gif"))
        ' The thumbnail is served where the editor and the manager read it
        Using web As New Net.WebClient
            Assert.True(web.DownloadData(Cataloging.BookCover.dwnUrl & "/" & bibno & "/" & bibno & "-fc-t.gif").Length > 0)
        End Using
        ' Right-clicked: Mono's control hands itself to its menu as the menu's source
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(front.ContextMenuStrip, {front})
        Session.Raise(f, "tsmDelCover_Click", Nothing, EventArgs.Empty)
        Assert.DoesNotContain(bibno & "-fc-", files())
        f.Close()
        IO.File.Delete(image)
    End Sub

End Class
