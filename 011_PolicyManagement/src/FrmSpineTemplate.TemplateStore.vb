Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmSpineTemplate
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 88
    ''' <summary>
    ''' Shared by all the database methods below; each one overwrites it before running, so it only
    ''' ever holds the last statement built.
    ''' </summary>
    Private strSQL As String = ""

    ''' <summary>
    ''' The order matters: the template list must be filled by getAllTemplate before the saved
    ''' default can be found in it, and only then is the selected template loaded into the editor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' All four buttons share the same two handlers; the lambdas drop the sender and event
        ' arguments, which is why the cursor handlers take no parameters.
        For Each tsb As ToolStripButton In {tsbInsert, tsbDefault, tsbCopy, tsbDelete}
            AddHandler tsb.MouseEnter, Sub() tsb_mouseEnter()
            AddHandler tsb.MouseLeave, Sub() tsb_mouseLeave()
        Next

        ' Binding the enum's values makes SelectedValue a HorizontalAlignment value, which
        ' CopyTemplate later parses back into its integer.
        cmbC_TextAlign.DataSource = System.Enum.GetValues(GetType(System.Windows.Forms.HorizontalAlignment))

        '-----Printer
        Dim doc As New Printing.PrintDocument
        ' The default page settings are read only to get the default printer's name as the
        ' fallback below.
        Dim pprinter As Printing.PageSettings = doc.DefaultPageSettings
        For Each prnt As String In Printing.PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(prnt)
        Next
        ' The saved label printer comes from the "belsavik3_0" settings; with none saved, the
        ' default printer's name is used, and FindString does a prefix match that returns -1 when
        ' nothing fits, leaving no printer selected.
        cmbPrinter.SelectedIndex = cmbPrinter.FindString(GetSetting("belsavik3_0", "setting", "Printer_Label", pprinter.PrinterSettings.PrinterName))
        pprinter = Nothing

        getAllTemplate()
        ' The saved default template name is searched by prefix, so it still matches a list entry
        ' that carries the " [Default]" suffix.
        If tscTemplate.FindString(GetSetting("SpineLabel", "Default Template", "name", "")) > -1 Then
            tscTemplate.SelectedIndex = tscTemplate.FindString(GetSetting("SpineLabel", "Default Template", "name", ""))
        End If
        loadTemplate(tscTemplate.ComboBox.SelectedValue)
    End Sub

    ''' <summary>
    ''' A hand cursor over the template buttons, the arrow again when the mouse leaves them.
    ''' </summary>
    Private Sub tsb_mouseEnter()
        Cursor = Cursors.Hand
    End Sub

    Private Sub tsb_mouseLeave()
        Cursor = Cursors.Default
    End Sub

