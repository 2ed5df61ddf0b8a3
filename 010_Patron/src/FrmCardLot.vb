' Lets staff pick library patrons, either from a barcode range or from a text file of barcodes,
' and then preview, print or page through their member cards. Both loading paths fill the
' dgvPatron grid and start the BwCheckImgPath worker, which marks each row according to whether
' its photo can be read from the FTP picture folder. Each card is built the same way, in
' loadMember and in the loop of showCardLots. The patron's template is chosen, the member row is
' queried, the stored layout is loaded into a cardPanel, and one row is written into a "Card"
' DataTable that feeds CardTemplate.rdlc as DataSet1. loadFtpPath must run first, because the
' photo downloads and URL checks read PtMod.picPath, picUser and picPass. Paging state lives in
' pageNo, pageRow, pageCount, rowCount and patronList, and only tscviewlot_Click and showCardLots
' set it.
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.Reporting.WinForms
Imports BelsaVik

Public Class FrmCardLot
    ''' <summary>
    ''' Used in every error message this form builds, which has the pattern
    ''' "08.{Formid}.{step}.{sub}", where step is the method's stepNo and sub is the failure point
    ''' inside it.
    ''' </summary>
    Const Formid As Integer = 26

    ''' <summary>
    ''' Scratch SQL text shared by several methods; each one overwrites it before it runs a query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Cards per page, parsed from the selected cboRowPerPage item on each call to showCardLots.
    ''' </summary>
    Dim pageRow As Integer
    ''' <summary>
    ''' Number of pages, the ceiling of rowCount divided by pageRow; btnLastPage jumps to pageCount
    ''' - 1.
    ''' </summary>
    Dim pageCount As Integer
    ''' <summary>
    ''' Number of checked patrons captured by tscviewlot_Click, which is the total the pager works
    ''' through.
    ''' </summary>
    Dim rowCount As Integer
    ''' <summary>
    ''' Zero-based page currently shown; the page box shows pageNo + 1.
    ''' </summary>
    Dim pageNo As Integer
    ''' <summary>
    ''' Checked patron ids for the card-lot pager. tsbView_Click and tsbPrintCard_Click declare
    ''' local lists of the same name, so only tscviewlot_Click assigns this field.
    ''' </summary>
    Dim patronList As List(Of String)

    ''' <summary>
    ''' Holds the printing helper created fresh for each card in printcard.
    ''' </summary>
    Public myPRT As Reporting
    ''' <summary>
    ''' The picture server settings are loaded before the page-size box is set. Setting
    ''' SelectedIndex raises SelectedIndexChanged, and showCardLots then only clears the panel and
    ''' returns, because patronList is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        loadFtpPath()
        cboRowPerPage.SelectedIndex = 1
    End Sub

    Private Sub FrmCardLot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Refreshes the viewer with no data source, so it starts out empty.
        Me.ReportViewer1.RefreshReport()

    End Sub

