' Shows and prints how budget is cut for one examination document. The constructor fills dgvBudget
' from the detail table, and the print handler turns the grid back into a table that
' FrmShowDocument renders as the cutbudget document.
Imports BelsaVik

Public Class DlgBudgetDetailForCut
    Inherits BelsaVik._inheritForm

    Private objPolicy As New Policy
    Private _budget As DataTable
    Sub New(ByVal detailDT As DataTable, ByVal examineno As String, ByVal sumAdd As Double)
        InitializeComponent()
        grbDetail.Text = getMessage("รายละเอียดการตัดงบประมาณ ใบตรวจรับเลขที่ {0}", examineno)
        Dim dtBudget As DataTable = detailDT
        For i As Integer = 0 To dtBudget.Rows.Count - 1
            ' Nine cells per row: sequence, unit name, net price plus sumAdd, before, balance,
            ' three blanks and the document number; for example, netprice 1000 with sumAdd 50
            ' shows "1,050.00". A DBNull or non-numeric amount makes CDbl throw.
            dgvBudget.Rows.Add((i + 1).ToString(), dtBudget.Rows(i)("unitname").ToString(), (CDbl(dtBudget.Rows(i)("netprice").ToString()) + sumAdd).ToString("#,##0.00"), CDbl(dtBudget.Rows(i)("before").ToString()).ToString("#,##0.00"), CDbl(dtBudget.Rows(i)("balance").ToString()).ToString("#,##0.00"), "", "", "", examineno)
        Next
    End Sub

    Private Function DataGridViewToDataTable(ByVal dtg As DataGridView, Optional ByVal DataTableName As String = "myDataTable") As DataTable
        Try
            Dim dt = New DataTable(DataTableName)
            Dim row As DataRow, column As DataColumn
            Dim cellCount As Integer = dtg.ColumnCount - 1
            For Each col As DataGridViewColumn In dtg.Columns
                column = New DataColumn
                column.ColumnName = col.Name
                dt.Columns.Add(column)
            Next
            For Each itm As DataGridViewRow In dtg.Rows
                row = dt.NewRow
                ' Cells are copied by position into columns named after the grid columns, so the
                ' amounts stay the formatted strings shown in the grid.
                For i As Integer = 0 To cellCount
                    row.Item(i) = itm.Cells(i).Value
                Next
                dt.Rows.Add(row)
            Next
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim acc As New AcqClass
        _budget = New DataTable
        _budget = DataGridViewToDataTable(dgvBudget, "myDataTable")
        _budget.Columns.Add("serverdate", GetType(String))
        For Each dr As DataRow In _budget.Rows
            ' This needs the grid to have a column named docname, or the assignment throws.
            dr("docname") = getMessage("รายละเอียดการตัดงบประมาณ")
            ' The server date is read again for every row.
            dr("serverdate") = acc.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
        Next
        Dim frm As New FrmShowDocument(_budget, FrmShowDocument.Doc.cutbudget)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

End Class
