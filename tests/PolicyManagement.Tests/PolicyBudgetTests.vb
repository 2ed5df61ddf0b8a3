Imports BelsaVik
Imports BelsaVik.Database

''' <summary>Budget lending and transfer (M19), through the screen's own dialogs.</summary>
Partial Public Class PolicyJobTests

    ''' <summary>All nodes of a tree, depth first.</summary>
    Private Iterator Function Nodes(tree As TreeView) As IEnumerable(Of TreeNode)
        For Each n In All(tree.Nodes)
            Yield n
        Next
    End Function

    <Fact>
    Public Sub M18_TheBudgetSettingAndResponsibilityTabsOpenOnTheBranch()
        Dim form = Open("mnuPOAcqBudget")
        Dim tabs = Session.Find(Of TabControl)(form, "tabBudget")
        For Each page In {"tbSetting", "tbLocResp"}
            Assert.Empty(Session.Answering("OK", Sub() tabs.SelectedTab = Session.Find(Of TabPage)(form, page)))
        Next
        Assert.Equal(CDec(Library.LibConfig.LocationID), Session.Find(Of ComboBox)(form, "cmblocation").SelectedValue)
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_TheMainBudgetAndItsSourceDialogsAskForWhatIsMissing()
        Dim source As New PolicyManagement.FrmBudgetResourceDialog("add", "", "", "", "", "", "")
        source.Show()
        Assert.Equal({"กรุณาระบุแหล่งที่มาของงบประมาณ"}, Session.Answering("OK", Sub() Session.Find(Of Button)(source, "btnSave").PerformClick()))
        source.Close()
        Dim main As New PolicyManagement.FrmAddBudgetMain("2570", "1")
        main.Show()
        Assert.Equal({"กรุณาระบุผู้อนุมัติงบประมาณ"}, Session.Answering("OK", Sub() Session.Find(Of Button)(main, "btnSave").PerformClick()))
        main.Close()
    End Sub

    <Fact>
    Public Sub M18_ASubBudgetStartsInItsParentsBranch()
        Dim branch = CDec(Scalar("select rootparent from lib_acqunitpolicy where upid=1"))
        Dim dialog As New PolicyManagement.FrmAddBudget("1", "2001", "1", 1, "1")
        Assert.Equal(branch, Session.Find(Of ComboBox)(dialog, "cmbLocation").SelectedValue)
        dialog.Close()
    End Sub

    <Fact>
    Public Sub M19_ABudgetIsTransferredOnceTransferIsAllowedAndAFileAttached()
        db.Execute("update lib_acqunitpolicy set transferflag=1 where upid=2")
        Dim before = Val(Scalar("select balance from lib_acqunitpolicy where upid=2")) - Val(Scalar("select balancetemp from lib_acqunitpolicy where upid=1"))
        Dim transfers = Val(Scalar("select count(*) from lib_acqtransfer where tnfamount=1000"))
        Dim form = Open("mnuTransaction")
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = "1")
        Assert.Single(Session.Answering("OK", Sub() Item(form, "tsbNewTransfer").PerformClick()))
        Session.Find(Of CheckBox)(form, "ckbTransfer").Checked = True
        Dim approval = IO.Path.Combine(IO.Path.GetTempPath, "approval.docx")
        IO.File.WriteAllText(approval, "approved")
        Dim filled = False, picked = False, saved = False, printed As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If TypeOf f Is PolicyManagement.FrmSelectBudget AndAlso Not picked Then
                                       picked = True
                                       Dim units = Session.Find(Of TreeView)(f, "trvBudget")
                                       units.SelectedNode = Nodes(units).First(Function(n) CStr(n.Tag) = "2")
                                       f.BeginInvoke(Sub() Session.Find(Of Button)(f, "btnOK").PerformClick())
                                       Return
                                   ElseIf TypeOf f Is PolicyManagement.FrmBudgetTransferDialog AndAlso Not filled Then
                                       filled = True
                                       Session.Find(Of TextBox)(f, "txtTransferMoney").Text = "1000"
                                       Session.Raise(f, "txtTransferMoney_Leave", Nothing, EventArgs.Empty)
                                       Session.Find(Of TextBox)(f, "txtPath").Text = approval
                                       f.BeginInvoke(Sub() Session.Find(Of Button)(f, "btnSelectBudget").PerformClick())
                                       Return
                                   ElseIf TypeOf f Is PolicyManagement.FrmBudgetTransferDialog AndAlso Not saved AndAlso Session.Find(Of TextBox)(f, "txtToCODE").Text = "SCI" Then
                                       saved = True
                                       Session.Raise(f, "btnSave_Click", Nothing, EventArgs.Empty)
                                       Return
                                   End If
                               Next
                           End Sub
        ' The confirmation and the offer to print the transfer are answered Yes, and the document
        ' read and closed; the save that shows them runs inside the first timer's tick, so a second
        ' timer answers.
        Dim answers As New Timer With {.Interval = 200}
        AddHandler answers.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form).ToList
                                         If f.GetType.FullName.Contains("MessageBox") Then
                                             f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                         ElseIf TypeOf f Is PolicyManagement.FrmBudgetDoc AndAlso f.Visible Then
                                             Dim viewer = Session.Find(Of Microsoft.Reporting.WinForms.ReportViewer)(f, "ReportViewer1")
                                             Dim page = Xml.Linq.XDocument.Load(viewer.LocalReport.ReportPath).Descendants.First(Function(x) x.Name.LocalName = "PageWidth").Value
                                             Dim doc = CType(viewer.LocalReport.DataSources(0).Value, DataTable)
                                             printed = page & "|" & doc.Rows.Count & "|" & (CStr(doc.Rows(0)("SUBJECT")) <> "") & "|" & CStr(doc.Rows(0)("toname"))
                                             f.Close()
                                         End If
                                     Next
                                 End Sub
        t.Start()
        answers.Start()
        Try
            Item(form, "tsbNewTransfer").PerformClick()
        Finally
            t.Stop()
            answers.Stop()
        End Try
        ' The transfer document is laid out on the location's A4 page with the transfer, the texts of
        ' its template and the receiving unit.
        Dim receiver = New PolicyManagement.AcqPolicy().GetBudgetName("2")
        Assert.Equal("21cm|1|True|" & receiver, printed)
        Assert.Equal(transfers + 1, Val(Scalar("select count(*) from lib_acqtransfer where tnfamount=1000")))
        ' The receiving unit gains the amount and the giving unit's reserve loses it, once.
        Assert.Equal(before + 2000, Val(Scalar("select balance from lib_acqunitpolicy where upid=2")) - Val(Scalar("select balancetemp from lib_acqunitpolicy where upid=1")))
        Dim document = CLng(Scalar("select max(tnfid) from lib_acqtransfer")).ToString("000000") & ".docx"
        Assert.Equal("2", Scalar("select count(*) from lib_acqtransaction where acqtstdocno=:d", New SQLParam(":d", document)))
        Assert.Equal("approved", New Net.WebClient().DownloadString("http://127.0.0.1/acquisition/approve/transfer/" & document))
        Assert.Contains(Session.Find(Of DataGridView)(form, "dgvBudget").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColDOC").Value) = document.Substring(0, 6))
        ' The list's current transfer prints from the list as well (M28).
        printed = ""
        answers.Start()
        Try
            Item(form, "tsbPrint").PerformClick()
        Finally
            answers.Stop()
        End Try
        Assert.Equal("21cm|1|True|" & receiver, printed)
        form.Close()
    End Sub

    <Fact>
    Public Sub M19_ALendingMovesEachUnitsBalanceOnce()
        ' Lent at once (BRAPVFLAG 0): the science faculty (upid 2) lends 1,500 to the arts faculty (3).
        Dim read = Function() (From u In {2, 3} From c In {"balance", "balancetemp"} Select Val(Scalar("select " & c & " from lib_acqunitpolicy where upid=" & u))).ToArray
        Dim before = read()
        db.Execute("update lib_parameter set value='0' where upper(key)='BRAPVFLAG'")
        Dim form = Open("mnuTransaction")
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = "2")
        Dim approval = IO.Path.Combine(IO.Path.GetTempPath, "lending.docx")
        IO.File.WriteAllText(approval, "approved")
        Dim filled = False, picked = False, saved = False
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If TypeOf f Is PolicyManagement.FrmSelectBudget AndAlso Not picked Then
                                       picked = True
                                       Dim units = Session.Find(Of TreeView)(f, "trvBudget")
                                       units.SelectedNode = Nodes(units).First(Function(n) CStr(n.Tag) = "3")
                                       f.BeginInvoke(Sub() Session.Find(Of Button)(f, "btnOK").PerformClick())
                                   ElseIf TypeOf f Is PolicyManagement.FrmBudgetLendDialog AndAlso Not filled Then
                                       filled = True
                                       Session.Find(Of TextBox)(f, "txtTransferMoney").Text = "1500"
                                       Session.Raise(f, "txtTransferMoney_Leave", Nothing, EventArgs.Empty)
                                       Session.Find(Of TextBox)(f, "txtPath").Text = approval
                                       f.BeginInvoke(Sub() Session.Find(Of Button)(f, "btnSelectBudget").PerformClick())
                                   ElseIf TypeOf f Is PolicyManagement.FrmBudgetLendDialog AndAlso Not saved AndAlso Session.Find(Of TextBox)(f, "txtToCODE").Text = "ART" Then
                                       saved = True
                                       Session.Raise(f, "btnSave_Click", Nothing, EventArgs.Empty)
                                   Else
                                       Continue For
                                   End If
                                   Return
                               Next
                           End Sub
        ' The confirmation and the offer to print are answered Yes and the document closed; the save
        ' runs inside the first timer's tick, so a second timer answers.
        Dim answers As New Timer With {.Interval = 200}
        AddHandler answers.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form).ToList
                                         If f.GetType.FullName.Contains("MessageBox") Then
                                             f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                         ElseIf TypeOf f Is PolicyManagement.FrmBudgetDoc AndAlso f.Visible Then
                                             f.Close()
                                         End If
                                     Next
                                 End Sub
        t.Start()
        answers.Start()
        Try
            Item(form, "tsbNewLend").PerformClick()
        Finally
            t.Stop()
            answers.Stop()
            db.Execute("update lib_parameter set value='1' where upper(key)='BRAPVFLAG'")
        End Try
        form.Close()
        ' Each unit's balance and reserve move by the amount, once.
        Dim after = read()
        Assert.Equal({-1500.0, -1500.0, 1500.0, 1500.0}, after.Select(Function(v, i) v - before(i)))
    End Sub

    <Fact>
    Public Sub M19_TheScreenShowsWhetherTheUnitMayTransferAndRefusesOneThatMayNot()
        Dim form = Open("mnuTransaction")
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        Dim allowed = Session.Find(Of CheckBox)(form, "ckbTransfer")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = "2")
        Assert.True(allowed.Checked)
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = "1")
        Assert.False(allowed.Checked)
        Assert.Contains("ไม่อนุญาตให้โอนงบประมาณ", Session.Answering("OK", Sub() Item(form, "tsbNewTransfer").PerformClick()).Single)
        form.Close()
    End Sub

    <Fact>
    Public Sub M19_EachBudgetMoveTakesTheGiversMoneyOffAndAddsTheReceiversWithItsText()
        ' The types as the budget screens write them; 3, 5, 8, 23 and 25 for the unit that gives.
        Dim policy As New PolicyManagement.AcqPolicy
        Dim conn As New DbExecute
        Dim got As New List(Of String)
        Assert.True(conn.OpenConn)
        Dim cmd = conn.Conn.CreateCommand
        cmd.Transaction = conn.Conn.BeginTransaction
        Try
            For Each type In {"1", "3", "4", "5", "6", "7", "8", "23", "24", "25", "26"}
                cmd.CommandText = policy.INSERT_TRANSACTION("", "2", "2", "1", 100, type, "", "LIB", "", cmd)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "select realamount, tempamount, realbalance, balancestart, note from lib_acqtransaction where acqtstid = (select max(acqtstid) from lib_acqtransaction)"
                Using r = cmd.ExecuteReader
                    r.Read()
                    Dim note = r(4).ToString
                    got.Add(String.Join(" ", type, Val(r(0).ToString), Val(r(1).ToString), Val(r(2).ToString) - Val(r(3).ToString), note.EndsWith("(LIB)") AndAlso note <> "(LIB)"))
                End Using
            Next
        Finally
            cmd.Transaction.Rollback()
            conn.CloseConn()
        End Try
        Assert.Equal({"1 100 100 100 True", "3 -100 -100 -100 True", "4 100 100 100 True", "5 -100 -100 -100 True", "6 100 100 100 True", "7 100 100 100 True",
                      "8 -100 -100 -100 True", "23 -100 -100 -100 True", "24 100 100 100 True", "25 -100 -100 -100 True", "26 100 100 100 True"}, got)
    End Sub

    <Fact>
    Public Sub M19_TheLendingDocumentCarriesItsTemplateAndTheLenderAndBorrower()
        ' A borrowing as the lend dialog saves it: the unit it was opened on (1) lends to the unit picked (2).
        db.Execute("insert into lib_acqborrowing (borid, borcode, borrower, lender, bordate, bortime, boramount, borstatus, bortype, officerid, payflag) values (901, '000901', 2, 1, '25691215', '100000', 1500, 0, 1, 1, 0)")
        Dim policy As New PolicyManagement.AcqPolicy
        Dim doc = policy.GetDocument("borrow", "borrow-TH", True, "901", "", 0).Rows(0)
        Assert.Equal("การยืมงบประมาณ|ขอแสดงความนับถือ|" & policy.GetBudgetName("1") & "|" & policy.GetBudgetName("2"),
                     String.Join("|", doc("subject"), doc("footer"), doc("fromname"), doc("toname")))
    End Sub

    <Fact>
    Public Sub M19_ALoanPickedOnTheLendingListIsTheOneItsPayDetailsComeFrom()
        ' Science (upid 2) lent to arts twice; the older loan (902) comes first in the borrowing table.
        For Each l In {"902 25000101", "903 25691216"}
            Dim p = l.Split(" "c)
            db.Execute("insert into lib_acqborrowing (borid, borcode, borrower, lender, bordate, bortime, boramount, borstatus, bortype, officerid, payflag) values (:b, :b2, 3, 2, :d, '100000', 500, 1, 1, 1, 0)",
                       New SQLParam(":b", p(0)), New SQLParam(":b2", "000" & p(0)), New SQLParam(":d", p(1)))
            db.Execute("insert into lib_acqtransaction (unitid, upid, budgetid, acqtstdocno, acqtstdate, acqtsttime, balancestart, realamount, realbalance, tempamount, tempbalance, tstypeid, note) values (2, 2, 1, :doc, :d, '100000', 0, -500, 0, -500, 0, 8, 'ART')",
                       New SQLParam(":doc", "000" & p(0) & ".docx"), New SQLParam(":d", p(1)))
        Next
        Dim form = Open("mnuTransaction")
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = "2")
        Dim lend = Session.Find(Of DataGridView)(form, "dgvLend")
        lend.CurrentCell = lend.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColDOC2").Value) = "000903").Cells("ColDOC2")
        Assert.Equal("903", CStr(form.GetType.GetField("curBorID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form)))
        form.Close()
    End Sub

    ''' <summary>
    ''' Two budget years of their own: in the first (closed since) the arts faculty borrowed 1,760 from
    ''' science and has not paid it back; the next waits for allocation, its structure copied and
    ''' science and arts given 30,000 and 20,000. The units' upids by code, the next year and budget.
    ''' </summary>
    Private Function LentTheYearBefore() As Dictionary(Of String, String)
        Dim k As New Dictionary(Of String, String)
        Dim first = CLng(Scalar("select nvl(max(budgetid), 0) + 1 from lib_acqbudget"))
        k("budget") = (first + 1).ToString
        k("year") = (3001 + first).ToString
        For Each b In {first, first + 1}
            db.Execute("insert into lib_acqbudget (budgetid, year, status, copyflag, startdate, enddate, lastusedate) values (:b, :y, :s, 1, '25701001', '25710930', '25710930')",
                       New SQLParam(":b", b.ToString), New SQLParam(":y", (3000 + b).ToString), New SQLParam(":s", If(b = first, "2", "0")))
        Next
        For Each u In {Tuple.Create("SCI0", first, 2, "", 100000), Tuple.Create("ART0", first, 3, "", 50000), Tuple.Create("LIB", first + 1, 1, "", 100000),
                       Tuple.Create("SCI", first + 1, 2, "LIB", 30000), Tuple.Create("ART", first + 1, 3, "LIB", 20000)}
            db.Execute("insert into lib_acqunitpolicy (budgetid, unitid, parentup, amount, balance, balancetemp, status, lendflag) values (:b, :u, :p, :a, :a2, :a3, 0, 1)",
                       New SQLParam(":b", u.Item2.ToString), New SQLParam(":u", u.Item3.ToString), New SQLParam(":p", If(u.Item4 = "", "0", k(u.Item4))),
                       New SQLParam(":a", u.Item5.ToString), New SQLParam(":a2", u.Item5.ToString), New SQLParam(":a3", u.Item5.ToString))
            k(u.Item1) = Scalar("select upid from lib_acqunitpolicy where budgetid = :b and unitid = :u", New SQLParam(":b", u.Item2.ToString), New SQLParam(":u", u.Item3.ToString))
        Next
        db.Execute("insert into lib_acqborrowing (borid, borcode, borrower, lender, boramount, borstatus, bortype, officerid, payflag) values (:id, :code, :r, :l, 1760, 1, 1, 1, 0)",
                   New SQLParam(":id", (900 + first).ToString), New SQLParam(":code", (900 + first).ToString), New SQLParam(":r", k("ART0")), New SQLParam(":l", k("SCI0")))
        Return k
    End Function

    ''' <summary>An item of the budget screen's menu on the tree.</summary>
    Private Function BudgetMenu(form As Form, name As String) As ToolStripItem
        Return CType(form.GetType.GetProperty("msBudget", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form), ContextMenuStrip).Items(name)
    End Function

    ''' <summary>Clicks the menu item, fills the dialog of that type it opens and saves it, answering OK.</summary>
    Private Function InDialog(Of T As Form)(item As ToolStripItem, fill As Action(Of T)) As List(Of String)
        Dim tick As New Timer With {.Interval = 200}
        AddHandler tick.Tick, Sub()
                                  Dim d = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  If d Is Nothing OrElse Not d.Visible Then Return
                                  tick.Stop()
                                  fill(d)
                                  Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                              End Sub
        tick.Start()
        Try
            Return Session.Answering("OK", Sub() item.PerformClick())
        Finally
            tick.Stop()
        End Try
    End Function

    <Fact>
    Public Sub M18_LastYearsLendingIsRepaidFromTheNextYearsBudgetOnce()
        Dim k = LentTheYearBefore()
        Dim form As New PolicyManagement.FrmBudgetManagement(k("year"), k("budget"), "0")
        form.Show()
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = k("ART"))
        Dim repay = BudgetMenu(form, "msBorrowing")
        Assert.True(repay.Enabled)
        Assert.Equal({"บันทึกข้อมูลเรียบร้อยแล้ว"}, InDialog(Of PolicyManagement.DlgClearBorrowing)(repay, Sub(d) Session.Find(Of DataGridView)(d, "dgvBorrow").Rows(0).Cells("Colcheck").Value = True))
        ' The borrower's balance and ledger lose 1,760 (type 23), the lender's gain it (24), once; the loan is paid.
        Dim moved = Function(unit As String, type As String) Val(Scalar("select balance from lib_acqunitpolicy where upid = :u", New SQLParam(":u", k(unit)))) & " " &
                        Val(Scalar("select sum(realamount) from lib_acqtransaction where upid = :u and tstypeid = :t", New SQLParam(":u", k(unit)), New SQLParam(":t", type)))
        Assert.Equal({"18240 -1760", "31760 1760"}, {moved("ART", "23"), moved("SCI", "24")})
        Assert.Equal("1", Scalar("select payflag from lib_acqborrowing where borrower = :r", New SQLParam(":r", k("ART0"))))
        Assert.False(repay.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_TwoLoansTickedTogetherAreEachRepaidToTheirOwnLender()
        Dim k = LentTheYearBefore()
        ' The arts faculty also borrowed 500 from the library in the year before.
        Dim before = (CLng(k("budget")) - 1).ToString
        db.Execute("insert into lib_acqunitpolicy (budgetid, unitid, parentup, amount, balance, balancetemp, status, lendflag) values (:b, 1, 0, 100000, 100000, 100000, 0, 1)", New SQLParam(":b", before))
        Dim lib0 = Scalar("select upid from lib_acqunitpolicy where budgetid = :b and unitid = 1", New SQLParam(":b", before))
        db.Execute("insert into lib_acqborrowing (borid, borcode, borrower, lender, boramount, borstatus, bortype, officerid, payflag) values (:id, :code, :r, :l, 500, 1, 1, 1, 0)",
                   New SQLParam(":id", (800 + CLng(before)).ToString), New SQLParam(":code", (800 + CLng(before)).ToString), New SQLParam(":r", k("ART0")), New SQLParam(":l", lib0))
        Dim form As New PolicyManagement.FrmBudgetManagement(k("year"), k("budget"), "0")
        form.Show()
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = k("ART"))
        InDialog(Of PolicyManagement.DlgClearBorrowing)(BudgetMenu(form, "msBorrowing"),
            Sub(d)
                For Each r As DataGridViewRow In Session.Find(Of DataGridView)(d, "dgvBorrow").Rows
                    r.Cells("Colcheck").Value = True
                Next
            End Sub)
        Dim balance = Function(unit As String) Val(Scalar("select balance from lib_acqunitpolicy where upid = :u", New SQLParam(":u", k(unit))))
        Assert.Equal({17740.0, 31760.0, 100500.0}, {balance("ART"), balance("SCI"), balance("LIB")})
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_TheTreeStaysWholeAfterAUnitsDetailsAreSaved()
        Dim k = LentTheYearBefore()
        Dim form As New PolicyManagement.FrmBudgetManagement(k("year"), k("budget"), "0")
        form.Show()
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = k("SCI"))
        InDialog(Of PolicyManagement.DlgBudgetDetail)(BudgetMenu(form, "msDetail"), Sub(d) Session.Find(Of TextBox)(d, "txtAmount").Text = "35000")
        Assert.Equal(35000.0, Val(Scalar("select amount from lib_acqunitpolicy where upid = :u", New SQLParam(":u", k("SCI")))))
        Assert.Equal({k("LIB"), k("SCI"), k("ART")}, Nodes(tree).Select(Function(n) CStr(n.Tag)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_ALoweredAllocationGoesBackToTheParent()
        Dim k = LentTheYearBefore()
        Dim form As New PolicyManagement.FrmBudgetManagement(k("year"), k("budget"), "0")
        form.Show()
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = k("SCI"))
        ' Science goes from 30,000 to 25,000: the amount is left without a warning and saved.
        Dim lower = Sub(d As PolicyManagement.DlgBudgetDetail)
                        Session.Find(Of TextBox)(d, "txtAmount").Text = "25000"
                        Session.Raise(d, "txtAmount_Leave", Nothing, EventArgs.Empty)
                    End Sub
        Assert.Equal({"บันทึกข้อมูลเรียบร้อย"}, InDialog(Of PolicyManagement.DlgBudgetDetail)(BudgetMenu(form, "msDetail"), lower))
        Dim unit = Function(c As String, u As String) Val(Scalar("select " & c & " from lib_acqunitpolicy where upid = :u", New SQLParam(":u", k(u))))
        Assert.Equal({25000.0, 105000.0}, {unit("amount", "SCI"), unit("balance", "LIB")})
        ' The unit's row of the move names the parent that takes the 5,000 back.
        Assert.EndsWith("(LIB)", Scalar("select note from lib_acqtransaction where upid = :u and tstypeid = 25", New SQLParam(":u", k("SCI"))))
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_AUnitWithNothingAllocatedIsDeletedFromTheTree()
        Dim k = LentTheYearBefore()
        db.Execute("update lib_acqunitpolicy set amount = 0 where upid = :u", New SQLParam(":u", k("SCI")))
        Dim form As New PolicyManagement.FrmBudgetManagement(k("year"), k("budget"), "0")
        form.Show()
        Dim tree = Session.Find(Of TreeView)(form, "trvBudget")
        tree.SelectedNode = Nodes(tree).First(Function(n) CStr(n.Tag) = k("SCI"))
        Assert.Single(Session.Answering("Yes", Sub() BudgetMenu(form, "msDelBudget").PerformClick()))
        ' The science faculty is marked deleted and leaves the tree; the others stay.
        Assert.Equal("2", Scalar("select status from lib_acqunitpolicy where upid = :u", New SQLParam(":u", k("SCI"))))
        Assert.Equal({k("LIB"), k("ART")}, Nodes(tree).Select(Function(n) CStr(n.Tag)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_TheBudgetPickedGivesWhetherItMayLendAndTransfer()
        Dim k = LentTheYearBefore()
        db.Execute("update lib_acqunitpolicy set transferflag = 1 where upid = :u", New SQLParam(":u", k("SCI")))
        Dim pick As New PolicyManagement.DlgSelectBudget2(k("year"))
        pick.Show()
        Dim tree = Session.Find(Of BelsaVik.TreeGridView)(pick, "tgvBudget")
        tree.CurrentCell = tree.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Colupid").Value) = k("SCI")).Cells(0)
        Session.Find(Of Button)(pick, "btnOK").PerformClick()
        Assert.Equal({1, 1}, {pick._LendFlag, pick._TransferFlag})
    End Sub

    <Theory>
    <InlineData(GetType(PolicyManagement.DlgCopyBudgetStruct))>
    <InlineData(GetType(PolicyManagement.DlgCopyBudgetStruct2))>
    Public Sub M18_TheCopyDialogShowsTheSourceYearApartFromTheTarget(copyDialog As Type)
        Dim dialog = CType(Activator.CreateInstance(copyDialog, "2570", 1, "1", "2571", "2", "0"), Form)
        dialog.Show()
        Dim rows As New List(Of String)
        For Each side In {"S", "T"}
            Dim states = {"wait", "open", "close", "before"}.Select(Function(s) Session.Find(Of RadioButton)(dialog, "rdn" & side & s)).ToList
            Dim row = states(0).Parent
            Dim table = TryCast(row.Parent, TableLayoutPanel)
            rows.Add(If(table Is Nothing, "", table.GetControlFromPosition(0, table.GetRow(row)).Text) & " " &
                     String.Join(",", states.Where(Function(r) r.Parent Is row).Select(Function(r) r.Text & If(r.Checked, "*", ""))))
        Next
        ' Each year's states in a row of their own, named by the label before them.
        Assert.Equal({"สถานะปีต้นทาง รอจัดสรร,เปิดใช้งาน*,ปิดงบประมาณ,ใช้งบประมาณก่อนได้รับจัดสรร", "สถานะปีปลายทาง รอจัดสรร*,เปิดใช้งาน,ปิดงบประมาณ,ใช้งบประมาณก่อนได้รับจัดสรร"}, rows)
        dialog.Close()
    End Sub

    <Fact>
    Public Sub M18_TheBudgetScreenShowsItsYearsStatusInFullOnOpen()
        Dim k = LentTheYearBefore()
        Dim form As New PolicyManagement.FrmBudgetManagement(k("year"), k("budget"), "0")
        form.Show()
        Dim status = Session.Find(Of Label)(form, "lblBudgetStatus")
        Assert.Equal("สถานะงบประมาณ : รอจัดสรรงบประมาณ", status.Text)
        ' The whole text fits in the year's row, which ends at the left panel's edge.
        Assert.InRange(status.Left + status.PreferredWidth, 0, status.Parent.ClientSize.Width)
        form.Close()
    End Sub

    <Fact>
    Public Sub M18_ANewBudgetSavedTwiceIsStoredOnce()
        Dim budget As New PolicyManagement.FrmBudgetMainConfig(PolicyManagement.OpenMode.New_Record)
        budget.Show()
        Dim year = Session.Find(Of TextBox)(budget, "txtYear").Text
        For i = 1 To 2
            Session.Answering("OK", Sub() Session.Find(Of Button)(budget, "btnSave").PerformClick())
        Next
        budget.Close()
        Assert.Equal("1", Scalar("select count(*) from lib_acqbudget where year=:y", New SQLParam(":y", year)))
    End Sub

    <Fact>
    Public Sub M18_AUnitDeletedFromTheMainBudgetTakesItsSubUnitsEachWithItsOwnAmount()
        Dim k = LentTheYearBefore()
        db.Execute("update lib_acqbudget set lasttransacdate = '25710930' where budgetid = :b", New SQLParam(":b", k("budget")))
        Dim config As New PolicyManagement.FrmBudgetMainConfig(PolicyManagement.OpenMode.Edit_Record, k("budget"))
        config.Show()
        Dim grid = Session.Find(Of DataGridView)(config, "dgvMainBudget")
        grid.CurrentCell = grid.Rows(0).Cells("coldel")
        Session.Answering("Yes", Sub() Session.Raise(config, "dgvMainBudget_CellContentClick", grid, New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, 0)))
        config.Close()
        ' The central library and its two faculties are deleted; each one's ledger loses its own amount (type 25).
        Dim deleted = Function(unit As String) Scalar("select status from lib_acqunitpolicy where upid = :u", New SQLParam(":u", k(unit))) & " " &
                          Val(Scalar("select sum(realamount) from lib_acqtransaction where upid = :u and tstypeid = 25", New SQLParam(":u", k(unit))))
        Assert.Equal({"2 -100000", "2 -30000", "2 -20000"}, {deleted("LIB"), deleted("SCI"), deleted("ART")})
    End Sub

    <Fact>
    Public Sub M18_ASourceOpenedToEditKeepsItsSourceAndName()
        Dim source As New PolicyManagement.FrmBudgetResourceDialog("edit", "เงินรายได้", "1,000.00", "", "", "2", "")
        source.Show()
        Assert.Empty(Session.Answering("OK", Sub() Session.Find(Of Button)(source, "btnSave").PerformClick()))
        Assert.Equal({"2", "เงินรายได้", "OK"}, {source._BGID, source._Name, source.DialogResult.ToString})
        source.Close()
    End Sub
End Class
