Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The authority jobs U01-U08, each opened from the module's menu (or, for the heading lookup, as
''' Cataloging's MARC editor opens it), against the stand-in database and the authservice stand-in.
''' </summary>
Public Class AuthorityJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Authority.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Authority.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>A heading of its own for each test, so tests sharing the database don't meet.</summary>
    Private Shared Function Unique(word As String) As String
        Return word & Guid.NewGuid.ToString("N").Substring(0, 6)
    End Function

    ''' <summary>A subject heading made as the heading lookup's auto-create makes one.</summary>
    Private Shared Function NewSubject(catalog As String, Optional status As String = "2") As String
        Return New Authority.FcGenerateAuthRec().Generate_Authority("2", "150", " ", " ", catalog, "0", "", "", True, status)
    End Function

    Private Shared Function Grid(form As Control, name As String) As DataGridView
        Return Session.Find(Of DataGridView)(form, name)
    End Function

    Private Shared Function Click(form As Form, handler As String, grid As DataGridView, column As String, row As Integer) As List(Of String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Return Session.Answering("OK", Sub() Session.Raise(form, handler, grid, New DataGridViewCellEventArgs(grid.Columns(column).Index, row)))
    End Function

    Private Shared Function Combo(form As Control, name As String) As ToolStripComboBox
        Return CType(Session.Find(Of ToolStrip)(form, "ToolStrip2").Items(name), ToolStripComboBox)
    End Function

    ''' <summary>Adds a field through the worksheet's Insert tag dialog.</summary>
    Private Shared Sub AddTag(worksheet As Form, tag As String, data As String)
        Dialogs.WithDialog(Of Authority.AuthFrmAddTag)(Sub() Session.Raise(worksheet, "btnInsertTag_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Session.Find(Of TextBox)(d, "TxtTag").Text = tag
                Session.Find(Of TextBox)(d, "TxtData").Text = data
                Session.Raise(d, "BtInsert_Click", Nothing, EventArgs.Empty)
            End Sub)
    End Sub

    Private Function OpenRecord(id As String) As Form
        Dim search = Session.OpenFromMenu(menu, "mnuSearchAuth")
        Session.Find(Of TextBox)(search, "txtKeyword").Text = id
        Session.Find(Of Button)(search, "btnSearch").PerformClick()
        Dim found = Grid(search, "dgvResult")
        Assert.Equal(id, CStr(found.Rows(0).Cells("AUTHID").Value))
        Session.Raise(search, "dgvResult_CellDoubleClick", found, New DataGridViewCellEventArgs(0, 0))
        search.Close()
        Return PublicVar.MainForm.ActiveMdiChild
    End Function

    <Fact>
    Public Sub U01_DashboardListsIncompleteRecordsByTypeAndOpensOne()
        Dim heading = Unique("Parrots")
        Dim id = NewSubject("$a" & heading, "1")
        Dim dash = Session.OpenFromMenu(menu, "mnuDashBoard")
        Dim types = Grid(dash, "dbvIncompleteType")
        Dim subject = types.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("incompTypeID").Value) = "2")
        Assert.Equal(Scalar("select count(*) from lib_authmain where typeid='2' and authstatus='1'"), CStr(subject.Cells("incompNumber").Value).Replace(",", ""))
        Session.Find(Of ToolStrip)(dash, "ToolStrip2").Items("tscPage").Text = "100"
        Click(dash, "dbvIncompleteType_CellDoubleClick", types, "incompRec", subject.Index)
        Dim list = Grid(dash, "dgvSearchAuth")
        Dim row = list.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColAuthID").Value) = id)
        Assert.Equal(heading, row.Cells("ColAuthHeading").Value)
        Click(dash, "dgvSearchAuth_CellClick", list, "ColAuthEdit", row.Index)
        Dim worksheet = PublicVar.MainForm.ActiveMdiChild
        Assert.IsType(Of Authority.FrmWorksheet)(worksheet)
        Assert.Contains(Grid(worksheet, "dgvWorkSheet").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Content").Value) = "$a" & heading)
        worksheet.Close()
        dash.Close()
    End Sub

    <Fact>
    Public Sub U01_DoubleClickingTheHeaderOfTheEmptyResultListOpensNothing()
        Dim dash = Session.OpenFromMenu(menu, "mnuDashBoard")
        Dim list = Grid(dash, "dgvSearchAuth")
        Assert.Equal(0, list.Rows.Count)
        Session.Raise(dash, "dgvSearchAuth_CellDoubleClick", list, New DataGridViewCellEventArgs(0, -1))
        Assert.Same(dash, PublicVar.MainForm.ActiveMdiChild)
        dash.Close()
    End Sub

    <Fact>
    Public Sub U02_NewRecordIsSavedFromTheWorksheetAndNeedsAMainTagFirst()
        Dim heading = Unique("Otters")
        Dim worksheet = Session.OpenFromMenu(menu, "mnuCreateAuth")
        Dim asked = Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Assert.Single(asked)
        Combo(worksheet, "tscType").SelectedIndex = 2
        Dim tags = Combo(worksheet, "tscTag")
        tags.SelectedItem = tags.Items.Cast(Of String).Single(Function(t) t.StartsWith("150"))
        ' Saved before its 150 is added, the record is refused with the error list's line for the missing 1XX.
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Dim missing = Grid(worksheet, "dgvErrorList").Rows(0)
        Assert.Equal({"1xx", "ไม่มีการลงรายการ tag สำคัญ (1XX)"}, {"Tag", "Detail"}.Select(Function(c) CStr(missing.Cells(c).Value)))
        AddTag(worksheet, "150", "$a" & heading & "$xBehavior")
        AddTag(worksheet, "670", "$aField guide")
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Dim saved = db.GetRows("select authid, authtag, typeid, authstatus, authviewopac, authindc1 from lib_authmain where authviewcatalog=:c", New SQLParam(":c", "$a" & heading & "$xBehavior"))
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal({"150", "2", "2", heading & " -- Behavior", "#"}, {"authtag", "typeid", "authstatus", "authviewopac", "authindc1"}.Select(Function(c) saved.Rows(0)(c).ToString))
        Dim id = saved.Rows(0)("authid").ToString
        Assert.Equal("$aField guide", Scalar("select acccontent from lib_authaccessory where authid=:id and acctag='670'", New SQLParam(":id", id)))
        Assert.Equal("1", Scalar("select count(*) from lib_authhistory where authid=:id and authactid=4 and hiscomplete='1'", New SQLParam(":id", id)))
        ' The record just saved finds its similar records (its heading is read back as saved).
        Dim similar = NewSubject("$a" & heading.ToUpper & "$xBehavior")
        Dim listed As New List(Of String)
        Dialogs.WithDialog(Of Authority.AuthFrmSimilarityRec)(Sub() Session.Raise(worksheet, "btnShowSim_Click", Nothing, EventArgs.Empty),
            Sub(d) listed.AddRange(Grid(d, "dgvListSubject").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("subject_id").Value))))
        Assert.Equal({similar}, listed)
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_LeaderAnd008OfANewRecordAreSetInTheirEditors()
        Dim worksheet = Session.OpenFromMenu(menu, "mnuCreateAuth")
        Dim leader = CType(Session.Find(Of ToolStrip)(worksheet, "ToolStrip2").Items("tstLeader"), ToolStripTextBox)
        ' A click in the leader box is its text box's click (the one Mono raises); a code is picked
        ' from the menu its editor opens at the clicked cell.
        Dialogs.WithDialog(Of Authority.AuthFrmManageLeader)(
            Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(leader.TextBox, {EventArgs.Empty}),
            Sub(d)
                Dim rows = Grid(d, "grdData")
                Dim status = rows.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("character").Value) = "05")
                rows.CurrentCell = status.Cells("data")
                Session.Raise(d, "grdData_CellClick", rows, New DataGridViewCellEventArgs(rows.Columns("data").Index, status.Index))
                Dim codes = CType(d.GetType.GetProperty("mnuInd", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d), ContextMenuStrip)
                Session.Raise(d, "mnuInd_ItemClicked", codes, New ToolStripItemClickedEventArgs(codes.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("c"))))
                codes.Close()
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Assert.Equal("c", leader.Text.Substring(5, 1))
        ' The 008 cell is being edited when its editor returns (the worksheet edits on entering a cell).
        Dim sheet = Grid(worksheet, "dgvWorkSheet")
        Dim field = sheet.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("TagID").Value) = "008")
        sheet.CurrentCell = field.Cells("Content")
        sheet.BeginEdit(False)
        Dialogs.WithDialog(Of Authority.AuthFrmManage008)(Sub() Session.Raise(worksheet, "dgvWorkSheet_CellClick", sheet, New DataGridViewCellEventArgs(sheet.Columns("Content").Index, field.Index)),
            Sub(d)
                Grid(d, "grdData").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("character").Value) = "11").Cells("realdata").Value = "a"
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Assert.Equal("a", CStr(field.Cells("Content").Value).Substring(11, 1))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_AChangedHeadingIsCarriedIntoItsLinkedBibRecords()
        Dim heading = Unique("Moles")
        Dim id = NewSubject("$a" & heading)
        Dim bib = TestSupport.AddBib("245|10|$aThe mole", "650|#0|$a" & heading)
        db.Execute("update lib_bibdirdf set authlink=:a where bibid=:b and tagid='650'", New SQLParam(":a", id), New SQLParam(":b", bib))
        Dim worksheet = OpenRecord(id)
        Session.WaitFor(Function() Grid(worksheet, "dgvLinkBIB").Rows.Count = 1)
        Dim field = Grid(worksheet, "dgvWorkSheet").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Content").Value) = "$a" & heading)
        field.Cells("Content").Value = "$a" & heading & "$xAnatomy"
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Assert.Equal(ChrW(31) & "a" & heading & ChrW(31) & "xAnatomy", Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='650'", New SQLParam(":b", bib)).TrimEnd(ChrW(30)))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_ASubdivisionSavedWithANewHeadingStillListsItsLinkedArticles()
        Dim subdivision = Unique("Diseases")
        Dim id = New Authority.FcGenerateAuthRec().Generate_Authority("4", "180", " ", " ", "$x" & subdivision, "0", "", "", True, "2")
        Dim subject = NewSubject("$a" & Unique("Lemurs") & "$x" & subdivision)
        db.Execute("insert into lib_authsubdivisioncontrol (authid, subdivisionid) values (:a, :s)", New SQLParam(":a", subject), New SQLParam(":s", id))
        Dim article = Unique("J")
        db.Execute("insert into lib_srljfilter (jmarcid, title) values (:j, 'Lemur health')", New SQLParam(":j", article))
        db.Execute("insert into lib_srljtaglist (jmarcid, tagid, authlink, subfield) values (:j, '650', :a, :s)", New SQLParam(":j", article), New SQLParam(":a", subject), New SQLParam(":s", ChrW(31) & "aLemurs" & ChrW(31) & "x" & subdivision & ChrW(30)))
        Dim worksheet = OpenRecord(id)
        Dim articles = Grid(worksheet, "dgvLinkArticle")
        Session.WaitFor(Function() articles.Rows.Count = 1)
        Dim field = Grid(worksheet, "dgvWorkSheet").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Content").Value) = "$x" & subdivision)
        field.Cells("Content").Value = "$x" & subdivision & "Care"
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        ' The list is read again after the save, through the subdivision's article query.
        Assert.Equal({article & "|Lemur health"}, articles.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & "|" & CStr(r.Cells(1).Value)))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_DeletingARecordCountsAndRemovesItsBibLinks()
        Dim heading = Unique("Voles")
        Dim id = NewSubject("$a" & heading)
        Dim bib = TestSupport.AddBib("245|10|$aThe vole", "650|#0|$a" & heading)
        db.Execute("update lib_bibdirdf set authlink=:a where bibid=:b and tagid='650'", New SQLParam(":a", id), New SQLParam(":b", bib))
        Dim worksheet = OpenRecord(id)
        Session.WaitFor(Function() Grid(worksheet, "dgvLinkBIB").Rows.Count = 1)
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(worksheet, "btnDeleteRecord_Click", Nothing, EventArgs.Empty))
        Assert.Equal(2, asked.Count)
        Assert.Contains(" 1 ", asked(0))
        Assert.Equal("0", Scalar("select authstatus from lib_authmain where authid=:a", New SQLParam(":a", id)))
        Assert.Equal("0", Scalar("select count(*) from lib_bibdirdf where bibid=:b and tagid='650'", New SQLParam(":b", bib)))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_ASeeReferenceBecomesARecordThatPointsToTheHeading()
        Dim heading = Unique("Shrews")
        Dim see = "$a" & Unique("Soricidae")
        Dim id = NewSubject("$a" & heading)
        Dim worksheet = OpenRecord(id)
        Dialogs.WithDialog(Of Authority.AuthFrmManage4xx2)(Sub() Session.Raise(worksheet, "Button2_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Session.Find(Of TextBox)(d, "txtAddSee").Text = see
                Session.Answering("OK", Sub() Session.Raise(d, "Button1_Click", Nothing, EventArgs.Empty))
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Assert.Contains(Grid(worksheet, "dgvWorkSheet").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("TagID").Value) = "450" AndAlso CStr(r.Cells("Content").Value) = see)
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Dim seeRec = db.GetRows("select authid, seestatus, seeid from lib_authmain where authviewcatalog=:s", New SQLParam(":s", see))
        Assert.Equal(1, seeRec.Rows.Count)
        Assert.Equal({"1", id}, {seeRec.Rows(0)("seestatus").ToString, seeRec.Rows(0)("seeid").ToString})
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_ALanguageLinkIsSavedAsA915AndMarksTheLinkedRecord()
        Dim heading = Unique("Moose")
        Dim id = NewSubject("$a" & heading)
        Dim other = NewSubject("$a" & heading & "Elk")
        Dim worksheet = OpenRecord(id)
        ' The worksheet finishes drawing first: the dialog's Load calls DoEvents, where a late
        ' draw let the helper's timer reach the dialog before Load had made its return table.
        Application.DoEvents()
        Dialogs.WithDialog(Of Authority.AuthFrmMangeLinkLang)(Sub() Session.Raise(worksheet, "btnLinkLang_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Dialogs.WithDialog(Of Authority.AuthFrmSearchSubject)(Sub() Session.Raise(d, "btnAddSubject_Click", Nothing, EventArgs.Empty),
                    Sub(pick)
                        Session.Find(Of TextBox)(pick, "txtSearchSubject").Text = heading & "Elk"
                        Session.Raise(pick, "btnSearch_Click", Nothing, EventArgs.Empty)
                        Grid(pick, "dgvListSubject").Rows(0).Cells(0).Value = True
                        Session.Raise(pick, "btnOK_Click", Nothing, EventArgs.Empty)
                    End Sub)
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Assert.Contains(Grid(worksheet, "dgvWorkSheet").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("TagID").Value) = "915")
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Assert.Equal(ChrW(31) & "0" & other & ChrW(31) & "1eng" & ChrW(31) & "2English" & ChrW(31) & "a" & heading & "Elk",
                     Scalar("select acccontent from lib_authaccessory where authid=:a and acctag='915'", New SQLParam(":a", id)))
        Assert.Equal("1", Scalar("select linklangstatus from lib_authmain where authid=:a", New SQLParam(":a", other)))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_AHeadingThatDiffersOnlyInCaseAndSpacesIsRefusedAsADuplicate()
        Dim heading = Unique("Marsh Birds")
        Dim id = NewSubject("$a" & heading)
        Dim worksheet = Session.OpenFromMenu(menu, "mnuCreateAuth")
        Combo(worksheet, "tscType").SelectedIndex = 2
        Dim tags = Combo(worksheet, "tscTag")
        tags.SelectedItem = tags.Items.Cast(Of String).Single(Function(t) t.StartsWith("150"))
        AddTag(worksheet, "150", "$a" & heading.ToLower)
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnSaveRecord_Click", Nothing, EventArgs.Empty))
        Assert.Contains(Grid(worksheet, "dgvErrorList").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ErrorID").Value) = id AndAlso CStr(r.Cells("ErrorCode").Value) = "1ระเบียนซ้ำ")
        Assert.Equal("0", Scalar("select count(*) from lib_authmain where authviewcatalog=:c", New SQLParam(":c", "$a" & heading.ToLower)))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U02_AThaiRecordIsExportedAsAMarcRecordWhoseLengthsCountBytes()
        Dim heading = Unique("นกแก้ว")
        Dim id = NewSubject("$a" & heading)
        Dim worksheet = OpenRecord(id)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, id & ".mrc")
        IO.File.Delete(file)
        Session.Answering("OK", Sub() Session.Raise(worksheet, "btnExportMARC_Click", Nothing, EventArgs.Empty), file)
        Dim bytes = IO.File.ReadAllBytes(file)
        Assert.Equal(bytes.Length.ToString("00000"), Text.Encoding.ASCII.GetString(bytes, 0, 5))
        Dim base = CInt(Text.Encoding.ASCII.GetString(bytes, 12, 5))
        Dim directory = Text.Encoding.ASCII.GetString(bytes, 24, base - 24)
        Dim entry = Enumerable.Range(0, directory.Length \ 12).Select(Function(i) directory.Substring(i * 12, 12)).Single(Function(d) d.StartsWith("150"))
        Assert.Equal("  " & ChrW(31) & "a" & heading & ChrW(30), Text.Encoding.UTF8.GetString(bytes, base + CInt(entry.Substring(7, 5)), CInt(entry.Substring(3, 4))))
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U03_SearchFindsHeadingsByWordsAndAsksForAKeyword()
        Dim heading = Unique("Hedgehogs")
        Dim id = NewSubject("$a" & heading & "$xFood")
        Dim search = Session.OpenFromMenu(menu, "mnuSearchAuth")
        Dim button = Session.Find(Of Button)(search, "btnSearch")
        Assert.Single(Session.Answering("OK", Sub() button.PerformClick()))
        Session.Find(Of TextBox)(search, "txtKeyword").Text = heading.ToUpper & " -- food"
        button.PerformClick()
        Dim found = Grid(search, "dgvResult")
        Assert.Equal(1, found.Rows.Count)
        Assert.Equal({id, "150", heading & " -- Food"}, {"AUTHID", "AUTHTAG", "AUTHVIEWOPAC"}.Select(Function(c) CStr(found.Rows(0).Cells(c).Value)))
        search.Close()
    End Sub

    <Fact>
    Public Sub U04_CategorySubcategoryAndSubjectAreAddedToTheTree()
        Dim name = Unique("Animals")
        Dim subject = Unique("Lemurs")
        Dim group = Unique("Mammals")
        Dim id = NewSubject("$a" & subject)
        Dim tree = Session.OpenFromMenu(menu, "mnuCategory")
        Dialogs.WithDialog(Of Authority.FrmManageCate)(Sub() Session.Raise(tree, "tsbNewCate_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Session.Find(Of TextBox)(d, "txtCateNameThai").Text = name
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Dim cates = Grid(tree, "dgvCategory")
        Dim cate = cates.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("cate_name").Value) = name)
        Click(tree, "dgvCategory_CellClick", cates, "cate_name", cate.Index)
        Dialogs.WithDialog(Of Authority.FrmManageSubCate)(Sub() Session.Raise(tree, "tsbNewSubCate_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Session.Find(Of TextBox)(d, "txtCateGrpNameThai").Text = group
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Dim groups = Grid(tree, "dgvGroup")
        Assert.Equal(group, CStr(groups.Rows(0).Cells("group_name").Value))
        Click(tree, "dgvGroup_CellClick", groups, "group_name", 0)
        Dialogs.WithDialog(Of Authority.FrmManageSubject)(Sub() Session.Raise(tree, "tsbNewSubject_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Session.Find(Of TextBox)(d, "txtSearchSubject").Text = subject
                Session.Raise(d, "txtSearchSubject_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                Grid(d, "dgvListSubject").Rows(0).Cells(0).Value = True
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Dim groupID = CStr(groups.Rows(0).Cells("group_id").Value)
        Assert.Equal(cate.Cells("cate_id").Value, Scalar("select cateid from lib_authcategroup where categrpid=:g", New SQLParam(":g", groupID)))
        Assert.Equal(id, Scalar("select authid from lib_authlinkcate where categrpid=:g", New SQLParam(":g", groupID)))
        Assert.Equal(id, CStr(Grid(tree, "dgvSubject").Rows(0).Cells(1).Value))
        tree.Close()
    End Sub

    <Fact>
    Public Sub U04_ASubcategoryMayBeNamedAsOneOfAnotherCategory()
        Dim group = Unique("Reptiles")
        Dim tree = Session.OpenFromMenu(menu, "mnuCategory")
        Dim cates = Grid(tree, "dgvCategory")
        For Each name In {Unique("Zoo"), Unique("Farm")}
            Dim cateName = name
            Dialogs.WithDialog(Of Authority.FrmManageCate)(Sub() Session.Raise(tree, "tsbNewCate_Click", Nothing, EventArgs.Empty),
                Sub(d)
                    Session.Find(Of TextBox)(d, "txtCateNameThai").Text = cateName
                    Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                End Sub)
            Dim cate = cates.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("cate_name").Value) = cateName)
            Click(tree, "dgvCategory_CellClick", cates, "cate_name", cate.Index)
            Dim asked As New List(Of String)
            Dialogs.WithDialog(Of Authority.FrmManageSubCate)(Sub() Session.Raise(tree, "tsbNewSubCate_Click", Nothing, EventArgs.Empty),
                Sub(d)
                    Session.Find(Of TextBox)(d, "txtCateGrpNameThai").Text = group
                    asked.AddRange(Session.Answering("OK", Sub() Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)))
                End Sub)
            Assert.Empty(asked)
            Assert.Equal(group, CStr(Grid(tree, "dgvGroup").Rows(0).Cells("group_name").Value))
        Next
        Assert.Equal("2", Scalar("select count(distinct cateid) from lib_authcategroup where categrpnamethai=:g", New SQLParam(":g", group)))
        tree.Close()
    End Sub

    <Fact>
    Public Sub U04_AnEditedCategorysPictureIsUploadedToTheFileServer()
        Dim name = Unique("Birds")
        Dim tree = Session.OpenFromMenu(menu, "mnuCategory")
        Dialogs.WithDialog(Of Authority.FrmManageCate)(Sub() Session.Raise(tree, "tsbNewCate_Click", Nothing, EventArgs.Empty),
            Sub(d)
                Session.Find(Of TextBox)(d, "txtCateNameThai").Text = name
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Dim cates = Grid(tree, "dgvCategory")
        Dim cate = cates.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("cate_name").Value) = name)
        Dim id = CStr(cate.Cells("cate_id").Value)
        Dim picture = IO.Path.Combine(IO.Path.GetTempPath, name & ".png")
        Using bmp As New Drawing.Bitmap(8, 8), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.FromArgb(New Random().Next(&HFFFFFF) Or &HFF000000))
            bmp.Save(picture, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dialogs.WithDialog(Of Authority.FrmManageCate)(Sub() Click(tree, "dgvCategory_CellClick", cates, cates.Columns(3).Name, cate.Index),
            Sub(d)
                Session.Answering("Open", Sub() Session.Raise(d, "btnOpenFile_Click", Nothing, EventArgs.Empty), picture)
                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
            End Sub)
        Assert.Equal(id & ".png", Scalar("select catimg from lib_authcategory where cateid=:c", New SQLParam(":c", id)))
        Dim url = Scalar("select download from lib_fileurl where groupname='Category'") & "/" & id & ".png"
        Session.WaitFor(Function()
                            Try
                                Return New Net.WebClient().DownloadData(url).SequenceEqual(IO.File.ReadAllBytes(picture))
                            Catch ex As Net.WebException
                                Return False
                            End Try
                        End Function)
        tree.Close()
    End Sub

    <Fact>
    Public Sub U05_TagPolicyAddsATagOnceOnly()
        Dim policy = Session.OpenFromMenu(menu, "mnuTag")
        Dim tag = "9" & New Random().Next(10, 99).ToString
        db.Execute("delete from lib_authtag where tagid=:t", New SQLParam(":t", tag))
        Dim answers As New List(Of String)
        For Each attempt In {1, 2}
            Dialogs.WithDialog(Of Authority.AuthFrmManagePolicy)(Sub() Session.Raise(policy, "AddTag", Nothing, EventArgs.Empty),
                Sub(d)
                    Session.Find(Of TextBox)(d, "txtTagID").Text = tag
                    Session.Find(Of TextBox)(d, "txtTagName").Text = "Local note " & attempt
                    answers.AddRange(Session.Answering("OK", Sub() Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)))
                End Sub)
        Next
        Assert.Single(answers)
        Assert.Equal("Local note 1", Scalar("select tagname from lib_authtag where tagid=:t", New SQLParam(":t", tag)))
        Assert.Contains(Grid(policy, "dgvTag").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("TAGID").Value) = tag)
        policy.Close()
    End Sub

    <Fact>
    Public Sub U06_LinkTagAddsABibliographicTagToOneAuthorityTagOnly()
        db.Execute("delete from lib_authlinktypebib where bibtag='490'")
        Dim links = Session.OpenFromMenu(menu, "mnuLinkTag")
        Dim answers As New List(Of String)
        For Each link In {({3, "130"}), ({1, "100"})}
            Dialogs.WithDialog(Of Authority.AuthFrmManageLinkBib)(Sub() Session.Raise(links, "tsbNewCate_Click", Nothing, EventArgs.Empty),
                Sub(d)
                    Session.Find(Of ComboBox)(d, "cmbAuthType").SelectedIndex = CInt(link(0))
                    Session.Find(Of ComboBox)(d, "cmbTagDetail").SelectedValue = CStr(link(1))
                    Session.Find(Of TextBox)(d, "txtBibTag").Text = "490"
                    answers.AddRange(Session.Answering("OK", Sub() Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)))
                End Sub)
        Next
        Assert.Equal({"Can not insert the repeat bib tag"}, answers)
        Assert.Equal("10", Scalar("select lnktypeid from lib_authlinktypebib where bibtag='490'"))
        Assert.Contains(Grid(links, "dgvLinkBibTag").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("LnkBibTag").Value) = "490")
        ' Every link of a heading type is listed (the list shows a link by its tag's name).
        Assert.Equal(Scalar("select count(*) from lib_authlinktypebib b join lib_authlinktype a on a.lnktypeid=b.lnktypeid where a.typeid<>'4'"), Grid(links, "dgvLinkBibTag").Rows.Count.ToString)
        links.Close()
    End Sub

    ''' <summary>Cataloging's MARC editor: the module by path, AuthFrmUCLink as ItfLinkAuth, getForm for the 650 being edited.</summary>
    Private Shared Function HeadingLookup() As ItfLinkAuth
        Dim asm = Reflection.Assembly.LoadFrom(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Authority.FrmMenu).Assembly.Location), "Authority.exe"))
        Return CType(Activator.CreateInstance(asm.GetType(asm.GetName().Name & ".AuthFrmUCLink")), ItfLinkAuth)
    End Function

    <Fact>
    Public Sub U07_HeadingLookupReturnsALocalHeadingAndAddsAMissingOneAtUCTAL()
        Dim heading = Unique("Beavers")
        Dim id = NewSubject("$a" & heading & "$xHabitations")
        Dim lookup = HeadingLookup()
        Dim dialog = lookup.getForm("650", "", "2", "", "BIB", "MARC")
        dialog.Show()
        Dim bar = Session.Find(Of ToolStrip)(dialog, "ToolStrip1")
        CType(bar.Items("txtSearchAuth"), ToolStripTextBox).Text = heading
        CType(bar.Items("tsbSearchAuth1"), ToolStripButton).PerformClick()
        Dim found = Grid(dialog, "dgvSearchAuth")
        Click(dialog, "dgvSearchAuth_CellClick", found, "ColAuthDisplay", 0)
        Session.Raise(dialog, "btnOK_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"$a" & heading & "$xHabitations", id, "150"}, {lookup.ReturnAuth, lookup.ReturnAuthID, lookup.ReturnAuthTag})

        Dim remote = HeadingLookup()
        Dim uc = remote.getForm("650", "", "2", "", "BIB", "MARC")
        uc.Show()
        bar = Session.Find(Of ToolStrip)(uc, "ToolStrip1")
        CType(bar.Items("ToolStripSource"), ToolStripComboBox).SelectedItem = "UC-TAL"
        CType(bar.Items("txtSearchAuth"), ToolStripTextBox).Text = "$a" & heading & "  $xFood"
        Dim asked = Session.Answering("OK", Sub() CType(bar.Items("tsbSearchAuth1"), ToolStripButton).PerformClick())
        Assert.Equal(2, asked.Count)
        Assert.Equal("$a" & heading & " $xFood", remote.ReturnAuth)
        Assert.Equal("", remote.ReturnAuthID)
        Dim again = New Authority.authservice.WebServiceSoapClient().SearchAuthExactly("$a" & heading & " $xFood", "150", "2", "MARC", "$")
        Assert.Equal(1, again.Rows.Count)
        dialog.Close()
        uc.Close()
    End Sub

    <Fact>
    Public Sub U07_AMissingLocalHeadingIsCreatedAsAnIncompleteRecordWithoutItsFinalPeriod()
        Dim heading = Unique("Shrews")
        Dim lookup = HeadingLookup()
        Dim dialog = lookup.getForm("650", "", "2", "", "BIB", "MARC")
        dialog.Show()
        Dim bar = Session.Find(Of ToolStrip)(dialog, "ToolStrip1")
        CType(bar.Items("txtSearchAuth"), ToolStripTextBox).Text = "$a" & heading & "."
        Assert.Single(Session.Answering("OK", Sub() CType(bar.Items("tsbSearchAuth1"), ToolStripButton).PerformClick()))
        Assert.Equal("$a" & heading, lookup.ReturnAuth)
        Assert.Equal("1", Scalar("select authstatus from lib_authmain where authid=:a and authtag='150'", New SQLParam(":a", lookup.ReturnAuthID)))
        dialog.Close()
    End Sub

    <Fact>
    Public Sub U07_AddingWithNoHeadingAsksForOneAndCreatesNoRecord()
        Dim before = Scalar("select count(*) from lib_authmain")
        Dim lookup = HeadingLookup()
        Dim dialog = lookup.getForm("650", "", "2", "", "BIB", "MARC")
        dialog.Show()
        Dim bar = Session.Find(Of ToolStrip)(dialog, "ToolStrip1")
        Assert.Single(Session.Answering("OK", Sub() CType(bar.Items("tsbAddAuth1"), ToolStripButton).PerformClick()))
        Assert.Equal(before, Scalar("select count(*) from lib_authmain"))
        dialog.Close()
    End Sub

    <Fact>
    Public Sub U08_MergeMovesTheLinkedRecordsToTheMainHeadingAndHistoryShowsIt()
        Dim heading = Unique("Badgers")
        Dim main = NewSubject("$a" & heading)
        Dim duplicate = NewSubject("$a" & heading & "s")
        Dim bib = TestSupport.AddBib("245|10|$aThe badger", "650|#0|$a" & heading & "s")
        db.Execute("update lib_bibdirdf set authlink=:a where bibid=:b and tagid='650'", New SQLParam(":a", duplicate), New SQLParam(":b", bib))
        Dim worksheet = OpenRecord(main)
        Dialogs.WithDialog(Of Authority.AuthFrmMergeRec)(Sub() Session.Raise(worksheet, "btnMergeAuthRec_Click", Nothing, EventArgs.Empty),
            Sub(merge)
                Dialogs.WithDialog(Of Authority.AuthFrmSearchSubject)(Sub() Session.Raise(merge, "btnSearchRecord_Click", Nothing, EventArgs.Empty),
                    Sub(pick)
                        Session.Find(Of TextBox)(pick, "txtSearchSubject").Text = heading
                        Session.Raise(pick, "btnSearch_Click", Nothing, EventArgs.Empty)
                        Dim rows = Grid(pick, "dgvListSubject")
                        rows.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("subject_id").Value) = duplicate).Cells(0).Value = True
                        Session.Raise(pick, "btnOK_Click", Nothing, EventArgs.Empty)
                    End Sub)
                Session.Answering("Yes", Sub() Session.Raise(merge, "btnMergeAuthRec_Click", Nothing, EventArgs.Empty))
            End Sub)
        Assert.Equal("3", Scalar("select authstatus from lib_authmain where authid=:a", New SQLParam(":a", duplicate)))
        Assert.Equal(main, Scalar("select authlink from lib_bibdirdf where bibid=:b and tagid='650'", New SQLParam(":b", bib)))
        Assert.Equal(ChrW(31) & "a" & heading & ".", Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='650'", New SQLParam(":b", bib)).TrimEnd(ChrW(30)))
        Dim history As New List(Of String)
        Dialogs.WithDialog(Of Authority.AuthFrmHistory)(Sub() Session.Raise(worksheet, "btnHistory_Click", Nothing, EventArgs.Empty),
            Sub(h) history.AddRange(Grid(h, "dgvBibHistory").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value))))
        Assert.Contains(Scalar("select authactdetail from lib_authaction where authactid=10"), history)
        worksheet.Close()
    End Sub

    <Fact>
    Public Sub U08_HistoryKeepsAnEntryWhoseOfficerIsNoLongerOnFile()
        Dim id = NewSubject("$a" & Unique("Voles"))
        ' An edit by an officer whose officer record has since been removed.
        Call New Authority.FcProcess().HoldAuthHistory(id, "999999", "7")
        Dim worksheet = OpenRecord(id)
        Dim history As New List(Of String)
        Dialogs.WithDialog(Of Authority.AuthFrmHistory)(Sub() Session.Raise(worksheet, "btnHistory_Click", Nothing, EventArgs.Empty),
            Sub(h) history.AddRange(Grid(h, "dgvBibHistory").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & "|" & CStr(r.Cells(2).Value))))
        Assert.Contains(Scalar("select authactdetail from lib_authaction where authactid=7") & "|999999", history)
        worksheet.Close()
    End Sub
End Class
