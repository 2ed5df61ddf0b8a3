' Loads, saves and manages named spine-label templates stored as rows of lib_spinetemplate, moving
' each column to and from the form's general (G), B, C and N section controls. The toolbar combo
' tscTemplate drives the flow: opening it refreshes the list, closing it loads the chosen
' template, and insert, copy, delete and save each refresh the list and reload the selection.
' loadTemplate falls back to BelsaVik.LabelSetting defaults when no row matches, then redraws the
' preview. Border, new-line and barcode-type choices live in per-user VB settings, not in the
' template row, so they stay the same whichever template is loaded. strSQL is a form-level field
' that both database methods rebuild from scratch before each use.
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmSpineTemplate
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Fills every template control from the row named templatename, or from LabelSetting defaults
    ''' when no row exists, then runs the preview. On a database error it only shows a warning coded
    ''' "01.&lt;formID&gt;.7.1" with the message, leaves the controls untouched and skips the
    ''' preview.
    ''' </summary>
    Private Sub loadTemplate(ByVal templatename As String)
        'โหลดเทมเพลต
        Dim db As BelsaVik.Database.DbExecute
        Dim rtn As DataTable
        Dim sError As String
        Dim sParam As List(Of BelsaVik.Database.SQLParam)

        ' The column list must match the row.Item names read below; a column dropped here makes
        ' the matching row.Item call fail at run time.
        strSQL = "select g_relation, g_libname, g_liblogo, c_display, c_width, c_height, c_barheight, c_barcount, c_labelfont, c_textalign "
        strSQL &= ", b_display, b_width, b_height, b_shownumber, b_showname, b_showlogo, b_logowidth, b_logoheight, b_labelfont "
        strSQL &= ", n_display, n_width, n_showname, n_showlogo, n_logowidth, n_logoheight, n_labelfont, b_showtitle, b_showaccno "
        strSQL &= ", g_showfooter, g_horspace, g_verspace, b_titlefont, c_padding "
        strSQL &= "from lib_spinetemplate where templatename=:TemplateName "
        sParam = New List(Of BelsaVik.Database.SQLParam)
        sParam.Add(New BelsaVik.Database.SQLParam("TemplateName", templatename, OracleDbType.Varchar2, 4000))
        db = New BelsaVik.Database.DbExecute
        rtn = db.GetRows(strSQL, sParam.ToArray)
        sError = db.GetError

        ' Any non-empty text from GetError counts as failure, so rtn is only used when sError is
        ' empty.
        If sError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "1") & vbNewLine & sError _
                            , "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Only the first row is read; if several rows share the name, the rest are ignored.
            If rtn.Rows.Count > 0 Then
                Dim row As DataRow
                row = rtn.Rows(0)
                'General
                txtG_LibName.Text = row.Item("g_libname").ToString
                ' The stored g_relation is used directly as a list index, so it must lie within
                ' cmbG_Relation's item range.
                cmbG_Relation.SelectedIndex = CInt(row.Item("g_relation"))
                ptbG_LibLogo.Image = BelsaVik.BarcodeDemo.GetImageFromString(row.Item("g_liblogo").ToString)
                chkG_ShowFooter.Checked = CBool(row.Item("g_showfooter"))
                ' NumericUpDown.Value throws if the number falls outside the control's
                ' Minimum/Maximum, so stored sizes must fit each control's range.
                nudG_HorSapce.Value = CDec(row.Item("g_horspace"))
                nudG_VerSpace.Value = CDec(row.Item("g_verspace"))
                'B
                chkB_Display.Checked = CBool(row.Item("b_display"))
                nudB_Height.Value = CDec(row.Item("b_height"))
                nudB_Width.Value = CDec(row.Item("b_width"))
                chkB_ShowNumber.Checked = CBool(row.Item("b_shownumber"))
                chkB_ShowLogo.Checked = CBool(row.Item("b_showlogo"))
                chkB_ShowName.Checked = CBool(row.Item("b_showname"))
                nudB_LogoWidth.Value = CDec(row.Item("b_logowidth"))
                nudB_LogoHeight.Value = CDec(row.Item("b_logoheight"))
                ' The label font is parsed once, kept in the label's Tag for UpdateTemplate to
                ' save, and shown as "name, size, style" text.
                Dim bFont As Font = BelsaVik.BarcodeDemo.GetFontFromString(row.Item("b_labelfont").ToString)
                lblB_LabelFont.Tag = bFont
                lblB_LabelFont.Text = bFont.Name & ", " & bFont.Size & ", " & bFont.Style.ToString
                chkB_ShowTitle.Checked = CBool(row.Item("b_showtitle"))
                chkB_ShowAccNo.Checked = CBool(row.Item("b_showaccno"))
                ' When b_titlefont is empty, bFont still holds the B label font, so the title
                ' falls back to the same font as the B label.
                If row.Item("b_titlefont").ToString <> "" Then
                    bFont = BelsaVik.BarcodeDemo.GetFontFromString(row.Item("b_titlefont").ToString)
                End If
                lblB_TitleFont.Tag = bFont
                lblB_TitleFont.Text = bFont.Name & ", " & bFont.Size & ", " & bFont.Style.ToString
                'C
                chkC_Display.Checked = CBool(row.Item("c_display"))
                nudC_BarCount.Value = CDec(row.Item("c_barcount"))
                nudC_BarHeight.Value = CDec(row.Item("c_barheight"))
                nudC_Height.Value = CDec(row.Item("c_height"))
                nudC_Width.Value = CDec(row.Item("c_width"))
                nudC_Padding.Value = CDec(row.Item("c_padding"))
                ' The stored integer goes back through the HorizontalAlignment enum to its name,
                ' then FindString locates that name in the combo; e.g. 2 becomes "Center". If no
                ' item matches, FindString gives -1 and the combo is left with no selection.
                cmbC_TextAlign.SelectedIndex = cmbC_TextAlign.FindString(CType(CInt(row.Item("c_textalign")), HorizontalAlignment).ToString)
                Dim cFont As Font = BelsaVik.BarcodeDemo.GetFontFromString(row.Item("c_labelfont").ToString)
                lblC_LabelFont.Tag = cFont
                lblC_LabelFont.Text = cFont.Name & ", " & cFont.Size & ", " & cFont.Style.ToString
                'N
                chkN_Display.Checked = CBool(row.Item("n_display"))
                nudN_Width.Value = CDec(row.Item("n_width"))
                chkN_ShowName.Checked = CBool(row.Item("n_showname"))
                chkN_ShowLogo.Checked = CBool(row.Item("n_showlogo"))
                nudN_LogoWidth.Value = CDec(row.Item("n_logowidth"))
                nudN_LogoHeight.Value = CDec(row.Item("n_logoheight"))
                Dim nFont As Font = BelsaVik.BarcodeDemo.GetFontFromString(row.Item("n_labelfont").ToString)
                lblN_LabelFont.Tag = nFont
                lblN_LabelFont.Text = nFont.Name & ", " & nFont.Size & ", " & nFont.Style.ToString
                'Line
                chkG_ShowBorder.Checked = CBool(GetSetting("SpineLabel", "Settings", "Border", "True"))
                'other
                chkC_NewLine.Checked = CBool(GetSetting("SpineLabel", "Settings", "NewLine", "True"))
                ' Only a stored "10" selects Code39; any other value, including the "29" default
                ' when nothing is stored, selects Code128B.
                If GetSetting("SpineLabel", "Settings", "EncodedType", "29") = "10" Then
                    rdbCode39.Checked = True
                Else
                    rdbCode128B.Checked = True
                End If
                ' No row matched, so the controls take the values of a fresh LabelSetting. This
                ' branch mirrors the one above, so a control added to one branch needs adding to
                ' the other.
                row = Nothing
            Else
                'โหลดค่าเริ่มต้น
                Dim setting As New BelsaVik.LabelSetting
                'General
                Me.txtG_LibName.Text = setting.gLibName
                Me.cmbG_Relation.SelectedIndex = setting.gRelation
                Me.ptbG_LibLogo.Image = BelsaVik.BarcodeDemo.GetImageFromString(setting.gLibLogo)
                chkG_ShowFooter.Checked = setting.gShowFooter
                nudG_HorSapce.Value = CDec(setting.gHorSpace)
                nudG_VerSpace.Value = CDec(setting.gVerSpace)
                'B
                chkB_Display.Checked = setting.bDisplay
                nudB_Height.Value = CDec(setting.bHeight)
                nudB_Width.Value = CDec(setting.bWidth)
                chkB_ShowNumber.Checked = setting.bShowNumber
                chkB_ShowLogo.Checked = setting.bShowLogo
                chkB_ShowName.Checked = setting.bShowName
                nudB_LogoWidth.Value = CDec(setting.bLogoWidth)
                nudB_LogoHeight.Value = CDec(setting.bLogoHeight)
                Dim bFont As Font = BelsaVik.BarcodeDemo.GetFontFromString(setting.bLabelFont)
                lblB_LabelFont.Tag = bFont
                lblB_LabelFont.Text = bFont.Name & ", " & bFont.Size & ", " & bFont.Style.ToString
                chkB_ShowTitle.Checked = setting.bShowTitle
                chkB_ShowAccNo.Checked = setting.bShowAccNo
                If setting.bTitleFont <> "" Then
                    bFont = BelsaVik.BarcodeDemo.GetFontFromString(setting.bTitleFont)
                End If
                lblB_TitleFont.Tag = bFont
                lblB_TitleFont.Text = bFont.Name & ", " & bFont.Size & ", " & bFont.Style.ToString
                'C
                chkC_Display.Checked = setting.cDisplay
                nudC_BarCount.Value = CDec(setting.cBarCount)
                nudC_BarHeight.Value = CDec(setting.cBarHeight)
                nudC_Height.Value = CDec(setting.cHeight)
                nudC_Width.Value = CDec(setting.cWidth)
                nudC_Padding.Value = CDec(setting.cPadding)
                ' cTextAlign is turned into text with ToString and matched by name, just as the
                ' stored number is in the row branch.
                cmbC_TextAlign.SelectedIndex = cmbC_TextAlign.FindString(setting.cTextAlign.ToString)
                Dim cFont As Font = BelsaVik.BarcodeDemo.GetFontFromString(setting.cLabelFont)
                lblC_LabelFont.Tag = cFont
                lblC_LabelFont.Text = cFont.Name & ", " & cFont.Size & ", " & cFont.Style.ToString
                'N
                chkN_Display.Checked = setting.nDisplay
                nudN_Width.Value = CDec(setting.nWidth)
                chkN_ShowName.Checked = setting.nShowName
                chkN_ShowLogo.Checked = setting.nShowLogo
                nudN_LogoWidth.Value = CDec(setting.nLogoWidth)
                nudN_LogoHeight.Value = CDec(setting.nLogoHeight)
                Dim nFont As Font = BelsaVik.BarcodeDemo.GetFontFromString(setting.nLabelFont)
                lblN_LabelFont.Tag = nFont
                lblN_LabelFont.Text = nFont.Name & ", " & nFont.Size & ", " & nFont.Style.ToString
                'Line
                chkG_ShowBorder.Checked = CBool(GetSetting("SpineLabel", "Settings", "Border", "True"))
                'other
                Me.chkC_NewLine.Checked = CBool(GetSetting("SpineLabel", "Settings", "NewLine", "True"))
                If GetSetting("SpineLabel", "Settings", "EncodedType", "29") = "10" Then
                    Me.rdbCode39.Checked = True
                Else
                    Me.rdbCode128B.Checked = True
                End If
            End If
            'พรีวิว
            btnPreview_Click(Nothing, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Writes the current control values back to the row named templatename and returns True only
    ''' when GetError is empty. Booleans are stored as 0/1 and fonts and the logo as CLOB text
    ''' produced by the BarcodeDemo converters.
    ''' </summary>
    Private Function UpdateTemplate(ByVal templatename As String) As Boolean
        Dim rtn As Boolean = False
        Dim db As BelsaVik.Database.DbExecute
        Dim sParam As List(Of BelsaVik.Database.SQLParam)
        Dim sError As String

        'SQL Update
        strSQL = "update lib_spinetemplate set g_relation='" & Me.cmbG_Relation.SelectedIndex & "', g_libname=:G_LibName, g_liblogo=:G_LibLogo "
        ' CInt(True) is -1 in VB, so Math.Abs turns a checked box into 1 and an unchecked one into
        ' 0, the same values loadTemplate reads back with CBool.
        strSQL &= ", c_display='" & Math.Abs(CInt(Me.chkC_Display.Checked)) & "', c_width='" & Me.nudC_Width.Value & "', c_height='" & Me.nudC_Height.Value & "' "
        strSQL &= ", c_barheight='" & Me.nudC_BarHeight.Value & "', c_barcount='" & Me.nudC_BarCount.Value & "', c_labelfont=:C_LabelFont "
        ' c_textalign is added only when the combo has a selected value, so with no alignment
        ' chosen the stored value stays as it was. Enum.Parse turns the name back into its number;
        ' e.g. "Center" is written as 2.
        If Me.cmbC_TextAlign.SelectedValue IsNot Nothing Then
            strSQL &= ", c_textalign='" & CInt([Enum].Parse(GetType(HorizontalAlignment), CStr(Me.cmbC_TextAlign.SelectedValue))) & "' "
        End If
        strSQL &= ", b_display='" & Math.Abs(CInt(Me.chkB_Display.Checked)) & "', b_width='" & Me.nudB_Width.Value & "', b_height='" & Me.nudB_Height.Value & "' "
        strSQL &= ", b_shownumber='" & Math.Abs(CInt(chkB_ShowNumber.Checked)) & "', b_showname='" & Math.Abs(CInt(Me.chkB_ShowName.Checked)) & "' "
        strSQL &= ", b_showlogo='" & Math.Abs(CInt(Me.chkB_ShowLogo.Checked)) & "', b_logowidth='" & Me.nudB_LogoWidth.Value & "', b_logoheight='" & Me.nudB_LogoHeight.Value & "' "
        strSQL &= ", b_labelfont=:B_LabelFont, n_display='" & Math.Abs(CInt(Me.chkN_Display.Checked)) & "', n_width='" & Me.nudN_Width.Value & "' "
        strSQL &= ", n_showname='" & Math.Abs(CInt(Me.chkN_ShowName.Checked)) & "', n_showlogo='" & Math.Abs(CInt(Me.chkN_ShowLogo.Checked)) & "' "
        strSQL &= ", n_logowidth='" & Me.nudN_LogoWidth.Value & "', n_logoheight='" & Me.nudN_LogoHeight.Value & "', n_labelfont=:N_LabelFont "
        strSQL &= ", b_showtitle='" & Math.Abs(CInt(Me.chkB_ShowTitle.Checked)) & "', b_showaccno='" & Math.Abs(CInt(Me.chkB_ShowAccNo.Checked)) & "' "
        strSQL &= ", g_showfooter='" & Math.Abs(CInt(Me.chkG_ShowFooter.Checked)) & "', g_horspace='" & Me.nudG_HorSapce.Value & "', g_verspace='" & Me.nudG_VerSpace.Value & "' "
        strSQL &= ", b_titlefont=:B_TitleFont, c_padding='" & Me.nudC_Padding.Value & "' "
        strSQL &= "where templatename=:TemplateName "
        'Params
        sParam = New List(Of BelsaVik.Database.SQLParam)
        ' Names and fonts go through bind variables, not into the SQL text. The font converters
        ' read the Font objects that loadTemplate or the font pickers stored in each label's Tag.
        sParam.Add(New BelsaVik.Database.SQLParam("G_LibName", Me.txtG_LibName.Text, OracleDbType.Varchar2, 4000))
        sParam.Add(New BelsaVik.Database.SQLParam("G_LibLogo", BelsaVik.BarcodeDemo.GetStringFromImage(Me.ptbG_LibLogo.Image), OracleDbType.Clob, 100))
        sParam.Add(New BelsaVik.Database.SQLParam("C_LabelFont", BelsaVik.BarcodeDemo.GetStringFromFont(CType(Me.lblC_LabelFont.Tag, Font)), OracleDbType.Clob, 100))
        sParam.Add(New BelsaVik.Database.SQLParam("B_LabelFont", BelsaVik.BarcodeDemo.GetStringFromFont(CType(Me.lblB_LabelFont.Tag, Font)), OracleDbType.Clob, 100))
        sParam.Add(New BelsaVik.Database.SQLParam("N_LabelFont", BelsaVik.BarcodeDemo.GetStringFromFont(CType(Me.lblN_LabelFont.Tag, Font)), OracleDbType.Clob, 100))
        sParam.Add(New BelsaVik.Database.SQLParam("B_TitleFont", BelsaVik.BarcodeDemo.GetStringFromFont(CType(Me.lblB_TitleFont.Tag, Font)), OracleDbType.Clob, 100))
        sParam.Add(New BelsaVik.Database.SQLParam("TemplateName", templatename, OracleDbType.Varchar2, 4000))

        db = New BelsaVik.Database.DbExecute
        db.Execute(strSQL, sParam.ToArray)
        sError = db.GetError
        ' On failure the warning uses code 8 and the method returns False, so callers skip
        ' reloading the template.
        If sError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 8, "1") & vbNewLine & sError _
                            , "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            rtn = False
        Else
            rtn = True
        End If
        'Return
        Return rtn
    End Function

    ''' <summary>
    ''' Reloads the template list each time the combo opens, so templates added or removed elsewhere
    ''' appear.
    ''' </summary>
    Private Sub tscTemplate_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscTemplate.DropDown
        Call getAllTemplate()
    End Sub

    ''' <summary>
    ''' The built-in "Default" entry cannot be made default, copied, deleted or saved, so those
    ''' buttons are disabled while it is selected. The chosen template is loaded either way.
    ''' </summary>
    Private Sub tscTemplate_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscTemplate.DropDownClosed
        If CStr(tscTemplate.ComboBox.SelectedValue) = "Default" Then
            tsbDefault.Enabled = False
            tsbCopy.Enabled = False
            tsbDelete.Enabled = False
            btnSave.Enabled = False
        Else
            tsbDefault.Enabled = True
            tsbCopy.Enabled = True
            tsbDelete.Enabled = True
            btnSave.Enabled = True
        End If
        Call loadTemplate(CType(Me.tscTemplate.ComboBox.SelectedValue, String))
    End Sub

    ''' <summary>
    ''' Prompts for a name, then creates the template through InsertTemplate and switches to it. An
    ''' empty or all-space name cancels quietly. "default" in any letter case is refused because it
    ''' would clash with the built-in entry, and a name that already exists is refused too.
    ''' </summary>
    Private Sub tsbInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInsert.Click
        Dim inputTxt As String = InputBox("กรุณากรอกชื่อเท็มเพลต")
        If inputTxt.Trim = "" Then
            Return
        End If
        If inputTxt.ToLower = "default" Then
            MessageBox.Show("ไม่สามารถใช้ชื่อเท็มเพลตนี้ได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        'Check Exist
        If ExistTemplate(inputTxt) = True Then
            MessageBox.Show("ชื่อเท็มเพลตไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Insert ค่าเริ่มต้น
            If InsertTemplate(inputTxt) Then
                Call getAllTemplate()
                ' The list was just rebuilt, so the new name is found again by exact text before
                ' loading. If it is missing, SelectedIndex becomes -1.
                tscTemplate.SelectedIndex = tscTemplate.FindStringExact(inputTxt)
                Call loadTemplate(CType(Me.tscTemplate.ComboBox.SelectedValue, String))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected template's name as the per-user default, then rebuilds the list.
    ''' </summary>
    Private Sub tsbDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDefault.Click
        SaveSetting("SpineLabel", "Default Template", "name", CStr(tscTemplate.ComboBox.SelectedValue))
        Call getAllTemplate()
    End Sub

    ''' <summary>
    ''' Applies the same name checks as insert, but creates the new template with CopyTemplate
    ''' instead of InsertTemplate, then selects and loads it.
    ''' </summary>
    Private Sub tsbCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCopy.Click
        Dim inputTxt As String = InputBox("กรุณากรอกชื่อเท็มเพลต")
        If inputTxt.Trim = "" Then
            Return
        End If
        If inputTxt.ToLower = "default" Then
            MessageBox.Show("ไม่สามารถใช้ชื่อเท็มเพลตนี้ได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        'Check Exist
        If ExistTemplate(inputTxt) = True Then
            MessageBox.Show("ชื่อเท็มเพลตไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If CopyTemplate(inputTxt) Then
                Call getAllTemplate()
                tscTemplate.SelectedIndex = tscTemplate.FindStringExact(inputTxt)
                Call loadTemplate(CType(Me.tscTemplate.ComboBox.SelectedValue, String))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected template after a Yes/No confirmation.
    ''' </summary>
    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        If MessageBox.Show("ท่านต้องการลบเท็มเพลต """ & CStr(tscTemplate.ComboBox.SelectedValue) & """ ใช่หรือไม่" _
                           , "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' If the template being deleted is the stored default, the default setting is cleared
            ' first so it no longer names a missing template.
            If CStr(tscTemplate.ComboBox.SelectedValue) = GetSetting("SpineLabel", "Default Template", "name", "") Then
                SaveSetting("SpineLabel", "Default Template", "name", "")
            End If
            If DeleteTemplate(CType(Me.tscTemplate.ComboBox.SelectedValue, String)) Then
                Call getAllTemplate()
                ' After the list is rebuilt, whatever entry is now selected is loaded into the
                ' controls.
                Call loadTemplate(CType(Me.tscTemplate.ComboBox.SelectedValue, String))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The printer and page settings are written to per-user settings whether or not the template
    ''' update succeeds. Only a successful UpdateTemplate reloads the list and the template.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Last Use
        SaveSetting("belsavik3_0", "setting", "Printer_Label", cmbPrinter.Text)

        'Save Page
        SaveSetting("belsavik3_0", "spinepage", "MarginsLeft", CStr(nudMarginL.Value / 2.54 * 100))
        SaveSetting("belsavik3_0", "spinepage", "MarginsTop", CStr(nudMarginT.Value / 2.54 * 100))
        SaveSetting("belsavik3_0", "spinepage", "MarginsRight", CStr(nudMarginR.Value / 2.54 * 100))
        SaveSetting("belsavik3_0", "spinepage", "MarginsBottom", CStr(nudMarginB.Value / 2.54 * 100))
        SaveSetting("belsavik3_0", "spinepage", "Landscape", CStr(rdbLandscape.Checked))
        SaveSetting("belsavik3_0", "spinepage", "PaperName", cmbPaper.Text)

        ' Paper width and height are saved only while the size controls are enabled. Otherwise the
        ' earlier stored size is left in place.
        If nudPaperW.Enabled = True Then
            SaveSetting("belsavik3_0", "spinepage", "PaperWidth", CStr(nudPaperW.Value / 2.54 * 100))
            SaveSetting("belsavik3_0", "spinepage", "PaperHeight", CStr(nudPaperH.Value / 2.54 * 100))
        End If

        If UpdateTemplate(CType(tscTemplate.ComboBox.SelectedValue, String)) Then
            Call getAllTemplate()
            Call loadTemplate(CType(Me.tscTemplate.ComboBox.SelectedValue, String))
        End If
    End Sub
End Class
