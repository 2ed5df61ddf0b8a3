Imports BelsaVik.Database

''' <summary>
''' A04 the acquisition worklist, A16 gifts received and A17 thank-you letters, each opened from
''' its menu node as the shell's drop-down does.
''' </summary>
Public Class WorklistGiftsThanksTests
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

    ''' <summary>Fills the worklist's record dialog with a book (record type 1) of that title and saves it.</summary>
    Private Shared Function NewRecord(title As String, isbn As String, quantity As String) As Action(Of Form)
        Return Sub(d)
                   Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cbbType"), 1)
                   Session.Find(Of TextBox)(d, "tbxname").Text = title
                   Session.Find(Of TextBox)(d, "tbxauthor").Text = "สมชาย ใจดี"
                   Session.Find(Of TextBox)(d, "tbxisn").Text = isbn
                   Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cbbPrio"), 3)
                   Session.Find(Of TextBox)(d, "tbxnetprice").Text = "300"
                   Session.Find(Of TextBox)(d, "tbxquantity").Text = quantity
                   If quantity <> "" Then Session.Raise(d, "btBudgetunit_Click", Nothing, EventArgs.Empty)
                   Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                   If d.Visible AndAlso quantity = "" Then
                       Session.Find(Of TextBox)(d, "tbxquantity").Text = "2"
                       Session.Raise(d, "btBudgetunit_Click", Nothing, EventArgs.Empty)
                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                   End If
                   If d.Visible Then d.Close()
               End Sub
    End Function

    ''' <summary>The budget dialog's choice: unit 1 of budget 1.</summary>
    Private Shared ReadOnly UnitOne As Action(Of Form) =
        Sub(d)
            Dim units = Session.Find(Of DataGridView)(d, "dgvBudgetUnit")
            units.CurrentCell = units.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColUnitID").Value) = "1").Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            Session.Raise(d, "btOK_Click", Nothing, EventArgs.Empty)
        End Sub

    <Fact>
    Public Sub A04_NewWorklistRecordsSavedAndTheSecondFlaggedAsARepeat()
        Dim form = Open("FastACQDash")
        Dim grid = Field(Of DataGridView)(form, "dgvProcurement")
        Dim asked = Run("OK", Sub() Session.Raise(form, "tsNew_Click", Nothing, EventArgs.Empty),
                        New Dictionary(Of String, Action(Of Form)) From {{"DlgCreateRecord", NewRecord("ลุ่มน้ำเจ้าพระยา", "9789740000011", "")}, {"DlgSelectBudgetUnit", UnitOne}})
        ' The quantity the record type requires is asked for first.
        Assert.Equal({"DlgCreateRecord", "โปรดระบุจำนวนที่ต้องการ", "DlgSelectBudgetUnit", "บันทึกข้อมูลเรียบร้อย"}, asked)
        Assert.Equal("2", Scalar("select quantity from lib_acqrecord where title = 'ลุ่มน้ำเจ้าพระยา'"))
        Assert.Equal("ลุ่มน้ำเจ้าพระยา", CStr(grid.Rows(0).Cells("ColTitle").Value))
        ' The same ISBN again (its type's repeat key): the repeat dialog, answered Save, keeps the
        ' record flagged.
        Dim repeat = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgCreateRecord", NewRecord("ลุ่มน้ำเจ้าพระยา ฉบับปรับปรุง", "9789740000011", "1")},
            {"DlgMessageDup", Sub(d) d.DialogResult = DialogResult.Yes}, {"DlgSelectBudgetUnit", UnitOne}}
        asked = Run("OK", Sub() Session.Raise(form, "tsNew_Click", Nothing, EventArgs.Empty), repeat)
        Assert.Equal({"DlgCreateRecord", "DlgSelectBudgetUnit", "DlgMessageDup", "บันทึกข้อมูลเรียบร้อย"}, asked)
        Assert.Equal("ลุ่มน้ำเจ้าพระยา ฉบับปรับปรุง", CStr(grid.Rows(0).Cells("ColTitle").Value))
        Assert.Equal("1", CStr(grid.Rows(0).Cells("ColDuplicateFlagACQ").Value))
        form.Close()
    End Sub

    <Fact>
    Public Sub A04_WorklistFilteredByATitleThatNamesAnotherCriterion()
        Dim form = Open("FastACQDash")
        Dim made = Run("OK", Sub() Session.Raise(form, "tsNew_Click", Nothing, EventArgs.Empty),
            New Dictionary(Of String, Action(Of Form)) From {{"DlgCreateRecord", NewRecord("Process and Vendor Management", "9789740000059", "1")}, {"DlgSelectBudgetUnit", UnitOne}})
        ' The title typed into the filter is the title's criterion alone.
        Dim filter = New Dictionary(Of String, Action(Of Form)) From {{"DlgFilterSearch", Sub(d)
                                                                                             Session.Find(Of TextBox)(d, "tbTitle").Text = "Process and Vendor"
                                                                                             Session.Raise(d, "btFilterSearch_Click", Nothing, EventArgs.Empty)
                                                                                         End Sub}}
        Dim asked = Run("OK", Sub() Session.Raise(form, "tsbSort_Click", Nothing, EventArgs.Empty), filter)
        Dim grid = Field(Of DataGridView)(form, "dgvProcurement")
        Dim titles = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColTitle").Value)).ToList
        Session.Raise(form, "tsbRefresh_Click", Nothing, EventArgs.Empty)
        form.Close()
        Assert.True(titles.SequenceEqual({"Process and Vendor Management"}), String.Join(" | ", made.Concat(asked).Concat(titles)))
    End Sub

    <Fact>
    Public Sub A04_WorklistFilteredByAnIsbnTypedWithHyphens()
        Dim form = Open("FastACQDash")
        Run("OK", Sub() Session.Raise(form, "tsNew_Click", Nothing, EventArgs.Empty),
            New Dictionary(Of String, Action(Of Form)) From {{"DlgCreateRecord", NewRecord("ภูมิศาสตร์ลุ่มน้ำโขง", "978-974-000-007-3", "1")}, {"DlgSelectBudgetUnit", UnitOne}})
        Dim filter = New Dictionary(Of String, Action(Of Form)) From {{"DlgFilterSearch", Sub(d)
                                                                                             Session.Find(Of TextBox)(d, "tbISN").Text = "978-974-000-007-3"
                                                                                             Session.Raise(d, "btFilterSearch_Click", Nothing, EventArgs.Empty)
                                                                                         End Sub}}
        Dim asked = Run("OK", Sub() Session.Raise(form, "tsbSort_Click", Nothing, EventArgs.Empty), filter)
        Dim grid = Field(Of DataGridView)(form, "dgvProcurement")
        Dim titles = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColTitle").Value)).ToList
        Session.Raise(form, "tsbRefresh_Click", Nothing, EventArgs.Empty)
        form.Close()
        Assert.True(titles.SequenceEqual({"ภูมิศาสตร์ลุ่มน้ำโขง"}), String.Join(" | ", asked.Concat(titles)))
    End Sub

    <Fact>
    Public Sub A04_TwoWorklistTitlesRejectedTogetherLeaveTheWorklist()
        Dim form = Open("FastACQDash")
        Dim titles = {"ผ้าทอมือสกลนคร", "เครื่องปั้นดินเผาบ้านเชียง"}
        For i = 0 To 1
            Dim title = titles(i)
            Run("OK", Sub() Session.Raise(form, "tsNew_Click", Nothing, EventArgs.Empty),
                New Dictionary(Of String, Action(Of Form)) From {{"DlgCreateRecord", NewRecord(title, "978974000008" & i, "1")}, {"DlgSelectBudgetUnit", UnitOne}})
        Next
        Dim grid = Field(Of DataGridView)(form, "dgvProcurement")
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("ColCheck").Value = If(titles.Contains(CStr(r.Cells("ColTitle").Value)), "True", "False")
        Next
        Dim asked = Run("Yes", Sub() Session.Raise(form, "tsbGroble_Click", Field(Of ToolStripButton)(form, "tsReject"), EventArgs.Empty))
        Dim left = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColTitle").Value)).Where(Function(t) titles.Contains(t)).ToList
        form.Close()
        Assert.Equal({"Confirm Reject?", "Reject เรียบร้อย"}, asked)
        Assert.Empty(left)
        Assert.Equal("2", Scalar("select count(*) from lib_acqrecord where title in ('ผ้าทอมือสกลนคร', 'เครื่องปั้นดินเผาบ้านเชียง') and acqrecstatusid = '0'"))
    End Sub

    ''' <summary>Fills the gift dialog's book with the title from donor 3; its first Save has no donor.</summary>
    Private Shared Function NewGift(title As String) As Action(Of Form)
        Return Sub(d)
                   Dim book = Session.Find(Of Panel)(d, "pnlDetail").Controls(0)
                   Session.Find(Of TextBox)(book, "txtBookTitle").Text = title
                   Session.Find(Of TextBox)(book, "txtAuthor").Text = "สมศรี รักอ่าน"
                   Session.Find(Of TextBox)(book, "txtQuantity").Text = "3"
                   Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                   Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(book, "cmbDoner"), 3)
                   Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                   If d.Visible Then d.Close()
               End Sub
    End Function

    <Fact>
    Public Sub A16_GiftsFromADonorListedWaitingForTheirRequest()
        Dim form = Open("Node41")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        For Each title In {"นิทานพื้นบ้านอีสาน", "Thai Folk Tales"}
            Dim asked = Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
                            New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(title)}})
            ' The missing donor is asked for, then the repeat check runs before the gift is saved.
            Assert.Equal({"DlgAddCompliment", "โปรดระบุแหล่งอภินันทนาการ", "ต้องการตรวจสอบซ้ำและบันทึกหรือไม่", "DlgMsgDuplicate", "บันทึกข้อมูลเรียบร้อยแล้ว"}, asked)
        Next
        Assert.Equal("2", Scalar("select count(distinct sgid) from lib_acqcmpresource where vdid = 3 and sgquantity = 3 and sgtype = 1"))
        Dim titles = Field(Of DataGridView)(list, "dgvSuggestion").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColitemTitle").Value)).ToList
        Assert.Contains("นิทานพื้นบ้านอีสาน / สมศรี รักอ่าน", titles)
        Assert.Contains("Thai Folk Tales / สมศรี รักอ่าน", titles)
        form.Close()
    End Sub
    <Fact>
    Public Sub A16_GiftEditedWithAWrongIsbnStaysAsItWasWhenTheOfficerDoesNotGoOn()
        Dim title = "Gift Kept " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim form = Open("Node41")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
            New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(title)}})
        Dim grid = Field(Of DataGridView)(list, "dgvSuggestion")
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColitemTitle").Value).StartsWith(title)).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Session.Raise(list, "tsbEditDetail_Click", Nothing, EventArgs.Empty)
        Dim book = Field(Of Panel)(list, "pnlDetail").Controls(0)
        Session.Find(Of TextBox)(book, "txtBookTitle").Text = title & " edited"
        Session.Find(Of TextBox)(book, "txtISBN").Text = "9780000000001"
        ' The wrong ISBN is pointed out; answered No, nothing is saved.
        Dim asked = Run("No", Sub() Session.Raise(list, "tabSave_Click", Nothing, EventArgs.Empty))
        Try
            Assert.True(Scalar("select count(*) from lib_acqcmpresource where sgtitle = :t and sgisbn is null", New SQLParam(":t", title)) = "1", String.Join(" | ", asked))
            form.Close()
        Finally
            ' Out of the donor's gifts that the other gift tests count.
            db.Execute("delete from lib_acqcmpresource where sgtitle like :t", New SQLParam(":t", title & "%"))
        End Try
    End Sub
    <Fact>
    Public Sub A16_GiftEditGoneBackToFromTheSplitIsSavedAsTyped()
        EditGoneBackToFromTheSplitIsSavedAsTyped("Node41", "Gift Back ")
    End Sub
    <Fact>
    Public Sub A17_ThanksListEditGoneBackToFromTheSplitIsSavedAsTyped()
        EditGoneBackToFromTheSplitIsSavedAsTyped("Node42", "Thanks Back ")
    End Sub
    ''' <summary>Adds a gift on the gift list of the screen that node opens, edits its title, answers Yes to the split's question and saves.</summary>
    Private Sub EditGoneBackToFromTheSplitIsSavedAsTyped(node As String, prefix As String)
        Dim title = prefix & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim form = Open(node)
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
            New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(title)}})
        Try
            Dim grid = Field(Of DataGridView)(list, "dgvSuggestion")
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColitemTitle").Value).StartsWith(title)).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            Session.Raise(list, "tsbEditDetail_Click", Nothing, EventArgs.Empty)
            Session.Find(Of TextBox)(Field(Of Panel)(list, "pnlDetail").Controls(0), "txtBookTitle").Text = title & " edited"
            ' The split asks about the unsaved edit; Yes goes back to it, then it is saved.
            Dim asked = Run("Yes", Sub() Session.Raise(list, "lblSplit_Click", Nothing, EventArgs.Empty))
            asked.AddRange(Run("Yes", Sub() Session.Raise(list, "tabSave_Click", Nothing, EventArgs.Empty)))
            Assert.True(Scalar("select count(*) from lib_acqcmpresource where sgtitle = :t", New SQLParam(":t", title & " edited")) = "1", String.Join(" | ", asked))
            form.Close()
        Finally
            db.Execute("delete from lib_acqcmpresource where sgtitle like :t", New SQLParam(":t", title & "%"))
        End Try
    End Sub
    <Fact>
    Public Sub A16_GiftEditedAsAMapIsSaved()
        Dim title = "Gift Map " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim form = Open("Node41")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
            New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(title)}})
        Try
            ' The officer picks the map type, then edits the gift's details and media type in the map panel.
            Global.Acquisition.ComboValue.SelectValue(Field(Of ComboBox)(list, "cmbMatType"), 4)
            Dim grid = Field(Of DataGridView)(list, "dgvSuggestion")
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColitemTitle").Value).StartsWith(title)).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            Session.Raise(list, "tsbEditDetail_Click", Nothing, EventArgs.Empty)
            Dim map = Field(Of Panel)(list, "pnlDetail").Controls(0)
            Session.Find(Of TextBox)(map, "txtBookTitle").Text = title & " map"
            Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(map, "cmbType"), 3)
            Dim asked = Run("Yes", Sub() Session.Raise(list, "tabSave_Click", Nothing, EventArgs.Empty))
            Assert.True(Scalar("select count(*) from lib_acqcmpresource where sgtitle = :t and mattypeid = 4", New SQLParam(":t", title & " map")) = "1", String.Join(" | ", asked))
            form.Close()
        Finally
            ' Out of the donor's gifts that the other gift tests count.
            db.Execute("delete from lib_acqcmpresource where sgtitle like :t", New SQLParam(":t", title & "%"))
        End Try
    End Sub
    <Fact>
    Public Sub A16_GiftRequestLetterChosenOnTheReceiptTabShowsItsAddressee()
        db.Execute("insert into lib_acqcmpresource (sgid, sgtitle, sgauthor, sgquantity, vdid, locationid, sgstatus, sgtype, mattypeid) values (9301, 'Lanna Weaving', 'Somsri', 1, 3, 1, 2, 1, 1)")
        db.Execute("insert into lib_acqcmpdoc (cmpid, cmpno, senddocno, cmpsubject, cmpto, officerid, createdate, vdid, sendflag, printflag) values (9301, 'No. 0417', 'No. 0417', 'Request for gift', 'Mr Wichai Hai-than', 1, '25691217', 3, 1, 0)")
        db.Execute("insert into lib_acqcmpitem (cmpid, acqitemid) values (9301, 9301)")
        Dim form = Open("Node41")
        Field(Of TabControl)(form, "TabControl1").SelectedIndex = 2
        Dim receipt = Field(Of TabPage)(form, "TabPage3").Controls(0)
        Dim grid = Field(Of DataGridView)(receipt, "dgvCMPDocument")
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColCMPID").Value) = "9301").Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Session.Raise(receipt, "dgvQuotationDocument_SelectionChanged", Nothing, EventArgs.Empty)
        ' The letter's addressee, not its number.
        Assert.Equal("Mr Wichai Hai-than", Field(Of TextBox)(receipt, "txtTo").Text)
        ' Mono raises the letter list's SelectionChanged while the page is disposed, which reloads an emptied grid.
        Session.Answering("OK", Sub() form.Close())
    End Sub

    <Fact>
    Public Sub A16_GiftEditedRightAfterTheListReloadsIsTheCurrentRowsGift()
        Dim title = "Gift Current " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim form = Open("Node41")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        For Each t In {title & " one", title & " two"}
            Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
                New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(t)}})
        Next
        Try
            ' Straight after the reload the officer edits the gift of the current row.
            Dim current = CStr(Field(Of DataGridView)(list, "dgvSuggestion").CurrentRow.Cells("ColACQBIBID").Value)
            Session.Raise(list, "tsbEditDetail_Click", Nothing, EventArgs.Empty)
            Session.Find(Of TextBox)(Field(Of Panel)(list, "pnlDetail").Controls(0), "txtBookTitle").Text = title & " edited"
            Dim asked = Run("Yes", Sub() Session.Raise(list, "tabSave_Click", Nothing, EventArgs.Empty))
            Assert.True(Scalar("select count(*) from lib_acqcmpresource where sgtitle = :t and sgid = :s", New SQLParam(":t", title & " edited"), New SQLParam(":s", current)) = "1", String.Join(" | ", asked))
            form.Close()
        Finally
            db.Execute("delete from lib_acqcmpresource where sgtitle like :t", New SQLParam(":t", title & "%"))
        End Try
    End Sub

    <Fact>
    Public Sub A16_GiftsImportedFromACsvWaitAsGifts()
        Dim tag = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "gifts" & tag & ".csv")
        IO.File.WriteAllText(file, "TITLE,AUTHOR,ISN,EDITION,YEAR,UNIT,QUANTITY,PRICE,NET PRICE,PUBLISHER,NOTE" & vbCrLf &
                             "Isan Folk Songs " & tag & ",Somsri Rakan,9789740000141,1,2567,1,2,100,100,Isan Press,", Text.Encoding.GetEncoding(874))
        Dim form = Open("Node41")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        Dim import = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgImportItem", Sub(d)
                                  Session.Raise(d, "btnOpen_Click", Nothing, EventArgs.Empty)
                                  Session.Raise(d, "btnImport_Click", Nothing, EventArgs.Empty)
                              End Sub},
            {"DialogForm", Sub(d)
                               d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                               d.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                           End Sub}}
        Dim asked = Run("OK", Sub() Session.Raise(list, "tsbImport_Click", Nothing, EventArgs.Empty), import)
        IO.File.Delete(file)
        ' The imported title is a gift (type 1) waiting for its request, not a purchase request.
        Assert.True(Scalar("select count(*) from lib_acqcmpresource where sgtitle = :t and sgtype = 1", New SQLParam(":t", "Isan Folk Songs " & tag)) = "1", String.Join(" | ", asked))
        ' Dated the day it came in.
        Assert.Equal(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True), Scalar("select sgdate from lib_acqcmpresource where sgtitle = :t", New SQLParam(":t", "Isan Folk Songs " & tag)))
        form.Close()
    End Sub
    <Fact>
    Public Sub A17_ThankYouLetterWrittenForTwoGiftsOfADonor()
        Dim form = Open("Node42")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        For Each title In {"ศิลปะล้านนา", "Lanna Art"}
            Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
                New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(title)}})
        Next
        Dim grid = Field(Of DataGridView)(list, "dgvSuggestion")
        For Each r As DataGridViewRow In grid.Rows
            r.Cells(0).Value = {"ศิลปะล้านนา / สมศรี รักอ่าน", "Lanna Art / สมศรี รักอ่าน"}.Contains(CStr(r.Cells("ColitemTitle").Value))
        Next
        ' The letter's subject is asked for before it is saved and shown.
        Dim letter = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmCreateThanksDoc", Sub(d)
                                       Dim subject = Session.Find(Of TextBox)(d, "txtSubject")
                                       subject.Text = ""
                                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                       subject.Text = "ขอบคุณสำหรับหนังสือ"
                                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                       If d.Visible Then d.Close()
                                   End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(list, "btnCompliment_Click", Nothing, EventArgs.Empty), letter)
        Assert.Equal({"FrmCreateThanksDoc", "โปรดระบุเรื่อง", "ยืนยันการบันทึกหนังสือขอบคุณ", "บันทึกข้อมูลเรียบร้อยแล้ว", "FrmShowDocument", "FrmPrintDialog"}, asked)
        Dim thkid = Scalar("select max(thkid) from lib_acqthkdoc where vdid = 3 and thksubject = 'ขอบคุณสำหรับหนังสือ'")
        Assert.Equal("2", Scalar("select count(*) from lib_acqthkitem where thkid = :t", New SQLParam(":t", thkid)))
        form.Close()
    End Sub
    <Fact>
    Public Sub A04_WorklistTitleBoughtChargesItsBudgetUnit()
        Dim form = Open("FastACQDash")
        Dim asked = Run("OK", Sub() Session.Raise(form, "tsNew_Click", Nothing, EventArgs.Empty),
                        New Dictionary(Of String, Action(Of Form)) From {{"DlgCreateRecord", NewRecord("เกษตรไทย", "9789740000042", "2")}, {"DlgSelectBudgetUnit", UnitOne}})
        Assert.Equal({"DlgCreateRecord", "DlgSelectBudgetUnit", "บันทึกข้อมูลเรียบร้อย"}, asked)
        Dim grid = Field(Of DataGridView)(form, "dgvProcurement")
        Assert.Equal("เกษตรไทย", CStr(grid.Rows(0).Cells("ColTitle").Value))
        ' Saved with no location ("<-All Location->"), the record is edited: its net price changes.
        grid.CurrentCell = grid.Rows(0).Cells("ColTitle")
        Dim edit As Action(Of Form) = Sub(d)
                                          Try
                                              Session.Find(Of TextBox)(d, "tbxnetprice").Text = "250"
                                              Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                          Finally
                                              If d.Visible Then d.Close()
                                          End Try
                                      End Sub
        asked = Run("OK", Sub() Session.Raise(form, "tsEdit_Click", Nothing, EventArgs.Empty), New Dictionary(Of String, Action(Of Form)) From {{"DlgCreateRecord", edit}})
        Assert.True(Scalar("select netprice from lib_acqrecord where title = 'เกษตรไทย'") = "250", String.Join(" | ", asked))
        grid.Rows(0).Cells("ColCheck").Value = "True"
        Dim buy = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgPurchaseDetail", Sub(d) Session.Raise(d, "btOk_Click", Nothing, EventArgs.Empty)},
            {"DlgSlashDetail", Sub(d)
                               End Sub}}
        asked = Run("Yes", Sub() Session.Raise(form, "tbsPurchase_Click", Nothing, EventArgs.Empty), buy)
        Assert.True(Scalar("select acqrecstatusid from lib_acqrecord where title = 'เกษตรไทย'") = "2", String.Join(" | ", asked))
        ' Two copies at 250 come off the unit's balance.
        Assert.Equal("-500", Scalar("select actualcost from lib_acqrectransac where acqtransacid = (select max(acqtransacid) from lib_acqrectransac where unitid = 1)"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A04_RecordsReadByTheirIdsLeaveOutOneAlreadyBought()
        Dim ids As New List(Of String)
        For Each status In {1, 2}
            db.Execute("insert into lib_acqrecord (acqreccode, acqrecstatusid, acqrectypeid, title, budgetid, unitid, completeflag, coverprice, netprice, quantity, langcode, createdate, createtime, createofficer, locationid, prioid, processid) values (:code, :status, 1, 'สองสถานะ', 1, 1, '1', 100, 100, 1, 'tha', '25691201', '0900', '1', 1, 3, 1)",
                       New SQLParam(":code", "R-ST" & status), New SQLParam(":status", status.ToString))
            ids.Add(Scalar("select max(acqrecid) from lib_acqrecord"))
        Next
        ' The bought record comes second, where the status filter used to reach only the first id.
        Dim dt = New Global.Acquisition.ACQ_RECORD().Getinfomation(ids(0) & "," & ids(1))
        Assert.Equal({ids(0)}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("acqrecid").ToString).ToArray)
    End Sub

    <Fact>
    Public Sub A04_CatalogueRecordFoundAsADuplicateByItsAuthorAlone()
        Dim found = New Global.Acquisition.ACQ_RECORD().Duplicatecheck("", "วิมล พงศ์พิพัฒน์", "")
        Assert.Contains("b00000100", found.Cast(Of String))
    End Sub
    <Fact>
    Public Sub A17_GiftUntickedOnTheLetterStaysWaitingAndTheLetterNotSentMarksItsGiftNotReceived()
        Dim form = Open("Node42")
        Dim list = Field(Of TabPage)(form, "TabPage5").Controls(0)
        For Each title In {"ผ้าทอพื้นเมือง", "Hand-woven Cloth"}
            Run("Yes", Sub() Session.Raise(list, "tsbNew_Click", Nothing, EventArgs.Empty),
                New Dictionary(Of String, Action(Of Form)) From {{"DlgAddCompliment", NewGift(title)}})
        Next
        For Each r As DataGridViewRow In Field(Of DataGridView)(list, "dgvSuggestion").Rows
            r.Cells(0).Value = {"ผ้าทอพื้นเมือง / สมศรี รักอ่าน", "Hand-woven Cloth / สมศรี รักอ่าน"}.Contains(CStr(r.Cells("ColitemTitle").Value))
        Next
        ' The second gift is unticked on the letter.
        Dim letter = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmCreateThanksDoc", Sub(d)
                                       Field(Of DataGridView)(d, "dgvSuggestion").Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColitemTitle").Value) = "Hand-woven Cloth / สมศรี รักอ่าน").Cells(0).Value = False
                                       Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                                       If d.Visible Then d.Close()
                                   End Sub}}
        Dim asked = Run("Yes", Sub() Session.Raise(list, "btnCompliment_Click", Nothing, EventArgs.Empty), letter)
        form.Close()
        Dim thkid = Scalar("select max(thkid) from lib_acqthkdoc where vdid = 3")
        Assert.True(Scalar("select count(*) from lib_acqthkitem where thkid = :t", New SQLParam(":t", thkid)) = "1", String.Join(" | ", asked))
        Assert.Equal("1", Scalar("select sgstatus from lib_acqcmpresource where sgtitle = 'Hand-woven Cloth'"))
        ' The letter recorded as not sent marks its gift not received (506).
        form = Open("Node42")
        Dim waiting = Field(Of TabPage)(form, "TabPage1").Controls(0)
        Dim grid = Field(Of DataGridView)(waiting, "dgvList")
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(DirectCast(r.DataBoundItem, DataRowView)("thkid")) = thkid).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Dim send = New Dictionary(Of String, Action(Of Form)) From {
            {"FrmSendDoc", Sub(d)
                               Field(Of TextBox)(d, "txtDocNo").Text = "ขค 0017"
                               Field(Of RadioButton)(d, "rdbNoSend").Checked = True
                               Session.Raise(d, "btnSave_Click", Nothing, EventArgs.Empty)
                               If d.Visible Then d.Close()
                           End Sub}}
        asked = Run("OK", Sub() Session.Raise(waiting, "SendDocument", Nothing, EventArgs.Empty), send)
        form.Close()
        Assert.True(Scalar("select count(*) from lib_acqitem i join lib_acqcreatehistory h on h.acqitemid = i.acqitemid join lib_acqthkitem t on t.acqitemid = h.sgid where h.crtypeid = 8 and t.thkid = :t and i.processid = 506", New SQLParam(":t", thkid)) = "3", String.Join(" | ", asked))
    End Sub
End Class
