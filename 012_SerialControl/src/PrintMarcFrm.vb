' Shows a MARC data table in a ReportViewer laid out for the general printer. The constructor
' picks the printer, falling back to a default PrintDocument when the configured one is not valid,
' then passes its page settings to the viewer and removes the page-setup commands. On load, the
' template report is copied to a working file and PrintMarcLayout rewrites that copy for the
' printer's page. The viewer then renders it with the table bound as data source MARC.
Imports System.Data.OleDb
Imports System.CodeDom.Compiler
Imports System.IO
Imports BelsaVik
Imports Microsoft.Reporting
Imports Microsoft.Reporting.WinForms



Public NotInheritable Class PrintMarcFrm

    Dim _dtmarc As DataTable
    Dim rptViewer As ReportViewer
    Dim printDoc As Drawing.Printing.PrintDocument

    Public Sub New(dtmarc As DataTable)
        ' Form Designer support method that should not be modified.
        InitializeComponent()

        _dtmarc = dtmarc

        'ตรวจสอบการกำหนดค่าเครื่องพิมพ์
        printDoc = New Drawing.Printing.PrintDocument
        printDoc.DefaultPageSettings.PrinterSettings.PrinterName = LocalSettings.Default.Printer_General

        If printDoc.PrinterSettings.IsValid = False Then
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อเครื่องพิมพ์ {0} ได้", LocalSettings.Default.Printer_General), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A fresh PrintDocument targets the system default printer, so the report is still
            ' laid out for a valid page.
            printDoc = New Drawing.Printing.PrintDocument
        End If

        'ตั้งค่ารายงาน
        rptViewer = New Microsoft.Reporting.WinForms.ReportViewer
        rptViewer.SetPageSettings(printDoc.DefaultPageSettings)
        rptViewer.ShowExportButton = False 'ซ่อนปุ่ม export
        disablePageSetup(rptViewer)
        Me.pnlBackground.Controls.Add(rptViewer)
        rptViewer.Dock = DockStyle.Fill


    End Sub

    ''' <summary>
    ''' Walks the control tree recursively. A ToolStrip loses its item named pageSetup, and any
    ''' other control has its children searched and loses the page-setup entry from its context
    ''' menu. This keeps users from changing the page settings the report file was laid out for.
    ''' </summary>
    Private Sub disablePageSetup(ctrl As Control)
        If TypeOf ctrl Is ToolStrip Then
            Dim cmdPrint As ToolStripItem = CType(ctrl, ToolStrip).Items.Cast(Of ToolStripItem).FirstOrDefault(Function(o) o.Name = "pageSetup")
            If cmdPrint IsNot Nothing Then CType(ctrl, ToolStrip).Items.Remove(cmdPrint)
        Else
            For Each o As Control In ctrl.Controls
                disablePageSetup(o)
            Next
            If ctrl.ContextMenuStrip IsNot Nothing Then
                Dim cmdPrint As ToolStripItem = ctrl.ContextMenuStrip.Items.Cast(Of ToolStripItem).FirstOrDefault(Function(o) o.Name = "m_pageSetupToolStripMenuItem")
                If cmdPrint IsNot Nothing Then ctrl.ContextMenuStrip.Items.Remove(cmdPrint)
            End If
        End If
    End Sub

    Private Sub PrintFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        rptViewer.LocalReport.ReleaseSandboxAppDomain()
    End Sub

    Private Sub PrintMarcFrm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'ตรวจสอบไฟล์ rdlc (copy เป็น PrintMarcRpt1.rdlc)
        Dim repPath As String = My.Application.Info.DirectoryPath & "/SerialControl/PrintMarcRpt.rdlc"
        ' The template itself is never edited: this copy is overwritten on every load and then
        ' rewritten. If copying fails, the form stays without a report.
        Dim newRepPath As String = My.Application.Info.DirectoryPath & "/SerialControl/PrintMarcRpt1.rdlc"
        Try
            File.Copy(repPath, newRepPath, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try


        'แก้ไข layout
        Dim marcObj As PrintMarcLayout
        marcObj = New PrintMarcLayout
        marcObj.setReportLayout(newRepPath, printDoc)

        rptViewer.SetDisplayMode(DisplayMode.PrintLayout)
        rptViewer.LocalReport.ReportPath = newRepPath

        rptViewer.LocalReport.DataSources.Clear()

        ' The name MARC must match the dataset name in the report definition for the table's rows
        ' to be bound.
        rptViewer.LocalReport.DataSources.Add(New ReportDataSource("MARC", _dtmarc))

        rptViewer.RefreshReport()

    End Sub
End Class
