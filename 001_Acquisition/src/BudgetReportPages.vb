' The tabs of FrmBudgetReport (budget reports of the open budget years), on AcqPage; each prints
' through FrmBudgetDoc, which reads the grid's column names.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' A budget report page: its rows come from one query whose columns carry the names FrmBudgetDoc
''' reads, and Print shows them as report "type".
''' </summary>
Public MustInherit Class UcBudgetReportPage
    Inherits AcqPage
    Private ReadOnly type As FrmBudgetDoc.Doc
    Private ReadOnly reportName As String

    Protected Sub New(ByVal title As String, ByVal type As FrmBudgetDoc.Doc)
        MyBase.New(title)
        Me.type = type
        reportName = title
        dgvList.Columns("ColCheck").Visible = False
        AddButton("พิมพ์รายงาน", My.Resources.Print24x24, AddressOf PrintReport)
    End Sub

    Protected MustOverride Function ReportSql() As String

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = New DbExecute().GetRows(ReportSql())
        If dt Is Nothing Then Return New DataTable
        Return Filter(dt, keyword, "Colunitnamethai", "Colborrower", "Collender", "Coltransferee", "Coltransferor", "ColDOC")
    End Function

    Private Sub PrintReport(ByVal sender As Object, ByVal e As EventArgs)
        If ListRows Is Nothing OrElse ListRows.Rows.Count = 0 Then Exit Sub
        Dim frm As New FrmBudgetDoc(ListRows, Msg(reportName), type)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Appends a totals row summing the money columns (the report leaves its last row unnumbered).
    ''' </summary>
    Protected Shared Function WithTotal(ByVal dt As DataTable, ByVal label As String, ByVal ParamArray money() As String) As DataTable
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return dt
        Dim total As DataRow = dt.NewRow
        total(0) = label
        For Each c As String In money
            total(c) = dt.AsEnumerable.Sum(Function(r) If(IsNumeric(r(c)), CDbl(r(c)), 0))
        Next
        dt.Rows.Add(total)
        Return dt
    End Function

    Protected Const Units As String = " from lib_acqunitpolicy uc, lib_acqunit u, lib_acqbudget b where uc.unitid = u.unitid and uc.budgetid = b.budgetid and b.status = 1"
End Class

''' <summary>
''' Each budget unit of the open years: its amount, balance, reserved balance, and what it borrowed,
''' lent, received and gave by transfer.
''' </summary>
Public Class UcSummaryBudget
    Inherits UcBudgetReportPage

    Public Sub New()
        MyBase.New("รายงานสรุปงบประมาณ", FrmBudgetDoc.Doc.summary)
        Columns(dgvList, "Colunitnamethai|Budget unit", "ColCode|Code", "Colamount$|Amount", "Column1$|Balance", "Column2$|Reserved balance",
                "Colborrow$|Borrowed", "Collender$|Lent", "Coltransferee$|Received", "Coltransferor$|Given")
        Refresh()
    End Sub

    Protected Overrides Function ReportSql() As String
        Return "select u.unitnamethai || ' ' || b.year as Colunitnamethai, u.unitcode as ColCode, uc.amount as Colamount, uc.balance as Column1, uc.balancetemp as Column2," &
            " (select nvl(sum(boramount), 0) from lib_acqborrowing r where r.borrower = uc.upid) as Colborrow," &
            " (select nvl(sum(boramount), 0) from lib_acqborrowing r where r.lender = uc.upid) as Collender," &
            " (select nvl(sum(tnfamount), 0) from lib_acqtransfer t where t.transferee = uc.upid) as Coltransferee," &
            " (select nvl(sum(tnfamount), 0) from lib_acqtransfer t where t.transferor = uc.upid) as Coltransferor" & Units & " order by b.year, u.unitnamethai"
    End Function

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return WithTotal(MyBase.QueryList(keyword), Msg("รวม"), "Colamount", "Column1", "Column2", "Colborrow", "Collender", "Coltransferee", "Coltransferor")
    End Function
End Class

''' <summary>
''' What each budget unit of the open years has used: amount, used (amount less balance, less what it
''' gave and plus what it received by transfer, which moves the balance but is no spending), moved by
''' transfer and borrowing, and what is left.
''' </summary>
Public Class UcSummaryUseBudget
    Inherits UcBudgetReportPage

    Public Sub New()
        MyBase.New("รายงานการใช้งบประมาณ", FrmBudgetDoc.Doc.use)
        Columns(dgvList, "Colunitnamethai|Budget unit", "ColCode|Code", "Colamount$|Amount", "Coluse$|Used", "Coltransfer$|Transferred", "Colborrow$|Borrowed",
                "Column1$|Balance", "Column2$|Reserved balance", "Coltotal$|Left")
        Refresh()
    End Sub

    Protected Overrides Function ReportSql() As String
        Return "select u.unitnamethai || ' ' || b.year as Colunitnamethai, u.unitcode as ColCode, uc.amount as Colamount, nvl(uc.amount, 0) - nvl(uc.balance, 0) - nvl(uc.transfermoney, 0) + nvl(uc.rectransfmoney, 0) as Coluse," &
            " (select nvl(sum(tnfamount), 0) from lib_acqtransfer t where t.transferor = uc.upid) as Coltransfer," &
            " (select nvl(sum(boramount), 0) from lib_acqborrowing r where r.borrower = uc.upid) as Colborrow," &
            " uc.balance as Column1, uc.balancetemp as Column2, uc.balancetemp as Coltotal" & Units & " order by b.year, u.unitnamethai"
    End Function

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return WithTotal(MyBase.QueryList(keyword), Msg("รวม"), "Colamount", "Coluse", "Coltransfer", "Colborrow", "Column1", "Column2", "Coltotal")
    End Function
