Imports BelsaVik.Database

''' <summary>
''' A06 record history and roll back, A08 record-type policy, A20 notices to users of new titles,
''' A26-A28 serial renewal, cancellation and claims: each opened as the shell opens it.
''' </summary>
Public Class RollBackTypePolicyMailSerialTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Global.Acquisition.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Global.Acquisition.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    Private Function Open(node As String) As Form
        Dim form As Form = Nothing
        Dim asked = Session.Answering("OK", Sub() form = Session.OpenFromMenu(menu, node))
        Assert.True(asked.Count = 0, node & ": " & String.Join(" | ", asked))
        Return form
    End Function

    ''' <summary>The screen's own field of that name, declared on it or on a class it derives from.</summary>
    Private Shared Function Field(Of T)(owner As Object, name As String) As T
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly
        Dim type = owner.GetType
        Do
            ' A designer's WithEvents control is a property.
            Dim p = type.GetProperty(name, flags)
            If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
            Dim f = type.GetField(name, flags)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        Loop While type IsNot Nothing
        Throw New MissingMemberException(owner.GetType.Name, name)
    End Function

    ''' <summary>
    ''' Runs action answering each message box with answer and handing each other dialog to
    ''' handlers(its type name) (closed with OK when none is given); returns what was shown.
    ''' </summary>
    Private Shared Function Run(answer As String, action As Action, Optional handlers As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not f.Visible OrElse Not f.Modal OrElse done.Contains(f) Then Continue For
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

    <Fact>
    Public Sub A06_WorklistLanguageChangeOfTwoRecordsRolledBack()
        Dim ids As New List(Of String)
        For Each title In {"การบริหารห้องสมุดดิจิทัล", "Library Systems Today"}
            db.Execute("insert into lib_acqrecord (acqreccode, acqrecstatusid, acqrectypeid, title, author, budgetid, unitid, completeflag, coverprice, netprice, quantity, langcode, createdate, createtime, createofficer, locationid, prioid, processid) values (:code, 1, 1, :title, 'สมชาย ใจดี', 1, 1, '1', 350, 300, 2, 'tha', '25691201', '0900', '1', 1, 3, 1)",
                       New SQLParam(":code", "R" & title.Length), New SQLParam(":title", title))
            ids.Add(Scalar("select max(acqrecid) from lib_acqrecord"))
        Next
        ' The worklist's Language button: both records in one edit, its history written with the first.
        Dim rec As New Global.Acquisition.ACQ_RECORD
        Dim editid = rec.GetEditIDMax
        Dim today = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        For i = 0 To 1
            Assert.Equal("Success", rec.UpdateGroblesACQ(ids(i), "eng", i > 0, editid, today, "1000", BelsaVik.Member.Users.UserID, "GroLanguage", ""))
        Next
        Dim form = Open("ACQRollBack")
        Dim history = Field(Of DataGridView)(form, "dgvHistory")
        Assert.Equal(editid, CStr(history.Rows(0).Cells("ColEditID").Value))
        Assert.Equal(2, Field(Of DataGridView)(form, "dgvTransec").Rows.Count)
        Dim asked = Run("Yes", Sub() Session.Raise(form, "btRollback_Click", Nothing, EventArgs.Empty))
        Assert.Equal("0", Scalar("select count(*) from lib_acqrecord where langcode <> 'tha' and acqrecid in (:a, :b)", New SQLParam(":a", ids(0)), New SQLParam(":b", ids(1))))
        Assert.True(Scalar("select editformat from lib_acqrecedithistory where editid = :e", New SQLParam(":e", editid)) = "3", String.Join(" | ", asked))
        ' Rolled back, the edit leaves the list.
        Assert.Equal(0, history.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("ColEditID").Value) = editid))
        form.Close()
    End Sub

    <Fact>
    Public Sub A08_RecordTypeEditedKeepsItsDescriptionAndAsksForItsName()
        ' A type of its own, so the worklist's types stay as seeded.
        db.Execute("insert into lib_acqrectype (acqrectypeid, rectypenamethai, rectypenameeng, description, necessaryfield, dupcheckfield, precatflag, continueflag, slashbudgetflag) values (9, 'โสตทัศนวัสดุ', 'Audiovisual', 'ซีดีและดีวีดี', '/Title/', '', 0, 0, 0)")
        Dim form = Open("SetTypePolicy")
        Dim grid = Field(Of DataGridView)(form, "dgvTypePolicy")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColID").Value) = "9")
        Dim edit = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgSetAcqTypePolicy", Sub(d)
                                        Dim name = Session.Find(Of TextBox)(d, "tbNameThai")
                                        name.Text = ""
                                        Session.Raise(d, "btOK_Click", Nothing, EventArgs.Empty)
                                        name.Text = "โสตทัศนวัสดุ"
                                        Session.Find(Of CheckBox)(d, "ckAuthor").Checked = True
                                        Session.Find(Of CheckBox)(d, "ckDISN").Checked = True
                                        Session.Raise(d, "btOK_Click", Nothing, EventArgs.Empty)
                                        If d.Visible Then d.Close()
                                    End Sub}}
        Dim asked = Run("OK", Sub() Session.Raise(form, "dgvTypePolicy_CellClick", grid, New DataGridViewCellEventArgs(15, row.Index)), edit)
        Assert.Contains("โปรดระบุชื่อภาษาไทย", asked)
        Dim saved = db.GetRows("select rectypenamethai, description, necessaryfield, dupcheckfield from lib_acqrectype where acqrectypeid = 9").Rows(0)
        Assert.Equal({"โสตทัศนวัสดุ", "ซีดีและดีวีดี"}, {CStr(saved(0)), CStr(saved(1))})
        Assert.Contains("/Author/", CStr(saved(2)))
        Assert.Equal("/ISN/", CStr(saved(3)))
        form.Close()
    End Sub

    <Fact>
    Public Sub A20_SuggesterToldOfHisTitlesStatusOnceHisAloneAreChosen()
        ' Two titles suggested by 2001 and one by 2002, sent to acquisition from the suggestion screen.
        For Each sg In {Tuple.Create(21, "การสอนรู้สารสนเทศ", 2001), Tuple.Create(22, "ห้องสมุดกับชุมชน", 2001), Tuple.Create(23, "Open Access Today", 2002)}
            db.Execute("insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values (:id, :title, 'ผู้แต่ง', '', 2, '2568', '1', 1, 200, 200, 'อ่านประกอบ', '25691208', '100000', 1, 1, 0, :userid, 1, 1, 0, 'tha', 3, 1, 'เล่ม')",
                       New SQLParam(":id", CStr(sg.Item1)), New SQLParam(":title", sg.Item2), New SQLParam(":userid", CStr(sg.Item3)))
        Next
        Dim suggestions = Open("suggestion")
        For Each r As DataGridViewRow In Field(Of DataGridView)(suggestions, "dgvSuggestion").Rows
            r.Cells(0).Value = {"21", "22", "23"}.Contains(CStr(r.Cells("ColSGID").Value))
        Next
        Session.Answering("Yes", Sub() Session.Raise(suggestions, "BtnACQ_Click", Nothing, EventArgs.Empty))
        suggestions.Close()
        ' The notice screen, as the shell's shortcut bar opens it (its menu node is removed).
        Dim form As Form = Nothing
        Session.Answering("OK", Sub()
                                    menu.CallShortcut("Acquisition.FrmMailToUser", New String() {})
                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                End Sub)
        Dim page = Field(Of TabControl)(form, "TabControl1").TabPages(0).Controls(0)
        ' 100 titles a page, so the three are on the first.
        CallByName(Field(Of Object)(page, "cmbListNum"), "SelectedIndex", CallType.Set, 3)
        Session.Raise(page, "btnSearch_Click", Nothing, EventArgs.Empty)
        Dim grid = Field(Of DataGridView)(page, "dgvSuggestion")
        Dim tick = Sub(titles As String())
                       For Each r As DataGridViewRow In grid.Rows
                           r.Cells(0).Value = titles.Any(Function(t) CStr(r.Cells("ColitemTitle").Value).StartsWith(t & " /"))
                       Next
                   End Sub
        tick({"การสอนรู้สารสนเทศ", "Open Access Today"})
        Dim asked = Run("OK", Sub() Session.Raise(page, "btnMail_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"ทรัพยากรที่เลือกต้องมีผู้แนะนำเป็นคนเดียวกัน"}, asked)
        tick({"การสอนรู้สารสนเทศ", "ห้องสมุดกับชุมชน"})
        Dim save = New Dictionary(Of String, Action(Of Form)) From {{"FrmCreateDocForUser", Sub(d) Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)}}
        asked = Run("OK", Sub() Session.Raise(page, "btnMail_Click", Nothing, EventArgs.Empty), save)
        Dim docid = Scalar("select max(docid) from lib_acqreportdoc where memberid = 2001")
        Assert.True(Scalar("select count(*) from lib_acqreportdocitem where docid = :d", New SQLParam(":d", docid)) = "2", String.Join(" | ", asked))
        Assert.Equal("แจ้งสถานะรายการเสนอแนะ", Scalar("select subject from lib_acqreportdoc where docid = :d", New SQLParam(":d", docid)))
        Assert.Equal(2, Field(Of TabControl)(form, "TabControl1").SelectedIndex)
        form.Close()
    End Sub

    ''' <summary>The first control of type T on the screen, however deep.</summary>
    Private Shared Function Inner(Of T As Control)(parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return DirectCast(c, T)
            Dim found = Inner(Of T)(c)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub A27_TickedSubscriptionsCancelledTodayOnceConfirmed()
        ' A second subscription of the journal, as a renewal records it.
        db.Execute("insert into lib_acqsrlsubscription (scrpid, regid, memberno, invoiceno, dateentered, officerid, memberflag, vdid, enddate, locationid, isfirstregis) values (990, 900, 'M2570-990', 'INV2570-990', '25700101', 1, 1, 2, '25701231', 1, 1)")
        Dim form = Open("srlCancel")
        Dim tabs = Inner(Of TabControl)(form)
        Dim page = tabs.TabPages(0).Controls(0)
        Dim grid = Field(Of DataGridView)(page, "dgvList")
        grid.CurrentCell = grid.Rows(0).Cells("title")
        ' None ticked: the choice is asked for, not the confirmation.
        Dim asked = Run("Yes", Sub() Session.Raise(page, "CancelMember", Nothing, EventArgs.Empty))
        Assert.Equal({"เลือกรายการที่ต้องการยกเลิกการออกใบสมัครสมาชิก"}, asked)
        Assert.Equal("2", Scalar("select count(*) from lib_acqsrlsubscription where scrpid in (900, 990) and memberflag = 1"))
        For Each row As DataGridViewRow In grid.Rows
            row.Cells("ColCheck").Value = True
        Next
        Run("Yes", Sub() Session.Raise(page, "CancelMember", Nothing, EventArgs.Empty))
        Assert.Equal("2", Scalar("select count(*) from lib_acqsrlsubscription where scrpid in (900, 990) and memberflag = 0 and enddate = :d", New SQLParam(":d", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))))
        Assert.Equal(0, grid.Rows.Count)
        tabs.SelectedIndex = 1
        Dim cancelled = Field(Of DataGridView)(tabs.TabPages(1).Controls(0), "dgvList")
        Assert.Contains("Journal of Library Science", cancelled.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("title").Value)))
        form.Close()
    End Sub

    <Fact>
    Public Sub A27_ASubscriptionCountsTheJournalsCopiesNotItsCheckedInIssues()
        db.Execute("insert into lib_acqsrlsubscription (scrpid, regid, memberno, invoiceno, dateentered, officerid, memberflag, vdid, enddate, locationid, isfirstregis) values (991, 900, 'M2570-991', 'INV2570-991', '25700101', 1, 1, 2, '25701231', 1, 1)")
        Try
            Dim form = Open("srlCancel")
            Dim grid = Field(Of DataGridView)(Inner(Of TabControl)(form).TabPages(0).Controls(0), "dgvList")
            Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("memberno").Value) = "M2570-991")
            ' The journal's holding has issues checked in; none of them is a copy.
            Assert.Equal(Scalar("select count(*) from lib_acqitem where acqbibid = 900"), DirectCast(row.DataBoundItem, DataRowView)("quantity").ToString)
            form.Close()
        Finally
            db.Execute("delete from lib_acqsrlsubscription where scrpid = 991")
        End Try
    End Sub

    <Fact>
    Public Sub A28_OverdueIssuesOfTheSubscribedJournalClaimedFromItsVendor()
        Dim form = Open("srlClaim")
        Dim page = Inner(Of Global.Acquisition.UcClaim)(form)
        Dim grid = Field(Of DataGridView)(page, "dgvList")
        Assert.Equal(1, grid.Rows.Count)
        grid.CurrentCell = grid.Rows(0).Cells("vdname")
        ' The vendor's count is of the issues of holding h00000001 past their expected date and not in.
        Assert.Equal(Scalar("select count(*) from lib_srlcheckin where holdingid = 'h00000001' and checkstatus not in ('29','46','47','48','49') and expectdate < :d", New SQLParam(":d", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))), CStr(grid.Rows(0).Cells("hcount").Value))
        Assert.Equal({"Journal of Library Science"}, Field(Of DataGridView)(page, "dgvDetail").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("title").Value)))
        Dim asked = Run("OK", Sub() Session.Raise(page, "PrintClaim", Nothing, EventArgs.Empty))
        Assert.Equal("FrmShowDocument", asked(0))
        form.Close()
    End Sub

    <Fact>
    Public Sub A26_DueSubscriptionRenewedAfterItsYearIsAskedForAndItsLetterPrinted()
        Dim form = Open("srlExtend")
        Dim due = Inner(Of Global.Acquisition.UcExtend)(form)
        Dim grid = Field(Of DataGridView)(due, "dgvSuggestion")
        ' Each renewal list's titles can be read (Mono gave the fill column a few pixels).
        Dim readable = Sub(g As DataGridView) Assert.True(g.Columns("ColitemTitle").Width >= 200, g.Parent.Name)
        readable(grid)
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColACQBIBID").Value) = "900")
        grid.CurrentCell = row.Cells("ColitemTitle")
        Dim terms = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgRegister", Sub(d)
                                Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                Session.Find(Of TextBox)(d, "txtYear").Text = "2570"
                                Session.Find(Of TextBox)(d, "txtNoYear").Text = "1"
                                Session.Find(Of TextBox)(d, "txtStartIssue").Text = "v.15 no.1"
                                Session.Find(Of TextBox)(d, "txtPayDetail").Text = "cash"
                                For Each money In {"txtFee", "txtPayAmount", "txtPayFee"}
                                    Session.Find(Of TextBox)(d, money).Text = If(money = "txtPayFee", "0", "3200")
                                Next
                                Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                If d.Visible Then d.Close()
                            End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(due, "tsbEditDetail_Click", Nothing, EventArgs.Empty), terms)
        Assert.Contains("โปรดระบุปีที่ต่ออายุ", asked)
        Assert.True(Scalar("select i.processid || '|' || r.isfirstregis || '|' || r.startyear from lib_acqitem i join lib_acqsrlregister r on r.acqbibid = i.acqbibid where i.acqitemid = 900") = "904|2|2570", String.Join(" | ", asked))
        ' The renewal letter, from the next tab.
        Dim tabs = Field(Of TabControl)(form, "TabControl1")
        tabs.SelectedIndex = 1
        Dim waiting = Inner(Of Global.Acquisition.UcWaitExtend)(form)
        Dim letters = Field(Of DataGridView)(waiting, "dgvSuggestion")
        readable(letters)
        row = letters.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColACQBIBID").Value) = "900")
        row.Cells(0).Value = True
        letters.CurrentCell = row.Cells("ColitemTitle")
        Dim rows As DataTable = Nothing
        Dim letter = New Dictionary(Of String, Action(Of Form)) From {{"FrmShowDocument", Sub(d)
                                                                                             rows = Field(Of Object)(d, "ReportViewer1").LocalReport.DataSources(0).Value
                                                                                             d.DialogResult = DialogResult.OK
                                                                                         End Sub}}
        asked = Run("OK", Sub() Session.Raise(waiting, "tsbPrint_Click", Nothing, EventArgs.Empty), letter)
        Assert.Equal("FrmShowDocument", asked(0))
        ' Every column of the renewal letter is filled (vendor, title id, frequency, pay date, footer and number were empty).
        Assert.All(rows.Columns.Cast(Of DataColumn), Sub(c) Assert.True(Convert.ToString(rows.Rows(0)(c)) <> "", c.ColumnName))
        ' The payment fee typed (0), not the fee.
        Assert.Equal("0.00", CStr(rows.Rows(0)("payfee")))
        Assert.Equal("905", Scalar("select processid from lib_acqitem where acqitemid = 900"))
        Assert.Equal(2, tabs.SelectedIndex)
        ' The renewed membership, on the page the letter leads to.
        Dim manage = Inner(Of Global.Acquisition.UcManageExtend)(form)
        Dim renewals = Field(Of DataGridView)(manage, "dgvSuggestion")
        readable(renewals)
        renewals.CurrentCell = renewals.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColACQBIBID").Value) = "900").Cells("ColitemTitle")
        Field(Of TextBox)(manage, "txtMemberNo").Text = "M2570-001"
        Field(Of TextBox)(manage, "txtInvoiceNo").Text = "INV2570-001"
        Field(Of DateTimePicker)(manage, "dtpenddate").Value = New Date(2027, 12, 31)
        asked = Run("Yes", Sub() Session.Raise(manage, "tsbSaveMember_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select count(*) from lib_acqsrlsubscription where regid = 900 and isfirstregis = 2 and memberflag = 1 and memberno = 'M2570-001' and enddate = '25701231'") = "1", String.Join(" | ", asked))
        Assert.Equal("902", Scalar("select processid from lib_acqitem where acqitemid = 900"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A26_RenewalLetterPrintedForTheTickedSerialNotTheCurrentRow()
        ' Two copies of the seeded journal (900), renewed, wait for their renewal letter (904).
        Dim copies As New Dictionary(Of String, String) From {
            {"lib_acqbib", "acqbibid = {0}"}, {"lib_acqitem", "acqbibid = {0}, acqitemid = {0}, processid = 904"},
            {"lib_acqsrlregister", "acqbibid = {0}, acqitemid = {0}, regid = {0}, isfirstregis = 2, paytypeid = 0"}, {"lib_acqsrlsubscription", "regid = {0}, scrpid = {0}"}}
        For Each id In {"991", "992"}
            For Each c In copies
                db.Execute("create table t26 as select * from " & c.Key & If(c.Key = "lib_acqsrlsubscription", " where scrpid = 900", " where acqbibid = 900"))
                db.Execute("update t26 set " & String.Format(c.Value, id))
                db.Execute("insert into " & c.Key & " select * from t26")
                db.Execute("drop table t26")
            Next
        Next
        Try
            Dim form = Open("srlExtend")
            Field(Of TabControl)(form, "TabControl1").SelectedIndex = 1
            Dim waiting = Inner(Of Global.Acquisition.UcWaitExtend)(form)
            Dim letters = Field(Of DataGridView)(waiting, "dgvSuggestion")
            Dim rowOf = Function(id As String) letters.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColACQBIBID").Value) = id)
            ' 991 ticked, then the current row moved on to 992, as the arrow keys move it.
            rowOf("991").Cells(0).Value = True
            letters.CurrentCell = rowOf("992").Cells("ColitemTitle")
            Dim asked = Run("OK", Sub() Session.Raise(waiting, "tsbPrint_Click", Nothing, EventArgs.Empty))
            form.Close()
            Assert.True(Scalar("select processid from lib_acqitem where acqitemid = 991") = "905", String.Join(" | ", asked))
            Assert.Equal("904", Scalar("select processid from lib_acqitem where acqitemid = 992"))
        Finally
            db.Execute("delete from lib_acqsrlsubscription where regid in (991, 992)")
            For Each t In {"lib_acqsrlregister", "lib_acqitem", "lib_acqbib"}
                db.Execute("delete from " & t & " where acqbibid in (991, 992)")
            Next
        End Try
    End Sub

    <Fact>
    Public Sub A06_OnlyTheLatestEditIsRolledBack()
        db.Execute("insert into lib_acqrecord (acqreccode, acqrecstatusid, acqrectypeid, title, budgetid, unitid, completeflag, coverprice, netprice, quantity, langcode, createdate, createtime, createofficer, locationid, prioid, processid) values ('R-ORDER', 1, 1, 'ลำดับการแก้ไข', 1, 1, '1', 100, 100, 1, 'tha', '25691201', '0900', '1', 1, 3, 1)")
        Dim id = Scalar("select max(acqrecid) from lib_acqrecord")
        Dim rec As New Global.Acquisition.ACQ_RECORD
        Dim today = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim first = rec.GetEditIDMax
        rec.UpdateGroblesACQ(id, "eng", False, first, today, "1000", BelsaVik.Member.Users.UserID, "GroLanguage", "")
        rec.UpdateGroblesACQ(id, "jpn", False, rec.GetEditIDMax, today, "1001", BelsaVik.Member.Users.UserID, "GroLanguage", "")
        Dim form = Open("ACQRollBack")
        Dim history = Field(Of DataGridView)(form, "dgvHistory")
        Dim older = history.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColEditID").Value) = first)
        Session.Raise(form, "dgvHistory_CellMouseUp", history, New DataGridViewCellMouseEventArgs(0, older.Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Dim asked = Run("Yes", Sub() Session.Raise(form, "btRollback_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"Record you select not last Transection"}, asked)
        Assert.Equal("jpn", Scalar("select langcode from lib_acqrecord where acqrecid = :id", New SQLParam(":id", id)))
        form.Close()
    End Sub
End Class