#Region "Patron Selection"

    ''' <summary>
    ''' Checks the inputs for the chosen mode, then calls the displayPatroncode overload for that
    ''' mode: a start and end barcode for the range mode, or the file path for the import mode.
    ''' </summary>
    Private Sub btnLoadPatroncode_Click(sender As Object, e As EventArgs) Handles btnLoadPatroncode.Click
        If rbtPatronCode.Checked = True Then
            If txtstart.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิกเริ่มต้น"))
                txtstart.Focus()
                Exit Sub
            End If
            If txtend.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิกสิ้นสุด"))
                txtend.Focus()
                Exit Sub
            End If
            displayPatroncode(txtstart.Text.Trim, txtend.Text.Trim)
        Else
            If txtpatronfile.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดเลือกไฟล์ที่ต้องการ"))
                pbload.Focus()
                Exit Sub
            End If
            displayPatroncode(txtpatronfile.Text)


        End If
    End Sub

    ''' <summary>
    ''' Switches between the file-import inputs and the range inputs, clearing the text of whichever
    ''' inputs become disabled so a stale value cannot be used later. The load button stays enabled
    ''' in both modes.
    ''' </summary>
    Private Sub rbtImport_CheckedChanged(sender As Object, e As EventArgs) Handles rbtImport.CheckedChanged
        If rbtImport.Checked = True Then
            txtpatronfile.Enabled = True
            pbload.Enabled = True
            txtstart.Enabled = False
            txtend.Enabled = False
            txtstart.Text = ""
            txtend.Text = ""
            btnLoadPatroncode.Enabled = True
            pbload.Enabled = True
        Else
            txtpatronfile.Enabled = False
            txtpatronfile.Text = ""
            pbload.Enabled = False
            txtstart.Enabled = True
            txtend.Enabled = True
            btnLoadPatroncode.Enabled = True
            pbload.Enabled = False

        End If
    End Sub

    Private Sub lblexample_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblexample.LinkClicked
        ' The sample import file sits in a patron folder under the application directory and is
        ' opened with the shell's default program for .txt files.
        Dim filename As String = My.Application.Info.DirectoryPath & "\patron\impcardex.txt"
        If File.Exists(filename) Then
            System.Diagnostics.Process.Start(filename)
        Else
            MessageBox.Show(getMessage("ไม่พบไฟล์ตัวอย่าง"))
        End If
    End Sub
    ''' <summary>
    ''' Previews exactly one card. Zero checked rows or more than one checked row only show a
    ''' message.
    ''' </summary>
    Private Sub tsbView_Click(sender As Object, e As EventArgs) Handles tsbView.Click
        Dim patronList As New List(Of String)
        ' EndEdit commits a checkbox that is still being edited, so the cell the user just clicked
        ' is counted.
        dgvPatron.EndEdit()
        For Each dr As DataGridViewRow In dgvPatron.Rows
            ' The cell value is converted to Boolean, so an unset cell counts as unchecked.
            If dr.Cells("colcheck").Value Then
                patronList.Add(dr.Cells("colpatronid").Value.ToString)
            End If
        Next
        dgvPatron.Update()
        Select Case patronList.Count
            Case 0
                MessageBox.Show(getMessage("โปรดเลือกสมาชิกที่ต้องการแสดงตัวอย่างบัตร"))
                Exit Sub
            Case 1
                DisplayCard(patronList(0))
            Case Else
                MessageBox.Show(getMessage("โปรดเลือกแสดงครั้งละ 1 รายการ"))
        End Select
    End Sub
    ''' <summary>
    ''' Prints every checked patron, one card at a time, through PrintCardLot.
    ''' </summary>
    Private Sub tsbPrintCard_Click(sender As Object, e As EventArgs) Handles tsbPrintCard.Click
        Dim patronList As New List(Of String)
        dgvPatron.EndEdit()
        For Each dr As DataGridViewRow In dgvPatron.Rows
            If dr.Cells("colcheck").Value Then
                patronList.Add(dr.Cells("colpatronid").Value.ToString)
            End If
        Next
        Select Case patronList.Count
            Case 0
                MessageBox.Show(getMessage("โปรดเลือกสมาชิกที่ต้องการพิมพ์บัตร"))
                Exit Sub
            Case Else
                PrintCardLot(patronList)
        End Select

    End Sub

    ''' <summary>
    ''' Clicks on headers (index -1) are ignored. A click in the colremove column deletes that row,
    ''' and the total is recounted after any cell click.
    ''' </summary>
    Private Sub dgvPatron_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatron.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim patronID As String = dgvPatron.CurrentRow.Cells("colpatronid").Value.ToString()
        Dim colName As String = dgvPatron.Columns(e.ColumnIndex).Name
        If colName = dgvPatron.Columns("colremove").Name Then
            dgvPatron.Rows.RemoveAt(e.RowIndex)
        End If
        lbltotal.Text = dgvPatron.Rows.Count.ToString("#,##0")
    End Sub
    ''' <summary>
    ''' Copies the select-all state into every row's colcheck cell.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        For Each dr As DataGridViewRow In dgvPatron.Rows
            dr.Cells("colcheck").Value = chkAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Enter in the end box runs the same empty-field checks as the load button and then clicks it,
    ''' so the range loads without using the mouse.
    ''' </summary>
    Private Sub txtend_KeyDown(sender As Object, e As KeyEventArgs) Handles txtend.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtstart.Text.Trim = "" Then
                    MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิกเริ่มต้น"))
                    txtstart.Select()
                    Exit Sub
                End If
                If txtend.Text.Trim = "" Then
                    MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิกสิ้นสุด"))
                    txtend.Select()
                    Exit Sub
                End If
                btnLoadPatroncode.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. Grid rows and paths are first copied through Invoke,
    ''' because the grid may only be touched on the UI thread. Each path is then checked over the
    ''' network off the UI thread, and its icon is written back through Invoke.
    ''' </summary>
    Private Sub BwCheckImgPath_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BwCheckImgPath.DoWork
        Dim errImg As Image = Nothing
        Dim OkImg As Image = Nothing

        Dim rows As New List(Of DataGridViewRow)
        Dim paths As New List(Of String)
        Me.Invoke(New MethodInvoker(Sub()
                                        For Each r As DataGridViewRow In dgvPatron.Rows
                                            rows.Add(r)
                                            paths.Add(r.Cells("colpicpath").Value.ToString)
                                        Next
                                    End Sub))
        For i As Integer = 0 To rows.Count - 1
            Dim dr As DataGridViewRow = rows(i)
            errImg = Nothing
            OkImg = Nothing
            Dim picPath As String = paths(i)
            ' "default.jpg" gets the Block16 icon with no network check. Any other path gets
            ' Complete16 only if UrlExists can download and decode it.
            If LCase(picPath) = "default.jpg" Then
                errImg = My.Resources.Block16
            Else
                If CheckPicPath(picPath) = True Then
                    errImg = My.Resources.Complete16
                Else
                    errImg = My.Resources.Block16
                End If
            End If
            Dim rowImg As Image = errImg
            Me.Invoke(New MethodInvoker(Sub()
                                            ' The row may have been removed or the grid reloaded
                                            ' while the check ran; a row no longer owned by
                                            ' dgvPatron is skipped.
                                            If dr.DataGridView Is dgvPatron Then dr.Cells("colimage").Value = rowImg
                                        End Sub))
        Next
    End Sub


    ''' <summary>
    ''' Sets tooltip text for the photo-status and remove columns; other cells keep their
    ''' formatting.
    ''' </summary>
    Private Sub dgvPatron_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvPatron.CellFormatting
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim colName As String = dgvPatron.Columns(e.ColumnIndex).Name
        If colName = dgvPatron.Columns("colimage").Name Then
            dgvPatron.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = getMessage("รูปสมาชิก")
        ElseIf colName = dgvPatron.Columns("colremove").Name Then
            dgvPatron.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = getMessage("ลบออกจากรายการ")
        End If
    End Sub

#End Region

#Region "Card Lot"

    ''' <summary>
    ''' Collects the checked patron ids into the field patronList, resets the pager to the first
    ''' page and renders it.
    ''' </summary>
    Private Sub tscviewlot_Click(sender As Object, e As EventArgs) Handles tscviewlot.Click
        patronList = New List(Of String)
        dgvPatron.EndEdit()
        For Each dr As DataGridViewRow In dgvPatron.Rows
            If dr.Cells("colcheck").Value Then
                patronList.Add(dr.Cells("colpatronid").Value.ToString)
            End If
        Next
        dgvPatron.Update()

        rowCount = patronList.Count
        ' Changing the index can raise SelectedIndexChanged, which renders page 0 on its own
        ' before the explicit call below.
        cboRowPerPage.SelectedIndex = 0
        pageNo = 0
        showCardLots(pageNo)
    End Sub

    ''' <summary>
    ''' Renders one page of cards as JPEG pictures in FlowLayoutPanel1, then enables the pager
    ''' controls to fit that page.
    ''' </summary>
    Private Sub showCardLots(ByVal page As Integer)
        Dim pageindex As Integer
        pageNo = page
        pageRow = CInt(cboRowPerPage.SelectedItem)
        ' Example: 25 patrons at 10 per page gives Math.Ceiling(2.5) = 3 pages.
        pageCount = CInt(Math.Ceiling(rowCount / pageRow))
        ClearCardPanel()
        ' Reached from the constructor and from the page-size box before any lot has been
        ' selected. In that case the panel is cleared and nothing is rendered.
        If IsNothing(patronList) Then
            Exit Sub
        End If
        If patronList.Count = 0 Then
            Exit Sub
        End If
        ' Last index on this page, capped at the list end. With 25 patrons, 10 per page and pageNo
        ' 2, 10 * 3 - 1 = 29 is not below 25, so pageindex becomes 24 and the loop covers indexes
        ' 20 to 24.
        If pageRow * (pageNo + 1) - 1 < rowCount Then
            pageindex = pageRow * (pageNo + 1) - 1
        Else
            pageindex = rowCount - 1
        End If


        ' The stored margin is divided by 2.54 and multiplied by 100 to get hundredths of an inch,
        ' the unit of Printing.Margins. For example, 1.0 becomes 39.37 and CInt gives 39. Left and
        ' top are raised to the printer's hard margin when they would fall inside it.
        Dim Left_Margin As Double = CInt(cardPageSetting.Default.MarginsLeft / 2.54 * 100)   ' holds the left margin setting
        If (Left_Margin < PrintDoc.DefaultPageSettings.HardMarginX) Then
            Left_Margin = PrintDoc.DefaultPageSettings.HardMarginX
        End If
        Dim Right_Margin As Double = CInt(cardPageSetting.Default.MarginsRight / 2.54 * 100)  ' holds the right margin setting
        Dim Top_Margin As Double = CInt(cardPageSetting.Default.MarginsTop / 2.54 * 100)   'holds the top margin setting
        If (Top_Margin < PrintDoc.DefaultPageSettings.HardMarginY) Then
            Top_Margin = PrintDoc.DefaultPageSettings.HardMarginY
        End If
        Dim Bottom_Margin As Double = CInt(cardPageSetting.Default.MarginsBottom / 2.54 * 100)   'holds the bottom margin setting
        PrintDoc.DefaultPageSettings.Margins = New Drawing.Printing.Margins(CInt(Left_Margin), CInt(Right_Margin), CInt(Top_Margin), CInt(Bottom_Margin))
        PrintDoc.DefaultPageSettings.Landscape = cardPageSetting.Default.Landscape
        Me.ReportViewer1.SetPageSettings(PrintDoc.DefaultPageSettings)
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.ZoomMode = ZoomMode.Percent
        Me.ReportViewer1.ZoomPercent = 50
        ' The wait cursor stays on until the page is done. The setReportLayout failure path also
        ' resets it before it returns.
        Me.Cursor = Cursors.WaitCursor

        Dim photoPadding As New Padding(0)
        Dim myPanel As New cardPanel
        Dim myDT As DataTable
        myDT = New DataTable("Card")
        myDT.Columns.Add("Photo", GetType(Byte()))
        myDT.Columns.Add("Barcode", GetType(Byte()))
        myDT.Columns.Add("MemberName", GetType(String))
        myDT.Columns.Add("MemberID", GetType(String))
        myDT.Columns.Add("Text1", GetType(String))
        myDT.Columns.Add("Text2", GetType(String))
        myDT.Columns.Add("Text3", GetType(String))
        myDT.Columns.Add("Text4", GetType(String))
        myDT.Columns.Add("Text5", GetType(String))
        myDT.Columns.Add("Text6", GetType(String))
        myDT.Columns.Add("expiredate", GetType(String))
        myDT.Columns.Add("Background", GetType(Byte()))
        ' Each pass builds and renders one card. A query, template or layout failure shows a
        ' message and skips only that patron.
        For startindex = pageRow * pageNo To pageindex
            Dim patronid As String = patronList(startindex)

            Dim defaulTemplate As Boolean = False
            ' An empty result means the patron's type has no template of its own. The card query
            ' below then joins to the template row whose cardtypeid is null.
            strSQL = "select * from lib_ptcardtemplate where cardtypeid = ( select pttypeid from lib_ptuser where userid = :userid)"
            Dim db1 As New Database.DbExecute
            Dim dt As DataTable = db1.GetRows(strSQL, New Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100))


            If dt.Rows.Count > 0 Then
                defaulTemplate = False
            Else
                defaulTemplate = True
            End If

            '2. Get Card Data (Get expiredate to show)
            strSQL = "select a.memberid, decode(a.fnamethai, '', b.prefixabbnameeng, b.prefixabbnamethai) prefix, "
            ' expiredate is read as a yyyyMMdd string and reordered with SUBSTR into dd/MM/yyyy. A
            ' null date gives the fixed text 'No Expiry Date'.
            strSQL &= " case when c.expiredate is null then 'No Expiry Date' else "
            strSQL &= " SUBSTR(c.expiredate,7,2)   ||'/'   || SUBSTR(c.expiredate,5,2)  ||'/'  ||SUBSTR(c.expiredate,1,4) end as  expiredate , "
            strSQL &= " nvl(a.fnamethai, a.fnameeng) fname, nvl(a.lnamethai, a.lnameeng) lname, a.picpath, c.barcode, d.template "
            strSQL &= " from lib_ptmember a, lib_ptuser c, lib_prefix b, lib_ptcardtemplate d "
            strSQL &= " where a.memberid=c.memberid and a.prefixid=b.prefixid  "
            ' Picks the type-specific template or the null-cardtypeid template. The cross join to
            ' lib_ptcardtemplate depends on exactly this one filter.
            If defaulTemplate = False Then
                strSQL &= " and c.pttypeid=d.cardtypeid  "
            Else
                strSQL &= " and d.cardtypeid is null  "
            End If
            strSQL &= " and c.userid = :userid "
            Dim dbc As New Database.DbExecute
            Dim carddt As DataTable = dbc.GetRows(strSQL, New Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100))
            Dim carderror As String = dbc.GetError
            If carderror <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, 0, "1") & vbNewLine & carderror, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                carddt = Nothing
                Continue For
            End If
            If carddt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, 0, "2") & vbNewLine & getMessage("ไม่พบข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                carddt = Nothing
                Continue For
            End If

            Dim pDetail As New cardPanel
            Try
                ' Loads the saved layout into a new cardPanel. The code below then reads its named
                ' controls (expiredate, รูปถ่าย, ข้อความ1 to ข้อความ6, แถบบาร์โค๊ด) for text and
                ' sizes.
                LayoutSerializer.LoadLayout(pDetail, carddt.Rows(0)("template").ToString, LayoutSerializer.LoadMode.Data)
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, 0, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                carddt = Nothing
                Continue For
            End Try

            ' A new one-row table per patron, because each card is rendered as its own report
            ' image.
            myDT = New DataTable("Card")
            myDT.Columns.Add("Photo", GetType(Byte()))
            myDT.Columns.Add("Barcode", GetType(Byte()))
            myDT.Columns.Add("MemberName", GetType(String))
            myDT.Columns.Add("MemberID", GetType(String))
            myDT.Columns.Add("Text1", GetType(String))
            myDT.Columns.Add("Text2", GetType(String))
            myDT.Columns.Add("Text3", GetType(String))
            myDT.Columns.Add("Text4", GetType(String))
            myDT.Columns.Add("Text5", GetType(String))
            myDT.Columns.Add("Text6", GetType(String))
            myDT.Columns.Add("expiredate", GetType(String))
            myDT.Columns.Add("Background", GetType(Byte()))
            Dim drCard As DataRow = myDT.NewRow()
            drCard("MemberName") = carddt.Rows(0)("prefix").ToString() & carddt.Rows(0)("fname").ToString() & " " & carddt.Rows(0)("lname").ToString()
            drCard("MemberID") = carddt.Rows(0)("barcode").ToString()
            ' The label text stored in the template comes first, then the formatted date from the
            ' query.
            drCard("expiredate") = pDetail.Controls("expiredate").Text & " " & carddt.Rows(0)("expiredate").ToString()

            ' The built-in user image is used when picpath is empty or has no dot, and after a
            ' failed FTP download.
            Dim pImage As Image = My.Resources.User   'Default image
            If carddt.Rows(0)("picpath").ToString <> "" AndAlso carddt.Rows(0)("picpath").ToString.IndexOf(".") > -1 Then
                Dim request As System.Net.WebClient = New System.Net.WebClient()
                request.Credentials = New System.Net.NetworkCredential(PtMod.picUser, PtMod.picPass)
                Try
                    ' The photo file name is appended to the configured FTP folder with a slash. A
                    ' download or decode error keeps the default image and shows the exception
                    ' text.
                    Dim response As Stream = New MemoryStream(request.DownloadData(PtMod.picPath & "/" & carddt.Rows(0)("picpath").ToString))
                    pImage = Image.FromStream(response)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
                request.Dispose()
            End If
            drCard("Photo") = StringConverter.getByteFromImage(pImage)
            ' Works out how far the photo is inset so it is centred in the รูปถ่าย box when scaled
            ' to fit. With a 100x120 box and a 200x300 image, ratioX is 2 and ratioY is 2.5. The
            ' image is height-bound, so its scaled width is 80, pr is 20, and the left padding is
            ' 10.
            Dim ratioX As Double = CDbl(pImage.Width / pDetail.Controls("รูปถ่าย").Size.Width)
            Dim ratioY As Double = CDbl(pImage.Height / pDetail.Controls("รูปถ่าย").Size.Height)
            Dim pr As Double
            Dim pb As Double
            If ratioX < ratioY Then
                pr = pDetail.Controls("รูปถ่าย").Size.Width - pImage.Width / ratioY
                photoPadding = New Padding(CInt(pr / 2), 0, 0, 0)
            Else
                pb = pDetail.Controls("รูปถ่าย").Size.Height - pImage.Height / ratioX
                photoPadding = New Padding(0, CInt(pb / 2), 0, 0)
            End If

            drCard("Text1") = pDetail.Controls("ข้อความ1").Text
            drCard("Text2") = pDetail.Controls("ข้อความ2").Text
            drCard("Text3") = pDetail.Controls("ข้อความ3").Text
            drCard("Text4") = pDetail.Controls("ข้อความ4").Text
            drCard("Text5") = pDetail.Controls("ข้อความ5").Text
            drCard("Text6") = pDetail.Controls("ข้อความ6").Text
            ' When the template has a background, it is redrawn onto a bitmap the size of the
            ' panel. It is drawn 10 pixels wider and taller than that bitmap, so the excess is
            ' clipped at the right and bottom edges.
            Dim bgimage As Image = pDetail.BackgroundImage
            If Not pDetail.BackgroundImage Is Nothing Then
                Dim bmap As Bitmap = New Bitmap(pDetail.BackgroundImage)
                Dim b As Bitmap = New Bitmap(pDetail.Width, pDetail.Height)
                Using g As Graphics = Graphics.FromImage(b) : g.DrawImage(bmap, 0, 0, b.Width + 10, b.Height + 10) : End Using
                bgimage = b
            End If
            drCard("Background") = StringConverter.getByteFromImage(bgimage)
            ' The barcode picture is generated at the size of the template's barcode control. If
            ' genBarcode returns Nothing, the converter receives Nothing.
            drCard("Barcode") = StringConverter.getByteFromImage(genBarcode(pDetail.Controls("แถบบาร์โค๊ด").Size, carddt.Rows(0)("barcode").ToString))
            myDT.Rows.Add(drCard)
            ' setReportLayout receives the loaded panel and PrintDoc, after the photo padding has
            ' been set. If it throws, myDT is set to Nothing, which ends the whole page below.
            Dim cLayout As New CardLayout
            Try
                cLayout.PhotoPadding = photoPadding
                cLayout.setReportLayout(pDetail, PrintDoc)
            Catch ex As Exception
                myDT = Nothing
            End Try
            ' Unlike the earlier per-patron failures, this one stops the page: any cards already
            ' added stay in the panel and the pager controls are not updated.
            If IsNothing(myDT) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, 0, "4") & vbNewLine & "เกิดข้อผิดพลาดระหว่างการอ่านข้อมูล")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '4. Load Template
            Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\" & "CardTemplate.rdlc"
            ' The report is bound to this patron's one-row table under the dataset name DataSet1.
            Me.ReportViewer1.LocalReport.DataSources.Clear()
            Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", myDT))
            Me.ReportViewer1.LocalReport.Refresh()
            ' Each rendered card is shown in a fixed 255x145 box, and Zoom keeps its proportions.
            Dim pictureBox As New PictureBox
            pictureBox.Width = 255
            pictureBox.Height = 145
            pictureBox.SizeMode = PictureBoxSizeMode.Zoom
            Dim graph = pDetail.CreateGraphics
            ' The render page size in inches is the panel's pixel size divided by the screen DPI
            ' reported for the panel.
            Dim widthInches As Double = pDetail.Width / graph.DpiX
            Dim heightInches As Double = pDetail.Height / graph.DpiX

            Dim warnings As Warning() = Nothing
            Dim mimeType As String = String.Empty
            Dim encoding As String = String.Empty
            Dim extension As String = String.Empty
            Dim streams As String() = Nothing
            ' Asks the Image renderer for a JPEG with zero margins, so the output covers only the
            ' card area.
            Dim deviceInfo As String = _
                 "<DeviceInfo>" + _
                 "  <OutputFormat>JPEG</OutputFormat>" + _
                 "  <PageWidth>" & widthInches & "in</PageWidth>" + _
                 "  <PageHeight>" & heightInches & "in</PageHeight>" + _
                 "  <DpiX>" & graph.DpiX & "</DpiX>" + _
                 "  <DpiY>" & graph.DpiY & "</DpiY>" + _
                 "  <MarginTop>0in</MarginTop>" + _
                 "  <MarginLeft>0in</MarginLeft>" + _
                 "  <MarginRight>0in</MarginRight>" + _
                 "  <MarginBottom>0in</MarginBottom>" + _
                 "</DeviceInfo>"

            ' Render returns the encoded image bytes; mimeType, encoding, extension, streams and
            ' warnings are filled in as outputs.
            Dim byteViewer As Byte() = Me.ReportViewer1.LocalReport.Render("Image", deviceInfo, mimeType, encoding, extension, streams, warnings)

            Dim msViewer As New MemoryStream(byteViewer)
            pictureBox.Image = Image.FromStream(msViewer)
            ' The MemoryStream is kept in Tag because an Image made by Image.FromStream needs its
            ' stream open for as long as the image is used; ClearCardPanel disposes both.
            pictureBox.Tag = msViewer
            FlowLayoutPanel1.Controls.Add(pictureBox)
            graph.Dispose()
        Next
        ' Shows the page as "current/total". The page box can be edited only when there is more
        ' than one page.
        lblallpage.Text = "/" & pageCount
        If pageCount > 1 Then
            txtpage.Text = pageNo + 1
            txtpage.Enabled = True
        Else
            txtpage.Text = pageNo + 1
            txtpage.Enabled = False
        End If
        ' First and Previous are disabled on page 0.
        If pageNo = 0 Then
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False
        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If
        ' Next and Last stay enabled while cards remain beyond this page. With 25 rows at 10 per
        ' page, page 1 ends at 20, so they are enabled; page 2 ends at 30, so they are disabled.
        If (pageRow * (pageNo + 1)) < rowCount Then
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The controls are copied to a list first, because disposing a control removes it from
    ''' FlowLayoutPanel1.Controls while the loop would still be walking that collection.
    ''' </summary>
    Private Sub ClearCardPanel()
        For Each c As Control In FlowLayoutPanel1.Controls.Cast(Of Control)().ToList()
            Dim pb As PictureBox = TryCast(c, PictureBox)
            ' The image is captured before the PictureBox is disposed, so it can still be released
            ' afterwards.
            Dim img As Image = If(pb IsNot Nothing, pb.Image, Nothing)
            c.Dispose()
            If img IsNot Nothing Then img.Dispose()
            If TypeOf c.Tag Is IDisposable Then DirectCast(c.Tag, IDisposable).Dispose()
        Next
        FlowLayoutPanel1.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Any page-size change restarts at page 0, because the old page number may not exist at the
    ''' new size.
    ''' </summary>
    Private Sub cboRowPerPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        pageNo = 0
        showCardLots(pageNo)
    End Sub

    Private Sub btnFirstPage_Click(sender As Object, e As EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        showCardLots(pageNo)
    End Sub

    Private Sub btnPrv_Click(sender As Object, e As EventArgs) Handles btnPrv.Click
        ' btnPrv is disabled on page 0, so this only runs from page 1 or later.
        pageNo -= 1
        showCardLots(pageNo)
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' btnNext is enabled only while more rows remain, so this stays below pageCount.
        pageNo += 1
        showCardLots(pageNo)
    End Sub

    Private Sub btnLastPage_Click(sender As Object, e As EventArgs) Handles btnLastPage.Click
        pageNo = pageCount - 1
        showCardLots(pageNo)
    End Sub

#End Region

#Region "Subs and Functions"
    ''' <summary>
    ''' Builds the one-row "Card" table for a single user id, for both preview and printing. Each
    ''' failure shows a message with step 1 and returns Nothing, and callers skip that patron.
    ''' </summary>
    Private Function loadMember(patronid As String) As DataTable
        '0. Step Number
        Dim stepNo As Integer = 1

        Dim defaulTemplate As Boolean = False
        strSQL = "select * from lib_ptcardtemplate where cardtypeid = (select pttypeid from lib_ptuser where userid = :userid)"
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100))

        If dt.Rows.Count > 0 Then
            defaulTemplate = False
        Else
            defaulTemplate = True
        End If

        '2. Get Card Data (Get expiredate to show)
        strSQL = "select a.memberid, decode(a.fnamethai, '', b.prefixabbnameeng, b.prefixabbnamethai) prefix, "
        strSQL &= " case when c.expiredate is null then 'No Expiry Date' else "
        strSQL &= " SUBSTR(c.expiredate,7,2)   ||'/'   || SUBSTR(c.expiredate,5,2)  ||'/'  ||SUBSTR(c.expiredate,1,4) end as  expiredate , "
        strSQL &= " nvl(a.fnamethai, a.fnameeng) fname, nvl(a.lnamethai, a.lnameeng) lname, a.picpath, c.barcode, d.template "
        strSQL &= " from lib_ptmember a, lib_ptuser c, lib_prefix b, lib_ptcardtemplate d "
        strSQL &= " where a.memberid=c.memberid and a.prefixid=b.prefixid  "
        If defaulTemplate = False Then
            strSQL &= " and c.pttypeid=d.cardtypeid  "
        Else
            strSQL &= " and d.cardtypeid is null  "
        End If
        strSQL &= " and c.userid = :userid"
        db = New Database.DbExecute
        Dim dt2 As DataTable = db.GetRows(strSQL, New Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100))
        ' Checks the database error before the row count, so a failed query is reported as an
        ' error rather than as a missing member.
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End If
        If dt2.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "2") & vbNewLine & getMessage("ไม่พบข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End If

        Dim pDetail As New cardPanel
        Dim pPadding As New Padding(0)
        Try
            ' Loads the saved layout text from the chosen template row into pDetail; the code
            ' below reads its named controls.
            LayoutSerializer.LoadLayout(pDetail, dt2.Rows(0)("template").ToString, LayoutSerializer.LoadMode.Data)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try

        'card data
        Dim myDT As New DataTable("Card")
        myDT.Columns.Add("Photo", GetType(Byte()))
        myDT.Columns.Add("Barcode", GetType(Byte()))
        myDT.Columns.Add("MemberName", GetType(String))
        myDT.Columns.Add("MemberID", GetType(String))
        myDT.Columns.Add("Text1", GetType(String))
        myDT.Columns.Add("Text2", GetType(String))
        myDT.Columns.Add("Text3", GetType(String))
        myDT.Columns.Add("Text4", GetType(String))
        myDT.Columns.Add("Text5", GetType(String))
        myDT.Columns.Add("Text6", GetType(String))
        myDT.Columns.Add("expiredate", GetType(String))
        myDT.Columns.Add("Background", GetType(Byte()))
        Dim drCard As DataRow = myDT.NewRow()
        drCard("MemberName") = dt2.Rows(0)("prefix").ToString() & dt2.Rows(0)("fname").ToString() & " " & dt2.Rows(0)("lname").ToString()
        drCard("MemberID") = dt2.Rows(0)("barcode").ToString()
        drCard("expiredate") = pDetail.Controls("expiredate").Text & " " & dt2.Rows(0)("expiredate").ToString()


        ' The built-in user image is used when picpath is empty or has no dot, and after a failed
        ' FTP download.
        Dim pImage As Image = My.Resources.User   'Default image
        If dt2.Rows(0)("picpath").ToString <> "" AndAlso dt2.Rows(0)("picpath").ToString.IndexOf(".") > -1 Then
            Dim request As System.Net.WebClient = New System.Net.WebClient()
            request.Credentials = New System.Net.NetworkCredential(PtMod.picUser, PtMod.picPass)
            Try
                Dim response As Stream = New MemoryStream(request.DownloadData(PtMod.picPath & "/" & dt2.Rows(0)("picpath").ToString))
                pImage = Image.FromStream(response)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            request.Dispose()
        End If
        drCard("Photo") = StringConverter.getByteFromImage(pImage)

        ' Same fit-and-centre padding as in showCardLots: the side with the larger ratio decides
        ' the scale, and half the leftover space on the other side becomes left or top padding.
        Dim ratioX As Double = CDbl(pImage.Width / pDetail.Controls("รูปถ่าย").Size.Width)
        Dim ratioY As Double = CDbl(pImage.Height / pDetail.Controls("รูปถ่าย").Size.Height)
        Dim pr As Double
        Dim pb As Double
        If ratioX < ratioY Then
            pr = pDetail.Controls("รูปถ่าย").Size.Width - pImage.Width / ratioY
            pPadding = New Padding(CInt(pr / 2), 0, 0, 0)
        Else
            pb = pDetail.Controls("รูปถ่าย").Size.Height - pImage.Height / ratioX
            pPadding = New Padding(0, CInt(pb / 2), 0, 0)
        End If

        drCard("Text1") = pDetail.Controls("ข้อความ1").Text
        drCard("Text2") = pDetail.Controls("ข้อความ2").Text
        drCard("Text3") = pDetail.Controls("ข้อความ3").Text
        drCard("Text4") = pDetail.Controls("ข้อความ4").Text
        drCard("Text5") = pDetail.Controls("ข้อความ5").Text
        drCard("Text6") = pDetail.Controls("ข้อความ6").Text

        ' When the template has a background, it is redrawn at the panel's size, stretched 10
        ' pixels beyond each edge; otherwise the value passed on is Nothing.
        Dim bgimage As Image = pDetail.BackgroundImage
        If Not pDetail.BackgroundImage Is Nothing Then
            Dim bmap As Bitmap = New Bitmap(pDetail.BackgroundImage)
            Dim b As Bitmap = New Bitmap(pDetail.Width, pDetail.Height)
            Using g As Graphics = Graphics.FromImage(b) : g.DrawImage(bmap, 0, 0, b.Width + 10, b.Height + 10) : End Using
            bgimage = b
        End If
        drCard("Background") = StringConverter.getByteFromImage(bgimage)

        drCard("Barcode") = StringConverter.getByteFromImage(genBarcode(pDetail.Controls("แถบบาร์โค๊ด").Size, dt2.Rows(0)("barcode").ToString))
        myDT.Rows.Add(drCard)
        ' If setReportLayout throws, the member is reported with sub-code 4 and no table is
        ' returned.
        Dim cLayout As New CardLayout
        Try
            cLayout.PhotoPadding = pPadding
            cLayout.setReportLayout(pDetail, PrintDoc)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "4") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
        Return myDT
    End Function
    ''' <summary>
    ''' Loads the grid from a text file holding one barcode per line. Each line is matched exactly
    ''' against lib_ptuser.barcode, and lines with no match, including blank ones, are skipped
    ''' without a message.
    ''' </summary>
    Private Sub displayPatroncode(filename As String)
        Dim stepNo As Integer = 2
        If filename = "" Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim dt As DataTable
        Dim expdate As String
        Dim picPath As String
        Try
            ' The grid is cleared first, so a new file replaces the earlier list instead of adding
            ' to it.
            dgvPatron.Rows.Clear()
            dt = New DataTable
            Dim fReader As StreamReader
            fReader = New StreamReader(filename)
            Dim strVal As String = fReader.ReadToEnd()
            fReader.Close()
            Dim lines As New List(Of String)
            ' Lines are split on CR+LF, so each line is sent as the barcode with any other
            ' trailing characters still attached.
            lines = Split(strVal, vbNewLine).ToList
            Dim linesStr = String.Join(",", lines)
            strSQL = "select u.userid, u.barcode, u.expiredate, m.picpath from lib_ptuser u, lib_ptmember m "
            strSQL &= " where u.memberid = m.memberid and u.barcode = :val"
            Dim db As New Database.DbExecute
            For Each line As String In lines
                Dim p() As Database.SQLParam = {New Database.SQLParam(":val", line, OracleDbType.Varchar2, 100)}

                dt = db.GetRows(strSQL, New Database.SQLParam(":val", line, OracleDbType.Varchar2, 100))
                If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
                    Continue For
                End If
                picPath = dt.Rows(0)("picpath").ToString
                If dt.Rows(0)("expiredate").ToString = "" Then
                    expdate = ""
                Else
                    ' The stored expiry text is converted by Dates.DateTime.to_ShortDate and shown
                    ' as "dd MMM yyyy" in the current UI culture. An empty value leaves the column
                    ' blank.
                    expdate = CDate(Dates.DateTime.to_ShortDate(dt.Rows(0)("expiredate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                End If
                ' Adds the row unchecked with the barcode from the file. The user id added here is
                ' what the card queries later bind as :userid.
                dgvPatron.Rows.Add(False, line, expdate, dt.Rows(0)("userid").ToString, picPath, Nothing, Nothing)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
        lbltotal.Text = "Total " & dgvPatron.Rows.Count.ToString("#,##0") & " record(s)"
        ' Lets the grid repaint before the image check starts. The check runs only if the worker
        ' is not already busy, and the first row's card is previewed.
        Application.DoEvents()
        If BwCheckImgPath.IsBusy <> True Then BwCheckImgPath.RunWorkerAsync()
        If dgvPatron.RowCount > 0 Then
            DisplayCard(dgvPatron.Rows(0).Cells("colpatronid").Value.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Loads every user whose barcode falls between the two values. The comparison is done by the
    ''' database on the text, so "10" to "20" also matches "100".
    ''' </summary>
    Private Sub displayPatroncode(startid As String, endid As String)
        Dim stepNo As Integer = 3
        Dim dt As New DataTable
        dgvPatron.Rows.Clear()
        Dim picPath As String
        Dim expdate As String
        Try
            strSQL = "select u.userid, u.barcode,u.expiredate, m.picpath from lib_ptuser u, lib_ptmember m "
            strSQL &= " where u.memberid = m.memberid and u.barcode between :startval and :endval "
            Dim p() As Database.SQLParam = {New Database.SQLParam(":startval", startid, OracleDbType.Varchar2, 100),
                                            New Database.SQLParam(":endval", endid, OracleDbType.Varchar2, 100)}
            Dim db As New Database.DbExecute
            dt = db.GetRows(strSQL, p)
            ' A null result with an error shows the error and returns before the image check. A
            ' null result without an error goes on into the loop.
            If IsNothing(dt) Then
                If db.GetError <> "" Then
                    MessageBox.Show(db.GetError)
                    Exit Sub
                End If
            End If
            For Each dr As DataRow In dt.Rows
                picPath = dr("picpath").ToString
                If dr("expiredate").ToString = "" Then
                    expdate = ""
                Else
                    expdate = CDate(Dates.DateTime.to_ShortDate(dr("expiredate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                End If
                dgvPatron.Rows.Add(False, dr("barcode").ToString, expdate, dr("userid").ToString, picPath, Nothing, Nothing)
            Next
            lbltotal.Text = "Total " & dgvPatron.Rows.Count.ToString("#,##0") & " record(s)"
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If BwCheckImgPath.IsBusy <> True Then BwCheckImgPath.RunWorkerAsync()
        If dgvPatron.RowCount > 0 Then
            DisplayCard(dgvPatron.Rows(0).Cells("colpatronid").Value.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Joins the base picture folder and the file name with a slash and asks UrlExists whether it
    ''' can be read as an image.
    ''' </summary>
    Function CheckPicPath(checkpath As String) As Boolean
        Dim rst As Boolean = False
        Dim fullpath As String = PtMod.picPath & "/" & checkpath
        Dim u As Boolean = UrlExists(fullpath, checkpath)
        Return u
    End Function

    Private Sub loadFtpPath()
        Dim stepNo As Integer = 4
        Try
            strSQL = "select serveraddr, folderpath, picusername, picpassword"
            strSQL &= " from lib_picparameter where parameterid='2' "
            Dim db As New Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            If IsNothing(dt) Then
                Dim err As String = db.GetError
                If err <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.Close()
                End If
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "2") & vbNewLine & getMessage("ไม่พบข้อมูลสำหรับเก็บรูป"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If

            With dt.Rows(0)
                PtMod.picPath = "ftp://" & .Item("serveraddr").ToString
                If .Item("folderpath").ToString <> "" Then PtMod.picPath &= "/" & .Item("folderpath").ToString
                PtMod.picUser = .Item("picusername").ToString
                PtMod.picPass = .Item("picpassword").ToString
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if the URL can be fetched with the stored credentials and the body decodes
    ''' as an image. Any exception gives False after an error dialog.
    ''' </summary>
    Private Function UrlExists(url As String, imagename As String) As Boolean
        Dim stepNo As Integer = 5
        Dim webStream As Stream = Nothing
        Dim webRequest As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        webRequest.Credentials = New System.Net.NetworkCredential(PtMod.picUser, PtMod.picPass)
        Dim webResponse As System.Net.WebResponse = Nothing
        Try
            webResponse = webRequest.GetResponse()
            webStream = webResponse.GetResponseStream
            Dim pImage As Image = Image.FromStream(webStream)
            pImage.Dispose()
        Catch ex As Exception
            Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "1") & vbNewLine & ex.Message
            ' Called from the background worker, so the dialog is marshalled to the UI thread
            ' through Invoke.
            Me.Invoke(New MethodInvoker(Sub() MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)))
            Return False
        Finally
            ' The stream and the response are closed on both the success path and the failure
            ' path.
            If webStream IsNot Nothing Then webStream.Close()
            If webResponse IsNot Nothing Then webResponse.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Applies the stored margins and orientation to PrintDoc, then loads and prints each patron in
    ''' list order. A patron whose card cannot be built is skipped; an exception stops the rest of
    ''' the run.
    ''' </summary>
    Private Sub PrintCardLot(ByVal patronList As List(Of String))
        Try
            Dim Left_Margin As Double = CInt(cardPageSetting.Default.MarginsLeft / 2.54 * 100)   ' holds the left margin setting
            If (Left_Margin < PrintDoc.DefaultPageSettings.HardMarginX) Then
                Left_Margin = PrintDoc.DefaultPageSettings.HardMarginX
            End If
            Dim Right_Margin As Double = CInt(cardPageSetting.Default.MarginsRight / 2.54 * 100)  ' holds the right margin setting
            Dim Top_Margin As Double = CInt(cardPageSetting.Default.MarginsTop / 2.54 * 100)   'holds the top margin setting
            If (Top_Margin < PrintDoc.DefaultPageSettings.HardMarginY) Then
                Top_Margin = PrintDoc.DefaultPageSettings.HardMarginY
            End If
            Dim Bottom_Margin As Double = CInt(cardPageSetting.Default.MarginsBottom / 2.54 * 100)   'holds the bottom margin setting
            PrintDoc.DefaultPageSettings.Margins = New Drawing.Printing.Margins(CInt(Left_Margin), CInt(Right_Margin), CInt(Top_Margin), CInt(Bottom_Margin))
            PrintDoc.DefaultPageSettings.Landscape = cardPageSetting.Default.Landscape
            Me.Cursor = Cursors.WaitCursor
            For i = 0 To patronList.Count - 1
                Dim cardData As DataTable = loadMember(patronList(i))
                If cardData IsNot Nothing Then printcard(cardData)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Applies the same margin conversion as PrintCardLot, plus the viewer's page, layout and 50%
    ''' zoom settings, then previews one patron's card in ReportViewer1. An empty id only applies
    ''' the settings.
    ''' </summary>
    Private Sub DisplayCard(ByVal patronID As String)
        Try
            Dim Left_Margin As Double = CInt(cardPageSetting.Default.MarginsLeft / 2.54 * 100)   ' holds the left margin setting
            If (Left_Margin < PrintDoc.DefaultPageSettings.HardMarginX) Then
                Left_Margin = PrintDoc.DefaultPageSettings.HardMarginX
            End If
            Dim Right_Margin As Double = CInt(cardPageSetting.Default.MarginsRight / 2.54 * 100)  ' holds the right margin setting
            Dim Top_Margin As Double = CInt(cardPageSetting.Default.MarginsTop / 2.54 * 100)   'holds the top margin setting
            If (Top_Margin < PrintDoc.DefaultPageSettings.HardMarginY) Then
                Top_Margin = PrintDoc.DefaultPageSettings.HardMarginY
            End If
            Dim Bottom_Margin As Double = CInt(cardPageSetting.Default.MarginsBottom / 2.54 * 100)   'holds the bottom margin setting
            PrintDoc.DefaultPageSettings.Margins = New Drawing.Printing.Margins(CInt(Left_Margin), CInt(Right_Margin), CInt(Top_Margin), CInt(Bottom_Margin))
            PrintDoc.DefaultPageSettings.Landscape = cardPageSetting.Default.Landscape
            Me.ReportViewer1.SetPageSettings(PrintDoc.DefaultPageSettings)
            Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            Me.ReportViewer1.ZoomMode = ZoomMode.Percent
            Me.ReportViewer1.ZoomPercent = 50
            If patronID <> "" Then
                Me.Cursor = Cursors.WaitCursor
                Dim cardData As DataTable = loadMember(patronID)
                If cardData IsNot Nothing Then viewcard(cardData)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, 7, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only files ending in .txt are accepted, in any letter case, whichever filter the user picks.
    ''' Any other file clears the path and shows a message.
    ''' </summary>
    Private Sub pbload_Click(sender As Object, e As EventArgs) Handles pbload.Click
        Dim fullpath As String
        Dim ext As String
        Dim fExt As New List(Of String)
        fExt.AddRange(New String() {".txt"})
        With OpenFileDialog1
            .Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then
                fullpath = .FileName
                Dim fi As New FileInfo(fullpath)
                ext = fi.Extension.ToLower()
                If fExt.Contains(ext) = True Then
                    txtpatronfile.Text = fullpath
                Else
                    MessageBox.Show(getMessage("ไม่รองรับประเภทไฟล์ที่เลือก"))
                    txtpatronfile.Text = ""
                End If


            End If
        End With
    End Sub

    ''' <summary>
    ''' Every keypress in either barcode box switches the keyboard layout to the "E" choice.
    ''' </summary>
    Private Sub txtstart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtstart.KeyPress, txtend.KeyPress
        ChangeKeyBoard("E")
    End Sub

    ''' <summary>
    ''' Any argument other than "T", compared case-insensitively, selects the US layout.
    ''' </summary>
    Public Sub ChangeKeyBoard(PressKey As String)
        Dim KeyId As Integer
        Dim KeyStr As String
        If UCase(PressKey) = "T" Then
            KeyStr = "0000041e" 'Thai
            KeyId = LoadKeyboardLayout(KeyStr, KLF_ACTIVATE)
        Else
            KeyStr = "00000409" 'US
            KeyId = LoadKeyboardLayout(KeyStr, KLF_ACTIVATE)
        End If
    End Sub
    ''' <summary>
    ''' Shows the card in the form's viewer, using the same report file and dataset name that
    ''' showCardLots and printcard use.
    ''' </summary>
    Public Sub viewcard(ByVal dtcard As DataTable)
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\" & "CardTemplate.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dtcard))
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Prints without the on-screen viewer. A separate LocalReport is bound to the card table, and
    ''' a new Reporting instance exports it, has its page index reset to 0, prints and is disposed.
    ''' This happens once per card.
    ''' </summary>
    Public Sub printcard(ByVal dtcard As DataTable)
        Dim viewer As New LocalReport()
        viewer.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\" & "CardTemplate.rdlc"
        viewer.DataSources.Clear()
        viewer.DataSources.Add(New ReportDataSource("DataSet1", dtcard))
        viewer.Refresh()
        myPRT = New Reporting()
        myPRT.Export(viewer)
        myPRT.m_currentPageIndex = 0
        myPRT.Print()
        myPRT.Dispose()
    End Sub
    ''' <summary>
    ''' Encodes the code text as a barcode picture sized to the template control, with the number
    ''' shown in Tahoma 10. On failure it shows a message with step 8 and returns Nothing.
    ''' </summary>
    Private Function genBarcode(barcodeSize As Size, code As String) As Image
        Dim stepNo As Integer = 8
        Dim bCode As New BelsaVik.BarcodeDemo
        bCode.gBarcode = code
        bCode.bDisplayBarcode = True
        bCode.cDisplayCallNo = False
        bCode.nDisplayName = False
        bCode.bBarcodeHeight = barcodeSize.Height
        bCode.bBarcodeWidth = barcodeSize.Width
        bCode.bShowNumber = True
        bCode.bLabelFont = New Font("Tahoma", 10)
        Try
            Return bCode.DoEncode(True)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", Formid, stepNo, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

#End Region


End Class
