Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The policy jobs (M01-M28), each opened from its node of the module menu as the shell's drop-down
''' does, against the stand-in database.
''' </summary>
Partial Public Class PolicyJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As PolicyManagement.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New PolicyManagement.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>Clicks the leaf itself: a group with a form of its own holds a leaf of the same name.</summary>
    Private Function Open(name As String) As Form
        Dim node = All(menu.getTreeMenu.Nodes).First(Function(n) n.Name = name AndAlso n.Nodes.Count = 0)
        Session.Errors.Clear()
        menu.MenuClick(node)
        Application.DoEvents()
        If Session.Errors.Count > 0 Then Throw New InvalidOperationException(Session.Errors(0).ToString)
        Return PublicVar.MainForm.ActiveMdiChild
    End Function

    Private Iterator Function All(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each n As TreeNode In nodes
            Yield n
            For Each c In All(n.Nodes)
                Yield c
            Next
        Next
    End Function

    <Fact>
    Public Sub EveryMenuNodeOpensItsScreen()
        Dim failed As New List(Of String)
        For Each n In All(menu.getTreeMenu.Nodes).Where(Function(x) x.Nodes.Count = 0).ToList
            Try
                Dim f As Form = Nothing
                Session.Answering("OK", Sub() f = Open(n.Name))
                If f Is Nothing Then failed.Add(n.Name) Else f.Close()
            Catch ex As Exception
                failed.Add(n.Name & ": " & ex.Message)
            End Try
        Next
        Assert.Empty(failed)
    End Sub

    ''' <summary>The tool strip button of that name on the screen.</summary>
    Private Function Item(form As Control, name As String) As ToolStripItem
        For Each strip In Controls(form).OfType(Of ToolStrip)
            Dim found = strip.Items.Find(name, True)
            If found.Length > 0 Then Return found(0)
        Next
        Throw New ArgumentException(name)
    End Function

    Private Iterator Function Controls(control As Control) As IEnumerable(Of Control)
        For Each c As Control In control.Controls
            Yield c
            For Each d In Controls(c)
                Yield d
            Next
        Next
    End Function

    <Fact>
    Public Sub M01_AParameterSavesButATrueOrFalseOneKeepsItsKind()
        db.Execute("update lib_parameter set value='1' where key='CirRDroundcount'")
        Dim form = Open("mnuPOParameter")
        Dim table = CType(Session.Find(Of DataGridView)(form, "dgvParam").DataSource, DataTable)
        table.Select("key='UseAcqSerial'")(0)("value") = "maybe"
        Dim said = Session.Answering("OK", Sub() Item(form, "tsbSave").PerformClick())
        Assert.Contains("TRUE", said.Single)
        table.RejectChanges()
        table.Select("key='CirRDroundcount'")(0)("value") = "2"
        Session.Answering("OK", Sub() Item(form, "tsbSave").PerformClick())
        Assert.Equal("2", Scalar("select value from lib_parameter where key='CirRDroundcount'"))
        form.Close()
    End Sub

    <Fact>
    Public Sub M02_AnOfficerGroupIsSavedWithTheRolesTicked()
        Dim name As String = "Group " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim group As New PolicyManagement.FrmOfficerGroup(PolicyManagement.OpenMode.New_Record, "")
        group.Show()
        Dim said = Session.Answering("OK", Sub() Session.Find(Of Button)(group, "btnSave").PerformClick())
        Assert.Single(said)
        Session.Find(Of TextBox)(group, "txtGroupName").Text = name
        Session.Find(Of TreeView)(group, "trvRole").Nodes(0).Checked = True
        Dim roles = group.CheckedRoles
        Assert.NotEmpty(roles)
        Session.Find(Of Button)(group, "btnSave").PerformClick()
        Assert.Equal(DialogResult.OK, group.DialogResult)
        Dim id = Scalar("select offgrpid from lib_ptofficergroup where offgrpname=:n", New SQLParam(":n", name))
        Assert.Equal(roles.Count.ToString, Scalar("select count(*) from lib_ptofficeraccess where offgrpid=:id", New SQLParam(":id", id)))
        group.Close()
    End Sub

    <Fact>
    Public Sub M04_ANewBranchIsSavedOpen()
        Dim name As String = "Branch " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim location As New PolicyManagement.FrmLocation("", PolicyManagement.FormMode.View)
        location.Show()
        Session.Find(Of TextBox)(location, "txtLocationName").Text = name
        Session.Find(Of TextBox)(location, "txtLocationInitial").Text = name.Substring(7)
        Session.Answering("No", Sub() Session.Find(Of Button)(location, "btnSaveLocation").PerformClick())
        Assert.Equal("1", Scalar("select locationstatus from lib_location where locationnamethai=:n", New SQLParam(":n", name)))
    End Sub

    <Fact>
    Public Sub M04_TheHolidayTabOpensOnAllBranches()
        Dim form = Open("mnuPOLocation")
        Dim tabs = Session.Find(Of TabControl)(form, "TCLocation")
        Assert.Empty(Session.Answering("OK", Sub() tabs.SelectedTab = Session.Find(Of TabPage)(form, "tpHoliday")))
        Assert.Equal(0D, Session.Find(Of ComboBox)(form, "cboLocation").SelectedValue)
        form.Close()
    End Sub

    <Fact>
    Public Sub M04_AnOpeningHourShowsTheTimeItSaves()
        Dim hours As New PolicyManagement.FrmOpeninghour(1)
        hours.Show()
        Dim open = Session.Find(Of DateTimePicker)(hours, "dtptimeopen")
        open.Value = Today.AddHours(8.5)
        Assert.Equal("08:30", open.Text)
        hours.Close()
    End Sub

    <Fact>
    Public Sub M05_APatronTypeNeedsItsThaiNameAndIsThenSaved()
        Dim name As String = "Type " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim type As New PolicyManagement.FrmPatrontype("", 1)
        type.Show()
        Session.Find(Of ComboBox)(type, "cboPTTypeStatus").SelectedIndex = 1
        Session.Find(Of ComboBox)(type, "cboPTTypeGroup").SelectedIndex = 0
        Dim said = Session.Answering("OK", Sub() Session.Find(Of Button)(type, "btnPTTypeSave").PerformClick())
        Assert.Single(said)
        Session.Find(Of TextBox)(type, "txtPTTypename").Text = name
        Session.Find(Of Button)(type, "btnPTTypeSave").PerformClick()
        Assert.Equal(DialogResult.OK, type.DialogResult)
        Assert.Equal("1", Scalar("select pttypestatus from lib_pttype where pttypenamethai=:n", New SQLParam(":n", name)))
        type.Close()
    End Sub

    <Fact>
    Public Sub M05_APatronTypeOfAGroupAfterAnIdGapIsSavedInThatGroup()
        Dim name As String = "Type " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim gid = Scalar("select nvl(max(ptgid), 0) + 5 from lib_ptgroup")
        db.Execute("insert into lib_ptgroup (ptgid, ptgnamethai, ptgnameeng, ptgstatus) values (:g, :n, :e, 1)", New SQLParam(":g", gid), New SQLParam(":n", name), New SQLParam(":e", name))
        db.Execute("insert into lib_pttype (pttypeid, pttypenamethai, pttypenameeng, pttypestatus, ptgid) values (lib_pttype_seq.nextval, :n, :e, '1', :g)", New SQLParam(":n", name), New SQLParam(":e", name), New SQLParam(":g", gid))
        Dim type As New PolicyManagement.FrmPatrontype(Scalar("select pttypeid from lib_pttype where pttypenamethai=:n", New SQLParam(":n", name)), 3)
        Session.Answering("OK", Sub()
                                    type.Show()
                                    Session.Find(Of Button)(type, "btnPTTypeSave").PerformClick()
                                End Sub)
        Assert.Equal(DialogResult.OK, type.DialogResult)
        Assert.Equal(gid, Scalar("select ptgid from lib_pttype where pttypenamethai=:n", New SQLParam(":n", name)))
        type.Close()
    End Sub

    <Fact>
    Public Sub M05_APositionIsAddedToALine()
        Dim name As String = "Position " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim position As New PolicyManagement.FrmPosition("", 1)
        position.Show()
        Session.Find(Of TextBox)(position, "txtPositionTH").Text = name
        Dim line = Session.Find(Of ComboBox)(position, "cboPositionLine")
        Assert.NotEmpty(line.Items)
        line.SelectedIndex = line.Items.Count - 1
        Session.Find(Of ComboBox)(position, "cboPostionStatus").SelectedIndex = 1
        Session.Find(Of Button)(position, "btnPositionSve").PerformClick()
        Assert.Equal(CStr(line.SelectedValue), Scalar("select lineid from lib_ptposition where positionnamethai=:n", New SQLParam(":n", name)))
        position.Close()
    End Sub

    <Fact>
    Public Sub M05_AFacultyNameIsSavedWithItsApostropheAsTyped()
        Dim name As String = "Queen's " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim faculty As New PolicyManagement.FrmFaculty("", 1)
        faculty.Show()
        Session.Find(Of TextBox)(faculty, "txtFacultyTH").Text = name
        Session.Find(Of ComboBox)(faculty, "cboFacultyStatus").SelectedIndex = 1
        Session.Find(Of Button)(faculty, "btnFacultySave").PerformClick()
        Assert.Equal(DialogResult.OK, faculty.DialogResult)
        Assert.Equal("1", Scalar("select count(*) from lib_ptfaculty where facultynamethai=:n", New SQLParam(":n", name)))
        faculty.Close()
    End Sub

    <Fact>
    Public Sub M07_ALoanRuleIsMergedForTheTickedBranchTypeAndClass()
        Dim rule As New PolicyManagement.FrmPOCirAddCirpolicy(PolicyManagement.OpenMode.New_Record)
        rule.Show()
        Dim ids As New List(Of String)
        For Each g In {"dgvLocation|Collocationid", "dgvPatrontype|Colpttypeid", "dgvItemclass|Colitemclassid"}
            Dim grid = Session.Find(Of DataGridView)(rule, g.Split("|"c)(0))
            grid.Rows(0).Cells(0).Value = True
            ids.Add(CStr(grid.Rows(0).Cells(g.Split("|"c)(1)).Value))
        Next
        For Each box In {"CIRPERIOD", "MAXRENEWALBORROWING", "MAXHOLD", "MAXREPEATITEMHOLD", "MAXDAYBLOCK", "RENEWDAYBEFOREDUE", "DAYBEFORDUEDATE"}
            Session.Find(Of TextBox)(rule, box).Text = "3"
        Next
        Session.Find(Of TextBox)(rule, "CIRPERIOD").Text = "14"
        Session.Answering("Yes", Sub() Session.Find(Of Button)(rule, "btnSave").PerformClick())
        Assert.Equal(DialogResult.OK, rule.DialogResult)
        Dim keys = {New SQLParam(":l", ids(0)), New SQLParam(":p", ids(1)), New SQLParam(":i", ids(2))}
        Assert.Equal("14|-", Scalar("select cirperiod||'|'||defaultduedate from lib_ptpolicy where locationid=:l and pttypeid=:p and itemclassid=:i", keys))
        rule.Close()
        Dim form = Open("mnuPOCir")
        Session.Find(Of TabControl)(form, "tbCirculation").SelectedTab = Session.Find(Of TabPage)(form, "tpCirculationPolicy")
        Application.DoEvents()
        Dim page = Controls(form).OfType(Of PolicyManagement.UcPOCirPolicy).Single
        Assert.Contains(Session.Find(Of DataGridView)(page, "dgvRule").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colcirperiod").Value).StartsWith("14"))
        form.Close()
    End Sub

    <Fact>
    Public Sub M07_TheFineTypeBlockAndSelfCheckTabsList()
        Dim form = Open("mnuPOCir")
        Dim tabs = Session.Find(Of TabControl)(form, "tbCirculation")
        Assert.Empty(Session.Answering("OK", Sub() tabs.SelectedTab = Session.Find(Of TabPage)(form, "tpFinePolicy")))
        Assert.NotEmpty(Session.Find(Of DataGridView)(form, "dgvItemclass").Rows)
        tabs.SelectedTab = Session.Find(Of TabPage)(form, "tpblockpolicy")
        Assert.Equal(Scalar("select count(*) from lib_checkblock"), Session.Find(Of DataGridView)(form, "dgvRule").Rows.Count.ToString)
        tabs.SelectedTab = Session.Find(Of TabPage)(form, "tpSelfcir")
        Dim listed = Session.Find(Of DataGridView)(form, "dgvPttype").Rows.Count + Session.Find(Of DataGridView)(form, "dgvSelectedPttype").Rows.Count
        Assert.Equal(Scalar("select count(*) from lib_pttype where pttypestatus=1 and pttypeid<>0"), listed.ToString)
        form.Close()
    End Sub

    <Fact>
    Public Sub M15_APaymentTypeIsAddedByName()
        Dim name As String = "Pay " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim detail As New PolicyManagement.FrmPaymentDetail("")
        detail.Show()
        Assert.Single(Session.Answering("OK", Sub() Session.Find(Of Button)(detail, "btnSuccess").PerformClick()))
        Session.Find(Of TextBox)(detail, "txtName").Text = name
        Session.Find(Of Button)(detail, "btnSuccess").PerformClick()
        Assert.Equal(DialogResult.OK, detail.DialogResult)
        Dim form = Open("mnuPOPayment")
        Assert.Contains(Session.Find(Of DataGridView)(form, "dgvPayment").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColName").Value) = name)
        form.Close()
    End Sub

    <Fact>
    Public Sub M21_AnItemClassNameMayNotRepeat()
        Dim name As String = "Class " & Guid.NewGuid.ToString("N").Substring(0, 6)
        For Each expected In {DialogResult.OK, DialogResult.None}
            Dim detail As New PolicyManagement.FrmItemClass
            detail.Show()
            Session.Find(Of TextBox)(detail, "txtName").Text = name
            Session.Answering("OK", Sub() Session.Find(Of Button)(detail, "btnSuccess").PerformClick())
            Assert.Equal(expected, detail.DialogResult)
            detail.Close()
        Next
        Assert.Equal("1", Scalar("select count(*) from lib_itemclass where itemclassname=:n", New SQLParam(":n", name)))
    End Sub

    <Fact>
    Public Sub M06_ACardTemplateIsSavedAndMadeItsTypesOnlyDefault()
        Dim name As String = "card " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim card As New PolicyManagement.FrmCardTemplate
        card.Show()
        Session.Find(Of TextBox)(card, "txtName").Text = name
        Dim type = Session.Find(Of ComboBox)(card, "cmbType")
        type.SelectedIndex = 0
        Session.Answering("OK", Sub() Session.Find(Of Button)(card, "btnSave").PerformClick())
        card.Close()
        Dim id = Scalar("select cardid from lib_ptcardtemplate where cardname=:n and template is not null", New SQLParam(":n", name))
        Assert.NotEqual("", id)
        Dim form = Open("mnuManageCardTemplate")
        Dim list = Session.Find(Of ListView)(form, "lvwTemplate")
        list.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(2).Text = id).Selected = True
        Item(form, "tsbDefault").PerformClick()
        Assert.Equal("1", Scalar("select isdefault from lib_ptcardtemplate where cardid=:id", New SQLParam(":id", id)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptcardtemplate where isdefault='1' and cardtypeid=(select cardtypeid from lib_ptcardtemplate where cardid=:id)", New SQLParam(":id", id)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M08_ABranchSettingSavesLostDaysPrintingAndReturnBranches()
        Dim setting As New PolicyManagement.FrmAddLocationSetting("1")
        setting.Show()
        Session.Find(Of TextBox)(setting, "txtLostDay").Text = "45"
        Session.Find(Of RadioButton)(setting, "rbtSlip").Checked = True
        For Each r As DataGridViewRow In Session.Find(Of DataGridView)(setting, "dgvLocation").Rows
            r.Cells(0).Value = True
        Next
        Session.Find(Of Button)(setting, "btnSave").PerformClick()
        Assert.Equal(DialogResult.OK, setting.DialogResult)
        Assert.Equal("45|2", Scalar("select lostday||'|'||printrecievetype from lib_location where locationid=1"))
        Assert.Equal(Scalar("select count(*) from lib_location where locationid<>99 and locationstatus='1'"), Scalar("select count(*) from lib_returnpolicy where locationid=1"))
        Dim form = Open("mnuPOCirSetting")
        Dim row = Session.Find(Of DataGridView)(form, "dgvSetting").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Tag) = "1")
        Assert.Equal("45", row.Cells("colLostDay").Value)
        form.Close()
    End Sub

    <Fact>
    Public Sub M09_AMailTemplateKeepsItsLineBreaks()
        Dim mail As New PolicyManagement.FrmAddEmail("2")
        mail.Show()
        Session.Find(Of TextBox)(mail, "txtSubject").Text = "Overdue"
        Session.Find(Of RichTextBox)(mail, "txtbody").Text = "Dear patron," & vbCrLf & "please return"
        Session.Find(Of Button)(mail, "btnSave").PerformClick()
        Assert.Equal(DialogResult.OK, mail.DialogResult)
        Assert.Equal("Dear patron,<br>please return", Scalar("select body from lib_sendmail where mailid=2"))
        Dim form = Open("mnuPOCirEmail")
        Assert.Contains(Session.Find(Of DataGridView)(form, "dgvEmail").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(3).Value) = "Overdue")
        form.Close()
    End Sub

    <Fact>
    Public Sub M09_ABranchMailSettingWithNoPasswordKeepsItsSsl()
        db.Execute("update lib_location set smtp='mail.elverix.ac.th', sendmailauth='587;False;library@elverix.ac.th;;True;' where locationid=2")
        Dim smtp As PolicyManagement.UcSMTPsetting = Nothing
        Assert.Empty(Session.Answering("OK", Sub() smtp = New PolicyManagement.UcSMTPsetting("2")))
        Assert.Equal("", Session.Find(Of TextBox)(smtp, "txtpwd").Text)
        Assert.True(Session.Find(Of CheckBox)(smtp, "chkssl").Checked)
    End Sub

    <Fact>
    Public Sub M13_ASip2MessageIsChangedInTheChosenLanguage()
        Dim form = Open("mnuPOCirSip2")
        Dim language = CType(Item(form, "tscLanguage"), ToolStripComboBox)
        language.SelectedItem = "English"
        Dim grid = Session.Find(Of DataGridView)(form, "dgvMessage")
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "checkoutok")
        Dim edit As New PolicyManagement.FrmEditSIP2Msg With {.Language = "English", .MessageID = "checkoutok"}
        edit.Show()
        Session.Find(Of TextBox)(edit, "tbxNewMsg").Text = "Enjoy your book"
        Session.Find(Of Button)(edit, "btnOK").PerformClick()
        Assert.Equal("Enjoy your book|ยืมเรียบร้อย", Scalar("select max(case when langcode='000' then checkoutok end)||'|'||max(case when langcode='001' then checkoutok end) from lib_sip2msg"))
        form.Close()
    End Sub

    <Fact>
    Public Sub M10_ADepositByPercentStoresTheRate()
        Dim form = Open("mnuPOCirDeposit")
        Session.Find(Of RadioButton)(form, "rbtType1").Checked = True
        Session.Find(Of TextBox)(form, "txtrate").Text = "20"
        Session.Answering("OK", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1|20", Scalar("select max(case when upper(key)='INSURETYPE' then value end)||'|'||max(case when upper(key)='INSUREPERCENT' then value end) from lib_parameter"))
        form.Close()
    End Sub

    <Fact>
    Public Sub M11_AReceiptTemplateKeepsItsPaperWidth()
        Dim form = Open("mnuPOCirReciept")
        Dim list = Session.Find(Of ListView)(form, "lsvtemplate")
        Assert.NotEmpty(list.Items)
        Dim id = list.Items(0).SubItems(1).Text
        form.Close()
        Dim invoice As New PolicyManagement.FrmInvoice(BelsaVik.OpenMode.EditMode, id)
        Assert.Empty(Session.Answering("OK", Sub() invoice.Show()))
        Session.Find(Of TextBox)(invoice, "txtSlipWidth").Text = "8"
        Session.Answering("OK", Sub() Session.Find(Of Button)(invoice, "btnSavePaperSize").PerformClick())
        Assert.Equal(302, CInt(Val(Scalar("select papersize from lib_cirinvdtemplate where cirinvdtempid=:id", New SQLParam(":id", id)))))
        invoice.Close()
    End Sub

    <Fact>
    Public Sub M11_ACopiedReceiptTemplateGetsItsOwnFields()
        Dim source = Scalar("select min(cirinvdtempid) from lib_cirinvdtemplate")
        Dim copy As New PolicyManagement.FrmInvoice(BelsaVik.OpenMode.NewMode, source)
        copy.Show()
        ' A line edited before the copy is saved goes into the copy, not into its source.
        Dim grid = Session.Find(Of DataGridView)(copy, "dgvData")
        Dim line = CStr(grid.Rows(1).Cells("colINVTEMPDATAID").Value)
        Dim text = Scalar("select data from lib_cirinvdtempdata where invtempdataid=:l", New SQLParam(":l", line))
        grid.Rows(1).Cells("ChkData").Value = True
        Item(copy, "tsbEdit").PerformClick()
        Session.Find(Of TextBox)(copy, "txtadddata").Text = "copied line"
        Assert.Empty(Session.Answering("OK", Sub() Session.Find(Of Button)(copy, "btnAddnewSave").PerformClick()))
        copy.Close()
        Assert.Equal(text, Scalar("select data from lib_cirinvdtempdata where invtempdataid=:l", New SQLParam(":l", line)))
        ' A copy is its officer's own: the newest of them (numbered after the seeded templates).
        Dim id = Scalar("select max(cirinvdtempid) from lib_cirinvdtemplate where ownerofficer is not null")
        Assert.NotEqual("", id)
        Assert.Equal(Scalar("select count(*) from lib_cirinvdtempdata where cirinvdtempid=:s", New SQLParam(":s", source)), Scalar("select count(*) from lib_cirinvdtempdata where cirinvdtempid=:c", New SQLParam(":c", id)))
        Assert.Equal("1", Scalar("select count(*) from lib_cirinvdtempdata where cirinvdtempid=:c and data='copied line'", New SQLParam(":c", id)))
        ' The copy keeps its source's paper, so it reopens with its lines and no message.
        Dim reopened As New PolicyManagement.FrmInvoice(BelsaVik.OpenMode.EditMode, id)
        Assert.Empty(Session.Answering("OK", Sub() reopened.Show()))
        Assert.NotEqual(0, Session.Find(Of DataGridView)(reopened, "dgvData").Rows.Count)
        reopened.Close()
        Dim form = Open("mnuPOCirReciept")
        Assert.Contains(Session.Find(Of ListView)(form, "lsvtemplate").Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = id)
        form.Close()
    End Sub

    <Fact>
    Public Sub M11_ALineDeletedOrThePaperSavedInTheCopyDialogGoesToTheCopy()
        Dim source = Scalar("select min(cirinvdtempid) from lib_cirinvdtemplate")
        ' A template's lines and paper width, e.g. 7|300.
        Dim shape = "select count(*)||'|'||max(round(t.papersize)) from lib_cirinvdtemplate t join lib_cirinvdtempdata d on d.cirinvdtempid=t.cirinvdtempid where t.cirinvdtempid=:t"
        Dim kept = Scalar(shape, New SQLParam(":t", source)).Split("|"c)
        For Each paper In {False, True}
            Dim copy As New PolicyManagement.FrmInvoice(BelsaVik.OpenMode.NewMode, source)
            copy.Show()
            Application.DoEvents()
            If paper Then
                Session.Find(Of TextBox)(copy, "txtSlipWidth").Text = "9"
                Session.Answering("OK", Sub() Session.Find(Of Button)(copy, "btnSavePaperSize").PerformClick())
            Else
                ' Only a hidden line is deleted: the line ticked, its label hidden in the layout and
                ' the line deleted before the copy is saved.
                Dim grid = Session.Find(Of DataGridView)(copy, "dgvData")
                grid.Rows(1).Cells("ChkData").Value = True
                Session.Raise(copy, "Label_Click", Session.Find(Of Label)(copy, CStr(grid.Rows(1).Cells("colINVTEMPDATAID").Value)), EventArgs.Empty)
                Item(copy, "btnDelete").PerformClick()
                Session.Answering("Yes", Sub() Item(copy, "tsbdel").PerformClick())
            End If
            copy.Close()
            Dim id = Scalar("select max(cirinvdtempid) from lib_cirinvdtemplate where ownerofficer is not null")
            Assert.Equal(If(paper, kept(0) & "|340", (CInt(kept(0)) - 1) & "|" & kept(1)), Scalar(shape, New SQLParam(":t", id)))
        Next
        Assert.Equal(String.Join("|", kept), Scalar(shape, New SQLParam(":t", source)))
    End Sub

    <Fact>
    Public Sub M11_ANewReceiptTemplateIsMadeFromTheSystemDefault()
        Dim form As New PolicyManagement.FrmInvoice(BelsaVik.OpenMode.NewMode, "")
        form.Show()
        Application.DoEvents()
        Dim load = Sub() Session.Find(Of Button)(form, "btnLoaddefault").PerformClick()
        Assert.Equal({"กรุณาระบุประเภทค่าปรับ"}, Session.Answering("OK", load))
        ' The lost-item receipt (kind 2) on slip (print type 2): the system's default has 11 lines.
        Session.Find(Of ComboBox)(form, "cbofintype").SelectedValue = CDec(2)
        Session.Find(Of ComboBox)(form, "cboprinttype").SelectedValue = "2"
        Assert.Empty(Session.Answering("OK", load))
        Assert.Equal(11, Session.Find(Of DataGridView)(form, "dgvData").Rows.Count)
        ' Its layout shows the lines as they print: the location first, at the top of the header.
        Assert.Equal("Location", Session.Find(Of Panel)(form, "pnlHeader").Controls.Cast(Of Control).OrderBy(Function(c) c.Top).First.Text)
        Session.Answering("OK", Sub() Item(form, "tsbSave").PerformClick())
        form.Close()
        Dim id = Scalar("select max(cirinvdtempid) from lib_cirinvdtemplate where ownerofficer is not null")
        Assert.Equal("2|2|11", Scalar("select max(t.cirfintypeid)||'|'||max(t.printtype)||'|'||count(*) from lib_cirinvdtemplate t join lib_cirinvdtempdata d on d.cirinvdtempid = t.cirinvdtempid where t.cirinvdtempid = :id", New SQLParam(":id", id)))
        Assert.Contains("lib_cirinformlost", Scalar("select cirinvdquery from lib_cirinvdtemplate where cirinvdtempid = :id", New SQLParam(":id", id)))
        Assert.Equal("0", Scalar("select ordertext from lib_cirinvdtempdata where cirinvdtempid = :id and name = 'Location'", New SQLParam(":id", id)))
    End Sub

    <Fact>
    Public Sub M11_SetAsDefaultLeavesOneDefaultOfTheKind()
        ' A copy, made in the editor, of CL's overdue receipt on A4 (31, the default), then each set as default in turn.
        Dim copy As New PolicyManagement.FrmInvoice(BelsaVik.OpenMode.NewMode, "31")
        copy.Show()
        Session.Answering("OK", Sub() Item(copy, "tsbSave").PerformClick())
        copy.Close()
        Dim id = Scalar("select max(cirinvdtempid) from lib_cirinvdtemplate where ownerofficer is not null")
        Dim form = Open("mnuPOCirReciept")
        Dim list = Session.Find(Of ListView)(form, "lsvtemplate")
        For Each chosen In {id, "31"}
            list.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = chosen).Selected = True
            Assert.Empty(Session.Answering("OK", Sub() list.ContextMenuStrip.Items("tmiDefault").PerformClick()))
            Assert.Equal(chosen, Scalar("select listagg(cirinvdtempid, ',') within group (order by cirinvdtempid) from lib_cirinvdtemplate where cirfintypeid = 1 and printtype = '1' and setdefault = 1"))
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub M12_OnlyTheChosenDeliveryFeeIsActive()
        Dim form = Open("mnuDDPolicy")
        Session.Find(Of TabControl)(form, "TabControl1").SelectedTab = Session.Find(Of TabPage)(form, "tpFee")
        Session.Find(Of RadioButton)(form, "rbtPerTime").Checked = True
        Session.Find(Of TextBox)(form, "txtBPertime").Text = "0"
        Assert.Single(Session.Answering("OK", Sub() Session.Find(Of Button)(form, "btnSaveDDFee").PerformClick()))
        Session.Find(Of TextBox)(form, "txtBPertime").Text = "15"
        Session.Answering("OK", Sub() Session.Find(Of Button)(form, "btnSaveDDFee").PerformClick())
        Assert.Equal("2:15", Scalar("select listagg(ddcosttypeid||':'||ddcosttyperate, ',') within group (order by ddcosttypeid) from lib_ddcosttype where ddcosttypeactive=1"))
        form.Close()
    End Sub

    <Fact>
    Public Sub M12_ANewDeliveryPointIsListed()
        Dim name As String = "DD point " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim point As New PolicyManagement.FrmAddDDLocation(PolicyManagement.OpenMode.New_Record)
        point.Show()
        Session.Find(Of TextBox)(point, "txtName").Text = name
        Session.Find(Of Button)(point, "btnSave").PerformClick()
        Assert.Equal(DialogResult.OK, point.DialogResult)
        point.Close()
        Dim form = Open("mnuDDPolicy")
        Dim listed = Session.Find(Of DataGridView)(form, "dgvDDLocation").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(2).Value) = name)
        Assert.NotEqual("", CStr(listed.Cells(3).Value))
        form.Close()
    End Sub

    <Fact>
    Public Sub M14_ADeliveryPointNameIsTakenOnce()
        Dim name As String = "Point " & Guid.NewGuid.ToString("N").Substring(0, 6)
        For Each expected In {DialogResult.OK, DialogResult.None}
            Dim point As New PolicyManagement.FrmPOCirRDManagePoint(1)
            point.Show()
            Session.Find(Of TextBox)(point, "tbxName").Text = name
            Session.Answering("OK", Sub() Session.Find(Of Button)(point, "btOk").PerformClick())
            Assert.Equal(expected, point.DialogResult)
            point.Close()
        Next
        Assert.Equal("1", Scalar("select count(*) from lib_nddpoint where pointname=:n and status=1", New SQLParam(":n", name)))
        Dim form = Open("mnuPOrd")
        form.Close()
    End Sub

    <Fact>
    Public Sub M17_AMaterialTypeMovesBetweenTheAcquisitionLists()
        Dim form = Open("mnuPOAcq")
        Dim selected = Session.Find(Of DataGridView)(form, "dgvSelectedMatType")
        Dim id = CStr(selected.Rows(0).Cells("SelectedMatTypeID").Value)
        selected.Rows(0).Cells(0).Value = True
        Session.Raise(form, "btnDeSelect_Click", Nothing, EventArgs.Empty)
        Assert.Equal("0", Scalar("select acqflag from lib_materialtype where mattypeid=:id", New SQLParam(":id", id)))
        Dim unselected = Session.Find(Of DataGridView)(form, "dgvUnSelectMattype")
        unselected.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("MatTypeID").Value) = id).Cells(0).Value = True
        Session.Raise(form, "btnSelect_Click", Nothing, EventArgs.Empty)
        Assert.Equal("1", Scalar("select acqflag from lib_materialtype where mattypeid=:id", New SQLParam(":id", id)))
        Session.Find(Of TabControl)(form, "TCPOACQMain").SelectedTab = Session.Find(Of TabPage)(form, "TpPriority")
        Dim priority = Session.Find(Of DataGridView)(form, "dgvPriority")
        Assert.Equal(Scalar("select prioid from lib_acqprio order by weight fetch first 1 rows only"), CStr(priority.Rows(0).Cells("PRIOID").Value))
        form.Close()
    End Sub

    <Fact>
    Public Sub M17_TheTemplateTabListsTheBranchsThaiDocuments()
        Dim form = Open("mnuPOAcq")
        Dim tabs = Session.Find(Of TabControl)(form, "TCPOACQMain")
        Assert.Empty(Session.Answering("OK", Sub() tabs.SelectedTab = Session.Find(Of TabPage)(form, "tpTemplate")))
        Dim documents = Session.Find(Of DataGridView)(form, "dgvDocList").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("DOCID").Value))
        Dim seeded = db.GetRows("select docid from lib_acqdocumenttemplate where locationid=:l and language='tha' and doctype=1 order by docid",
                                {New SQLParam(":l", Library.LibConfig.LocationID)}).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)
        Assert.NotEmpty(seeded)
        Assert.Equal(seeded, documents)
        form.Close()
    End Sub

    <Fact>
    Public Sub M17_ASuggestingPositionIsAskedForBeforeItIsSaved()
        Dim dialog As New PolicyManagement.FrmPOAcqAddPosSugg(0)
        dialog.Show()
        Assert.Equal({"กรุณาเลือกข้อมูล"}, Session.Answering("OK", Sub() Session.Find(Of Button)(dialog, "btnSave").PerformClick()))
        dialog.Close()
    End Sub
End Class