End Class

''' <summary>
''' The budget transfers between units (lib_acqtransfer): date, receiving and giving unit, amount,
''' document.
''' </summary>
Public Class UcTransferBudget
    Inherits UcBudgetReportPage

    Public Sub New()
        MyBase.New("รายงานการโอนงบประมาณ", FrmBudgetDoc.Doc.transfer)
        Columns(dgvList, "Colactdate|Date", "Coltransferee|Received by", "Coltransferor|Given by", "Colrealamount$|Amount", "ColDOC|Document")
        Refresh()
    End Sub

    Protected Overrides Function ReportSql() As String
        Return "select t.tnfdate as Colactdate," &
            " (select u.unitnamethai from lib_acqunitpolicy uc, lib_acqunit u where uc.unitid = u.unitid and uc.upid = t.transferee) as Coltransferee," &
            " (select u.unitnamethai from lib_acqunitpolicy uc, lib_acqunit u where uc.unitid = u.unitid and uc.upid = t.transferor) as Coltransferor," &
            " t.tnfamount as Colrealamount, nvl(t.docno, t.tnfcode) as ColDOC from lib_acqtransfer t order by t.tnfdate, t.tnftime"
    End Function
End Class

''' <summary>
''' The budget borrowings between units (lib_acqborrowing): date, borrowing and lending unit,
''' amount, document.
''' </summary>
Public Class UcBorrowingBudget
    Inherits UcBudgetReportPage

    Public Sub New()
        MyBase.New("รายงานการยืมงบประมาณ", FrmBudgetDoc.Doc.borrow)
        Columns(dgvList, "Colactdate|Date", "Colborrower|Borrowed by", "Collender|Lent by", "Colrealamount$|Amount", "ColDOC|Document")
        Refresh()
    End Sub

    Protected Overrides Function ReportSql() As String
        Return "select r.bordate as Colactdate," &
            " (select u.unitnamethai from lib_acqunitpolicy uc, lib_acqunit u where uc.unitid = u.unitid and uc.upid = r.borrower) as Colborrower," &
            " (select u.unitnamethai from lib_acqunitpolicy uc, lib_acqunit u where uc.unitid = u.unitid and uc.upid = r.lender) as Collender," &
            " r.boramount as Colrealamount, nvl(r.docno, r.borcode) as ColDOC from lib_acqborrowing r order by r.bordate, r.bortime"
    End Function
End Class
