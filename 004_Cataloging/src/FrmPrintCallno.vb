' Builds a sheet of call-number labels for library items, shows it as an on-screen preview grid,
' prints it, and records what was printed in the Oracle table lib_itemlabel. Items are added by
' barcode or loaded from a file of barcodes, and each one becomes a row of the dtCallno list. Its
' formatted call number is then dragged from the grid into the label slots of pnlLabel, where each
' slot keeps its value as a LabelPart in its Tag. Layout comes from dLabelConfig, read from an XML
' settings file in loadDefaultStyle, and setPageSize must run before anything can be placed. The
' offscreen lblImg renders each slot's text into an image at the current scale. Printing places
' each filled slot's text in millimetres, using the label's own font, and then writes one history
' row per filled slot.
Imports System.IO
Imports System.Drawing.Printing
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmPrintCallno
    ''' <summary>
    ''' Form number used as the second part of the dotted error codes shown in message boxes, such
    ''' as 02.38.1.1.
    ''' </summary>
    Private Const formID As Integer = 38

    ''' <summary>
    ''' One label sheet layout, filled from a Setting row of the XML file or from the config dialog.
    ''' docWidth and docHeight are multiplied by 10 before the millimetre-to-pixel conversion, so
    ''' they are read as centimetres. The label sizes, margins and paddings are converted directly,
    ''' so they are millimetres.
    ''' </summary>
    Public Class CallnoLabelConfig
        Public Property docType As String
        Public Property docDefault As Boolean
        Public Property docWidth As Single
        Public Property docHeight As Single
        Public Property nRow As Integer
        Public Property nColumn As Integer
        Public Property topMargin As Single
        Public Property leftMargin As Single
        Public Property labelW As Single
        Public Property labelH As Single
        ''' <summary>
        ''' Corner radius passed to RoundRectPath when the preview label's Region is built; it is
        ''' not scaled with the zoom.
        ''' </summary>
        Public Property labelR As Single
        Public Property hPadding As Single
        Public Property vPadding As Single
        Public Property lblTopMargin As Single
        Public Property lblLeftMargin As Single
        ''' <summary>
        ''' Compared with the exact lowercase text "landscape"; any other value is treated as
        ''' portrait both in the preview and in QueryPageSettings.
        ''' </summary>
        Public Property docOrientation As String
        Public Property labelBorder As Boolean
        ''' <summary>
        ''' Chunk size labelBreaker uses to split the first word of a call number; 0 means no
        ''' splitting, and is also the value used when the XML cell is empty.
        ''' </summary>
        Public Property callnoLength As Integer
    End Class

    ''' <summary>
    ''' VB runs the field initializers below before this body, so the d* style defaults are already
    ''' set when the toolbar is synced here. The label grid itself is not built until the Shown
    ''' event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' All four columns are untyped strings; Times holds the count text returned by the
        ' queries.
        dtCallno = New DataTable
        dtCallno.Columns.Add("Barcode")
        dtCallno.Columns.Add("Callno")
        dtCallno.Columns.Add("ItemID")
        dtCallno.Columns.Add("Times")

        ColCallno.DataPropertyName = "Callno"
        ColItemID.DataPropertyName = "ItemID"
        ColTime.DataPropertyName = "Times"
        ColBarcode.DataPropertyName = "Barcode"
        dgvItem.DataSource = dtCallno
        ' Fills the font box with every installed font family. FindString returns -1 when the
        ' default name is missing, which leaves the box with no selection.
        tscFontName.Items.AddRange((From o As FontFamily In (New Drawing.Text.InstalledFontCollection).Families Select o.Name).ToArray)
        tscFontName.SelectedIndex = tscFontName.ComboBox.FindString(dFontName)
        tscFontSize.SelectedIndex = tscFontSize.ComboBox.FindString(dFontSize.ToString)
        tsbStyleB.Checked = (dFontStyle And FontStyle.Bold) = FontStyle.Bold
        tsbStyleI.Checked = (dFontStyle And FontStyle.Italic) = FontStyle.Italic
        tsbStyleU.Checked = (dFontStyle And FontStyle.Underline) = FontStyle.Underline
        ' Maps the default alignment to the tscAlign index; indexes 0, 1 and 2 are TopLeft,
        ' TopCenter and TopRight throughout the form.
        If dTextAlign = ContentAlignment.TopLeft Then tscAlign.SelectedIndex = 0
        If dTextAlign = ContentAlignment.TopCenter Then tscAlign.SelectedIndex = 1
        If dTextAlign = ContentAlignment.TopRight Then tscAlign.SelectedIndex = 2
        tscScale.SelectedIndex = tscScale.FindString(dScale.ToString)

        ' loadDefaultStyle must come first because setlblImgStyle sizes lblImg from dLabelConfig.
        Call loadDefaultStyle()
        Call setlblImgStyle()
    End Sub

    ''' <summary>
    ''' Style restored by tsbReStyle and used for the initial toolbar state.
    ''' </summary>
    Private dFontName As String = "Tahoma"
    Private dFontSize As Single = 10
    Private dFontStyle As FontStyle = FontStyle.Regular
    Private dTextAlign As ContentAlignment = ContentAlignment.TopRight
    Private dScale As Integer = 100
    Private dLabelConfig As CallnoLabelConfig

    ''' <summary>
    ''' WithEvents, so the Handles clauses on the PrintPage, QueryPageSettings and EndPrint handlers
    ''' attach to each new PrintDocument that tsbPrint_Click assigns.
    ''' </summary>
    Private WithEvents printDoc As PrintDocument
    ''' <summary>
    ''' selectChange is True while lbl_Click copies a label's style into the toolbar. The toolbar
    ''' events that fires must not write the style back, and updateLabelStyle checks this flag for
    ''' that reason.
    ''' </summary>
    Private selectChange As Boolean = False,
            currentLabel As Label = Nothing ' label ปัจจุบัน
    ''' <summary>
    ''' Backing table of dgvItem, with one row per added item.
    ''' </summary>
    Private dtCallno As DataTable
    ''' <summary>
    ''' Snapshot of slot Tags, in child-control order, taken before the label grid is rebuilt.
    ''' </summary>
    Private existItems As List(Of LabelPart) ' ข้อมูลฉลากเดิม
    ''' <summary>
    ''' Offscreen template at 100% label size, in the toolbar's current font and alignment;
    ''' lbl_TagChanged and the print handler read its size.
    ''' </summary>
    Private lblImg As Label ' ลาเบลสำหรับแปลงข้อความเป็นรูป
    ''' <summary>
    ''' Shared by the database methods; each one replaces db with a new instance before use.
    ''' </summary>
    Private strSQL As String = "", db As BelsaVik.Database.DbExecute

    ''' <summary>
    ''' ค่าเริ่มต้นลาเบล
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadDefaultStyle()
        ' Any failure in reading, merging or writing the XML ends up in the catch below. In that
        ' case dLabelConfig may stay Nothing or keep its zero defaults.
        Try
            Dim isNewVersion As Boolean = False,
                defxml As DataSet = Nothing,
                cnfxml As DataSet = Nothing
            cnfxml = New DataSet
            ' The embedded Setting resource is the template; its Version value is compared with
            ' the copy on disk.
            Dim sr As New StringReader(My.Resources.Setting)
            cnfxml.ReadXml(sr)
            sr.Close()
            ' The disk copy lives in an lbl folder beside the executable. If it is missing, or has
            ' no Version rows, isNewVersion stays False and the template is written out.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\lbl\Setting.xml") Then
                defxml = New DataSet
                defxml.ReadXml(My.Application.Info.DirectoryPath & "\lbl\Setting.xml")
                If defxml.Tables.Contains("Version") AndAlso defxml.Tables("Version").Rows.Count > 0 Then
                    Dim oldV As String = defxml.Tables("Version").Rows(0)("version").ToString,
                        newV As String = cnfxml.Tables("Version").Rows(0)("version").ToString
                    ' isNewVersion is True when the two version strings are equal, which skips the
                    ' rewrite.
                    isNewVersion = oldV = newV
                End If
            End If
            ' When the versions differ, saved values are carried into the template row with the
            ' same docType. Only columns present in both files are copied. Saved rows whose
            ' docType is not in the template are dropped, and the merged template replaces the
            ' disk file.
            If Not isNewVersion Then
                If defxml IsNot Nothing Then
                    ' นำค่าจาก xml เดิมมาใส่ใน xml ตัวใหม่
                    For Each r As DataRow In defxml.Tables("Setting").Rows
                        Dim cr As DataRow = (From rr As DataRow In cnfxml.Tables("Setting") Where rr("docType").ToString = r("docType").ToString).FirstOrDefault
                        If cr IsNot Nothing Then
                            For Each c As DataColumn In cnfxml.Tables("Setting").Columns
                                If defxml.Tables("Setting").Columns.Contains(c.ColumnName) Then
                                    cr(c.ColumnName) = r(c.ColumnName)
                                End If
                            Next
                        End If
                    Next
                End If
                If Not Directory.Exists(My.Application.Info.DirectoryPath & "\lbl") Then Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\lbl")
                cnfxml.WriteXml(My.Application.Info.DirectoryPath & "\lbl\Setting.xml")
            End If

            ' The file is re-read from disk, so the values used are the ones just written or left
            ' in place.
            dLabelConfig = New CallnoLabelConfig
            defxml = New DataSet
            defxml.ReadXml(My.Application.Info.DirectoryPath & "\lbl\Setting.xml")
            ' Takes the first row flagged docDefault and falls back to the first row of the table.
            ' With no rows at all, every property keeps its zero or empty default.
            Dim dr As DataRow = (From r As DataRow In defxml.Tables("Setting") Where CBool(r("docDefault"))).FirstOrDefault
            If dr Is Nothing AndAlso defxml.Tables("Setting").Rows.Count > 0 Then
                dr = defxml.Tables("Setting").Rows(0)
            End If
            If dr IsNot Nothing Then
                dLabelConfig.docType = dr("docType").ToString
                dLabelConfig.docDefault = CBool(dr("docDefault"))
                dLabelConfig.docWidth = CSng(dr("docWidth"))
                dLabelConfig.docHeight = CSng(dr("docHeight"))
                dLabelConfig.nRow = CInt(dr("nRow"))
                dLabelConfig.nColumn = CInt(dr("nColumn"))
                dLabelConfig.topMargin = CSng(dr("topMargin"))
                dLabelConfig.leftMargin = CSng(dr("leftMargin"))
                dLabelConfig.labelW = CSng(dr("labelW"))
                dLabelConfig.labelH = CSng(dr("labelH"))
                dLabelConfig.labelR = CSng(dr("labelR"))
                dLabelConfig.hPadding = CSng(dr("hPadding"))
                dLabelConfig.vPadding = CSng(dr("vPadding"))
                dLabelConfig.lblTopMargin = CSng(dr("lblTopMargin"))
                dLabelConfig.lblLeftMargin = CSng(dr("lblLeftMargin"))
                dLabelConfig.docOrientation = dr("docOrientation").ToString
                ' An empty labelBorder cell defers to the LabelBorder parameter; otherwise the
                ' cell is converted with CBool.
                dLabelConfig.labelBorder = If(dr("labelBorder").ToString = "", BelsaVik.Parameters.getParamBool("LabelBorder"), CBool(dr("labelBorder")))
                dLabelConfig.callnoLength = If(dr("callnoLength").ToString = "", 0, CInt(dr("callnoLength")))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' แสดงขนาด หน้าพิมพ์
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setPageSize()
        ' Builds the preview: the paper panel at the current zoom, then one Label per slot in
        ' row-major order. Child index order is the slot order that drag-drop, backup/restore and
        ' printing rely on.
        If dLabelConfig Is Nothing Then Exit Sub

        Dim scalePercent As Single = 0 ' % ขนาดกระดาษ 
        ' The zoom text may carry a "%" sign. Non-numeric or non-positive text leaves the existing
        ' preview untouched.
        If IsNumeric(tscScale.Text.Replace("%", "")) Then scalePercent = CSng(tscScale.Text.Replace("%", ""))
        If scalePercent <= 0 Then Exit Sub
        Dim fontName As String = tscFontName.Text,
            fontSize As Single = CSng(tscFontSize.Text),
            fontStyle As FontStyle = FontStyle.Regular
        If tsbStyleB.Checked Then fontStyle = fontStyle Or FontStyle.Bold
        If tsbStyleI.Checked Then fontStyle = fontStyle Or FontStyle.Italic
        If tsbStyleU.Checked Then fontStyle = fontStyle Or FontStyle.Underline
        Dim align As ContentAlignment = ContentAlignment.TopLeft
        Select Case tscAlign.SelectedIndex
            Case 0
                align = ContentAlignment.TopLeft
            Case 1
                align = ContentAlignment.TopCenter
            Case 2
                align = ContentAlignment.TopRight
        End Select

        ' เปลี่ยนหน่วยจาก cm. เป็น pixel
        Dim graphic As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        ' Millimetres to pixels is mm × dpi / 25.4, with centimetres first multiplied by 10.
        ' Example at 96 dpi: a docWidth of 21 gives 21 × 10 × 96 / 25.4 ≈ 794 pixels, and a labelW
        ' of 30 gives about 113 pixels.
        Dim dWidth As Integer = ToInteger(dLabelConfig.docWidth * 10.0F * graphic.DpiX / 25.4),
            dHeight As Integer = ToInteger(dLabelConfig.docHeight * 10.0F * graphic.DpiY / 25.4),
            lbW As Integer = ToInteger(dLabelConfig.labelW * graphic.DpiX / 25.4),
            lbH As Integer = ToInteger(dLabelConfig.labelH * graphic.DpiY / 25.4),
            tMargin As Integer = ToInteger(dLabelConfig.topMargin * graphic.DpiX / 25.4),
            lMargin As Integer = ToInteger(dLabelConfig.leftMargin * graphic.DpiY / 25.4),
            hPad As Integer = ToInteger(dLabelConfig.hPadding * graphic.DpiX / 25.4),
            vPad As Integer = ToInteger(dLabelConfig.vPadding * graphic.DpiY / 25.4),
            lblTopMargin As Integer = ToInteger(dLabelConfig.lblTopMargin * graphic.DpiX / 25.4),
            lblLeftMargin As Integer = ToInteger(dLabelConfig.lblLeftMargin * graphic.DpiY / 25.4)

        ' Layout is suspended while the panel is resized and repopulated, then resumed at the end.
        pnlLabel.SuspendLayout()
        ' กำหนดขนาดพื้นที่แสดงหน้าพิมพ์
        If dLabelConfig.docOrientation = "landscape" Then
            ' In landscape the stored width and height swap roles, so the panel is docHeight wide.
            pnlLabel.Width = ToInteger(dHeight * scalePercent / 100.0F)
            pnlLabel.Height = ToInteger(dWidth * scalePercent / 100.0F)
        Else
            pnlLabel.Width = ToInteger(dWidth * scalePercent / 100.0F)
            pnlLabel.Height = ToInteger(dHeight * scalePercent / 100.0F)
        End If

        ' จัดให้อยู่ตรงกลาง
        Dim x As Integer = ToInteger((Panel1.Width - pnlLabel.Width) / 2)
        Dim y As Integer = ToInteger((Panel1.Height - pnlLabel.Height) / 2)
        ' A panel larger than Panel1 is pinned to the top-left corner instead of getting a
        ' negative offset.
        If x < 0 Then x = 0
        If y < 0 Then y = 0
        pnlLabel.Location = New Point(x, y)

        ' Paddings and margins are scaled once here. Label width, height and inner padding are
        ' scaled per label below.
        hPad = ToInteger(hPad * scalePercent / 100.0F)
        vPad = ToInteger(vPad * scalePercent / 100.0F)
        tMargin = ToInteger(tMargin * scalePercent / 100.0F)
        lMargin = ToInteger(lMargin * scalePercent / 100.0F)

        Dim rowIdx As Integer = 0, colIdx As Integer = 0
        x = lMargin : y = tMargin
        ' Discards the old labels together with their Tags; callers that keep values wrap this
        ' method in backupExistValue and restoreExistValue.
        pnlLabel.Controls.Clear()
        ' Creates nRow × nColumn labels, named Label1, Label2 and so on in creation order.
        For index As Integer = 1 To dLabelConfig.nRow * dLabelConfig.nColumn
            Dim lbl As New Label
            lbl.Name = "Label" & index
            lbl.AutoSize = False
            lbl.AllowDrop = True
            lbl.Visible = True
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.White
            lbl.Anchor = AnchorStyles.None
            lbl.ImageAlign = ContentAlignment.MiddleCenter
            lbl.ContextMenuStrip = cmsLabel

            lbl.Width = ToInteger(lbW * scalePercent / 100.0F)
            lbl.Height = ToInteger(lbH * scalePercent / 100.0F)

            ' The label's inner left and top margin becomes Padding, so both the shown image and
            ' lblImg's text start inset by it.
            lbl.Padding = New Padding(ToInteger(lblLeftMargin * scalePercent / 100.0F), ToInteger(lblTopMargin * scalePercent / 100.0F), 0, 0)
            lbl.Font = New Font(fontName, fontSize, fontStyle)
            lbl.TextAlign = align

            ' Wrapping happens at the start of the iteration that would go past the last column.
            ' The row index advances, x goes back to the left margin, and y gains one more vPad.
            If colIdx = dLabelConfig.nColumn Then
                colIdx = 0
                rowIdx += 1
                x = lMargin
                y += vPad
            End If
            ' Position is colIdx × (width + hPad) + lMargin across and rowIdx × (height + vPad) +
            ' tMargin down, because x and y accumulate one padding per step. Example with width
            ' 100, hPad 10 and lMargin 5: columns sit at x = 5, 115 and 225.
            lbl.Location = New Point((lbl.Width * colIdx) + x, (lbl.Height * rowIdx) + y)
            Dim rect As New Rectangle(0, 0, lbl.Width, lbl.Height),
                path As System.Drawing.Drawing2D.GraphicsPath = RoundRectPath.GetRoundRectPath(rect, dLabelConfig.labelR)
            ' The rounded-rectangle Region clips the label so its corners show as rounded with
            ' radius labelR.
            lbl.Region = New Region(path)

            ' DoubleClick is not attached; editing is reached through the context menu's edit
            ' item.
            AddHandler lbl.Click, AddressOf lbl_Click
            AddHandler lbl.DragEnter, AddressOf lbl_DragEnter
            AddHandler lbl.DragDrop, AddressOf lbl_DragDrop
            AddHandler lbl.MouseDown, AddressOf lbl_MouseDown
            pnlLabel.Controls.Add(lbl)

            x += hPad
            colIdx += 1
        Next
        pnlLabel.ResumeLayout()

        ' Status bar shows the sheet type and its size in centimetres.
        tslType.Text = getMessage("ประเภท : {0}", dLabelConfig.docType)
        tslSize.Text = getMessage("ขนาด : {0} x {1} ซม.", dLabelConfig.docWidth, dLabelConfig.docHeight)
    End Sub

    ''' <summary>
    ''' แปลงข้อความเป็นรูป
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setlblImgStyle()
        ' Rebuilds lblImg from the toolbar's current font, size, style and alignment, at unscaled
        ' label size. It must run before any re-render that should show a new style, because
        ' lbl_TagChanged draws through lblImg.
        Dim fontName As String = tscFontName.Text,
            fontSize As Single = CSng(tscFontSize.Text),
            fontStyle As FontStyle = FontStyle.Regular
        If tsbStyleB.Checked Then fontStyle = fontStyle Or FontStyle.Bold
        If tsbStyleI.Checked Then fontStyle = fontStyle Or FontStyle.Italic
        If tsbStyleU.Checked Then fontStyle = fontStyle Or FontStyle.Underline
        Dim align As ContentAlignment = ContentAlignment.TopLeft
        Select Case tscAlign.SelectedIndex
            Case 0
                align = ContentAlignment.TopLeft
            Case 1
                align = ContentAlignment.TopCenter
            Case 2
                align = ContentAlignment.TopRight
        End Select

        ' เปลี่ยนหน่วยจาก cm. เป็น pixel
        Dim graphic As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        ' Same millimetre-to-pixel conversion as setPageSize, without zoom; the zoom is applied
        ' later when the rendered bitmap is resized.
        Dim lbW As Integer = ToInteger(dLabelConfig.labelW * graphic.DpiX / 25.4),
            lbH As Integer = ToInteger(dLabelConfig.labelH * graphic.DpiY / 25.4),
            lblTopMargin As Integer = ToInteger(dLabelConfig.lblTopMargin * graphic.DpiX / 25.4),
            lblLeftMargin As Integer = ToInteger(dLabelConfig.lblLeftMargin * graphic.DpiY / 25.4)
        ' A new Label replaces the old one on each call; it is never added to a form.
        lblImg = New Label
        lblImg.AutoSize = False
        lblImg.BackColor = Color.White
        lblImg.Width = lbW
        lblImg.Height = lbH
        lblImg.Padding = New Padding(lblLeftMargin, lblTopMargin, 0, 0)
        lblImg.Font = New Font(fontName, fontSize, fontStyle)
        lblImg.TextAlign = align
    End Sub

    ''' <summary>
    ''' เพิ่มลาเบล
    ''' </summary>
    ''' <param name="barcode"></param>
    ''' <remarks></remarks>
    Private Sub addLabel(ByVal barcode As String)
        ' Unless repeats are allowed, a barcode already in the list is not added again. The grid
        ' cursor moves to its existing row instead.
        If Not chkRepeat.Checked Then
            Dim dr As DataRow = (From r As DataRow In dtCallno Where r("Barcode").ToString = barcode).FirstOrDefault
            If dr IsNot Nothing Then
                Dim row As DataGridViewRow = (From r As DataGridViewRow In dgvItem.Rows Where CStr(r.Cells(ColBarcode.Name).Value) = barcode).FirstOrDefault
                If row IsNot Nothing Then
                    dgvItem.CurrentCell = row.Cells(ColCallno.Name)
                End If
                Exit Sub
            End If
        End If

        ' Looks up the item and its bibliographic language by barcode, skipping items whose
        ' controlstatus is '0'. Only the first returned row is used.
        db = New BelsaVik.Database.DbExecute
        strSQL = "select itemid, barcode, callno, unit, copy, lang, count(itemid) times from lib_item a, lib_bibinfo b "
        strSQL &= "where a.bibid=b.bibid and barcode=:Barcode and controlstatus<>'0' group by itemid, barcode, callno, unit, copy, lang"
        Dim dtLabel As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":Barcode", barcode, OracleDbType.Varchar2, 100))
        If dtLabel Is Nothing OrElse dtLabel.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "2") & vbNewLine & "ไม่มีเลขเรียกทรัพยากร" & vbNewLine & "กรุณาตรวจสอบรหัสบาร์โค้ด", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Unless repeats are allowed, any existing row in lib_itemlabel for this item means it was
        ' printed before, and the user must confirm with Yes to continue.
        If Not chkRepeat.Checked Then
            strSQL = "select nvl(count(itemid),0) from lib_itemlabel where itemid=:ItemID"
            Dim result As Integer = db.ExecuteScalar(strSQL, New BelsaVik.Database.SQLParam(":ItemID", dtLabel.Rows(0)("itemid").ToString, OracleDbType.Varchar2, 100))
            If result > 0 Then
                If MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "3") & vbNewLine & "รหัสบาร์โค้ดนี้เคยสั่งพิมพ์แล้ว" & vbNewLine & "คุณต้องการพิมพ์ซ้ำหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            End If
        End If

        Dim label As String = ""
        With dtLabel.Rows(0)
            ' Label text is the call number broken into lines by labelBreaker. A volume line
            ' follows when unit is not blank, and a copy line only when copy is neither blank nor
            ' "1". The prefixes are Thai for lang "tha" and V./C. otherwise.
            label &= labelBreaker(.Item("callno").ToString, dLabelConfig.callnoLength)

            If .Item("lang").ToString = "tha" Then
                If .Item("unit").ToString.Trim <> "" Then label &= vbNewLine & "ล." & .Item("unit").ToString.Trim
                If .Item("copy").ToString.Trim <> "" AndAlso .Item("copy").ToString.Trim <> "1" Then label &= vbNewLine & "ฉ." & .Item("copy").ToString.Trim
            Else
                If .Item("unit").ToString.Trim <> "" Then label &= vbNewLine & "V." & .Item("unit").ToString.Trim
                If .Item("copy").ToString.Trim <> "" AndAlso .Item("copy").ToString.Trim <> "1" Then label &= vbNewLine & "C." & .Item("copy").ToString.Trim
            End If

            ' Columns go in the order Barcode, Callno, ItemID, Times, matching the Add calls in
            ' the constructor.
            dtCallno.Rows.Add(barcode, label, .Item("itemid").ToString, .Item("times").ToString)
        End With
    End Sub

    ''' <summary>
    ''' ตัดเลขเรียก
    ''' </summary>
    ''' <param name="label"></param>
    ''' <param name="callnoLength">ความยาวของเลขเรียก</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function labelBreaker(ByVal label As String, ByVal callnoLength As Integer) As String
        ' Spaces next to dots are removed first, so "QA76 .73" stays one word and is not split at
        ' that space.
        label = Replace(label, " .", ".")
        label = Replace(label, ". ", ".")
        ' Only the first word is cut, into pieces of callnoLength characters. Example with length
        ' 3: "QA76.73" has 7 characters, lastID = Floor(6 / 3) = 2, and inserting spaces at 6 then
        ' at 3 gives "QA7 6.7 3".
        If callnoLength > 0 Then
            Dim c As String() = label.Split(" ")
            Dim lastID As Integer = Math.Floor((c(0).Length - 1) / callnoLength)
            ' Inserting from the highest position downward keeps the lower positions valid,
            ' because each insert only shifts text to its right.
            For i As Integer = lastID To 1 Step -1
                c(0) = c(0).Insert(i * callnoLength, " ")
            Next
            label = String.Join(" ", c)
        End If
        ' Every remaining space, whether original or inserted, becomes a line break, so each piece
        ' prints on its own line.
        label = Replace(label, " ", vbNewLine)
        Return label
    End Function

    ''' <summary>
    ''' โหลดลาเบลทั้งหมดที่เคยพิมพ์แล้ว
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub reloadPrintAgain()
        ' Reloads the list with every item that has at least one print-history row. Because of the
        ' join with lib_itemlabel, Times counts that item's history rows.
        db = New BelsaVik.Database.DbExecute
        strSQL = "select a.itemid, barcode, a.callno, unit, copy, lang, count(a.itemid) times "
        strSQL &= "from lib_item a, lib_bibinfo b, lib_itemlabel c "
        strSQL &= "where a.bibid=b.bibid and a.itemid=c.itemid "
        strSQL &= "group by a.itemid, barcode, a.callno, unit, copy, lang"

        Dim dt As DataTable = db.GetRows(strSQL),
            err As String = db.GetError
        ' The list is emptied before the error check, so a failed query leaves it empty.
        dtCallno.Rows.Clear()

        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim lbl As String = ""
            For Each r As DataRow In dt.Rows
                lbl = labelBreaker(r.Item("callno").ToString, dLabelConfig.callnoLength)

                If r.Item("lang").ToString = "tha" Then
                    If r.Item("unit").ToString.Trim <> "" Then lbl &= vbNewLine & "ล." & r.Item("unit").ToString.Trim
                    If r.Item("copy").ToString.Trim <> "" AndAlso r.Item("copy").ToString.Trim <> "1" Then lbl &= vbNewLine & "ฉ." & r.Item("copy").ToString.Trim
                Else
                    If r.Item("unit").ToString.Trim <> "" Then lbl &= vbNewLine & "V." & r.Item("unit").ToString.Trim
                    If r.Item("copy").ToString.Trim <> "" AndAlso r.Item("copy").ToString.Trim <> "1" Then lbl &= vbNewLine & "C." & r.Item("copy").ToString.Trim
                End If

                dtCallno.Rows.Add(r.Item("barcode").ToString, lbl, r.Item("itemid").ToString, r.Item("times").ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' เพิ่มประวัติการพิมพ์
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <param name="callnumber"></param>
    ''' <remarks></remarks>
    Private Sub insertPrintItem(ByVal itemid As String, ByVal callnumber As String)
        ' Adds one history row per call, storing the printed text and the library location from
        ' LibConfig.
        db = New BelsaVik.Database.DbExecute
        strSQL = "insert into lib_itemlabel(itemid, callno, locationid) values(:itemid, :callno, :locationid)"
        db.ExecuteScalar(strSQL, New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100),
                         New BelsaVik.Database.SQLParam(":callno", callnumber, OracleDbType.Varchar2, 100),
                         New BelsaVik.Database.SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100))
    End Sub

    ''' <summary>
    ''' ลบประวัติการพิมพ์
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <remarks></remarks>
    Private Sub deletePrintItem(ByVal itemid As String())
        ' Removes every history row for each given item id, reusing one DbExecute for the whole
        ' loop.
        db = New BelsaVik.Database.DbExecute
        For Each i As String In itemid
            strSQL = "delete from lib_itemlabel where itemid=:ItemID"
            db.ExecuteScalar(strSQL, New BelsaVik.Database.SQLParam(":ItemID", i, OracleDbType.Varchar2, 100))
        Next
    End Sub

    ''' <summary>
    ''' Update current label style
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateLabelStyle()
        ' Applies the toolbar style to the selected label only, and re-renders its image. It does
        ' nothing while lbl_Click is syncing the toolbar.
        If selectChange Then Exit Sub
        Dim fontStyle As FontStyle = FontStyle.Regular,
            newFont As Font
        If tsbStyleB.Checked Then fontStyle = fontStyle Or FontStyle.Bold
        If tsbStyleI.Checked Then fontStyle = fontStyle Or FontStyle.Italic
        If tsbStyleU.Checked Then fontStyle = fontStyle Or FontStyle.Underline
        newFont = New Font(tscFontName.Text, CSng(tscFontSize.Text), fontStyle)

        Dim align As ContentAlignment = ContentAlignment.TopLeft
        Select Case tscAlign.SelectedIndex
            Case 0 : align = ContentAlignment.TopLeft
            Case 1 : align = ContentAlignment.TopCenter
            Case 2 : align = ContentAlignment.TopRight
        End Select

        ' With no label selected, the computed font is simply discarded.
        If currentLabel IsNot Nothing Then
            currentLabel.Font = newFont
            currentLabel.TextAlign = align
            ' The re-render goes through lblImg, so the caller must refresh lblImg first for the
            ' image to match the new Font.
            lbl_TagChanged(currentLabel)
        End If
    End Sub

    ''' <summary>
    ''' เปลี่ยน Style ของทุกๆ ลาเบลให้เท่ากับ Style ปัจจุบัน 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyStyleAllLabel()
        ' Copies the toolbar style onto every other slot and re-renders each one. The selected
        ' label is skipped and keeps its own style.
        Dim fontStyle As FontStyle = FontStyle.Regular,
            newFont As Font
        If tsbStyleB.Checked Then fontStyle = fontStyle Or FontStyle.Bold
        If tsbStyleI.Checked Then fontStyle = fontStyle Or FontStyle.Italic
        If tsbStyleU.Checked Then fontStyle = fontStyle Or FontStyle.Underline
        newFont = New Font(tscFontName.Text, CSng(tscFontSize.Text), fontStyle)

        Dim align As ContentAlignment = ContentAlignment.TopLeft
        Select Case tscAlign.SelectedIndex
            Case 0 : align = ContentAlignment.TopLeft
            Case 1 : align = ContentAlignment.TopCenter
            Case 2 : align = ContentAlignment.TopRight
        End Select

        ' Every child of pnlLabel is cast to Label; setPageSize adds only Labels.
        For Each lbl As Label In pnlLabel.Controls
            If lbl Is currentLabel Then Continue For

            lbl.Font = newFont
            lbl.TextAlign = align
            lbl_TagChanged(lbl)
        Next
    End Sub

    ''' <summary>
    ''' เพิ่มลาเบลจากไฟล์
    ''' </summary>
    ''' <param name="barcode"></param>
    ''' <remarks></remarks>
    Private Sub addLabelFromFile(ByVal barcode As String)
        If barcode.Trim = "" Then Exit Sub
        db = New BelsaVik.Database.DbExecute
        strSQL = "select itemid, barcode, callno, unit, copy, lang, count(itemid) times from lib_item a, lib_bibinfo b "
        strSQL &= "where a.bibid=b.bibid and barcode=:Barcode group by itemid, barcode, callno, unit, copy, lang"
        Dim dtLabel As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":Barcode", barcode, OracleDbType.Varchar2, 100))
        If dtLabel Is Nothing OrElse dtLabel.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "2") & vbNewLine & "ไม่มีเลขเรียกทรัพยากร" & vbNewLine & "กรุณาตรวจสอบรหัสบาร์โค้ด", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim label As String = ""
        With dtLabel.Rows(0)
            label &= labelBreaker(.Item("callno").ToString, dLabelConfig.callnoLength)

            If .Item("lang").ToString = "tha" Then
                If .Item("unit").ToString.Trim <> "" Then label &= vbNewLine & "ล." & .Item("unit").ToString.Trim
                If .Item("copy").ToString.Trim <> "" AndAlso .Item("copy").ToString.Trim <> "1" Then label &= vbNewLine & "ฉ." & .Item("copy").ToString.Trim
            Else
                If .Item("unit").ToString.Trim <> "" Then label &= vbNewLine & "V." & .Item("unit").ToString.Trim
                If .Item("copy").ToString.Trim <> "" AndAlso .Item("copy").ToString.Trim <> "1" Then label &= vbNewLine & "C." & .Item("copy").ToString.Trim
            End If

            dtCallno.Rows.Add(barcode, label, .Item("itemid").ToString, .Item("times").ToString)
        End With
    End Sub

    ''' <summary>
    ''' เก็บค่าที่มีอยู่แล้วไว้สำหรับการใส่กลับ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub backupExistValue()
        ' Captures one entry per slot, including Nothing for empty slots, so positions line up
        ' again after a rebuild.
        existItems = (From o As Control In pnlLabel.Controls Select CType(o.Tag, LabelPart)).ToList
    End Sub

    ''' <summary>
    ''' ใส่ค่าที่มีอยู่แล้วกลับ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub restoreExistValue()
        ' Values go back by position. If the new grid has fewer slots, the surplus values are
        ' dropped; if it has more, the extra slots stay empty. Each restored value is re-rendered
        ' at the current zoom.
        If existItems Is Nothing Then Exit Sub
        Dim index As Integer = 0
        For Each lbl As Label In pnlLabel.Controls
            If index = existItems.Count Then Exit For
            lbl.Tag = existItems(index)
            lbl_TagChanged(lbl)
            index += 1
        Next
    End Sub

    ''' <summary>
    ''' Selects a label. The previous one goes back to white and the new one is tinted, then the
    ''' toolbar is set to its font and alignment.
    ''' </summary>
    Private Sub lbl_Click(ByVal s As Object, ByVal e As EventArgs)
        ' Setting the toolbar below raises TextChanged and SelectedIndexChanged. Those handlers
        ' still rebuild lblImg, so it follows the clicked label's style, but this flag stops them
        ' from changing any label.
        selectChange = True
        If currentLabel IsNot Nothing Then
            currentLabel.BackColor = Color.White
        End If
        currentLabel = DirectCast(s, Label)
        currentLabel.BackColor = Color.FromArgb(208, 231, 252)

        tsbStyleB.Checked = currentLabel.Font.Bold
        tsbStyleI.Checked = currentLabel.Font.Italic
        tsbStyleU.Checked = currentLabel.Font.Underline

        Select Case currentLabel.TextAlign
            Case ContentAlignment.TopLeft : tscAlign.SelectedIndex = 0
            Case ContentAlignment.TopCenter : tscAlign.SelectedIndex = 1
            Case ContentAlignment.TopRight : tscAlign.SelectedIndex = 2
        End Select

        ' FindString matches by prefix and returns -1 when nothing matches, which clears the
        ' selection.
        tscFontName.SelectedIndex = tscFontName.FindString(currentLabel.Font.Name)
        tscFontSize.SelectedIndex = tscFontSize.FindString(currentLabel.Font.Size.ToString)
        selectChange = False
    End Sub

    ''' <summary>
    ''' แก้ไขลาเบล
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lbl_DoubleClick(ByVal s As Object, ByVal e As EventArgs)
        ' Edits one slot's call-number text in a multi-line input dialog.
        Dim itemValue As LabelPart
        If DirectCast(s, Label).Tag IsNot Nothing AndAlso TypeOf DirectCast(s, Label).Tag Is LabelPart Then
            itemValue = CType(DirectCast(s, Label).Tag, LabelPart)
        Else
            ' An empty slot gets ItemID "0", so a hand-typed label is still written to history
            ' when printed.
            itemValue = New LabelPart
            itemValue.CallNumber = ""
            itemValue.ItemID = "0"
        End If

        Dim inbox As New FrmInputBox("แก้ไขลาเบล", "")
        inbox.dialogWidth = 200
        inbox.addTextBoxMultiLine("เลขเรียก", itemValue.CallNumber, False, Nothing, 100)
        If inbox.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A new LabelPart replaces the Tag and keeps the old ItemID. Cancelling leaves the
            ' slot unchanged.
            DirectCast(s, Label).Tag = New LabelPart With {.CallNumber = inbox.getResultControl(0).Text, .ItemID = itemValue.ItemID}
            Call lbl_TagChanged(DirectCast(s, Label))
        End If
    End Sub

    ''' <summary>
    ''' เมื่อมีการเปลี่ยนแปลงค่า (Tag)
    ''' </summary>
    ''' <param name="s"></param>
    ''' <remarks></remarks>
    Private Sub lbl_TagChanged(ByVal s As Control)
        ' Redraws a slot's image from its Tag: Nothing clears the image, and otherwise the text is
        ' rendered through lblImg and resized to the zoom.
        Dim itemValue As LabelPart = CType(s.Tag, LabelPart)
        If itemValue Is Nothing Then
            CType(s, Label).Image = Nothing
        Else
            Dim scalePercent As Single = 0 ' % ขนาดกระดาษ 
            If IsNumeric(tscScale.Text.Replace("%", "")) Then scalePercent = CSng(tscScale.Text.Replace("%", ""))
            ' An invalid zoom leaves the previous image in place.
            If scalePercent <= 0 Then Exit Sub

            ' lblImg is sized in unscaled pixels, so the bitmap holds the text at full label size.
            Dim bmp As New Bitmap(lblImg.Width, lblImg.Height)
            lblImg.Text = itemValue.CallNumber
            lblImg.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            ' The target is 8 pixels smaller in each direction, then scaled. Example: a 120 × 60
            ' lblImg at 50% gives 56 × 26.
            Dim bmpResize As New Bitmap(ToInteger(((bmp.Width - 8) / 100.0) * scalePercent), ToInteger(((bmp.Height - 8) / 100.0) * scalePercent))
            Using Graphic As Graphics = Graphics.FromImage(bmpResize)
                Graphic.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                Graphic.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                Graphic.DrawImage(bmp, 0, 0, bmpResize.Width, bmpResize.Height)
            End Using
            ' The image is centred in the slot, because each label's ImageAlign is MiddleCenter.
            CType(s, Label).Image = bmpResize
        End If
    End Sub

