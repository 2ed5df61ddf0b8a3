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
        Session.Errors.Clear()
        dialog.Show()
        Assert.Empty(Session.Errors)
        Session.Find(Of TextBox)(dialog, "txtSearchFname").Text = "ผู้ดูแล"
        Session.Raise(dialog, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Dim officers = Session.Find(Of DataGridView)(dialog, "dgvSearchResult")
        Assert.Equal("admin", officers.Rows(0).Cells("uBarcode").Value)
        Session.Raise(dialog, "dgvSearchResult_CellDoubleClick", officers, New DataGridViewCellEventArgs(1, 0))
        Assert.Equal("1", search.sOfficerID)
        Assert.Equal("1", search.sMemberID)
        dialog.Close()

        ' The acquisition and policy screens pick a person (type 2): the code column is his member number.
        Dim members = CType(Activator.CreateInstance(GetType(Patron.FrmPTSearch)), BelsaVik.ItfPatronSearch)
        members.sSearchType = 2
        Dim memberDialog As Form = members.getForm
        memberDialog.Show()
        Assert.Empty(Session.Errors)
        Assert.Equal("เลขที่สมาชิก", Session.Find(Of DataGridView)(memberDialog, "dgvSearchResult").Columns("uBarcode").HeaderText)
        memberDialog.Close()
    End Sub

    <Fact>
    Public Sub AnOfficerIsFoundByHisMemberCode()
        Dim officer As String = Scalar("select nvl(max(officerid),0)+1 from lib_ptofficer")
        db.Execute("insert into lib_ptofficer (officerid, username, memberid, offgrpid, officerstatus, lockflag) values (:o, :n, 1003, 1, '1', 0)", New SQLParam(":o", officer), New SQLParam(":n", "mana" & officer))
        Dim search = CType(Activator.CreateInstance(GetType(Patron.FrmPTSearch)), BelsaVik.ItfPatronSearch)
        search.sSearchType = 1
        Dim dialog As Form = search.getForm
        dialog.Show()
        Session.Find(Of ComboBox)(dialog, "cmbCondition").SelectedIndex = 2
        Session.Find(Of TextBox)(dialog, "txtKeyword").Text = "P1003"
        Assert.Empty(Session.Answering("OK", Sub() Session.Raise(dialog, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))))
        Assert.Equal("mana" & officer, Session.Find(Of DataGridView)(dialog, "dgvSearchResult").Rows(0).Cells("uBarcode").Value)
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
    Public Sub ACodeThatFindsNoPatronLocksNotThePatronShownBefore()
        Dim form = Session.OpenFromMenu(menu, "mnuPTLock")
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "P1002"
        Session.Raise(form, "txtUserCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "P9999"
        Session.Raise(form, "txtUserCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Session.Find(Of RadioButton)(form, "chkLock").Checked = True
        Session.Find(Of BelsaVik.WaterMarkTextBox)(form, "WMTReason").Text = "ค้างส่งหนังสือ"
        Dim said = Session.Answering("Yes", Sub() Session.Raise(form, "btnSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("โปรดระบุข้อมูลสมาชิก", said)
        Assert.Equal("0", Scalar("select locked from lib_ptuser where userid = 1002"))
        form.Close()
    End Sub

    <Fact>
    Public Sub RenewingOnePatronSetsTheNewExpiryAndStatus()
        db.Execute("update lib_ptuser set userstatus = 2, expiredate = '25611214' where userid = 1003")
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
    Public Sub AnExpiryDatePickedBeforeAFilterKeepsTheExpiredList()
        Dim form = CType(Session.OpenFromMenu(menu, "mnuPTRenew"), Patron.FrmPTRenew)
        Dim grid = Session.Find(Of DataGridView)(form, "dgvExpired")
        Dim listed As Integer = grid.Rows.Count
        Session.Find(Of DateTimePicker)(form, "dtpsexpiredate").Value = Date.Today.AddDays(-1)
        Assert.Equal(listed, grid.Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub ACardDeletedInThePatronWindowIsRecoveredFromTheList()
        ' Two cards of patron 1002: one deleted in the patron window, one by a status change
        ' (which writes userstatus and status 4).
        Dim uid As Integer = CInt(Scalar("select nvl(max(userid),0)+1 from lib_ptuser"))
        For Each card In {uid, uid + 1}
            db.Execute("insert into lib_ptuser (userid, memberid, barcode, pttypeid, locationid, userstatus, status, locked, priority) values (:u, 1002, :b, 1, 1, :s, :s2, 0, 0)",
                       New SQLParam(":u", card.ToString), New SQLParam(":b", "D" & card), New SQLParam(":s", If(card = uid, "1", "4")), New SQLParam(":s2", If(card = uid, "1", "4")))
        Next
        Dim form As Form = CType(Activator.CreateInstance(GetType(Patron.FrmPTMember)), BelsaVik.ItfPatronUser).getForm(BelsaVik.OpenMode.Update, uid.ToString)
        form.Show()
        Application.DoEvents()
        Dim said = Session.Answering("Yes", Sub() Session.Raise(form, "tsbDeleteUser_Click", Nothing, EventArgs.Empty))
        Assert.Contains("ลบข้อมูลสมาชิกสำเร็จ", said.Last)
        Assert.Equal("4", Scalar("select userstatus from lib_ptuser where userid = :u", New SQLParam(":u", uid.ToString)))
        Assert.DoesNotContain(Session.Find(Of TabControl)(form, "tabUsers").TabPages.Cast(Of TabPage), Function(t) t.Text = "D" & uid)
        form.Close()

        Dim recover = Session.OpenFromMenu(menu, "mnuPTRecover")
        Dim grid = Session.Find(Of DataGridView)(recover, "dgvUser")
        said = Session.Answering("OK", Sub() Session.Raise(recover, "tsbRecover_Click", Nothing, EventArgs.Empty))
        Assert.Contains("โปรดเลือกสมาชิกที่ต้องการกู้คืน", said)
        For Each row In grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) {uid.ToString, (uid + 1).ToString}.Contains(CStr(r.Cells("colUserid").Value)))
            row.Cells("colCheck").Value = True
        Next
        Session.Answering("Yes", Sub() Session.Raise(recover, "tsbRecover_Click", Nothing, EventArgs.Empty))
        Assert.Equal("2", Scalar("select count(*) from lib_ptuser where userid in (:a, :b) and userstatus = 1 and status = 1", New SQLParam(":a", uid.ToString), New SQLParam(":b", (uid + 1).ToString)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptuserhistory where userid = :u and ptactionid = 5", New SQLParam(":u", uid.ToString)))
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colUserid").Value) = uid.ToString)
        recover.Close()
    End Sub

    <Fact>
    Public Sub DepositsTopUpRefundAndCancelTheLatest()
        Dim uid As String = Scalar("select nvl(max(userid),0)+1 from lib_ptuser")
        db.Execute("insert into lib_ptuser (userid, memberid, barcode, pttypeid, locationid, userstatus, status, locked, priority, currentdeposit) values (:u, 1002, :b, 1, 1, 1, 1, 0, 0, 0)",
                   New SQLParam(":u", uid), New SQLParam(":b", "M" & uid))
        ' No receipt: the question to print one would get the same answer as the confirmation.
        Patron.PtMod.printInvoicetype = 0
        Dim form = Session.OpenFromMenu(menu, "mnuDeposit")
        ' Room for the history rows (Mono's grid fails to move its current row when it shows none).
        form.WindowState = FormWindowState.Normal
        form.Size = New Drawing.Size(800, 600)
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "M" & uid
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
        Assert.Equal("380", Scalar("select currentdeposit from lib_ptuser where userid = :u", New SQLParam(":u", uid)))
        Assert.Equal("380.00", Session.Find(Of Label)(form, "lblCurrentDeposit").Text)
        Dim grid = Session.Find(Of DataGridView)(form, "dgvHistory")
        ' The latest transaction is the current row.
        Session.Answering("Yes", Sub() Session.Raise(form, "tsbCancelInvoice_Click", Nothing, EventArgs.Empty))
        Assert.Equal("500", Scalar("select currentdeposit from lib_ptuser where userid = :u", New SQLParam(":u", uid)))
        Assert.Equal("-120", Scalar("select ftfundtransac from lib_ptfintransaction where userid = :u and fttypeid = 2", New SQLParam(":u", uid)))
        Assert.Equal("120", Scalar("select ftfundtransac from lib_ptfintransaction where userid = :u and fttypeid = 3", New SQLParam(":u", uid)))
        said = Session.Answering("OK", Sub() Session.Raise(form, "tsbCancelInvoice_Click", Nothing, EventArgs.Empty))
        Assert.Contains("ยกเลิกได้เฉพาะรายการล่าสุดที่ยังไม่ถูกยกเลิก", said)
        form.Close()
    End Sub

    <Fact>
    Public Sub ADepositRowWithNoReceiptTemplateIsReportedNotPrinted()
        Dim uid As String = Scalar("select nvl(max(userid),0)+1 from lib_ptuser")
        db.Execute("insert into lib_ptuser (userid, memberid, barcode, pttypeid, locationid, userstatus, status, locked, priority, currentdeposit) values (:u, 1002, :b, 1, 1, 1, 1, 0, 0, 0)",
                   New SQLParam(":u", uid), New SQLParam(":b", "M" & uid))
        ' A fine paid from the deposit (type 6), as Circulation writes it.
        db.Execute("insert into lib_ptfintransaction (ftid, userid, fttypeid, fininvoicecode, ftdate, fttime, ftfundtransac, ftcurrentamount) values (:f, :u, 6, :i, '25690110', '101010', -20, 0)",
                   New SQLParam(":f", Scalar("select nvl(max(ftid),0)+1 from lib_ptfintransaction")), New SQLParam(":u", uid), New SQLParam(":i", "F" & uid))
        Patron.PtMod.GetInvoiceSetting()
        Dim form = Session.OpenFromMenu(menu, "mnuDeposit")
        form.WindowState = FormWindowState.Normal
        form.Size = New Drawing.Size(800, 600)
        Session.Find(Of TextBox)(form, "txtUserCode").Text = "M" & uid
        Session.Raise(form, "txtUserCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "tsbPrintInvoice_Click", Nothing, EventArgs.Empty))
        Assert.Contains("รูปแบบค่าปรับไม่ถูกต้อง", said)
        form.Close()
    End Sub

    <Fact>
    Public Sub AFineReceiptIsPrintedFromTheFineTemplate()
        Dim cirid As String = Scalar("select nvl(max(cirid),0)+1 from lib_circulation")
        db.Execute("insert into lib_circulation (cirid, itemid, userid, checkoutdate, duedate) values (:c, '6003-1', 1002, '25690101', '25690105')", New SQLParam(":c", cirid))
        db.Execute("insert into lib_cirtransac (fintransacid, cirid, cirfintypeid, invoiceid, realpaymoney, transacdate, transactime, transacofficer, userid) values (:f, :c, 1, :i, 15, '25690110', '101010', 1, 1002)",
                   New SQLParam(":f", Scalar("select nvl(max(fintransacid),0)+1 from lib_cirtransac")), New SQLParam(":c", cirid), New SQLParam(":i", "TF" & cirid))
        Patron.PtMod.GetInvoiceSetting()
        Dim receipt As New Patron.PrintInvoice("1", "TF" & cirid)
        Assert.True(receipt.MapInvoiceData())
        Dim lines = CType(GetType(Patron.PrintInvoice).GetField("dtprint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(receipt), DataTable)
        Assert.Contains("l\รวมค่าปรับ\r\15 บาท", lines.Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
    End Sub

    <Fact>
    Public Sub ImportingAFileAddsItsGoodRowsAndListsTheOthers()
        Dim tag As String = NewCode("")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "students" & tag & ".csv")
        IO.File.WriteAllLines(file, {"BARCODE,PASSWORD,FNAMETHAI,LNAMETHAI,PTTYPEID,STUDENTID,PROGRAMID,EXPIREDATE",
                                     "I1" & tag & ",secret1,นำเข้า,หนึ่ง,1,671" & tag & ",11,25701231",
                                     "I2" & tag & ",secret2,นำเข้า,สอง,5,672" & tag & ",21,",
                                     "I3" & tag & ",secret3,นำเข้า,สาม,2,673" & tag & ",11,",
                                     "I1" & tag & ",secret4,นำเข้า,ซ้ำ,1,674" & tag & ",11,",
                                     "I5" & tag & ",secret5,นำเข้า,ห้า,1,675" & tag & ",11,2570-12-31"}, Text.Encoding.GetEncoding(874))
        Dim form = Session.OpenFromMenu(menu, "mnuPTImport")
        Dim group = Session.Find(Of ComboBox)(form, "cboPTGroup")
        group.SelectedValue = "2"
        Session.Raise(form, "cboPTGroup_SelectionChangeCommitted", group, EventArgs.Empty)
        ' The check of the file is a dialog of its own: its OK is pressed once it shows the columns.
        Dim verify As New Timer With {.Interval = 200}
        AddHandler verify.Tick, Sub()
                                    Dim dlg = Application.OpenForms.OfType(Of Patron.FrmVerifyImport).FirstOrDefault
                                    If dlg IsNot Nothing Then dlg.Controls.Find("btnOk", True).OfType(Of Button).First.PerformClick()
                                End Sub
        verify.Start()
        Session.Answering("OK", Sub() Session.Raise(form, "btnBrowse_Click", Nothing, EventArgs.Empty), file)
        verify.Stop()
        Assert.Equal(2, CType(Session.Find(Of DataGridView)(form, "dgvDataImport").DataSource, DataView).Count)
        Session.Answering("OK", Sub() Session.Raise(form, "tsbImport_Click", Nothing, EventArgs.Empty))
        Assert.Equal("2", Session.Find(Of TextBox)(form, "txtsuccessImport").Text)
        Assert.Equal("3", Session.Find(Of TextBox)(form, "txtCancelBefImport").Text)
        Assert.Equal("1", Scalar("select count(*) from lib_ptuser u join lib_ptstudent s on s.userid = u.userid join lib_ptmember m on m.memberid = u.memberid where u.barcode = :b and u.userstatus = 1 and u.expiredate = '25701231' and s.programid = 11 and m.lnamethai = 'หนึ่ง' and m.prefixid is not null",
                                  New SQLParam(":b", "I1" & tag)))
        Assert.Equal("0", Scalar("select count(*) from lib_ptuser where barcode in (:a, :b)", New SQLParam(":a", "I3" & tag), New SQLParam(":b", "I5" & tag)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptuserhistory h join lib_ptuser u on u.userid = h.userid where u.barcode = :b and h.ptactionid = 10", New SQLParam(":b", "I2" & tag)))
        ' The rows left out are exported with their reasons.
        Dim export As String = IO.Path.Combine(IO.Path.GetTempPath(), "rejected" & tag & ".xlsx")
        Session.Answering("OK", Sub()
                                    Session.Raise(form, "btnCancelBefImport_Click", Nothing, EventArgs.Empty)
                                    Session.WaitFor(Function() IO.File.Exists(export) AndAlso Not form.UseWaitCursor AndAlso form.Cursor Is Cursors.Default)
                                End Sub, export)
        Dim rejected = Patron.FrmVerifyImport.ReadFile(export)
        Assert.Equal(3, rejected.Rows.Count)
        Assert.Equal("ประเภทสมาชิกไม่ถูกต้อง", rejected.Rows(0)("ERROR"))
        form.Close()
    End Sub

    <Fact>
    Public Sub TheCardScreenShowsTheDefaultCardThenAPatronsCard()
        Dim form = Session.OpenFromMenu(menu, "mnuPTCard")
        Dim viewer = Session.Find(Of Microsoft.Reporting.WinForms.ReportViewer)(form, "ReportViewer1")
        Dim card = CType(viewer.LocalReport.DataSources("DataSet1").Value, DataTable)
        Assert.Equal("[รหัสสมาชิก]", card.Rows(0)("MemberID"))
        Assert.True(IO.File.Exists(viewer.LocalReport.ReportPath))
        Session.Find(Of TextBox)(form, "txtSearch").Text = "P1001"
        Session.Raise(form, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        card = CType(viewer.LocalReport.DataSources("DataSet1").Value, DataTable)
        Assert.Equal("P1001", card.Rows(0)("MemberID"))
        Assert.Equal("นายสมชาย ใจดี", card.Rows(0)("MemberName"))
        Assert.NotNull(card.Rows(0)("Barcode"))
        form.Close()
    End Sub

    <Fact>
    Public Sub ABatchOfCardsIsShownAndPrinted()
        db.Execute("update lib_ptmember set picpath = 'default.jpg' where memberid in (1001, 1002)")
        Dim form = Session.OpenFromMenu(menu, "mnuPTCardLot")
        Session.Find(Of RadioButton)(form, "rbtPatronCode").Checked = True
        Session.Find(Of TextBox)(form, "txtstart").Text = "P1001"
        Session.Find(Of TextBox)(form, "txtend").Text = "P1002"
        Session.Raise(form, "btnLoadPatroncode_Click", Nothing, EventArgs.Empty)
        Dim grid = Session.Find(Of DataGridView)(form, "dgvPatron")
        Assert.Equal(2, grid.Rows.Count)
        Session.WaitFor(Function() grid.Rows(1).Cells("colimage").Value IsNot Nothing)
        Session.Find(Of CheckBox)(form, "chkAll").Checked = True
        Session.Errors.Clear()
        Session.Raise(form, "tscviewlot_Click", Nothing, EventArgs.Empty)
        ' The cards are painted as the window shows them (a page image disposed too early ended the program).
        form.Refresh()
        Application.DoEvents()
        Assert.Empty(Session.Errors)
        Assert.Equal(2, Session.Find(Of FlowLayoutPanel)(form, "FlowLayoutPanel1").Controls.OfType(Of PictureBox).Count)
        Dim printed As Integer = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/PDF").Length
        Session.Errors.Clear()
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "tsbPrintCard_Click", Nothing, EventArgs.Empty))
        Assert.Empty(said)
        Session.WaitFor(Function() IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/PDF").Length >= printed + 2)
        form.Close()
    End Sub

    <Fact>
    Public Sub ACardWhosePhotoIsMissingOnTheServerShowsTheDefaultPhoto()
        db.Execute("update lib_ptmember set picpath = 'missing.jpg' where memberid = 1003")
        Dim preview = Session.OpenFromMenu(menu, "mnuPTCard")
        Session.Find(Of TextBox)(preview, "txtSearch").Text = "P1003"
        Session.Answering("OK", Sub() Session.Raise(preview, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter)))
        Dim card = CType(Session.Find(Of Microsoft.Reporting.WinForms.ReportViewer)(preview, "ReportViewer1").LocalReport.DataSources("DataSet1").Value, DataTable)
        Assert.Equal("P1003", card.Rows(0)("MemberID"))
        preview.Close()
        Dim form = Session.OpenFromMenu(menu, "mnuPTCardLot")
        Session.Find(Of RadioButton)(form, "rbtPatronCode").Checked = True
        Session.Find(Of TextBox)(form, "txtstart").Text = "P1003"
        Session.Find(Of TextBox)(form, "txtend").Text = "P1003"
        Dim grid = Session.Find(Of DataGridView)(form, "dgvPatron")
        Session.Answering("OK", Sub()
                                    Session.Raise(form, "btnLoadPatroncode_Click", Nothing, EventArgs.Empty)
                                    Session.WaitFor(Function() grid.Rows(0).Cells("colimage").Value IsNot Nothing)
                                End Sub)
        card = CType(Session.Find(Of Microsoft.Reporting.WinForms.ReportViewer)(form, "ReportViewer1").LocalReport.DataSources("DataSet1").Value, DataTable)
        Assert.Equal("P1003", card.Rows(0)("MemberID"))
        Session.Find(Of CheckBox)(form, "chkAll").Checked = True
        Session.Answering("OK", Sub() Session.Raise(form, "tscviewlot_Click", Nothing, EventArgs.Empty))
        Assert.Equal(1, Session.Find(Of FlowLayoutPanel)(form, "FlowLayoutPanel1").Controls.OfType(Of PictureBox).Count)
        form.Close()
        db.Execute("update lib_ptmember set picpath = 'default.jpg' where memberid = 1003")
    End Sub

    <Fact>
    Public Sub AnOfficersPersonIsAddedForThePolicyScreens()
        ' PolicyManagement's officer screen creates this form with the member id it has, empty for a new person.
        Dim idCard As String = "11" & Date.Now.Ticks.ToString.Substring(7)
        Dim member = CType(Activator.CreateInstance(GetType(Patron.FrmPTAddMember), New Object() {""}), BelsaVik.ItfPMember)
        Dim form As Form = member.getForm("")
        form.Show()
        Application.DoEvents()
        Assert.False(Session.Find(Of TabControl)(form, "tabUsers").Visible)
        Session.Find(Of ComboBox)(form, "cboPrefix").SelectedIndex = 1
        Session.Find(Of TextBox)(form, "txtFnameThai").Text = "เจ้าหน้าที่"
        Session.Find(Of TextBox)(form, "txtLnameThai").Text = "ใหม่"
        Session.Find(Of TextBox)(form, "txtIdenID").Text = idCard
        Dim save As Reflection.MethodInfo = GetType(Patron.FrmPTMember).GetMethod("tsbSave_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Session.Answering("OK", Sub() save.Invoke(form, {Nothing, EventArgs.Empty}))
        Assert.NotEqual("", member.sMemberID)
        Assert.Equal("เจ้าหน้าที่", Scalar("select fnamethai from lib_ptmember where memberid = :m", New SQLParam(":m", member.sMemberID)))
        form.Close()
        ' The same ID card number may not be given to another person.
        Dim other = CType(Activator.CreateInstance(GetType(Patron.FrmPTAddMember), New Object() {""}), BelsaVik.ItfPMember)
        form = other.getForm("")
        form.Show()
        Session.Find(Of ComboBox)(form, "cboPrefix").SelectedIndex = 0
        Session.Find(Of TextBox)(form, "txtFnameThai").Text = "ซ้ำ"
        Session.Find(Of TextBox)(form, "txtIdenID").Text = idCard
        Dim said = Session.Answering("OK", Sub() save.Invoke(form, {Nothing, EventArgs.Empty}))
        Assert.Contains(said, Function(m) m.StartsWith("เลขที่บัตรประชาชนซ้ำ"))
        Assert.Equal("", other.sMemberID)
        form.Close()
    End Sub
End Class
