Imports BelsaVik
Imports BelsaVik.Database

''' <summary>The serial, inventory, cataloguing, Z39.50, template and authority policies.</summary>
Partial Public Class PolicyJobTests

    <Fact>
    Public Sub M16_ACheckInStatusNameIsTakenOnce()
        Dim name As String = "Sts " & Guid.NewGuid.ToString("N").Substring(0, 6)
        For Each expected In {DialogResult.OK, DialogResult.None}
            Dim status As New PolicyManagement.FrmSrlAddStatus("", "", 0)
            status.Show()
            Session.Find(Of TextBox)(status, "txtStname").Text = name
            Session.Find(Of TextBox)(status, "txtStdescrip").Text = "on the shelf"
            Session.Answering("OK", Sub() Session.Find(Of Button)(status, "btnSuccess").PerformClick())
            Assert.Equal(expected, status.DialogResult)
            status.Close()
        Next
        Dim form = Open("mnuStatus")
        Assert.Single(Session.Find(Of DataGridView)(form, "dgvStatus").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColStsName").Value) = name)
        form.Close()
    End Sub

    <Fact>
    Public Sub M16_TheTagListsShowTheSelectedTagsIndicators()
        For Each s In {"mnuListHTag H lib_srlindicator", "mnuListAtTag J lib_srljindicator"}
            Dim p = s.Split(" "c)
            Dim form = Open(p(0))
            Session.Raise(form, "Navigate_Click", Item(form, "tsbFirst"), EventArgs.Empty)
            Dim grid = Session.Find(Of DataGridView)(form, "dgv" & p(1) & "Tag")
            Dim first = CStr(grid.CurrentRow.Cells("Col" & p(1) & "TID").Value)
            Assert.Equal(Scalar("select count(*) from " & p(2) & " where tagid=:t", New SQLParam(":t", first)), Session.Find(Of DataGridView)(form, "dgv" & p(1) & "Indicator").Rows.Count.ToString)
            ' After an edit from the list, Mono selects the clicked row of the reloaded list while
            ' the first stays current: the indicators shown are the selected tag's.
            grid.ClearSelection()
            grid.Rows(2).Selected = True
            Dim picked = CStr(grid.Rows(2).Cells("Col" & p(1) & "TID").Value)
            Assert.Equal(Scalar("select count(*) from " & p(2) & " where tagid=:t", New SQLParam(":t", picked)), Session.Find(Of DataGridView)(form, "dgv" & p(1) & "Indicator").Rows.Count.ToString)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub M16_ATickedBindingSettingIsDeletedOnceConfirmed()
        db.Execute("insert into lib_srlbindingparameter (locationid, autoprepare) values (2, 'No')")
        Dim form = Open("mnuSrlLocParameter")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvSetBindPara")
        grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColBindLocID").Value) = "2").Cells("ColBindChk").Value = True
        Dim said = Session.Answering("Yes", Sub() Item(form, "TsBindParaDel").PerformClick())
        Assert.Contains(said, Function(m) m.Contains(Scalar("select locationnamethai from lib_location where locationid=2")))
        Assert.Equal("0", Scalar("select count(*) from lib_srlbindingparameter where locationid=2"))
        form.Close()
    End Sub

    <Fact>
    Public Sub M16_WhenTheLastPagesPatternIsDeletedThePageBeforeIsListed()
        For i = 1 To 21 - CInt(Scalar("select count(*) from lib_srltemplate")) Mod 20
            db.Execute("insert into lib_srltemplate (tmpid, tmpname, tmpdata, tmptagid) values (:i, :n, 'a', 853)", New SQLParam(":i", CStr(9000 + i)), New SQLParam(":n", "zz pattern " & i.ToString("00")))
        Next
        Dim form = Open("mnuSrlPattag")
        Session.Raise(form, "Navigate_Click", Item(form, "tsbLast"), EventArgs.Empty)
        Dim grid = Session.Find(Of DataGridView)(form, "dgvPattern")
        ' The tick box is the current cell, open for editing, which would commit its own value.
        grid.CurrentCell = grid.Rows(0).Cells("ColPtName")
        grid.Rows(0).Cells("ColPtChk").Value = True
        Session.Answering("Yes", Sub() Item(form, "TsPtdel").PerformClick())
        Assert.Equal(20, grid.Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub M20_AFloorNamedTwiceInABranchIsRefusedAndTheFirstIsListed()
        Dim name As String = "Floor " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim form = Open("mnuPOInv")
        Dim location = CType(Item(form, "tscFLocation"), ToolStripComboBox).ComboBox.SelectedValue.ToString
        For Each expected In {DialogResult.OK, DialogResult.None}
            Dim floor As New PolicyManagement.FrmInvFloor(location)
            Session.Answering("OK", Sub() floor.Show())
            Session.Find(Of TextBox)(floor, "txtName").Text = name
            Session.Answering("OK", Sub() Session.Find(Of Button)(floor, "btnSuccess").PerformClick())
            Assert.Equal(expected, floor.DialogResult)
            floor.Close()
        Next
        Session.Raise(form, "tscFLocation_SelectionChangeCommitted", Nothing, EventArgs.Empty)
        Assert.Single(Session.Find(Of DataGridView)(form, "dgvFloor").Rows.Cast(Of DataGridViewRow), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) Convert.ToString(c.Value) = name))
        form.Close()
    End Sub

    <Fact>
    Public Sub M20_AShelfWhoseRangeTakesInAnotherShelfIsRefused()
        db.Execute("insert into lib_invfloor (floorid, floorname, locationid) values (901, 'Floor 901', 1)")
        db.Execute("insert into lib_invbookcase (invbcid, invbcname, floorid, caserow, casecol) values (901, 'Case 901', 901, '1', '2')")
        Dim shelves As New PolicyManagement.FrmInvShelf("901")
        shelves.Show()
        Dim cells = Session.Find(Of TableLayoutPanel)(shelves, "tlpCase").Controls.OfType(Of Button).ToList
        For Each s In {"0 Inner 300 399", "1 Outer 100 599"}
            Dim p = s.Split(" "c)
            cells(CInt(p(0))).PerformClick()
            Session.Find(Of TextBox)(shelves, "txtShelf").Text = p(1)
            Session.Find(Of TextBox)(shelves, "txtInitCallNo").Text = p(2)
            Session.Find(Of TextBox)(shelves, "txtEndCallNo").Text = p(3)
            Session.Answering("OK", Sub() Session.Find(Of Button)(shelves, "btnSuccess").PerformClick())
        Next
        Assert.Equal("Inner", Scalar("select listagg(shelfname, ',') within group (order by shelfname) from lib_invbookshelf where invbcid=901"))
        shelves.Close()
    End Sub

    <Fact>
    Public Sub M20_TheInventorySettingsAndACaseOpenWhenNoFileAddressIsSetForInventory()
        db.Execute("delete from lib_fileurl where groupname='Inventory'")
        Try
            Dim form = Open("mnuInvSetting")
            Assert.IsType(Of PolicyManagement.FrmInvSetting)(form)
            form.Close()
            db.Execute("insert into lib_invfloor (floorid, floorname, locationid) values (902, 'Floor 902', 1)")
            Call New PolicyManagement.FrmInvCase("902").Close()
        Finally
            db.Execute("insert into lib_fileurl (groupname, url, download) values ('Inventory', 'ftp://127.0.0.1/Inventory', 'http://127.0.0.1/Inventory')")
        End Try
    End Sub

    <Fact>
    Public Sub M22_AnIndexRuleOfATagAndTypeIsTakenOnce()
        db.Execute("delete from lib_ipolicy where type='CALLLOCAL'")
        For Each expected In {DialogResult.OK, DialogResult.None}
            Dim rule As New PolicyManagement.FrmBibIndex
            rule.Show()
            Session.Find(Of ComboBox)(rule, "cboType").SelectedItem = "CALLLOCAL"
            Session.Find(Of ComboBox)(rule, "cboTag").SelectedIndex = 0
            Session.Find(Of TextBox)(rule, "txtSubfield").Text = "ab"
            Session.Answering("OK", Sub() Session.Find(Of Button)(rule, "btnSave").PerformClick())
            Assert.Equal(expected, rule.DialogResult)
            rule.Close()
        Next
        Assert.Equal("1", Scalar("select count(*) from lib_ipolicy where type='CALLLOCAL' and subfield='ab'"))
        Dim form = Open("mnuBibIndex")
        Assert.Contains(Session.Find(Of DataGridView)(form, "dgvIndex").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColType").Value) = "CALLLOCAL")
        form.Close()
    End Sub

    <Fact>
    Public Sub M22_TheTagListReloadsOnItsFirstTagsSubfields()
        Dim form = Open("mnuPOBib")
        Session.Raise(form, "tsbClear_Click", Nothing, EventArgs.Empty)
        Dim first = CStr(Session.Find(Of DataGridView)(form, "dgvTag").CurrentRow.Cells("ColTID").Value)
        Assert.Equal(Scalar("select count(*) from lib_bibsubfield where tagid=:t", New SQLParam(":t", first)),
                     Session.Find(Of DataGridView)(form, "dgvSubfield").Rows.Count.ToString)
        form.Close()
    End Sub

    <Fact>
    Public Sub M23_AZ3950ServerNeedsADigitPortAndKeepsItsElementSet()
        Dim name As String = "Z " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim server As New PolicyManagement.FrmZ39Server
        server.Show()
        Session.Find(Of TextBox)(server, "txtServer").Text = name
        Session.Find(Of TextBox)(server, "txtIPAddr").Text = "127.0.0.1"
        Session.Find(Of TextBox)(server, "txtDBName").Text = "books"
        Session.Find(Of TextBox)(server, "txtPort").Text = "21OO"
        Assert.Single(Session.Answering("OK", Sub() Session.Find(Of Button)(server, "btnSuccess").PerformClick()))
        Session.Find(Of TextBox)(server, "txtPort").Text = "2100"
        Session.Find(Of Button)(server, "btnSuccess").PerformClick()
        Assert.Equal(DialogResult.OK, server.DialogResult)
        Assert.Equal("F|2100|Unicode (utf-8)", Scalar("select elementset||'|'||port||'|'||querycharset from lib_zserver where servername=:n", New SQLParam(":n", name)))
        server.Close()
        Dim form = Open("mnuZ39")
        Assert.Contains(Session.Find(Of DataGridView)(form, "dgvZ39").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColZName").Value) = name)
        form.Close()
    End Sub

    <Fact>
    Public Sub M23_AnAttributeEditedToATypeTheServerHasIsRefused()
        Dim attr As New PolicyManagement.FrmZ39Attribute(New Dictionary(Of String, String) From {{"Title", "4"}, {"Author", "1003"}}, "Title")
        attr.Show()
        Dim type = Session.Find(Of ComboBox)(attr, "cboAttribute")
        type.SelectedIndex = type.FindStringExact("Author")
        Assert.Single(Session.Answering("OK", Sub() Session.Find(Of Button)(attr, "btnSuccess").PerformClick()))
        Assert.NotEqual(DialogResult.OK, attr.DialogResult)
        attr.Close()
    End Sub

    <Fact>
    Public Sub M24_AnRdaAbbreviationIsAddedOnce()
        Dim abbr As String = "ab" & Guid.NewGuid.ToString("N").Substring(0, 4)
        Dim form = Open("mnuRDAAbbr")
        For Each said In {0, 1}
            Item(form, "tsbIns").PerformClick()
            Session.Find(Of TextBox)(form, "txtAbbr").Text = abbr
            Session.Find(Of TextBox)(form, "txtFull").Text = "abbreviated"
            Assert.Equal(said, Session.Answering("OK", Sub() Session.Find(Of Button)(form, "btnSave").PerformClick()).Count)
        Next
        Assert.Equal("abbreviated", Scalar("select fullname from lib_rdaabbreviations where abbreviation=:a", New SQLParam(":a", abbr)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M25_AHoldingsTemplateIsSavedListedAndMadeTheDefault()
        Dim name As String = "Tpl " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim form = Open("mnuHoldTemplate")
        Item(form, "tsbNew").PerformClick()
        Dim editor = PublicVar.MainForm.MdiChildren.OfType(Of PolicyManagement.FrmTemplateEditor).Last
        Session.Find(Of TextBox)(editor, "txtName").Text = name
        Dim lines = Session.Find(Of DataGridView)(editor, "dgvLine")
        lines.Rows.Add("85", "", "", "", False)
        Assert.Single(Session.Answering("OK", Sub() Session.Find(Of Button)(editor, "btnSave").PerformClick()))
        lines.Rows(lines.Rows.Count - 1).Cells(0).Value = "852"
        Session.Answering("OK", Sub() Session.Find(Of Button)(editor, "btnSave").PerformClick())
        Dim list = Session.Find(Of ListView)(form, "lvwTemplate")
        Dim saved = list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name)
        Dim id = Scalar("select templateid from lib_template where templatename=:n", New SQLParam(":n", name))
        Assert.Equal("852", Scalar("select tagid from lib_templatedata where templateid=:id order by linenumber desc fetch first 1 rows only", New SQLParam(":id", id)))
        saved.Selected = True
        Item(form, "tsbDefault").PerformClick()
        Assert.Equal(id, Scalar("select templateid from lib_templatedefault where officerid=:o and templatetype='2'", New SQLParam(":o", Member.Users.UserID)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M25_AHoldingsFixedFieldWithANumberOfUnitsIsShownAndSavedAsItWas()
        Const field As String = "2612184p    8l2y1001abeng0261218"
        Dim dialog As New PolicyManagement.FrmHold008(field)
        dialog.Show()
        Session.Find(Of Button)(dialog, "btnSave").PerformClick()
        Assert.Equal(field, dialog.ReturnTag)
        dialog.Close()
    End Sub

    <Fact>
    Public Sub M26_ALanguageIsLinkedForSubjectHeadings()
        Dim form = Open("mnuAuthLinkLang")
        Dim selected = Session.Find(Of DataGridView)(form, "dgvSelectedLanguage")
        Dim code = CStr(selected.Rows(0).Cells("SELECTEDLANGCODE").Value)
        selected.Rows(0).Cells(0).Value = True
        Session.Find(Of Button)(form, "btnUnSelectLang").PerformClick()
        Assert.Equal("0", Scalar("select authflag from lib_language where langcode=:c", New SQLParam(":c", code)))
        Dim all = Session.Find(Of DataGridView)(form, "dgvAllLanguage")
        all.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("LANGCODE").Value) = code).Cells(0).Value = True
        Session.Find(Of Button)(form, "btnSelectLang").PerformClick()
        Assert.Equal("1", Scalar("select authflag from lib_language where langcode=:c", New SQLParam(":c", code)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M26_AnEditedLinkToAnotherAuthorityTagReplacesTheOldLink()
        db.Execute("delete from lib_authlinktypebib where bibtag in ('796', '797')")
        db.Execute("insert into lib_authlinktypebib (lnktypeid, bibtag) values ('1', '796')")
        ' As the link screen's edit column opens it: type, link type, authority tag and field of the row.
        Dim link As New PolicyManagement.AuthFrmManageLinkBib("bib", "edit", "1", "1", "100", "796", "")
        link.Show()
        Session.Find(Of ComboBox)(link, "cmbTagDetail").SelectedValue = "110"
        Session.Find(Of TextBox)(link, "txtBibTag").Text = "797"
        Session.Find(Of Button)(link, "btnOK").PerformClick()
        Assert.Equal(DialogResult.OK, link.DialogResult)
        Assert.Equal("0", Scalar("select count(*) from lib_authlinktypebib where bibtag='796'"))
        Assert.Equal("2", Scalar("select lnktypeid from lib_authlinktypebib where bibtag='797'"))
        link.Close()
    End Sub
End Class
