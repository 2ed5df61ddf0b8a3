' Builds a print preview of one patron's membership card in a report viewer. Each load reads a
' card layout template from the database into a card panel and copies the panel's texts, photo box
' size, background and barcode box into a one-row "Card" table. CardLayout then fits the report to
' the panel and printDoc, and the table is bound as DataSet1 of CardTemplate.rdlc. loadFtpPath
' must run before loadMember, because it sets the FTP base path and credentials that loadMember
' uses to download the photo. Margins are stored in cardPageSetting in centimetres and in printDoc
' in hundredths of an inch, and are converted on the way in and out.
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.Reporting.WinForms
Imports BelsaVik
Imports System.IO
Imports System.Net
Public Class FrmCardPreview
    Const formID As Integer = 18

    ''' <summary>
    ''' Shared by the query methods, each of which overwrites it before running its own SQL.
    ''' </summary>
    Dim strSQL As String = ""
    Dim userid As String = ""

    ''' <summary>
    ''' Opens the preview directly for the given userid, with the search group hidden.
    ''' </summary>
    Public Sub New(ByVal userid As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.userid = userid
        GroupBox1.Visible = False
        ' Converts the stored centimetres to printer units; for example, 1.0 cm gives 1 / 2.54 *
        ' 100 = 39.37, which CInt rounds to 39 hundredths of an inch.
        Dim left As Double = CInt(cardPageSetting.Default.MarginsLeft / 2.54 * 100) 'cm. to 1/100 inch
        ' Left and top are raised to the printer's hard margin, because space inside it cannot be
        ' printed; right and bottom are taken as stored.
        If left < printDoc.DefaultPageSettings.HardMarginX Then
            left = printDoc.DefaultPageSettings.HardMarginX
        End If
        Dim right As Double = CInt(cardPageSetting.Default.MarginsRight / 2.54 * 100)
        Dim top As Double = CInt(cardPageSetting.Default.MarginsTop / 2.54 * 100)
        If top < printDoc.DefaultPageSettings.HardMarginY Then
            top = printDoc.DefaultPageSettings.HardMarginY
        End If
        Dim bottom As Double = CInt(cardPageSetting.Default.MarginsBottom / 2.54 * 100)

        printDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(CInt(left), CInt(right), CInt(top), CInt(bottom))
        printDoc.DefaultPageSettings.Landscape = cardPageSetting.Default.Landscape
        ' The viewer takes its page size and margins from printDoc, so printDoc must be fully set
        ' before this call.
        ReportViewer1.SetPageSettings(printDoc.DefaultPageSettings)

        ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50
        ' With an empty userid nothing is loaded, and the viewer stays blank until a search is
        ' made.
        If userid <> "" Then
            Me.Cursor = Cursors.WaitCursor
            Call loadFtpPath()
            Call loadMember(Me.userid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Used when no patron is chosen: the same page setup is applied, then the default template is
    ''' shown with placeholder data.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim left As Double = CInt(cardPageSetting.Default.MarginsLeft / 2.54 * 100) 'cm. to 1/100 inch
        If left < printDoc.DefaultPageSettings.HardMarginX Then
            left = printDoc.DefaultPageSettings.HardMarginX
        End If
        Dim right As Double = CInt(cardPageSetting.Default.MarginsRight / 2.54 * 100)
        Dim top As Double = CInt(cardPageSetting.Default.MarginsTop / 2.54 * 100)
        If top < printDoc.DefaultPageSettings.HardMarginY Then
            top = printDoc.DefaultPageSettings.HardMarginY
        End If
        Dim bottom As Double = CInt(cardPageSetting.Default.MarginsBottom / 2.54 * 100)

        printDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(CInt(left), CInt(right), CInt(top), CInt(bottom))
        printDoc.DefaultPageSettings.Landscape = cardPageSetting.Default.Landscape
        ReportViewer1.SetPageSettings(printDoc.DefaultPageSettings)

        ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50
        Call loadDefault()
    End Sub

    ''' <summary>
    ''' Reads the picture server row (parameterid 2) and builds the FTP base path and credentials
    ''' that loadMember uses to fetch member photos.
    ''' </summary>
    Private Sub loadFtpPath()
        Try
            strSQL = "select serveraddr, folderpath, picusername, picpassword "
            strSQL &= "from lib_picparameter where parameterid='2' "
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            ' A Nothing result is treated as a failed query; the form is closed only when there is
            ' error text, otherwise the method just returns.
            If dt Is Nothing Then
                Dim err = db.GetError
                If err <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 1, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Close()
                End If
                Exit Sub

            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 1, "2") & vbNewLine & getMessage("ไม่พบข้อมูลสำหรับเก็บรูป"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If

            With dt.Rows(0)
                picPath = "ftp://" & .Item("serveraddr").ToString
                If .Item("folderpath").ToString <> "" Then
                    picPath &= "/" & .Item("folderpath").ToString
                End If
                picUser = .Item("picusername").ToString
                picPass = .Item("picpassword").ToString
            End With
        Catch ex As Exception
            ' Unlike the no-row case, an exception here leaves the form open.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 1, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one patron's data and card template, builds the single-row card table and renders it
    ''' in the viewer; every failure shows a coded message and leaves the previous report in place.
    ''' </summary>
    Private Sub loadMember(ByVal userid As String)
        Try
            Dim UseDefalut As Boolean = False

            ' Checks only whether the patron's type has its own template; the template itself is
            ' read by the second query.
            strSQL = "select * from lib_ptcardtemplate where cardtypeid = (select pttypeid from lib_ptuser where userid = :userid)"
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
            If dt.Rows.Count > 0 Then
                UseDefalut = False
            Else
                UseDefalut = True
            End If


            ' Joins member, user, prefix and template rows for the patron; only the first returned
            ' row is used below.
            strSQL = "select a.memberid, decode(a.fnamethai, '', b.prefixabbnameeng, b.prefixabbnamethai) prefix, "
            strSQL &= " case when c.expiredate is null then 'No Expiry Date' else "
            ' Reorders the stored expiry string by character position, so an 8-character YYYYMMDD
            ' value becomes DD/MM/YYYY.
            strSQL &= " SUBSTR(c.expiredate,7,2)   ||'/'   || SUBSTR(c.expiredate,5,2)  ||'/'  ||SUBSTR(c.expiredate,1,4) end as  expiredate , "
            strSQL &= " nvl(a.fnamethai, a.fnameeng) fname, nvl(a.lnamethai, a.lnameeng) lname, a.picpath, c.barcode, d.template "
            strSQL &= " from lib_ptmember a, lib_ptuser c, lib_prefix b, lib_ptcardtemplate d "
            strSQL &= " where a.memberid=c.memberid and a.prefixid=b.prefixid  "
            ' When the patron's type has no template, the join falls back to the template row
            ' whose cardtypeid is null.
            If Not UseDefalut Then
                strSQL &= " and c.pttypeid=d.cardtypeid  "
            Else
                strSQL &= " and d.cardtypeid is null  "
            End If
            strSQL &= " and c.userid = :userid"
            Dim dt1 As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
            Dim err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 2, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If dt1.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 2, "2") & vbNewLine & getMessage("ไม่พบข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Set Card Layout
            Dim crdPanel As New BelsaVik.cardPanel
            Try
                ' Fills crdPanel with the template's controls, texts and background; later steps
                ' look controls up by name, so a template lacking one of those names fails in the
                ' outer Catch.
                BelsaVik.LayoutSerializer.LoadLayout(crdPanel, dt1.Rows(0).Item("template").ToString, BelsaVik.LayoutSerializer.LoadMode.All)
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 2, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            ' Stays zero unless the photo box calculation below replaces it.
            Dim pdpad As New Padding(0)
            ' Set Card information
            Dim tblCard As New DataTable("Card")
            tblCard.Columns.Add("Photo", GetType(Byte()))
            tblCard.Columns.Add("Barcode", GetType(Byte()))
            tblCard.Columns.Add("MemberName", GetType(String))
            tblCard.Columns.Add("MemberID", GetType(String))
            tblCard.Columns.Add("Text1", GetType(String))
            tblCard.Columns.Add("Text2", GetType(String))
            tblCard.Columns.Add("Text3", GetType(String))
            tblCard.Columns.Add("Text4", GetType(String))
            tblCard.Columns.Add("Text5", GetType(String))
            tblCard.Columns.Add("Text6", GetType(String))
            tblCard.Columns.Add("expiredate", GetType(String))
            tblCard.Columns.Add("Background", GetType(Byte()))

            Dim rowCard As DataRow = tblCard.NewRow

            With dt1.Rows(0)
                rowCard("MemberName") = .Item("prefix").ToString & .Item("fname").ToString & " " & .Item("lname").ToString
                rowCard("MemberID") = .Item("barcode").ToString
                ' The label text comes from the template's expiredate control and is followed by
                ' the formatted date or the no-expiry text.
                rowCard("expiredate") = crdPanel.Controls.Item("expiredate").Text & " " & .Item("expiredate").ToString

                Dim picphoto As Image
                picphoto = My.Resources.User
                ' A photo is fetched only when picpath is non-empty and contains a dot; otherwise
                ' the built-in User image is kept.
                If .Item("picpath").ToString <> "" AndAlso .Item("picpath").ToString.IndexOf(".") > -1 Then
                    Try
                        Using client As New WebClient
                            client.Credentials = New NetworkCredential(picUser, picPass)
                            Using s As Stream = New MemoryStream(client.DownloadData(picPath & "/" & dt1.Rows(0).Item("picpath").ToString))
                                Using img As Image = Image.FromStream(s)
                                    ' Copies into a new Bitmap because an image from FromStream
                                    ' depends on its stream, which is disposed when this block
                                    ' ends.
                                    picphoto = New Bitmap(img)
                                End Using
                            End Using
                        End Using
                    Catch ex As Exception
                        ' Any download or decode failure silently falls back to the built-in image
                        ' instead of aborting the card.
                        picphoto = My.Resources.User
                    End Try
                End If
                Dim photo As Byte() = BelsaVik.StringConverter.getByteFromImage(picphoto)
                rowCard("Photo") = photo
                ' Each ratio says how many times the photo exceeds the photo box in that
                ' direction; the larger ratio decides how the photo is scaled to fit.
                Dim srcWidth As Double = picphoto.Width / crdPanel.Controls.Item("รูปถ่าย").Size.Width
                Dim srcHeight As Double = picphoto.Height / crdPanel.Controls.Item("รูปถ่าย").Size.Height

                ' Example: a 300x400 photo in a 100x100 box gives ratios 3 and 4, so the height
                ' limits it; the scaled width is 300 / 4 = 75 and the left pad is (100 - 75) / 2 =
                ' 12.5, which CInt rounds to 12.
                If srcWidth < srcHeight Then
                    Dim pad As Double = (crdPanel.Controls.Item("รูปถ่าย").Size.Width - (picphoto.Width / srcHeight)) / 2
                    pdpad = New Padding(CInt(pad), 0, 0, 0)
                Else
                    Dim pad As Double = (crdPanel.Controls.Item("รูปถ่าย").Size.Height - (picphoto.Height / srcWidth)) / 2
                    pdpad = New Padding(0, CInt(pad), 0, 0)
                End If

                ' Texts come straight from the template's text controls, so the template decides
                ' what is printed.
                rowCard("Text1") = crdPanel.Controls.Item("ข้อความ1").Text
                rowCard("Text2") = crdPanel.Controls.Item("ข้อความ2").Text
                rowCard("Text3") = crdPanel.Controls.Item("ข้อความ3").Text
                rowCard("Text4") = crdPanel.Controls.Item("ข้อความ4").Text
                rowCard("Text5") = crdPanel.Controls.Item("ข้อความ5").Text
                rowCard("Text6") = crdPanel.Controls.Item("ข้อความ6").Text

                Dim background As Image = crdPanel.BackgroundImage
                If crdPanel.BackgroundImage IsNot Nothing Then
                    ' Redraws the background at the panel's size so the report gets an image
                    ' matching the card dimensions.
                    Using tmpImage As Bitmap = New Bitmap(crdPanel.BackgroundImage)
                        Dim bm As Bitmap = New Bitmap(crdPanel.Width, crdPanel.Height)

                        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bm)
                            ' Draws 10 pixels past the right and bottom edges, so the image is
                            ' stretched slightly beyond the card area.
                            g.DrawImage(tmpImage, 0, 0, bm.Width + 10, bm.Height + 10)
                        End Using
                        background = bm
                    End Using
                End If
                rowCard("Background") = BelsaVik.StringConverter.getByteFromImage(background)
                ' The barcode image is built to the size of the template's barcode control and
                ' encodes the same value shown as MemberID.
                rowCard("Barcode") = BelsaVik.StringConverter.getByteFromImage(genBarcode(crdPanel.Controls.Item("แถบบาร์โค๊ด").Size, .Item("barcode").ToString))
            End With
            tblCard.Rows.Add(rowCard)

            ' Generate Card print layout
            Dim crd As New CardLayout
            With crd
                Try
                    ' The padding must be set before setReportLayout, which lays out the report
                    ' from crdPanel and printDoc.
                    .PhotoPadding = pdpad
                    .setReportLayout(crdPanel, printDoc)

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 2, "4") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            End With

            ' Clearing the path first makes the viewer see a change even when the same path is
            ' assigned again on a later search.
            ReportViewer1.LocalReport.ReportPath = ""
            ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "/PolicyManagement/CardTemplate.rdlc"

            ' Removes the previous patron's table so only this card is bound under DataSet1.
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", tblCard))
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 2, "5") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a barcode image sized to the given box with the number shown under it; if encoding
    ''' throws, it shows a coded message and returns Nothing.
    ''' </summary>
    Private Function genBarcode(ByVal barcodeSize As Size, ByVal code As String) As Image
        Dim Img As Image
        Dim objB As New BarcodeDemo
        objB.gBarcode = code

        objB.bDisplayBarcode = True
        objB.cDisplayCallNo = False
        objB.nDisplayName = False
        ' Height and width come from the template's barcode control so the image fills that area.
        objB.bBarcodeHeight = barcodeSize.Height
        objB.bBarcodeWidth = barcodeSize.Width
        objB.bShowNumber = True
        objB.bLabelFont = New Font("Tahoma", 10)

        Try
            Img = objB.DoEncode(True)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Img = Nothing
        End Try
        Return Img
    End Function

    ''' <summary>
    ''' Shows template cardid 1 with placeholder name, ID, expiry, photo and barcode, for use when
    ''' no patron is selected.
    ''' </summary>
    Private Sub loadDefault()
        Try
            strSQL = "select template from lib_ptcardtemplate where cardid = '1'"
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            Dim err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 4, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 4, "2") & vbNewLine & getMessage("ไม่พบเทมเพลทบัตรสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Set Card Layout
            Dim crdPanel As New BelsaVik.cardPanel
            Try
                BelsaVik.LayoutSerializer.LoadLayout(crdPanel, dt.Rows(0).Item("template").ToString, BelsaVik.LayoutSerializer.LoadMode.All)
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 4, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try

            ' Set Card information
            Dim tblCard As New DataTable("Card")
            tblCard.Columns.Add("Photo", GetType(Byte()))
            tblCard.Columns.Add("Barcode", GetType(Byte()))
            tblCard.Columns.Add("MemberName", GetType(String))
            tblCard.Columns.Add("MemberID", GetType(String))
            tblCard.Columns.Add("Text1", GetType(String))
            tblCard.Columns.Add("Text2", GetType(String))
            tblCard.Columns.Add("Text3", GetType(String))
            tblCard.Columns.Add("Text4", GetType(String))
            tblCard.Columns.Add("Text5", GetType(String))
            tblCard.Columns.Add("Text6", GetType(String))
            tblCard.Columns.Add("expiredate", GetType(String))
            tblCard.Columns.Add("Background", GetType(Byte()))

            Dim rowCard As DataRow = tblCard.NewRow

            ' Bracketed placeholders mark where real patron data goes.
            rowCard("MemberName") = "[ชื่อ-นามสกุล]"
            rowCard("MemberID") = "[รหัสสมาชิก]"
            rowCard("expiredate") = crdPanel.Controls.Item("expiredate").Text & " " & "[วันที่หมดอายุสมาชิก]"

            Dim pdpad As New Padding(0)

            Dim picphoto As Image
            picphoto = My.Resources.User
            Dim photo As Byte() = BelsaVik.StringConverter.getByteFromImage(picphoto)
            rowCard("Photo") = photo
            Dim srcWidth As Double = picphoto.Width / crdPanel.Controls.Item("รูปถ่าย").Size.Width
            Dim srcHeight As Double = picphoto.Height / crdPanel.Controls.Item("รูปถ่าย").Size.Height

            If srcWidth < srcHeight Then
                ' Same fitting as in loadMember, applied to the built-in image.
                Dim pad As Double = (crdPanel.Controls.Item("รูปถ่าย").Size.Width - (picphoto.Width / srcHeight)) / 2
                pdpad = New Padding(CInt(pad), 0, 0, 0)
            Else
                Dim pad As Double = (crdPanel.Controls.Item("รูปถ่าย").Size.Height - (picphoto.Height / srcWidth)) / 2
                pdpad = New Padding(0, CInt(pad), 0, 0)
            End If

            ' Fixed sample texts replace the template's text controls in this preview.
            rowCard("Text1") = "MEMBER"
            rowCard("Text2") = "WALAI AutoLib"
            rowCard("Text3") = "ระบบห้องสมุดอัตโนมัติ"
            rowCard("Text4") = "support@library.example"
            rowCard("Text5") = "021234567, 0812345678"
            rowCard("Text6") = "www.library.example"

            Dim background As Image = crdPanel.BackgroundImage
            If crdPanel.BackgroundImage IsNot Nothing Then
                Dim tmpImage As Bitmap = New Bitmap(crdPanel.BackgroundImage)
                Dim bm As Bitmap = New Bitmap(crdPanel.Width, crdPanel.Height)

                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bm)
                    g.DrawImage(tmpImage, 0, 0, bm.Width + 10, bm.Height + 10)
                End Using
                background = bm
            End If
            rowCard("Background") = BelsaVik.StringConverter.getByteFromImage(background)
            ' A fixed sample value gives a representative barcode.
            rowCard("Barcode") = BelsaVik.StringConverter.getByteFromImage(genBarcode(crdPanel.Controls.Item("แถบบาร์โค๊ด").Size, "1234567890"))
            tblCard.Rows.Add(rowCard)

            ' Generate Card print layout
            Dim crd As New CardLayout
            With crd
                Try
                    .PhotoPadding = pdpad
                    .setReportLayout(crdPanel, printDoc)

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 4, "4") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            End With

            ReportViewer1.LocalReport.ReportPath = ""
            ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "/PolicyManagement/CardTemplate.rdlc"

            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", tblCard))
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 4, "5") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the user changes page setup in the viewer: it takes the new settings, raises left
    ''' and top to the hard margins, pushes them back, re-renders and saves them for the next time
    ''' the form opens.
    ''' </summary>
    Private Sub ReportViewer1_PageSettingsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportViewer1.PageSettingsChanged
        printDoc.DefaultPageSettings = ReportViewer1.GetPageSettings

        Dim leftMargin As Double = printDoc.DefaultPageSettings.Margins.Left
        If leftMargin < printDoc.DefaultPageSettings.HardMarginX Then
            leftMargin = printDoc.DefaultPageSettings.HardMarginX
        End If
        Dim rightMargin As Double = printDoc.DefaultPageSettings.Margins.Right
        Dim topMargin As Double = printDoc.DefaultPageSettings.Margins.Top
        If topMargin < printDoc.DefaultPageSettings.HardMarginY Then
            topMargin = printDoc.DefaultPageSettings.HardMarginY
        End If
        Dim bottomMargin As Double = printDoc.DefaultPageSettings.Margins.Bottom

        ' Rebuilt as a new Margins object so the clamped values replace the old ones in printDoc.
        printDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(CInt(leftMargin), CInt(rightMargin), CInt(topMargin), CInt(bottomMargin))

        ReportViewer1.SetPageSettings(printDoc.DefaultPageSettings)
        ReportViewer1.RefreshReport()

        'save in config
        ' cm. <- 1/100 inch
        cardPageSetting.Default.MarginsLeft = printDoc.DefaultPageSettings.Margins.Left * 2.54 / 100
        ' The round trip is not exact; for example, 39 hundredths of an inch are saved as 39 *
        ' 2.54 / 100 = 0.9906 cm.
        cardPageSetting.Default.MarginsTop = printDoc.DefaultPageSettings.Margins.Top * 2.54 / 100
        cardPageSetting.Default.MarginsRight = printDoc.DefaultPageSettings.Margins.Right * 2.54 / 100
        cardPageSetting.Default.MarginsBottom = printDoc.DefaultPageSettings.Margins.Bottom * 2.54 / 100
        cardPageSetting.Default.Landscape = printDoc.DefaultPageSettings.Landscape
        ' Persists the settings, so the constructors start with these margins and orientation next
        ' time.
        cardPageSetting.Default.Save()
    End Sub

    Private Sub FrmCardPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the report processing sandbox domain held by the local report when the form
        ' closes.
        ReportViewer1.LocalReport.ReleaseSandboxAppDomain()
    End Sub

    ''' <summary>
    ''' Switches input to the English layout whenever the search box gets focus.
    ''' </summary>
    Private Sub txtamount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ChangeKeyBoard("E")
    End Sub
    ''' <summary>
    ''' "T" in either case loads the Thai layout, and any other value loads the English one,
    ''' activating it via KLF_ACTIVATE.
    ''' </summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        Dim r As Integer
        Dim lId As String
        'ภาษาไทย
        If UCase(PressKey) = "T" Then
            lId = "0000041e"
            r = PtMod.LoadKeyboardLayout(lId, PtMod.KLF_ACTIVATE)
        Else
            'ภาษาอังกฤษ
            lId = "00000409"
            r = PtMod.LoadKeyboardLayout(lId, PtMod.KLF_ACTIVATE)
        End If
    End Sub

    ''' <summary>
    ''' Trims the entered code, resolves it to a userid through PTUser.getUserid, and loads the
    ''' card; empty input prompts and returns focus to the box.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        If Trim(txtSearch.Text) <> "" Then
            Me.Cursor = Cursors.WaitCursor
            Call loadFtpPath()
            Call loadMember(PTUser.getUserid((Trim(txtSearch.Text))))
            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิกที่ต้องการพิมพ์บัตร"))
            txtSearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter triggers the same load as the search button, but empty input is ignored without a
    ''' message.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (Trim(txtSearch.Text) <> "") Then
                Me.Cursor = Cursors.WaitCursor
                Call loadFtpPath()
                Call loadMember(PTUser.getUserid((Trim(txtSearch.Text))))
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the patron search dialog; only an OK result loads a card, and the dialog is disposed
    ''' whatever the result.
    ''' </summary>
    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim frmPTSearch As New FrmPTSearch
        Dim sUserID As String = ""
        Select Case frmPTSearch.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                sUserID = frmPTSearch.sUserID
                Me.Cursor = Cursors.WaitCursor
                Call loadFtpPath()
                Call loadMember(sUserID)
                Me.Cursor = Cursors.Default
            ' Retry is accepted and does nothing, so the current preview stays as it is.
            Case Windows.Forms.DialogResult.Retry
        End Select
        frmPTSearch.Dispose()
    End Sub

End Class
