' The receipt tabs of FrmReceipt besides UcNoReceiptOrder: receiving ordered copies and the
' receipt history.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' Receives the copies ordered (601) against their invoice: UcNoReceiptOrder in receive mode,
''' whose Save records the inspection (Insert_Examine) and charges the budget.
''' </summary>
Public Class UcReceiptOrder
    Inherits UcNoReceiptOrder

    Public Sub New()
        MyBase.New(True)
    End Sub
End Class

''' <summary>
''' The receipts recorded (lib_acqexamine by receipt number and invoice) with their copies; a
''' receipt's inspection record is printed again on request.
''' </summary>
Public Class UcReceiptOrderHistory
    Inherits AcqPage

    Public Sub New()
        MyBase.New("ประวัติการตรวจรับ")
        Columns(dgvList, "excno|Receipt no.", "excdate|Date", "invcode|Invoice", "invdate|Invoice date", "vdname|Vendor", "qty|Copies", "total$|Amount")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "qty|Copies", "price$|Price", "status|Complete")
        AddButton("พิมพ์ใบตรวจรับ", My.Resources.Print24x24, AddressOf PrintReceipt)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = New DbExecute().GetRows("select e.excno, max(e.excdate) as excdate, iv.invid, iv.invcode, iv.invdate, nvl(v.vdnameth, v.vdnameeng) as vdname," &
            " count(e.acqitemid) as qty, sum(e.price) as total from lib_acqexamine e, lib_acqinvoice iv, lib_acqitem i, lib_acqvendor v where e.invid = iv.invid and e.acqitemid = i.acqitemid and i.vdid = v.vdid" &
            " group by e.excno, iv.invid, iv.invcode, iv.invdate, v.vdnameth, v.vdnameeng order by max(e.excdate) desc")
        Return Filter(dt, keyword, "excno", "invcode", "vdname")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return New DbExecute().GetRows("select bib.title || ' / ' || bib.author as itemtitle, bib.isbn, count(e.acqitemid) as qty, e.price, decode(e.status, 1, 'Y', 'N') as status" &
            " from lib_acqexamine e, lib_acqitem i, lib_acqbib bib where e.acqitemid = i.acqitemid and i.acqbibid = bib.acqbibid and e.excno = :excno and e.invid = :invid" &
            " group by bib.title, bib.author, bib.isbn, e.price, e.status", New SQLParam(":excno", row("excno").ToString), New SQLParam(":invid", row("invid").ToString))
    End Function

    Private Sub PrintReceipt(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "receipt-EN", "receipt-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("receipt", docname, True, Current("excno").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.exaim)
        frm.ShowDialog()
    End Sub
End Class
