' Builds printable spine labels for library items. It formats call numbers into stacked lines,
' looks up colour bars for each call-number level in database tables, and either renders label
' parts as images or fills a DataSet for an RDLC report. genLabelForPrint works out one label's
' pixel size and how many labels fit on the page, then writes one row per label cell using
' genBarcode, getLocationImage and getBarColor2. genLabel hands the same template settings to a
' BarcodeDemo encoder to get a single image. getBarColor2 relies on getColor2 and isExistLCFirst,
' which share the class-level strSQL field. Fonts and images are stored as Base64 strings, and
' every centimetre size goes through cm2px.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Public Class SpineLabel
    ''' <summary>
    ''' Shared SQL text buffer, overwritten by getColor2 and isExistLCFirst before each query; it
    ''' holds no state between calls.
    ''' </summary>
    Shared strSQL As String
    ''' <summary>
    ''' Returns a DataSet with one table whose rows are label cells, carrying grid position, images
    ''' as PNG bytes, call-number text, bar colours and a font descriptor. In full-page mode every
    ''' cell repeats itemList(0), so the list must hold at least one item. Otherwise there is one
    ''' row per item.
    ''' </summary>
    Public Shared Function genLabelForPrint(ByVal template As LabelSetting, ByVal itemList As List(Of LabelElement), isFullPage As Boolean, isDemoOne As Boolean, ByVal printDoc As PrintDocument) As DataSet
        Try
            ' Overwrites Rpt<templateName>.rdlc, or Rpt<templateName>_Demo.rdlc in demo mode, with
            ' one of two default layouts chosen by the template's relation. A failed copy is
            ' silently ignored and the method continues.
            If template.gRelation = Relations.Library Then
                System.IO.File.Copy(My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/RptDefault.rdlc", My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/Rpt" & template.templateName & If(isDemoOne, "_Demo", "") & ".rdlc", True)
            Else
                System.IO.File.Copy(My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/RptDefault2.rdlc", My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/Rpt" & template.templateName & If(isDemoOne, "_Demo", "") & ".rdlc", True)
            End If
        Catch ex As Exception
        End Try

        Dim ReportLayoutObj As New ReportLayout
        ReportLayoutObj.setReportLayout(template, isDemoOne, printDoc)
        ' One label's width in pixels: the widths of the name, call-number and barcode sections
        ' (only those displayed) plus the horizontal gap between labels.
        Dim w As Double = 0
        w += SpineLabel.cm2px(0)
        w += If(template.nDisplay, SpineLabel.cm2px(template.nWidth), 0)
        w += If(template.cDisplay, SpineLabel.cm2px(template.cWidth), 0)
        w += If(template.bDisplay, SpineLabel.cm2px(template.bWidth), 0)
        w += SpineLabel.cm2px(template.gHorSpace)

        ' One label's height: the call-number height plus the vertical gap, plus one line of
        ' Tahoma 10 text when the footer is shown. measureText disposes the Font created here.
        Dim h As Double = 0
        h += SpineLabel.cm2px(template.cHeight)
        If template.gShowFooter = True Then
            h += SpineLabel.measureText(SampleTest.barcode, New Font("Tahoma", 10)).Height + SpineLabel.cm2px(template.gVerSpace)
        Else
            h += SpineLabel.cm2px(template.gVerSpace)

        End If


        ' Page margins and paper size are in hundredths of an inch. Dividing by 100 and
        ' multiplying by 2.54 gives centimetres, which cm2px converts to pixels. For example, a
        ' margin of 100 gives 2.54 cm, about 96 px.
        Dim mgLeft As Single = cm2px(printDoc.DefaultPageSettings.Margins.Left / 100 * 2.54)
        Dim mgRight As Single = cm2px(printDoc.DefaultPageSettings.Margins.Right / 100 * 2.54)
        Dim mgTop As Single = cm2px(printDoc.DefaultPageSettings.Margins.Top / 100 * 2.54)
        Dim mgBottom As Single = cm2px(printDoc.DefaultPageSettings.Margins.Bottom / 100 * 2.54)
        Dim ph As Single = cm2px(printDoc.DefaultPageSettings.PaperSize.Width / 100 * 2.54)
        Dim pw As Single = cm2px(printDoc.DefaultPageSettings.PaperSize.Height / 100 * 2.54)
        Dim pRect As RectangleF

        ' Builds the printable rectangle inside the margins, swapping which paper dimension serves
        ' as width when the page is landscape.
        If printDoc.DefaultPageSettings.Landscape Then
            pRect = New RectangleF(mgLeft, mgTop, pw - mgLeft - mgRight, ph - mgTop - mgBottom)
        Else
            pRect = New RectangleF(mgLeft, mgTop, ph - mgLeft - mgRight, pw - mgTop - mgBottom)
        End If
        Dim img As New Bitmap(CInt(w), CInt(h))
        ' Finds the largest integer scale, counting down from 100, at which the bitmap's size
        ' divided by its resolution fits the printable rectangle. The loop stops at 2 even if the
        ' label still does not fit.
        Dim imgPos As Integer = 100
        Do While ((imgPos * img.Width / img.HorizontalResolution > pRect.Width Or imgPos * img.Height / img.VerticalResolution > pRect.Height) And imgPos > 2)
            imgPos -= 1
        Loop
        Dim imgSize As SizeF = New SizeF(imgPos * img.Width / img.HorizontalResolution, imgPos * img.Height / img.VerticalResolution)

        ' Number of whole label cells per row and per column at the chosen scale.
        Dim xPos As Integer = Math.Floor(pRect.Width / imgSize.Width)
        Dim yPos As Integer = Math.Floor(pRect.Height / imgSize.Height)
        ' Adds one more column when the leftover width can hold a label without its trailing
        ' horizontal gap. For example, with width 730, label 150 and gap 20, floor gives 4 and
        ' leaves 130. Since 130 is not less than 150 − 20, a fifth label fits.
        If Not pRect.Width - (xPos * imgSize.Width) < imgSize.Width - (SpineLabel.cm2px(template.gHorSpace)) Then
            xPos = xPos + 1
        End If
        ' Same rule for rows, but the gap is only subtracted when the footer is hidden.
        If Not pRect.Height - (yPos * imgSize.Height) < imgSize.Height - (If(template.gShowFooter, 0, SpineLabel.cm2px(template.gVerSpace))) Then
            yPos = yPos + 1
        End If

        ' The logo is decoded twice: one copy is rotated 270° for the vertical spine strip, and
        ' the other stays upright.
        Dim imgLogo As Bitmap = New Bitmap(SpineLabel.getImageFromString(template.gLibLogo))
        imgLogo.RotateFlip(RotateFlipType.Rotate270FlipNone)
        Dim imgLocation As Image = SpineLabel.getLocationImage(template)
        Dim orgLogo As Image = SpineLabel.getImageFromString(template.gLibLogo)
        Dim bLogo As Byte() = SpineLabel.getByteFromImage(imgLogo)
        Dim bLocation As Byte() = SpineLabel.getByteFromImage(imgLocation)
        Dim nLogo As Byte() = SpineLabel.getByteFromImage(orgLogo)
        ' In this table, the bLogo column receives the upright logo and nLogo the rotated one.
        ' bLocation holds the library name as text, and nLocation holds the rotated location
        ' image.
        Dim ds As New DataSet()
        Dim myTable As DataTable = New DataTable()
        myTable.Columns.Add("imgRow", GetType(Integer))
        myTable.Columns.Add("imgCol", GetType(Integer))
        myTable.Columns.Add("bLogo", GetType(Byte()))
        myTable.Columns.Add("bLocation", GetType(String))
        myTable.Columns.Add("bImage", GetType(Byte()))
        myTable.Columns.Add("nLogo", GetType(Byte()))
        myTable.Columns.Add("nLocation", GetType(Byte()))
        myTable.Columns.Add("cCallNo", GetType(String))
        myTable.Columns.Add("imgName", GetType(String))
        myTable.Columns.Add("color1", GetType(String))
        myTable.Columns.Add("color2", GetType(String))
        myTable.Columns.Add("color3", GetType(String))
        myTable.Columns.Add("Title", GetType(String))
        myTable.Columns.Add("AccessNo", GetType(String))
        myTable.Columns.Add("CallnoFont", GetType(String))
        ' These defaults apply only to rows that never set the column. Both fill loops below set
        ' CallnoFont and the grid position on every row.
        myTable.Columns("imgRow").DefaultValue = 0
        myTable.Columns("imgCol").DefaultValue = 0
        myTable.Columns("CallnoFont").DefaultValue = "Tahoma, 9.75pt"
        ds.Tables.Add(myTable)

        ' Full-page mode fills all xPos × yPos cells with the first item, taking volume and copy
        ' from SampleTest rather than from the item.
        If isFullPage Then
            For nn = 0 To (xPos * yPos - 1)
                Dim myNewRow As DataRow
                myNewRow = myTable.NewRow()
                ' Converts the running index to a grid cell. For example, with xPos 4, index 9
                ' gives row 2, column 1.
                myNewRow("imgRow") = Math.Floor(nn / xPos)
                myNewRow("imgCol") = nn Mod xPos

                myNewRow("bLogo") = nLogo
                myNewRow("bLocation") = template.gLibName
                ' The barcode image is rendered only when the template displays barcodes;
                ' otherwise the column gets Nothing.
                myNewRow("bImage") = If(template.bDisplay, SpineLabel.getByteFromImage(SpineLabel.genBarcode(template, itemList(0).Barcode, True)), Nothing)
                myNewRow("nLogo") = bLogo
                myNewRow("nLocation") = bLocation
                myNewRow("imgName") = If(template.gShowFooter, itemList(0).Barcode, "")
                Dim SpineLabelObj As New SpineLabel

                Dim cn As CallNoFormat = SpineLabelObj.getBarColor2(itemList(0).CallNo.Trim(), SampleTest.volume, SampleTest.copy, template.cBarCount)
                myNewRow("cCallNo") = cn.cnFormat
                myNewRow("color1") = ColorTranslator.ToHtml(cn.cnColor1)
                myNewRow("color2") = ColorTranslator.ToHtml(cn.cnColor2)
                myNewRow("color3") = ColorTranslator.ToHtml(cn.cnColor3)
                myNewRow("Title") = itemList(0).Title
                myNewRow("AccessNo") = itemList(0).AccessNo
                Dim font As Font
                ' An item's own font string, parsed by FontConverter (for example "Tahoma,
                ' 9.75pt"), takes precedence over the template's serialized call-number font.
                If itemList(0).CallnoFont <> "" Then
                    Dim pp As New FontConverter
                    font = CType(pp.ConvertFromString(itemList(0).CallnoFont), Font)
                Else
                    font = SpineLabel.getFontFromString(template.cLabelFont)
                End If
                ' Flattens the font into "Family|Size pt|Bold or Default|Italic or Default", for
                ' example "Tahoma|9.75pt|Bold|Default", for the report to read.
                myNewRow("CallnoFont") = font.FontFamily.Name & "|" & font.SizeInPoints & "pt|" & If(font.Bold, "Bold", "Default") & "|" & If(font.Italic, "Italic", "Default")
                myTable.Rows.Add(myNewRow)
            Next
        Else
            ' nn counts rows so that items flow left to right, then wrap to the next row every
            ' xPos items.
            Dim nn As Integer = 0
            For Each itm In itemList
                Dim myNewRow As DataRow
                myNewRow = myTable.NewRow()
                myNewRow("imgRow") = Math.Floor(nn / xPos)
                myNewRow("imgCol") = nn Mod xPos

                myNewRow("bLogo") = nLogo
                myNewRow("bLocation") = template.gLibName
                myNewRow("bImage") = If(template.bDisplay, SpineLabel.getByteFromImage(SpineLabel.genBarcode(template, itm.Barcode, True)), Nothing)
                myNewRow("nLogo") = bLogo
                myNewRow("nLocation") = bLocation
                myNewRow("imgName") = If(template.gShowFooter, itm.Barcode, "")
                Dim SpineLabelObj As New SpineLabel

                ' Each item supplies its own volume and copy, unlike the full-page branch.
                Dim cn As CallNoFormat = SpineLabelObj.getBarColor2(itm.CallNo.Trim(), itm.Volume, itm.Copy, template.cBarCount)
                myNewRow("cCallNo") = cn.cnFormat
                myNewRow("color1") = ColorTranslator.ToHtml(cn.cnColor1)
                myNewRow("color2") = ColorTranslator.ToHtml(cn.cnColor2)
                myNewRow("color3") = ColorTranslator.ToHtml(cn.cnColor3)
                myNewRow("Title") = itm.Title
                myNewRow("AccessNo") = itm.AccessNo
                Dim font As Font
                If itm.CallnoFont <> "" Then
                    Dim pp As New FontConverter
                    font = CType(pp.ConvertFromString(itm.CallnoFont), Font)
                Else
                    font = SpineLabel.getFontFromString(template.cLabelFont)
                End If
                myNewRow("CallnoFont") = font.FontFamily.Name & "|" & font.SizeInPoints & "pt|" & If(font.Bold, "Bold", "Default") & "|" & If(font.Italic, "Italic", "Default")
                myTable.Rows.Add(myNewRow)
                nn += 1
            Next
        End If

        Return ds

    End Function
    ''' <summary>
    ''' Renders one complete spine label image from the template. A Nothing template returns the
    ''' noimage resource, and an encoder failure shows a warning box and returns Nothing.
    ''' </summary>
    Public Shared Function genLabel(ByVal template As LabelSetting, ByVal barcode As String, ByVal callno As String, ByVal volume As String, ByVal copy As String, ByVal title As String, ByVal accessno As String, Optional ByVal callnoFont As String = "") As Image
        If template Is Nothing Then
            Return My.Resources.noimage
        End If
        Dim encoder As New BarcodeDemo

        encoder.gEncodedType = CType(LocalSettings.Default.SpineLabelEncoded, EncodeType)
        ' A non-empty barcode means real item data is supplied. An empty barcode switches all four
        ' texts to the template's sample values, ignoring the callno, title and accessno
        ' arguments.
        If barcode <> "" Then
            encoder.gCallNo = callno
            encoder.gBarcode = barcode
            encoder.gTitle = title
            encoder.gAccessNo = accessno
        Else
            encoder.gCallNo = template.gCallNo
            encoder.gBarcode = template.gBarcode
            encoder.gTitle = template.gTitle
            encoder.gAccessNo = template.gAccessNo

        End If
        Dim strCallnoDisplay As String = ""
        Dim strNumberDisplay As String = ""
        Dim arrColor As New List(Of String)
        Dim spineLabelObj As New SpineLabel
        ' The call number is reformatted into stacked lines, and one HTML colour per bar level is
        ' computed. Levels beyond template.cBarCount keep CallNoFormat's default colour.
        Dim cn As CallNoFormat = spineLabelObj.getBarColor2(encoder.gCallNo, volume, copy, template.cBarCount)
        encoder.gCallNo = cn.cnFormat
        arrColor.Add(ColorTranslator.ToHtml(cn.cnColor1))
        arrColor.Add(ColorTranslator.ToHtml(cn.cnColor2))
        arrColor.Add(ColorTranslator.ToHtml(cn.cnColor3))

        ' arrColor always has three entries, so the encoder's bar count is 3 whatever
        ' template.cBarCount is.
        encoder.cBarCount = arrColor.Count
        encoder.BarColor = arrColor.ToList()

        encoder.bDisplayBarcode = template.bDisplay
        encoder.bBarcodeHeight = BarcodeDemo.cm2px(template.bHeight)
        encoder.bBarcodeWidth = BarcodeDemo.cm2px(template.bWidth)
        encoder.bShowNumber = template.bShowNumber
        encoder.bShowLogo = template.bShowLogo
        encoder.bShowName = template.bShowName
        encoder.bLogoHeight = BarcodeDemo.cm2px(template.bLogoHeight)
        encoder.bLogoWidth = BarcodeDemo.cm2px(template.bLogoWidth)
        encoder.bLabelFont = BarcodeDemo.GetFontFromString(template.bLabelFont)
        encoder.bShowTitle = template.bShowTitle
        encoder.bShowAccNo = template.bShowAccNo
        encoder.bTitleFont = BarcodeDemo.GetFontFromString(template.bTitleFont)
        encoder.cDisplayCallNo = template.cDisplay
        encoder.cBarHeight = BarcodeDemo.cm2px(template.cBarHeight)
        encoder.cCallNoHeight = BarcodeDemo.cm2px(template.cHeight)
        encoder.cCallNoWidth = BarcodeDemo.cm2px(template.cWidth)
        encoder.cPadding = BarcodeDemo.cm2px(template.cPadding)
        encoder.cTextAlign = template.cTextAlign
        ' An empty callnoFont uses the template's serialized font; otherwise the text form is
        ' parsed by FontConverter.
        If callnoFont = "" Then
            encoder.cLabelFont = BarcodeDemo.GetFontFromString(template.cLabelFont)
        Else
            Dim aa As New FontConverter
            encoder.cLabelFont = CType(aa.ConvertFromString(callnoFont), Font)
        End If
        encoder.nDisplayName = template.nDisplay
        encoder.nLogoHeight = BarcodeDemo.cm2px(template.nLogoHeight)
        encoder.nLogoWidth = BarcodeDemo.cm2px(template.nLogoWidth)
        encoder.nNameWidth = BarcodeDemo.cm2px(template.nWidth)
        encoder.nShowName = template.nShowName
        encoder.nShowLogo = template.nShowLogo
        encoder.nLabelFont = BarcodeDemo.GetFontFromString(template.nLabelFont)
        encoder.gLibName = template.gLibName
        encoder.gRelation = template.gRelation
        encoder.gLibLogo = BarcodeDemo.GetImageFromString(template.gLibLogo)
        encoder.gShowFooter = template.gShowFooter
        encoder.gHorSpace = template.gHorSpace
        encoder.gVerSpace = template.gVerSpace
        Try
            Return encoder.DoEncode(False)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Generate barcode for Label printing
    ''' </summary>
    ''' <param name="template"></param>
    ''' <param name="code"></param>
    ''' <param name="isPrint"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function genBarcode(ByVal template As LabelSetting, ByVal code As String, ByVal isPrint As Boolean) As Image
        If template Is Nothing Then
            Return My.Resources.noimage
        End If
        Dim encoder As New BarcodeDemo
        encoder.gEncodedType = CType(LocalSettings.Default.SpineLabelEncoded, EncodeType)
        ' An empty code falls back to the template's sample barcode.
        If code <> "" Then
            encoder.gBarcode = code
        Else
            encoder.gBarcode = template.gBarcode
        End If
        ' Only the barcode section is switched on, so the image contains the barcode with its
        ' number, logo, name, title and accession options, but no call number or name strip.
        encoder.bDisplayBarcode = True
        encoder.cDisplayCallNo = False
        encoder.nDisplayName = False
        encoder.bBarcodeHeight = BarcodeDemo.cm2px(template.bHeight)
        encoder.bBarcodeWidth = BarcodeDemo.cm2px(template.bWidth)
        encoder.cCallNoHeight = BarcodeDemo.cm2px(template.cHeight)
        encoder.bShowNumber = template.bShowNumber
        encoder.bShowLogo = template.bShowLogo
        encoder.bShowName = template.bShowName
        encoder.gLibName = template.gLibName
        encoder.bLabelFont = BarcodeDemo.GetFontFromString(template.bLabelFont)
        encoder.bLogoHeight = BarcodeDemo.cm2px(template.bLogoHeight)
        encoder.bLogoWidth = BarcodeDemo.cm2px(template.bLogoWidth)
        encoder.gLibLogo = BarcodeDemo.GetImageFromString(template.gLibLogo)
        encoder.bShowTitle = template.bShowTitle
        encoder.bShowAccNo = template.bShowAccNo
        encoder.bTitleFont = BarcodeDemo.GetFontFromString(template.bTitleFont)

        Try
            Return encoder.DoEncode(isPrint)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Encodes an image as PNG bytes. A Nothing image or a save failure returns Nothing.
    ''' </summary>
    Public Shared Function getByteFromImage(ByVal img As Image) As Byte()
        Try
            If Not img Is Nothing Then
                Dim ms As New System.IO.MemoryStream
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                Dim bytImage1 As Byte() = ms.ToArray
                ms.Close()
                Return bytImage1
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Draws the library name centred across a strip as wide as the call-number height, then
    ''' rotates it 270° so it runs along the spine.
    ''' </summary>
    Public Shared Function getLocationImage(template As LabelSetting) As Image
        Dim size1 As SizeF = SpineLabel.measureText(template.gLibName, SpineLabel.getFontFromString(template.nLabelFont))
        ' Horizontal offset that centres the text. For example, with cHeight 3 cm (about 113.4 px)
        ' and text 80 px wide, x is about 16.7. Text wider than the strip starts at 0 and is
        ' clipped.
        Dim x As Double = If(size1.Width < SpineLabel.cm2px(template.cHeight), (SpineLabel.cm2px(template.cHeight) - size1.Width) / 2, 0)
        ' The bitmap is as tall as one line of the name font, so after rotation that height
        ' becomes the strip's width.
        Dim img As New Bitmap(CInt(SpineLabel.cm2px(template.cHeight)), CInt(size1.Height))
        Dim aGraphics As Graphics = Graphics.FromImage(img)
        aGraphics.Clear(Color.White)
        aGraphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        aGraphics.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        aGraphics.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
        aGraphics.CompositingQuality = Drawing.Drawing2D.CompositingQuality.HighQuality
        aGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        aGraphics.DrawString(template.gLibName, SpineLabel.getFontFromString(template.nLabelFont), Brushes.Black, x, 0)
        aGraphics.Flush()

        aGraphics.Dispose()
        img.RotateFlip(RotateFlipType.Rotate270FlipNone)
        Return img
    End Function

    ''' <summary>
    ''' Measures text in pixels with the Graphics of a 1x1 bitmap, then disposes the font.
    ''' </summary>
    Friend Shared Function measureText(ByVal text As String, ByVal font As Font) As SizeF
        ' Font and bitmap are both disposed on return, so callers must pass a font they do not
        ' reuse.
        Using font
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                Return g.MeasureString(text, font)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Expects Base64 text of a binary-serialized Font. An empty string, or any decode or
    ''' deserialize failure, yields Tahoma 9.75 bold.
    ''' </summary>
    Public Shared Function getFontFromString(ByVal strFont As String) As Font
        Try
            If strFont <> "" Then
                Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' The binder limits deserialization to Font, FontStyle and GraphicsUnit. Any other
                ' type throws, which the Catch turns into the default font.
                bf.Binder = New FontOnlyBinder()
                Dim ms As New System.IO.MemoryStream(Convert.FromBase64String(strFont))
                Dim f As Font = CType(bf.Deserialize(ms), Font)

                ms.Close()
                Return f
            Else
                Return New Font("Tahoma", 9.75, FontStyle.Bold)
            End If
        Catch ex As Exception
            Return New Font("Tahoma", 9.75, FontStyle.Bold)
        End Try

    End Function

    ''' <summary>
    ''' Serialization binder that maps only the three font-related type names and rejects everything
    ''' else.
    ''' </summary>
    Private Class FontOnlyBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Font).FullName Then Return GetType(Font)
            If typeName = GetType(FontStyle).FullName Then Return GetType(FontStyle)
            If typeName = GetType(GraphicsUnit).FullName Then Return GetType(GraphicsUnit)
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type in font data.")
        End Function
    End Class

    ''' <summary>
    ''' Decodes Base64 image text. An empty string or bad data returns Nothing.
    ''' </summary>
    Public Shared Function getImageFromString(ByVal strImage As String) As Image
        Try
            If strImage <> "" Then
                Dim bytImage1 As Byte() = New Byte(strImage.Length) {}
                Using ms As New System.IO.MemoryStream(Convert.FromBase64String(strImage))
                    Dim img As Image = Image.FromStream(ms)
                    ' The decoded image is copied into a new Bitmap so it remains usable after the
                    ' stream is closed; GDI+ images loaded from a stream need that stream to stay
                    ' open.
                    Dim copy As Image = New Bitmap(img)
                    img.Dispose()
                    ms.Close()
                    Return copy
                End Using
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Inverse of getImageFromString: PNG bytes as Base64. A Nothing image gives an empty string,
    ''' and a save failure gives Nothing.
    ''' </summary>
    Public Shared Function getStringFromImage(ByVal img As Image) As String
        Try
            If img Is Nothing = False Then
                Dim ms As New System.IO.MemoryStream
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                Dim res As String = Convert.ToBase64String(ms.ToArray)
                ms.Close()
                Return res
            Else
                Return ""
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' 37.795275593333 is 96 pixels per inch divided by 2.54 cm per inch, so 2 cm gives about 75.59
    ''' px. px2cm divides by the same factor.
    ''' </summary>
    Public Shared Function cm2px(ByVal cm As Double) As Double
        Dim result As Double = cm * 37.795275593333
        Return result
    End Function
    Public Shared Function px2cm(ByVal px As Double) As Double
        Dim result As Double = px / 37.795275593333
        Return result
    End Function

    ''' <summary>
    ''' Splits a call number into stacked display lines and picks a colour for each of up to
    ''' barlevel bar levels. A Nothing or blank call number returns an empty CallNoFormat.
    ''' </summary>
    Public Function getBarColor2(ByVal callnumber As String, ByVal volume As String, ByVal copy As String, ByVal barlevel As Integer) As CallNoFormat
        If callnumber Is Nothing OrElse callnumber.Trim = "" Then
            Return New CallNoFormat()
        End If
        Dim arrSpine As List(Of String) = Nothing

        Dim cnFormat As New CallNoFormat
        Dim callnoSource As String = callnumber.Trim
        ' A leading letter (Latin or the listed Thai range) marks an LC-style number; anything
        ' else, such as a leading digit, is treated as DC.
        Dim cntype As CallNoType = If(Regex.IsMatch(callnoSource, "^[A-Zก-ฮ]+.*"), CallNoType.LC, CallNoType.DC)
        ' Cuts the call number at the first whitespace followed by one of the listed volume, year
        ' or copy markers, case-insensitively. Only the part before the cut is kept, because
        ' volume and copy come from the arguments.
        Dim arrSpine2() As String = Regex.Split(callnoSource.Trim, "\s((เล่มที่)|(เล่ม)|(ล[\.\s*])|(volume)|(vol)|(v[\.\s*])|(ปีที่)|(ปี)|(ฉบับที่)|(ฉบับ)|(ฉ[\.\s*])|(copy)|(c[\.\s*]))", RegexOptions.IgnoreCase)
        callnoSource = arrSpine2(0)
        ' Takes the trailing year, meaning whitespace then a four-digit number not starting with 0
        ' plus everything after it, as the start of the last display line. For example, "QA76.73
        ' J38 2010" gives "2010".
        Dim enumText As String = Regex.Match(callnoSource.Trim, "\s[1-9][0-9]{3}.*$", RegexOptions.IgnoreCase).ToString
        Dim strCallnoDisplay As String = enumText.Trim
        ' A volume starting with a digit gets the shown prefix marker; any other volume text is
        ' appended as is. Copy is handled the same way below.
        If volume IsNot Nothing AndAlso volume.Trim <> "" Then
            If Regex.IsMatch(volume, "^[0-9]+.*") Then
                strCallnoDisplay = strCallnoDisplay & " ล." & volume
            Else
                strCallnoDisplay = strCallnoDisplay & " " & volume
            End If
        End If
        If copy IsNot Nothing AndAlso copy.Trim <> "" Then
            If Regex.IsMatch(copy, "^[0-9]+.*") Then
                strCallnoDisplay = strCallnoDisplay & " ฉ." & copy
            Else
                strCallnoDisplay = strCallnoDisplay & " " & copy
            End If
        End If
        ' Removes the year tail, then splits off the author or cutter part. The cutter is the last
        ' whitespace followed by letters, so "QA76.73 J38" leaves "QA76.73" with strName "J38".
        callnoSource = Regex.Replace(callnoSource.Trim, "\s[1-9][0-9]{3}.*$", "", RegexOptions.IgnoreCase)
        enumText = Regex.Match(callnoSource.Trim, "\s[A-Zก-ฮ]+.*$", RegexOptions.IgnoreCase).ToString
        Dim strName As String = enumText.Trim
        callnoSource = Regex.Replace(callnoSource.Trim, "\s[A-Zก-ฮ]+.*$", "", RegexOptions.IgnoreCase)


        If cntype = CallNoType.LC Then
            ' Breaks the LC class into the leading letter run and the rest. For example, "QA76.73"
            ' gives "QA" and "76.73".
            Dim arr As IEnumerable(Of String) = Regex.Matches(callnoSource.Trim, "(([A-Zก-ฮ]+)|(.+))", RegexOptions.IgnoreCase).Cast(Of Match).Where(Function(m) m.Value.Trim <> "").Select(Function(m) m.Value.Trim())
            arrSpine = arr.ToList()
            ' When the rest begins with a dot, the dot moves onto the letter part. For example,
            ' "QA" and ".5" become "QA." and "5".
            If arrSpine.Count > 1 AndAlso arrSpine(1).StartsWith(".") Then
                arrSpine(0) = arrSpine(0) & "."
                arrSpine(1) = arrSpine(1).Substring(1)
            End If
        End If
        If cntype = CallNoType.LC Then
            callnoSource = If(arrSpine.Count > 1, arrSpine(1), "") & " " & strName

            ' Each space and each dot starts a new line. For example, "76.73 J38" becomes "76",
            ' ".73", "J38", and the class letters are placed on top: QA / 76 / .73 / J38 / 2010.
            callnoSource = callnoSource.Trim.Replace(" ", vbNewLine).Replace(".", vbNewLine & ".")
            If arrSpine.Count > 0 Then
                callnoSource = arrSpine(0) & vbNewLine & callnoSource
            End If
        Else
            callnoSource = callnoSource.Trim & " " & strName
            callnoSource = callnoSource.Trim.Replace(" ", vbNewLine).Replace(".", vbNewLine & ".")
        End If
        If strCallnoDisplay <> "" Then
            callnoSource = callnoSource & vbNewLine & strCallnoDisplay.Trim
        End If
        ' Collapses runs of CRLF left by a dot that followed a space, so no blank lines remain in
        ' the label.
        callnoSource = Regex.Replace(callnoSource, "(\x0D\x0A){2,}", vbNewLine)
        cnFormat.cnFormat = callnoSource
        Dim cnnum1 As String = ""
        Dim cnnum2 As String = ""
        Dim cnnum3 As String = ""
        If cntype = CallNoType.LC Then
            ' LC colour keys: a dot-free prefix of up to three letters whose first letter exists
            ' in lib_callnofirst is split into first letter and remainder. Any other prefix, or a
            ' single letter, is used whole. cnnum3 is the leading number of the class digits, for
            ' example "76.73".
            If Not (arrSpine(0).Contains(".") = False AndAlso arrSpine(0).Length <= 3 AndAlso isExistLCFirst(arrSpine(0).Substring(0, 1))) OrElse arrSpine(0).Length = 1 Then
                cnnum1 = arrSpine(0)
            Else
                cnnum1 = arrSpine(0).Substring(0, 1)
                cnnum2 = arrSpine(0).Substring(1)
            End If
            If arrSpine.Count > 1 AndAlso Regex.IsMatch(arrSpine(1), "^[0-9]+.*") Then
                cnnum3 = Regex.Match(arrSpine(1), "^[0-9]+(\.[0-9]+)?").ToString
            End If
        Else
            ' DC colour keys are the first three characters of the first formatted line, taken
            ' only while each is a digit. For example, "370" gives "3", "7", "0".
            enumText = Regex.Split(callnoSource, "(\x0D\x0A)")(0)
            If IsNumeric(Mid(enumText, 1, 1)) Then
                cnnum1 = Mid(enumText, 1, 1)
                If IsNumeric(Mid(enumText, 2, 1)) Then
                    cnnum2 = Mid(enumText, 2, 1)
                    If IsNumeric(Mid(enumText, 3, 1)) Then
                        cnnum3 = Mid(enumText, 3, 1)
                    End If
                End If
            End If
        End If
        ' Only levels up to barlevel are looked up. A barlevel of 0 or below performs no queries.
        If barlevel >= 1 Then
            cnFormat.cnColor1 = getColor2(cnnum1, cnnum2, cnnum3, 1, cntype)
        End If
        If barlevel >= 2 Then
            cnFormat.cnColor2 = getColor2(cnnum1, cnnum2, cnnum3, 2, cntype)
        End If
        If barlevel >= 3 Then
            cnFormat.cnColor3 = getColor2(cnnum1, cnnum2, cnnum3, 3, cntype)
        End If
        Return cnFormat
    End Function


    ''' <summary>
    ''' Looks up one bar colour by level. A database error, an empty result, or no matching row
    ''' gives white.
    ''' </summary>
    Private Function getColor2(ByVal cnnum1 As String, ByVal cnnum2 As String, ByVal cnnum3 As String, ByVal level As Integer, cntype As CallNoType) As System.Drawing.Color
        Dim params As Database.SQLParam()
        Select Case level
            Case 1
                strSQL = "select cnfirstcolor from lib_callnofirst a "
                strSQL += "where cnfirstcode=:Code1 "
                ' DC codes are padded to hundreds: for 370, level 1 looks up "300".
                If cntype = CallNoType.DC Then
                    cnnum1 = cnnum1 & "00"
                End If
                params = New Database.SQLParam() {New Database.SQLParam(":Code1", cnnum1, OracleDbType.Varchar2, 100)}

            Case 2
                strSQL = "select cnseccolor from lib_callnofirst a, lib_callnosecond b "
                strSQL += "where cnfirstcode=:Code1 and cnseccode=:Code2 and a.cnfirstid=b.cnfirstid"
                ' For 370, level 2 looks up first code "300" with second code "370". For LC, the
                ' second code is the joined prefix, for example "QA" under "Q".
                If cntype = CallNoType.DC Then
                    cnnum2 = cnnum1 & cnnum2 & "0"
                    cnnum1 = cnnum1 & "00"
                Else
                    cnnum2 = cnnum1 & cnnum2
                End If
                params = New Database.SQLParam() {New Database.SQLParam(":Code1", cnnum1, OracleDbType.Varchar2, 100), New Database.SQLParam(":Code2", cnnum2, OracleDbType.Varchar2, 100)}
            Case 3
                ' For DC, level 3 for 370 matches third code "370" under "370" and "300".
                If cntype = CallNoType.DC Then
                    strSQL = "select cnthirdcolor from lib_callnofirst a, lib_callnosecond b, lib_callnothird c "
                    strSQL += "where cnfirstcode=:Code1 and cnseccode=:Code2 and cnthirdcode=:Code3 and a.cnfirstid=b.cnfirstid and b.cnsecid=c.cnsecid"
                    cnnum3 = cnnum1 & cnnum2 & cnnum3
                    cnnum2 = cnnum1 & cnnum2 & "0"
                    cnnum1 = cnnum1 & "00"
                Else
                    ' For LC, level 3 matches when the class number lies inside a third-level code
                    ' stored as "low-high", split at its hyphen and converted to numbers.
                    strSQL = "select cnthirdcolor from lib_callnofirst a, lib_callnosecond b, lib_callnothird c "
                    strSQL += "where cnfirstcode=:Code1 and cnseccode=:Code2 and a.cnfirstid=b.cnfirstid and b.cnsecid=c.cnsecid "
                    strSQL += "and :Code3 between to_number(substr(cnthirdcode,1,instr(cnthirdcode,'-')-1)) and to_number(substr(cnthirdcode,instr(cnthirdcode,'-')+1))"
                    cnnum2 = cnnum1 & cnnum2
                End If

                params = New Database.SQLParam() {New Database.SQLParam(":Code1", cnnum1, OracleDbType.Varchar2, 100), New Database.SQLParam(":Code2", cnnum2, OracleDbType.Varchar2, 100), New Database.SQLParam(":Code3", cnnum3, OracleDbType.Varchar2, 100)}
        End Select
        Dim getSQL As New Database.DbExecute
        Dim result As String = getSQL.GetResult(strSQL, params)
        Dim strError As String = getSQL.GetError
        If strError <> "" Then
            Return Color.White
        Else
            If result = "" Then
                Return Color.White
            End If
            Return ColorTranslator.FromHtml(result)
        End If
    End Function

    'queries
    Private Function isExistLCFirst(ByVal code As String) As Boolean
        Dim params As Database.SQLParam()

        ' count of the colour column counts only rows whose colour is not null, so a code with no
        ' colour reads as absent.
        strSQL = "select count(cnfirstcolor) from lib_callnofirst a where cnfirstcode=:Code1 "
        params = New Database.SQLParam() {New Database.SQLParam(":Code1", code, OracleDbType.Varchar2, 100)}
        Dim getSQL As New Database.DbExecute
        Dim result As Integer = getSQL.ExecuteScalar(strSQL, params)

        Return result > 0
    End Function
End Class
