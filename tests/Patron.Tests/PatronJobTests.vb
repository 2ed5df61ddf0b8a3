''' <summary>
''' The patron jobs, each opened from its menu node as the shell's drop-down does (or by the part
''' that calls it), against the stand-in database.
''' </summary>
Public Class PatronJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Patron.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Patron.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    Private Shared Function NewCode(prefix As String) As String
        Return prefix & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
    End Function

    <Fact>
    Public Sub AddingAPatronWritesThePersonHisCardAndItsHistory()
        Dim code As String = NewCode("T")
        Dim form = Session.OpenFromMenu(menu, "mnuPTAdd")
        Session.Find(Of ComboBox)(form, "cboPrefix").SelectedIndex = 0
        Session.Find(Of TextBox)(form, "txtLnameThai").Text = "ทดสอบ"
        Dim uc = CType(Session.Find(Of TabControl)(form, "tabUsers").TabPages(0).Controls(0), Patron.UCUser)
        Session.Find(Of TextBox)(uc, "txtUsercode").Text = code
        Session.Find(Of TextBox)(uc, "txtUsername").Text = code.ToLower
        Session.Find(Of TextBox)(uc, "txtpwd").Text = "secret1"
        Session.Find(Of TextBox)(uc, "txtRePwd").Text = "secret1"
        Session.Find(Of TextBox)(uc, "txtddLocation").Tag = "1"
        ' A first name is required: nothing is written without one.
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "tsbSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("โปรดระบุชื่อสมาชิก", said)
        Assert.Equal("0", Scalar("select count(*) from lib_ptuser where barcode = :b", New SQLParam(":b", code)))
        Session.Find(Of TextBox)(form, "txtFnameThai").Text = "สมใจ"
        said = Session.Answering("OK", Sub() Session.Raise(form, "tsbSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("บันทึกข้อมูลสำเร็จ", said)
        Dim userid As String = Scalar("select userid from lib_ptuser where barcode = :b", New SQLParam(":b", code))
        Assert.NotEqual("", userid)
        Assert.Equal("สมใจ", Scalar("select m.fnamethai from lib_ptuser u join lib_ptmember m on m.memberid = u.memberid where u.userid = :u", New SQLParam(":u", userid)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptemployee where userid = :u", New SQLParam(":u", userid)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptuserhistory where userid = :u and ptactionid = 1", New SQLParam(":u", userid)))
        Assert.Equal("1", Scalar("select userstatus from lib_ptuser where userid = :u", New SQLParam(":u", userid)))
        form.Close()
    End Sub

    <Fact>
    Public Sub SearchingFindsPatronsByCodeAndNameAndOtherPartsPickOfficers()
        Dim form = Session.OpenFromMenu(menu, "mnuPTSearch")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvSearchResult")
        Dim condition = Session.Find(Of ComboBox)(form, "cmbCondition")
        condition.SelectedIndex = 2
        Session.Find(Of TextBox)(form, "txtKeyword").Text = "p100"
        Session.Raise(form, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Assert.Equal({"P1001", "P1002", "P1003"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("uBarcode").Value)).OrderBy(Function(c) c).ToArray)
        condition.SelectedIndex = 1
        Session.Find(Of TextBox)(form, "txtSearchFname").Text = "สม"
        Session.Find(Of TextBox)(form, "txtSearchLname").Text = "ใจ"
        Session.Raise(form, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Assert.Contains("P1001", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("uBarcode").Value)))
        Assert.DoesNotContain("P1002", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("uBarcode").Value)))
        form.Close()

        ' Circulation and the policy screens pick an officer through ItfPatronSearch.
        Dim search = CType(Activator.CreateInstance(GetType(Patron.FrmPTSearch)), BelsaVik.ItfPatronSearch)
        search.sSearchType = 1
        Dim dialog As Form = search.getForm
        dialog.Show()
        Session.Find(Of TextBox)(dialog, "txtSearchFname").Text = "ผู้ดูแล"
        Session.Raise(dialog, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Dim officers = Session.Find(Of DataGridView)(dialog, "dgvSearchResult")
        Assert.Equal("admin", officers.Rows(0).Cells("uBarcode").Value)
        Session.Raise(dialog, "dgvSearchResult_CellDoubleClick", officers, New DataGridViewCellEventArgs(1, 0))
        Assert.Equal("1", search.sOfficerID)
        Assert.Equal("1", search.sMemberID)
        dialog.Close()
    End Sub

    <Fact>
    Public Sub CirculationOpensAPatronsCardAndItsChangesAreSaved()
        Dim expiry As String = Scalar("select expiredate from lib_ptuser where userid = 1002")
        Dim editor = CType(Activator.CreateInstance(GetType(Patron.FrmPTMember)), BelsaVik.ItfPatronUser)
        Dim form As Form = editor.getForm(BelsaVik.OpenMode.Update, "1002")
        form.Show()
        Application.DoEvents()
        Assert.Equal("สมหญิง", Session.Find(Of TextBox)(form, "txtFnameThai").Text)
        Dim uc = CType(Session.Find(Of TabControl)(form, "tabUsers").SelectedTab.Controls(0), Patron.UCUser)
        Assert.Equal("P1002", Session.Find(Of TextBox)(uc, "txtUsercode").Text)
        Assert.Equal(1D, Session.Find(Of ComboBox)(uc, "cboPTType").SelectedValue)
        Assert.Equal(1D, Session.Find(Of ComboBox)(uc, "cbostatus").SelectedValue)
        Session.Find(Of TextBox)(form, "txtMobile").Text = "0899999999"
        Session.Find(Of TextBox)(uc, "txtOfficerNote").Text = "ย้ายที่อยู่"
        Session.Find(Of TextBox)(uc, "txtUsername").Text = "somying"
        Session.Find(Of TextBox)(uc, "txtddLocation").Tag = "1"
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "tsbSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("บันทึกข้อมูลสำเร็จ", said)
        Assert.Equal("0899999999", Scalar("select mobile from lib_ptmember where memberid = 1002"))
        Assert.Equal("ย้ายที่อยู่", Scalar("select officermark from lib_ptuser where userid = 1002"))
        Assert.Equal(expiry, Scalar("select expiredate from lib_ptuser where userid = 1002"))
        Assert.NotEqual("0", Scalar("select count(*) from lib_ptuserhistory where userid = 1002 and ptactionid = 2"))
        Assert.Equal("1002", editor.sUserID)
        form.Close()
    End Sub

    <Fact>
    Public Sub LockingNeedsACauseAndUnlockingClosesTheLock()
        Dim form = Session.OpenFromMenu(menu, "mnuPTLock")
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "P1001"
        Session.Raise(form, "txtUserCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Assert.Contains("สมชาย", Session.Find(Of TextBox)(form, "txtUser").Text)
        Session.Find(Of RadioButton)(form, "chkLock").Checked = True
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("โปรดระบุสาเหตุการล็อก", said)
        Session.Find(Of BelsaVik.WaterMarkTextBox)(form, "WMTReason").Text = "ค้างส่งหนังสือ"
        Session.Answering("Yes", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1", Scalar("select locked from lib_ptuser where userid = 1001"))
        Assert.Equal("ค้างส่งหนังสือ", Scalar("select lockcause from lib_ptlock where userid = 1001 and unlockdate is null"))
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "P1001"
        Session.Raise(form, "txtUserCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Session.Find(Of RadioButton)(form, "chkNotLock").Checked = True
        Session.Answering("Yes", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Equal("0", Scalar("select locked from lib_ptuser where userid = 1001"))
        Assert.Equal("0", Scalar("select count(*) from lib_ptlock where userid = 1001 and unlockdate is null"))
        form.Close()
    End Sub

    <Fact>
    Public Sub RenewingOnePatronSetsTheNewExpiryAndStatus()
        db.Execute("update lib_ptuser set userstatus = 2, expiredate = '25610101' where userid = 1003")
        ' Circulation opens the renewal of one patron through ItfPatronRenew.
        Dim renew = CType(Activator.CreateInstance(GetType(Patron.FrmPTRenew)), BelsaVik.ItfPatronRenew)
        Dim form As Form = renew.getForm("1003")
        form.Show()
        Application.DoEvents()
        Assert.Equal("P1003", Session.Find(Of TextBox)(form, "txtUserCode").Text)
        Dim picker = Session.Find(Of DateTimePicker)(form, "dtpSetExpire")
        picker.Value = Date.Today.AddDays(-1)
        Dim said = Session.Answering("Yes", Sub() Session.Raise(form, "btnRenew_Click", Nothing, EventArgs.Empty))
        Assert.Contains("โปรดระบุวันที่ให้ถูกต้อง", said)
        picker.Value = Date.Today.AddYears(1)
        Session.Answering("Yes", Sub() Session.Raise(form, "btnRenew_Click", Nothing, EventArgs.Empty))
        Assert.Equal(Date.Today.AddYears(1).ToString("yyyyMMdd"), Scalar("select expiredate from lib_ptuser where userid = 1003"))
        Assert.Equal("1", Scalar("select userstatus from lib_ptuser where userid = 1003"))
        Assert.NotEqual("0", Scalar("select count(*) from lib_ptuserhistory where userid = 1003 and ptactionid = 6"))
        Assert.Equal("คณะวิทยาศาสตร์", renew.getFacultyName("1"))
        form.Close()
    End Sub

    <Fact>
    Public Sub RenewingByTypeRenewsTheTypesActivePatronsOnly()
        Dim form = CType(Session.OpenFromMenu(menu, "mnuPTRenew"), Patron.FrmPTRenew)
        db.Execute("update lib_ptuser set userstatus = 1, expiredate = '25650101' where userid in (1001, 1002)")
        db.Execute("update lib_ptuser set userstatus = 4 where userid = 1003")
        Dim deleted As String = Scalar("select expiredate from lib_ptuser where userid = 1003")
        Session.Find(Of ComboBox)(form, "cboPTType").SelectedValue = 1D
        Session.Find(Of RadioButton)(form, "rbtstsNormal").Checked = True
        Session.Find(Of DateTimePicker)(form, "dtpPTTypeSetExpire").Value = Date.Today.AddYears(2)
        Session.Find(Of RadioButton)(form, "rbtpttypeset").Checked = True
        Dim all = Session.Find(Of ToolStrip)(form, "ToolStrip3").Items("tsbrenewpttypeall")
        Session.Answering("Yes", Sub() Session.Raise(form, "btnPTTypeRenew_Click", all, EventArgs.Empty))
        Dim expected As String = Date.Today.AddYears(2).ToString("yyyyMMdd")
        Assert.Equal("2", Scalar("select count(*) from lib_ptuser where userid in (1001, 1002) and expiredate = :d", New SQLParam(":d", expected)))
        Assert.Equal(deleted, Scalar("select expiredate from lib_ptuser where userid = 1003"))
        db.Execute("update lib_ptuser set userstatus = 1 where userid = 1003")
        form.Close()
    End Sub

    <Fact>
    Public Sub RenewingAFacultyRenewsItsStudentsOnly()
        Dim uid As String = Scalar("select nvl(max(userid),0)+1 from lib_ptuser")
        db.Execute("insert into lib_ptuser (userid, memberid, barcode, pttypeid, locationid, userstatus, status, locked, priority, startdate, expiredate) values (:u, 1001, :b, 1, 1, 1, 1, 0, 0, '25650101', '25660101')",
                   New SQLParam(":u", uid), New SQLParam(":b", "F" & uid))
        db.Execute("insert into lib_ptstudent (userid, studentid, programid, stulevel, studentstatus) values (:u, :s, 12, 1, 1)", New SQLParam(":u", uid), New SQLParam(":s", "64" & uid))
        Dim form = CType(Session.OpenFromMenu(menu, "mnuPTRenew"), Patron.FrmPTRenew)
        form.GetType.GetField("facID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(form, "1")
        Session.Find(Of DateTimePicker)(form, "dtpfacSetExpire").Value = Date.Today.AddYears(3)
        Dim all = Session.Find(Of ToolStrip)(form, "ToolStrip4").Items("tsbFacRenewAll")
        Session.Answering("Yes", Sub() Session.Raise(form, "btnFacRenew_Click", all, EventArgs.Empty))
        Assert.Equal(Date.Today.AddYears(3).ToString("yyyyMMdd"), Scalar("select expiredate from lib_ptuser where userid = :u", New SQLParam(":u", uid)))
        Assert.NotEqual(Date.Today.AddYears(3).ToString("yyyyMMdd"), Scalar("select expiredate from lib_ptuser where userid = 1001"))
        form.Close()
    End Sub

    <Fact>
    Public Sub ADeletedCardIsRecoveredFromTheList()
        Dim uid As String = Scalar("select nvl(max(userid),0)+1 from lib_ptuser")
        db.Execute("insert into lib_ptuser (userid, memberid, barcode, pttypeid, locationid, userstatus, status, locked, priority) values (:u, 1002, :b, 1, 1, 1, 1, 0, 0)",
                   New SQLParam(":u", uid), New SQLParam(":b", "D" & uid))
        Assert.True(New Patron.PTUser(uid).Delete())
        Dim form = Session.OpenFromMenu(menu, "mnuPTRecover")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvUser")
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "tsbRecover_Click", Nothing, EventArgs.Empty))
        Assert.Contains("โปรดเลือกสมาชิกที่ต้องการกู้คืน", said)
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colUserid").Value) = uid)
        row.Cells("colCheck").Value = True
        Session.Answering("Yes", Sub() Session.Raise(form, "tsbRecover_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1", Scalar("select userstatus from lib_ptuser where userid = :u", New SQLParam(":u", uid)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptuserhistory where userid = :u and ptactionid = 5", New SQLParam(":u", uid)))
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colUserid").Value) = uid)
        form.Close()
    End Sub

    <Fact>
    Public Sub DepositsTopUpRefundAndCancelTheLatest()
        db.Execute("update lib_ptuser set currentdeposit = 0 where userid = 1002")
        ' No receipt: the question to print one would get the same answer as the confirmation.
        Patron.PtMod.printInvoicetype = 0
        Dim form = Session.OpenFromMenu(menu, "mnuDeposit")
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "P1002"
        Session.Raise(form, "txtUserCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Dim amount = Session.Find(Of TextBox)(form, "txtAmount")
        amount.Text = "500"
        Session.Answering("Yes", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Session.Find(Of RadioButton)(form, "rbtRefund").Checked = True
        amount.Text = "800"
        Dim said = Session.Answering("Yes", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("ยอดเงินคงเหลือไม่พอสำหรับคืนเงิน", said)
        amount.Text = "120"
        Session.Answering("No", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Session.Answering("Yes", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Equal("380", Scalar("select currentdeposit from lib_ptuser where userid = 1002"))
        Assert.Equal("380.00", Session.Find(Of Label)(form, "lblCurrentDeposit").Text)
        Dim grid = Session.Find(Of DataGridView)(form, "dgvHistory")
        Dim latest = Function() Enumerable.Range(0, grid.Rows.Count).OrderByDescending(Function(i) CLng(grid.Rows(i).Cells("colftid").Value)).First
        grid.CurrentCell = grid.Rows(latest()).Cells("colDate")
        Session.Answering("Yes", Sub() Session.Raise(form, "tsbCancelInvoice_Click", Nothing, EventArgs.Empty))
        Assert.Equal("500", Scalar("select currentdeposit from lib_ptuser where userid = 1002"))
        Assert.Equal("-120", Scalar("select ftfundtransac from lib_ptfintransaction where userid = 1002 and fttypeid = 2 order by ftid desc"))
        Assert.Equal("120", Scalar("select ftfundtransac from lib_ptfintransaction where userid = 1002 and fttypeid = 3 order by ftid desc"))
        grid.CurrentCell = grid.Rows(latest()).Cells("colDate")
        said = Session.Answering("OK", Sub() Session.Raise(form, "tsbCancelInvoice_Click", Nothing, EventArgs.Empty))
        Assert.Contains("ยกเลิกได้เฉพาะรายการล่าสุดที่ยังไม่ถูกยกเลิก", said)
        form.Close()
    End Sub
End Class
