' Edits the colours assigned to spine-label bar keys and previews a sample label built from a
' chosen template. Rows of lib_spinelabel for the selected call-number type and bar number are
' loaded into a list view, grouped by the first character of each key, with one swatch image per
' row in imlColor. Insert, update, delete and group recolour each run one SQL statement, then
' refresh either the whole list or only the edited row. The preview reads a LabelSetting on the UI
' thread and passes it to a background worker, which sizes a PrintDocument and generates label
' data; the result is bound to a local report when the worker completes. strSQL is shared scratch
' text that every query method overwrites.
Imports BelsaVik

Public Class FrmSpineColor
    Private Const formID As Integer = 89
    Private strSQL As String = ""

    Public Sub New()
        InitializeComponent()
        ' Setting the type raises the shared SelectedIndexChanged handler, which returns early
        ' while tscBarNo has no selection, so the list loads when the bar number is set on the
        ' next line.
        tscType.SelectedIndex = tscType.FindString("LC")
        tscBarNo.SelectedIndex = 0

        ' Sample values fill the preview inputs; a caret in the call number marks a line break.
        txtBarcode.Text = SampleTest.barcode
        txtCallNo.Text = SampleTest.callno.Replace("^", vbCrLf)

        getAllTemplate()
        ' The default template name is read from the registry; when it is not in the list
        ' FindString gives -1 and Math.Max falls back to the first entry.
        cmbTemplate.SelectedIndex = Math.Max(cmbTemplate.FindString(GetSetting("SpineLabel", "Default Template", "name", "")), 0)
        ' Runs one preview as soon as the form opens.
        btnTest_Click(Nothing, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Fills a swatch the size of the image list with an HTML colour such as "#FF0000". An index
    ''' inside the list replaces that image and any other index appends, so passing Images.Count
    ''' adds a new last image.
    ''' </summary>
    Private Sub createColorImage(color As String, index As Integer)
        Dim bm As New Bitmap(imlColor.ImageSize.Width, imlColor.ImageSize.Height)
        Using g As Graphics = Graphics.FromImage(bm), br As New SolidBrush(ColorTranslator.FromHtml(color))
            g.FillRectangle(br, 0, 0, bm.Width, bm.Height)
        End Using
        Select Case index < imlColor.Images.Count
            Case True
                imlColor.Images(index) = bm
            Case Else
                imlColor.Images.Add(bm)
        End Select
    End Sub

    Private Function insertColor(barno As Integer, barkey As String, color As String, callnotype As String) As Boolean
        strSQL = "insert into lib_spinelabel(barno, barkey, color, callnotype) "
        ' barno is concatenated as a number, and text values have single quotes doubled, so a key
        ' O'Neil becomes 'O''Neil'. On failure the message is shown and False is returned, so
        ' callers skip their refresh.
        strSQL &= "values('" & barno & "', '" & Replace(barkey, "'", "''") & "', '" & Replace(color, "'", "''") & "', '" & Replace(callnotype, "'", "''") & "')"
        Dim dbExec As New Database.DbExecute
        dbExec.Execute(strSQL)
        ' A non-empty GetError after Execute is the only failure signal checked here.
        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            Dim errCode As String = String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1")
            MessageBox.Show(errCode & vbNewLine & strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Function updateColor(barno As Integer, barkey As String, color As String, callnotype As String) As Boolean
        strSQL = "update lib_spinelabel set color='" & Replace(color, "'", "''") & "' "
        ' barno, barkey and callnotype together match the row the list item was built from.
        strSQL &= "where barno='" & barno & "' and barkey='" & Replace(barkey, "'", "''") & "' and callnotype='" & Replace(callnotype, "'", "''") & "'"
        Dim dbExec As New Database.DbExecute
        dbExec.Execute(strSQL)
        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            Dim errCode As String = String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1")
            MessageBox.Show(errCode & vbNewLine & strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Function deleteColor(barno As Integer, barkey As String, callnotype As String) As Boolean
        strSQL = "delete from lib_spinelabel "
        ' Uses the same three-column match as updateColor.
        strSQL &= "where barno='" & barno & "' and barkey='" & Replace(barkey, "'", "''") & "' and callnotype='" & Replace(callnotype, "'", "''") & "'"
        Dim dbExec As New Database.DbExecute
        dbExec.Execute(strSQL)
        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            Dim errCode As String = String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1")
            MessageBox.Show(errCode & vbNewLine & strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Function updateGroup(barno As Integer, group As String, color As String, callnotype As String) As Boolean
        strSQL = "update lib_spinelabel set color='" & Replace(color, "'", "''") & "' "
        ' The trailing % makes this a prefix match, so group "Q" recolours every key starting with
        ' Q for this bar number and type.
        strSQL &= "where barno='" & barno & "' and barkey like '" & Replace(group, "'", "''") & "%' and callnotype='" & Replace(callnotype, "'", "''") & "'"
        Dim dbExec As New Database.DbExecute
        dbExec.Execute(strSQL)
        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            Dim errCode As String = String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1")
            MessageBox.Show(errCode & vbNewLine & strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub getAllTemplate()
        ' The current selection is captured before rebinding so that a refresh triggered by the
        ' drop-down keeps it.
        Dim templateName As String = cmbTemplate.SelectedValue

        'Select
        strSQL = "select templatename from lib_spinetemplate order by lower(templatename)"

        Dim dbExec As New Database.DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)

        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            Dim errCode As String = String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1")
            MessageBox.Show(errCode & vbNewLine & strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If dt.Rows.Count = 0 Then
                ' An empty template table gets one "Default" row, so the combo always has an
                ' entry; btnTest treats that name as built-in settings.
                dt.Rows.Add("Default")
            End If

            ' Display and value members are set before DataSource so the binding uses the
            ' templatename column.
            cmbTemplate.DisplayMember = "templatename" : cmbTemplate.ValueMember = "templatename"
            cmbTemplate.DataSource = dt

            cmbTemplate.SelectedIndex = Math.Max(cmbTemplate.FindString(templateName), 0)
        End If
    End Sub

    ''' <summary>
    ''' Reads the row named by cmbTemplate.Text. If the query fails or finds nothing, the new
    ''' LabelSetting is returned untouched. Numeric columns are cast to enums such as RotateFlipType
    ''' and HorizontalAlignment. Barcode and call number come from the text boxes, and title and
    ''' access number come from SampleTest.
    ''' </summary>
    Private Function getTemplateInfo() As LabelSetting
        Dim setting As New LabelSetting

        'Select
        strSQL = "select templatename, g_relation, g_libname, g_liblogo, c_display, c_width, c_height, c_barheight, c_barcount, c_labelfont, c_textalign, c_padding "
        strSQL &= ", b_display, b_rotateflip, b_width, b_height, b_shownumber, b_showname, b_showlogo, b_logowidth, b_logoheight "
        strSQL &= ", b_labelfont, b_encodedtype, n_display, n_width, n_showname, n_showlogo, n_logowidth, n_logoheight, n_labelfont, b_showtitle, b_showaccno "
        strSQL &= ", g_showfooter, g_horspace, g_verspace "
        strSQL &= "from lib_spinetemplate "
        strSQL &= "where templatename='" & Replace(cmbTemplate.Text, "'", "''") & "' "
        strSQL &= "order by templatename"
        Dim dbExec As New Database.DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            MessageBox.Show(strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return setting
        Else
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    setting.templateName = CType(.Item("templatename"), String)

                    setting.bHeight = CType(.Item("b_height"), Double)
                    setting.bWidth = CType(.Item("b_width"), Double)
                    setting.bDisplay = CType(.Item("b_display"), Boolean)
                    setting.bEncodedType = CType(.Item("b_encodedtype"), BelsaVik.EncodeType)
                    setting.bLabelFont = .Item("b_labelfont").ToString
                    setting.bLogoHeight = CType(.Item("b_logoheight"), Double)
                    setting.bLogoWidth = CType(.Item("b_logowidth"), Double)
                    setting.bRotateFlip = CType(.Item("b_rotateflip"), System.Drawing.RotateFlipType)
                    setting.bShowLogo = CType(.Item("b_showlogo"), Boolean)
                    setting.bShowName = CType(.Item("b_showname"), Boolean)
                    setting.bShowNumber = CType(.Item("b_shownumber"), Boolean)
                    setting.bShowTitle = CType(.Item("b_showtitle"), Boolean)
                    setting.bShowAccNo = CType(.Item("b_showaccno"), Boolean)

                    setting.cBarCount = CType(.Item("c_barcount"), Integer)
                    setting.cBarHeight = CType(.Item("c_barheight"), Double)
                    setting.cHeight = CType(.Item("c_height"), Double)
                    setting.cWidth = CType(.Item("c_width"), Double)
                    setting.cDisplay = CType(.Item("c_display"), Boolean)
                    setting.cPadding = CType(.Item("c_padding"), Double)
                    setting.cLabelFont = .Item("c_labelfont").ToString
                    setting.cTextAlign = CType(.Item("c_textalign"), HorizontalAlignment)

                    setting.gBarcode = txtBarcode.Text.Trim
                    setting.gCallNo = txtCallNo.Text.Trim

                    ' The logo is assigned only when the column is non-empty; otherwise the
                    ' setting keeps its own value.
                    If .Item("g_liblogo").ToString <> "" Then setting.gLibLogo = .Item("g_liblogo").ToString
                    setting.gLibName = CType(.Item("g_libname"), String)
                    setting.gRelation = CType(.Item("g_relation"), Relations)
                    setting.gShowFooter = CType(.Item("g_showfooter"), Boolean)
                    setting.gHorSpace = CType(.Item("g_horspace"), Double)
                    setting.gVerSpace = CType(.Item("g_verspace"), Double)

                    setting.nDisplay = CType(.Item("n_display"), Boolean)
                    setting.nLabelFont = .Item("n_labelfont").ToString
                    setting.nLogoHeight = CType(.Item("n_logoheight"), Double)
                    setting.nLogoWidth = CType(.Item("n_logowidth"), Double)
                    setting.nWidth = CType(.Item("n_width"), Double)
                    setting.nShowLogo = CType(.Item("n_showlogo"), Boolean)
                    setting.nShowName = CType(.Item("n_showname"), Boolean)

                    setting.gTitle = SampleTest.title
                    setting.gAccessNo = SampleTest.accessno
                End With
            End If
        End If

        Return setting
    End Function

    ''' <summary>
    ''' Both combos share this handler, and it does nothing until each has a selection. Images,
    ''' items, groups and group names are cleared together, so swatch indexes restart at 0 in step
    ''' with item order.
    ''' </summary>
    Private Sub cmb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscType.SelectedIndexChanged, tscBarNo.SelectedIndexChanged
        If tscType.SelectedItem Is Nothing OrElse tscBarNo.SelectedItem Is Nothing Then Exit Sub

        imlColor.Images.Clear()
        lvwBarColor.Items.Clear()
        lvwBarColor.Groups.Clear()
        tscGroup.Items.Clear()

        strSQL = "select barno, barkey, color, callnotype from lib_spinelabel "
        strSQL &= "where barno='" & CType(tscBarNo.SelectedItem, Integer) & "' and callnotype='" & Replace(tscType.SelectedItem.ToString, "'", "''") & "' "
        strSQL &= "order by barkey"
        Dim dbExec As New Database.DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        Dim strErrMsg As String = dbExec.GetError
        If strErrMsg <> "" Then
            MessageBox.Show(strErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim lvwGroup As ListViewGroup
            Dim lvwItem As ListViewItem

            Dim strBARKEY As String = ""
            Dim groupData As New List(Of String)
            For Each dr As DataRow In dt.Rows
                ' Groups use the upper-cased first character, so "qa76" goes to "Q" and any key
                ' starting with a digit, such as "813", goes to "0-9".
                strBARKEY = dr("barkey").ToString.Substring(0, 1).ToUpper
                If IsNumeric(strBARKEY) Then strBARKEY = "0-9"

                ' groupData records the names already created; Groups(key) finds a group by the
                ' name given at creation.
                If groupData.Contains(strBARKEY) Then
                    lvwGroup = lvwBarColor.Groups(strBARKEY)
                Else
                    groupData.Add(strBARKEY)

                    lvwGroup = New ListViewGroup(strBARKEY, strBARKEY)
                    lvwBarColor.Groups.Add(lvwGroup)

                    tscGroup.Items.Add(strBARKEY)
                End If

                ' Each row appends one swatch, and the item below points at Images.Count - 1, the
                ' swatch just added.
                createColorImage(dr("color").ToString, imlColor.Images.Count)

                'Add listview item
                lvwItem = New ListViewItem(dr("barkey").ToString, imlColor.Images.Count - 1, lvwGroup)
                ' Subitems are fixed by position, 1 colour, 2 bar number, 3 call-number type, and
                ' update and delete read them by these indexes.
                lvwItem.SubItems.Add(dr("color").ToString)
                lvwItem.SubItems.Add(dr("barno").ToString)
                lvwItem.SubItems.Add(dr("callnotype").ToString)
                lvwBarColor.Items.Add(lvwItem)
            Next

            ' Preselects the first group so the group recolour button has a target.
            If tscGroup.Items.Count > 0 Then tscGroup.SelectedIndex = 0

            ' For the type at index 2 the bar number is forced to the first entry and locked, and
            ' only that type shows insert and delete; other types can only be recoloured.
            If tscType.SelectedIndex = 2 Then
                tscBarNo.SelectedIndex = 0
                tscBarNo.Enabled = False
                tsbInsert.Visible = True
                tsbDelete.Visible = True
            Else
                tscBarNo.Enabled = True
                tsbInsert.Visible = False
                tsbDelete.Visible = False
            End If
        End If
    End Sub

    Private Sub tsbInsert_Click(sender As Object, e As EventArgs) Handles tsbInsert.Click
        ' The add dialog starts from the current type and bar number; after a successful insert
        ' the list reloads so the new row shows in its group.
        Dim frmAdd As New FrmAddLabel(tscType.Text, tscBarNo.Text)
        If frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
            If insertColor(frmAdd.BarNo, frmAdd.BarKey, frmAdd.Color, frmAdd.CallNoType) Then
                cmb_SelectedIndexChanged(Nothing, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub tsbUpdate_Click(sender As Object, e As EventArgs) Handles tsbUpdate.Click
        If lvwBarColor.SelectedItems.Count = 0 Then Exit Sub

        Dim lvwItem As ListViewItem = lvwBarColor.SelectedItems(0)

        ' The colour dialog starts at the item's stored colour, and the update runs only when the
        ' chosen colour's HTML text differs from it.
        dlgColor.Color = ColorTranslator.FromHtml(lvwItem.SubItems(1).Text)
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            If ColorTranslator.ToHtml(dlgColor.Color) <> lvwItem.SubItems(1).Text Then
                ' On success only this row is refreshed in place. Its text and swatch are replaced
                ' at the item's Index, which equals its image index because items and swatches
                ' were added in the same order.
                If updateColor(CType(lvwItem.SubItems(2).Text, Integer), lvwItem.SubItems(0).Text, ColorTranslator.ToHtml(dlgColor.Color), lvwItem.SubItems(3).Text) Then
                    lvwItem.SubItems(1).Text = ColorTranslator.ToHtml(dlgColor.Color)
                    createColorImage(lvwItem.SubItems(1).Text, lvwItem.Index)
                End If
            End If
        End If

        lvwItem = Nothing
    End Sub

    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        ' Deletion needs a selected row and a Yes answer to the confirmation prompt.
        If lvwBarColor.SelectedItems.Count = 0 OrElse MessageBox.Show("ท่านต้องการลบรายการใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim lvwItem As ListViewItem = lvwBarColor.SelectedItems(0)
        If deleteColor(CType(lvwItem.SubItems(2).Text, Integer), lvwItem.SubItems(0).Text, lvwItem.SubItems(3).Text) Then
            cmb_SelectedIndexChanged(Nothing, New System.EventArgs)
        End If

        lvwItem = Nothing
    End Sub

    Private Sub lvwBarColor_DoubleClick(sender As Object, e As EventArgs) Handles lvwBarColor.DoubleClick
        ' A double-click behaves exactly like the Update button.
        tsbUpdate_Click(Nothing, New System.EventArgs)
    End Sub

    Private Sub tsbColor_Click(sender As Object, e As EventArgs) Handles tsbColor.Click
        ' The button's back colour keeps the last group colour chosen and seeds the dialog.
        dlgColor.Color = tsbColor.BackColor
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The confirmation names the type and group about to be recoloured.
            If MessageBox.Show("คุณต้องการเปลี่ยนแถบสีทั้งหมด ในระบบ " & tscType.Text & " หมวดหมู่ " & tscGroup.Text & " ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                tsbColor.BackColor = dlgColor.Color

                Dim strGroup As String = tscGroup.Text
                ' The digit group is updated one leading digit at a time, so keys that start with a
                ' letter keep their colour.
                If strGroup = "0-9" Then
                    For intDigit As Integer = 0 To 9
                        ' The loop stops at the first failed digit, whose error was already shown;
                        ' the reload still runs so digits updated before the failure show their
                        ' new colour.
                        If Not updateGroup(CType(tscBarNo.Text, Integer), intDigit.ToString, ColorTranslator.ToHtml(dlgColor.Color), tscType.Text) Then Exit For
                    Next
                    cmb_SelectedIndexChanged(Nothing, New System.EventArgs)
                ElseIf updateGroup(CType(tscBarNo.Text, Integer), strGroup, ColorTranslator.ToHtml(dlgColor.Color), tscType.Text) Then
                    ' For a letter group the list reloads only when the update succeeded.
                    cmb_SelectedIndexChanged(Nothing, New System.EventArgs)
                End If
            End If
        End If
    End Sub

    Private Sub cmbTemplate_DropDown(sender As Object, e As EventArgs) Handles cmbTemplate.DropDown
        ' The template list is reloaded on every drop-down so that newly saved templates appear,
        ' while the current choice is kept.
        getAllTemplate()
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        Dim lbSet As New LabelSetting
        ' "Default" skips the database and uses a fresh LabelSetting; any other name is read here
        ' on the UI thread before the worker starts.
        If cmbTemplate.Text <> "Default" Then
            lbSet = getTemplateInfo()
        End If

        ' A request made while a preview is still running is dropped, not queued.
        If Not bgwPreview.IsBusy Then bgwPreview.RunWorkerAsync(lbSet)
    End Sub

    Private Sub bgwPreview_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwPreview.DoWork
        Dim setting As LabelSetting = CType(e.Argument, LabelSetting)

        'find page width
        Dim pageWidth As Double = 0 'cm.
        Dim pageHeight As Double = 0 'cm.
        Dim pd As New Drawing.Printing.PrintDocument
        ' A stored label printer is selected first so that the hard margins used below belong to
        ' that printer.
        If GetSetting("belsavik3_0", "setting", "Printer_Label") <> "" Then pd.PrinterSettings.PrinterName = GetSetting("belsavik3_0", "setting", "Printer_Label")

        'find pageWidth
        pageWidth += 0
        ' Page width in centimetres is the sum of the displayed sections plus the horizontal
        ' spacing.
        pageWidth += If(setting.nDisplay, setting.nWidth, 0)
        pageWidth += If(setting.cDisplay, setting.cWidth, 0)
        pageWidth += If(setting.bDisplay, setting.bWidth, 0)
        pageWidth += setting.gHorSpace

        'find pageHeight
        pageHeight = 0
        pageHeight += setting.cHeight

        ' With a footer, the height of the sample barcode text in Tahoma 10 is measured on a 1x1
        ' bitmap and converted to centimetres before the vertical spacing is added.
        If setting.gShowFooter = True Then
            Using newImg As New Bitmap(1, 1), BarcodeGraphics As Graphics = Graphics.FromImage(newImg), fnt As New Font("Tahoma", 10)
                Dim stringSize As SizeF = BarcodeGraphics.MeasureString(SampleTest.barcode, fnt)
                pageHeight += SpineLabel.px2cm(stringSize.Height) + setting.gVerSpace
            End Using
        Else
            pageHeight += setting.gVerSpace
        End If

        pd.OriginAtMargins = False
        With pd.DefaultPageSettings
            .Margins.Left = .HardMarginX
            .Margins.Top = .HardMarginY
            .Margins.Right = 0
            .Margins.Bottom = 0
            .Landscape = False
            ' PaperSize takes hundredths of an inch. For example 9.5 cm gives 9.5 / 2.54 * 100,
            ' about 374, plus the hard margin and 4 of slack; height is worked out the same way.
            .PaperSize = New Drawing.Printing.PaperSize("SpineLabel", (pageWidth / 2.54 * 100) + .HardMarginX + 4, (pageHeight / 2.54 * 100) + .HardMarginY + 4)
        End With

        'prepare data
        Dim labelData As New List(Of LabelElement)
        ' A single label is previewed, with carets in the call number turned into line breaks as
        ' in the constructor.
        labelData.Add(New LabelElement() With {.Barcode = txtBarcode.Text.Trim, .CallNo = txtCallNo.Text.Trim.Replace("^", vbCrLf), .Title = SampleTest.title, .AccessNo = SampleTest.accessno})

        ' The result array holds the generated DataSet, the demo flag and the sized PrintDocument;
        ' RunWorkerCompleted unpacks it in this order.
        e.Result = New Object() {SpineLabel.genLabelForPrint(CType(e.Argument, LabelSetting), labelData, False, True, pd), True, pd}
    End Sub
    Private Sub bgwPreview_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPreview.RunWorkerCompleted
        ' Error is checked first because reading Result after a failed worker throws.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim objAry As Object() = CType(e.Result, Object())

        Dim dt As DataTable = CType(objAry(0), DataSet).Tables("DataTable1")
        Dim demo As Boolean = CType(objAry(1), Boolean)
        Dim pd As Drawing.Printing.PrintDocument = CType(objAry(2), Drawing.Printing.PrintDocument)

        rpvSample.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        rpvSample.SetPageSettings(pd.DefaultPageSettings)
        rpvSample.LocalReport.ReportPath = ""
        ' The template name and demo flag choose the report file, so "Default" in demo mode loads
        ' Rpt_Demo.rdlc and a template named Small loads RptSmall_Demo.rdlc.
        rpvSample.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/Rpt" & If(cmbTemplate.Text = "Default", "", cmbTemplate.Text) & If(demo, "_Demo", "") & ".rdlc"

        rpvSample.LocalReport.DataSources.Clear()
        ' The ColumnCount parameter is the largest imgcol value in the generated table.
        rpvSample.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter("ColumnCount", dt.Compute("max(imgcol)", "").ToString))
        rpvSample.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dt))

        rpvSample.RefreshReport()
    End Sub

    Private Sub cmbTemplate_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbTemplate.SelectionChangeCommitted
        If cmbTemplate.SelectedIndex = -1 Then Exit Sub
        btnTest_Click(Nothing, New System.EventArgs)
    End Sub

    Private Sub FrmSpineColor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the sandbox app domain the local report used for evaluation when the form
        ' closes.
        rpvSample.LocalReport.ReleaseSandboxAppDomain()
    End Sub
End Class
