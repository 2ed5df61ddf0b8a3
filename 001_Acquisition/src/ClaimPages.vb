' The tabs of FrmClaim (claims to vendors for overdue orders), on AcqPage.
Imports BelsaVik

''' <summary>
''' Purchase orders whose copies are overdue (past the response's delivery time or the claim
''' policy's period): a claim to the vendor is made for a chosen order (FrmCreateClaimDoc).
''' </summary>
Public Class UcResourceClaim
    Inherits AcqPage
    Private ReadOnly objResource As New Resource

    Public Sub New()
        MyBase.New("ใบสั่งซื้อที่เกินกำหนดส่ง")
        Columns(dgvList, "orderid|Order", "orderdate|Order date", "claimdate|Due date", "vdname|Vendor", "qty|Copies")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "qty|Copies", "netprice$|Net price")
        AddButton("จัดทำใบทวงถาม", My.Resources.Send_Mail24x24, AddressOf CreateClaim)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(objResource.QueryClaim("9999", "9999", ""), keyword, "orderid", "vdname")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objResource.QueryAcqitemByPODocClaim(row("orderid").ToString, row("acqtypeid").ToString)
    End Function

    Private Sub CreateClaim(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim frm As New FrmCreateClaimDoc(Current("orderid").ToString, Current("vdid").ToString, Current("claimdate").ToString, Current("acqtypeid").ToString)
        If frm.ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' The claims made (lib_acqclaimdoc) with their copies: a claim's answer is recorded
''' (DlgClaimStatus) or the claim printed again.
''' </summary>
Public Class UcClaimHistory
    Inherits AcqPage
    Private ReadOnly objResource As New Resource

    Public Sub New()
        MyBase.New("ประวัติการทวงถาม")
        Columns(dgvList, "claimid|Claim", "claimcreatedate|Created", "vdname|Vendor", "claimstatus|Status")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "qty|Copies")
        AddButton("บันทึกสถานะ", My.Resources.Edit24x24, Sub() If Current IsNot Nothing AndAlso New DlgClaimStatus(Current("claimid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintClaim)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objResource.QueryClaimHistory("9999", "9999", keyword)
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objResource.QueryClaimResource(row("claimid").ToString)
    End Function

    Private Sub PrintClaim(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "claim-EN", "claim-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("claim", docname, True, Current("claimid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.claim)
        frm.ShowDialog()
    End Sub
End Class
