' The order history and receipt tabs of FrmBookFair, on AcqPage.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The purchase orders made to the fair's shops (lib_acqorder.isbookfair 1) with their titles,
''' printed again on request.
''' </summary>
Public Class UcOrderBookFairHistory
    Inherits AcqPage
    Protected ReadOnly objPo As New PO
    Private ReadOnly process As String

    Public Sub New()
        Me.New("ประวัติใบสั่งซื้องานสัปดาห์หนังสือ", "")
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal process As String)
        MyBase.New(title)
        Me.process = process
        Columns(dgvList, "ordernumber|Order no.", "orderdate|Date", "vdname|Book shop", "totalmoney$|Total", "qty|Copies")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "quantity|Copies", "price$|Price", "netprice$|Net price")
        AddButton("พิมพ์ใบสั่งซื้อ", My.Resources.Print24x24, AddressOf PrintOrder)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim sql As String = "select o.orderid, o.ordernumber, o.orderdate, o.totalmoney, nvl(v.vdnameth, v.vdnameeng) as vdname, count(oi.acqitemid) as qty" &
            " from lib_acqorder o, lib_acqorderitem oi, lib_acqitem i, lib_acqvendor v where o.orderid = oi.orderid and oi.acqitemid = i.acqitemid and o.vdid = v.vdid and o.isbookfair = 1"
        If process <> "" Then sql &= " and i.processid = " & CInt(process)
        sql &= " group by o.orderid, o.ordernumber, o.orderdate, o.totalmoney, v.vdnameth, v.vdnameeng order by o.orderid desc"
        Return Filter(New DbExecute().GetRows(sql), keyword, "ordernumber", "vdname")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objPo.QueryAcqitemByPODocnGroup(row("orderid").ToString, acqSort.Defaultvalue)
    End Function

    Private Sub PrintOrder(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "po-EN", "po-TH")
        Dim dt As DataTable = New BookFair().QueryBookfairOrderDoc(Current("orderid").ToString, docname, 1)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.orderbookfair)
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' The fair's orders whose copies are ordered (601) and not received: Receive records the chosen
''' order's copies as received and inspected (lib_acqexamine, process 602).
''' </summary>
Public Class UcBookfairReceipt
    Inherits UcOrderBookFairHistory
    Private ReadOnly objClass As New AcqClass

    Public Sub New()
        MyBase.New("ใบสั่งซื้องานสัปดาห์หนังสือที่รอตรวจรับ", "601")
        AddButton("ตรวจรับ", My.Resources.Complete24x24, AddressOf Receive)
        Refresh()
    End Sub

    Private Sub Receive(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing OrElse Not Confirm("ยืนยันการตรวจรับทรัพยากรหรือไม่") Then Exit Sub
        Dim orderid As Long = CLng(Current("orderid"))
        Dim db As New DbExecute
        Dim items As String = "select acqitemid from lib_acqorderitem where orderid = " & orderid
        db.Execute("insert into lib_acqexamine(excdate, exctime, status, acqitemid, note, price, excno) select :d, :t, 1, i.acqitemid, '', nvl(i.netprice, i.price), :no" &
                   " from lib_acqitem i where i.processid = 601 and i.acqitemid in (" & items & ")",
                   New SQLParam(":d", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)), New SQLParam(":t", objClass.GetServerTime), New SQLParam(":no", Current("ordernumber").ToString))
        db.Execute("update lib_acqitem set processid = 602, examineflag = 2 where processid = 601 and acqitemid in (" & items & ")")
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show(Msg("บันทึกข้อมูลการตรวจรับเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Reload()
    End Sub
End Class

''' <summary>
''' The receipts of the fair's copies (lib_acqexamine), one row a copy.
''' </summary>
Public Class UcBookfairReceiptHistory
    Inherits AcqPage

    Public Sub New()
        MyBase.New("ประวัติการตรวจรับงานสัปดาห์หนังสือ")
        Columns(dgvList, "excno|Receipt no.", "excdate|Date", "itemtitle|Title / author", "isbn|ISBN", "price$|Price", "vdname|Book shop")
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim sql As String = "select e.excno, e.excdate, e.price, bib.title || ' / ' || bib.author as itemtitle, bib.isbn, nvl(v.vdnameth, v.vdnameeng) as vdname" &
            " from lib_acqexamine e, lib_acqitem i, lib_acqbib bib, lib_acqvendor v where e.acqitemid = i.acqitemid and i.acqbibid = bib.acqbibid" &
            " and i.bookshop = v.vdid and i.isbookfair = 1 order by e.excdate desc, e.exctime desc"
        Return Filter(New DbExecute().GetRows(sql), keyword, "excno", "itemtitle", "vdname")
    End Function
End Class
