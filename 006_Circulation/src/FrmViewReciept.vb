' Shows a circulation receipt for one invoice id in an RDLC report viewer. The id comes from the
' constructor or from pressing Enter in the invoice text box. Both paths store it in Invoiceid and
' call ShowReceipt, which queries transactions, builds a one-row dtInvoice table and binds it to
' the local report.
Imports Microsoft.Reporting.WinForms
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class FrmViewReciept
#Region "Init Variable"
    Dim Invoiceid As String
#End Region
#Region "Initialize Variable"
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal Invoiceid As String)

        Me.Invoiceid = Invoiceid

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Invoiceid <> "" Then
            Me.Cursor = Cursors.WaitCursor
            ShowReceipt(Invoiceid)

            Me.Cursor = Cursors.Default

        End If

    End Sub


#End Region


#Region "Method"


    Private Sub FrmViewReciept_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

    Private Sub ShowReceipt(ByVal invoiceid As String)
        Dim ds = New DataSet()
        Dim sql As String = ""

        'Get Data 
        sql = "   Select * from lib_cirtransac where invoiceid = :invoiceid "


        ' The id is bound as an Oracle Varchar2 parameter of size 100, not concatenated into the
        ' SQL text.
        Dim param = New Database.SQLParam() {New BelsaVik.Database.SQLParam(":invoiceid", invoiceid, OracleDbType.Varchar2, 100)}

        Dim result As DataTable = New Database.DbExecute().GetRows(sql, param)

        Dim pd = New Padding(0)


        'Create Table 
        Dim Receipt = New DataTable("dtInvoice")

        Receipt.Columns.Add("invoiceid", GetType(String))
        Receipt.Columns.Add("paymoney", GetType(String))
        Receipt.Columns.Add("transacdate", GetType(String))
        Receipt.Columns.Add("locationname", GetType(String))
        Receipt.Columns.Add("Logo", GetType(String))
        Receipt.Columns.Add("membername", GetType(String))
        Receipt.Columns.Add("userbarcode", GetType(String))


        Dim drowtemp = Receipt.NewRow()

        drowtemp("invoiceid") = "Invoiceid"
        drowtemp("paymoney") = "paymoney"
        drowtemp("transacdate") = "25570603"
        drowtemp("locationname") = "locationname"
        drowtemp("Logo") = "Logo"
        drowtemp("membername") = "membername"
        drowtemp("userbarcode") = "userbarcode"

        Receipt.Rows.Add(drowtemp)

        ds.Tables.Add(Receipt)

        ' GetFullPath resolves this against the working directory, so the template is found only
        ' three folders below the one holding PolicyManagement.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath("..\..\..\PolicyManagement\cir\receipttemplate.rdlc")
        ' Clearing first stops repeated Enter presses from stacking sources; invoiceds must match
        ' the template's dataset name.
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("invoiceds", ds.Tables("dtInvoice")))
        ReportViewer1.RefreshReport()
    End Sub

#End Region

#Region "Event"

    Private Sub txtInvoiceID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInvoiceID.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' An empty, trimmed entry is still passed to ShowReceipt.
            Invoiceid = txtInvoiceID.Text.Trim()
            ShowReceipt(Invoiceid)
        End If
    End Sub
#End Region
End Class
