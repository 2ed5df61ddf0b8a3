' Builds and previews a printable library catalog card from a MARC record string. The constructor
' turns the record into a tag-keyed dictionary, prepares one PrintDocument and ReportViewer per
' tab, and then runs the tab handler once so the first card appears immediately. The tab handler,
' and the font dialog after OK, rebuild the card table and reload that tab's report. Each report
' load overwrites a working copy of an .rdlc template, passes that copy and the tab's print
' document to PrintNewCardLayout, and then binds the table under a fixed data source name. Closing
' the form releases both reports' sandbox AppDomains.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing

Public NotInheritable Class FrmBibCard
    Private Const formID As Integer = 82

    ''' <summary>
    ''' Maps a MARC tag such as "245" to every field text stored under it. It is filled once in the
    ''' constructor and only read afterwards, by displayCard1.
    ''' </summary>
    Private dict As Dictionary(Of String, List(Of String))
    Private rptViewer1 As ReportViewer
    Private printDoc1 As PrintDocument
    ''' <summary>
    ''' Starts as the form's own Font. It is replaced only when the font dialog returns OK while tab
    ''' 0 is selected.
    ''' </summary>
    Private font1 As Drawing.Font = Me.Font
    ''' <summary>
    ''' Recreated on every displayCard1 call, so rows never build up across tab or font changes.
    ''' Each row is a label followed by the field text.
    ''' </summary>
    Private dtCard1 As PrintDS.BibNewCardDataTable

    Private rptViewer2 As ReportViewer
    Private printDoc2 As PrintDocument
    Private font2 As Drawing.Font = Me.Font
    Private dtCard2 As PrintDS.BibNewCardDataTable

    Sub New(ByVal marc As String)
        InitializeComponent()
        ' Only TabPage1 stays in the tab control. The second viewer is still built and added to
        ' TabPage2 below.
        TabControl1.TabPages.Remove(TabPage2)

        dict = MARCConverter.MARC2Dictionary(marc)

        'report for catalog card new
        printDoc1 = New PrintDocument
        printDoc1.DefaultPageSettings.PrinterSettings.PrinterName = BelsaVik.LocalSettings.Default.Printer_General
        ' When the configured printer name is not valid, the user is warned and a fresh
        ' PrintDocument is used instead, which targets the system default printer.
        If Not printDoc1.PrinterSettings.IsValid Then
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อเครื่องพิมพ์ได้", BelsaVik.LocalSettings.Default.Printer_General), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            printDoc1 = New PrintDocument
        End If

        rptViewer1 = New ReportViewer

        ' Copies the printer's page settings into the viewer so the print-layout preview uses the
        ' same paper and margins.
        rptViewer1.SetPageSettings(printDoc1.DefaultPageSettings)
        rptViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        rptViewer1.ZoomMode = ZoomMode.PageWidth
        rptViewer1.ShowExportButton = False
        rptViewer1.ShowFindControls = False
        ' Runs after the viewer is created so its internal toolbars and context menus already
        ' exist to be walked.
        customToolbar(rptViewer1)
        TabPage1.Controls.Add(rptViewer1)
        rptViewer1.Dock = DockStyle.Fill
        'end

        'report for catalog old card
        printDoc2 = New PrintDocument
        printDoc2.DefaultPageSettings.PrinterSettings.PrinterName = BelsaVik.LocalSettings.Default.Printer_General
        ' Same fallback as for the first card, but without a message, so the user is warned at
        ' most once.
        If Not printDoc2.PrinterSettings.IsValid Then
            printDoc2 = New PrintDocument
        End If

        rptViewer2 = New ReportViewer

        rptViewer2.SetPageSettings(printDoc2.DefaultPageSettings)
        rptViewer2.SetDisplayMode(DisplayMode.PrintLayout)
        rptViewer2.ZoomMode = ZoomMode.PageWidth
        rptViewer2.ShowExportButton = False
        rptViewer2.ShowFindControls = False
        customToolbar(rptViewer2)
        TabPage2.Controls.Add(rptViewer2)
        rptViewer2.Dock = DockStyle.Fill
        'end

        TabControl1_SelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively. A ToolStrip loses the item named "pageSetup" and gets a
    ''' Font button. Any other control first has its children walked, then its context menu loses
    ''' "m_pageSetupToolStripMenuItem" and gets a Font item. The Font entry is added even when no
    ''' page-setup item is found, and every ToolStrip or context menu found gets its own one.
    ''' </summary>
    Private Sub customToolbar(ByVal ctrl As Control)
        If TypeOf ctrl Is ToolStrip Then
            Dim pageSetupItem As ToolStripItem = CType(ctrl, ToolStrip).Items.Cast(Of ToolStripItem).FirstOrDefault(Function(o) o.Name = "pageSetup")
            If pageSetupItem IsNot Nothing Then
                CType(ctrl, ToolStrip).Items.Remove(pageSetupItem)
            End If
            CType(ctrl, ToolStrip).Items.Add("Font", My.Resources.font, New EventHandler(AddressOf font_Clicked))

        Else
            For Each c As Control In ctrl.Controls
                customToolbar(c)
            Next

            If ctrl.ContextMenuStrip IsNot Nothing Then
                Dim pageSetupItem As ToolStripItem = ctrl.ContextMenuStrip.Items.Cast(Of ToolStripItem).FirstOrDefault(Function(o) o.Name = "m_pageSetupToolStripMenuItem")
                If pageSetupItem IsNot Nothing Then
                    ctrl.ContextMenuStrip.Items.Remove(pageSetupItem)
                End If
                ctrl.ContextMenuStrip.Items.Add("Font", Nothing, New EventHandler(AddressOf font_Clicked))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The selected tab decides which font is edited and which report is reloaded. Cancel leaves
    ''' both the font and the report unchanged.
    ''' </summary>
    Private Sub font_Clicked(ByVal s As Object, ByVal e As EventArgs)
        If TabControl1.SelectedIndex = 0 Then
            dlgFont.Font = font1
            Dim diag_res As DialogResult = dlgFont.ShowDialog()
            If diag_res = Windows.Forms.DialogResult.OK Then
                font1 = dlgFont.Font
                loadReport1()
            End If

        Else
            dlgFont.Font = font2
            Dim diag_res As DialogResult = dlgFont.ShowDialog()
            If diag_res = Windows.Forms.DialogResult.OK Then
                font2 = dlgFont.Font
                loadReport2()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both the data and the report on every tab change, so the preview always reflects
    ''' the current dict and font.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            displayCard1()
            loadReport1()

        Else
            displayCard2()
            loadReport2()
        End If
    End Sub

    Private Sub FrmBibCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each LocalReport is released here, when the form closes.
        rptViewer1.LocalReport.ReleaseSandboxAppDomain()
        rptViewer2.LocalReport.ReleaseSandboxAppDomain()
    End Sub

    '*************** for catlog card new ************************

    Private Function replaceSubfield(ByVal src As String) As String
        ' Turns MARC subfield delimiters (character 0x1F plus a code) into readable text. For
        ' example "\x1FaHistory\x1FxStudy" becomes "\x1FaHistory -- Study" after this line, "
        ' History -- Study" after the next, and "History -- Study" after Trim.
        src = System.Text.RegularExpressions.Regex.Replace(src, "\x1F[vxyz]", " -- ") 'change subfield vxyz into --
        src = System.Text.RegularExpressions.Regex.Replace(src, "\x1F.", " ") 'open up subfield
        ' Collapses any run of two or more whitespace characters, such as a delimiter replaced
        ' next to an existing space, into one space.
        src = System.Text.RegularExpressions.Regex.Replace(src, "\s{2,}", " ") 'reduce continue white space
        Return src.Trim
    End Function

    ''' <summary>
    ''' Fills dtCard1 group by group in a fixed card order. In each group the first row carries the
    ''' label and later rows get an empty label, so a label appears once per group. A tag missing
    ''' from dict adds no rows, and a group with several tags lists all fields of the first tag
    ''' before those of the next.
    ''' </summary>
    Private Sub displayCard1()
        Dim lineNo As Integer = 0
        dtCard1 = New PrintDS.BibNewCardDataTable

        Dim tmpList As New List(Of String)

        'call number
        If dict.ContainsKey("050") Then
            ' For example, one 050 field and two 090 fields give three rows labelled "Callnumber",
            ' "" and "".
            tmpList.AddRange(dict("050"))
        End If
        If dict.ContainsKey("090") Then
            tmpList.AddRange(dict("090"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                ' Mid from position 3 drops the first two characters of the field text. A field
                ' shorter than three characters yields an empty string, which replaceSubfield
                ' returns unchanged.
                dtCard1.AddBibNewCardRow("Callnumber", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'author
        tmpList = New List(Of String)
        If dict.ContainsKey("100") Then
            tmpList.AddRange(dict("100"))
        End If
        If dict.ContainsKey("110") Then
            tmpList.AddRange(dict("110"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Authors", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'title
        tmpList = New List(Of String)
        If dict.ContainsKey("245") Then
            tmpList.AddRange(dict("245"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Title", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'edition
        tmpList = New List(Of String)
        If dict.ContainsKey("250") Then
            tmpList.AddRange(dict("250"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Edition", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'imprint
        tmpList = New List(Of String)
        If dict.ContainsKey("260") Then
            tmpList.AddRange(dict("260"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Imprint", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'physical description
        tmpList = New List(Of String)
        If dict.ContainsKey("300") Then
            tmpList.AddRange(dict("300"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Physical Description", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'series
        tmpList = New List(Of String)
        If dict.ContainsKey("440") Then
            tmpList.AddRange(dict("440"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Series", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'notes
        tmpList = New List(Of String)
        ' General notes from 500 and 504 share one label, with every 500 field listed before any
        ' 504 field.
        If dict.ContainsKey("500") Then
            tmpList.AddRange(dict("500"))
        End If
        If dict.ContainsKey("504") Then
            tmpList.AddRange(dict("504"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("GeneralNote", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'formatted contents note
        tmpList = New List(Of String)
        If dict.ContainsKey("505") Then
            tmpList.AddRange(dict("505"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Formatted Contents Note", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'subject heading
        tmpList = New List(Of String)
        If dict.ContainsKey("650") Then
            tmpList.AddRange(dict("650"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Subjects", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'addedentry
        tmpList = New List(Of String)
        ' Personal (700) and corporate (710) added entries share the "Added Entry" label, in that
        ' order.
        If dict.ContainsKey("700") Then
            tmpList.AddRange(dict("700"))
        End If
        If dict.ContainsKey("710") Then
            tmpList.AddRange(dict("710"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Added Entry", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'added entry 'uncontrolled'
        tmpList = New List(Of String)

        If dict.ContainsKey("740") Then
            tmpList.AddRange(dict("740"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Added Entry - Uncontrolled Related/Analytical Title", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next

        'host item
        tmpList = New List(Of String)
        If dict.ContainsKey("773") Then
            tmpList.AddRange(dict("773"))
        End If

        For i As Integer = 0 To tmpList.Count - 1
            If i = 0 Then
                dtCard1.AddBibNewCardRow("Host Item Entry", replaceSubfield(Mid(tmpList.Item(i), 3)))
            Else
                dtCard1.AddBibNewCardRow("", replaceSubfield(Mid(tmpList.Item(i), 3)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The template is copied over PrintCard1.rdlc on every load, so any layout change is written
    ''' to the copy and the template stays untouched. If the copy fails, for example because the
    ''' template is missing or the target is locked, a message is shown and the viewer keeps its
    ''' previous report.
    ''' </summary>
    Private Sub loadReport1()
        Dim originRptPath As String = My.Application.Info.DirectoryPath & "/SerialControl/PrintCard.rdlc"
        Dim tmpRptPath As String = My.Application.Info.DirectoryPath & "/SerialControl/PrintCard1.rdlc"
        Try
            IO.File.Copy(originRptPath, tmpRptPath, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        Dim layout As New PrintNewCardLayout()
        ' Runs before ReportPath is set, so the viewer loads the copy only after
        ' PrintNewCardLayout has received it together with printDoc1.
        layout.setReportLayout(tmpRptPath, printDoc1)

        rptViewer1.LocalReport.ReportPath = tmpRptPath
        ' Clearing first keeps repeated loads from stacking data sources. "BibNewCard" must match
        ' the dataset name in the .rdlc, or the report cannot find its data.
        rptViewer1.LocalReport.DataSources.Clear()
        rptViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("BibNewCard", dtCard1))
        Me.rptViewer1.RefreshReport()
    End Sub

    '*************** for catlog card old ************************

    Private Sub displayCard2()
    End Sub

    ''' <summary>
    ''' Same copy, layout and bind sequence as loadReport1, but with the old-card template,
    ''' printDoc2 and dtCard2 bound as "BibOldCard".
    ''' </summary>
    Private Sub loadReport2()
        Dim originRptPath As String = My.Application.Info.DirectoryPath & "/SerialControl/PrintOldCardRpt.rdlc"
        Dim tmpRptPath As String = My.Application.Info.DirectoryPath & "/SerialControl/PrintOldCardRpt1.rdlc"
        Try
            IO.File.Copy(originRptPath, tmpRptPath, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' The same PrintNewCardLayout class is used for the old-card template, this time with
        ' printDoc2.
        Dim layout As New PrintNewCardLayout()
        layout.setReportLayout(tmpRptPath, printDoc2)

        rptViewer2.LocalReport.ReportPath = tmpRptPath
        rptViewer2.LocalReport.DataSources.Clear()
        rptViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("BibOldCard", dtCard2))
        Me.rptViewer2.RefreshReport()
    End Sub


End Class
