' The serial subscription tabs and screens (history, renewal history, cancellation, claims) on
' AcqPage, and the serial gift entry.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The serials subscribed to (process 902, a current subscription) with the subscription's
''' details.
''' </summary>
Public Class UcManageMemberHistory
    Inherits AcqPage
    Protected ReadOnly objSerial As New AcqSerialClass

    Public Sub New()
        MyBase.New("ประวัติการสมัครสมาชิกวารสาร")
        Columns(dgvList, "title|Title", "isbn|ISSN", "publisher|Publisher", "quantity|Copies", "unitname|Budget unit", "pcsdetailthai|Status")
        Columns(dgvDetail, "vdname|Agent", "memberno|Member no.", "invoiceno|Receipt no.", "dateentered|Entered", "enddate|Ends")
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String)
        MyBase.New(title)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objSerial.QueryAcqItemMember("902", "", "9999", "9999", keyword)
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        If Not row.Table.Columns.Contains("regid") Then Return Nothing
        Return objSerial.QuerySubscriptionDetail(row("regid").ToString)
    End Function
End Class

''' <summary>
''' The serials whose subscription was renewed, with each renewal.
''' </summary>
Public Class UcManageExtendHistory
    Inherits UcManageMemberHistory

    Public Sub New()
        MyBase.New("ประวัติการต่ออายุสมาชิกวารสาร")
        Columns(dgvList, "title|Title", "isbn|ISSN", "publisher|Publisher", "quantity|Copies", "unitname|Budget unit", "pcsdetailthai|Status")
        Columns(dgvDetail, "vdname|Agent", "startyear|From year", "numyear|Years", "fee$|Fee", "renewnote|Note")
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objSerial.QueryAcqItemExtendHistory("902", "", "9999", "9999", "9999", If(keyword = "", 999, 0), keyword)
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        If Not row.Table.Columns.Contains("regid") OrElse Not row.Table.Columns.Contains("rnid") Then Return Nothing
        Return objSerial.QueryExtendHistoryDetail(row("regid").ToString, row("rnid").ToString)
    End Function
End Class

''' <summary>
''' Subscriptions of serials (lib_acqsrlsubscription) with their member flag "memberflag": 1 the
''' current ones, which Cancel ends, 0 the cancelled ones.
''' </summary>
Public Class UcCancelExtendHistory
    Inherits AcqPage
    Private ReadOnly objSerial As New AcqSerialClass
    Private ReadOnly memberflag As Integer

    Public Sub New()
        Me.New("ประวัติการยกเลิกสมาชิกวารสาร", 0)
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal memberflag As Integer)
        MyBase.New(title)
        Me.memberflag = memberflag
        Columns(dgvList, "title|Title", "isbn|ISSN", "publisher|Publisher", "memberno|Member no.", "dateentered|Entered", "enddate|Ends", "fee$|Fee")
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objSerial.QueryAcqItemCancel("99999", "", "9999", "9999", keyword, memberflag)
    End Function
End Class

''' <summary>
''' The current serial subscriptions: Cancel ends the ticked ones today (memberflag 0).
''' </summary>
Public Class UcSerialCancel
    Inherits UcCancelExtendHistory

    Public Sub New()
        MyBase.New("สมาชิกวารสารที่ต้องการยกเลิก", 1)
        AddButton("ยกเลิกการเป็นสมาชิก", My.Resources.Delete24x24, AddressOf CancelMember)
        Refresh()
    End Sub

    Private Sub CancelMember(ByVal sender As Object, ByVal e As EventArgs)
        Dim ids As String = CheckedIds("scrpid", "เลือกรายการที่ต้องการยกเลิกการออกใบสมัครสมาชิก")
        If ids = "" OrElse Not Confirm("ยืนยันการยกเลิกการเป็นสมาชิกวารสารหรือไม่") Then Exit Sub
        Dim db As New DbExecute
        Dim today As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        For Each id As String In ids.Split(","c)
            db.Execute("update lib_acqsrlsubscription set memberflag = 0, enddate = :enddate where scrpid = :scrpid",
                       New SQLParam(":enddate", today), New SQLParam(":scrpid", id))
            If db.GetError <> "" Then MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit For
        Next
        Reload()
    End Sub
End Class

''' <summary>
''' Serial cancellation: the current subscriptions to cancel, and those cancelled.
''' </summary>
Public Class FrmAcqSrlCancel
    Inherits _inheritForm

    Public Sub New()
        Text = getMessage("ยกเลิกสมาชิกวารสาร")
        lblTitle.Text = Text
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        For Each page As Tuple(Of String, Func(Of Control)) In {Tuple.Create("ยกเลิกสมาชิก", CType(Function() New UcSerialCancel, Func(Of Control))),
                                                               Tuple.Create("ประวัติการยกเลิก", CType(Function() New UcCancelExtendHistory, Func(Of Control)))}
            Dim tab As New TabPage(getMessage(page.Item1))
            tab.Tag = page.Item2
            tabs.TabPages.Add(tab)
        Next
        AddHandler tabs.SelectedIndexChanged, Sub() ShowTab(tabs.SelectedTab)
        pnlBackground.Controls.Add(tabs)
        ShowTab(tabs.TabPages(0))
    End Sub

    ''' <summary>
    ''' Each visit builds the tab's page again, so it shows the database as it is.
    ''' </summary>
    Private Sub ShowTab(ByVal tab As TabPage)
        For Each old As Control In tab.Controls.OfType(Of Control).ToList
            old.Dispose()
        Next
        tab.Controls.Add(DirectCast(tab.Tag, Func(Of Control))())
    End Sub
