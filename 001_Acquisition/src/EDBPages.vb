' The e-database tabs (suggestions, trial approval and vendor letters, trials and estimates,
' order approval and orders, receipt, usage with pick and choose, renewal), on AcqPage.
' lib_acqedb.edbstatus: 200 suggested, 201 trial document waits for approval, 202/203 trial
' approved/rejected, 204 on trial, 211 order document waits for approval, 212/213 order
' approved/rejected, 214 ordered, 215 received and in use, 220 renewal waits for approval,
' 221/222 renewal approved/rejected, 223 renewal letter sent, 224 renewal ordered, 225 renewed.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' An e-database page: the rows of one query over lib_acqedb, where the document pages show one row
''' a document (the query's rows made distinct by the listed columns).
''' </summary>
Public MustInherit Class EDBPage
    Inherits AcqPage
    Protected ReadOnly objEdb As New EDB

    Protected Sub New(ByVal title As String)
        MyBase.New(title)
    End Sub

    Protected Shared Function Distinct(ByVal dt As DataTable, ByVal ParamArray cols() As String) As DataTable
        If dt Is Nothing Then Return New DataTable
        Return dt.DefaultView.ToTable(True, cols.Where(Function(c) dt.Columns.Contains(c)).ToArray())
    End Function

    Protected Shared Function Lang(ByVal docname As String) As String
        Return docname & If(LocalSettings.Default.SysCulture.ToString = "en", "-EN", "-TH")
    End Function

    Protected Sub PrintDocument(ByVal type As String, ByVal id As String, ByVal doc As FrmShowDocument.Doc, Optional ByVal template As String = Nothing)
        Dim dt As DataTable = New AcqDocumentClass().GetDocument(type, Lang(If(template, type)), True, id, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, doc)
        frm.ShowDialog()
    End Sub

    Protected Sub SetStatus(ByVal sql As String, ByVal ParamArray params() As SQLParam)
        Dim db As New DbExecute
        db.Execute(sql, params)
        If db.GetError <> "" Then MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class

''' <summary>
''' E-databases suggested (200): a trial approval document is made for the ticked ones
''' (FrmAddTrialDocNo), or they are not acquired.
''' </summary>
Public Class UcEDBSuggestion
    Inherits EDBPage

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่เสนอแนะ")
        Columns(dgvList, "edbtitle|E-database", "vendor|Vendor", "usersuggest|Suggested by", "edbcreatedate|Suggested on", "edbrepeatnote|Repeat", "pcsdetail|Status")
        AddButton("จัดทำใบขออนุมัติทดลองใช้", My.Resources.Add24x24, AddressOf CreateTrialDocument)
        AddButton("ไม่จัดซื้อ", My.Resources.Delete24x24, Sub()
                                                               Dim ids As String = CheckedIds("edbid", "เลือกฐานข้อมูลที่ไม่ต้องการจัดซื้อ")
                                                               If ids <> "" AndAlso New DlgNotAcq(ids, DlgNotAcq.sgType.edb).ShowDialog() = DialogResult.OK Then Reload()
                                                           End Sub)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objEdb.QueryEDBSuggestion(200, "", If(keyword = "", 99, 0), keyword)
    End Function

    Private Sub CreateTrialDocument(ByVal sender As Object, ByVal e As EventArgs)
        Dim ids As String = CheckedIds("edbid", "เลือกฐานข้อมูลที่ต้องการทดลองใช้")
        If ids <> "" AndAlso New FrmAddTrialDocNo(ids).ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' Trial documents of status "status" (one row a document) with their e-databases: waiting ones
