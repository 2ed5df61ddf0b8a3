Imports BelsaVik.Database

''' <summary>
''' The acquisition jobs, each opened from its menu node as the shell's drop-down does, on the
''' suggestions, vendors and budgets of db/seed/acquisition.sql.
''' </summary>
Public Class AcqJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Global.Acquisition.FrmMenu

    Public Sub New()
        Session.SignIn()
        BelsaVik.PublicVar.MainForm.WindowState = FormWindowState.Normal
        BelsaVik.PublicVar.MainForm.Bounds = New Drawing.Rectangle(0, 0, 1360, 760)
        menu = New Global.Acquisition.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>The screen's own field of that name (a designer control or a page).</summary>
    Private Shared Function Field(Of T)(owner As Object, name As String) As T
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim type = owner.GetType
        Do While type IsNot Nothing
            Dim p = type.GetProperty(name, flags Or Reflection.BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
            Dim f = type.GetField(name, flags Or Reflection.BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        Loop
        Throw New MissingMemberException(owner.GetType.Name, name)
    End Function

    ''' <summary>
    ''' Runs action as the officer would click through it: each message box is answered with the
    ''' button answer, each other dialog that opens is handed to handlers(its type name) (closed
    ''' with OK when none is given). Returns the messages and dialog names seen. The answers are
    ''' posted (BeginInvoke), so a dialog opened by an answer is seen too. A message holding the
    ''' text no is answered No.
    ''' </summary>
    Private Shared Function Run(answer As String, action As Action, Optional handlers As Dictionary(Of String, Action(Of Form)) = Nothing, Optional no As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f Is BelsaVik.PublicVar.MainForm OrElse Not f.Visible OrElse Not f.Modal OrElse done.Contains(f) Then Continue For
                                   done.Add(f)
                                   Dim dialog = f
                                   If f.GetType.FullName.Contains("MessageBox") Then
                                       Dim text = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       seen.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                       Dim reply = If(no IsNot Nothing AndAlso seen.Last.Contains(no), "No", answer)
                                       Dim buttons = f.Controls.OfType(Of Button).ToList
                                       Dim b = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = reply), buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "OK"))
                                       f.BeginInvoke(New Action(Sub() If b IsNot Nothing Then b.PerformClick() Else dialog.Close()))
                                   Else
                                       seen.Add(f.GetType.Name)
                                       Dim handle As Action(Of Form) = Nothing
                                       If handlers Is Nothing OrElse Not handlers.TryGetValue(f.GetType.Name, handle) Then handle = Sub(x) x.DialogResult = DialogResult.OK
                                       f.BeginInvoke(New Action(Sub() handle(dialog)))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Makes the grid row whose column holds value the current row.</summary>
    Private Shared Sub Choose(grid As DataGridView, column As String, value As String)
        ' A bound grid may hold the field in its rows without showing it as a column.
        Dim valueOf = Function(r As DataGridViewRow) If(grid.Columns.Contains(column), CStr(r.Cells(column).Value), Convert.ToString(DirectCast(r.DataBoundItem, DataRowView)(column)))
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) valueOf(r) = value)
        grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub


    ''' <summary>Opens the node's screen; fails on any message it shows while opening.</summary>
    Private Function Open(node As String) As Form
        Dim form As Form = Nothing
        Dim asked = Session.Answering("OK", Sub() form = Session.OpenFromMenu(menu, node))
        Assert.True(asked.Count = 0, node & ": " & String.Join(" | ", asked))
        Return form
    End Function

    ''' <summary>Ticks the grid rows whose column holds one of the values.</summary>
    Private Shared Sub Tick(grid As DataGridView, column As String, ParamArray values() As String)
        For Each r As DataGridViewRow In grid.Rows
            If values.Contains(CStr(r.Cells(column).Value)) Then r.Cells(0).Value = True
        Next
    End Sub

    ''' <summary>Sends suggestion sgid to acquisition as A10 does; returns its title's acqbibid.</summary>
    Private Function SendSuggestion(sgid As String) As String
        Dim form = Open("suggestion")
        ' 50 suggestions a page, so sgid is on the first however many the tests added.
        Field(Of ToolStripComboBox)(form, "cmbListNum").SelectedIndex = 2
        Tick(Field(Of DataGridView)(form, "dgvSuggestion"), "ColSGID", sgid)
        Session.Answering("Yes", Sub() Session.Raise(form, "BtnACQ_Click", Nothing, EventArgs.Empty))
        form.Close()
        Return Scalar("select max(acqbibid) from lib_acqitem where origin = 'SG' and originid = :sgid", New SQLParam(":sgid", sgid))
    End Function

    ''' <summary>Selects a title for ordering (A11, Create purchase order); returns the messages.</summary>
    Private Function SelectForOrder(acqbibid As String) As List(Of String)
        Dim form = Open("selectacq")
        Tick(Field(Of DataGridView)(form, "dgvSuggestion"), "ColACQBIBID", acqbibid)
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(form, "btnCreatePO_Click", Nothing, EventArgs.Empty))
        form.Close()
        Return asked
    End Function

    ''' <summary>
    ''' Takes suggestion sgid through A10 and A11 to an approved purchase order from vendor 1 (A12:
    ''' approval document, approval, order); returns its title's acqbibid.
    ''' </summary>
    Private Function OrderTitle(sgid As String) As String
        Dim acqbibid = SendSuggestion(sgid)
        SelectForOrder(acqbibid)
        Dim form = Open("waitorder")
        ' Approval document for the title's budget unit.
        Dim apv = Field(Of UserControl)(form, "ucAPVResource")
        Choose(Field(Of DataGridView)(apv, "dgvList"), "upid", Scalar("select max(upid) from lib_acqitem where acqbibid = :b", New SQLParam(":b", acqbibid)))
        Dim asked = Run("Yes", Sub() Session.Raise(apv, "CreateDocument", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 302 and vdid = 2", New SQLParam(":b", acqbibid)) <> "0", String.Join(" | ", asked))
        Assert.Contains("FrmShowDocument", asked)
        ' Approval: the approver approves every title of the document.
        Dim tabs = Field(Of TabControl)(form, "tabApprove")
        tabs.SelectedIndex = 1
        asked = Run("OK", Sub() Session.Raise(form, "tabApprove_SelectedIndexChanged", tabs, EventArgs.Empty))
        Assert.True(asked.Count = 0, String.Join(" | ", asked))
        Dim doc = Field(Of UserControl)(form, "ucAPVDoc")
        Dim approve = New Dictionary(Of String, Action(Of Form)) From {{"FrmApprove", Sub(d) Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)}}
        asked = Run("Yes", Sub() Session.Raise(doc, "Approve", Nothing, EventArgs.Empty), approve)
        Assert.True(Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 304", New SQLParam(":b", acqbibid)) <> "0", String.Join(" | ", asked))
        ' Purchase order: the vendor's approved titles on one order, printed.
        Dim sel = Field(Of TabControl)(form, "tabSelect")
        asked = Run("OK", Sub() sel.SelectedIndex = 2)
        Assert.True(asked.Count = 0, String.Join(" | ", asked))
        Dim po = Field(Of UserControl)(form, "ucPO")
        Dim vendors = Field(Of DataGridView)(po, "dgvPO")
        ' Create PO gave the copies their title's publisher (2) as the vendor the order goes to.
        Choose(vendors, "Colvdid1", "2")
        Session.Raise(po, "dgvPO_SelectionChanged", vendors, EventArgs.Empty)
        asked = Run("Yes", Sub() Session.Raise(po, "btnCreatePO_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 601", New SQLParam(":b", acqbibid)) <> "0", String.Join(" | ", asked))
        form.Close()
        Return acqbibid
    End Function

    ''' <summary>The amounts the budget-cut dialogs showed after each receipt.</summary>
    Private ReadOnly cuts As New List(Of String)

    ''' <summary>Receives the ordered copies of the title (all, or copies) on one receipt, picked by vendor 2 or by order (A14), on the receipt screen given or a new one (on its page, the first by default); returns the messages.</summary>
    Private Function ReceiveTitle(acqbibid As String, receiptNo As String, Optional copies As String = Nothing, Optional orderid As String = Nothing, Optional screen As Form = Nothing, Optional page As String = "recp1") As List(Of String)
        Dim form = If(screen, Open("receipt"))
        Dim recp = Field(Of UserControl)(form, page)
        Dim grid = Field(Of DataGridView)(recp, "DgvReceipt")
        Dim asked = Run("OK", Sub() Session.Raise(recp, "btnAdd_Click", Nothing, EventArgs.Empty))
        ' The vendor's (or the order's) ordered copies.
        Dim pick = If(orderid Is Nothing, "cmbVendor", "cmbPO")
        Global.Acquisition.ComboValue.SelectValue(Field(Of ComboBox)(recp, pick), If(orderid, "2"))
        asked.AddRange(Run("OK", Sub() Session.Raise(recp, pick & "_SelectionChangeCommitted", Nothing, EventArgs.Empty)))
        Tick(grid, "Colacqbibid", acqbibid)
        If copies IsNot Nothing Then grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Colacqbibid").Value) = acqbibid).Cells("ColrecpQty").Value = copies
        asked.AddRange(Run("OK", Sub() Session.Raise(recp, "btnAdd_Click", Nothing, EventArgs.Empty)))
        Field(Of TextBox)(recp, "txtReceiptNo").Text = receiptNo
        Field(Of TextBox)(recp, "txtINVCode").Text = "INV-" & receiptNo
        ' A delivery cost of 50 on the receipt, shared over the copies received.
        Dim extra = New Dictionary(Of String, Action(Of Form)) From {{"DlgAddReceipt", Sub(d)
                                                                                          Field(Of TextBox)(d, "txtTotalMoney").Text = "50"
                                                                                          Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                      End Sub},
                                                          {"DlgBudgetDetailForCut", Sub(d)
                                                                                        cuts.Add(CStr(Field(Of DataGridView)(d, "dgvBudget").Rows(0).Cells(2).Value))
                                                                                        d.DialogResult = DialogResult.OK
                                                                                    End Sub}}
        asked.AddRange(Run("Yes", Sub() Session.Raise(recp, "btnAdd_Click", Nothing, EventArgs.Empty), extra))
        If screen Is Nothing Then form.Close()
        Return asked
    End Function

    <Fact>
    Public Sub A01_DashboardCountsTheWaitingTasksAndOpensTheirScreens()
        Dim dash = DirectCast(Open("dashboard"), BelsaVik.ItfDash)
        Dim tasks = dash.getTaskList
        ' The suggestions waiting for consideration, which the suggestion screen lists.
        Assert.Equal(Scalar("select count(*) from lib_acqsuggestion where sgstatus = 1"), tasks(0).Amount)
        Session.Answering("OK", Sub() dash.CallForm(4))
        Assert.Equal("FrmQuotation", BelsaVik.PublicVar.MainForm.ActiveMdiChild.GetType.Name)
        BelsaVik.PublicVar.MainForm.ActiveMdiChild.Close()
    End Sub

    <Fact>
    Public Sub A02_OfficerGrantedEveryBudgetUnit()
        Dim form = Open("SetUnitRole")
        Assert.Equal("1", CStr(Field(Of DataGridView)(form, "dgvParthon").CurrentRow.Cells("ColParID").Value))
        ' The unit the seed grants him shows ticked (as a Boolean, which Mono draws), the other not.
        Dim ticks = Field(Of DataGridView)(form, "dgvBudgetUnit").Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells("ColUnitID").Value), Function(r) r.Cells("ColckUnit").Value)
        Assert.Equal(True, ticks("1"))
        Assert.Equal(False, ticks("2"))
        Field(Of CheckBox)(form, "cbAll").Checked = True
        Dim asked = Run("Yes", Sub() Session.Raise(form, "btSave_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqrecunitrole where officerid = 1") = "2", String.Join(" | ", asked))
        form.Close()
    End Sub

    <Fact>
    Public Sub A21_OverdueOrderClaimedFromItsVendor()
        Dim acqbibid = OrderTitle("9")
        Dim orderid = Scalar("select max(o.orderid) from lib_acqorderitem o join lib_acqitem i on o.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid))
        ' Two months on: the order is past the claim policy's 30 days.
        db.Execute("update lib_acqorder set orderdate = '25690901' where orderid = :o", New SQLParam(":o", orderid))
        Dim form = Open("claim")
        Dim claims = Field(Of UserControl)(form, "ucResource")
        Choose(Field(Of DataGridView)(claims, "dgvList"), "orderid", orderid)
        Dim editable = False
        Dim tickAll = New Dictionary(Of String, Action(Of Form)) From {{"FrmCreateClaimDoc", Sub(d)
                                                                                               ' Nothing ticked, nothing is claimed; the tick box takes a click.
                                                                                               Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                               editable = Not Field(Of DataGridView)(d, "dgvSuggestion").Rows(0).Cells(0).ReadOnly
                                                                                               For Each r As DataGridViewRow In Field(Of DataGridView)(d, "dgvSuggestion").Rows
                                                                                                   r.Cells(0).Value = True
                                                                                               Next
                                                                                               Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                               If d.Visible Then d.Close()
                                                                                           End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(claims, "CreateClaim", Nothing, EventArgs.Empty), tickAll)
        Assert.True(Scalar("select count(*) from lib_acqclaimitem c join lib_acqitem i on c.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid)) = "2", String.Join(" | ", asked))
        Assert.True(editable AndAlso asked.Where(Function(m) m = "ยืนยันการออกใบทวงหรือไม่").Count = 1, String.Join(" | ", asked))
        Dim listed = Function(page As UserControl) Field(Of DataGridView)(page, "dgvList").Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(DirectCast(r.DataBoundItem, DataRowView)("orderid"))).ToList
        ' Claimed, the order leaves the overdue list.
        Assert.DoesNotContain(orderid, listed(claims))
        form.Close()
        ' Unclaimed again, its copies received, the order leaves the overdue list too.
        db.Execute("update lib_acqorder set claimflag = null where orderid = :o", New SQLParam(":o", orderid))
        ReceiveTitle(acqbibid, "RC006")
        form = Open("claim")
        Assert.DoesNotContain(orderid, listed(Field(Of UserControl)(form, "ucResource")))
        form.Close()
    End Sub

    <Fact>
    Public Sub A22_BudgetSummaryTotalsTheUnitsAndPrints()
        Dim form = Open("budgetreport")
        Dim page = Field(Of UserControl)(form, "objUcBudget")
        Dim grid = Field(Of DataGridView)(page, "dgvList")
        Dim last = grid.Rows(grid.Rows.Count - 1)
        Assert.Equal(CDec(Scalar("select sum(amount) from lib_acqunitpolicy")), CDec(DirectCast(last.DataBoundItem, DataRowView)("Colamount")))
        Dim asked = Run("OK", Sub() Session.Raise(page, "PrintReport", Nothing, EventArgs.Empty))
        Assert.Equal({"FrmBudgetDoc"}, asked)
        form.Close()
    End Sub

    <Fact>
    Public Sub A22_ATransferGivenIsNoSpending()
        Dim used = Function()
                       Dim form = Open("budgetreport")
                       Field(Of TabControl)(form, "TabControl1").SelectedIndex = 1
                       Dim grid = Field(Of DataGridView)(Field(Of UserControl)(form, "objUcUseBudget"), "dgvList")
                       Dim sci = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColCode").Value) = "SCI")
                       Dim u = CDec(DirectCast(sci.DataBoundItem, DataRowView)("Coluse"))
                       form.Close()
                       Return u
                   End Function
        Dim before = used()
        ' The giving unit as the transfer dialogs leave it: its balance and its transfer total moved.
        db.Execute("update lib_acqunitpolicy set balance = balance - 1000, transfermoney = nvl(transfermoney, 0) + 1000 where upid = 2")
        Try
            Assert.Equal(before, used())
        Finally
            db.Execute("update lib_acqunitpolicy set balance = balance + 1000, transfermoney = transfermoney - 1000 where upid = 2")
        End Try
    End Sub

    <Fact>
    Public Sub A23_VendorStatisticsCountTheReceivedCopies()
        ' Three copies ordered, one received: one copy is charged, each copy counts once.
        db.Execute("update lib_acqsuggestion set sgquantity = 3 where sgid = 6")
        Dim acqbibid = OrderTitle("6")
        ReceiveTitle(acqbibid, "RC003", "1")
        Assert.Equal("1", Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 602", New SQLParam(":b", acqbibid)))
        Dim form = Open("vendorreport")
        Dim asked = Run("OK", Sub() Session.Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty))
        Dim grid = Field(Of DataGridView)(form, "dgvSuggestion")
        ' The title was ordered from its publisher, vendor 2.
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColVDNAME").Value) = "สำนักพิมพ์มหาวิทยาลัย" AndAlso CStr(r.Cells("ColAcqType").Value) = "สั่งซื้อ")
        Dim examined = "select count(*) from lib_acqexamine e join lib_acqitem i on e.acqitemid = i.acqitemid where i.vdid = 2 and i.acqtypeid = 4 and i.locationid = " & BelsaVik.Library.LibConfig.LocationID
        Assert.Equal(Scalar(examined), CStr(row.Cells("ColQty").Value))
        Assert.Equal(Scalar(examined & " and e.status = 0"), CStr(row.Cells("ColNoRecpQty").Value))
        form.Close()
    End Sub

    <Fact>
    Public Sub A23_VendorStatisticsCountATitleOfTwoPricesOnce()
        ' One title of vendor 1: a copy received and a copy not at 100, a copy not received at 150.
        Dim loc = BelsaVik.Library.LibConfig.LocationID
        db.Execute("insert into lib_acqbib (acqbibid, title) values (995, 'Two prices')")
        db.Execute("insert into lib_acqitem (acqitemid, acqbibid, acqtypeid, processid, vdid, upid, locationid) values (995, 995, 4, 602, 1, 1, " & loc & "), (996, 995, 4, 603, 1, 1, " & loc & "), (997, 995, 4, 603, 1, 1, " & loc & ")")
        db.Execute("insert into lib_acqexamine (acqitemid, status, price) values (995, 1, 100), (996, 0, 100), (997, 0, 150)")
        Try
            Dim form = Open("vendorreport")
            Run("OK", Sub() Session.Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty))
            Dim row = Field(Of DataGridView)(form, "dgvSuggestion").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColVDNAME").Value) = "บริษัท ศูนย์หนังสือ จำกัด" AndAlso CStr(r.Cells("ColAcqType").Value) = "สั่งซื้อ")
            Dim examined = " from lib_acqexamine e join lib_acqitem i on e.acqitemid = i.acqitemid where i.vdid = 1 and i.acqtypeid = 4 and i.locationid = " & loc
            ' Each copy counts once, at its own price.
            Assert.Equal(Scalar("select count(*)" & examined), CStr(row.Cells("ColQty").Value))
            Assert.Equal(Scalar("select count(*)" & examined & " and e.status = 0"), CStr(row.Cells("ColNoRecpQty").Value))
            Assert.Equal(CDbl(Scalar("select sum(e.price)" & examined)).ToString("#,##0.00"), CStr(row.Cells("ColAmount").Value))
            form.Close()
        Finally
            db.Execute("delete from lib_acqexamine where acqitemid in (995, 996, 997)")
            db.Execute("delete from lib_acqitem where acqbibid = 995")
            db.Execute("delete from lib_acqbib where acqbibid = 995")
        End Try
    End Sub

    <Fact>
    Public Sub A24_SuggestionHistoryShowsEachSuggestionsStep()
        SendSuggestion("3")
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmSuggestionHistory", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        Dim history = Field(Of DataGridView)(Field(Of TabControl)(form, "tabs").TabPages(0).Controls(0), "dgvList")
        Dim row = history.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("sgtitle").Value) = "ประวัติศาสตร์การพิมพ์ไทย")
        Assert.Equal(Scalar("select nvl(pcsdetailthai, pcsdetaileng) from lib_acqprocessstatus where pcsid = 2"), CStr(row.Cells("pcsdetail").Value))
        form.Close()
    End Sub

    <Fact>
    Public Sub A25_JournalSubscriptionRecordedAfterItsIssnIsAskedFor()
        Dim form = Open("srlMember")
        Dim tabs = Field(Of TabControl)(form, "TabControl1")
        Run("OK", Sub() tabs.SelectedIndex = 1)
        Dim page = Field(Of UserControl)(form, "objMnMember")
        Dim fill = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmAddSrlItem", Sub(d)
                                  Field(Of TextBox)(d, "txtBookTitle").Text = "วารสารการจัดการสารสนเทศ"
                                  Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                  Field(Of TextBox)(d, "txtISBN").Text = "0125-1234"
                                  Field(Of TextBox)(d, "txtPrice").Text = "1200"
                                  Field(Of TextBox)(d, "txtNetprice").Text = "1000"
                                  Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                  Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                  If d.Visible Then d.Close()
                              End Sub},
            {"DlgSelectBudget2", Sub(d)
                                     Dim g = Field(Of DataGridView)(d, "tgvBudget")
                                     g.CurrentCell = g.Rows(0).Cells(0)
                                     Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                 End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(page, "tsbNew_Click", Nothing, EventArgs.Empty), fill)
        Assert.Contains("โปรดระบุ ISSN", asked)
        Assert.True(Scalar("select count(*) from lib_acqitem i join lib_acqbib b on i.acqbibid = b.acqbibid where b.title = 'วารสารการจัดการสารสนเทศ'") <> "0", String.Join(" | ", asked))
        ' Its registration is a first one, as the renewal list asks (it was left empty, so it never came due).
        Assert.Equal("1", Scalar("select r.isfirstregis from lib_acqsrlregister r join lib_acqbib b on r.acqbibid = b.acqbibid where b.title = 'วารสารการจัดการสารสนเทศ'"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A25_SubscriptionLetterPrintedSendsTheSerialToItsMembership()
        ' The seeded journal waits for its letter (900), paid in cash, while the subscriptions page loads its rows.
        db.Execute("update lib_acqitem set processid = 900 where acqitemid = 900")
        ' Its vendor chosen at registration is vendor 4 (the title's publisher is vendor 2).
        db.Execute("update lib_acqsrlregister set paytypeid = 0, vdid = 4, paydate = '25700105', paydetail = 'cash' where regid = 900")
        ' A second journal (990) waits beside it: one letter for both.
        For Each t In {"lib_acqbib", "lib_acqitem", "lib_acqsrlregister"}
            db.Execute("create table t25 as select * from " & t & " where acqbibid = 900")
            db.Execute("update t25 set acqbibid = 990" & If(t = "lib_acqbib", "", ", acqitemid = 990") & If(t = "lib_acqsrlregister", ", regid = 990", ""))
            db.Execute("insert into " & t & " select * from t25")
            db.Execute("drop table t25")
        Next
        Try
            Dim form = Open("srlMember")
            Dim page = Field(Of UserControl)(form, "objMnRegister")
            Tick(Field(Of DataGridView)(page, "dgvSuggestion"), "ColACQBIBID", "900", "990")
            Dim rows As DataTable = Nothing, envelope As DataRow = Nothing
            Dim letter = New Dictionary(Of String, Action(Of Form)) From {{"FrmShowDocument", Sub(d)
                                                                                             rows = Field(Of Object)(d, "ReportViewer1").LocalReport.DataSources(0).Value
                                                                                             envelope = Field(Of Object)(d, "ReportViewer2").LocalReport.DataSources(0).Value.Rows(0)
                                                                                             d.DialogResult = DialogResult.OK
                                                                                         End Sub}}
            Dim asked = Run("OK", Sub() Session.Raise(page, "tsbPrint_Click", Nothing, EventArgs.Empty), letter)
            Assert.Equal(2, rows.Rows.Count)
            ' The letter and its envelope go to the registration's vendor.
            Assert.All(rows.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("บริษัท ฐานข้อมูลวิชาการ จำกัด", CStr(r("vdname"))))
            ' Every column of the letter is filled (pay type, frequency, title id, pay date and number were empty).
            Assert.All(rows.Columns.Cast(Of DataColumn), Sub(c) Assert.True(rows.Rows.Cast(Of DataRow).All(Function(r) Convert.ToString(r(c)) <> ""), c.ColumnName))
            Assert.Equal("เรียน คุณปรีชา ข้อมูล|88 ถนนสีลม เขตบางรัก|10500", CStr(envelope("docto")) & "|" & CStr(envelope("addrto")).Split({vbCrLf}, StringSplitOptions.None)(0) & "|" & CStr(envelope("postcodeto")))
            Assert.True(Scalar("select count(*) from lib_acqitem where acqitemid in (900, 990) and processid = 901") = "2", String.Join(" | ", asked))
            form.Close()
        Finally
            For Each t In {"lib_acqsrlregister", "lib_acqitem", "lib_acqbib"}
                db.Execute("delete from " & t & " where acqbibid = 990")
            Next
            db.Execute("update lib_acqitem set processid = 902 where acqitemid = 900")
            db.Execute("update lib_acqsrlregister set paytypeid = null, vdid = 2, paydate = null, paydetail = null where regid = 900")
        End Try
    End Sub

    <Fact>
    Public Sub A25_TwoSerialsMemberedInTurnOnOneScreenEachOnItsOwnSerialChargedOnce()
        ' The seeded journal (900) and a copy of it (990) wait for their membership (901).
        For Each t In {"lib_acqbib", "lib_acqitem", "lib_acqsrlregister"}
            db.Execute("create table t25 as select * from " & t & " where acqbibid = 900")
            db.Execute("update t25 set acqbibid = 990" & If(t = "lib_acqbib", "", ", acqitemid = 990") & If(t = "lib_acqsrlregister", ", regid = 990", ""))
            db.Execute("insert into " & t & " select * from t25")
            db.Execute("drop table t25")
        Next
        db.Execute("update lib_acqitem set processid = 901 where acqitemid in (900, 990)")
        Dim balance = Scalar("select balance || ',' || balancetemp from lib_acqunitpolicy where upid = 1").Split(","c)
        Try
            Dim form = Open("srlMember")
            Run("OK", Sub() Field(Of TabControl)(form, "TabControl1").SelectedIndex = 1)
            Dim page = Field(Of UserControl)(form, "objMnMember")
            Dim grid = Field(Of DataGridView)(page, "dgvSuggestion")
            ' Each in turn, without reopening: its row clicked (and so ticked), its numbers typed, saved.
            For Each id In {"990", "900"}
                ' A click on the row already current selects nothing anew (the list reloaded after the first save holds 900 alone).
                If CStr(grid.CurrentRow.Cells("ColACQBIBID").Value) <> id Then Choose(grid, "ColACQBIBID", id)
                Session.Raise(page, "dgvSuggestion_Click", grid, EventArgs.Empty)
                Field(Of TextBox)(page, "txtMemberNo").Text = "M2570-T25-" & id
                Field(Of TextBox)(page, "txtInvoiceNo").Text = "INV-T25-" & id
                Dim asked = Run("Yes", Sub() Session.Raise(page, "tsbSaveMember_Click", Nothing, EventArgs.Empty), no:="Marc Holding")
                Dim member = New SQLParam(":m", "M2570-T25-" & id)
                Assert.True(Scalar("select count(*) from lib_acqsrlsubscription where memberno = :m and regid = :id", member, New SQLParam(":id", id)) = "1", String.Join(" | ", asked))
                Assert.Equal(id & "|1", Scalar("select max(acqitemid) || '|' || count(*) from lib_acqtransaction where tstypeid = 10 and acqtstdocno = :m", member))
            Next
            form.Close()
        Finally
            db.Execute("delete from lib_acqtransaction where acqtstdocno like 'M2570-T25-%'")
            db.Execute("delete from lib_acqsrlsubscription where memberno like 'M2570-T25-%'")
            For Each t In {"lib_acqsrlregister", "lib_acqitem", "lib_acqbib"}
                db.Execute("delete from " & t & " where acqbibid = 990")
            Next
            db.Execute("update lib_acqitem set processid = 902 where acqitemid = 900")
            db.Execute("update lib_acqunitpolicy set balance = :b, balancetemp = :t where upid = 1", New SQLParam(":b", balance(0)), New SQLParam(":t", balance(1)))
        End Try
    End Sub

    <Fact>
    Public Sub A25_JournalWithoutAVendorShowsItsDetailWithoutAnError()
        ' The seeded journal waits for its membership (901) with no vendor on its copy.
        db.Execute("update lib_acqitem set processid = 901, vdid = null where acqitemid = 900")
        Try
            Dim form = Open("srlMember")
            Dim asked = Run("OK", Sub() Field(Of TabControl)(form, "TabControl1").SelectedIndex = 1)
            Dim page = Field(Of UserControl)(form, "objMnMember")
            Assert.Empty(asked)
            Assert.Equal("900", CStr(Field(Of DataGridView)(page, "dgvSuggestion").CurrentRow.Cells("ColACQBIBID").Value))
            form.Close()
        Finally
            db.Execute("update lib_acqitem set processid = 902, vdid = 2 where acqitemid = 900")
        End Try
    End Sub

    <Fact>
    Public Sub A03_KeywordFindsTheSuggestionAndTheCatalogueRecord()
        Dim form = Open("ResourceRecord")
        Dim asked = Session.Answering("OK", Sub() Session.Raise(form, "btSearch_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"โปรดระบุคำค้น"}, asked)
        Session.Find(Of TextBox)(form, "tbxKeyword").Text = "ประวัติศาสตร์การพิมพ์"
        Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(form, "cbbLocation"), 1)
        asked = Session.Answering("OK", Sub() Session.Raise(form, "btSearch_Click", Nothing, EventArgs.Empty))
        Assert.True(Session.Find(Of DataGridView)(form, "dgvDb").Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("ColDbBIBID").Value) = "b00000100"), String.Join(" | ", asked) & Session.Find(Of DataGridView)(form, "dgvDb").Rows.Count)
        Assert.Equal(1, Session.Find(Of DataGridView)(form, "dgvWeb").Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub A05_BudgetTransactionsListedAndSearchAsksForTheUnit()
        Dim form = Open("ACQTRANSAC")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvTransac")
        Assert.Equal(CInt(Scalar("select count(*) from lib_acqrectransac")), grid.Rows.Count)
        Dim asked = Session.Answering("OK", Sub() Session.Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty))
        Assert.Contains("กรุณากำหนด BudgetUnit", asked)
        form.Close()
    End Sub

    <Fact>
    Public Sub A07_NewBudgetSavedOnceAndItsCodeRefusedTwice()
        Dim form = Open("SetBudgetPolicy")
        Dim fill = New Dictionary(Of String, Action(Of Form)) From {{"DlgManageBudget", Sub(d)
                                                                                         Session.Find(Of TextBox)(d, "tbxBCODE").Text = "FY2571"
                                                                                         Session.Find(Of TextBox)(d, "tbxBNAME").Text = "งบประมาณประจำปี 2571"
                                                                                         Session.Raise(d, "BtSave_Click", Nothing, EventArgs.Empty)
                                                                                         If d.Visible Then d.Close()
                                                                                     End Sub}}
        Run("OK", Sub() Session.Raise(form, "SBaddBudget_Click", Nothing, EventArgs.Empty), fill)
        Assert.Equal("1", Scalar("select count(*) from lib_acqrecbudget where budgetcode = 'FY2571' and status = 1"))
        Dim asked = Run("OK", Sub() Session.Raise(form, "SBaddBudget_Click", Nothing, EventArgs.Empty), fill)
        Assert.Contains("The same BudgetName Or BudgetCode in the system.", asked)
        Assert.Equal("1", Scalar("select count(*) from lib_acqrecbudget where budgetcode = 'FY2571'"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A07_UnitRenamedWithAnApostropheSavedAsTyped()
        Dim form = Open("SetBudgetPolicy")
        Dim grid = Field(Of DataGridView)(form, "DgvBudget")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColBudgetID").Value) = "1").Index
        Session.Raise(form, "DgvBudget_CellClick", grid, New DataGridViewCellEventArgs(11, row))
        Dim dlg = Application.OpenForms.OfType(Of Global.Acquisition.DlgManageUnit).Last
        Try
            Dim tree = Field(Of TreeView)(dlg, "NodeUnit")
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Field(Of TextBox)(dlg, "tbxUnitName").Text = "Children's Books"
            Dim asked = Run("OK", Sub() Session.Raise(dlg, "tbsSaveUnit_Click", Nothing, EventArgs.Empty))
            Assert.True(Scalar("select unitname from lib_acqrecunit where unitid = 2") = "Children's Books", String.Join(" | ", asked))
            Assert.Equal("Children's Books", tree.SelectedNode.Text)
        Finally
            dlg.Close()
            form.Close()
            db.Execute("update lib_acqrecunit set unitname = :n where unitid = 2", New SQLParam(":n", "คณะวิทยาศาสตร์"))
        End Try
    End Sub

    <Fact>
    Public Sub A09_ProcessStatusActivatedTakesTheNextOrder()
        Dim form = Open("SetProcessPolicy")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvNonActive")
        Dim asked = Session.Answering("OK", Sub() Session.Raise(form, "btnActive_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"Please Select Row in Table Non Active"}, asked)
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("ColNAChecked").Value = CStr(r.Cells("ColNAProcessID").Value) = "5"
        Next
        Session.Answering("OK", Sub() Session.Raise(form, "btnActive_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1|5", Scalar("select concat(concat(activestatus, '|'), orderid) from lib_acqrecprocess where processid = 5"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A12_ApprovedTitleIsOrderedFromItsVendorAndChargedToTheBudget()
        Dim balance = CDec(Scalar("select balancetemp from lib_acqunitpolicy where upid = 1"))
        Dim acqbibid = OrderTitle("5")
        Assert.Equal(balance - 3 * 420D, CDec(Scalar("select balancetemp from lib_acqunitpolicy where upid = 1")))
        Assert.Equal("3", Scalar("select count(*) from lib_acqitem i join lib_acqorderitem o on i.acqitemid = o.acqitemid join lib_acqorder r on o.orderid = r.orderid where i.acqbibid = :b and i.processid = 601 and r.vdid = 2", New SQLParam(":b", acqbibid)))
    End Sub

    <Fact>
    Public Sub A13_TitleForPriceAgreementSentToItsVendorsForQuotation()
        Dim acqbibid = SendSuggestion("10")
        Dim selection = Open("selectacq")
        Tick(Field(Of DataGridView)(selection, "dgvSuggestion"), "ColACQBIBID", acqbibid)
        Session.Answering("Yes", Sub() Session.Raise(selection, "btnQuotation_Click", Nothing, EventArgs.Empty))
        selection.Close()
        Assert.Equal("1", Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 4", New SQLParam(":b", acqbibid)))
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmQuotation", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        Dim page = Field(Of UserControl)(form, "objQuotation1")
        Tick(Field(Of DataGridView)(page, "dgvSuggestion"), "ColACQBIBID", acqbibid)
        Dim request = New Dictionary(Of String, Action(Of Form)) From {{"FrmContactVendor", Sub(d)
                                                                                             Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                             Tick(Field(Of DataGridView)(d, "dgvVendor"), "ColVDID", "1")
                                                                                             Field(Of DateTimePicker)(d, "dtpEnd").Value = Date.Today.AddDays(7)
                                                                                             Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                             If d.Visible Then d.Close()
                                                                                         End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(page, "btnCreateQuoDoc_Click", Nothing, EventArgs.Empty), request)
        Assert.Contains("โปรดเลือกตัวแทนจำหน่ายที่ต้องการส่งใบเสนอราคา", asked)
        Assert.True(Scalar("select count(*) from lib_acqsendquo s join lib_acqquotationlist l on s.qtid = l.qtid join lib_acqitem i on l.acqitemid = i.acqitemid where i.acqbibid = :b and s.vdid = 1 and i.processid = 401", New SQLParam(":b", acqbibid)) = "1", String.Join(" | ", asked))
        form.Close()
    End Sub

    <Fact>
    Public Sub A14_OrderedCopiesReceivedOnTheirReceiptAndCharged()
        db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (33, 'การอ่านเชิงวิเคราะห์', 'ผู้แต่ง', '', 2, '2568', '1', 1, 880, 880, 'อ่านประกอบ', '25691220', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'เล่ม')")
        Dim acqbibid = OrderTitle("8")
        Dim orderid = Scalar("select max(o.orderid) from lib_acqorderitem o join lib_acqitem i on o.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid))
        Dim other = OrderTitle("33")
        Dim screen = Open("receipt")
        Dim asked = ReceiveTitle(acqbibid, "RC001", orderid:=orderid, screen:=screen)
        ' A second receipt on the same screen shows its own copy's cut alone (it added the first's 2,400).
        ReceiveTitle(other, "RC007", screen:=screen)
        screen.Close()
        Assert.Equal({"2,400.00", "880.00"}, cuts)
        Assert.True(asked.Take(2).SequenceEqual({"เลือกทรัพยากรที่ต้องการบันทึกผลการตรวจรับ", "โปรดระบุเลขที่ใบตรวจรับ"}), String.Join(" | ", asked))
        Assert.True(Scalar("select count(*) from lib_acqexamine e join lib_acqitem i on e.acqitemid = i.acqitemid where e.excno = 'RC001' and i.acqbibid = :b and i.processid = 602", New SQLParam(":b", acqbibid)) = "1", String.Join(" | ", asked))
        ' The copy's invoice price (shown as 2,400.00) is recorded and charged to the budget.
        Assert.Equal("2400", Scalar("select e.price from lib_acqexamine e join lib_acqitem i on e.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid)))
        Assert.Equal("-2400", Scalar("select realamount from lib_acqtransaction where tstypeid = 10 and acqitemid in (select acqitemid from lib_acqitem where acqbibid = :b)", New SQLParam(":b", acqbibid)))
        ' The delivery cost is charged too (it failed on the copies' list, which only a later
        ' inspection filled).
        Assert.True(Scalar("select count(*) from lib_acqtransaction where tstypeid in (16, 17) and acqtstdocno = 'RC001'") = "2", String.Join(" | ", asked))
        ' The receipt prints from its history with the screen's inspection team.
        Dim history = New Global.Acquisition.UcReceiptOrderHistory
        Dim receipts = Field(Of DataGridView)(history, "dgvList")
        Choose(receipts, "excno", "RC001")
        ' Picked by its order, the receipt shows the order's vendor (it showed vendor 0, ไม่ระบุ).
        Assert.Equal("สำนักพิมพ์มหาวิทยาลัย", Convert.ToString(DirectCast(receipts.CurrentRow.DataBoundItem, DataRowView)("vdname")))
        Assert.Equal({"FrmShowDocument", "FrmPrintDialog"}, Run("OK", Sub() Session.Raise(history, "PrintReceipt", Nothing, EventArgs.Empty)))
    End Sub

    <Fact>
    Public Sub A14_ReceiptDeliveryCostClearedAgainCutsNothing()
        Dim d As New Global.Acquisition.DlgAddReceipt("RC900", 0, "", Global.Acquisition.DlgAddReceipt.type.resource)
        Dim transfer = Field(Of TextBox)(d, "txtTransfer")
        Field(Of TextBox)(d, "txtTax").Text = "0.00"
        transfer.Text = "50"
        Session.Raise(d, "txtTransfer_Leave", transfer, EventArgs.Empty)
        Assert.Equal("50.00", Field(Of TextBox)(d, "txtTotalMoney").Text)
        ' The cost emptied shows 0.00, and the total that the save cuts from the budget follows it.
        transfer.Text = ""
        Session.Raise(d, "txtTransfer_Leave", transfer, EventArgs.Empty)
        Assert.Equal("0.00", Field(Of TextBox)(d, "txtTotalMoney").Text)
        d.Dispose()
    End Sub

    <Fact>
    Public Sub A14_CopiesOfTwoUnitsReceivedChargeEachCopyOnce()
        ' Three copies of 500, the last bought on the Faculty of Science's budget.
        db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (34, 'การบริหารงานเทคนิคห้องสมุด', 'ผู้แต่ง', '', 2, '2568', '1', 3, 500, 500, 'อ่านประกอบ', '25691220', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'เล่ม')")
        Dim acqbibid = OrderTitle("34")
        db.Execute("update lib_acqitem set upid = 2 where acqitemid = :i", New SQLParam(":i", Scalar("select max(acqitemid) from lib_acqitem where acqbibid = :b", New SQLParam(":b", acqbibid))))
        Dim asked = ReceiveTitle(acqbibid, "RC011")
        ' The three copies are charged their 1,500, each on its own unit (it was 4,500: each copy
        ' was charged the price of all three, shared over both units).
        Assert.True(CDec(Scalar("select sum(realamount) from lib_acqtransaction where tstypeid = 10 and acqitemid in (select acqitemid from lib_acqitem where acqbibid = :b)", New SQLParam(":b", acqbibid))) = -1500D, String.Join(" | ", asked))
        Assert.Equal(-500D, CDec(Scalar("select sum(realamount) from lib_acqtransaction where tstypeid = 10 and upid = 2 and acqitemid in (select acqitemid from lib_acqitem where acqbibid = :b)", New SQLParam(":b", acqbibid))))
    End Sub

    <Fact>
    Public Sub A14_CopiesInspectedAgainOnTwoUnitsChargeEachCopyOnce()
        ' Three copies of 300, one received; the two left, one of them on the Faculty of Science's
        ' budget, are received on the second inspection.
        db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (36, 'การสงวนรักษาหนังสือหายาก', 'ผู้แต่ง', '', 2, '2568', '1', 3, 300, 300, 'อ่านประกอบ', '25691220', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'เล่ม')")
        Dim acqbibid = OrderTitle("36")
        ReceiveTitle(acqbibid, "RC013", "1")
        db.Execute("update lib_acqitem set upid = 2 where acqitemid = :i", New SQLParam(":i", Scalar("select max(acqitemid) from lib_acqitem where acqbibid = :b and processid = 603", New SQLParam(":b", acqbibid))))
        Dim screen = Open("receipt")
        Run("OK", Sub() Field(Of TabControl)(screen, "TabControl1").SelectedIndex = 1)
        Dim asked = ReceiveTitle(acqbibid, "RC014", screen:=screen, page:="recp2")
        screen.Close()
        ' The three copies are charged their 900 (it was 1,500: each copy inspected again was charged
        ' on both units).
        Assert.True(Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 602", New SQLParam(":b", acqbibid)) = "3", String.Join(" | ", asked))
        Assert.Equal(-900D, CDec(Scalar("select sum(realamount) from lib_acqtransaction where tstypeid = 10 and acqitemid in (select acqitemid from lib_acqitem where acqbibid = :b)", New SQLParam(":b", acqbibid))))
    End Sub

    <Fact>
    Public Sub A14_CopiesBeyondTheUnitsBalanceAreNotReceived()
        ' Three copies of 400 on the Faculty of Arts, whose balance of 1,000 pays for two.
        db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (35, 'วรรณกรรมไทยร่วมสมัย', 'ผู้แต่ง', '', 2, '2568', '1', 3, 400, 400, 'อ่านประกอบ', '25691220', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 3, 'เล่ม')")
        Dim acqbibid = OrderTitle("35")
        Dim balance = Scalar("select balance from lib_acqunitpolicy where upid = 3")
        db.Execute("update lib_acqunitpolicy set balance = 1000 where upid = 3")
        Try
            Dim asked = ReceiveTitle(acqbibid, "RC012")
            ' The receipt is refused as a whole (all three were received and the balance left at -200).
            Assert.True(asked.Any(Function(m) m.Contains("มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ")), String.Join(" | ", asked))
            Assert.Equal("0", Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 602", New SQLParam(":b", acqbibid)))
            Assert.Equal(1000D, CDec(Scalar("select balance from lib_acqunitpolicy where upid = 3")))
        Finally
            db.Execute("update lib_acqunitpolicy set balance = :v where upid = 3", New SQLParam(":v", balance))
        End Try
    End Sub

    <Fact>
    Public Sub A14_OtherReceiptsSearchedByUnitKeepTheirUnitOnTheNextPage()
        ' Twelve other receipts on unit 1 and three on unit 2, ten to a page.
        db.Execute("insert into lib_acqinvoice (invid, invcode, invdate, vdid) values (9301, 'INV-OT', '25691201', 1)")
        For i = 1 To 15
            db.Execute("insert into lib_acqotherexamine (excdate, exctime, invid, status, note, price, excno, officerid, upid) values ('25691201', '100000', 9301, 1, '', 100, :no, 1, :upid)",
                       New SQLParam(":no", "OT-" & If(i <= 12, "1-", "2-") & i), New SQLParam(":upid", If(i <= 12, "1", "2")))
        Next
        Dim screen = Open("receipt")
        Run("OK", Sub() Field(Of TabControl)(screen, "TabControl1").SelectedIndex = 3)
        Dim recp = Field(Of UserControl)(screen, "recp4")
        Global.Acquisition.ComboValue.SelectValue(Field(Of ComboBox)(recp, "cmbBudget"), "1")
        Dim asked = Run("OK", Sub()
                                  Session.Raise(recp, "btnSearch_Click", Nothing, EventArgs.Empty)
                                  Session.Raise(recp, "btnNext_Click", Nothing, EventArgs.Empty)
                              End Sub)
        ' The second page holds unit 1's last two (it held five of all fifteen: the search was dropped).
        Dim shown = Field(Of DataGridView)(recp, "dgvExamine").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToList
        screen.Close()
        Assert.True(shown.Count = 2 AndAlso shown.All(Function(n) n.StartsWith("OT-1-")), String.Join(" | ", shown.Concat(asked)))
    End Sub

    <Fact>
    Public Sub A19_BudgetHistoryShowsTheReceivedTitlesCharge()
        ReceiveTitle(OrderTitle("7"), "RC002")
        Dim form = Open("transaction")
        Dim asked = Session.Answering("OK", Sub() Session.Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"โปรดเลือกงบประมาณ"}, asked)
        Dim pick = New Dictionary(Of String, Action(Of Form)) From {{"DlgSelectBudget2", Sub(d)
                                                                                          Dim g = Field(Of DataGridView)(d, "tgvBudget")
                                                                                          g.CurrentCell = g.Rows(0).Cells(0)
                                                                                          Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                                      End Sub}}
        Run("OK", Sub() Session.Raise(form, "btnSelect_Click", Nothing, EventArgs.Empty), pick)
        asked = Run("OK", Sub() Session.Raise(form, "btnSearch_Click", Nothing, EventArgs.Empty))
        Dim grid = Field(Of DataGridView)(form, "dgvBudget")
        Assert.True(grid.Rows.Count > 0, String.Join(" | ", asked))
        ' The columns and filters shown read in Thai (No 2, ACQTSTDATE, Label 1-3 before) and Search
        ' lies within its box (it was cut off at the box's foot).
        Dim shown = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText).Concat({"lblSearch", "Label1", "Label2", "Label3"}.Select(Function(n) Field(Of Label)(form, n).Text))
        Assert.All(shown, Sub(t) Assert.Matches("[\u0E00-\u0E7F]", t))
        Dim search = Field(Of Button)(form, "btnSearch")
        Assert.True(search.Bottom <= search.Parent.ClientSize.Height, search.Bottom & " > " & search.Parent.ClientSize.Height)
        ' Each date reads in full, however Mono sizes the column to its cells (on the screen it kept
        ' the header's few pixels: "15…").
        Dim dated = grid.Columns("Colactdate")
        Assert.All(grid.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.True(dated.MinimumWidth > TextRenderer.MeasureText(CStr(r.Cells(dated.Index).Value), grid.Font).Width, dated.MinimumWidth & ": " & CStr(r.Cells(dated.Index).Value)))
        form.Close()
    End Sub

    ''' <summary>
    ''' Sends suggestion sgid to acquisition, marks its title for a cash purchase (A10, A11) and
    ''' opens the cash screen from the shortcut bar with the title ticked.
    ''' </summary>
    Private Function OpenCashFor(sgid As String, ByRef acqbibid As String) As Form
        Dim title = SendSuggestion(sgid)
        Dim selection = Open("selectacq")
        Tick(Field(Of DataGridView)(selection, "dgvSuggestion"), "ColACQBIBID", title)
        Session.Answering("Yes", Sub() Session.Raise(selection, "btnCash_Click", Nothing, EventArgs.Empty))
        selection.Close()
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmCash", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        Tick(Field(Of DataGridView)(Field(Of UserControl)(form, "objCashResource"), "dgvSuggestion"), "ColACQBIBID", title)
        acqbibid = title
        Return form
    End Function

    ''' <summary>Buys suggestion sgid's title on a cash borrowing from vendor 2 (A15); returns its brcid.</summary>
    Private Function BorrowCash(sgid As String) As String
        Dim acqbibid As String = Nothing
        Dim form = OpenCashFor(sgid, acqbibid)
        Dim fill = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmCreateCashBorrowing", Sub(d)
                                           Global.Acquisition.ComboValue.SelectValue(Field(Of ComboBox)(d, "cmbVendor"), 2)
                                           Field(Of TextBox)(d, "txtReason").Text = "ซื้อจากร้านหนังสือ"
                                           Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                           Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                           If d.Visible Then d.Close()
                                       End Sub},
            {"DlgSelectBudget2", Sub(d)
                                     Dim g = Field(Of DataGridView)(d, "tgvBudget")
                                     g.CurrentCell = g.Rows(0).Cells(0)
                                     Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                 End Sub}}
        Run("Yes", Sub() Session.Raise(Field(Of UserControl)(form, "objCashResource"), "btnBRCash_Click", Nothing, EventArgs.Empty), fill)
        form.Close()
        Return Scalar("select max(b.brcid) from lib_acqborrowingitem b join lib_acqitem i on b.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid))
    End Function

    <Fact>
    Public Sub A15_CashBorrowingReceivedOnItsFilterAndClearedWithItsOwnCopiesAlone()
        For Each sg In {Tuple.Create(31, "การบริการสารสนเทศเชิงรุก"), Tuple.Create(32, "ห้องสมุดเคลื่อนที่")}
            db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (:id, :title, 'ผู้แต่ง', '', 2, '2568', '1', 1, 250, 250, 'อ่านประกอบ', '25691220', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'เล่ม')",
                       New SQLParam(":id", CStr(sg.Item1)), New SQLParam(":title", sg.Item2))
        Next
        Dim received = BorrowCash("31")
        Dim waiting = BorrowCash("32")
        ' The receipt's borrowing filter lists the copy bought with the advance (703) and receives it.
        Dim form = Open("receipt")
        Dim recp = Field(Of UserControl)(form, "recp1")
        Global.Acquisition.ComboValue.SelectValue(Field(Of ComboBox)(recp, "cmbBRC"), received)
        Dim asked = Run("OK", Sub() Session.Raise(recp, "cmbBRC_SelectionChangeCommitted", Nothing, EventArgs.Empty))
        Dim grid = Field(Of DataGridView)(recp, "DgvReceipt")
        Assert.True(grid.Rows.Count = 1, received & ": " & String.Join(" | ", asked))
        grid.Rows(0).Cells(0).Value = True
        Field(Of TextBox)(recp, "txtReceiptNo").Text = "RC-BR1"
        Field(Of TextBox)(recp, "txtINVCode").Text = "BS-0031"
        Dim noExtra = New Dictionary(Of String, Action(Of Form)) From {{"DlgAddReceipt", Sub(d) d.DialogResult = DialogResult.Cancel}}
        asked = Run("Yes", Sub() Session.Raise(recp, "btnAdd_Click", Nothing, EventArgs.Empty), noExtra)
        form.Close()
        Assert.True(Scalar("select count(*) from lib_acqtransaction t join lib_acqborrowingitem b on t.acqitemid = b.acqitemid where b.brcid = :b and t.tstypeid = 10 and t.realamount = -250", New SQLParam(":b", received)) = "1", String.Join(" | ", asked))
        ' Clearing takes the borrowing's received copies alone: none while its copies wait.
        Dim rows = Function(brcid As String) Field(Of DataGridView)(New Global.Acquisition.FrmClearCash(brcid), "dgvSuggestion").Rows.Count
        Assert.Equal(1, rows(received))
        Assert.Equal(0, rows(waiting))
    End Sub

    <Fact>
    Public Sub A15_TitleBoughtWithCashOnARequisitionCharged()
        Dim acqbibid As String = Nothing
        Dim form = OpenCashFor("11", acqbibid)
        Dim page = Field(Of UserControl)(form, "objCashResource")
        Dim fill = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmCreateCashRequistion", Sub(d)
                                            Global.Acquisition.ComboValue.SelectValue(Field(Of ComboBox)(d, "cmbVendor"), 1)
                                            Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                            Field(Of TextBox)(d, "txtInvoice").Text = "CASH-001"
                                            Field(Of TextBox)(d, "txtReason").Text = "ใช้ในการเรียนการสอนภาคการศึกษานี้"
                                            Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                            Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                            If d.Visible Then d.Close()
                                        End Sub},
            {"DlgSelectBudget2", Sub(d)
                                     Dim g = Field(Of DataGridView)(d, "tgvBudget")
                                     g.CurrentCell = g.Rows(0).Cells(0)
                                     Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                 End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(page, "btnCashReq_Click", Nothing, EventArgs.Empty), fill)
        Assert.Contains("โปรดระบุเลขที่ใบเสร็จ", asked)
        Assert.True(Scalar("select count(*) from lib_acqcashrequistionitem c join lib_acqitem i on c.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid)) = "1", String.Join(" | ", asked))
        ' The requisition waits on its tab to be submitted.
        Dim crtid = Scalar("select max(c.crtid) from lib_acqcashrequistionitem c join lib_acqitem i on c.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid))
        Dim waiting = New Global.Acquisition.UcRequistion
        Assert.Contains(crtid, Field(Of DataTable)(waiting, "ListRows").Rows.Cast(Of DataRow).Select(Function(r) r("crtid").ToString))
        form.Close()
    End Sub

    <Fact>
    Public Sub A18_NewVendorSavedAfterItsMissingNameIsAskedFor()
        Dim form = Open("Node7")
        Dim page = Field(Of UserControl)(form, "page")
        Dim fill = New Dictionary(Of String, Action(Of Form)) From {{"FrmAddVendor", Sub(d)
                                                                                      Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                      Session.Find(Of TextBox)(d, "txtNameThai").Text = "บริษัท หนังสือดี จำกัด"
                                                                                      Session.Find(Of TextBox)(d, "txtNameEng").Text = "Good Books Co., Ltd."
                                                                                      Session.Find(Of TextBox)(d, "txtContectName").Text = "คุณสมใจ"
                                                                                      Session.Find(Of TextBox)(d, "txtVdcode").Text = "V0100"
                                                                                      Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                      If d.Visible Then d.Close()
                                                                                  End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(page, "AddVendor", Nothing, EventArgs.Empty), fill)
        Assert.Contains("โปรดระบุชื่อ (ภาษาไทย)", asked)
        Assert.DoesNotContain(asked, Function(m) m.Contains("Index was out of range"))
        Assert.True(Scalar("select count(*) from lib_acqvendor where vdcode = 'V0100' and vendorflag = 1") = "1", String.Join(" | ", asked))
        Assert.Contains(Field(Of DataGridView)(page, "dgvList").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("vdcode").Value) = "V0100")
        ' An edit saved from the list keeps its history.
        Field(Of DataTable)(page, "ListRows").Rows.Cast(Of DataRow).First(Function(r) r("vdcode").ToString = "V0100")("vdfax") = "02-000-1234"
        Run("OK", Sub() Session.Raise(page, "Save", Nothing, EventArgs.Empty))
        Assert.Equal("1", Scalar("select count(*) from lib_acqvendorhistory h join lib_acqvendor v on h.vdid = v.vdid where v.vdcode = 'V0100' and h.crtypeid = 2"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A18_VendorsAndAgenciesOpenFromTheirShortcuts()
        ' Their menu nodes are removed for every officer; the shell's shortcut bar opens them.
        For Each kind In {BelsaVik.VendorType.vendor, BelsaVik.VendorType.agency}
            Dim name = kind.ToString
            Dim form As Form = Nothing
            Session.Answering("OK", Sub()
                                        menu.CallShortcut("Acquisition.FrmManageVendor", New String() {name})
                                        form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                    End Sub)
            Assert.Equal(kind, DirectCast(form, Global.Acquisition.FrmManageVendor).vendorType)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub A10_SuggestionSentToAcquisitionBecomesATitleWaitingForSelection()
        Dim form = Open("suggestion")
        Dim grid = Field(Of DataGridView)(form, "dgvSuggestion")
        ' 50 suggestions a page, so suggestion 1 is on the first however many the other tests sent on.
        Field(Of ToolStripComboBox)(form, "cmbListNum").SelectedIndex = 2
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColSGID").Value) = "1")
        Tick(grid, "ColSGID", "1")
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(form, "BtnACQ_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select sgstatus from lib_acqsuggestion where sgid = 1") = "2", String.Join(" | ", asked))
        Assert.False(asked.Any(Function(text) text.Contains("06.9.76.1")), String.Join(" | ", asked))
        Assert.Equal("2", Scalar("select count(*) from lib_acqitem i join lib_acqbib b on i.acqbibid = b.acqbibid where b.title = 'การจัดการห้องสมุดยุคดิจิทัล' and i.processid = 2"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A10_SuggestedTitleCataloguedWithoutAnIsbnIsARepeat()
        ' Introduction to Algorithms (bib 6002) is catalogued with no ISBN row.
        Dim check As New Global.Acquisition.AcqSuggestionClass
        Dim message = check.CheckRepeat("Introduction to Algorithms", "", "", "", "")
        Assert.True(check._isRepeat, message)
        Assert.Equal("6002", check._BIBID)
    End Sub

    <Fact>
    Public Sub A11_TitleSelectedForOrderingWaitsForItsApprovalDocumentInAnOpenBudget()
        Dim acqbibid = SendSuggestion("2")
        Dim asked = SelectForOrder(acqbibid)
        Assert.True(Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 301 and acqtypeid = 4", New SQLParam(":b", acqbibid)) = "1", String.Join(" | ", asked))
    End Sub
    <Fact>
    Public Sub A15_RequisitionOverItsBudgetsBalanceCannotBeSavedUnderTheCashLimit()
        ' A title dearer than every budget's estimated balance, within a cash limit raised above it.
        db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (33, 'สารานุกรมศิลปะไทย', 'ผู้แต่ง', '', 2, '2568', '1', 1, 400000, 400000, 'อ่านประกอบ', '25691220', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'ชุด')")
        db.Execute("update lib_acqcashpolicy set normallimit = 1000000")
        Try
            Dim acqbibid As String = Nothing
            Dim form = OpenCashFor("33", acqbibid)
            Dim saveable As Boolean = True
            Dim fill = New Dictionary(Of String, Action(Of Form)) From {
                {"FrmCreateCashRequistion", Sub(d)
                                                Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                                saveable = Field(Of Button)(d, "btnSave").Enabled
                                                d.Close()
                                            End Sub},
                {"DlgSelectBudget2", Sub(d)
                                         Dim g = Field(Of DataGridView)(d, "tgvBudget")
                                         g.CurrentCell = g.Rows(0).Cells(0)
                                         Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                     End Sub}}
            Dim asked = Run("Yes", Sub() Session.Raise(Field(Of UserControl)(form, "objCashResource"), "btnCashReq_Click", Nothing, EventArgs.Empty), fill)
            form.Close()
            Assert.True(asked.Contains("FrmCreateCashRequistion") AndAlso Not saveable, String.Join(" | ", asked))
        Finally
            db.Execute("update lib_acqcashpolicy set normallimit = 10000")
        End Try
    End Sub

    <Fact>
    Public Sub A11_TitlesExportedAsATextFileKeepATitleWithACommaInOneField()
        Dim dt As New DataTable
        dt.Columns.Add("title/author")
        dt.Columns.Add("isbn")
        dt.Rows.Add("Kings, Queens / Ann Author", "9789740000011")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "export" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".txt")
        Dim export As New Global.Acquisition.FrmExportItem(dt)
        export.Show()
        Try
            Session.Find(Of RadioButton)(export, "rdbText").Checked = True
            Session.Answering("OK", Sub() Session.Raise(export, "btnOpen_Click", Nothing, EventArgs.Empty), file)
            Session.Raise(export, "btnExport_Click", Nothing, EventArgs.Empty)
            Session.WaitFor(Function() Not Field(Of ComponentModel.BackgroundWorker)(export, "bgWorker").IsBusy)
            Assert.Equal({"title/author,isbn", """Kings, Queens / Ann Author"",9789740000011"}, IO.File.ReadAllLines(file, Text.Encoding.GetEncoding(874)))
        Finally
            export.Close()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub A11_TitleAddedOnTheSelectionCataloguedAtTheServersTimeAndListedByItsSuggestionCycle()
        ' A suggestion cycle over the years of these tests, by which the selection is searched.
        db.Execute("insert into lib_acqsuggestioncycle(cycid, cycdesc, startdate, enddate) values (901, 'รอบทดสอบ', '25000101', '26991231')")
        Try
            Dim selection = Open("selectacq")
            Dim handlers = New Dictionary(Of String, Action(Of Form)) From {{"DlgSelectBudget2", Sub(d)
                                                                                                Dim g = Session.Find(Of DataGridView)(d, "tgvBudget")
                                                                                                g.CurrentCell = g.Rows(0).Cells(0)
                                                                                                Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                                            End Sub},
                                                                        {"DlgAddSuggestion", Sub(d)
                                                                                                 Session.Find(Of TextBox)(d, "txtBookTitle").Text = "นิทานก่อนนอน"
                                                                                                 Session.Find(Of TextBox)(d, "txtAuthor").Text = "มาลัย ชูพินิจ"
                                                                                                 Session.Find(Of TextBox)(d, "txtISBN").Text = "9786160000319"
                                                                                                 Session.Find(Of TextBox)(d, "txtYear").Text = "2567"
                                                                                                 Session.Find(Of TextBox)(d, "txtPrice").Text = "150.00"
                                                                                                 Session.Find(Of TextBox)(d, "txtNetprice").Text = "150.00"
                                                                                                 Session.Find(Of TextBox)(d, "txtQuantity").Text = "1"
                                                                                                 Session.Find(Of TextBox)(d, "txtReason").Text = "ใช้ประกอบการสอน"
                                                                                                 Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                                                                                 Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                             End Sub}}
            Dim before = Scalar("select to_char(sysdate, 'hh24miss') from dual")
            Dim asked = Run("Yes", Sub() Session.Raise(selection, "tsbNew_Click", Nothing, EventArgs.Empty), handlers)
            Dim after = Scalar("select to_char(sysdate, 'hh24miss') from dual")
            selection.Close()
            Dim acqbibid = Scalar("select max(b.acqbibid) from lib_acqbib b join lib_acqitem i on i.acqbibid = b.acqbibid where b.title = 'นิทานก่อนนอน' and i.processid = 2")
            Assert.True(acqbibid <> "", String.Join(" | ", asked))
            ' The new catalogue record's history holds the time of the save, in 24-hour hours and minutes.
            Dim stamped = Scalar("select h.timeact from lib_bibhistory h join lib_acqbib b on b.bibid = h.bibid where b.acqbibid = " & acqbibid)
            Assert.True(String.CompareOrdinal(before, stamped) <= 0 AndAlso String.CompareOrdinal(stamped, after) <= 0, before & " " & stamped & " " & after)
            ' The selection, opened again, searched by the cycle alone lists the title.
            selection = Open("selectacq")
            Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(selection, "cmbCycle"), 901)
            Assert.Empty(Run("OK", Sub() Session.Raise(selection, "btnSearch_Click", Nothing, EventArgs.Empty)))
            Assert.Contains(Session.Find(Of DataGridView)(selection, "dgvSuggestion").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColACQBIBID").Value) = acqbibid)
            selection.Close()
            ' Set aside, out of the other tests' lists.
            db.Execute("update lib_acqitem set processid = 99 where acqbibid = " & acqbibid)
        Finally
            db.Execute("delete from lib_acqsuggestioncycle where cycid = 901")
        End Try
    End Sub

    <Fact>
    Public Sub A11_CopiesListedOneByOneByTheirSuggestionCycle()
        ' A title of one copy set aside (not acquired), its history within the cycle.
        db.Execute("insert into lib_acqsuggestioncycle(cycid, cycdesc, startdate, enddate) values (902, 'รอบรายเล่ม', '25000101', '26991231')")
        db.Execute("insert into lib_acqbib (acqbibid, title, author, isbn, publisherid, prioid, mattypeid, langcode, year) values (902, 'รายเล่มตามรอบ', 'มาลัย ชูพินิจ', '9786160000902', 2, 3, 1, 'tha', '2567')")
        db.Execute("insert into lib_acqitem (acqitemid, acqbibid, processid, upid, locationid, price, netprice, isbookfair) values (902, 902, 99, 1, 1, 100, 100, 0)")
        db.Execute("insert into lib_acqcreatehistory (acqitemid, createdate, createtime, crtypeid, officerid) values (902, '25690105', '090000', 1, 1)")
        Dim culture As String = BelsaVik.LocalSettings.Default.SysCulture
        Try
            ' The English and the Thai lists alike.
            For Each c In {"en", "th"}
                BelsaVik.LocalSettings.Default.SysCulture = c
                Dim dt = New Global.Acquisition.Resource().QueryAcqItembyItem("99", "", cycle:="902")
                Assert.NotNull(dt)
                Assert.Contains("902", dt.Rows.Cast(Of DataRow).Select(Function(r) r("acqitemid").ToString))
            Next
        Finally
            BelsaVik.LocalSettings.Default.SysCulture = culture
            db.Execute("delete from lib_acqsuggestioncycle where cycid = 902")
        End Try
    End Sub

    ''' <summary>Adds a confirmed suggestion of one copy, as a patron sends it from the web.</summary>
    Private Sub Suggest(sgid As String, title As String, author As String, isbn As String, year As String, edition As String, mattypeid As String, mediatype As String)
        db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (:id, :title, :author, :isbn, 2, :year, :edition, 1, 500, 500, 'Reference', '25691208', '100000', 1, 1, 0, 2001, 1, :mattype, :mediatype, 'eng', 3, 1, 'copy')",
                   New SQLParam(":id", sgid), New SQLParam(":title", title), New SQLParam(":author", author), New SQLParam(":isbn", isbn), New SQLParam(":year", year), New SQLParam(":edition", edition), New SQLParam(":mattype", mattypeid), New SQLParam(":mediatype", mediatype))
    End Sub

    <Fact>
    Public Sub A10_NewEditionSuggestedWithoutAnIsbnBecomesATitleOfItsOwn()
        Suggest("63", "Digital Libraries Handbook", "Anna Reed", "", "2565", "1", "1", "0")
        Suggest("64", "Digital Libraries Handbook", "Anna Reed", "", "2569", "2", "1", "0")
        Dim first = SendSuggestion("63")
        Dim second = SendSuggestion("64")
        Assert.NotEqual(first, second)
        Assert.Equal("2", Scalar("select edition from lib_acqbib where acqbibid = :b", New SQLParam(":b", second)))
    End Sub

    <Fact>
    Public Sub A10_MapSuggestedWithNoMediaTypeBecomesATitleWaitingForSelection()
        Suggest("65", "Bangkok Street Map", "Map House", "", "2568", "1", "4", "")
        SendSuggestion("65")
        Assert.Equal("2", Scalar("select sgstatus from lib_acqsuggestion where sgid = 65"))
        Assert.Equal("2", Scalar("select processid from lib_acqitem where origin = 'SG' and originid = '65'"))
    End Sub

    <Fact>
    Public Sub A11_TitleEditedWithItsPricesTypedAsZeroIsSaved()
        Suggest("66", "Open Library Guide", "Lena Ford", "9780306406157", "2568", "1", "1", "0")
        Dim acqbibid = SendSuggestion("66")
        Dim form = Open("selectacq")
        Choose(Field(Of DataGridView)(form, "dgvSuggestion"), "ColACQBIBID", acqbibid)
        Session.Raise(form, "tsbEditDetail_Click", Nothing, EventArgs.Empty)
        ' A free copy: both prices typed as a plain 0.
        Dim book = Field(Of Panel)(form, "pnlDetail").Controls.OfType(Of UserControl).Single
        Field(Of TextBox)(book, "txtPrice").Text = "0"
        Field(Of TextBox)(book, "txtNetprice").Text = "0"
        Dim asked = Session.Answering("OK", Sub() Session.Raise(form, "tabSave_Click", Nothing, EventArgs.Empty))
        form.Close()
        Assert.Equal({"บันทึกข้อมูลเรียบร้อยแล้ว"}, asked)
        Assert.Equal("0", Scalar("select discount from lib_acqitem where acqbibid = :b", New SQLParam(":b", acqbibid)))
    End Sub

    <Fact>
    Public Sub A12_TitleApprovedAtTwoPricesGoesOnItsOrderOnceACopy()
        ' Vendor 5's approved title: two copies at 100 and one at 120, so the order page lists it twice.
        Dim acqbibid = Scalar("select nvl(max(acqbibid), 0) + 1 from lib_acqbib")
        db.Execute("insert into lib_acqbib (acqbibid, title, author, publisherid, prioid, mattypeid, repeatflag) values (:b, 'Two Prices', 'Writer', 2, 3, 1, 0)", New SQLParam(":b", acqbibid))
        For Each price In {"100", "100", "120"}
            db.Execute("insert into lib_acqitem (acqitemid, acqbibid, vdid, processid, price, netprice, discount, upid, locationid, acqtypeid, itemstatus) select nvl(max(acqitemid), 0) + 1, :b, 5, 304, :p, :n, 0, 1, 1, 4, 12 from lib_acqitem", New SQLParam(":b", acqbibid), New SQLParam(":p", price), New SQLParam(":n", price))
        Next
        Dim form = Open("waitorder")
        Dim sel = Field(Of TabControl)(form, "tabSelect")
        Dim asked = Run("OK", Sub() sel.SelectedIndex = 2)
        Dim po = Field(Of UserControl)(form, "ucPO")
        Dim vendors = Field(Of DataGridView)(po, "dgvPO")
        Choose(vendors, "Colvdid1", "5")
        Session.Raise(po, "dgvPO_SelectionChanged", vendors, EventArgs.Empty)
        Assert.Equal(2, Field(Of DataGridView)(po, "dgvResource").Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("Colacqbibid").Value) = acqbibid))
        asked = Run("Yes", Sub() Session.Raise(po, "btnCreatePO_Click", Nothing, EventArgs.Empty))
        form.Close()
        Assert.True(Scalar("select count(*) from lib_acqorderitem o join lib_acqitem i on o.acqitemid = i.acqitemid where i.acqbibid = :b", New SQLParam(":b", acqbibid)) = "3", String.Join(" | ", asked))
    End Sub

    <Fact>
    Public Sub A10_OfficerWhoseMemberTypeHasNoSuggestionRightMayNotSuggest()
        ' Only lecturers (member type 2) may suggest here; the officer is a student (type 1).
        db.Execute("update lib_acqpossuggest set positionid = 2")
        Try
            Assert.False(New Global.Acquisition.Policy().GetPosSuggestByOfficerid(BelsaVik.Member.Users.UserID))
        Finally
            db.Execute("update lib_acqpossuggest set positionid = 1")
        End Try
    End Sub
End Class
