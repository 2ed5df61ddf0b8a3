' The tabs of FrmWaitOrder (orders: budget check, approval, purchase orders) and FrmPO, on AcqPage.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Titles sent to ordering whose budget is not checked yet (process 300): a budget unit is chosen
''' for the ticked titles, and those in an open budget year go on to wait for their approval
''' document (301).
''' </summary>
Public Class UcWaitOrderResource
    Inherits AcqPage
    Private ReadOnly objResource As New Resource
    Private ReadOnly objPolicy As New Policy

    Public Sub New()
        MyBase.New("รายการรอตรวจสอบงบประมาณ")
        Columns(dgvList, "prioname|Priority", "itemtitle|Title / author", "isbn|ISBN", "publisher|Publisher", "quantity|Copies", "netprice$|Net price", "unitname|Budget unit", "usersuggest|Suggested by")
        AddButton("เลือกงบประมาณ", My.Resources.a_budget_search, AddressOf SelectBudget)
        AddButton("ไม่จัดซื้อ", My.Resources.Delete24x24, AddressOf NoAcq)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return objResource.QueryAcqItem("300", "", 0, keyword)
    End Function

    Private Function TickedItems(ByVal msg As String) As String
        Dim ids As New List(Of String)
        For Each row As DataRow In Checked()
            Dim upid As String = row("upid").ToString
            For Each r As DataRow In objResource.QueryAcqItemIDFromAcqBibID("300", row("acqbibid").ToString, "", If(upid = "", " is null", "=" & upid), "").Rows
                ids.Add(r("acqitemid").ToString)
            Next
        Next
        If ids.Count = 0 Then MessageBox.Show(Me.Msg(msg), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return String.Join(",", ids)
    End Function

    Private Sub SelectBudget(ByVal sender As Object, ByVal e As EventArgs)
        Dim ids As String = TickedItems("เลือกรายการที่ต้องการระบุงบประมาณ")
        If ids = "" Then Exit Sub
        Dim dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
        If dlg.ShowDialog() <> DialogResult.OK OrElse dlg._UPID = "" Then Exit Sub
        Dim db As New DbExecute
        Dim status As String = db.GetResult("select b.status from lib_acqbudget b, lib_acqunitpolicy uc where uc.budgetid = b.budgetid and uc.upid = :upid", New SQLParam(":upid", dlg._UPID))
        db.Execute("update lib_acqitem set upid = :upid, processid = " & If(status = "1", "301", "300") & " where acqitemid in (" & ids & ")", New SQLParam(":upid", dlg._UPID))
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show(Msg(If(status = "1", "บันทึกข้อมูลเรียบร้อยแล้ว", "งบประมาณที่เลือกยังไม่เปิดใช้งาน")), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Reload()
    End Sub

    Private Sub NoAcq(ByVal sender As Object, ByVal e As EventArgs)
        Dim ids As String = TickedItems("เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ")
        If ids <> "" AndAlso New DlgNotAcq(ids, DlgNotAcq.sgType.additem).ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' Titles waiting for their approval document (process 301), by budget unit: the document asks
''' the unit's approver to approve all the unit's waiting titles, which then wait for the approval
''' (302).
''' </summary>
Public Class UcCreateAPVResource
    Inherits AcqPage
    Private ReadOnly objApv As New Approve
    Private ReadOnly objClass As New AcqClass
    Private ReadOnly objDoc As New AcqDocumentClass

    Public Sub New()
        MyBase.New("หน่วยงบประมาณที่รอจัดทำใบขออนุมัติ")
        Columns(dgvList, "unitnamethai|Budget unit", "countunit|Copies", "approver|Approver", "email|E-mail", "teloffice|Phone")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "vdname|Publisher", "qty|Copies", "netprice$|Net price", "acqtypedesc|Acquisition type", "usersuggest|Suggested by")
        AddButton("จัดทำใบขออนุมัติ", My.Resources.Add24x24, AddressOf CreateDocument)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(objApv.QueryAPVByBudget("301", "9999", "9999"), keyword, "unitnamethai", "approver")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objApv.QueryAPVResourceByBudget("301", row("upid").ToString)
    End Function

    ''' <summary>
    ''' Makes the approval document of the chosen unit (lib_acqapproveorder, status 0) with all its
    ''' waiting copies, moves them to 302 and prints the document.
    ''' </summary>
    Private Sub CreateDocument(ByVal sender As Object, ByVal e As EventArgs)
        Dim unit As DataRow = Current
        If unit Is Nothing Then Exit Sub
        If Not Confirm("ยืนยันการจัดทำใบขออนุมัติหรือไม่") Then Exit Sub
        Dim upid As String = unit("upid").ToString
        Dim apporid As String = objApv.Gen_APVDOCID()
        Dim db As New DbExecute
        If Not db.OpenConn(Nothing) Then Exit Sub
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        cmd.Transaction = db.Conn.BeginTransaction
        Try
            Dim amount As Double = 0
            Dim items As New List(Of String)
            cmd.CommandText = "select acqitemid, nvl(netprice, price) as netprice from lib_acqitem where processid = 301 and upid = :upid"
            cmd.Parameters.Add(New OracleParameter("upid", upid))
            Using reader As OracleDataReader = cmd.ExecuteReader
                While reader.Read
                    items.Add(reader("acqitemid").ToString)
                    amount += If(IsDBNull(reader("netprice")), 0, CDbl(reader("netprice")))
                End While
            End Using
            cmd.Parameters.Clear()
            cmd.CommandText = "select balance, balancetemp from lib_acqunitpolicy where upid = :upid"
            cmd.Parameters.Add(New OracleParameter("upid", upid))
            Dim balance As String = "", balancetemp As String = ""
            Using reader As OracleDataReader = cmd.ExecuteReader
                If reader.Read Then balance = reader("balance").ToString : balancetemp = reader("balancetemp").ToString
            End Using
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into lib_acqapproveorder(apporid, apporno, appordate, apportime, apporstatus, approverid, upid, amount, balance, balancetemp, recoverflag, transferflag)" &
                " values(:apporid, :apporno, :appordate, :apportime, 0, :approverid, :upid, :amount, :balance, :balancetemp, 0, 0)"
            For Each p As KeyValuePair(Of String, Object) In New Dictionary(Of String, Object) From {{"apporid", apporid}, {"apporno", apporid},
                    {"appordate", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)}, {"apportime", objClass.GetServerTime}, {"approverid", unit("userid").ToString},
                    {"upid", upid}, {"amount", amount}, {"balance", balance}, {"balancetemp", balancetemp}}
                cmd.Parameters.Add(New OracleParameter(p.Key, p.Value))
            Next
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            For Each id As String In items
                cmd.CommandText = "insert into lib_acqapporderitem(apporid, acqitemid) values(" & CLng(apporid) & "," & CLng(id) & ")"
                cmd.ExecuteNonQuery()
            Next
            cmd.CommandText = "update lib_acqitem set processid = 302 where processid = 301 and upid = " & CLng(upid)
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
        Catch ex As Exception
            cmd.Transaction.Rollback()
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            db.CloseConn(Nothing)
        End Try
        PrintApproval(apporid)
        Reload()
    End Sub

    Public Shared Sub PrintApproval(ByVal apporid As String)
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "apv-EN", "apv-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("approve", docname, True, apporid, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.apv)
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' Approval documents waiting for their approval (status 0): the approver's decision is entered
''' per title (FrmApprove), and the document can be printed again.
''' </summary>
Public Class UcApproveDoc
    Inherits AcqPage
    Protected ReadOnly objApv As New Approve
    Protected status As Integer = 0

    Public Sub New()
        Me.New("ใบขออนุมัติที่รอการอนุมัติ", 0)
        AddButton("บันทึกผลการอนุมัติ", My.Resources.Complete24x24, AddressOf Approve)
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal status As Integer)
        MyBase.New(title)
        Me.status = status
        Columns(dgvList, "apporno|Document no.", "unitnamethai|Budget unit", "qty|Copies", "approver|Approver")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "qty|Copies", "netprice$|Net price", "vdname|Publisher")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintDocument)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(objApv.QueryApproveDocument(status, "9999", "9999", ""), keyword, "apporno", "unitnamethai", "approver")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objApv.QueryAcqiteminAPVDOC(row("apporid").ToString, status)
    End Function

    Private Sub Approve(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim frm As New FrmApprove(Current("apporid").ToString, BelsaVik.OpenMode.Insert)
        If frm.ShowDialog() = DialogResult.OK Then Reload()
    End Sub

    Private Sub PrintDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current IsNot Nothing Then UcCreateAPVResource.PrintApproval(Current("apporid").ToString)
    End Sub
End Class

''' <summary>
''' Every approval document, whatever its status, with its titles; printed again on request.
''' </summary>
Public Class UcApproveDocHistory
    Inherits UcApproveDoc

    Public Sub New()
        MyBase.New("ประวัติใบขออนุมัติ", 2)
        Columns(dgvList, "apporstatus|Status")
        Refresh()
    End Sub
End Class

''' <summary>
''' Purchase orders made (lib_acqorder) with their titles: a chosen order is printed (po
''' document), which marks it printed and its copies ordered (601).
''' </summary>
Public Class UcPODocForPrint
    Inherits AcqPage
    Private ReadOnly objPo As New PO

    Public Sub New()
        MyBase.New("ใบสั่งซื้อ")
        Columns(dgvList, "ordernumber|Order no.", "vdname|Vendor", "totalmoney$|Total", "printfalg|Printed", "sendmailflag|Mailed")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "quantity|Copies", "price$|Price", "netprice$|Net price")
        AddButton("พิมพ์ใบสั่งซื้อ", My.Resources.Print24x24, AddressOf PrintOrder)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(objPo.Query_PurchaseOrder(""), keyword, "ordernumber", "vdname")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objPo.QueryAcqitemByPODocnGroup(row("orderid").ToString, acqSort.Defaultvalue)
    End Function

    Private Sub PrintOrder(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim orderid As String = Current("orderid").ToString
        Dim docname As String = If(LocalSettings.Default.SysCulture.ToString = "en", "po-EN", "po-TH")
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("order", docname, True, orderid, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.order)
        If frm.ShowDialog() = DialogResult.OK Then
            Dim db As New DbExecute
            db.Execute("update lib_acqorder set printfalg = " & CInt(frm._PrintStatus) & " where orderid = " & CLng(orderid))
            db.Execute("update lib_acqitem set processid = 601, itemstatus = 13 where processid = 305 and acqitemid in (select acqitemid from lib_acqorderitem where orderid = " & CLng(orderid) & ")")
            Reload()
        End If
    End Sub
End Class

''' <summary>
''' Approved titles waiting for their purchase order (304), by vendor.
''' </summary>
Public Class UcPOResource
    Inherits AcqPage
    Private ReadOnly objPo As New PO

    Public Sub New()
        MyBase.New("รายการที่อนุมัติแล้วรอจัดทำใบสั่งซื้อ")
        Columns(dgvList, "vdname|Vendor", "quantity|Copies", "netprice$|Net price")
        Columns(dgvDetail, "itemtitle|Title / author", "isbn|ISBN", "quantity|Copies", "netprice$|Net price")
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(objPo.QueryAcqitemByVDIDnGroup(304, "", "vd", "", acqSort.Defaultvalue), keyword, "vdname")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return objPo.QueryAcqitemByVDIDnGroup(304, row("vdid").ToString, "", "", acqSort.Defaultvalue)
    End Function
End Class
