' The tabs of FrmCash (cash requisitions and cash borrowings), on AcqPage.
Imports BelsaVik

''' <summary>
''' Cash requisitions made (lib_acqcashrequistion) that have no submission number yet (status 0):
''' a chosen one gets its number and date (FrmAddCashNo), or is printed again.
''' </summary>
Public Class UcRequistion
    Inherits AcqPage
    Protected ReadOnly objCash As New Cash
    Private ReadOnly history As Boolean

    Public Sub New()
        Me.New("ใบเบิกเงินสดที่รอส่งเบิก", False)
        AddButton("บันทึกเลขที่ใบเบิก", My.Resources.Edit24x24, Sub() If Current IsNot Nothing AndAlso New FrmAddCashNo("crt", Current("crtid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal history As Boolean)
        MyBase.New(title)
        Me.history = history
        Columns(dgvList, "crtid|Document id", "crtno|Requisition no.", "crtcreatedate|Created", "unitnamethai|Budget unit", "qty|Copies", "totalrequist$|Amount", "crtstatus|Status")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "qty|Copies", "netprice$|Net price")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintDocument)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objCash.QueryCashRequistion(If(history, "", "0"), "9999", "9999", keyword, "", history)
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objCash.QueryCashRequistionItem(row("crtid").ToString)
    End Function

    Private Sub PrintDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "requishion-EN", "requishion-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("requishion", docname, True, Current("crtid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.crt)
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' Every cash requisition of any budget year and status.
''' </summary>
Public Class UcRequistionHistory
    Inherits UcRequistion

    Public Sub New()
        MyBase.New("ประวัติใบเบิกเงินสด", True)
        Refresh()
    End Sub
End Class

''' <summary>
''' Cash borrowings (lib_acqborrowingcash) of status "status": 0 waits for its submission number
''' (FrmAddCashNo), 1 waits to be cleared against its receipts (FrmClearCash); the history shows
''' them all.
''' </summary>
Public Class UcBorrowing
    Inherits AcqPage
    Protected ReadOnly objCash As New Cash
    Private ReadOnly status As String
    Private ReadOnly history As Boolean

    Public Sub New()
        Me.New("ใบยืมเงินทดรองจ่ายที่รอส่งเบิก", "0", False)
        AddButton("บันทึกเลขที่ใบยืม", My.Resources.Edit24x24, Sub() If Current IsNot Nothing AndAlso New FrmAddCashNo("brc", Current("brcid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal status As String, ByVal history As Boolean)
        MyBase.New(title)
        Me.status = status
        Me.history = history
        Columns(dgvList, "brcid|Document id", "brcno|Borrowing no.", "brccreatedate|Created", "unitnamethai|Budget unit", "qty|Copies", "totalborrowing$|Amount", "brcstatus|Status")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "qty|Copies", "netprice$|Net price")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintDocument)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objCash.QueryCashBorrowing(status, "9999", "9999", keyword, "", "", history)
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objCash.QueryCashBorrowingItem(row("brcid").ToString, "")
    End Function

    Protected Overridable Sub PrintDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "borrowing-EN", "borrowing-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("borrowing", docname, True, Current("brcid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.brc)
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' Cash borrowings submitted (status 1) waiting to be cleared with what was bought (FrmClearCash).
''' </summary>
Public Class UcBorrowingClear
    Inherits UcBorrowing

    Public Sub New()
        MyBase.New("ใบยืมเงินทดรองจ่ายที่รอล้างหนี้", "1", False)
        AddButton("ล้างหนี้", My.Resources.Complete24x24, Sub() If Current IsNot Nothing AndAlso New FrmClearCash(Current("brcid").ToString).ShowDialog() = DialogResult.OK Then Reload())
        Refresh()
    End Sub
End Class

''' <summary>
''' Every cash borrowing of any budget year and status.
''' </summary>
Public Class UcBorrowingHistory
    Inherits UcBorrowing

    Public Sub New()
        MyBase.New("ประวัติใบยืมเงินทดรองจ่าย", "", True)
        Refresh()
    End Sub
End Class
