' Handles previewing a spine-label template and choosing its printer and paper. The preview button
' gathers the form's controls into a LabelSetting plus a PrintDocument, whose margins and paper
' are in hundredths of an inch, and passes both to a background worker. The worker turns one
' sample label into a DataSet, and the completion handler binds its first table to a local RDLC
' report picked by template name. Changing the printer reloads margin limits, stored margins,
' orientation and a sorted paper list. Changing the paper fills the centimetre width and height
' boxes, and font labels keep their chosen Font in Tag.
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports BelsaVik

Partial Public Class FrmSpineTemplate
    Inherits _inheritForm

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Returning early avoids rebuilding settings and writing stored values while a preview is
        ' still rendering.
        If bgwPreview.IsBusy Then Return
        Dim labelSetting As New LabelSetting
        With labelSetting
            .bHeight = nudB_Height.Value
            .bWidth = nudB_Width.Value
            .bDisplay = chkB_Display.Checked
            ' Font labels hold a Font object in Tag, set by lblFont_Click, which is turned into a
            ' string here.
            .bLabelFont = BelsaVik.BarcodeDemo.GetStringFromFont(lblB_LabelFont.Tag)
            .bLogoHeight = nudB_LogoHeight.Value
            .bLogoWidth = nudB_LogoWidth.Value
            .bShowLogo = chkB_ShowLogo.Checked
            .bShowName = chkB_ShowName.Checked
            .bShowNumber = chkB_ShowNumber.Checked
            .bShowTitle = chkB_ShowTitle.Checked
            .bShowAccNo = chkB_ShowAccNo.Checked
            .bTitleFont = BelsaVik.BarcodeDemo.GetStringFromFont(lblB_TitleFont.Tag)
            .cBarCount = nudC_BarCount.Value
            .cBarHeight = nudC_BarHeight.Value
            .cHeight = nudC_Height.Value
            .cWidth = nudC_Width.Value
            .cDisplay = chkC_Display.Checked
            .cPadding = nudC_Padding.Value
            .cLabelFont = BelsaVik.BarcodeDemo.GetStringFromFont(lblC_LabelFont.Tag)
            ' The combo's selected value must be a member name of HorizontalAlignment, or
            ' Enum.Parse throws before the worker starts.
            .cTextAlign = [Enum].Parse(GetType(Windows.Forms.HorizontalAlignment), CStr(cmbC_TextAlign.SelectedValue))
            .gLibLogo = BelsaVik.BarcodeDemo.GetStringFromImage(ptbG_LibLogo.Image)
            .gLibName = txtG_LibName.Text.Trim
            .gRelation = cmbG_Relation.SelectedIndex
            .gShowFooter = chkG_ShowFooter.Checked
            .gHorSpace = nudG_HorSapce.Value
            .gVerSpace = nudG_VerSpace.Value
            .nDisplay = chkN_Display.Checked
            .nLabelFont = BelsaVik.BarcodeDemo.GetStringFromFont(lblN_LabelFont.Tag)
            .nLogoHeight = nudN_LogoHeight.Value
            .nLogoWidth = nudN_LogoWidth.Value
            .nWidth = nudN_Width.Value
            .nShowLogo = chkN_ShowLogo.Checked
            .nShowName = chkN_ShowName.Checked
            .templateName = tscTemplate.ComboBox.SelectedValue
        End With

        ' These three choices go to the Visual Basic settings store rather than into labelSetting;
        ' the encoding stores "10" when Code 39 is chosen and "29" otherwise.
        SaveSetting("SpineLabel", "Settings", "Border", chkG_ShowBorder.Checked.ToString)
        SaveSetting("SpineLabel", "Settings", "NewLine", chkC_NewLine.Checked.ToString)
        SaveSetting("SpineLabel", "Settings", "EncodedType", If(rdbCode39.Checked, "10", "29"))

        Dim doc As New PrintDocument
        doc.PrinterSettings.PrinterName = cmbPrinter.Text
        ' With OriginAtMargins off, drawing coordinates start at the printable area's corner, not
        ' at the margin box.
        doc.OriginAtMargins = False
        With doc.DefaultPageSettings
            ' Centimetres become hundredths of an inch, so 1 cm gives 100/2.54 = 39.37, rounded to
            ' 39 when stored in the integer margin.
            .Margins.Left = Convert.ToDouble(nudMarginL.Value) / 2.54 * 100
            .Margins.Top = Convert.ToDouble(nudMarginT.Value) / 2.54 * 100
            .Margins.Right = Convert.ToDouble(nudMarginR.Value) / 2.54 * 100
            .Margins.Bottom = Convert.ToDouble(nudMarginB.Value) / 2.54 * 100

            .Landscape = rdbLandscape.Checked
            ' ps is the PaperSize object stored in the paper combo's table, so the custom edits
            ' below change that shared object too.
            Dim ps As PaperSize = cmbPaper.SelectedValue
            ' The custom row is matched both by kind and by its "[Custom]" display text; RawKind 0
            ' marks it as a custom size before width and height are set from the centimetre boxes.
            If ps.Kind = Printing.PaperKind.Custom OrElse cmbPaper.Text = "[Custom]" Then
                ps.RawKind = 0
                ps.Width = Convert.ToDouble(nudPaperW.Value) / 2.54 * 100
                ps.Height = Convert.ToDouble(nudPaperH.Value) / 2.54 * 100
            End If
            .PaperSize = ps
        End With

        If bgwPreview.IsBusy = False Then
            ' The worker receives the settings first and the document second, the order DoWork
            ' unpacks.
            bgwPreview.RunWorkerAsync(New Object() {labelSetting, doc})
        End If
    End Sub

    Private Sub ptbG_LibLogo_Click(sender As Object, e As EventArgs) Handles ptbG_LibLogo.Click
        dlgOpen.Filter = "Image file|*.gif;*.bmp;*.png;*.jpg"
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            ptbG_LibLogo.Tag = dlgOpen.FileName
            Dim oldImage As System.Drawing.Image = ptbG_LibLogo.Image
            ' The new image is assigned before the old one is disposed, so the picture box never
            ' shows a disposed image; Image.FromFile keeps the chosen file open while the image
            ' lives.
            ptbG_LibLogo.Image = System.Drawing.Image.FromFile(dlgOpen.FileName)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If
    End Sub

    Private Sub lblFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog starts from the label's current Tag font, and the label text then shows name,
        ' size and style.
        dlgFont.Font = CType(sender, Label).Tag
        If dlgFont.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(sender, Label).Tag = dlgFont.Font
            With dlgFont.Font
                CType(sender, Label).Text = .Name & ", " & .Size & ", " & .Style.ToString
            End With
        End If
    End Sub

    ''' <summary>
    ''' Whether the button or the label is clicked, the font is always read from and written to the
    ''' label.
    ''' </summary>
    Private Sub btnC_LabelFont_Click(sender As Object, e As EventArgs) Handles btnC_LabelFont.Click, lblC_LabelFont.Click
        Call lblFont_Click(lblC_LabelFont, New EventArgs)
    End Sub

    Private Sub btnB_LabelFont_Click(sender As Object, e As EventArgs) Handles btnB_LabelFont.Click, lblB_LabelFont.Click
        Call lblFont_Click(lblB_LabelFont, New EventArgs)
    End Sub

    Private Sub btnN_LabelFont_Click(sender As Object, e As EventArgs) Handles btnN_LabelFont.Click, lblN_LabelFont.Click
        Call lblFont_Click(lblN_LabelFont, New EventArgs)
    End Sub

    Private Sub btnB_TitleFont_Click(sender As Object, e As EventArgs) Handles btnB_TitleFont.Click, lblB_TitleFont.Click
        Call lblFont_Click(lblB_TitleFont, New EventArgs)
    End Sub

    Private Sub bgwPreview_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwPreview.DoWork
        ' A failing statement stops the worker, and the error reaches the completed handler
        ' through e.Error.
        On Error GoTo 0
        Dim doInput As Object() = e.Argument
        Dim labelSetting = CType(doInput(0), LabelSetting)
        Dim doc = CType(doInput(1), PrintDocument)

        ' The preview always uses a single sample label; "^" in the sample call number becomes a
        ' line break.
        Dim dataArray As New List(Of LabelElement)
        dataArray.Add(New LabelElement With { _
                          .Barcode = SampleTest.barcode, _
                          .CallNo = SampleTest.callno.Replace("^", vbCrLf), _
                          .Title = SampleTest.title, _
                          .AccessNo = SampleTest.accessno})
        Dim result As DataSet = BelsaVik.SpineLabel.genLabelForPrint(labelSetting, dataArray, True, False, doc)
        ' The worker returns the array {DataSet, for-print flag, document}; here the flag is
        ' always False.
        e.Result = New Object() {result, False, doc}
    End Sub

    Private Sub bgwPreview_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPreview.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            Return
        End If
        If e.Result Is Nothing Then Return
        Dim doResult As Object() = e.Result
        ' Only the first table of the returned DataSet feeds the report.
        Dim dtResult As DataTable = CType(doResult(0), DataSet).Tables(0)

        Dim forPrint = CType(doResult(1), Boolean)
        Dim doc = CType(doResult(2), PrintDocument)

        rpvSample.SetDisplayMode(DisplayMode.PrintLayout)
        ' The viewer takes page settings from the document built on the UI thread, so the preview
        ' matches the chosen margins, orientation and paper.
        rpvSample.SetPageSettings(doc.DefaultPageSettings)

        With rpvSample.LocalReport
            .ReportPath = ""
            ' Report file example: template "Default" gives ".../Catalog/Rpt.rdlc", and template
            ' "X" gives ".../Catalog/RptX.rdlc"; "_Demo" is added only when the returned flag is
            ' True. Clearing the path first makes the viewer treat it as a new report.
            .ReportPath = My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/Rpt" & If(CStr(tscTemplate.ComboBox.SelectedValue) = "Default", "", CStr(tscTemplate.ComboBox.SelectedValue)) & If(forPrint, "_Demo", "") & ".rdlc"
            .DataSources.Clear()

            ' ColumnCount is the largest imgcol value in the label table.
            .SetParameters(New ReportParameter("ColumnCount", dtResult.Compute("max(imgcol)", "").ToString))
            .DataSources.Add(New ReportDataSource("DataSet1", dtResult))
        End With

        rpvSample.RefreshReport()
    End Sub

    Private Sub FrmSpineTemplate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This frees the sandbox application domain that local report processing uses, so it does
        ' not outlive the form.
        rpvSample.LocalReport.ReleaseSandboxAppDomain()
    End Sub

    ''' <summary>
    ''' Runs only when one of these four size boxes changes; the display checkboxes are read but do
    ''' not trigger it.
    ''' </summary>
    Private Sub label_SizeChanged(sender As Object, e As EventArgs) Handles nudB_Width.ValueChanged, nudN_Width.ValueChanged, nudC_Height.ValueChanged, nudC_Width.ValueChanged
        Dim totalWidth As Double = 0
        Dim totalHeight As Double = 0

        '1. width
        totalWidth += SpineLabel.cm2px(0) 'grid width
        ' Width adds only the sections whose display box is ticked, in pixels, while height comes
        ' from the call-number section alone.
        totalWidth += If(chkN_Display.Checked, SpineLabel.cm2px(nudN_Width.Value), 0)
        totalWidth += If(chkC_Display.Checked, SpineLabel.cm2px(nudC_Width.Value), 0)
        totalWidth += If(chkB_Display.Checked, SpineLabel.cm2px(nudB_Width.Value), 0)
        '2. height
        totalHeight += SpineLabel.cm2px(nudC_Height.Value)

        ' The Thai text reports total label width and height in centimetres, each rounded to two
        ' decimals.
        lblTotalSize.Text = String.Format("ขนาดลาเบล กว้าง {0} ซม. สูง {1} ซม.", Math.Round(SpineLabel.px2cm(totalWidth), 2).ToString("#,##0.00"), Math.Round(SpineLabel.px2cm(totalHeight), 2).ToString("#,##0.00"))
    End Sub

    Private Sub cmbPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPrinter.SelectedIndexChanged
        ' During rebinding or clearing, no printer is selected, so nothing is loaded.
        If cmbPrinter.SelectedIndex = -1 Then Return
        Dim doc As New PrintDocument
        With doc.DefaultPageSettings
            ' Naming the printer first makes the hard margins and paper sizes read below belong to
            ' it.
            .PrinterSettings.PrinterName = cmbPrinter.Text

            ' Hard margins are in hundredths of an inch, so 25 becomes 0.635 cm; the left and top
            ' boxes cannot go below the printer's unprintable edge.
            nudMarginL.Minimum = .HardMarginX * 2.54 / 100
            nudMarginT.Minimum = .HardMarginY * 2.54 / 100
            ' Stored margins are also in hundredths of an inch, and left and top are raised to at
            ' least the hard margin; right and bottom are not limited.
            nudMarginL.Value = Math.Max(CDec(GetSetting("belsavik3_0", "spinepage", "MarginsLeft", "0")), .HardMarginX) * 2.54 / 100
            nudMarginT.Value = Math.Max(CDec(GetSetting("belsavik3_0", "spinepage", "MarginsTop", "0")), .HardMarginY) * 2.54 / 100
            nudMarginR.Value = CDec(GetSetting("belsavik3_0", "spinepage", "MarginsRight", 0.ToString)) * 2.54 / 100
            nudMarginB.Value = CDec(GetSetting("belsavik3_0", "spinepage", "MarginsBottom", 0.ToString)) * 2.54 / 100

            ' The stored string "True" or "False" converts to Boolean, and the printer's own
            ' orientation is the default.
            rdbLandscape.Checked = GetSetting("belsavik3_0", "spinepage", "Landscape", .Landscape.ToString)
            rdbPortrait.Checked = Not rdbLandscape.Checked

            'สร้าง data-table
            Dim dtPaperSize As New DataTable("PaperSize")
            dtPaperSize.Columns.Add("Name", GetType(String))
            dtPaperSize.Columns.Add("Size", GetType(PaperSize))

            'ถ้าไม่ใช่ default
            If .PaperSize.Width <> 0 AndAlso .PaperSize.Height <> 0 Then
                ' The "[Custom]" row starts from the printer's default paper size.
                dtPaperSize.Rows.Add("[Custom]", .PaperSize)
            End If

            For Each ps As PaperSize In .PrinterSettings.PaperSizes
                ' Sizes with a blank name or a zero dimension are skipped.
                If ps.PaperName.Trim <> "" AndAlso ps.Width <> 0 AndAlso ps.Height <> 0 Then
                    dtPaperSize.Rows.Add(ps.PaperName, ps)
                End If
            Next

            ' Rows are sorted by Name, so "[Custom]" sits wherever that sort places it.
            Dim dv As New DataView(dtPaperSize, "", "Name", DataViewRowState.CurrentRows)
            cmbPaper.DisplayMember = "name"
            cmbPaper.ValueMember = "size"
            cmbPaper.DataSource = dv

            ' FindString picks the first entry starting with the stored paper name; without a
            ' match, the first row is chosen if any exist.
            cmbPaper.SelectedIndex = cmbPaper.FindString(GetSetting("belsavik3_0", "spinepage", "PaperName", .PaperSize.PaperName))
            If cmbPaper.SelectedIndex = -1 AndAlso dtPaperSize.Rows.Count > 0 Then
                cmbPaper.SelectedIndex = 0
            End If

            If tscTemplate.ComboBox.SelectedValue IsNot Nothing Then
                ' Reloading the template after the printer changes lets the template's own values
                ' apply on top of the printer defaults.
                loadTemplate(tscTemplate.ComboBox.SelectedValue)
            End If
        End With
    End Sub

    Private Sub cmbPaper_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaper.SelectedIndexChanged
        ' SelectedValue is Nothing while the combo is empty or being rebound.
        If cmbPaper.SelectedValue Is Nothing Then Return

        If cmbPaper.Text = "[Custom]" Then
            'custom
            nudPaperW.Value = CType(GetSetting("belsavik3_0", "spinepage", "PaperWidth", CType(cmbPaper.SelectedValue, PaperSize).Width.ToString), Double) * 2.54 / 100
            nudPaperH.Value = CType(GetSetting("belsavik3_0", "spinepage", "PaperHeight", CType(cmbPaper.SelectedValue, PaperSize).Height.ToString), Double) * 2.54 / 100
            nudPaperW.Enabled = True
            nudPaperH.Enabled = True
        Else
            'standard
            nudPaperW.Value = CType(cmbPaper.SelectedValue, PaperSize).Width * 2.54 / 100
            nudPaperH.Value = CType(cmbPaper.SelectedValue, PaperSize).Height * 2.54 / 100
            nudPaperW.Enabled = False
            nudPaperH.Enabled = False
        End If
    End Sub
End Class
