' Shows a MARC data table in a report viewer form and prints it on the general printer named in
' local settings. The constructor picks the printer and builds the viewer with that printer's page
' settings, with no export button and no page-setup commands. On load, the stored report layout is
' copied to a working file, PrintMarcLayout is handed that copy with the print document, and the
' viewer then loads the copy with the table bound as data source "MARC". Closing the form releases
' the viewer's sandbox app domain.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.IO
Imports BelsaVik

Public NotInheritable Class PrintMarcFrm
    Private _dtmarc As DataTable
    Private rptViewer As ReportViewer
    Private printDoc As PrintDocument

    Public Sub New(dtmarc As DataTable)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _dtmarc = dtmarc

        'set printer
        printDoc = New PrintDocument
        printDoc.DefaultPageSettings.PrinterSettings.PrinterName = LocalSettings.Default.Printer_General

        ' The warning names the configured printer before the fallback below replaces it.
        If printDoc.PrinterSettings.IsValid = False Then
            MessageBox.Show(Me.getMessage("ไม่สามารถเชื่อมต่อเครื่องพิมพ์ {0} ได้", LocalSettings.Default.Printer_General), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            printDoc = New PrintDocument     '=> used default printer
        End If

        rptViewer = New ReportViewer
        rptViewer.SetPageSettings(printDoc.DefaultPageSettings)
        rptViewer.ShowExportButton = False
        disablePageSetup(rptViewer)
        pnlBackground.Controls.Add(rptViewer)
        rptViewer.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively, removing the "pageSetup" item from each ToolStrip and
    ''' the page-setup item from each context menu; if an item is not found, nothing changes.
    ''' </summary>
    Private Sub disablePageSetup(ctrl As Control)
        If TypeOf ctrl Is ToolStrip Then
            Dim tsExport As ToolStripItem = (CType(ctrl, ToolStrip)).Items.Cast(Of ToolStripItem).FirstOrDefault(Function(o) o.Name = "pageSetup")
            If tsExport IsNot Nothing Then
                CType(ctrl, ToolStrip).Items.Remove(tsExport)
            End If
        Else
            For Each chileCtrl As Control In ctrl.Controls    'For Each control that is hosted within control as parent e.g. Groupbox, Panel, Tab
                disablePageSetup(chileCtrl)    'nested n-layers
            Next

            '=== The following code is used only for ToolStrip1 which is host by Form directly and add PageSetup option into ContextMenuStrip
            If ctrl.ContextMenuStrip IsNot Nothing Then
                Dim ammendMenu As ToolStripItem = ctrl.ContextMenuStrip.Items.Cast(Of ToolStripItem).FirstOrDefault(Function(o) o.Name = "m_pageSetupToolStripMenuItem")
                If ammendMenu IsNot Nothing Then
                    ctrl.ContextMenuStrip.Items.Remove(ammendMenu)
                End If
            End If
        End If
    End Sub

    Private Sub PrintFrm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        rptViewer.LocalReport.ReleaseSandboxAppDomain()
    End Sub

    Private Sub PrintMarcFrm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        'update report layout
        Dim origRptLayout As String = My.Application.Info.DirectoryPath & "/Cataloging/PrintMarcRpt.rdlc"
        Dim rptLayout As String = My.Application.Info.DirectoryPath & "/Cataloging/PrintMarcRpt1.rdlc"
        Try
            ' The original layout is never given to PrintMarcLayout or the viewer, and the copy is
            ' overwritten on every load; if the copy fails, the form stays empty.
            File.Copy(origRptLayout, rptLayout, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End Try

        Dim layout As PrintMarcLayout = New PrintMarcLayout
        layout.setReportLayout(rptLayout, printDoc)

        rptViewer.SetDisplayMode(DisplayMode.PrintLayout)
        rptViewer.LocalReport.ReportPath = rptLayout
        rptViewer.LocalReport.DataSources.Clear()
        ' "MARC" must match the dataset name the report layout expects, or the viewer reports that
        ' no data was supplied.
        rptViewer.LocalReport.DataSources.Add(New ReportDataSource("MARC", _dtmarc))
        rptViewer.RefreshReport()
    End Sub
End Class