''' get their approval (FrmEDBApprove), approved ones their letter to the vendor
''' (FrmContactVendorForTrial), and the history shows all.
''' </summary>
Public Class UcEDBApvTrialDoc
    Inherits EDBPage
    Private ReadOnly status As String
    Private ReadOnly isapv As Boolean

    Public Sub New()
        Me.New("ใบขออนุมัติทดลองใช้ที่รอการอนุมัติ", "201", False)
        AddButton("บันทึกผลการอนุมัติ", My.Resources.Complete24x24, Sub() If Current IsNot Nothing AndAlso New FrmEDBApprove(Current("edbtrid").ToString, "Trial").ShowDialog() = DialogResult.OK Then Reload())
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal status As String, ByVal isapv As Boolean)
        MyBase.New(title)
        Me.status = status
        Me.isapv = isapv
        Columns(dgvList, "edbtrnumber|Document no.", "edbtrorderdate|Date", "approver|Approver", "pstatus|Status")
        Columns(dgvDetail, "edbtitle|E-database", "vendor|Vendor", "usersuggest|Suggested by", "pstatus|Status")
        AddButton("พิมพ์", My.Resources.Print24x24, Sub() If Current IsNot Nothing Then PrintDocument("edbtrial", Current("edbtrid").ToString, FrmShowDocument.Doc.edbtrial))
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(Distinct(objEdb.QueryEDBApproveTrial(status, "", "", "", "9999", isapv), "edbtrid", "edbtrnumber", "edbtrorderdate", "approver", "pstatus"), keyword, "edbtrnumber", "approver")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objEdb.QueryEDBApproveTrial(status, "", row("edbtrid").ToString, "", "9999", isapv)
    End Function
End Class

''' <summary>
''' Every trial document that was decided.
''' </summary>
Public Class UcEDBApvTrialDocHistory
    Inherits UcEDBApvTrialDoc

    Public Sub New()
        MyBase.New("ประวัติใบขออนุมัติทดลองใช้", "202,203,204", False)
        Refresh()
    End Sub
End Class

