' Shows a MARC record as a printable catalog card in a report viewer. The constructor parses the
' MARC string into a tag-keyed dictionary and builds one ReportViewer and PrintDocument pair for
' each tab. Switching tabs rebuilds that tab's data table and then reloads its report, and the
' constructor runs this once by hand for the first tab. Loading a report copies an .rdlc template
' to a working file, applies the print layout to that copy, and then binds the font parameters and
' data. The page-setup items in each viewer's toolbar and context menu are replaced by a Font
' item, and the font chosen there is kept per tab.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports BelsaVik

Public NotInheritable Class FrmBibCard
#Region "Constructor"

    Private Const formID As Integer = 29
    ''' <summary>
    ''' Keyed by MARC tag such as "050" or "245", with each key holding every occurrence of that
    ''' field; readers skip the first two characters of each value, the two indicators that begin a
    ''' MARC data field.
    ''' </summary>
    Private dict As Dictionary(Of String, List(Of String))

    Public Sub New(ByVal marc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' With the second page removed, SelectedIndex stays 0, so tab and font handling take the
        ' first-card path unless the page is added back; its viewer is still built below.
        TabControl1.TabPages.Remove(TabPage2)

        ' Add any initialization after the InitializeComponent() call.
        dict = MARCConverter.MARC2Dictionary(marc)

        ' The printer name comes from local settings; if that printer is not valid, the user is
        ' warned and a fresh PrintDocument falls back to the system default printer.
        printDoc1 = New PrintDocument
        printDoc1.DefaultPageSettings.PrinterSettings.PrinterName = LocalSettings.Default.Printer_General
        If Not Me.printDoc1.PrinterSettings.IsValid Then
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อเครื่องพิมพ์ ""{0}"" ได้", LocalSettings.Default.Printer_General), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            printDoc1 = New PrintDocument
        End If
        rptViewer1 = New ReportViewer
        ' Passes the printer's default page settings to the viewer so the print-layout preview
        ' uses the same paper as the printout.
        Me.rptViewer1.SetPageSettings(printDoc1.DefaultPageSettings)
        Me.rptViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        rptViewer1.ZoomMode = ZoomMode.PageWidth
        rptViewer1.ShowExportButton = False
        rptViewer1.ShowFindControls = False

        ' Called before the viewer is docked; it walks the viewer's child controls to find its
        ' toolbar.
        customToolbar(rptViewer1)
        TabPage1.Controls.Add(rptViewer1)
        rptViewer1.Dock = DockStyle.Fill

        printDoc2 = New PrintDocument
        printDoc2.DefaultPageSettings.PrinterSettings.PrinterName = LocalSettings.Default.Printer_General
        ' Same fallback as above but without a message, so a bad printer name produces one
        ' warning, not two.
        If Not Me.printDoc2.PrinterSettings.IsValid Then
            printDoc2 = New PrintDocument
        End If
        rptViewer2 = New ReportViewer
        Me.rptViewer2.SetPageSettings(printDoc2.DefaultPageSettings)
        Me.rptViewer2.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        rptViewer2.ZoomMode = ZoomMode.PageWidth
        rptViewer2.ShowExportButton = False
        rptViewer2.ShowFindControls = False

        customToolbar(rptViewer2)
        TabPage2.Controls.Add(rptViewer2)
        rptViewer2.Dock = DockStyle.Fill

        ' Filled by a direct call because the SelectedIndexChanged event does not fire during
        ' construction.
        TabControl1_SelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub

#End Region

#Region "Private"

    Private rptViewer1 As ReportViewer
    Private printDoc1 As PrintDocument
    ''' <summary>
    ''' Each tab keeps its own font, starting as the form's font, and it persists until the Font
    ''' dialog changes it.
    ''' </summary>
    Private font1 As Font = Me.Font
    Private dtCard1 As PrintDS.BibNewCardDataTable

    Private rptViewer2 As ReportViewer
    Private printDoc2 As PrintDocument
    Private font2 As Font = Me.Font
    Private dtCard2 As PrintDS.BibNewCardDataTable

    ''' <summary>
    ''' Recursive: on a ToolStrip it swaps the "pageSetup" item for a Font button, and on any other
    ''' control it visits the children and then makes the same swap in the context menu.
    ''' </summary>
    Private Sub customToolbar(ByVal ctrl As Control)
        If TypeOf ctrl Is ToolStrip Then
            Dim ts As ToolStrip = CType(ctrl, ToolStrip)
            Dim btnPageSetup = (From o In ts.Items.Cast(Of ToolStripItem)
                            Where o.Name = "pageSetup").First
            If btnPageSetup IsNot Nothing Then ts.Items.Remove(btnPageSetup)
            ts.Items.Add("Font", My.Resources.font, AddressOf font_Clicked)
        Else
            For Each c As Control In ctrl.Controls
                customToolbar(c)
            Next
            If ctrl.ContextMenuStrip IsNot Nothing Then
                Dim btnPageSetup = (From o In ctrl.ContextMenuStrip.Items.Cast(Of ToolStripItem)
                                Where o.Name = "m_pageSetupToolStripMenuItem").First
                If (btnPageSetup IsNot Nothing) Then ctrl.ContextMenuStrip.Items.Remove(btnPageSetup)
                ctrl.ContextMenuStrip.Items.Add("Font", Nothing, AddressOf font_Clicked)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the current tab's font; only OK stores the new font and reloads that
    ''' tab, while Cancel leaves both fonts alone.
    ''' </summary>
    Private Sub font_Clicked(ByVal s As Object, ByVal e As EventArgs)
        If TabControl1.SelectedIndex = 0 Then
            dlgFont.Font = font1
            If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
                font1 = dlgFont.Font
                Call loadReport1()
            End If
        Else
            dlgFont.Font = font2
            If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
                font2 = dlgFont.Font
                Call loadReport2()
            End If
        End If

    End Sub


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Call displayCard1()
            Call loadReport1()
        Else
            Call displayCard2()
            Call loadReport2()
        End If
    End Sub

    ''' <summary>
    ''' Releases the sandbox AppDomain each local report ran in, so it does not outlive the form.
    ''' </summary>
    Private Sub FrmBibCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.rptViewer1.LocalReport.ReleaseSandboxAppDomain()
        Me.rptViewer2.LocalReport.ReleaseSandboxAppDomain()
    End Sub

    ''' <summary>
    ''' Order matters: subfields v, x, y and z become " -- " before every other code becomes a
    ''' space. For example, "\x1FaCooking\x1FxHistory" becomes " Cooking -- History", and the trim
    ''' gives "Cooking -- History".
    ''' </summary>
    Private Function replaceSubfield(ByVal src As String) As String
        src = Regex.Replace(src, "\x1F[vxyz]", " -- ")
        src = Regex.Replace(src, "\x1F.", " ")
        src = Regex.Replace(src, "\s{2,}", " ")
        Return src.Trim()
    End Function

#Region "Current"
    ''' <summary>
    ''' Builds one label/value row per field occurrence, in card order; only the first row of a
    ''' group carries the label, so repeated fields print as continuation lines, and a tag missing
    ''' from the record adds no rows.
    ''' </summary>
    Private Sub displayCard1()
        ' marc
        Dim linkNo As Integer = 0
        dtCard1 = New PrintDS.BibNewCardDataTable

        ' เลขเรียก
        Dim arr As New List(Of String)
        ' Tag 050 values are listed before 090 values, so the first call number shown comes from
        ' 050 when both tags exist.
        If dict.ContainsKey("050") Then arr.AddRange(dict("050"))
        If dict.ContainsKey("090") Then arr.AddRange(dict("090"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "เลขเรียก", ""), replaceSubfield(Mid(arr(c), 3)))
        Next
        ' ผู้แต่ง
        arr = New List(Of String)
        If dict.ContainsKey("100") Then arr.AddRange(dict("100"))
        If dict.ContainsKey("110") Then arr.AddRange(dict("110"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "ผู้แต่ง", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' ชื่อเรื่อง
        arr = New List(Of String)
        If dict.ContainsKey("245") Then arr.AddRange(dict("245"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "ชื่อเรื่อง", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' ครั้งที่พิมพ์
        arr = New List(Of String)
        If dict.ContainsKey("250") Then arr.AddRange(dict("250"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "ครั้งที่พิมพ์", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' พิมพลักษณ์
        arr = New List(Of String)
        If dict.ContainsKey("260") Then arr.AddRange(dict("260"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "พิมพลักษณ์", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' รูปเล่ม
        arr = New List(Of String)
        If dict.ContainsKey("300") Then arr.AddRange(dict("300"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "รูปเล่ม", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' ชื่อชุด
        arr = New List(Of String)
        If dict.ContainsKey("440") Then arr.AddRange(dict("440"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "ชื่อชุด", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' หมายเหตุ
        arr = New List(Of String)
        ' Tags 500 and 504 share one label, so their values appear as a single block of notes.
        If dict.ContainsKey("500") Then arr.AddRange(dict("500"))
        If dict.ContainsKey("504") Then arr.AddRange(dict("504"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "หมายเหตุ", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' เนื้อหา
        arr = New List(Of String)
        If dict.ContainsKey("505") Then arr.AddRange(dict("505"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "เนื้อหา", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' หัวเรื่อง
        arr = New List(Of String)
        If dict.ContainsKey("650") Then arr.AddRange(dict("650"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "หัวเรื่อง", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' ผู้แต่งร่วม
        arr = New List(Of String)
        ' Tags 700 and 710 are grouped like 100 and 110 above, with personal names before
        ' corporate ones.
        If dict.ContainsKey("700") Then arr.AddRange(dict("700"))
        If dict.ContainsKey("710") Then arr.AddRange(dict("710"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "ผู้แต่งร่วม", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

        ' ชื่อเรื่องเพิ่มเติม
        arr = New List(Of String)
        If dict.ContainsKey("740") Then arr.AddRange(dict("740"))
        For c As Integer = 0 To arr.Count - 1
            dtCard1.AddBibNewCardRow(If(c = 0, "ชื่อเรื่องเพิ่มเติม", ""), replaceSubfield(Mid(arr(c), 3)))
        Next

    End Sub

    ''' <summary>
    ''' Works on a copy of the template, which is overwritten on every load. The copy, not the
    ''' template, is passed to setReportLayout with printDoc1 and then used as the report path.
    ''' </summary>
    Private Sub loadReport1()
        Dim sourceFile As String = My.Application.Info.DirectoryPath & "/Cataloging/PrintNewCardRpt.rdlc"
        Dim destnFile As String = My.Application.Info.DirectoryPath & "/Cataloging/PrintNewCardRpt1.rdlc"
        Try
            File.Copy(sourceFile, destnFile, True)
        Catch ex As Exception
            ' If the copy fails, for example because the template is missing or the target is
            ' locked, the user sees the error and the viewer keeps its previous report.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        Dim newCardLayOut As New PrintNewCardLayout()
        newCardLayOut.setReportLayout(destnFile, printDoc1)
        rptViewer1.LocalReport.ReportPath = destnFile

        ' The report receives the font as style strings. A bold 10-point Tahoma gives myFontWeight
        ' "Bold", myFontFamily "Tahoma" and myFontSize "10pt"; for decoration, underline takes
        ' precedence over strikeout.
        rptViewer1.LocalReport.SetParameters(New ReportParameter("myFontStyle", If(font1.Italic, "Italic", "Default")))
        rptViewer1.LocalReport.SetParameters(New ReportParameter("myFontFamily", font1.FontFamily.Name))
        rptViewer1.LocalReport.SetParameters(New ReportParameter("myFontSize", font1.SizeInPoints.ToString & "pt"))
        rptViewer1.LocalReport.SetParameters(New ReportParameter("myFontWeight", If(font1.Bold, "Bold", "Default")))
        rptViewer1.LocalReport.SetParameters(New ReportParameter("myTextDecoration", If(font1.Underline, "Underline", If(font1.Strikeout, "LineThrough", "Default"))))

        ' Cleared first so that repeated reloads from the tab or font handlers do not stack data
        ' sources; the name "BibNewCard" must match the dataset name inside the .rdlc.
        rptViewer1.LocalReport.DataSources.Clear()
        rptViewer1.LocalReport.DataSources.Add(New ReportDataSource("BibNewCard", dtCard1))

        Me.rptViewer1.RefreshReport()
    End Sub
#End Region

#Region "Old"
    Private Sub displayCard2()
    End Sub

    ''' <summary>
    ''' Follows the same copy-layout-bind steps as loadReport1, but with the old-card template, no
    ''' font parameters, the "BibOldCard" data source, and the same layout class.
    ''' </summary>
    Private Sub loadReport2()
        Dim sourceFile As String = My.Application.Info.DirectoryPath & "/Cataloging/PrintOldCardRpt.rdlc"
        Dim destnFile As String = My.Application.Info.DirectoryPath & "/Cataloging/PrintOldCardRpt1.rdlc"
        Try
            File.Copy(sourceFile, destnFile, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        Dim newCardLayOut As New PrintNewCardLayout()
        newCardLayOut.setReportLayout(destnFile, printDoc2)
        rptViewer2.LocalReport.ReportPath = destnFile

        rptViewer2.LocalReport.DataSources.Clear()
        rptViewer2.LocalReport.DataSources.Add(New ReportDataSource("BibOldCard", dtCard2))

        Me.rptViewer2.RefreshReport()
    End Sub
#End Region

#End Region

End Class