#Region "Drag&Drop"
    ''' <summary>
    ''' ลากลาเบล
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvItem_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvItem.MouseDown
        ' Clicking the delete column removes that row; any other cell starts a copy-drag of all
        ' selected rows.
        If e.X = -1 OrElse e.Y = -1 Then Exit Sub
        Dim hti As DataGridView.HitTestInfo = dgvItem.HitTest(e.X, e.Y)
        If hti.RowIndex = -1 OrElse hti.ColumnIndex = -1 Then Exit Sub
        If dgvItem.Columns(hti.ColumnIndex).Name = ColDel.Name Then
            ' The grid is bound to dtCallno, so removing the DataRow removes the grid row too.
            Dim dr As DataRow = DirectCast(dgvItem.Rows(hti.RowIndex).DataBoundItem, DataRowView).Row
            dtCallno.Rows.Remove(dr)
        Else
            Dim itemValue As New List(Of LabelPart)
            ' Only selected rows are dragged, each as a LabelPart with the row's call-number text
            ' and item id. An empty selection still starts a drag, and the drop then ignores it.
            For Each row As DataGridViewRow In dgvItem.SelectedRows
                itemValue.Add(New LabelPart With {.CallNumber = CStr(row.Cells(ColCallno.Name).Value), .ItemID = CStr(row.Cells(ColItemID.Name).Value)})
            Next
            DoDragDrop(itemValue, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub dgvItem_DragEnter(sender As Object, e As DragEventArgs) Handles dgvItem.DragEnter

    End Sub

    ''' <summary>
    ''' A right click only selects, so the context menu acts on the label under the cursor. A left
    ''' click on a filled slot selects it and starts a move-drag that carries the Label itself.
    ''' </summary>
    Private Sub lbl_MouseDown(ByVal s As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            Call lbl_Click(s, New EventArgs)
        Else
            If DirectCast(s, Label).Tag IsNot Nothing Then
                Call lbl_Click(s, e)
                DoDragDrop(CType(s, Label), DragDropEffects.Move)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A Label being dragged means a move between slots; a LabelPart list from the grid means a
    ''' copy. Anything else is refused.
    ''' </summary>
    Private Sub lbl_DragEnter(ByVal s As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(GetType(Label)) Then
            e.Effect = DragDropEffects.Move
        ElseIf e.Data.GetDataPresent(GetType(List(Of LabelPart))) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Places the dragged values into slots starting at the drop target and moving forward in slot
    ''' order.
    ''' </summary>
    Private Sub lbl_DragDrop(ByVal s As Object, ByVal e As DragEventArgs)
        ' รับค่าฉลากที่ต้องการย้าย
        Dim fromTags As New List(Of LabelPart), fromLabel As Label = Nothing
        If e.Data.GetDataPresent(GetType(Label)) Then
            fromLabel = DirectCast(e.Data.GetData(GetType(Label)), Label)
            ' Dropping a slot onto itself changes nothing.
            If fromLabel Is s Then Exit Sub
            fromTags.Add(CType(fromLabel.Tag, LabelPart))
        ElseIf e.Data.GetDataPresent(GetType(List(Of LabelPart))) Then
            fromTags = DirectCast(e.Data.GetData(GetType(List(Of LabelPart))), List(Of LabelPart))
        End If
        ' An empty grid selection arrives as an empty list and is ignored.
        If fromTags.Count = 0 Then Exit Sub

        ' มีข้อมูลแล้ว หรือไม่
        Dim hadValue As Boolean = False
        ' Child index equals slot position, because setPageSize adds the labels in order.
        Dim startIndex As Integer = pnlLabel.Controls.GetChildIndex(DirectCast(s, Label))
        ' Checks only the run of slots the values would fill, cut off at the last slot, for any
        ' slot that is already filled.
        For index As Integer = startIndex To fromTags.Count + startIndex - 1
            If pnlLabel.Controls.Count = index Then Exit For
            If pnlLabel.Controls(index).Tag IsNot Nothing Then
                hadValue = True
                Exit For
            End If
        Next

        ' When filled slots are in the way, the user picks between the first radio button, which
        ' fills empty slots only, and the second, which replaces everything. Cancelling aborts the
        ' drop.
        Dim replaceAll As Boolean = Not hadValue
        If hadValue Then
            Dim input As New FrmInputBox("จัดพิมพ์เลขเรียก", "ลาเบลมีข้อมูลอยู่แล้ว")
            input.addRadioButton("วางในพื้นที่ว่าง", True)
            input.addRadioButton("แทนที่ทั้งหมด", False)
            If input.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim rc As List(Of Control) = input.getResultControl()
                replaceAll = CType(rc(1), RadioButton).Checked
            Else
                Exit Sub
            End If
        End If

        Dim coutIdx As Integer = 0
        ' Example: three values dropped on slot 5 while slot 6 is filled. "Fill empty" puts them
        ' in 5, 7 and 8, while "replace all" puts them in 5, 6 and 7. Values left over when the
        ' slots run out are dropped.
        For index As Integer = startIndex To pnlLabel.Controls.Count - 1
            If replaceAll OrElse pnlLabel.Controls(index).Tag Is Nothing Then
                pnlLabel.Controls(index).Tag = fromTags(coutIdx)
                lbl_TagChanged(pnlLabel.Controls(index))
                coutIdx += 1
                If coutIdx = fromTags.Count Then Exit For
            End If
        Next

        ' ลบของเก่า
        If fromLabel IsNot Nothing AndAlso fromLabel IsNot s AndAlso coutIdx > 0 Then
            ' The source is cleared after the copy, so a move leaves the original slot empty. A
            ' value that found no slot stays where it was.
            fromLabel.Tag = Nothing
            lbl_TagChanged(fromLabel)
        End If
    End Sub
#End Region

#Region "contextMenu"
    ''' <summary>
    ''' SourceControl is the label the context menu was opened on.
    ''' </summary>
    Private Sub tmiEdit_Click(sender As Object, e As EventArgs) Handles tmiEdit.Click
        Call lbl_DoubleClick(cmsLabel.SourceControl, New EventArgs)
    End Sub

    ''' <summary>
    ''' Empties the label the context menu was opened on and clears its image.
    ''' </summary>
    Private Sub tmiDel_Click(sender As Object, e As EventArgs) Handles tmiDel.Click
        cmsLabel.SourceControl.Tag = Nothing
        lbl_TagChanged(cmsLabel.SourceControl)
    End Sub
#End Region

#Region "Add Label"
    ''' <summary>
    ''' Blank or whitespace-only input is ignored; the barcode is trimmed before lookup.
    ''' </summary>
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        If txtBarcode.Text.Trim = "" Then Exit Sub
        Call addLabel(txtBarcode.Text.Trim)
    End Sub

    ''' <summary>
    ''' Clears the item list only; values already placed in slots stay.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        dtCallno.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Enter adds the barcode and empties the box for the next scan.
    ''' </summary>
    Private Sub txtBarcode_KeyUp(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyUp
        If e.KeyCode = Keys.Enter AndAlso txtBarcode.Text.Trim <> "" Then
            Call btnInsert_Click(Nothing, EventArgs.Empty)
            txtBarcode.Clear()
        End If
    End Sub

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Call reloadPrintAgain()
    End Sub
#End Region

#Region "Style"
    ''' <summary>
    ''' Each style handler needs a selected label. It rebuilds lblImg from the toolbar and only then
    ''' updates the label, so the re-render uses the new style.
    ''' </summary>
    Private Sub tscFont_TextChanged(sender As Object, e As EventArgs) Handles tscFontName.TextChanged, tscFontSize.TextChanged
        If currentLabel Is Nothing Then Exit Sub
        Call setlblImgStyle()
        Call updateLabelStyle()
    End Sub

    Private Sub tsbStyle_Click(sender As Object, e As EventArgs) Handles tsbStyleB.Click, tsbStyleI.Click, tsbStyleU.Click
        If currentLabel Is Nothing Then Exit Sub
        Call setlblImgStyle()
        Call updateLabelStyle()
    End Sub

    Private Sub tscAlign_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscAlign.SelectedIndexChanged
        If currentLabel Is Nothing Then Exit Sub
        Call setlblImgStyle()
        Call updateLabelStyle()
    End Sub

    ''' <summary>
    ''' Applies the toolbar style to all slots except the selected one.
    ''' </summary>
    Private Sub tsbUseStyle_Click(sender As Object, e As EventArgs) Handles tsbUseStyle.Click
        Call ApplyStyleAllLabel()
    End Sub

    ''' <summary>
    ''' Resets the selected label to the d* defaults. lbl_Click then syncs the toolbar, whose change
    ''' events rebuild lblImg, before the image is redrawn.
    ''' </summary>
    Private Sub tsbReStyle_Click(sender As Object, e As EventArgs) Handles tsbReStyle.Click
        If currentLabel Is Nothing Then Exit Sub
        currentLabel.Font = New Font(dFontName, dFontSize, dFontStyle)
        currentLabel.TextAlign = dTextAlign

        Call lbl_Click(currentLabel, New EventArgs)
        Call lbl_TagChanged(currentLabel)
    End Sub

    ''' <summary>
    ''' Empties every slot and clears every image.
    ''' </summary>
    Private Sub tsbClear_Click(sender As Object, e As EventArgs) Handles tsbClear.Click
        For Each o As Control In pnlLabel.Controls
            o.Tag = Nothing
            Call lbl_TagChanged(o)
        Next
    End Sub
#End Region

#Region "Scale"
    ''' <summary>
    ''' The grid is rebuilt at the new zoom, so slot values are saved before the rebuild and
    ''' re-rendered after it.
    ''' </summary>
    Private Sub tscScale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscScale.SelectedIndexChanged
        Call backupExistValue()
        Call setPageSize()
        Call restoreExistValue()
    End Sub

    Private Sub tscScale_KeyUp(sender As Object, e As KeyEventArgs) Handles tscScale.KeyUp
        If e.KeyCode = Keys.Enter AndAlso tscScale.Text.Trim <> "" Then
            Call backupExistValue()
            Call setPageSize()
            Call restoreExistValue()
        End If
    End Sub
#End Region

#Region "Config"
    ''' <summary>
    ''' Values from the config dialog are copied into the existing dLabelConfig object, and
    ''' docDefault is not copied.
    ''' </summary>
    Private Sub tsbConfig_Click(sender As Object, e As EventArgs) Handles tsbConfig.Click
        Dim config As New FrmPrintCallnoConfig(dLabelConfig)
        If config.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim freshSetting As CallnoLabelConfig
            freshSetting = config.getConfig
            dLabelConfig.docType = freshSetting.docType
            dLabelConfig.docWidth = freshSetting.docWidth
            dLabelConfig.docHeight = freshSetting.docHeight
            dLabelConfig.nRow = freshSetting.nRow
            dLabelConfig.nColumn = freshSetting.nColumn
            dLabelConfig.topMargin = freshSetting.topMargin
            dLabelConfig.leftMargin = freshSetting.leftMargin
            dLabelConfig.labelW = freshSetting.labelW
            dLabelConfig.labelH = freshSetting.labelH
            dLabelConfig.labelR = freshSetting.labelR
            dLabelConfig.hPadding = freshSetting.hPadding
            dLabelConfig.vPadding = freshSetting.vPadding
            dLabelConfig.lblTopMargin = freshSetting.lblTopMargin
            dLabelConfig.lblLeftMargin = freshSetting.lblLeftMargin
            dLabelConfig.docOrientation = freshSetting.docOrientation
            dLabelConfig.labelBorder = freshSetting.labelBorder
            dLabelConfig.callnoLength = freshSetting.callnoLength

            tslType.Text = getMessage("ประเภท : {0}", dLabelConfig.docType)
            tslSize.Text = getMessage("ขนาด : {0} x {1} ซม.", dLabelConfig.docWidth, dLabelConfig.docHeight)
            ' Order matters: rebuild the grid for the new layout, resize lblImg to the new label
            ' size, then restore values so they render at that size.
            Call backupExistValue()
            Call setPageSize()
            Call setlblImgStyle()
            Call restoreExistValue()
        End If
    End Sub
#End Region

#Region "Print Preview"
    ''' <summary>
    ''' Prints to the label printer named in local settings. If that printer is invalid, a warning
    ''' is shown and a fresh PrintDocument with default settings is used.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        printDoc = New PrintDocument
        printDoc.DefaultPageSettings.PrinterSettings.PrinterName = BelsaVik.LocalSettings.Default.Printer_Label
        If Not printDoc.PrinterSettings.IsValid Then
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อเครื่องพิมพ์ ""{0}"" ได้", BelsaVik.LocalSettings.Default.Printer_General), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            printDoc = New PrintDocument
        End If
        printDoc.DocumentName = "NORVILOR AutoLib Label"

        printDoc.OriginAtMargins = False
        ' Print raises QueryPageSettings, then PrintPage once, with no further pages requested,
        ' and then EndPrint.
        printDoc.Print()

    End Sub

    ''' <summary>
    ''' เริ่มการพิมพ์เอกสารแต่ละเอกสาร ซึ่งเป็นหน้ากระดาษเดียว โดยมี margin เท่าหน่วยพิมพ์สามารถทำได้
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub printDoc_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles printDoc.PrintPage
        ' lblImg's client size in pixels is converted to millimetres at 100 pixels per inch, to
        ' match the page unit set next.
        Dim labelSize As New RectangleF(0, 0, lblImg.ClientRectangle.Width * 25.4 / 100.0, lblImg.ClientRectangle.Height * 25.4 / 100.0)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        ' PrintableArea is given in hundredths of an inch. Converting to tenths of a millimetre
        ' and dividing by 10 gives the printer's hard margins in millimetres.
        Dim rowIdx As Integer = 0, colIdx As Integer = 0, x As Single = 0, y As Single = 0,
            leftMargin As Decimal = Printing.PrinterUnitConvert.Convert(printDoc.DefaultPageSettings.PrintableArea.Left, Printing.PrinterUnit.Display, Printing.PrinterUnit.TenthsOfAMillimeter) / 10,
            topMargin As Decimal = Printing.PrinterUnitConvert.Convert(printDoc.DefaultPageSettings.PrintableArea.Top, Printing.PrinterUnit.Display, Printing.PrinterUnit.TenthsOfAMillimeter) / 10
        If dLabelConfig.leftMargin <= CSng(leftMargin) Then
            dLabelConfig.leftMargin = CSng(leftMargin)
        Else
            dLabelConfig.leftMargin -= CSng(leftMargin)
        End If
        If dLabelConfig.topMargin <= CSng(topMargin) Then
            dLabelConfig.topMargin = CSng(topMargin)
        Else
            dLabelConfig.topMargin -= CSng(topMargin)
        End If
        For Each lbl As Label In pnlLabel.Controls
            ' A new row starts on the first slot and after every nColumn slots. The first row sits
            ' at topMargin, and each later row is labelH + vPadding lower.
            If colIdx = 0 Or colIdx = dLabelConfig.nColumn Then
                colIdx = 0
                x = dLabelConfig.leftMargin
                If rowIdx = 0 Then
                    y = dLabelConfig.topMargin
                Else
                    y += dLabelConfig.labelH + dLabelConfig.vPadding
                End If
                rowIdx += 1
            End If

            ' Empty slots draw nothing but still take up their position.
            If lbl.Tag IsNot Nothing Then
                Dim labelDetail As LabelPart = CType(lbl.Tag, LabelPart),
                    font As New Font(lbl.Font.FontFamily, lbl.Font.Size, lbl.Font.Style),
                    printFormat As New StringFormat With {.FormatFlags = StringFormatFlags.LineLimit, .Trimming = StringTrimming.Word}
                ' Each slot prints with its own Font and TextAlign, not with lblImg's style.
                ' LineLimit and word trimming stop partial lines and cut words inside the box.
                Select Case lbl.TextAlign
                    Case ContentAlignment.TopLeft : printFormat.Alignment = StringAlignment.Near
                    Case ContentAlignment.TopCenter : printFormat.Alignment = StringAlignment.Center
                    Case ContentAlignment.TopRight : printFormat.Alignment = StringAlignment.Far
                End Select
                ' The text box is inset 1 mm on each side of the label. Mono loses or misplaces
                ' text laid out in a rectangle on a printer page, so the text is drawn on an
                ' image the size of lblImg (pixels) that goes on the label in its place.
                Dim textImage As New Bitmap(lblImg.ClientRectangle.Width, lblImg.ClientRectangle.Height)
                Using g As Graphics = Graphics.FromImage(textImage)
                    g.DrawString(labelDetail.CallNumber, font, Brushes.Black, New RectangleF(100 / 25.4F, 100 / 25.4F, textImage.Width - 200 / 25.4F, textImage.Height - 200 / 25.4F), printFormat)
                End Using
                ' The text image is stretched into the label's millimetre rectangle at the current
                ' slot position.
                e.Graphics.DrawImage(textImage, New RectangleF(x, y, labelSize.Width, labelSize.Height))
                ' labelBorder adds a dashed gray outline 0.2 mm wide around each filled label.
                If dLabelConfig.labelBorder Then
                    Dim p As New Pen(Color.Gray, 0.2)
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    e.Graphics.DrawRectangle(p, x, y, labelSize.Width, labelSize.Height)
                End If
                labelDetail = Nothing
            End If

            ' Advances one column: label width plus horizontal padding, in millimetres.
            x += dLabelConfig.labelW + dLabelConfig.hPadding
            colIdx += 1
        Next

    End Sub

    ''' <summary>
    ''' ตั้งค่ากระดาษ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub printDoc_QueryPageSettings(sender As Object, e As Printing.QueryPageSettingsEventArgs) Handles printDoc.QueryPageSettings
        ' Page margins are set to zero; slot positions come from the configured margins instead.
        e.PageSettings.Margins = New Printing.Margins(0, 0, 0, 0) ' ไม่ใส่ margin แต่ใส่ offset ค่าแทน
        If dLabelConfig.docOrientation = "landscape" Then
            e.PageSettings.Landscape = True
        Else
            e.PageSettings.Landscape = False
        End If
    End Sub


    ''' <summary>
    ''' After printing, one history row is added per filled slot. These rows are what the reprint
    ''' prompt in addLabel and reloadPrintAgain look for.
    ''' </summary>
    Private Sub printDoc_EndPrint(sender As Object, e As Printing.PrintEventArgs) Handles printDoc.EndPrint
        For Each lbl As Control In pnlLabel.Controls
            If lbl.Tag IsNot Nothing Then
                Dim itemDetailBackup As LabelPart = CType(lbl.Tag, LabelPart)
                insertPrintItem(itemDetailBackup.ItemID, itemDetailBackup.CallNumber)
            End If
        Next
    End Sub
#End Region

#Region "File"

    ''' <summary>
    ''' Saves the list's barcodes, one per line in UTF-8. An empty list does nothing.
    ''' </summary>
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        If dtCallno.Rows.Count = 0 Then Exit Sub
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fs As New FileStream(SaveFileDialog1.FileName, FileMode.Create, FileAccess.Write, FileShare.Read),
                sw As New StreamWriter(fs, System.Text.Encoding.UTF8)
            For Each r As DataRow In dtCallno.Rows
                sw.WriteLine(r("Barcode").ToString)
            Next
            sw.Close()
            fs.Close()
            MessageBox.Show("บันทึกเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the list with the barcodes read from a file, after the user confirms when the list
    ''' is not empty.
    ''' </summary>
    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles tsbOpen.Click
        If dtCallno.Rows.Count > 0 Then
            If MessageBox.Show("คุณต้องการแทนที่ปัจจุบันหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read, FileShare.Read),
                sr As New StreamReader(fs, System.Text.Encoding.Default)
            dtCallno.Clear()
            ' Reads line by line, looking up each barcode through addLabelFromFile.
            While sr.Peek > 0
                Call addLabelFromFile(sr.ReadLine)
            End While
            sr.Close()
            fs.Close()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The grid is built once the form is shown, when Panel1 has its displayed size for the
    ''' centring in setPageSize.
    ''' </summary>
    Private Sub FrmPrintCallno_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        setPageSize()
    End Sub

#Region "ToolClass"
    ''' <summary>
    ''' สร้าง GraphicsPath สำหรับมุมสี่เหลี่ยม
    ''' </summary>
    ''' <remarks></remarks>
    Private Class RoundRectPath
        ''' <summary>
        ''' Called with the integer Rectangle from setPageSize, which widens to RectangleF.
        ''' </summary>
        Public Shared Function GetRoundRectPath(ByVal rect As RectangleF, ByVal radius As Single) As System.Drawing.Drawing2D.GraphicsPath
            Return GetRoundRectPath(rect.X, rect.Y, rect.Width, rect.Height, radius)
        End Function

        ''' <summary>
        ''' Traces a closed outline clockwise from the top edge, with a quarter arc of diameter 2 ×
        ''' radius at each corner. GraphicsPath joins each line to the next arc.
        ''' </summary>
        Public Shared Function GetRoundRectPath(ByVal X As Single, ByVal Y As Single, ByVal width As Single, ByVal height As Single, ByVal radius As Single) As System.Drawing.Drawing2D.GraphicsPath
            Dim _Path As New System.Drawing.Drawing2D.GraphicsPath
            _Path.AddLine(X + radius, Y, X + width - (radius * 2), Y)
            _Path.AddArc(X + width - (radius * 2), Y, radius * 2, radius * 2, 270, 90)
            _Path.AddLine(X + width, Y + radius, X + width, Y + height - (radius * 2))
            _Path.AddArc(X + width - (radius * 2), Y + height - (radius * 2), radius * 2, radius * 2, 0, 90)
            _Path.AddLine(X + width - (radius * 2), Y + height, X + radius, Y + height)
            _Path.AddArc(X, Y + height - (radius * 2), radius * 2, radius * 2, 90, 90)
            _Path.AddLine(X, Y + height - (radius * 2), X, Y + radius)
            _Path.AddArc(X, Y, radius * 2, radius * 2, 180, 90)
            _Path.CloseFigure()
            Return _Path
        End Function

    End Class
#End Region

    ''' <summary>
    ''' The value carried in a slot's Tag and in grid drag data. CallNumber is the multi-line text
    ''' that is printed; ItemID is written to history.
    ''' </summary>
    Private Class LabelPart
        Public Property CallNumber As String
        Public Property ItemID As String
    End Class

End Class