#Region "Template"
    '--------Template
    Private Sub getAllTemplate()
        ' Keeps the currently selected template name so the same template can be selected again
        ' after the list is rebound.
        Dim scTemplate As String = tscTemplate.ComboBox.SelectedValue

        ' The name is selected twice so one copy stays the combo value while the other is the
        ' display text that may get a suffix.
        strSQL = "select templatename, templatename displayname from lib_spinetemplate " &
                 "order by lower(templatename)"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim dbError As String = db.GetError
        If dbError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' If the table has no templates, a "Default" row is added only to this list so the combo
        ' is never empty; nothing is written to the database.
        If dt.Rows.Count = 0 Then dt.Rows.Add({"Default", "Default"})

        Dim intWidth As Integer = tscTemplate.Width
        For Each dr As DataRow In dt.Rows
            ' The comparison ignores case, so if "spine a" is the saved default, the row "Spine A"
            ' shows as "Spine A [Default]" while its value stays "Spine A".
            If dr("displayname").ToString.ToLower = GetSetting("SpineLabel", "Default Template", "name", "").ToLower Then _
                dr("displayname") = dr("displayname").ToString & " [Default]"

            ' A 1x1 bitmap only supplies a Graphics object for MeasureString; the width starts at
            ' the combo's own width and grows to the longest display text, so the drop-down is
            ' never narrower than the box.
            Using bmp As New Bitmap(1, 1), grfx As Graphics = Graphics.FromImage(bmp)
                intWidth = Math.Max(intWidth, CInt(grfx.MeasureString(dr("displayname").ToString, tscTemplate.Font).Width))
                grfx.Dispose()
            End Using
        Next

        tscTemplate.DropDownWidth = intWidth
        tscTemplate.ComboBox.DisplayMember = "displayname"
        tscTemplate.ComboBox.ValueMember = "templatename"
        tscTemplate.ComboBox.DataSource = dt
        ' FindString matches the display text by prefix, so the remembered value still finds its
        ' "[Default]" entry; when nothing matches, Math.Max turns -1 into 0 and the first template
        ' is selected.
        If tscTemplate.Items.Count > 0 Then tscTemplate.SelectedIndex = Math.Max(tscTemplate.FindString(scTemplate), 0)
    End Sub

    ''' <summary>
    ''' Reads the selected template's row into a LabelSetting; on a database error or when no row
    ''' matches, the new LabelSetting is returned unchanged, so callers get its own initial values.
    ''' </summary>
    Private Function getTemplateInfo() As BelsaVik.LabelSetting
        Dim ls As New BelsaVik.LabelSetting

        strSQL = "select templatename, g_relation, g_libname, g_liblogo, c_display, c_width, c_height, c_barheight, c_barcount, c_labelfont, c_textalign, c_padding "
        strSQL &= ", b_display, b_rotateflip, b_width, b_height, b_shownumber, b_showname, b_showlogo, b_logowidth, b_logoheight "
        strSQL &= ", b_labelfont, b_encodedtype, n_display, n_width, n_showname, n_showlogo, n_logowidth, n_logoheight, n_labelfont, b_showtitle, b_showaccno "
        strSQL &= ", g_showfooter, g_horspace, g_verspace "
        strSQL &= "from lib_spinetemplate "
        strSQL &= "where templatename=:TemplateName "
        strSQL &= "order by templatename"
        Dim params As New List(Of SQLParam)
        ' Falls back to the combo's text when no value is selected, so a typed name is looked up
        ' as well.
        params.Add(New SQLParam("TemplateName", If(tscTemplate.ComboBox.SelectedValue, tscTemplate.Text), OracleDbType.NVarchar2, 100))
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, params.ToArray)
        Dim dbError As String = db.GetError
        If dbError <> "" Then
            MessageBox.Show(dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ls
        End If

        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)

            ' Font columns go through ToString, so a null there becomes an empty string; the other
            ' columns are assigned straight from the row and rely on implicit conversion to the
            ' property types.
            ls.templateName = dr("templatename")

            ls.bHeight = dr("b_height")
            ls.bWidth = dr("b_width")

            ls.bDisplay = dr("b_display")
            ls.bEncodedType = dr("b_encodedtype")
            ls.bLabelFont = dr("b_labelfont").ToString
            ls.bLogoHeight = dr("b_logoheight")
            ls.bLogoWidth = dr("b_logowidth")
            ls.bRotateFlip = dr("b_rotateflip")
            ls.bShowLogo = dr("b_showlogo")
            ls.bShowName = dr("b_showname")
            ls.bShowNumber = dr("b_shownumber")
            ls.bShowTitle = dr("b_showtitle")
            ls.bShowAccNo = dr("b_showaccno")

            ls.cBarCount = dr("c_barcount")
            ls.cBarHeight = dr("c_barheight")
            ls.cHeight = dr("c_height")
            ls.cWidth = dr("c_width")

            ls.cDisplay = dr("c_display")
            ls.cPadding = dr("c_padding")
            ls.cLabelFont = dr("c_labelfont").ToString
            ls.cTextAlign = dr("c_textalign")

            ' Barcode, call number, title and access number come from SampleTest rather than the
            ' table; each "^" in the call number becomes a line break, so "QA76^.B3" prints on two
            ' lines.
            ls.gBarcode = SampleTest.barcode
            ls.gCallNo = SampleTest.callno.Replace("^", vbCrLf)
            ' The logo is only overwritten when the column has text; otherwise the LabelSetting
            ' keeps its own value.
            If dr("g_liblogo").ToString <> "" Then ls.gLibLogo = dr("g_liblogo").ToString
            ls.gLibName = dr("g_libname")
            ls.gRelation = dr("g_relation")
            ls.gShowFooter = dr("g_showfooter")
            ls.gHorSpace = dr("g_horspace")
            ls.gVerSpace = dr("g_verspace")

            '-----Name
            ls.nDisplay = dr("n_display")
            ls.nLabelFont = dr("n_labelfont").ToString
            ls.nLogoHeight = dr("n_logoheight")
            ls.nLogoWidth = dr("n_logowidth")
            ls.nWidth = dr("n_width")

            ls.nShowLogo = dr("n_showlogo")
            ls.nShowName = dr("n_showname")

            ls.gTitle = SampleTest.title
            ls.gAccessNo = SampleTest.accessno
            dr = Nothing
        End If
        Return ls
    End Function

    ''' <summary>
    ''' Both sides are lowered, so "Spine" and "spine" count as the same name; on a database error
    ''' it returns True, so the caller treats the name as already taken.
    ''' </summary>
    Private Function ExistTemplate(ByVal templatename As String) As Boolean
        Dim db As New DbExecute
        strSQL = "select count(templatename) from lib_spinetemplate where lower(templatename)=:TemplateName "
        Dim params As New List(Of SQLParam)
        params.Add(New SQLParam("TemplateName", templatename.ToLower, OracleDbType.NVarchar2, 100))
        Dim n As Integer = db.ExecuteScalar(strSQL, params.ToArray)

        Dim dbError As String = db.GetError
        If dbError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If

        Return If(n > 0, True, False)
    End Function

    ''' <summary>
    ''' The new row is built from a fresh LabelSetting, so a new template starts with that class's
    ''' values; each flag goes through Math.Abs(CInt(...)) because CInt(True) is -1 in VB, giving 1
    ''' for True and 0 for False, and columns not listed get whatever the table supplies.
    ''' </summary>
    Private Function InsertTemplate(ByVal templatename As String) As Boolean
        Dim ls As New BelsaVik.LabelSetting

        strSQL = "insert into lib_spinetemplate(templatename, g_relation, g_libname, g_liblogo "
        strSQL &= ", c_display, c_width, c_height, c_barheight "
        strSQL &= ", c_barcount, c_labelfont, c_textalign "
        strSQL &= ", b_display, b_width, b_height, b_shownumber "
        strSQL &= ", b_showname, b_showlogo, b_logowidth "
        strSQL &= ", b_logoheight, b_labelfont, n_display, n_width "
        strSQL &= ", n_showname, n_showlogo, n_logowidth "
        strSQL &= ", n_logoheight, n_labelfont, b_titlefont, c_padding) "
        strSQL &= "values(:TemplateName, '" & ls.gRelation & "', '" & ls.gLibName & "', :G_LibLogo "
        strSQL &= ", '" & Math.Abs(CInt(ls.cDisplay)) & "', '" & ls.cWidth & "', '" & ls.cHeight & "', '" & ls.cBarHeight & "' "
        strSQL &= ", '" & ls.cBarCount & "', :C_LabelFont, '" & ls.cTextAlign & "' "
        strSQL &= ", '" & Math.Abs(CInt(ls.bDisplay)) & "', '" & ls.bWidth & "', '" & ls.bHeight & "', '" & Math.Abs(CInt(ls.bShowNumber)) & "' "
        strSQL &= ", '" & Math.Abs(CInt(ls.bShowName)) & "', '" & Math.Abs(CInt(ls.bShowLogo)) & "', '" & ls.bLogoWidth & "' "
        strSQL &= ", '" & ls.bLogoHeight & "', :B_LabelFont, '" & Math.Abs(CInt(ls.nDisplay)) & "', '" & ls.nWidth & "' "
        strSQL &= ", '" & Math.Abs(CInt(ls.nShowName)) & "', '" & Math.Abs(CInt(ls.nShowLogo)) & "', '" & ls.nLogoWidth & "' "
        strSQL &= ", '" & ls.nLogoHeight & "', :N_LabelFont, :B_TitleFont, '" & ls.cPadding & "')"

        Dim params As New List(Of SQLParam)
        ' Only the name and the font and logo strings are bound as parameters; the numeric and
        ' flag values are already written into the statement as quoted literals.
        params.Add(New SQLParam("TemplateName", templatename, OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("G_LibLogo", ls.gLibLogo, OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("C_LabelFont", ls.cLabelFont, OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("B_LabelFont", ls.bLabelFont, OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("N_LabelFont", ls.nLabelFont, OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("B_TitleFont", ls.bTitleFont, OracleDbType.NVarchar2, 100))
        Dim db As New DbExecute
        db.Execute(strSQL, params.ToArray)

        Dim dbError As String = db.GetError
        If dbError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Matches the name exactly, without the lower() that ExistTemplate uses.
    ''' </summary>
    Private Function DeleteTemplate(ByVal templatename As String) As Boolean
        strSQL = "delete from lib_spinetemplate where templatename=:TemplateName "
        Dim params As New List(Of SQLParam)
        params.Add(New SQLParam("TemplateName", templatename, OracleDbType.NVarchar2, 100))
        Dim db As New DbExecute
        db.Execute(strSQL, params.ToArray)

        Dim dbError As String = db.GetError
        If dbError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbCrLf & dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the same column list as InsertTemplate but takes every value from the form's controls,
    ''' so the settings currently on screen are saved under the new name.
    ''' </summary>
    Private Function CopyTemplate(templatename As String) As Boolean
        strSQL = "insert into lib_spinetemplate(templatename, g_relation, g_libname, g_liblogo "
        strSQL &= ", c_display, c_width, c_height, c_barheight "
        strSQL &= ", c_barcount, c_labelfont, c_textalign "
        strSQL &= ", b_display, b_width, b_height, b_shownumber "
        strSQL &= ", b_showname, b_showlogo, b_logowidth "
        strSQL &= ", b_logoheight, b_labelfont, n_display, n_width "
        strSQL &= ", n_showname, n_showlogo, n_logowidth "
        strSQL &= ", n_logoheight, n_labelfont, b_titlefont, c_padding) "
        ' The relation is stored as the combo's index, not its text.
        strSQL &= "values(:TemplateName, '" & cmbG_Relation.SelectedIndex & "', :G_LibName, :G_LibLogo "
        strSQL &= ", '" & Math.Abs(CInt(chkC_Display.Checked)) & "', '" & nudC_Width.Value & "', '" & nudC_Height.Value & "', '" & nudC_BarHeight.Value & "' "
        ' The selected alignment is parsed back to its enum value and stored as an integer, so
        ' Center becomes 2.
        strSQL &= ", '" & nudC_BarCount.Value & "', :C_LabelFont, '" & CInt([Enum].Parse(GetType(System.Windows.Forms.HorizontalAlignment), cmbC_TextAlign.SelectedValue)) & "' "
        strSQL &= ", '" & Math.Abs(CInt(chkB_Display.Checked)) & "', '" & nudB_Width.Value & "', '" & nudB_Height.Value & "', '" & Math.Abs(CInt(chkB_ShowNumber.Checked)) & "' "
        strSQL &= ", '" & Math.Abs(CInt(chkB_ShowName.Checked)) & "', '" & Math.Abs(CInt(chkB_ShowLogo.Checked)) & "', '" & nudB_LogoWidth.Value & "' "
        strSQL &= ", '" & nudB_LogoHeight.Value & "', :B_LabelFont, '" & Math.Abs(CInt(chkN_Display.Checked)) & "', '" & nudN_Width.Value & "' "
        strSQL &= ", '" & Math.Abs(CInt(chkN_ShowName.Checked)) & "', '" & Math.Abs(CInt(chkN_ShowLogo.Checked)) & "', '" & nudN_LogoWidth.Value & "' "
        strSQL &= ", '" & nudN_LogoHeight.Value & "', :N_LabelFont, :B_TitleFont, '" & nudC_Padding.Value & "')"

        Dim params As New List(Of SQLParam)
        params.Add(New SQLParam("TemplateName", templatename, OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("G_LibName", txtG_LibName.Text, OracleDbType.NVarchar2, 255))
        ' BarcodeDemo turns the logo image into a string; the fonts are read from each label's Tag
        ' and turned into strings the same way.
        params.Add(New SQLParam("G_LibLogo", BarcodeDemo.GetStringFromImage(ptbG_LibLogo.Image), OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("C_LabelFont", BarcodeDemo.GetStringFromFont(lblC_LabelFont.Tag), OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("B_LabelFont", BarcodeDemo.GetStringFromFont(lblB_LabelFont.Tag), OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("N_LabelFont", BarcodeDemo.GetStringFromFont(lblN_LabelFont.Tag), OracleDbType.NVarchar2, 100))
        params.Add(New SQLParam("B_TitleFont", BarcodeDemo.GetStringFromFont(lblB_TitleFont.Tag), OracleDbType.NVarchar2, 100))
        Dim db As New DbExecute
        db.Execute(strSQL, params.ToArray)

        Dim dbError As String = db.GetError
        If dbError <> "" Then
            ' The third part of the error code tells the operations apart: 1 is listing, 3 is the
            ' existence check, 4 is insert, 5 is delete and 6 is copy.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") & vbCrLf & dbError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
#End Region
End Class
