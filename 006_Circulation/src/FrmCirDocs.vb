' A form that shows a local report in its designer-placed ReportViewer1. It receives the report
' path, the data source name and the table through the constructor. Binding is deferred to the
' Load event, where Showreport applies the same A4 print-layout settings that
' Cirdocument.bindReportviewer uses.
Imports BelsaVik
Public Class FrmCirDocs
    Private Const FormID As Integer = 0
    Private type As String
    Private reportpath As String
    Private datasoucename As String
    Private dtsource As DataTable

    ''' <summary>
    ''' Only stores its arguments, so the report is not bound until the form is shown and Load
    ''' fires.
    ''' </summary>
    Public Sub New(type As String, dtdataprint As DataTable, reportpath As String, _datasourcename As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.reportpath = reportpath
        Me.type = type

        dtsource = dtdataprint
        datasoucename = _datasourcename


    End Sub

    Private Sub FrmCirDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Showreport()

    End Sub
    ''' <summary>
    ''' Any failure, such as an .rdlc file that cannot be found, is shown in a message box and does
    ''' not reach the caller. Clearing before Add keeps a repeat call from stacking data sources.
    ''' </summary>
    Public Sub Showreport()
        Try
            With Me.ReportViewer1
                .LocalReport.ReportPath = reportpath
            End With

            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(datasoucename, dtsource))
            Dim psPageSetting As New Printing.PageSettings
            ' Margins are in hundredths of an inch, matching the values in Cirdocument.
            psPageSetting.Margins.Top = 20
            psPageSetting.Margins.Bottom = 10
            psPageSetting.Margins.Left = 10
            psPageSetting.Margins.Right = 10
            Dim psPageSize As New Printing.PaperSize
            psPageSize.RawKind = Printing.PaperKind.A4
            psPageSetting.PaperSize = psPageSize
            ReportViewer1.SetPageSettings(psPageSetting)
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