End Class

''' <summary>
''' Serial claims: agents whose serials have issues past their expected date (lib_srlcheckin), with
''' the count of those issues and the serials they are of; Claim prints the claim letter to the
''' chosen agent.
''' </summary>
Public Class UcClaim
    Inherits AcqPage
    Private ReadOnly objSerial As New AcqSerialClass

    Public Sub New()
        MyBase.New("วารสารที่เกินกำหนดรับ")
        Columns(dgvList, "vdname|Agent", "hcount|Overdue issues")
        Columns(dgvDetail, "title|Title", "isbn|ISSN")
        AddButton("จัดทำใบทวงถาม", My.Resources.Send_Mail24x24, AddressOf PrintClaim)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = objSerial.QueryClaim("9999")
        If dt Is Nothing Then Return New DataTable
        Return Filter(dt.DefaultView.ToTable(True, "vdid", "vdname", "hcount"), keyword, "vdname")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objSerial.QueryClaimItem(row("vdid").ToString)
    End Function

    Private Sub PrintClaim(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "journalclaim-EN", "journalclaim-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("journalclaim", docname, True, Current("vdid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.JClaim)
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' Entry of a serial offered as a gift: title, ISSN, first issue, donor, publisher, frequency,
''' language, priority, reason and copies ("new", "edit" or "view").
''' </summary>
Public Class UcCMPSerial
    Inherits UserControl
    Friend ReadOnly txtTitle As New TextBox, txtISSN As New TextBox, txtStartIssue As New TextBox, txtReason As New TextBox, txtQTY As New TextBox With {.Text = "1"}
    Friend ReadOnly cmbDoner As New ComboBox, cmbPublisher As New ComboBox, cmbFreq As New ComboBox, cmbLanguage As New ComboBox, cmbPriority As New ComboBox

    Public Sub New(ByVal mode As String)
        Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        For Each f As Tuple(Of String, Control) In {Tuple.Create("ชื่อวารสาร", CType(txtTitle, Control)), Tuple.Create("ISSN", CType(txtISSN, Control)),
                Tuple.Create("ฉบับแรกที่ได้รับ", CType(txtStartIssue, Control)), Tuple.Create("แหล่งอภินันทนาการ", CType(cmbDoner, Control)),
                Tuple.Create("สำนักพิมพ์", CType(cmbPublisher, Control)), Tuple.Create("กำหนดออก", CType(cmbFreq, Control)),
                Tuple.Create("ภาษา", CType(cmbLanguage, Control)), Tuple.Create("ความสำคัญ", CType(cmbPriority, Control)),
                Tuple.Create("เหตุผล", CType(txtReason, Control)), Tuple.Create("จำนวน", CType(txtQTY, Control))}
            grid.Controls.Add(New Label With {.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, f.Item1), .AutoSize = True, .Anchor = AnchorStyles.Left})
            f.Item2.Dock = DockStyle.Fill
            If TypeOf f.Item2 Is ComboBox Then DirectCast(f.Item2, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            f.Item2.Enabled = mode <> "view"
            grid.Controls.Add(f.Item2)
        Next
        Controls.Add(grid)
        Size = New Size(420, 300)
        Dim policy As New Policy, vendor As New Vendor, db As New DbExecute
        Bind(cmbDoner, db.GetRows(vendor.QueryDoner("")), "vdid", "vdname", "0", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[เลือก]"))
        Bind(cmbPublisher, db.GetRows(vendor.QueryPublisher("")), "vdid", "vdname", "0", BelsaVik.MessageLanguage.getMessage(Me.GetType, "[เลือก]"))
        Bind(cmbFreq, New AcqSerialClass().QueryFreq(), "freqid", "freqdesc", Nothing, Nothing)
        Bind(cmbLanguage, db.GetRows(policy.Language), "LANGCODE", "NAME", Nothing, Nothing)
        SelectValue(cmbLanguage, "tha")
        Bind(cmbPriority, db.GetRows(policy.Priority), "PRIOID", "PRIONAME", Nothing, Nothing)
        SelectValue(cmbPriority, New AcqClass().GetPrioID)
        txtReason.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ใช้เพื่อค้นคว้าเพิ่มเติม")
    End Sub

    Private Shared Sub Bind(ByVal cmb As ComboBox, ByVal dt As DataTable, ByVal valueMember As String, ByVal displayMember As String, ByVal noneValue As String, ByVal noneText As String)
        If dt Is Nothing Then Exit Sub
        If noneValue IsNot Nothing Then
            Dim r As DataRow = dt.NewRow
            r(valueMember) = noneValue
            r(displayMember) = noneText
            dt.Rows.InsertAt(r, 0)
        End If
        cmb.DataSource = dt
        cmb.DisplayMember = displayMember
        cmb.ValueMember = valueMember
    End Sub
End Class
