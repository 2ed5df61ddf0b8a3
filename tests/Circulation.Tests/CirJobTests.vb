Imports BelsaVik.Database

''' <summary>
''' The circulation jobs, each opened from its menu node as the shell's drop-down does, with the
''' seeded patrons (P1001...) and items (CIR0001...) of db/seed/circulation.sql.
''' </summary>
Public Class CirJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Global.Circulation.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Global.Circulation.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>The screen's own control of that name (its designer field).</summary>
    Private Shared Function Ctl(Of T)(form As Form, name As String) As T
        Return CType(form.GetType.GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(form), T)
    End Function

    ''' <summary>Runs the screen's handler as its event would, keeping the handler's own stack on failure.</summary>
    Private Shared Sub Raise(form As Object, handler As String, sender As Object, e As EventArgs)
        Dim m = form.GetType.GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Try
            m.Invoke(form, New Object() {sender, e})
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>Session.Answering; the messages go to the file CIR_TEST_LOG names, when set.</summary>
    Private Shared Function Ask(answer As String, action As Action, Optional fileName As String = Nothing) As List(Of String)
        Dim asked = Session.Answering(answer, action, fileName)
        Dim log = Environment.GetEnvironmentVariable("CIR_TEST_LOG")
        If log <> "" Then IO.File.AppendAllText(log, String.Join(vbLf & "----" & vbLf, asked) & vbLf & "=====" & vbLf)
        Return asked
    End Function

    Private Shared Sub Enter(form As Form, box As String, text As String)
        Dim tb = Ctl(Of TextBox)(form, box)
        tb.Text = text
        Raise(form, box & "_KeyDown", tb, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>A server-style date (Buddhist-era yyyyMMdd) some days from today.</summary>
    Private Shared Function Day(offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("yyyyMMdd", New Globalization.CultureInfo("th-TH"))
    End Function

    ''' <summary>Puts the item back on its shelf: no open loan, hold, transit or shelving row.</summary>
    Private Sub Reset(itemid As String)
        Dim p = New SQLParam(":itemid", itemid)
        db.Execute("update lib_circulation set returndate = '25000101', returntime = '000000' where itemid = :itemid and returndate is null", p)
        db.Execute("delete from lib_ciritemhold where itemid = :itemid or bibid = (select bibid from lib_item where itemid = :itemid2)", p, New SQLParam(":itemid2", itemid))
        db.Execute("delete from lib_cirintransit where itemid = :itemid", p)
        db.Execute("delete from lib_cirwaitonshelf where itemid = :itemid", p)
        db.Execute("delete from lib_ciritemrequest where itemid = :itemid", p)
        db.Execute("delete from lib_cirinformlost where cirid in (select cirid from lib_circulation where itemid = :itemid)", p)
        db.Execute("update lib_item set itemstatusid = 1, currentlocationid = locationid where itemid = :itemid", p)
    End Sub

    ''' <summary>An open loan of the item made some days ago, due dueIn days from today.</summary>
    Private Function Lend(itemid As String, userid As String, checkedOut As Integer, dueIn As Integer) As String
        Reset(itemid)
        Dim cirid = Scalar("select lib_circulation_seq.nextval from dual")
        db.Execute("insert into lib_circulation (cirid, userid, itemid, checkouttype, checkoutdate, checkouttime, duedate, duetime, renew, cirflag, borrofficer, periodtype) " &
                   "values (:cirid, :userid, :itemid, '1', :co, '100000', :due, '', 0, 0, '1', '0')",
                   New SQLParam(":cirid", cirid), New SQLParam(":userid", userid), New SQLParam(":itemid", itemid),
                   New SQLParam(":co", Day(-checkedOut)), New SQLParam(":due", Day(dueIn)))
        db.Execute("update lib_item set itemstatusid = 2 where itemid = :itemid", New SQLParam(":itemid", itemid))
        Return cirid
    End Function

    <Fact>
    Public Sub CheckingOutLendsTheScannedItemToThePatron()
        Reset("6001-1")
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Ask("Yes", Sub()
                                     Enter(form, "txtPatroncode", "P1001")
                                     Enter(form, "txtBarcode", "CIR0001")
                                 End Sub)
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid='6001-1' and userid=1001 and returndate is null"))
        Assert.Equal("2", Scalar("select itemstatusid from lib_item where itemid='6001-1'"))
        Assert.Contains(Ctl(Of DataGridView)(form, "dgvBorrow").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColBorrowBarcode").Value) = "CIR0001")
        form.Close()
    End Sub

    <Fact>
    Public Sub APatronAddedWithNoDepositBorrows()
        Reset("6001-1")
        ' The columns the Patron screen's insert (PTUser.GetInsertUserSQL) writes: no currentdeposit.
        db.Execute("insert into lib_ptuser (userid, username, barcode, memberid, pttypeid, locationid, userstatus, status, locked, priority, startdate, ddlocationid) " &
                   "values (1009, 'p1009', 'P1009', 1001, 1, 1, 1, 1, '0', '0', '25600101', 1)")
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Ask("Yes", Sub()
                       Enter(form, "txtPatroncode", "P1009")
                       Enter(form, "txtBarcode", "CIR0001")
                   End Sub)
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid='6001-1' and userid=1009 and returndate is null"))
        form.Close()
    End Sub

    <Fact>
    Public Sub CheckingInAnOverdueItemChargesItsFineAndShelvesIt()
        Dim cirid = Lend("6001-2", "1002", 10, -3)
        Dim form = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("OK", Sub() Enter(form, "txtbarcode", "CIR0002"))
        Assert.NotEqual("", Scalar("select returndate from lib_circulation where cirid = :c", New SQLParam(":c", cirid)))
        Assert.Equal("15", Scalar("select totalmoney from lib_cirtransac where cirid = :c", New SQLParam(":c", cirid)))
        Assert.Equal("6", Scalar("select itemstatusid from lib_item where itemid = '6001-2'"))
        Assert.Equal("1", Scalar("select count(*) from lib_cirwaitonshelf where itemid = '6001-2'"))
        form.Close()
    End Sub

    <Fact>
    Public Sub CheckingInAnItemOnTimeLeavesThePatronUnblocked()
        Dim cirid = Lend("6001-2", "2001", 3, 4)
        db.Execute("delete from lib_ptblock where userid = 2001")
        Dim form = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("OK", Sub() Enter(form, "txtbarcode", "CIR0002"))
        Assert.NotEqual("", Scalar("select returndate from lib_circulation where cirid = :c", New SQLParam(":c", cirid)))
        Assert.Equal("0", Scalar("select count(*) from lib_ptblock where userid = 2001 and blockid = 3"))
        form.Close()
    End Sub

    <Fact>
    Public Sub BookDropReturnsOnThePickedDay()
        Dim cirid = Lend("6003-1", "1002", 10, 2)
        Dim form = Session.OpenFromMenu(menu, "mnuBookDrop")
        Ctl(Of DateTimePicker)(form, "dtpDateReturn").Value = Date.Today.AddDays(-1)
        Ask("OK", Sub() Enter(form, "txtBarcode", "CIR0005"))
        Assert.Equal(Day(-1), Scalar("select returndate from lib_circulation where cirid = :c", New SQLParam(":c", cirid)))
        Assert.Equal("2", Scalar("select returntype from lib_circulation where cirid = :c", New SQLParam(":c", cirid)))
        Assert.Equal(1, Ctl(Of DataGridView)(form, "dgvReturnAll").Rows.Count)
        form.Close()
    End Sub

    ''' <summary>Ask, while a receipt's printer dialog is answered OK: it prints on the default printer (PDF, to ~/PDF).</summary>
    Private Shared Function AskPrinting(answer As String, action As Action) As List(Of String)
        Return AskWithDialog(Of Form)(Sub(f) If f.GetType.FullName.Contains("CommonDialog") Then f.AcceptButton.PerformClick(), answer, action)
    End Function

    Private Shared Function Printed() As Integer
        Dim folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder).Length, 0)
    End Function

    ''' <summary>The lines PrintInvoice prints for the invoice (fintype 1 a fine, 2 a lost item).</summary>
    Private Shared Function Receipt(fintype As String, invoiceid As String) As List(Of String)
        Dim r As New Global.Circulation.PrintInvoice(fintype, invoiceid)
        Assert.True(r.MapInvoiceData())
        Dim lines = CType(GetType(Global.Circulation.PrintInvoice).GetField("dtprint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(r), DataTable)
        Return lines.Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToList
    End Function

    <Fact>
    Public Sub PayingAFineClosesItUnderAnInvoice()
        Dim cirid = Lend("6001-2", "1002", 10, -2)
        Dim ret = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("OK", Sub() Enter(ret, "txtbarcode", "CIR0002"))
        ret.Close()
        Dim form = Session.OpenFromMenu(menu, "mnuPay")
        Ask("OK", Sub() Enter(form, "txtPatroncode", "P1002"))
        Dim grid = Ctl(Of DataGridView)(form, "dgvFine")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colrfineCirID").Value) = cirid)
        row.Cells("colrfineCheckbox").Value = True
        Dim before = Printed()
        Assert.DoesNotContain(AskPrinting("Yes", Sub() Raise(form, "btnNormalPay_Click", Nothing, EventArgs.Empty)), Function(m) m.StartsWith("03."))
        Assert.Equal("0", Scalar("select count(*) from lib_cirtransac where cirid = :c and invoiceid is null and totalmoney > 0", New SQLParam(":c", cirid)))
        ' Its receipt is printed, with the invoice, the patron, the item's fine and the total.
        Session.WaitFor(Function() Printed() > before)
        Dim inv = Scalar("select invoiceid from lib_cirtransac where cirid = :c and invoiceid is not null", New SQLParam(":c", cirid))
        Dim paid = CDbl(Scalar("select realpaymoney from lib_cirtransac where invoiceid = :i", New SQLParam(":i", inv))).ToString("N2")
        Dim lines = Receipt("1", inv)
        Assert.Contains("c\ใบเสร็จรับเงินค่าปรับ", lines)
        Assert.Contains(lines, Function(l) l.Contains(Global.Circulation.CirUtil.INVDDB2Display(inv)))
        Assert.Contains(lines, Function(l) l.Contains("(P1002)"))
        Assert.Contains(lines, Function(l) l.EndsWith("\r\" & paid))
        Assert.Contains("l\รวมค่าปรับ\r\" & paid & " บาท", lines)
        ' And printed again from the payment history's print column.
        Dim history = Ctl(Of DataGridView)(form, "dgvPayHistory")
        row = history.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("colPayHisInvID").Value) = inv)
        before = Printed()
        AskPrinting("Yes", Sub() Raise(form, "dgvPayHistory_CellContentClick", history, New DataGridViewCellEventArgs(history.Columns("colhisPrint").Index, row.Index)))
        Session.WaitFor(Function() Printed() > before)
        form.Close()
    End Sub

    <Fact>
    Public Sub AReturnFinePaidFromTooSmallADepositOffersATopUp()
        Dim cirid = Lend("6001-2", "1002", 10, -2)
        Dim deposit = Scalar("select currentdeposit from lib_ptuser where userid = 1002")
        db.Execute("update lib_ptuser set currentdeposit = 5 where userid = 1002")
        Try
            Dim ret = Session.OpenFromMenu(menu, "mnuCheckIN")
            Ask("OK", Sub() Enter(ret, "txtbarcode", "CIR0002"))
            Dim pay = Ctl(Of ComboBox)(ret, "cbopaymenttyper")
            pay.SelectedIndex = Enumerable.Range(0, pay.Items.Count).First(Function(i) CType(pay.Items(i), DataRowView)("cpid").ToString = "2")
            Ctl(Of CheckBox)(ret, "chkreturnfine").Checked = True
            ' The fine of 10 is more than the deposit of 5, so a top-up is offered first (its screen is closed unused).
            Dim closeTopUp As Action(Of Form) = Sub(f)
                                                    If f.GetType.FullName.Contains("CommonDialog") Then f.AcceptButton.PerformClick()
                                                    If f.GetType.Name = "FrmPTRefill" Then f.Close()
                                                End Sub
            Dim asked = AskWithDialog(closeTopUp, "Yes", Sub() Raise(ret, "btnAllPay_Click", Nothing, EventArgs.Empty))
            Assert.Contains(asked, Function(m) m.StartsWith("เงินประกันคงเหลือไม่เพียงพอ"))
            Assert.DoesNotContain(asked, Function(m) m.StartsWith("03."))
            ' Nothing was added, so the fine stays unpaid and the deposit untouched.
            Assert.Equal(5, CDbl(Scalar("select currentdeposit from lib_ptuser where userid = 1002")))
            ' So is the fine tab's payment of it from the deposit.
            Ctl(Of DataGridView)(ret, "dgvPatronpay").Rows(0).Cells("ColPatronpayCheck").Value = True
            Ctl(Of TextBox)(ret, "txtamountpay").Text = "10"
            pay = Ctl(Of ComboBox)(ret, "cboPaymenttype")
            pay.SelectedIndex = Enumerable.Range(0, pay.Items.Count).First(Function(i) CType(pay.Items(i), DataRowView)("cpid").ToString = "2")
            AskWithDialog(closeTopUp, "Yes", Sub() Raise(ret, "btnNormalPay_Click", Nothing, EventArgs.Empty))
            Assert.Equal(5, CDbl(Scalar("select currentdeposit from lib_ptuser where userid = 1002")))
            ret.Close()
        Finally
            db.Execute("update lib_ptuser set currentdeposit = :d where userid = 1002", New SQLParam(":d", deposit))
        End Try
    End Sub

    <Fact>
    Public Sub AHeldItemWaitsForItsPatronWhenReturned()
        Lend("6002-1", "1001", 5, 2)
        Dim form = Session.OpenFromMenu(menu, "mnuHold")
        Ask("Yes", Sub()
                                     Enter(form, "txtPatroncode", "P1002")
                                     Enter(form, "txtBarcode", "CIR0003")
                                 End Sub)
        Assert.Equal("1", Scalar("select count(*) from lib_ciritemhold where itemid = '6002-1' and userid = 1002 and holdstatus = 0"))
        form.Close()
        Dim ret = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("No", Sub() Enter(ret, "txtbarcode", "CIR0003"))
        ret.Close()
        Assert.Equal("1", Scalar("select holdstatus from lib_ciritemhold where itemid = '6002-1' and userid = 1002"))
        Assert.Equal("5", Scalar("select itemstatusid from lib_item where itemid = '6002-1'"))
        Dim co = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Ask("Yes", Sub()
                                     Enter(co, "txtPatroncode", "P1002")
                                     Enter(co, "txtBarcode", "CIR0003")
                                 End Sub)
        Assert.Equal("2", Scalar("select holdstatus from lib_ciritemhold where itemid = '6002-1' and userid = 1002"))
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid = '6002-1' and userid = 1002 and returndate is null"))
        co.Close()
    End Sub

    <Fact>
    Public Sub APickupBranchChosenForACopyLeavesTheTitleHoldBranch()
        Dim form = Session.OpenFromMenu(menu, "mnuHold")
        Ask("Yes", Sub() Enter(form, "txtPatroncode", "P1002"))
        Dim bib = Ctl(Of ComboBox)(form, "cbolocationbib").SelectedValue.ToString
        Ctl(Of ComboBox)(form, "cbolocation").SelectedValue = CDec(If(bib = "1", 2, 1))
        Assert.Equal(bib, Ctl(Of ComboBox)(form, "cbolocationbib").SelectedValue.ToString)
        form.Close()
    End Sub

    <Fact>
    Public Sub ATitleHoldTakesTheFirstCopyReturned()
        Lend("6001-1", "1001", 5, 2)
        Dim form = Session.OpenFromMenu(menu, "mnuHold")
        Ask("Yes", Sub()
                       Enter(form, "txtPatroncode", "P1002")
                       Enter(form, "txtBibID", "6001")
                   End Sub)
        form.Close()
        Assert.Equal("1", Scalar("select count(*) from lib_ciritemhold where bibid = '6001' and userid = 1002 and holdtype = 1 and holdstatus = 0"))
        Dim ret = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("No", Sub() Enter(ret, "txtbarcode", "CIR0001"))
        ret.Close()
        Assert.Equal("1 6001-1", Scalar("select concat(holdstatus, ' ', itemid) from lib_ciritemhold where bibid = '6001' and userid = 1002 and holdtype = 1"))
        Assert.Equal("5", Scalar("select itemstatusid from lib_item where itemid = '6001-1'"))
    End Sub

    <Fact>
    Public Sub AReserveCopyReturnedPassesOverATitleHold()
        Lend("6002-2", "1001", 1, 0)
        db.Execute("insert into lib_ciritemhold (holdid, bibid, userid, holdtype, holdstatus, holddate, holdtime, locationid, queueno) " &
                   "values (lib_ciritemhold_seq.nextval, '6002', 1002, 1, 0, :today, '100000', :loc, 1)",
                   New SQLParam(":today", Day(0)), New SQLParam(":loc", BelsaVik.Library.LibConfig.LocationID))
        Dim ret = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("No", Sub() Enter(ret, "txtbarcode", "CIR0004"))
        ret.Close()
        Assert.Equal("0", Scalar("select holdstatus from lib_ciritemhold where bibid = '6002' and userid = 1002"))
        Assert.Equal("6", Scalar("select itemstatusid from lib_item where itemid = '6002-2'"))
    End Sub

    ''' <summary>An active copy hold of the patron on the item, first in its queue.</summary>
    Private Function HoldOn(itemid As String, userid As String) As String
        Dim holdid = Scalar("select lib_ciritemhold_seq.nextval from dual")
        db.Execute("insert into lib_ciritemhold (holdid, itemid, userid, holdtype, holdstatus, holddate, holdtime, locationid, queueno) " &
                   "values (:holdid, :itemid, :userid, 0, 0, :today, '100000', :loc, 1)",
                   New SQLParam(":holdid", holdid), New SQLParam(":itemid", itemid), New SQLParam(":userid", userid),
                   New SQLParam(":today", Day(0)), New SQLParam(":loc", BelsaVik.Library.LibConfig.LocationID))
        Return holdid
    End Function

    <Fact>
    Public Sub TheDashboardCountsOverdueLoansAndOpensTheirWarnings()
        Lend("6003-1", "1002", 20, -5)
        Dim form = CType(Session.OpenFromMenu(menu, "mnuDashBoard"), BelsaVik.ItfDash)
        Dim overdue = form.getTaskList()(0)
        Assert.True(CInt(overdue.Amount) >= 1)
        form.CallForm(overdue.RowID)
        Assert.IsType(Of Global.Circulation.FrmCirWarningOverdue)(BelsaVik.PublicVar.MainForm.ActiveMdiChild)
        BelsaVik.PublicVar.MainForm.ActiveMdiChild.Close()
        CType(form, Form).Close()
    End Sub

    <Fact>
    Public Sub SearchingAnItemShowsWhoHasItAndItsHolds()
        Lend("6002-2", "1001", 3, 4)
        HoldOn("6002-2", "1002")
        Dim form = Session.OpenFromMenu(menu, "mnuSearchItem")
        Enter(form, "txtSearch", "CIR0004")
        Dim row = Ctl(Of DataGridView)(form, "dgvItem").Rows(0)
        Assert.StartsWith("P1001", CStr(row.Cells("colPatron").Value))
        Assert.Equal("1", CStr(row.Cells("colHolds").Value))
        Assert.Equal(1, Ctl(Of DataGridView)(form, "dgvHold").Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub SearchingHoldsFindsThePatronsHoldAndCancelsIt()
        Lend("6002-2", "1001", 3, 4)
        Dim holdid = HoldOn("6002-2", "1002")
        Dim form = Session.OpenFromMenu(menu, "mnuSearchHold")
        Enter(form, "txtSearch", "P1002")
        Dim grid = Ctl(Of DataGridView)(form, "dgvHold")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colHoldid").Value) = holdid)
        row.Cells("colCheck").Value = True
        Ask("Yes", Sub() Raise(form, "tsbCancel_Click", Nothing, EventArgs.Empty))
        Assert.Equal("3", Scalar("select holdstatus from lib_ciritemhold where holdid = :h", New SQLParam(":h", holdid)))
        Assert.Equal(0, grid.Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub RenewingALoanOnItsDueDayLendsItAnotherPeriod()
        Dim cirid = Lend("6001-1", "1001", 7, 0)
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Ask("OK", Sub() Enter(form, "txtPatroncode", "P1001"))
        Dim row = Ctl(Of DataGridView)(form, "dgvBorrow").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColBorrowBarcode").Value) = "CIR0001")
        row.Cells("colBorrowCheck").Value = True
        Ask("Yes", Sub() Raise(form, "tsbRenew_Click", Nothing, EventArgs.Empty))
        Assert.Equal(Day(7), Scalar("select duedate from lib_circulation where itemid = '6001-1' and returndate is null"))
        Assert.Equal("1", Scalar("select renew from lib_circulation where itemid = '6001-1' and returndate is null"))
        form.Close()
    End Sub

    ''' <summary>Renews the patron's loan of the barcode on the checkout screen; returns the messages shown.</summary>
    Private Function RenewOnScreen(patroncode As String, barcode As String) As List(Of String)
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Ask("OK", Sub() Enter(form, "txtPatroncode", patroncode))
        Dim row = Ctl(Of DataGridView)(form, "dgvBorrow").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColBorrowBarcode").Value) = barcode)
        row.Cells("colBorrowCheck").Value = True
        Dim asked = Ask("No", Sub() Raise(form, "tsbRenew_Click", Nothing, EventArgs.Empty))
        form.Close()
        Return asked
    End Function

    <Fact>
    Public Sub RenewalWaitsForTheDueDayAndYieldsToAHold()
        Lend("6001-1", "1001", 4, 3)
        Assert.Contains(RenewOnScreen("P1001", "CIR0001"), Function(m) m.Contains("ในวันกำหนดส่ง"))
        Assert.Equal(Day(3), Scalar("select duedate from lib_circulation where itemid = '6001-1' and returndate is null"))
        Lend("6001-1", "1001", 7, 0)
        HoldOn("6001-1", "1002")
        Assert.Contains(RenewOnScreen("P1001", "CIR0001"), Function(m) m.Contains("จองแบบเจาะจงรายการ"))
        Assert.Equal("0", Scalar("select renew from lib_circulation where itemid = '6001-1' and returndate is null"))
    End Sub

    <Fact>
    Public Sub InHouseUseLendsForReadingAndTakesItBack()
        Reset("6001-2")
        db.Execute("update lib_inhouseuse set returndate = '25000101' where itemid = '6001-2' and returndate is null")
        Dim form = Session.OpenFromMenu(menu, "mnuChkOutInhouse")
        Ask("OK", Sub()
                      Enter(form, "txtPatroncode", "P1001")
                      Enter(form, "txtBarcode", "CIR0002")
                  End Sub)
        Assert.Equal("30", Scalar("select itemstatusid from lib_item where itemid = '6001-2'"))
        Assert.Equal("1", Scalar("select count(*) from lib_inhouseuse where itemid = '6001-2' and userid = 1001 and returndate is null"))
        Ask("OK", Sub() Enter(form, "txtbarcodecheckin", "CIR0002"))
        Assert.Equal("0", Scalar("select count(*) from lib_inhouseuse where itemid = '6001-2' and returndate is null"))
        Assert.Equal("1", Scalar("select itemstatusid from lib_item where itemid = '6001-2'"))
        Assert.Equal(1, Ctl(Of DataGridView)(form, "dgvReturn").Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub APatronSearchClosedWithoutAChoiceKeepsTheInHousePatron()
        Reset("6001-2")
        db.Execute("update lib_inhouseuse set returndate = '25000101' where itemid = '6001-2' and returndate is null")
        Dim form = Session.OpenFromMenu(menu, "mnuChkOutInhouse")
        Ask("OK", Sub() Enter(form, "txtPatroncode", "P1001"))
        AskWithDialog(Of Form)(Sub(f) f.Close(), "OK", Sub() Raise(form, "lnkSearchPatron_LinkClicked", Nothing, New LinkLabelLinkClickedEventArgs(Nothing)))
        Ask("OK", Sub() Enter(form, "txtBarcode", "CIR0002"))
        Assert.Equal("1", Scalar("select count(*) from lib_inhouseuse where itemid = '6001-2' and userid = 1001 and returndate is null"))
        form.Close()
    End Sub

    <Fact>
    Public Sub OfflineLoansAreKeptInAFileAndImportedLater()
        Reset("6001-2")
        Dim folder = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Global.Circulation.FrmCirOffLine).Assembly.Location), "DbOffline")
        IO.Directory.CreateDirectory(folder)
        For Each f In IO.Directory.GetFiles(folder) : IO.File.Delete(f) : Next
        Dim offline = Session.OpenFromMenu(menu, "mnuCirOffline")
        Enter(offline, "txtPatronID", "P1001")
        Enter(offline, "txtBarcode", "CIR0002")
        Enter(offline, "txtBarcode", "NOSUCHCODE")
        Assert.Equal(2, Ctl(Of DataGridView)(offline, "dgvBorrow").Rows.Count)
        offline.Close()
        Dim import = Session.OpenFromMenu(menu, "mnuCirImport")
        Assert.Equal(2, Ctl(Of DataGridView)(import, "dgvBorrow").Rows.Count)
        Ask("Yes", Sub() Raise(import, "tsbImport_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid = '6001-2' and userid = 1001 and returndate is null"))
        Assert.Equal("1", Ctl(Of ToolStripLabel)(import, "lblcountSuccess").Text)
        Assert.Contains("NOSUCHCODE", IO.File.ReadAllText(IO.Path.Combine(folder, "CirOfflineImpFailed.xml")))
        Dim saved = IO.Path.Combine(folder, "result.xls")
        Ask("No", Sub() Raise(import, "tsbSaveImportResult_Click", Nothing, EventArgs.Empty), saved)
        Session.WaitFor(Function() IO.File.Exists(saved))
        import.Close()
    End Sub

    <Fact>
    Public Sub AnOfflineLoanOfAnItemOnLoanIsImportedAsARenewal()
        Dim cirid = Lend("6001-2", "1001", 3, 4)
        Dim folder = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Global.Circulation.FrmCirOffLine).Assembly.Location), "DbOffline")
        IO.Directory.CreateDirectory(folder)
        For Each f In IO.Directory.GetFiles(folder) : IO.File.Delete(f) : Next
        Dim offline = Session.OpenFromMenu(menu, "mnuCirOffline")
        Enter(offline, "txtPatronID", "P1001")
        Enter(offline, "txtBarcode", "CIR0002")
        offline.Close()
        Dim import = Session.OpenFromMenu(menu, "mnuCirImport")
        Ask("Yes", Sub() Raise(import, "tsbImport_Click", Nothing, EventArgs.Empty))
        Assert.NotEqual("", Scalar("select returndate from lib_circulation where cirid = :c", New SQLParam(":c", cirid)))
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid = '6001-2' and userid = 1001 and returndate is null"))
        import.Close()
    End Sub

    ''' <summary>Works as the officer of another branch for the action.</summary>
    Private Shared Sub AtBranch(locationid As String, action As Action)
        Dim home = BelsaVik.Library.LibConfig.LocationID
        BelsaVik.Library.LibConfig.LocationID = locationid
        Try
            action()
        Finally
            BelsaVik.Library.LibConfig.LocationID = home
        End Try
    End Sub

    <Fact>
    Public Sub APatronAsksForACopyOfAnotherBranch()
        Reset("6003-2")
        Dim form = Session.OpenFromMenu(menu, "mnuBorOtherLib")
        Ask("Yes", Sub()
                      Enter(form, "txtPatroncode", "P1001")
                      Enter(form, "txtBarcode", "CIR0006")
                  End Sub)
        Assert.Equal("12", Scalar("select itemstatusid from lib_item where itemid = '6003-2'"))
        Assert.Equal("0", Scalar("select requestflag from lib_ciritemrequest where itemid = '6003-2' and userid = 1001"))
        Assert.Equal("2 1", Scalar("select concat(sourceid, ' ', destinationid) from lib_cirintransit where itemid = '6003-2' and status = 1"))
        Assert.Equal(1, Ctl(Of DataGridView)(form, "dgvBorrow").Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub ARequestOfACopyBackOnItsShelfIsCancelledByItsDeleteIcon()
        Reset("6003-2")
        Dim form = Session.OpenFromMenu(menu, "mnuBorOtherLib")
        Ask("Yes", Sub()
                      Enter(form, "txtPatroncode", "P1001")
                      Enter(form, "txtBarcode", "CIR0006")
                  End Sub)
        ' The copy is back on its shelf (status 1) while the request still waits.
        db.Execute("update lib_item set itemstatusid = 1 where itemid = '6003-2'")
        Dim grid = Ctl(Of DataGridView)(form, "dgvBorrow")
        ' The reason is typed into the InputBox the delete asks.
        Dim reason As New Timer With {.Interval = 150}
        AddHandler reason.Tick, Sub()
                                    Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType Is GetType(Form) AndAlso x.Controls.OfType(Of TextBox).Any)
                                    If f Is Nothing Then Return
                                    reason.Stop()
                                    f.Controls.OfType(Of TextBox).First.Text = "patron cancelled"
                                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                End Sub
        reason.Start()
        Dim asked As List(Of String)
        Try
            asked = Ask("Yes", Sub() Raise(form, "dgvBorrow_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("colborrowdelete").Index, 0)))
        Finally
            reason.Dispose()
        End Try
        ' The request is cancelled (it stayed waiting, with nothing said).
        Assert.True(Scalar("select requestflag from lib_ciritemrequest where itemid = '6003-2' and userid = 1001") = "4", String.Join(" | ", asked))
        Assert.Equal(0, grid.Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub ARequestedCopyIsSentReceivedAndFoundWaiting()
        Reset("6003-2")
        Dim asking = Session.OpenFromMenu(menu, "mnuBorOtherLib")
        Ask("Yes", Sub()
                      Enter(asking, "txtPatroncode", "P1001")
                      Enter(asking, "txtBarcode", "CIR0006")
                  End Sub)
        asking.Close()
        AtBranch("2", Sub()
                          Dim send = Session.OpenFromMenu(menu, "mnuReqWaitingTransit")
                          Assert.Contains(Ctl(Of DataGridView)(send, "dgvRequestforLoan").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colRLoanitemid").Value) = "6003-2")
                          Ask("OK", Sub() Enter(send, "txtSendbarcode", "CIR0006"))
                          send.Close()
                      End Sub)
        Assert.Equal("9", Scalar("select itemstatusid from lib_item where itemid = '6003-2'"))
        Dim receive = Session.OpenFromMenu(menu, "mnuWaitingReceive")
        Ask("OK", Sub() Enter(receive, "txtReceiveBarcode", "CIR0006"))
        receive.Close()
        Assert.Equal("29", Scalar("select itemstatusid from lib_item where itemid = '6003-2'"))
        Assert.Equal("1", Scalar("select requestflag from lib_ciritemrequest where itemid = '6003-2' and userid = 1001"))
        Dim search = Session.OpenFromMenu(menu, "mnuSearchRequest")
        Ctl(Of TextBox)(search, "txtsearchBarcode").Text = "CIR0006"
        Ask("OK", Sub() Raise(search, "txtsearch_KeyDown", Ctl(Of TextBox)(search, "txtsearchBarcode"), New KeyEventArgs(Keys.Enter)))
        Assert.Equal(1, Ctl(Of DataGridView)(search, "dgvSearchResult").Rows.Count)
        search.Close()
    End Sub

    <Fact>
    Public Sub ATransitSlipNamesTheBranchItsTransitRowSendsFrom()
        Reset("6003-2")
        Dim asking = Session.OpenFromMenu(menu, "mnuBorOtherLib")
        Ask("Yes", Sub()
                      Enter(asking, "txtPatroncode", "P1001")
                      Enter(asking, "txtBarcode", "CIR0006")
                  End Sub)
        asking.Close()
        Dim send = Session.OpenFromMenu(menu, "mnuReqWaitingTransit")
        Ask("OK", Sub() Enter(send, "txtSendbarcode", "CIR0006"))
        Ctl(Of DataGridView)(send, "dgvIntransit").Rows(0).Cells("colIntrCheck").Value = True
        Raise(send, "tsbPrintIntransit_Click", Nothing, EventArgs.Empty)
        Dim slip = Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single
        Dim rows = CType(Ctl(Of Microsoft.Reporting.WinForms.ReportViewer)(slip, "ReportViewer1").LocalReport.DataSources(0).Value, DataTable)
        Assert.Equal(Global.Circulation.CirUtil.GetLocationName("2"), CStr(rows.Rows(0)("source")))
        Assert.Equal(Global.Circulation.CirUtil.GetLocationName("1"), CStr(rows.Rows(0)("destination")))
        slip.Close()
        send.Close()
    End Sub

    <Fact>
    Public Sub AJustReturnedItemGoesBackOnItsShelfWhenScanned()
        Reset("6001-2")
        db.Execute("update lib_item set itemstatusid = 6 where itemid = '6001-2'")
        db.Execute("insert into lib_cirwaitonshelf (itemid, locationid, flag) values ('6001-2', 1, '0')")
        Dim form = Session.OpenFromMenu(menu, "mnuJustreturn")
        Dim grid = Ctl(Of DataGridView)(form, "dgvItemHold")
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colbarcode").Value) = "CIR0002")
        Ask("OK", Sub() Enter(form, "txtBarcode", "CIR0002"))
        Assert.Equal("1", Scalar("select itemstatusid from lib_item where itemid = '6001-2'"))
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colbarcode").Value) = "CIR0002")
        form.Close()
    End Sub

    <Fact>
    Public Sub ALostLoanIsReportedAndPaidFor()
        Dim cirid = Lend("6002-1", "1002", 5, 2)
        Dim form = Session.OpenFromMenu(menu, "mnuLost")
        Ask("OK", Sub() Enter(form, "txtPatroncode", "P1002"))
        Dim grid = Ctl(Of DataGridView)(form, "dgvCheckout")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colCheckoutcirid").Value) = cirid)
        grid.CurrentCell = row.Cells("colInformLost")
        Ask("Yes", Sub() Raise(form, "dgvCheckout_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("colInformLost").Index, row.Index)))
        Dim status = Function()
                         Dim search = Session.OpenFromMenu(menu, "mnuSearchItem")
                         Enter(search, "txtSearch", "CIR0003")
                         Dim shown = CStr(Ctl(Of DataGridView)(search, "dgvItem").Rows(0).Cells("colStatus").Value)
                         search.Close()
                         Return shown
                     End Function
        Assert.Equal("แจ้งหาย", status())
        Dim notice = Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single
        notice.Close()
        Raise(form, "tsbCheckoutHistory_Click", Nothing, EventArgs.Empty)
        Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single.Close()
        Dim lost = Ctl(Of DataGridView)(form, "dgvlost")
        Assert.Equal(1, lost.Rows.Count)
        lost.CurrentCell = lost.Rows(0).Cells("collostbarcode")
        AskPrinting("OK", Sub() Raise(form, "dgvlost_CellDoubleClick", lost, New DataGridViewCellEventArgs(0, 0)))
        Ctl(Of RadioButton)(form, "rbtLibAcq").Checked = True
        AskPrinting("Yes", Sub() Raise(form, "btnPayLost_Click", Nothing, EventArgs.Empty))
        Assert.Equal(0, lost.Rows.Count)
        Dim lines = Receipt("2", Scalar("select invoiceid from lib_cirtransac where cirid = :c and lostid is not null", New SQLParam(":c", cirid)))
        Assert.Contains("l\ค่าทรัพยากร 2500 x 1\r\2500", lines)
        Assert.Contains("l\รวมค่าปรับ\r\2,550.00 บาท", lines)
        Assert.Equal("แจ้งหาย ชำระแล้ว", status())
        Assert.Equal("2550", Scalar("select sum(paymoney) from lib_cirtransac where cirid = :c and invoiceid is not null", New SQLParam(":c", cirid)))
        Assert.Contains(Ctl(Of DataGridView)(form, "dgvlosthistory").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colhiscirid").Value) = cirid)
        form.Close()
    End Sub

    <Fact>
    Public Sub EnterInTheFeeBoxSettlesABoughtCopyOnceWithoutItsPrice()
        Dim cirid = Lend("6002-1", "1002", 5, 2)
        Dim form = Session.OpenFromMenu(menu, "mnuLost")
        Ask("OK", Sub() Enter(form, "txtPatroncode", "P1002"))
        Dim grid = Ctl(Of DataGridView)(form, "dgvCheckout")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colCheckoutcirid").Value) = cirid)
        grid.CurrentCell = row.Cells("colInformLost")
        Ask("Yes", Sub() Raise(form, "dgvCheckout_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("colInformLost").Index, row.Index)))
        Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single.Close()
        Dim lost = Ctl(Of DataGridView)(form, "dgvlost")
        lost.CurrentCell = lost.Rows(0).Cells("collostbarcode")
        Ask("No", Sub() Raise(form, "dgvlost_CellDoubleClick", lost, New DataGridViewCellEventArgs(0, 0)))
        Ctl(Of RadioButton)(form, "rbtBuy").Checked = True
        AskPrinting("Yes", Sub() Enter(form, "lbfee", Ctl(Of TextBox)(form, "lbfee").Text))
        AskPrinting("Yes", Sub() Raise(form, "btnPayLost_Click", Nothing, EventArgs.Empty))
        Assert.Equal("50", Scalar("select sum(paymoney) from lib_cirtransac where cirid = :c and invoiceid is not null", New SQLParam(":c", cirid)))
        form.Close()
    End Sub

    ''' <summary>Ask, while each modal dialog of type T that opens is handled once it has loaded (its Save pressed, say).</summary>
    Private Shared Function AskWithDialog(Of T As Form)(handle As Action(Of T), answer As String, action As Action) As List(Of String)
        Dim seen As New Dictionary(Of Form, Integer)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of T).ToList
                                       If Not (f.Visible AndAlso f.Modal) Then Continue For
                                       seen(f) = If(seen.ContainsKey(f), seen(f), 0) + 1
                                       If seen(f) = 3 Then handle(f)
                                   Next
                               End Sub
        timer.Start()
        Try
            Return Ask(answer, action)
        Finally
            timer.Stop()
        End Try
    End Function

    ''' <summary>A delivery request of the patron for the item, made on the new-request screen.</summary>
    Private Function RequestDelivery(patroncode As String, barcode As String, itemid As String) As String
        Reset(itemid)
        db.Execute("update lib_ddrequest set ddreqstatus = 4 where itemid = :itemid and ddreqstatus in (0, 1, 2, 5)", New SQLParam(":itemid", itemid))
        Dim form = Session.OpenFromMenu(menu, "mnuNewDD")
        AskWithDialog(Of Global.Circulation.FrmDDSelectTimesSendAdd)(Sub(f) Raise(f, "btnSave_Click", Nothing, EventArgs.Empty), "Yes",
                                                                      Sub()
                                                                          Enter(form, "txtPatroncode", patroncode)
                                                                          Enter(form, "txtBarcode", barcode)
                                                                      End Sub)
        form.Close()
        Return Scalar("select max(ddreqid) from lib_ddrequest where itemid = :itemid and ddreqstatus = 0", New SQLParam(":itemid", itemid))
    End Function

    <Fact>
    Public Sub APatronAsksForAnItemToBeDelivered()
        Dim ddreqid = RequestDelivery("P1001", "CIR0002", "6001-2")
        Assert.NotEqual("", ddreqid)
        Assert.Equal("27", Scalar("select itemstatusid from lib_item where itemid = '6001-2'"))
        Assert.Equal("1", Scalar("select ddlocationid from lib_ddrequest where ddreqid = :id", New SQLParam(":id", ddreqid)))
        Assert.NotEqual("", Scalar("select ddsenddate from lib_ddrequest where ddreqid = :id", New SQLParam(":id", ddreqid)))
    End Sub

    <Fact>
    Public Sub DeliveryRequestsAreLentAndPutIntoARound()
        Dim ddreqid = RequestDelivery("P1001", "CIR0002", "6001-2")
        Dim form = Session.OpenFromMenu(menu, "mnuDDList")
        Dim requests = Ctl(Of DataGridView)(form, "dgvDDList")
        Dim request = requests.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colddid").Value) = ddreqid)
        Raise(form, "dgvDDList_CellClick", requests, New DataGridViewCellEventArgs(requests.Columns("colcheckreq").Index, request.Index))
        Ask("Yes", Sub() Raise(form, "tsbCheckout_Click", Nothing, EventArgs.Empty))
        Assert.Equal("2", Scalar("select ddreqstatus from lib_ddrequest where ddreqid = :id", New SQLParam(":id", ddreqid)))
        Assert.Equal(Scalar("select cirid from lib_circulation where itemid = '6001-2' and returndate is null"), Scalar("select cirid from lib_ddrequest where ddreqid = :id", New SQLParam(":id", ddreqid)))
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid = '6001-2' and userid = 1001 and returndate is null"))
        Dim lent = Ctl(Of DataGridView)(form, "dgvDDProcess")
        lent.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colddidsend").Value) = ddreqid).Cells("colCheckloc").Value = True
        AskWithDialog(Of Global.Circulation.FrmDDSelectTimesSend)(Sub(f) Raise(f, "btnSave_Click", Nothing, EventArgs.Empty), "OK",
                                                                   Sub() Raise(form, "tsbPrint_Click", Nothing, EventArgs.Empty))
        Assert.Equal("5", Scalar("select ddreqstatus from lib_ddrequest where ddreqid = :id", New SQLParam(":id", ddreqid)))
        Assert.NotEqual("", Scalar("select g.ddreqgrpcode from lib_ddrequest r join lib_ddrequestgroup g on r.ddreqgrpid = g.ddreqgrpid where r.ddreqid = :id", New SQLParam(":id", ddreqid)))
        Assert.Contains(Ctl(Of DataGridView)(form, "dgvRound").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colrddreqid").Value) = ddreqid)
        Raise(form, "tsbrPrint_Click", Nothing, EventArgs.Empty)
        Application.DoEvents()
        Assert.Empty(Session.Errors)
        For Each doc In Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).ToList : doc.Close() : Next
        Dim code = Scalar("select g.ddreqgrpcode from lib_ddrequest r join lib_ddrequestgroup g on r.ddreqgrpid = g.ddreqgrpid where r.ddreqid = :id", New SQLParam(":id", ddreqid))
        AskWithDialog(Of Global.Circulation.FrmCirDDSendResult)(Sub(f)
                                                                    Ctl(Of TextBox)(f, "txtGRPCODE").Text = code
                                                                    Raise(f, "btnGRPCODE_Click", Nothing, EventArgs.Empty)
                                                                    Dim items = Ctl(Of DataGridView)(f, "dgvDDGRPItem")
                                                                    items.CurrentCell = items.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                                                                    Raise(f, "btnIn_Click", Nothing, EventArgs.Empty)
                                                                    Raise(f, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                End Sub, "Yes", Sub() Raise(form, "tsbExamAdd_Click", Nothing, EventArgs.Empty))
        Assert.Equal("6", Scalar("select ddreqstatus from lib_ddrequest where ddreqid = :id", New SQLParam(":id", ddreqid)))
        form.Close()
    End Sub

    <Fact>
    Public Sub APointWithNoDeliveryTimesLeavesTheOtherPointsListed()
        db.Execute("insert into lib_ddlocation (ddlocationid, ddlocationname) values (9, 'No times')")
        Try
            Dim group As New DataTable
            group.Columns.Add("ddreqid") : group.Columns.Add("ddlocationid") : group.Columns.Add("SVTIMEVALUE")
            group.Rows.Add("1", "9", "") : group.Rows.Add("2", "1", "")
            Dim form As New Global.Circulation.FrmDDSelectTimesSend(group)
            Assert.Empty(Ask("OK", Sub() form.Refresh()))
            Assert.Equal(2, Ctl(Of DataGridView)(form, "dgvSenddate").Rows.Count)
            form.Dispose()
        Finally
            db.Execute("delete from lib_ddlocation where ddlocationid = 9")
        End Try
    End Sub

    <Fact>
    Public Sub OverduePatronsAreWarnedByLetterAndMail()
        Lend("6001-1", "1001", 12, -5)
        Dim form = Session.OpenFromMenu(menu, "mnuCirWarnOverdue")
        Ctl(Of TextBox)(form, "txtDays").Text = "3"
        Ctl(Of TextBox)(form, "txtPatroncode").Text = "P1001"
        Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty)
        Dim grid = Ctl(Of DataGridView)(form, "dgvOverdue")
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colBarcode").Value) = "CIR0001" AndAlso CInt(r.Cells("colDays").Value) = 5)
        Raise(form, "tsbPrint_Click", Nothing, EventArgs.Empty)
        Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single.Close()
        Assert.Contains(Ask("OK", Sub() Raise(form, "tsbSendmail_Click", Nothing, EventArgs.Empty)), Function(m) m.Contains("สำเร็จ 1"))
        Dim folder = LetterFolder("CIRWARNOVERDUE")
        Assert.Contains("PDF 1", Ask("OK", Sub() Raise(form, "tsbExportPDF_Click", Nothing, EventArgs.Empty)).Single)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "P1001.pdf")))
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("colCheck").Value = False
        Next
        Assert.Equal("กรุณาเลือกรายการ", Ask("OK", Sub() Raise(form, "tsbExportPDF_Click", Nothing, EventArgs.Empty)).Single)
        form.Close()
    End Sub

    ''' <summary>An empty folder of its own for the PDF letters, set as the screen's setting of that key.</summary>
    Private Shared Function LetterFolder(key As String) As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "cirletters-" & key)
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        SaveSetting("belsavik3_0", "cirsetting", key, folder)
        Return folder
    End Function

    <Fact>
    Public Sub PatronsWithLostItemsAreWarned()
        Dim cirid = Lend("6002-1", "1001", 30, -20)
        db.Execute("insert into lib_cirinformlost (lostid, cirid, informdate, informtime) values (lib_cirinformlost_seq.nextval, :c, :d, '100000')", New SQLParam(":c", cirid), New SQLParam(":d", Day(-2)))
        Dim form = Session.OpenFromMenu(menu, "mnuCirWarnLostItem")
        Ctl(Of TextBox)(form, "txtDays").Text = "1"
        Ctl(Of TextBox)(form, "txtPatroncode").Text = "P1001"
        Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Ctl(Of DataGridView)(form, "dgvLost").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colBarcode").Value) = "CIR0003")
        Raise(form, "tsbPrint_Click", Nothing, EventArgs.Empty)
        Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single.Close()
        Assert.Contains(Ask("OK", Sub() Raise(form, "tsbSendmail_Click", Nothing, EventArgs.Empty)), Function(m) m.Contains("สำเร็จ 1"))
        form.Close()
    End Sub

    <Fact>
    Public Sub PatronsWithUnpaidFinesAreWarned()
        Lend("6001-2", "1001", 10, -3)
        Dim ret = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("OK", Sub() Enter(ret, "txtbarcode", "CIR0002"))
        ret.Close()
        Dim form = Session.OpenFromMenu(menu, "mnuCirWarnRFine")
        Ctl(Of RadioButton)(form, "rbtViewAll").Checked = True
        Dim grid = Ctl(Of DataGridView)(form, "dgvrfine")
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("colrfineCheck").Value = (CStr(r.Cells("colPatronid").Value) = "1001")
        Next
        Ask("Yes", Sub() Raise(form, "tsbPrint_Click", Nothing, EventArgs.Empty))
        Application.OpenForms.OfType(Of Global.Circulation.FrmCirDoc).Single.Close()
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("colrfineCheck").Value = (CStr(r.Cells("colPatronid").Value) = "1001")
        Next
        Dim asked = AskWithDialog(Of Global.Circulation.FrmCirSendmail)(Sub(f) Raise(f, "btnSend_Click", Nothing, EventArgs.Empty), "Yes",
                                                                         Sub() Raise(form, "tsbSendmail_Click", Nothing, EventArgs.Empty))
        Assert.DoesNotContain(asked, Function(m) m.Contains("ไม่สำเร็จ"))
        Dim amount = Ctl(Of TextBox)(form, "txtdatediff")
        amount.Text = "10"
        Raise(form, "txtdatediff_KeyDown", amount, New KeyEventArgs(Keys.Enter))
        For Each r As DataGridViewRow In grid.Rows
            Assert.True(CDbl(r.Cells("ColSumfine").Value) > 10)
            r.Cells("colrfineCheck").Value = (CStr(r.Cells("colPatronid").Value) = "1001")
        Next
        Dim folder = LetterFolder("CIRWARNRFINE")
        Assert.Equal("บันทึกไฟล์เรียบร้อยแล้ว", Ask("OK", Sub() Raise(form, "tsbexportpdf_Click", Nothing, EventArgs.Empty)).Single)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "P1001.pdf")))
        form.Close()
    End Sub

    <Fact>
    Public Sub AMailSentWithoutASubjectStillNeedsItsBody()
        Dim form As New Global.Circulation.FrmCirSendmail With {.mailto = "p1001@example.org", .subject = "", .Body = "", .sender = "library@example.org"}
        form.Refresh()
        Assert.Contains("โปรดระบุเนื้อหา", Ask("Yes", Sub() Raise(form, "btnSend_Click", Nothing, EventArgs.Empty)))
        form.Dispose()
    End Sub

    ''' <summary>The seeded delivery request RD690001 (P1001 borrows CIR0007 and has CIR0008 copied, at a point) as the web catalogue sent it.</summary>
    Private Sub ResetDeliveryRequest()
        For Each itemid In {"6003-3", "6001-3"}
            Reset(itemid)
            db.Execute("update lib_item set itemstatusid = 27 where itemid = :itemid", New SQLParam(":itemid", itemid))
        Next
        db.Execute("update lib_nddrequest set rqcurrentprocess = 1, requeststatus = 1, paymentstatus = 0, shippingcost = 0, totalcost = 30, receivedcost = null, pointdelvdate = null, pointdelvtime = null where requestid = 1")
        db.Execute("update lib_nddreqitem set rdcurrentprocess = 1, rdstatus = 1, cirid = null, changeflag = null, itemid = case rditemid when 1 then '6003-3' else '6001-3' end where requestid = 1")
    End Sub

    Private Function RequestStep() As String
        Return Scalar("select rqcurrentprocess from lib_nddrequest where requestid = 1")
    End Function

    ''' <summary>Opens RD690001 from the request list and runs work on its screen.</summary>
    Private Function OnDeliveryRequest(list As Form, answer As String, work As Action(Of Global.Circulation.FrmCirRDRequestInfo)) As List(Of String)
        Dim grid = Ctl(Of DataGridView)(list, "dgvRequestList")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColReqcode").Value) = "RD690001")
        grid.CurrentCell = row.Cells("ColReqcode")
        Return AskWithDialog(Of Global.Circulation.FrmCirRDRequestInfo)(work, answer, Sub() Raise(list, "dgvRequestList_CellDoubleClick", grid, New DataGridViewCellEventArgs(2, row.Index)))
    End Function

    <Fact>
    Public Sub ADeliveryRequestIsAcceptedPaidLentSentAndReceivedAtItsPoint()
        ResetDeliveryRequest()
        Dim list = Session.OpenFromMenu(menu, "mnuRDreqlist")
        Raise(list, "tsbRefresh_Click", Nothing, EventArgs.Empty)
        OnDeliveryRequest(list, "Yes", Sub(f) Raise(f, "btnAccept_Click", Nothing, EventArgs.Empty))
        Assert.Equal("4", RequestStep())
        OnDeliveryRequest(list, "Yes", Sub(f)
                                           Raise(f, "btnPay_Click", Nothing, EventArgs.Empty)
                                           f.Close()
                                       End Sub)
        Assert.Equal("2", Scalar("select paymentstatus from lib_nddrequest where requestid = 1"))
        list.Close()
        Dim transit = Session.OpenFromMenu(menu, "mnuRDwaittransitpoint")
        Enter(transit, "txtrequestcode", "RD690001")
        AskWithDialog(Of Global.Circulation.FrmCirRDCheckout)(Sub(f)
                                                                  Dim box = Ctl(Of TextBox)(f, "txtBarcode")
                                                                  box.Text = "CIR0007"
                                                                  Raise(f, "txtBarcode_KeyUp", box, New KeyEventArgs(Keys.Enter))
                                                              End Sub, "OK", Sub() Enter(transit, "txtbarcode", "CIR0007"))
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid = '6003-3' and userid = 1001 and returndate is null"))
        Ask("OK", Sub()
                      Enter(transit, "txtbarcode", "CIR0007")
                      Enter(transit, "txtbarcode", "CIR0008")
                  End Sub)
        Assert.Equal("6", RequestStep())
        transit.Close()
        SaveSetting("belsavik3_0", "cirsetting", "currentrdpoint", "1")
        Dim receive = Session.OpenFromMenu(menu, "mnuRDwaitreceivepoint")
        Enter(receive, "txtrequestcode", "RD690001")
        Ask("OK", Sub()
                      Enter(receive, "txtbarcode", "CIR0007")
                      Enter(receive, "txtbarcode", "CIR0008")
                  End Sub)
        Assert.Equal("11", RequestStep())
        Assert.Equal("Received at the point", Scalar("select p.actdetail from lib_nddreqitem r join lib_nddprocess p on r.rdcurrentprocess = p.processid where r.rditemid = 1"))
        receive.Close()
        list = Session.OpenFromMenu(menu, "mnuRDreqlist")
        OnDeliveryRequest(list, "Yes", Sub(f) Raise(f, "btnUserReceived_Click", Nothing, EventArgs.Empty))
        Assert.Equal("7", RequestStep())
        list.Close()
        Dim shelf = Session.OpenFromMenu(menu, "mnuRDwaitonshelf")
        Assert.Contains(Ctl(Of DataGridView)(shelf, "dgvItemHold").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("colbarcode").Value) = "CIR0008")
        Ask("OK", Sub() Enter(shelf, "txtBarcode", "CIR0008"))
        Assert.Equal("0", Scalar("select count(*) from lib_cirwaitonshelf where itemid = '6001-3'"))
        shelf.Close()
    End Sub

    <Fact>
    Public Sub ARequestOpenedByItsCodeIsAccepted()
        ResetDeliveryRequest()
        Dim form = Session.OpenFromMenu(menu, "mnuNewRD")
        Assert.Contains(Ask("OK", Sub() Enter(form, "txtrequestcode", "RD699999")), Function(m) m.Contains("ไม่พบ Request code"))
        Enter(form, "txtrequestcode", "RD690001")
        Ask("OK", Sub() Raise(form, "btnAccept_Click", Nothing, EventArgs.Empty))
        Assert.Equal("4", RequestStep())
        Assert.True(Ctl(Of Button)(form, "btnCheckout").Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ARequestIsFoundByTheBarcodeOfItsCopy()
        ResetDeliveryRequest()
        Dim form = Session.OpenFromMenu(menu, "mnuNewRD")
        Assert.Empty(Ask("OK", Sub() Enter(form, "txtrequestcode", "CIR0008")))
        Assert.Equal("RD690001", Ctl(Of TextBox)(form, "txtrequestcode").Text)
        form.Close()
    End Sub

    ''' <summary>Raises the control's event as a key or mouse would, through its protected On... method.</summary>
    Private Shared Sub Fire(control As Control, onEvent As String, e As EventArgs)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, New Object() {e})
    End Sub

    <Fact>
    Public Sub EnterInTheTrackingBoxDropsTheDashesOfItsCode()
        ResetDeliveryRequest()
        Dim form = Session.OpenFromMenu(menu, "mnuNewRD")
        Enter(form, "txtrequestcode", "RD690001")
        Dim box = Ctl(Of TextBox)(form, "txttracking")
        box.Text = "EX-1234-TH"
        Fire(box, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal("EX1234TH", box.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ChangeCopyPutsThePickedCopyOnTheRightClickedRow()
        ResetDeliveryRequest()
        Reset("6001-1")
        Dim form = Session.OpenFromMenu(menu, "mnuNewRD")
        Enter(form, "txtrequestcode", "RD690001")
        Dim grid = Ctl(Of DataGridView)(form, "dgvReqItem")
        grid.CurrentCell = grid.Rows(0).Cells("colbarcode")
        Dim cell = grid.GetCellDisplayRectangle(grid.Columns("colBarcode").Index, 1, False)
        Fire(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, cell.X + 2, cell.Y + 2, 0))
        AskWithDialog(Of Global.Circulation.FrmCirItemCopy)(Sub(f) Raise(f, "dgvitemCopy_CellDoubleClick", Nothing, New DataGridViewCellEventArgs(0, 0)), "OK",
                                                            Sub() Raise(form, "cmdchangeunit_Click", Nothing, EventArgs.Empty))
        Assert.Equal("6003-3 6001-1", Scalar("select concat(max(case when rditemid = 1 then itemid end), ' ', max(case when rditemid = 2 then itemid end)) from lib_nddreqitem where requestid = 1"))
        form.Close()
    End Sub

    ''' <summary>Checks the item in on the check-in screen; returns the fine charged on the loan.</summary>
    Private Function FineOnCheckIn(barcode As String, cirid As String) As String
        Dim form = Session.OpenFromMenu(menu, "mnuCheckIN")
        Ask("OK", Sub() Enter(form, "txtbarcode", barcode))
        form.Close()
        Return Scalar("select nvl(sum(totalmoney), 0) from lib_cirtransac where cirid = :c", New SQLParam(":c", cirid))
    End Function

    <Fact>
    Public Sub ADailyFineStopsAtItsCap()
        Assert.Equal("100", FineOnCheckIn("CIR0002", Lend("6001-2", "1002", 50, -40)))
        Assert.Equal("0", FineOnCheckIn("CIR0002", Lend("6001-2", "1002", 5, 0)))
    End Sub

    <Fact>
    Public Sub AnHourlyLoanIsFinedForEachHourBegun()
        Dim cirid = Lend("6002-2", "1001", 0, 0)
        Dim due = Date.Now.AddMinutes(-90)
        Dim th As New Globalization.CultureInfo("th-TH")
        db.Execute("update lib_circulation set periodtype = '1', duedate = :d, duetime = :t, checkoutdate = :d2, checkouttime = :t2 where cirid = :c",
                   New SQLParam(":d", due.ToString("yyyyMMdd", th)), New SQLParam(":t", due.ToString("HHmmss")),
                   New SQLParam(":d2", due.AddHours(-3).ToString("yyyyMMdd", th)), New SQLParam(":t2", due.AddHours(-3).ToString("HHmmss")), New SQLParam(":c", cirid))
        Assert.Equal("10", FineOnCheckIn("CIR0004", cirid))
    End Sub

    <Fact>
    Public Sub RenewalStopsAtTheRenewLimit()
        Lend("6001-1", "1001", 7, 0)
        db.Execute("update lib_circulation set renew = 2 where itemid = '6001-1' and returndate is null")
        Assert.Contains(RenewOnScreen("P1001", "CIR0001"), Function(m) m.Contains("ยืมต่อเกิน 2 ครั้ง"))
        Assert.Equal(Day(0), Scalar("select duedate from lib_circulation where itemid = '6001-1' and returndate is null"))
    End Sub

    <Fact>
    Public Sub AnExpiredPatronBorrowsNothing()
        Reset("6001-1")
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Dim asked = Ask("No", Sub()
                                  Enter(form, "txtPatroncode", "P1003")
                                  Enter(form, "txtBarcode", "CIR0001")
                              End Sub)
        Assert.Contains(asked, Function(m) m.Contains("หมดอายุ"))
        Assert.Equal("0", Scalar("select count(*) from lib_circulation where itemid = '6001-1' and returndate is null"))
        form.Close()
    End Sub

    <Fact>
    Public Sub HoldsQueueInOrderAndMoveUpWhenOneIsCancelled()
        Lend("6001-1", "1003", 3, 4)
        Dim form = Session.OpenFromMenu(menu, "mnuHold")
        For Each patron In {"P1001", "P1002"}
            Ask("Yes", Sub()
                           Enter(form, "txtPatroncode", patron)
                           Enter(form, "txtBarcode", "CIR0001")
                       End Sub)
        Next
        form.Close()
        Assert.Equal("1 2", Scalar("select concat(max(case when userid = 1001 then queueno end), ' ', max(case when userid = 1002 then queueno end)) from lib_ciritemhold where itemid = '6001-1' and holdstatus = 0"))
        Dim search = Session.OpenFromMenu(menu, "mnuSearchHold")
        Enter(search, "txtSearch", "P1001")
        Ctl(Of DataGridView)(search, "dgvHold").Rows(0).Cells("colCheck").Value = True
        Ask("Yes", Sub() Raise(search, "tsbCancel_Click", Nothing, EventArgs.Empty))
        search.Close()
        Assert.Equal("1", Scalar("select queueno from lib_ciritemhold where itemid = '6001-1' and userid = 1002 and holdstatus = 0"))
    End Sub

    <Fact>
    Public Sub TheDueDateIsMovedWithAReason()
        Dim cirid = Lend("6001-1", "1001", 2, 5)
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Ask("OK", Sub() Enter(form, "txtPatroncode", "P1001"))
        Dim row = Ctl(Of DataGridView)(form, "dgvBorrow").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColBorrowBarcode").Value) = "CIR0001")
        row.Cells("colBorrowCheck").Value = True
        AskWithDialog(Of Global.Circulation.FrmCirChangeDuedate)(Sub(f)
                                                                     Ctl(Of MonthCalendar)(f, "MonthCalendar1").SelectionStart = Date.Today.AddDays(10)
                                                                     Ctl(Of TextBox)(f, "txtnote").Text = "เดินทางไปต่างจังหวัด"
                                                                     Raise(f, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                 End Sub, "Yes", Sub() Raise(form, "tsbEditDuedate_Click", Nothing, EventArgs.Empty))
        Assert.Equal(Day(10), Scalar("select duedate from lib_circulation where cirid = :c", New SQLParam(":c", cirid)))
        form.Close()
    End Sub
End Class