''' <summary>
''' Trials approved (202) waiting for the letter asking the vendor to open the trial.
''' </summary>
Public Class UcEDBVendorTrialDoc
    Inherits UcEDBApvTrialDoc

    Public Sub New()
        MyBase.New("ทดลองใช้ที่รอแจ้งผู้ขาย", "202", True)
        AddButton("จัดทำหนังสือแจ้งผู้ขาย", My.Resources.Send_Mail24x24, Sub() If Current IsNot Nothing AndAlso New FrmContactVendorForTrial("trial", Current("edbtrid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        Refresh()
    End Sub
End Class

''' <summary>
''' E-databases on trial (204) with their users' ratings and comments; the estimate page shows the
''' ratings of kind "kind" and prints them.
''' </summary>
Public Class UcEDBTrial
    Inherits EDBPage
    Protected ReadOnly kind As String

    Public Sub New()
        Me.New("ฐานข้อมูลที่อยู่ระหว่างทดลองใช้", "trial")
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal kind As String)
        MyBase.New(title)
        Me.kind = kind
        Columns(dgvList, "edbtitle|E-database", "vendor|Vendor", "edblink|Link", "edbtrid|Trial document")
        Columns(dgvDetail, "esttrrank|Rank", "num|Ratings")
    End Sub

    Protected Overridable ReadOnly Property ListStatus As String
        Get
            Return "204"
        End Get
    End Property

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(New DbExecute().GetRows("select e.*, nvl(v.vdnameth, v.vdnameeng) as vendor from lib_acqedb e, lib_acqvendor v where e.edbvdid = v.vdid and e.edbstatus in (" & ListStatus & ") order by e.edbtitle"),
                      keyword, "edbtitle", "vendor")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objEdb.QueryCountEstimate(kind, row("edbid").ToString)
    End Function
End Class

''' <summary>
''' The trial's ratings of each e-database, printed as the trial's estimate.
''' </summary>
Public Class UcEDBTrialEstimate
    Inherits UcEDBTrial

    Public Sub New()
        Me.New("ผลการประเมินการทดลองใช้", "trial")
    End Sub

    Protected Sub New(ByVal title As String, ByVal kind As String)
        MyBase.New(title, kind)
        AddButton("พิมพ์ผลการประเมิน", My.Resources.Print24x24, AddressOf PrintEstimate)
        Refresh()
    End Sub

    Private Sub PrintEstimate(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim dt As DataTable = objEdb.EDBEstimateDoc(kind, Current("edbid").ToString, Lang("edbest"))
        Dim frm As New FrmShowDocument(dt, If(kind = "trial", FrmShowDocument.Doc.edbtrialest, FrmShowDocument.Doc.edbest))
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' The usage ratings of the e-databases in use (215, 225).
''' </summary>
Public Class UcEDBEstimate
    Inherits UcEDBTrialEstimate

    Public Sub New()
        MyBase.New("ผลการประเมินการใช้งาน", "use")
    End Sub

    Protected Overrides ReadOnly Property ListStatus As String
        Get
            Return "215,225"
        End Get
    End Property
End Class

''' <summary>
''' E-databases whose trial ended (204) waiting for their order approval document
''' (FrmCreateEDBApvDoc).
''' </summary>
Public Class UcEDBWaitOrder
    Inherits UcEDBTrial

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่รอจัดทำใบขออนุมัติสั่งซื้อ", "trial")
        AddButton("จัดทำใบขออนุมัติสั่งซื้อ", My.Resources.Add24x24, Sub()
                                                                          Dim ids As String = CheckedIds("edbid", "เลือกฐานข้อมูลที่ต้องการสั่งซื้อ")
                                                                          If ids <> "" AndAlso New FrmCreateEDBApvDoc(ids).ShowDialog() = DialogResult.OK Then Reload()
                                                                      End Sub)
        Refresh()
    End Sub
End Class

''' <summary>
''' Order approval documents of status "status" (one row a document): waiting ones get their
''' approval (FrmEDBApprove), approved ones are printed as the order (which marks them ordered,
''' 214), and the history shows all.
''' </summary>
Public Class UcEDBApvOrderDoc
    Inherits EDBPage
    Private ReadOnly status As String
    Private ReadOnly isapv As Boolean

    Public Sub New()
        Me.New("ใบขออนุมัติสั่งซื้อที่รอการอนุมัติ", "211", False)
        AddButton("บันทึกผลการอนุมัติ", My.Resources.Complete24x24, Sub() If Current IsNot Nothing AndAlso New FrmEDBApprove(Current("edborid").ToString, "Order").ShowDialog() = DialogResult.OK Then Reload())
        AddButton("พิมพ์", My.Resources.Print24x24, Sub() If Current IsNot Nothing Then PrintDocument("edbapvorder", Current("edborid").ToString, FrmShowDocument.Doc.edbapvorder))
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal status As String, ByVal isapv As Boolean)
        MyBase.New(title)
        Me.status = status
        Me.isapv = isapv
        Columns(dgvList, "edbornumber|Document no.", "edbordocdate|Date", "approver|Approver", "unitname|Budget unit")
        Columns(dgvDetail, "edbtitle|E-database", "vendor|Vendor", "edbprice$|Price", "usersuggest|Suggested by")
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(Distinct(objEdb.QueryEDBApprove(status, "", "", "", "9999", isapv), "edborid", "edbornumber", "edbordocdate", "approver", "unitname"), keyword, "edbornumber", "approver")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objEdb.QueryEDBApprove(status, "", row("edborid").ToString, "", "9999", isapv)
    End Function
End Class

''' <summary>
''' Orders approved (212): printing the order marks the order and its e-databases ordered (214).
''' </summary>
Public Class UcEDBOrderDoc
    Inherits UcEDBApvOrderDoc

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่อนุมัติสั่งซื้อแล้ว", "212", True)
        AddButton("พิมพ์ใบสั่งซื้อ", My.Resources.Print24x24, AddressOf PrintOrder)
        Refresh()
    End Sub

    Private Sub PrintOrder(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim edborid As String = Current("edborid").ToString
        PrintDocument("edborder", edborid, FrmShowDocument.Doc.edborder)
        If Not Confirm("ยืนยันการสั่งซื้อฐานข้อมูลหรือไม่") Then Exit Sub
        SetStatus("update lib_acqedborder set edborstatus = 214 where edborid = :id", New SQLParam(":id", edborid))
        SetStatus("update lib_acqedb set edbstatus = 214, edbpurchaseflag = 1, edbexamineflag = 0 where edbstatus = 212 and edborid = :id", New SQLParam(":id", edborid))
        Reload()
    End Sub
End Class

''' <summary>
''' Every order document that was decided or ordered.
''' </summary>
Public Class UcEDBOrderDocHistory
    Inherits UcEDBApvOrderDoc

    Public Sub New()
        MyBase.New("ประวัติใบขออนุมัติสั่งซื้อ", "212,213,214,215", False)
        Refresh()
    End Sub
End Class

''' <summary>
''' E-databases ordered (214) or renewed (224) waiting to be received: Receive records the
''' receipt (lib_acqedbexamine) and puts them in use (215, 225).
''' </summary>
Public Class UcEDBReceipt
    Inherits EDBPage
    Private ReadOnly objClass As New AcqClass

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่รอตรวจรับ")
        Columns(dgvList, "edbtitle|E-database", "vdname|Vendor", "ORIGIN|Kind", "edborid|Order", "edbrnid|Renewal")
        AddButton("ตรวจรับ", My.Resources.Complete24x24, AddressOf Receive)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As New DataTable
        For Each type As String In {"po", "renew"}
            Dim part As DataTable = objEdb.QueryEDBReceipt(type, "0")
            If part IsNot Nothing Then dt.Merge(part, False, MissingSchemaAction.Add)
        Next
        Return Filter(dt, keyword, "edbtitle", "vdname")
    End Function

    Private Sub Receive(ByVal sender As Object, ByVal e As EventArgs)
        Dim rows As List(Of DataRow) = Checked()
        If rows.Count = 0 Then
            MessageBox.Show(Msg("เลือกฐานข้อมูลที่ต้องการตรวจรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not Confirm("ยืนยันการตรวจรับหรือไม่") Then Exit Sub
        Dim excno As String = objEdb.Gen_EDBINVOICEID()
        ' The number is kept where Gen_EDBINVOICEID reads the last one, so the next receipt gets the next.
        SetStatus("insert into lib_acqedbinvoice(edbinvid) values(:no)", New SQLParam(":no", excno))
        ' The receipt date, the default examination team and the price, which the receipt document prints.
        Dim team As String = New DbExecute().GetResult("select excteamid from lib_acqexaminteam where defaultflag=1 and useflag=1")
        For Each r As DataRow In rows
            Dim renewed As Boolean = r("edbstatus").ToString = "224"
            SetStatus("insert into lib_acqedbexamine(edbexcno, edbid, status, edbexcdate, excteamid, price) values(:no, :id, 1, :excdate, :team, :price)", New SQLParam(":no", excno), New SQLParam(":id", r("edbid").ToString),
                      New SQLParam(":excdate", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)), New SQLParam(":team", team), New SQLParam(":price", r("edbprice").ToString))
            SetStatus("update lib_acqedb set edbexamineflag = 1, edbstatus = " & If(renewed, "225", "215") & " where edbid = :id", New SQLParam(":id", r("edbid").ToString))
        Next
        PrintDocument("edbreceipt", excno, FrmShowDocument.Doc.edbexamine, "edbexamine")
        Reload()
    End Sub
End Class

''' <summary>
''' The receipts of e-databases (lib_acqedbexamine), printed again on request.
''' </summary>
Public Class UcEDBReceiptHistory
    Inherits EDBPage

    Public Sub New()
        MyBase.New("ประวัติการตรวจรับฐานข้อมูล")
        Columns(dgvList, "edbexcno|Receipt no.", "edbtitle|E-database", "vendor|Vendor")
        AddButton("พิมพ์", My.Resources.Print24x24, Sub() If Current IsNot Nothing Then PrintDocument("edbreceipt", Current("edbexcno").ToString, FrmShowDocument.Doc.edbexamine, "edbexamine"))
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(New DbExecute().GetRows("select x.edbexcno, e.edbid, e.edbtitle, nvl(v.vdnameth, v.vdnameeng) as vendor from lib_acqedbexamine x, lib_acqedb e, lib_acqvendor v" &
                                             " where x.edbid = e.edbid and e.edbvdid = v.vdid order by x.edbexcno desc"), keyword, "edbexcno", "edbtitle", "vendor")
    End Function
End Class

''' <summary>
''' E-databases in use (215, 225): their renewal approval document is made for the ticked ones
''' (FrmAddRenewalDocNo).
''' </summary>
Public Class UcEDBUse
    Inherits EDBPage

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่ใช้งานอยู่")
        Columns(dgvList, "edbtitle|E-database", "vendor|Vendor", "edblink|Link", "edbstartdate|From", "edbenddate|To")
        AddButton("จัดทำใบขออนุมัติต่ออายุ", My.Resources.Add24x24, Sub()
                                                                        Dim ids As String = CheckedIds("edbid", "เลือกฐานข้อมูลที่ต้องการต่ออายุ")
                                                                        If ids <> "" AndAlso New FrmAddRenewalDocNo(ids).ShowDialog() = DialogResult.OK Then Reload()
                                                                    End Sub)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(Distinct(objEdb.QueryEDBUse("215,225", "9999", ""), "edbid", "edbtitle", "vendor", "edblink", "edbstartdate", "edbenddate"), keyword, "edbtitle", "vendor")
    End Function
End Class

''' <summary>
''' Pick and choose: the titles chosen from an e-database in use for the library to own. Titles are
''' added for the chosen e-database (DlgAddPickandChoose) and the ticked ones sent in a letter
''' (DlgCreatePickandChoose).
''' </summary>
Public Class UcPickandChoose
    Inherits EDBPage

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่ใช้งานอยู่")
        Columns(dgvList, "edbtitle|E-database", "vendor|Vendor")
        Columns(dgvDetail, "pchtitle|Title", "pchauthor|Author", "pchisbn|ISBN", "pchprice$|Price")
        AddButton("เพิ่มรายการ", My.Resources.Add24x24, Sub() If Current IsNot Nothing AndAlso New DlgAddPickandChoose(Current("edbid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        AddButton("จัดทำหนังสือ", My.Resources.Print24x24, AddressOf CreateLetter)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(Distinct(objEdb.QueryEDBUse("215,225", "9999", ""), "edbid", "edbtitle", "vendor"), keyword, "edbtitle", "vendor")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objEdb.QueryPickandChoose(row("edbid").ToString)
    End Function

    Private Sub CreateLetter(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim titles As DataTable = objEdb.QueryPickandChoose(Current("edbid").ToString)
        If titles Is Nothing OrElse titles.Rows.Count = 0 Then Exit Sub
        Dim ids As String = String.Join(",", titles.AsEnumerable.Select(Function(r) r("pchid").ToString))
        If New DlgCreatePickandChoose(Current("edbid").ToString, ids).ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' Renewal documents of status "status" (one row a document) with their e-databases: waiting ones
''' get their approval (FrmEDBApprove), approved ones their letter to the vendor
''' (FrmContactVendorForTrial), and the history shows all.
''' </summary>
Public Class UcEDBRenewalAPV
    Inherits EDBPage
    Private ReadOnly status As String
    Private ReadOnly isapv As Boolean

    Public Sub New()
        Me.New("ใบขออนุมัติต่ออายุที่รอการอนุมัติ", "220", False)
        AddButton("บันทึกผลการอนุมัติ", My.Resources.Complete24x24, Sub() If Current IsNot Nothing AndAlso New FrmEDBApprove(Current("edbrnid").ToString, "Renewal").ShowDialog() = DialogResult.OK Then Reload())
        AddButton("พิมพ์", My.Resources.Print24x24, Sub() If Current IsNot Nothing Then PrintDocument("edbapvrenew", Current("edbrnid").ToString, FrmShowDocument.Doc.edbapvrenew))
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal status As String, ByVal isapv As Boolean)
        MyBase.New(title)
        Me.status = status
        Me.isapv = isapv
        Columns(dgvList, "edbrnnumber|Document no.", "edbrndocdate|Date", "approver|Approver")
        Columns(dgvDetail, "edbtitle|E-database", "usersuggest|Suggested by")
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(Distinct(objEdb.QueryEDBRenewalApprove(status, "", "", "", "9999", "9999", "", isapv), "edbrnid", "edbrnnumber", "edbrndocdate", "approver"), keyword, "edbrnnumber", "approver")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objEdb.QueryEDBRenewalApprove(status, "", row("edbrnid").ToString, "", "9999", "9999", "", isapv)
    End Function
End Class

''' <summary>
''' Every renewal document that was decided.
''' </summary>
Public Class UcEDBRenewalAPVHistory
    Inherits UcEDBRenewalAPV

    Public Sub New()
        MyBase.New("ประวัติใบขออนุมัติต่ออายุ", "221,222,223,224,225", False)
        Refresh()
    End Sub
End Class

''' <summary>
''' Renewals approved (221) waiting for the letter to the vendor (223), and renewals whose letter
''' was sent, to be confirmed ordered (224).
''' </summary>
Public Class UcEDBVendorRenewalDoc
    Inherits UcEDBRenewalAPV

    Public Sub New()
        MyBase.New("การต่ออายุที่รอแจ้งผู้ขาย", "221,223", True)
        AddButton("จัดทำหนังสือแจ้งผู้ขาย", My.Resources.Send_Mail24x24, Sub() If Current IsNot Nothing AndAlso New FrmContactVendorForTrial("renewal", Current("edbrnid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        AddButton("ยืนยันการสั่งซื้อ", My.Resources.Complete24x24, AddressOf ConfirmOrder)
        Refresh()
    End Sub

    Private Sub ConfirmOrder(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing OrElse Not Confirm("ยืนยันการสั่งซื้อต่ออายุหรือไม่") Then Exit Sub
        Dim id As String = Current("edbrnid").ToString
        SetStatus("update lib_acqedbrenewal set edbrnstatus = 224 where edbrnid = :id and edbrnstatus = 223", New SQLParam(":id", id))
        SetStatus("update lib_acqedb set edbstatus = 224, edbpurchaseflag = 1, edbexamineflag = 0 where edbrnid = :id and edbstatus = 223", New SQLParam(":id", id))
        Reload()
    End Sub
End Class

''' <summary>
''' E-databases users suggested on the web (lib_acqedbsuggestion): accepted ones become suggested
''' e-databases (200) for trial, others are not acquired.
''' </summary>
Public Class UcEDBSuggestionFromWeb
    Inherits EDBPage

    Public Sub New()
        MyBase.New("ฐานข้อมูลที่เสนอแนะผ่านเว็บไซต์")
        Columns(dgvList, "esgtitle|E-database", "vendor|Vendor", "esgdate|Suggested on", "pcsdetail|Status")
        AddButton("เสนอทดลองใช้", My.Resources.Add24x24, AddressOf Accept)
        AddButton("ไม่จัดซื้อ", My.Resources.Delete24x24, Sub()
                                                               Dim ids As String = CheckedIds("esgid", "เลือกฐานข้อมูลที่ไม่ต้องการจัดซื้อ")
                                                               If ids <> "" AndAlso New DlgNotAcq(ids, DlgNotAcq.sgType.edb).ShowDialog() = DialogResult.OK Then Reload()
                                                           End Sub)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objEdb.QueryEDBSuggestionFromWeb("", If(keyword = "", 99, 0), keyword)
    End Function

    Private Sub Accept(ByVal sender As Object, ByVal e As EventArgs)
        Dim rows As List(Of DataRow) = Checked()
        If rows.Count = 0 Then
            MessageBox.Show(Msg("เลือกฐานข้อมูลที่ต้องการทดลองใช้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each r As DataRow In rows
            objEdb.InsertEDBSuggestForApvTrial(r("esgid").ToString, 200, "WEB")
        Next
        Reload()
    End Sub
End Class
