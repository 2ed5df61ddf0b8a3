Imports BelsaVik.Database

''' <summary>
''' Jobs A13 (quotations), A29 (book fair) and A30 (e-databases), each reached as the program
''' reaches it, on db/seed/acquisition.sql.
''' </summary>
Public Class QuotationBookFairEDBTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Global.Acquisition.FrmMenu

    Public Sub New()
        Session.SignIn()
        BelsaVik.PublicVar.MainForm.WindowState = FormWindowState.Normal
        BelsaVik.PublicVar.MainForm.Bounds = New Drawing.Rectangle(0, 0, 1360, 760)
        menu = New Global.Acquisition.FrmMenu
    End Sub

    Private Function Scalar(sql As String) As String
        Return Convert.ToString(db.GetResult(sql))
    End Function

    ''' <summary>The screen's own field of that name, declared on its class or a base class.</summary>
    Private Shared Function Field(Of T)(owner As Object, name As String) As T
        Dim type = owner.GetType
        Do While type IsNot Nothing
            Dim f = type.GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        Loop
        Throw New MissingMemberException(owner.GetType.Name, name)
    End Function

    ''' <summary>
    ''' Runs action, answering each message box with answer and handing each other dialog to
    ''' handlers(its type name) (closed with OK when none is given); returns what was seen.
    ''' </summary>
    Private Shared Function Run(answer As String, action As Action, Optional handlers As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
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
                                       Dim buttons = f.Controls.OfType(Of Button).ToList
                                       Dim b = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = answer), buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "OK"))
                                       f.BeginInvoke(New Action(Sub() If b IsNot Nothing Then b.PerformClick() Else dialog.Close()))
                                   Else
                                       seen.Add(f.GetType.Name)
                                       Dim handle As Action(Of Form) = Nothing
                                       If handlers Is Nothing OrElse Not handlers.TryGetValue(f.GetType.Name, handle) Then handle = Sub(x) x.DialogResult = DialogResult.OK
                                       ' A failing step closes its dialog, so the test fails instead of hanging.
                                       f.BeginInvoke(New Action(Sub()
                                                                    Try
                                                                        handle(dialog)
                                                                        ' A dialog its steps left open (a refused save) is closed.
                                                                        If dialog.Visible AndAlso dialog.DialogResult = DialogResult.None Then dialog.Close()
                                                                    Catch ex As Exception
                                                                        seen.Add(ex.ToString)
                                                                        dialog.Close()
                                                                    End Try
                                                                End Sub))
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

    ''' <summary>Opens the node's screen as the menu does; fails on any message it shows.</summary>
    Private Function Open(node As String) As Form
        Dim form As Form = Nothing
        Dim asked = Session.Answering("OK", Sub() form = Session.OpenFromMenu(menu, node))
        Assert.True(asked.Count = 0, node & ": " & String.Join(" | ", asked))
        Return form
    End Function

    ''' <summary>The page (user control) the tab control of the screen shows at index.</summary>
    Private Shared Function Page(form As Form, tabs As String, index As Integer) As UserControl
        Dim tc = Session.Find(Of TabControl)(form, tabs)
        Dim asked = Session.Answering("OK", Sub() tc.SelectedIndex = index)
        Assert.True(asked.Count = 0, String.Join(" | ", asked))
        ' The one on top, as the officer sees it (the request page also puts a response page there).
        Return tc.TabPages(index).Controls.OfType(Of UserControl).First
    End Function

    ''' <summary>Ticks the rows of a list page whose field holds one of the values; returns the list.</summary>
    Private Shared Function Tick(page As UserControl, column As String, ParamArray values() As String) As DataGridView
        Dim grid = Field(Of DataGridView)(page, "dgvList")
        For Each r As DataGridViewRow In grid.Rows
            If values.Contains(Convert.ToString(DirectCast(r.DataBoundItem, DataRowView)(column))) Then
                r.Cells("ColCheck").Value = True
                grid.CurrentCell = r.Cells("ColCheck")
            End If
        Next
        Return grid
    End Function

    Private Shared Sub SetField(owner As Object, name As String, value As Object)
        owner.GetType.GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(owner, value)
    End Sub

    ''' <summary>Clicks the page's tool-strip button of that text.</summary>
    Private Shared Sub Click(page As UserControl, text As String)
        Field(Of ToolStrip)(page, "tsTool").Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = text).PerformClick()
    End Sub

    <Fact>
    Public Sub A30_WebSuggestedEDatabaseTriedOrderedReceivedAndInUse()
        ' Selection screen, e-database tab: both web suggestions become suggested e-databases.
        Dim selection = Open("selectacq")
        Dim web = Page(selection, "TabControl1", 2)
        Tick(web, "esgid", "1", "2")
        Dim asked = Run("Yes", Sub() Click(web, "เสนอทดลองใช้"))
        selection.Close()
        Assert.True(Scalar("select count(*) from lib_acqedb where edbstatus = 200 and edborigin = 'WEB'") = "2", String.Join(" | ", asked))
        ' Trial approval document for both.
        Dim apv = Open("edb-apvtrial")
        Dim suggested = Page(apv, "TabControl1", 0)
        Tick(suggested, "edbtitle", "ฐานข้อมูลวารสารวิทยาศาสตร์", "ฐานข้อมูลกฎหมายไทย")
        Dim doc = New Dictionary(Of String, Action(Of Form)) From {{"FrmAddTrialDocNo", Sub(d)
                                                                                          Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                          Session.Find(Of TextBox)(d, "txtNo").Text = "EDB-T001"
                                                                                          Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                          ' The approver, as Patron's member search hands him back: the officer.
                                                                                          SetField(d, "sUserID", "1")
                                                                                          Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                      End Sub}}
        asked = Run("OK", Sub() Click(suggested, "จัดทำใบขออนุมัติทดลองใช้"), doc)
        Assert.True(asked.Take(3).SequenceEqual({"FrmAddTrialDocNo", "โปรดระบุเลขที่หนังสือ", "โปรดระบุผู้อนุมัติ"}), String.Join(" | ", asked))
        Assert.True(Scalar("select count(*) from lib_acqedb where edbstatus = 201") = "2", String.Join(" | ", asked))
        ' The approver approves the science database and rejects the law one, once without the
        ' reason the rejection needs.
        Dim waiting = Page(apv, "TabControl1", 1)
        Dim decide = New Dictionary(Of String, Action(Of Form)) From {{"FrmEDBApprove", Sub(d)
                                                                                          Dim g = Session.Find(Of DataGridView)(d, "dgvApprove")
                                                                                          Dim law = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColTitle").Value) = "ฐานข้อมูลกฎหมายไทย")
                                                                                          law.Cells("Colapprove").Value = False
                                                                                          law.Cells("Colnotapprove").Value = True
                                                                                          Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)
                                                                                          law.Cells("Colapvreason").Value = "ซ้ำกับฐานข้อมูลที่มีอยู่"
                                                                                          Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)
                                                                                      End Sub}}
        asked = Run("Yes", Sub() Click(waiting, "บันทึกผลการอนุมัติ"), decide)
        Assert.True(asked.Contains("FrmEDBApprove") AndAlso asked.Any(Function(m) m.Contains("ต้องระบุเหตุผลการพิจารณากรณีไม่อนุมัติ")), String.Join(" | ", asked))
        Assert.True(Scalar("select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์'") = "202", String.Join(" | ", asked))
        Assert.Equal("203", Scalar("select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลกฎหมายไทย'"))
        ' The letter asking the vendor to open the trial, printed.
        Dim vendor = Page(apv, "TabControl1", 3)
        asked = Run("Yes", Sub() Click(vendor, "จัดทำหนังสือแจ้งผู้ขาย"), New Dictionary(Of String, Action(Of Form)) From {{"FrmContactVendorForTrial", Sub(d) Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)}})
        Assert.True(Scalar("select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์'") = "204", String.Join(" | ", asked))
        apv.Close()
        ' The trial screen lists the database on trial.
        Dim trial = Open("edb-trial")
        Dim grid = Field(Of DataGridView)(Page(trial, "TabControl1", 0), "dgvList")
        Assert.Equal({"ฐานข้อมูลวารสารวิทยาศาสตร์"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("edbtitle").Value)).ToArray)
        trial.Close()
        ' After the trial: its order approval document on a budget, approved, ordered.
        Dim order = Open("edb-order")
        Dim waitOrder = Page(order, "TabControl1", 0)
        Tick(waitOrder, "edbtitle", "ฐานข้อมูลวารสารวิทยาศาสตร์")
        Dim orderDoc = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmCreateEDBApvDoc", Sub(d)
                                       Session.Find(Of TextBox)(d, "txtNo").Text = "EDB-O001"
                                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                       Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                   End Sub},
            {"DlgSelectBudget2", Sub(d)
                                     Dim g = Session.Find(Of DataGridView)(d, "tgvBudget")
                                     g.CurrentCell = g.Rows(0).Cells(0)
                                     Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                 End Sub}}
        asked = Run("OK", Sub() Click(waitOrder, "จัดทำใบขออนุมัติสั่งซื้อ"), orderDoc)
        Assert.True(asked.Contains("โปรดระบุงบประมาณ") AndAlso Scalar("select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์'") = "211", String.Join(" | ", asked))
        asked = Run("Yes", Sub() Click(Page(order, "TabControl1", 1), "บันทึกผลการอนุมัติ"), New Dictionary(Of String, Action(Of Form)) From {{"FrmEDBApprove", Sub(d) Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)}})
        Assert.True(Scalar("select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์'") = "212", String.Join(" | ", asked))
        asked = Run("Yes", Sub() Click(Page(order, "TabControl1", 2), "พิมพ์ใบสั่งซื้อ"))
        Assert.True(Scalar("select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์'") = "214", String.Join(" | ", asked))
        order.Close()
        ' Received, then in use on the renewal screen.
        Dim receipt = Open("edb-receipt")
        Dim toReceive = Page(receipt, "TabControl1", 0)
        Tick(toReceive, "edbtitle", "ฐานข้อมูลวารสารวิทยาศาสตร์")
        asked = Run("Yes", Sub() Click(toReceive, "ตรวจรับ"))
        Assert.True(Scalar("select count(*) from lib_acqedb e join lib_acqedbexamine x on x.edbid = e.edbid where e.edbstatus = 215 and e.edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์'") = "1", String.Join(" | ", asked))
        receipt.Close()
        ' In use, titles are picked from it (one without its author, which is asked for).
        Dim use = Open("edb")
        Dim pick = Page(use, "TabControl1", 0)
        Dim titles = New Dictionary(Of String, Action(Of Form)) From {{"DlgAddPickandChoose", Sub(d)
                                                                                               Session.Find(Of TextBox)(d, "txtTitle").Text = "Journal of Information Science"
                                                                                               Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                                               Session.Find(Of TextBox)(d, "txtAuthor").Text = "CILIP"
                                                                                               Session.Find(Of TextBox)(d, "txtPrice").Text = "1200"
                                                                                               Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                                           End Sub}}
        asked = Run("Yes", Sub() Click(pick, "เพิ่มรายการ"), titles)
        Assert.True(asked.Contains("โปรดระบุชื่อผู้แต่ง") AndAlso Field(Of DataGridView)(pick, "dgvDetail").RowCount = 1, String.Join(" | ", asked))
        use.Close()
        ' Its renewal: approval document on a budget, approved, the vendor told, ordered, received.
        Dim renew = Open("edb-renew")
        Dim inUse = Page(renew, "TabControl1", 0)
        Tick(inUse, "edbtitle", "ฐานข้อมูลวารสารวิทยาศาสตร์")
        Dim renewal = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmAddRenewalDocNo", Sub(d)
                                       Session.Find(Of TextBox)(d, "txtNo").Text = "EDB-R001"
                                       Session.Raise(d, "btnSelectUser_Click", Nothing, EventArgs.Empty)
                                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                   End Sub},
            {"DlgSelectBudget2", orderDoc("DlgSelectBudget2")}}
        asked = Run("OK", Sub() Click(inUse, "จัดทำใบขออนุมัติต่ออายุ"), renewal)
        Dim renewed = "select edbstatus from lib_acqedb where edbtitle = 'ฐานข้อมูลวารสารวิทยาศาสตร์' and edbrnid is not null"
        Assert.True(Scalar(renewed) = "220", String.Join(" | ", asked))
        asked = Run("Yes", Sub() Click(Page(renew, "TabControl1", 1), "บันทึกผลการอนุมัติ"), New Dictionary(Of String, Action(Of Form)) From {{"FrmEDBApprove", Sub(d) Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)}})
        Assert.True(Scalar(renewed) = "221", String.Join(" | ", asked))
        Dim letters = Page(renew, "TabControl1", 3)
        asked = Run("Yes", Sub() Click(letters, "จัดทำหนังสือแจ้งผู้ขาย"), New Dictionary(Of String, Action(Of Form)) From {{"FrmContactVendorForTrial", Sub(d) Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)}})
        asked.AddRange(Run("Yes", Sub() Click(letters, "ยืนยันการสั่งซื้อ")))
        Assert.True(Scalar(renewed) = "224", String.Join(" | ", asked))
        renew.Close()
        ' The renewal received on a receipt of its own number is in use again.
        receipt = Open("edb-receipt")
        toReceive = Page(receipt, "TabControl1", 0)
        Tick(toReceive, "edbtitle", "ฐานข้อมูลวารสารวิทยาศาสตร์")
        asked = Run("Yes", Sub() Click(toReceive, "ตรวจรับ"))
        receipt.Close()
        Assert.True(Scalar("select count(distinct edbexcno) from lib_acqedbexamine") = "2", String.Join(" | ", asked))
        use = Open("edb")
        Assert.Equal({"ฐานข้อมูลวารสารวิทยาศาสตร์"}, Field(Of DataGridView)(Page(use, "TabControl1", 0), "dgvList").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("edbtitle").Value)).ToArray)
        use.Close()
    End Sub

    ''' <summary>Types a vendor's quotation into the response page and saves it; returns the messages.</summary>
    Private Shared Function Respond(page As UserControl, quoNo As String, price As String, net As String) As List(Of String)
        Session.Find(Of TextBox)(page, "txtQuoNo").Text = quoNo
        Session.Find(Of DateTimePicker)(page, "dtpQuoNo").Value = Date.Today
        Session.Find(Of DateTimePicker)(page, "dtpQuoEnd").Value = Date.Today.AddDays(30)
        Session.Find(Of TextBox)(page, "txtTransferTime").Text = "7"
        Session.Find(Of TextBox)(page, "txtPrice").Text = price
        Session.Find(Of TextBox)(page, "txtNetPrice").Text = net
        Return Run("Yes", Sub() Session.Raise(page, "btnSave_Click", Nothing, EventArgs.Empty))
    End Function

    <Fact>
    Public Sub A13_TwoVendorsQuoteAndTheCheaperIsChosen()
        ' The suggestion goes to acquisition and, from the selection screen, to price agreement.
        Dim suggestion = Open("suggestion")
        For Each r As DataGridViewRow In Session.Find(Of DataGridView)(suggestion, "dgvSuggestion").Rows
            If CStr(r.Cells("ColSGID").Value) = "41" Then r.Cells(0).Value = True
        Next
        Session.Answering("Yes", Sub() Session.Raise(suggestion, "BtnACQ_Click", Nothing, EventArgs.Empty))
        suggestion.Close()
        Dim acqbibid = Scalar("select max(acqbibid) from lib_acqitem where origin = 'SG' and originid = 41")
        Dim selection = Open("selectacq")
        For Each r As DataGridViewRow In Session.Find(Of DataGridView)(selection, "dgvSuggestion").Rows
            If CStr(r.Cells("ColACQBIBID").Value) = acqbibid Then r.Cells(0).Value = True
        Next
        Session.Answering("Yes", Sub() Session.Raise(selection, "btnQuotation_Click", Nothing, EventArgs.Empty))
        selection.Close()
        ' The dashboard's task of titles waiting for quotations opens the quotation screen.
        Dim dash = Open("dashboard")
        Dim task = Session.Find(Of DataGridView)(dash, "dgvDash").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColID").Value) = "quotation")
        Session.Answering("OK", Sub() Session.Raise(dash, "dgvDash_CellDoubleClick", Nothing, New DataGridViewCellEventArgs(0, task.Index)))
        Dim form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
        Assert.IsType(Of Global.Acquisition.FrmQuotation)(form)
        dash.Close()
        ' The request goes to vendors 1 and 4.
        Dim request = Page(form, "TabControl1", 0)
        For Each r As DataGridViewRow In Session.Find(Of DataGridView)(request, "dgvSuggestion").Rows
            If CStr(r.Cells("ColACQBIBID").Value) = acqbibid Then r.Cells(0).Value = True
        Next
        Dim vendors = New Dictionary(Of String, Action(Of Form)) From {{"FrmContactVendor", Sub(d)
                                                                                             For Each r As DataGridViewRow In Session.Find(Of DataGridView)(d, "dgvVendor").Rows
                                                                                                 If {"1", "4"}.Contains(CStr(r.Cells("ColVDID").Value)) Then r.Cells(0).Value = True
                                                                                             Next
                                                                                             Session.Find(Of DateTimePicker)(d, "dtpEnd").Value = Date.Today.AddDays(7)
                                                                                             Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                         End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(request, "btnCreateQuoDoc_Click", Nothing, EventArgs.Empty), vendors)
        Dim qtid = Scalar("select max(l.qtid) from lib_acqquotationlist l join lib_acqitem i on l.acqitemid = i.acqitemid where i.acqbibid = " & acqbibid)
        Assert.True(Scalar("select count(*) from lib_acqsendquo where qtid = " & qtid) = "2", String.Join(" | ", asked))
        ' The history lists the request once a vendor, its title still without offers.
        Dim history = Page(form, "TabControl1", 3)
        Assert.Equal(2, Field(Of DataGridView)(history, "dgvList").Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)("qtid")) = qtid))
        Assert.Equal(1, Field(Of DataGridView)(history, "dgvDetail").RowCount)
        ' Responses: each vendor's quotation for both copies, once without its number.
        Dim response = Page(form, "TabControl1", 1)
        Dim docs = Session.Find(Of BelsaVik.TreeGridView)(response, "dgvQuotation")
        ' The vendor's row under the document (the list is loaded again behind each message box).
        Dim chooseVendor = Sub(vdid As String)
                               Dim doc = docs.Rows.Cast(Of BelsaVik.TreeGridNode).Single(Function(n) n.Level = 1 AndAlso CStr(n.Cells("ColQTID").Value) = qtid)
                               doc.Expand()
                               docs.CurrentCell = docs.Rows.Cast(Of DataGridViewRow).Single(Function(n) CStr(n.Cells("ColQTID").Value) = qtid AndAlso CStr(n.Cells("ColVDID").Value) = vdid).Cells("ColKey")
                           End Sub
        For Each v In {New String() {"1", "Q-101", "1000", "950"}, New String() {"4", "Q-401", "1000", "900"}}
            chooseVendor(v(0))
            If v(0) = "1" Then
                Assert.Equal({"ระบุเลขที่ใบเสนอราคา"}, Respond(response, "", v(2), v(3)))
                chooseVendor(v(0))
            End If
            asked = Respond(response, v(1), v(2), v(3))
            Assert.True(Scalar("select count(*) from lib_acqresponse where qtid = " & qtid & " and vdid = " & v(0)) = "2", v(0) & ": " & String.Join(" | ", asked) & " rows=" & Session.Find(Of DataGridView)(response, "dgvQuotationResource").RowCount)
        Next
        Assert.Equal("2", Scalar("select count(*) from lib_acqitem where processid = 404 and acqbibid = " & acqbibid))
        ' Comparison: the cheaper vendor 4 gets both copies, which wait for their budget check (the
        ' title has no budget unit yet).
        Session.Answering("OK", Sub() Session.Find(Of TabControl)(form, "TabControl1").SelectedIndex = 2)
        Dim compare = Page(form, "TabControl2", 1)
        Dim titles = Session.Find(Of DataGridView)(compare, "dgvCompareResource")
        Dim title = titles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Colacqbibid").Value) = acqbibid)
        titles.CurrentCell = title.Cells(1)
        title.Cells("ColCheck").Value = True
        asked = Run("Yes", Sub() Session.Raise(compare, "btnEnd_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqitem where vdid = 4 and netprice = 900 and processid = 300 and acqbibid = " & acqbibid) = "2", String.Join(" | ", asked))
        form.Close()
        ' Set aside (not acquired): with a title waiting for its budget check the order screen opens
        ' on that tab, where the other jobs' tests do not look.
        db.Execute("update lib_acqitem set processid = 99 where acqbibid = " & acqbibid)
    End Sub

    <Fact>
    Public Sub A29_BookFairTitleAddedAndBoughtFromItsShopCharged()
        ' The selection screen's book-fair button: a title two copies of which shop 1 offers, saved
        ' once without the budget it needs.
        Dim selection = Open("selectacq")
        Dim budget = New Dictionary(Of String, Action(Of Form)) From {{"DlgSelectBudget2", Sub(d)
                                                                                          Dim g = Session.Find(Of DataGridView)(d, "tgvBudget")
                                                                                          g.CurrentCell = g.Rows(0).Cells(0)
                                                                                          Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                                      End Sub},
                                                                  {"DlgAddBookFair", Sub(d)
                                                                                         Session.Find(Of TextBox)(d, "txtBookTitle").Text = "ศิลปะการเล่าเรื่อง"
                                                                                         Session.Find(Of TextBox)(d, "txtAuthor").Text = "มาลัย ชูพินิจ"
                                                                                         Session.Find(Of TextBox)(d, "txtISBN").Text = "9786160000291"
                                                                                         Session.Find(Of TextBox)(d, "txtPrice").Text = "300.00"
                                                                                         Session.Find(Of TextBox)(d, "txtNetprice").Text = "270.00"
                                                                                         Session.Find(Of TextBox)(d, "txtQuantity").Text = "2"
                                                                                         Session.Find(Of TextBox)(d, "txtReason").Text = "งานสัปดาห์หนังสือ"
                                                                                         Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cmbBookShop"), 1)
                                                                                         Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                         Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                                                                         Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                     End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(selection, "tsbBookFair_Click", Nothing, EventArgs.Empty), budget)
        selection.Close()
        Assert.True(asked.Contains("โปรดระบุงบประมาณ"), String.Join(" | ", asked))
        Dim acqbibid = Scalar("select max(b.acqbibid) from lib_acqbib b join lib_acqitem i on i.acqbibid = b.acqbibid where b.title = 'ศิลปะการเล่าเรื่อง' and i.isbookfair = 1 and i.bookshop = 1")
        Assert.True(acqbibid <> "", String.Join(" | ", asked))
        ' The dashboard's book-fair task opens the book-fair screen; the title is bought from shop 1.
        Dim dash = Open("dashboard")
        Dim task = Session.Find(Of DataGridView)(dash, "dgvDash").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColID").Value) = "bookfair")
        Session.Answering("OK", Sub() Session.Raise(dash, "dgvDash_CellDoubleClick", Nothing, New DataGridViewCellEventArgs(0, task.Index)))
        Dim form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
        dash.Close()
        Assert.IsType(Of Global.Acquisition.FrmBookFair)(form)
        Dim fair = Page(form, "TabControl1", 0)
        Dim titles = Session.Find(Of DataGridView)(fair, "dgvSuggestion")
        ' Listed again by a search: no "06.212.4.1 Object reference not set" and no blank row.
        Assert.Empty(Run("OK", Sub() Session.Raise(fair, "btnSearch_Click", Nothing, EventArgs.Empty)))
        Dim title = titles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColACQBIBID").Value) = acqbibid)
        titles.CurrentCell = title.Cells("ColNo")
        ' The shop is asked for its price in a printed request.
        title.Cells("ColCheck").Value = True
        Dim request = New Dictionary(Of String, Action(Of Form)) From {{"FrmContactBookshop", Sub(d)
                                                                                               For Each r As DataGridViewRow In Session.Find(Of DataGridView)(d, "dgvVendor").Rows
                                                                                                   r.Cells(0).Value = CStr(r.Cells("ColVDID").Value) = "1"
                                                                                               Next
                                                                                               Session.Find(Of DateTimePicker)(d, "dtpEnd").Value = Date.Today.AddDays(7)
                                                                                               Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                           End Sub}}
        asked = Run("Yes", Sub() Session.Raise(fair, "btnQuotation_Click", Nothing, EventArgs.Empty), request)
        Assert.True(asked.Take(3).SequenceEqual({"FrmContactBookshop", "ยืนยันการพิมพ์ใบขอเสนอราคา", "FrmShowDocument"}), String.Join(" | ", asked))
        Dim shops = Session.Find(Of DataGridView)(fair, "dgvItem")
        Dim shop = shops.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Colbs").Value) = "1")
        shops.CurrentCell = shop.Cells("Colbookshop")
        shop.Cells("ColCheck2").Value = True
        Dim balance = CDec(Scalar("select balancetemp from lib_acqunitpolicy where upid = 1"))
        asked = Run("Yes", Sub() Session.Raise(fair, "tsbBuy_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqitem where processid = 331 and acqbibid = " & acqbibid) = "2", String.Join(" | ", asked))
        Assert.Equal(balance - 2 * 270D, CDec(Scalar("select balancetemp from lib_acqunitpolicy where upid = 1")))
        ' The order tab: the shop's bought copies go on one printed order, waiting for receipt.
        Session.Answering("OK", Sub() Session.Find(Of TabControl)(form, "TabControl1").SelectedIndex = 1)
        Dim orders = Session.Find(Of TabPage)(form, "TabPage4").Controls.OfType(Of UserControl).First
        Dim po = Session.Find(Of DataGridView)(orders, "dgvPO")
        po.CurrentCell = po.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Colbookshopid").Value) = "1").Cells("Colbookshopid")
        asked = Run("Yes", Sub() Session.Raise(orders, "btnCreatePO_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqitem i join lib_acqorderitem o on o.acqitemid = i.acqitemid where i.processid = 601 and i.acqbibid = " & acqbibid) = "2", String.Join(" | ", asked))
        ' The receipt tab: the order's copies received.
        Session.Answering("OK", Sub() Session.Find(Of TabControl)(form, "TabControl1").SelectedIndex = 2)
        Dim receipt = Session.Find(Of TabPage)(form, "TabPage7").Controls.OfType(Of UserControl).First
        Dim waiting = Field(Of DataGridView)(receipt, "dgvList")
        waiting.CurrentCell = waiting.Rows(0).Cells("ordernumber")
        asked = Run("Yes", Sub() Click(receipt, "ตรวจรับ"))
        Assert.True(Scalar("select count(*) from lib_acqitem i join lib_acqexamine e on e.acqitemid = i.acqitemid where e.status = 1 and i.processid = 602 and i.acqbibid = " & acqbibid) = "2", String.Join(" | ", asked))
        form.Close()
    End Sub

    <Fact>
    Public Sub A30_TrialDocumentsWaitingForApprovalListedAndPrinted()
        ' Two trial approval documents waiting for approval: one of an e-database with its price,
        ' one of an e-database whose price was left out.
        db.Execute("insert into lib_acqedbtrialorder(edbtrid, edbtrnumber, edbtrorderdate, edbtrapprover, edbtrprintflag, edbtrsendmailflag, officerid) values (901, 'EDB-T901', '25700105', 1, 0, 0, 1), (902, 'EDB-T902', '25700105', 1, 0, 0, 1)")
        db.Execute("insert into lib_acqedb(edbid, edbtitle, edbvdid, edbstatus, edbtrid, edbprice) values (901, 'ฐานข้อมูลสถิติ', 1, 201, 901, 500), (902, 'ฐานข้อมูลข่าว', 1, 201, 902, null)")
        Try
            Dim apv = Open("edb-apvtrial")
            Dim waiting = Page(apv, "TabControl1", 1)
            Dim docs = Field(Of DataGridView)(waiting, "dgvList")
            Dim unpriced = docs.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)("edbtrid")) = "902")
            docs.CurrentCell = unpriced.Cells(0)
            Dim detail = DirectCast(Field(Of DataGridView)(waiting, "dgvDetail").Rows(0).DataBoundItem, DataRowView)
            Assert.Equal("-ไม่ระบุราคา", CStr(detail("CompleteComment")))
            ' The priced one's document is printed.
            docs.CurrentCell = docs.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)("edbtrid")) = "901").Cells(0)
            Dim asked = Run("OK", Sub() Click(waiting, "พิมพ์"))
            Assert.True(asked.FirstOrDefault = "FrmShowDocument", String.Join(" | ", asked))
            apv.Close()
        Finally
            db.Execute("delete from lib_acqedb where edbid in (901, 902)")
            db.Execute("delete from lib_acqedbtrialorder where edbtrid in (901, 902)")
        End Try
    End Sub

    <Fact>
    Public Sub A29_BookFairTitleSavedAfterBooksIsChosenAgain()
        ' On the selection screen's book-fair dialog the officer picks maps, then books again.
        Dim selection = Open("selectacq")
        Dim handlers = New Dictionary(Of String, Action(Of Form)) From {{"DlgSelectBudget2", Sub(d)
                                                                                            Dim g = Session.Find(Of DataGridView)(d, "tgvBudget")
                                                                                            g.CurrentCell = g.Rows(0).Cells(0)
                                                                                            Session.Raise(d, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                                        End Sub},
                                                                    {"DlgAddBookFair", Sub(d)
                                                                                           Dim type = Session.Find(Of ComboBox)(d, "cmbMatType")
                                                                                           For Each v In {4, 1}
                                                                                               Global.Acquisition.ComboValue.SelectValue(type, v)
                                                                                               Session.Raise(d, "cmbMatType_SelectionChangeCommitted", Nothing, EventArgs.Empty)
                                                                                           Next
                                                                                           Session.Find(Of TextBox)(d, "txtBookTitle").Text = "แผนที่เล่าเรื่อง"
                                                                                           Session.Find(Of TextBox)(d, "txtAuthor").Text = "มาลัย ชูพินิจ"
                                                                                           Session.Find(Of TextBox)(d, "txtISBN").Text = "9786160000307"
                                                                                           Session.Find(Of TextBox)(d, "txtPrice").Text = "200.00"
                                                                                           Session.Find(Of TextBox)(d, "txtNetprice").Text = "180.00"
                                                                                           Session.Find(Of TextBox)(d, "txtQuantity").Text = "1"
                                                                                           Session.Find(Of TextBox)(d, "txtReason").Text = "งานสัปดาห์หนังสือ"
                                                                                           Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cmbBookShop"), 1)
                                                                                           Session.Raise(d, "btnSelectBudget_Click", Nothing, EventArgs.Empty)
                                                                                           Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                                       End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(selection, "tsbBookFair_Click", Nothing, EventArgs.Empty), handlers)
        selection.Close()
        Dim acqbibid = Scalar("select max(b.acqbibid) from lib_acqbib b join lib_acqitem i on i.acqbibid = b.acqbibid where b.title = 'แผนที่เล่าเรื่อง' and i.isbookfair = 1 and i.bookshop = 1")
        Assert.True(acqbibid <> "", String.Join(" | ", asked))
        ' Set aside, out of the other book-fair test's lists.
        db.Execute("update lib_acqitem set processid = 99 where acqbibid = " & acqbibid)
    End Sub

    <Fact>
    Public Sub A30_OrderOfTwoDatabasesChargesTheApprovedOneAloneAndItsLetterKeepsABackslash()
        ' One order document of two e-databases on one unit, whose balance covers either but not
        ' both; the order letter's body names a folder with backslashes.
        Dim balance = CDec(Scalar("select balancetemp from lib_acqunitpolicy where upid = 3"))
        Dim last = Scalar("select nvl(max(acqtstid), 0) from lib_acqtransaction")
        db.Execute("insert into lib_acqedborder(edborid, edbornumber, edbordocdate, edborstatus, edborapprover, officerid) values (903, 'EDB-O903', '25700105', 211, 1, 1)")
        db.Execute("insert into lib_acqedb(edbid, edbtitle, edbvdid, edbstatus, edborid, edbprice, upid) values (903, 'ฐานข้อมูลวิจัย', 1, 211, 903, :a, 3), (904, 'ฐานข้อมูลภาพ', 1, 211, 903, 200, 3)", New SQLParam(":a", (balance - 100).ToString))
        db.Execute("update lib_acqdocumenttemplate set ""body"" = ""body"" || ' C:\docs\order.pdf' where docabb like 'edborder-%'")
        Try
            Dim order = Open("edb-order")
            Dim waiting = Page(order, "TabControl1", 1)
            Dim pick = Sub(p As UserControl)
                           Dim g = Field(Of DataGridView)(p, "dgvList")
                           g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)("edborid")) = "903").Cells(0)
                       End Sub
            ' Both approved: more than the balance, refused.
            pick(waiting)
            Dim asked = Run("Yes", Sub() Click(waiting, "บันทึกผลการอนุมัติ"), New Dictionary(Of String, Action(Of Form)) From {{"FrmEDBApprove", Sub(d) Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)}})
            Assert.True(asked.Any(Function(m) m.Contains("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ")) AndAlso Scalar("select count(*) from lib_acqedb where edborid = 903 and edbstatus = 211") = "2", String.Join(" | ", asked))
            ' The second rejected: the first alone is approved and charged, and the document stays approved.
            pick(waiting)
            Dim decide = New Dictionary(Of String, Action(Of Form)) From {{"FrmEDBApprove", Sub(d)
                                                                                              Dim g = Session.Find(Of DataGridView)(d, "dgvApprove")
                                                                                              Dim second = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColEDBID").Value) = "904")
                                                                                              second.Cells("Colapprove").Value = False
                                                                                              second.Cells("Colnotapprove").Value = True
                                                                                              second.Cells("Colapvreason").Value = "เกินงบประมาณ"
                                                                                              Session.Raise(d, "BtnSave_Click", Nothing, EventArgs.Empty)
                                                                                          End Sub}}
            asked = Run("Yes", Sub() Click(waiting, "บันทึกผลการอนุมัติ"), decide)
            Assert.True(Scalar("select edbstatus from lib_acqedb where edbid = 903") = "212", String.Join(" | ", asked))
            Assert.Equal("213", Scalar("select edbstatus from lib_acqedb where edbid = 904"))
            Assert.Equal("212", Scalar("select edborstatus from lib_acqedborder where edborid = 903"))
            Assert.Equal(100D, CDec(Scalar("select balancetemp from lib_acqunitpolicy where upid = 3")))
            ' The order letter is shown with the folder as typed.
            Dim approved = Page(order, "TabControl1", 2)
            pick(approved)
            Dim rows As DataTable = Nothing
            asked = Run("No", Sub() Click(approved, "พิมพ์ใบสั่งซื้อ"), New Dictionary(Of String, Action(Of Form)) From {{"FrmShowDocument", Sub(d)
                                                                                                                                         rows = CObj(Session.Find(Of Control)(d, "ReportViewer1")).LocalReport.DataSources(0).Value
                                                                                                                                         d.DialogResult = DialogResult.OK
                                                                                                                                     End Sub}})
            Assert.True(rows IsNot Nothing AndAlso CStr(rows.Rows(0)("body")).EndsWith(" C:\docs\order.pdf"), String.Join(" | ", asked))
            order.Close()
        Finally
            db.Execute("update lib_acqdocumenttemplate set ""body"" = replace(""body"", ' C:\docs\order.pdf', '') where docabb like 'edborder-%'")
            db.Execute("delete from lib_acqtransaction where acqtstid > " & last)
            db.Execute("update lib_acqunitpolicy set balancetemp = :t where upid = 3", New SQLParam(":t", balance.ToString))
            db.Execute("delete from lib_acqedb where edbid in (903, 904)")
            db.Execute("delete from lib_acqedborder where edborid = 903")
        End Try
    End Sub

    <Fact>
    Public Sub A13_ResponseSavedForTheTickedTitleTakesThatTitleOffTheList()
        ' A request for two titles sent to vendors 1 and 4.
        Dim qtid = Scalar("select nvl(max(qtid), 0) + 1 from lib_acqquotation")
        Dim bibs As New List(Of String)
        For Each title In {"Aa Quoted First", "Bb Quoted Second"}
            Dim b = Scalar("select nvl(max(acqbibid), 0) + 1 from lib_acqbib")
            db.Execute("insert into lib_acqbib (acqbibid, title, author, publisherid, prioid, mattypeid, repeatflag) values (:b, :t, 'Writer', 2, 3, 1, 0)", New SQLParam(":b", b), New SQLParam(":t", title))
            db.Execute("insert into lib_acqitem (acqitemid, acqbibid, vdid, processid, upid, locationid, acqtypeid) select nvl(max(acqitemid), 0) + 1, :b, 1, 401, 1, 1, 2 from lib_acqitem", New SQLParam(":b", b))
            db.Execute("insert into lib_acqquotationlist (qtid, acqitemid, qtflag) select :q, max(acqitemid), 0 from lib_acqitem", New SQLParam(":q", qtid))
            bibs.Add(b)
        Next
        db.Execute("insert into lib_acqquotation (qtid, qunumber, qtenddate, qtflag) values (:q, 'Q-TWO', '25991231', 0)", New SQLParam(":q", qtid))
        db.Execute("insert into lib_acqsendquo (qtid, vdid, qtflag) select :q, vdid, 0 from lib_acqvendor where vdid in (1, 4)", New SQLParam(":q", qtid))
        ' The quotation screen, as its pinned shortcut opens it (the menu holds no node for it).
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmQuotation", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        Dim response = Page(form, "TabControl1", 1)
        Dim docs = Session.Find(Of BelsaVik.TreeGridView)(response, "dgvQuotation")
        docs.Rows.Cast(Of BelsaVik.TreeGridNode).Single(Function(n) n.Level = 1 AndAlso CStr(n.Cells("ColQTID").Value) = qtid).Expand()
        docs.CurrentCell = docs.Rows.Cast(Of DataGridViewRow).Single(Function(n) CStr(n.Cells("ColQTID").Value) = qtid AndAlso CStr(n.Cells("ColVDID").Value) = "1").Cells("ColKey")
        ' The first title stays ticked while the arrow key moves the current row to the second.
        Dim grid = Session.Find(Of DataGridView)(response, "dgvQuotationResource")
        grid.CurrentCell = grid.Rows(1).Cells("ColNo")
        Dim asked = Respond(response, "Q-1", "100", "90")
        Assert.True(Scalar("select count(*) from lib_acqresponse r join lib_acqitem i on r.acqitemid = i.acqitemid where r.qtid = " & qtid & " and i.acqbibid = " & bibs(0)) = "1", String.Join(" | ", asked))
        Assert.Equal({bibs(1)}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColACQBIBID").Value)).ToArray)
        ' Mono raises the vendor list's SelectionChanged while the page is disposed, which reloads an emptied grid.
        Session.Answering("OK", Sub() form.Close())
        ' Set aside, out of the other quotation tests' lists.
        db.Execute("update lib_acqitem set processid = 99 where acqbibid in (" & bibs(0) & ", " & bibs(1) & ")")
    End Sub

    <Fact>
    Public Sub A13_ComparisonSavedForTheTickedTitleGivesItItsOwnCheaperVendorWhileAnotherTitleIsCurrent()
        ' Two titles of two copies each, both quoted by vendors 1 and 4: vendor 4 is cheaper for
        ' the first, vendor 1 for the second.
        Dim qtid = Scalar("select nvl(max(qtid), 0) + 1 from lib_acqquotation")
        db.Execute("insert into lib_acqquotation (qtid, qunumber, qtenddate, qtflag) values (:q, 'Q-CMP', '25991231', 0)", New SQLParam(":q", qtid))
        Dim bibs As New List(Of String)
        For Each t In {New String() {"Aa Compared Ticked", "95", "90"}, New String() {"Bb Compared Current", "70", "80"}}
            Dim b = Scalar("select nvl(max(acqbibid), 0) + 1 from lib_acqbib")
            db.Execute("insert into lib_acqbib (acqbibid, title, author, publisherid, prioid, mattypeid, repeatflag) values (:b, :t, 'Writer', 2, 3, 1, 0)", New SQLParam(":b", b), New SQLParam(":t", t(0)))
            For copy = 1 To 2
                db.Execute("insert into lib_acqitem (acqitemid, acqbibid, vdid, processid, locationid, acqtypeid) select nvl(max(acqitemid), 0) + 1, :b, 1, 404, 1, 2 from lib_acqitem", New SQLParam(":b", b))
                db.Execute("insert into lib_acqquotationlist (qtid, acqitemid, qtflag) select :q, max(acqitemid), 0 from lib_acqitem", New SQLParam(":q", qtid))
                For Each offer In {New String() {"1", t(1)}, New String() {"4", t(2)}}
                    db.Execute("insert into lib_acqresponse (qtid, acqitemid, vdid, price, discount, offer, quantity, priceuntil, transfertime, quodate, quono) select :q, max(acqitemid), :v, 100, 0, :o, 1, 25991231, '7', '25690101', 'Q-CMP' from lib_acqitem",
                               New SQLParam(":q", qtid), New SQLParam(":v", offer(0)), New SQLParam(":o", offer(1)))
                Next
            Next
            bibs.Add(b)
        Next
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmQuotation", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        Session.Answering("OK", Sub() Session.Find(Of TabControl)(form, "TabControl1").SelectedIndex = 2)
        Dim compare = Page(form, "TabControl2", 1)
        Dim titles = Session.Find(Of DataGridView)(compare, "dgvCompareResource")
        ' The first title is ticked, then the arrow key moves the current row to the second.
        Dim ticked = titles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Colacqbibid").Value) = bibs(0))
        titles.CurrentCell = ticked.Cells(1)
        ticked.Cells("ColCheck").Value = True
        titles.CurrentCell = titles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Colacqbibid").Value) = bibs(1)).Cells(1)
        Dim asked = Run("Yes", Sub() Session.Raise(compare, "btnEnd_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"ยืนยันการบันทึกการเปรียบเทียบราคาหรือไม่", "บันทึกข้อมูลเรียบร้อยแล้ว"}, asked)
        ' Both copies of the ticked title go to its own cheaper vendor 4 at its price; the other
        ' title still waits for its comparison.
        Assert.Equal("2", Scalar("select count(*) from lib_acqitem where vdid = 4 and netprice = 90 and processid = 300 and acqbibid = " & bibs(0)))
        Assert.Equal("2", Scalar("select count(*) from lib_acqitem where processid = 404 and acqbibid = " & bibs(1)))
        form.Close()
        ' Set aside, out of the other quotation tests' lists.
        db.Execute("update lib_acqitem set processid = 99 where acqbibid in (" & bibs(0) & ", " & bibs(1) & ")")
    End Sub

    <Fact>
    Public Sub A13_TitlesOfTwoClosedRequestsEndedTogether()
        ' Two requests, one title each, whose time for offers has passed with no offer compared.
        Dim qtids As New List(Of String)
        For Each title In {"Cc Closed First", "Dd Closed Second"}
            Dim q = Scalar("select nvl(max(qtid), 0) + 1 from lib_acqquotation")
            Dim b = Scalar("select nvl(max(acqbibid), 0) + 1 from lib_acqbib")
            db.Execute("insert into lib_acqbib (acqbibid, title, author, publisherid, prioid, mattypeid, repeatflag) values (:b, :t, 'Writer', 2, 3, 1, 0)", New SQLParam(":b", b), New SQLParam(":t", title))
            db.Execute("insert into lib_acqitem (acqitemid, acqbibid, vdid, processid, upid, locationid, acqtypeid) select nvl(max(acqitemid), 0) + 1, :b, 1, 401, 1, 1, 2 from lib_acqitem", New SQLParam(":b", b))
            db.Execute("insert into lib_acqquotationlist (qtid, acqitemid, qtflag) select :q, max(acqitemid), 0 from lib_acqitem", New SQLParam(":q", q))
            db.Execute("insert into lib_acqquotation (qtid, qunumber, qtenddate, qtflag, printflag) values (:q, :n, '25600101', 0, 1)", New SQLParam(":q", q), New SQLParam(":n", "Q-" & title.Substring(0, 2)))
            db.Execute("insert into lib_acqsendquo (qtid, vdid, qtflag) values (:q, 1, 0)", New SQLParam(":q", q))
            qtids.Add(q)
        Next
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmQuotation", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        ' Compare prices, then its page of requests closed without a comparison.
        Session.Answering("OK", Sub() Session.Find(Of TabControl)(form, "TabControl1").SelectedIndex = 2)
        Dim closed = Page(form, "TabControl2", 2)
        For Each r As DataGridViewRow In Session.Find(Of DataGridView)(closed, "dgvCompareResource").Rows
            If qtids.Contains(CStr(r.Cells("Colqtid").Value)) Then r.Cells(0).Value = True
        Next
        Dim asked = Run("Yes", Sub() Session.Raise(closed, "btnEnd_Click", Nothing, EventArgs.Empty))
        ' Both requests' titles are ended (the second was looked for on the first request and kept).
        Dim items = "select acqitemid from lib_acqquotationlist where qtid in (" & String.Join(", ", qtids) & ")"
        Assert.True(Scalar("select count(*) from lib_acqquotationlist where qtflag = 3 and qtid in (" & String.Join(", ", qtids) & ")") = "2", String.Join(" | ", asked))
        Assert.Equal("2", Scalar("select count(*) from lib_acqitem where processid = 4 and acqitemid in (" & items & ")"))
        form.Close()
        ' Set aside, out of the other quotation tests' lists.
        db.Execute("update lib_acqitem set processid = 99 where acqitemid in (" & items & ")")
    End Sub
End Class
