' History tabs of FrmQuotation and FrmMailToUser, on AcqPage.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The price requests sent (lib_acqquotation to each vendor, lib_acqsendquo) with the vendor's
''' answers per title; a request is printed again on request.
''' </summary>
Public Class UcQuotationHistory
    Inherits AcqPage
    Private ReadOnly objQuotation As New Quotation

    Public Sub New()
        MyBase.New("ประวัติการขอใบเสนอราคา")
        Columns(dgvList, "qunumber|Request no.", "createdate|Created", "qtenddate|Answer by", "vdname|Vendor", "senddate|Sent", "qtsubject|Subject")
        Columns(dgvDetail, "lists|Title / author", "isbn|ISBN", "qty|Copies", "quantity|Offered", "price$|Price", "discount|Discount", "transfertime|Delivery days")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintRequest)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = New DbExecute().GetRows("select q.qtid, q.qunumber, q.createdate, q.qtenddate, q.qtsubject, s.vdid, s.senddate, nvl(v.vdnameth, v.vdnameeng) as vdname" &
            " from lib_acqquotation q, lib_acqsendquo s, lib_acqvendor v where q.qtid = s.qtid and s.vdid = v.vdid order by q.qtid desc")
        Return Filter(dt, keyword, "qunumber", "vdname", "qtsubject")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objQuotation.QueryCompareHistory(row("qtid").ToString, row("vdid").ToString)
    End Function

    Private Sub PrintRequest(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "quotation-EN", "quotation-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("quotation", docname, True, Current("qtid").ToString, Current("vdid").ToString, 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.quo)
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' The notices sent to users about their titles (lib_acqreportdoc): status notices (no doctype)
''' and catalogued-title notices (doctype 1), with their titles, printed again on request.
''' </summary>
Public Class UcReportDocHistory
    Inherits AcqPage
    Private ReadOnly objResource As New Resource
    Private ReadOnly objClass As New AcqClass

    Public Sub New()
        MyBase.New("ประวัติการแจ้งผู้ใช้")
        Columns(dgvList, "docid|Notice", "createdate|Created", "member|To", "doctype|Kind", "printflag|Printed", "sendmailflag|Mailed")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "pcsdetailthai|Status")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintNotice)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = objResource.Query_ReportDoc("9999", keyword)
        If dt Is Nothing Then Return New DataTable
        dt.Columns.Add("member")
        For Each r As DataRow In dt.Rows
            r("member") = objClass.GetUserNameByMemberid(r("memberid").ToString)
        Next
        Return dt
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objResource.Query_ReportDocItem(row("docid").ToString)
    End Function

    Private Sub PrintNotice(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim type As String = If(Current("doctype").ToString = "1", "resourcecat", "resourcestatus")
        Dim docname As String = type & If(LocalSettings.Default.SysCulture.ToString = "en", "-EN", "-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument(type, docname, True, Current("docid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, If(type = "resourcecat", FrmShowDocument.Doc.foruserbib, FrmShowDocument.Doc.foruser))
        frm.ShowDialog()
    End Sub
End Class
