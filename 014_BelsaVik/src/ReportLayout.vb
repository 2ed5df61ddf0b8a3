' Rewrites an RDLC report definition on disk so that its spine-label layout matches a LabelSetting
' template and the print document's page setup. setReportLayout loads the template file, zeroes
' the sizes of hidden sections, measures text with SpineLabel helpers and works out centring
' offsets. It then walks the Tablix, Textbox, Image and Rectangle elements by their Name attribute
' and writes sizes, positions, fonts and borders. Every write goes through setNodeProperty, which
' updates or creates a child element. The file is saved over the path it was loaded from, so each
' later load starts from the previous run's values.
Imports System.Data.Common
Imports System.Drawing.Text
Imports System.Drawing.Printing
Public Class ReportLayout

    ''' <summary>
    ''' Sets the text of the first child element named childName, or appends a new element of that
    ''' name in the RDL 2008 namespace when none exists, so repeated runs overwrite rather than
    ''' duplicate. Any exception, such as a Nothing node, is swallowed and leaves the node
    ''' unchanged.
    ''' </summary>
    Private Sub setNodeProperty(ByRef xDoc As System.Xml.XmlDocument, _
                                ByRef xNode As Xml.XmlNode, ByVal childName As String, ByVal childValue As String)
        Try
            Dim isSet As Boolean = False
            For Each xn As Xml.XmlNode In xNode.ChildNodes
                If xn.Name = childName Then
                    isSet = True
                    ' The indexer returns the first child element with this name, which is the one
                    ' the loop just matched.
                    xNode(childName).InnerText = childValue
                    Exit For
                End If
            Next
            If Not isSet Then
                ' A new element must carry the report definition namespace, or it would not belong
                ' to the same RDL vocabulary as its siblings.
                Dim nde As Xml.XmlNode = xDoc.CreateNode(Xml.XmlNodeType.Element, childName, _
                                        "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition")
                nde.InnerText = childValue
                xNode.AppendChild(nde)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the text of the first child element named childName, returning defaultValue when there
    ''' is no such child or when the lookup throws.
    ''' </summary>
    Private Function getNodeProperty(ByRef xNode As Xml.XmlNode, _
                                     ByVal childName As String, ByVal defaultValue As String) As String
        Try
            For Each xn As Xml.XmlNode In xNode.ChildNodes
                If xn.Name = childName Then
                    Return xNode(childName).InnerText
                End If
            Next
            Return defaultValue
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Builds the label layout in centimetres from template, converts column and row sizes to
    ''' inches for the tablix, and takes page size and margins from printDoc. Elements whose Name is
    ''' not matched below are left as they are in the file.
    ''' </summary>
    Public Sub setReportLayout(ByVal template As LabelSetting, ByVal isDemoOne As Boolean, ByVal printDoc As PrintDocument)
        Dim applyBorder As Boolean = True
        Dim nd As System.Xml.XmlNode
        Dim xmlDoc As New Xml.XmlDocument
        ' With no resolver, the loader does not fetch external DTDs or entities that the file may
        ' reference.
        xmlDoc.XmlResolver = Nothing
        ' The path is the application folder plus PolicyManagement/Catalog/Rpt, the template name,
        ' an optional _Demo suffix and .rdlc; the same path is used for saving at the end.
        xmlDoc.Load(My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/Rpt" & template.templateName & If(isDemoOne, "_Demo", "") & ".rdlc")

        ' Hidden sections get zero size here so that the column widths and offsets below collapse
        ' them. These assignments change the template object passed in.
        If Not template.nDisplay Then
            template.nWidth = 0
        End If
        If Not template.nDisplay OrElse Not template.nShowLogo Then
            template.nLogoWidth = 0
            template.nLogoHeight = 0
        End If
        If Not template.cDisplay Then
            template.cWidth = 0
        End If
        If Not template.bDisplay Then
            template.bWidth = 0
        End If
        If Not template.bShowLogo Then
            template.bLogoWidth = 0
            template.bLogoHeight = 0
        End If

        ' Sizes stay 0 unless the matching part is shown, so a hidden part adds nothing to the
        ' height and offset sums below.
        Dim nNameSize As New SizeF(0, 0)
        Dim bNameSize As New SizeF(0, 0)
        Dim fooSize As New SizeF(0, 0)
        Dim bTitleSize As New SizeF(0, 0)
        Dim bAccNoSize As New SizeF(0, 0)
        If template.nDisplay AndAlso template.nShowName Then
            nNameSize = SpineLabel.measureText(template.gLibName, SpineLabel.getFontFromString(template.nLabelFont))
        End If
        If template.bShowName Then
            bNameSize = SpineLabel.measureText(template.gLibName, SpineLabel.getFontFromString(template.bLabelFont))
        End If
        If template.gShowFooter Then
            fooSize = SpineLabel.measureText(SampleTest.barcode, New Font("Tahoma", 10))
        End If
        If template.bShowTitle Then
            bTitleSize = SpineLabel.measureText(template.gLibName, SpineLabel.getFontFromString(template.bTitleFont))
        End If
        If template.bShowAccNo Then
            bAccNoSize = SpineLabel.measureText(template.gLibName, SpineLabel.getFontFromString(template.bTitleFont))
        End If

        ' Sums the heights of the vertical stack in the b column: logo, name, barcode, title and
        ' accession text.
        Dim current_H As Double = 0
        If template.bShowLogo Then
            current_H += template.bLogoHeight
        End If
        If template.bShowName Then
            current_H += SpineLabel.px2cm(bNameSize.Height)
        End If
        current_H += template.bHeight
        If template.bShowTitle Then
            current_H += SpineLabel.px2cm(bTitleSize.Height)
        End If
        If template.bShowAccNo Then
            current_H += SpineLabel.px2cm(bAccNoSize.Height)
        End If

        ' Centres that stack in the label height, clamped at 0. Example: cHeight 3, logo 0.5, name
        ' 0.4, bHeight 1.2 and nothing else gives (3 - 2.1) / 2 = 0.45 cm from the top.
        current_H = (template.cHeight - current_H) / 2
        If current_H < 0 Then current_H = 0

        ' Sums the widths in the n column: the logo plus the name text, whose measured height is
        ' used as a width, plus a 0.2 cm gap when the name is present.
        Dim current_X As Double = 0
        If template.nShowLogo Then
            current_X += template.nLogoWidth
        End If
        If template.nShowName Then
            current_X += SpineLabel.px2cm(nNameSize.Height) + If(nNameSize.Height = 0, 0, 0.2)
        End If

        ' Centres that block horizontally, clamped at 0. Example: nWidth 2, logo 0.8 and name
        ' height 0.5 give 0.8 + 0.5 + 0.2 = 1.5, so the offset is 0.25 cm.
        current_X = (template.nWidth - current_X) / 2
        If current_X < 0 Then current_X = 0

        ' Tablix2 is the label grid. Its columns are, by index, a zero-width spacer, the n column,
        ' the b and c columns, and the horizontal gap. It expects at least five columns and two
        ' rows.
        For Each xn As System.Xml.XmlNode In xmlDoc.GetElementsByTagName("Tablix")
            If xn.Attributes("Name").InnerText = "Tablix2" Then
                nd = xn("TablixBody")("TablixColumns").ChildNodes(0)
                setNodeProperty(xmlDoc, nd, "Width", "0in")
                nd = xn("TablixBody")("TablixColumns").ChildNodes(1)
                ' Template sizes are in cm and tablix sizes are written in inches; 5.08 cm becomes
                ' 2in.
                setNodeProperty(xmlDoc, nd, "Width", (template.nWidth / 2.54) & "in")
                ' The order of the b and c columns follows gRelation: c before b for BB, b before
                ' c otherwise.
                If template.gRelation = Relations.BB Then
                    nd = xn("TablixBody")("TablixColumns").ChildNodes(2)
                    setNodeProperty(xmlDoc, nd, "Width", (template.cWidth / 2.54) & "in")
                    nd = xn("TablixBody")("TablixColumns").ChildNodes(3)
                    setNodeProperty(xmlDoc, nd, "Width", (template.bWidth / 2.54) & "in")
                Else
                    nd = xn("TablixBody")("TablixColumns").ChildNodes(2)
                    setNodeProperty(xmlDoc, nd, "Width", (template.bWidth / 2.54) & "in")
                    nd = xn("TablixBody")("TablixColumns").ChildNodes(3)
                    setNodeProperty(xmlDoc, nd, "Width", (template.cWidth / 2.54) & "in")
                End If
                nd = xn("TablixBody")("TablixColumns").ChildNodes(4)
                setNodeProperty(xmlDoc, nd, "Width", (template.gHorSpace / 2.54) & "in")
                ' Row 0 is the label height. Row 1 is the vertical gap, widened by the footer text
                ' height when a footer is shown.
                nd = xn("TablixBody")("TablixRows").ChildNodes(0)
                setNodeProperty(xmlDoc, nd, "Height", (template.cHeight / 2.54) & "in")
                If template.gShowFooter Then
                    nd = xn("TablixBody")("TablixRows").ChildNodes(1)
                    setNodeProperty(xmlDoc, nd, "Height", ((SpineLabel.px2cm(fooSize.Height) + template.gVerSpace) / 2.54) & "in")
                Else
                    nd = xn("TablixBody")("TablixRows").ChildNodes(1)
                    setNodeProperty(xmlDoc, nd, "Height", (template.gVerSpace / 2.54) & "in")
                End If
            End If
        Next

        ' Tablix1 is collapsed to zero width and height so it takes no space on the page.
        For Each xn As System.Xml.XmlNode In xmlDoc.GetElementsByTagName("Tablix")
            If xn.Attributes("Name").InnerText = "Tablix1" Then
                nd = xn("TablixBody")("TablixColumns").ChildNodes(0)
                setNodeProperty(xmlDoc, nd, "Width", "0in")
                nd = xn("TablixBody")("TablixRows").ChildNodes(0)
                setNodeProperty(xmlDoc, nd, "Height", "0in")
            End If
        Next

        ' Textboxes are matched by name and placed in cm, relative to their own column cell.
        For Each xn As System.Xml.XmlNode In xmlDoc.GetElementsByTagName("Textbox")
            If xn.Attributes("Name").InnerText = "txtBLoc" Then

                ' The font string is parsed once, and its family, size and flags are copied into
                ' the text run style.
                Dim bFont As Font = SpineLabel.getFontFromString(template.bLabelFont)
                Dim bStyle As Xml.XmlNode = xn("Paragraphs")("Paragraph")("TextRuns")("TextRun")("Style")
                setNodeProperty(xmlDoc, bStyle, "FontFamily", bFont.FontFamily.Name)
                setNodeProperty(xmlDoc, bStyle, "FontSize", bFont.SizeInPoints & "pt")
                ' Each style flag is tested on its own, so a combined style such as bold italic
                ' sets both weight and style.
                setNodeProperty(xmlDoc, bStyle, "FontWeight", If(bFont.Bold, "Bold", "Default"))
                setNodeProperty(xmlDoc, bStyle, "FontStyle", If(bFont.Italic, "Italic", "Default"))
                setNodeProperty(xmlDoc, bStyle, "TextDecoration", If(bFont.Underline, "Underline", "Default"))
                bFont = Nothing

                setNodeProperty(xmlDoc, xn, "Left", "0cm")

                ' When the name and barcode do not fit in the label height, the name is pinned to
                ' the top instead of being placed under the centred logo.
                If template.cHeight - template.bHeight - SpineLabel.px2cm(bNameSize.Height) < 0 Then
                    setNodeProperty(xmlDoc, xn, "Top", "0cm")
                Else
                    setNodeProperty(xmlDoc, xn, "Top", current_H + template.bLogoHeight & "cm")
                End If
                setNodeProperty(xmlDoc, xn, "Width", template.bWidth & "cm")
                setNodeProperty(xmlDoc, xn, "Height", SpineLabel.px2cm(bNameSize.Height) & "cm")
            ElseIf xn.Attributes("Name").InnerText = "txtBar1" Then

                ' The bar textboxes stack in the c column, each cBarHeight high. Bar n is shown
                ' only when cBarCount is at least n; otherwise it is sized to zero.
                If template.cBarCount > 0 Then
                    setNodeProperty(xmlDoc, xn, "Left", "0cm")
                    setNodeProperty(xmlDoc, xn, "Top", "0cm")
                    setNodeProperty(xmlDoc, xn, "Width", template.cWidth & "cm")
                    setNodeProperty(xmlDoc, xn, "Height", If(template.cBarHeight < template.cHeight, template.cBarHeight, template.cHeight) & "cm")
                Else
                    setNodeProperty(xmlDoc, xn, "Left", "0cm")
                    setNodeProperty(xmlDoc, xn, "Top", "0cm")
                    setNodeProperty(xmlDoc, xn, "Width", "0cm")
                    setNodeProperty(xmlDoc, xn, "Height", "0cm")
                End If

            ElseIf xn.Attributes("Name").InnerText = "txtBar2" Then

                If template.cBarCount > 1 Then
                    setNodeProperty(xmlDoc, xn, "Left", "0cm")
                    ' A bar whose offset would reach or pass cHeight falls back to the top.
                    ' Example: cBarHeight 0.5 and cHeight 3 put bar 2 at 0.5 cm and bar 3 at 1 cm.
                    setNodeProperty(xmlDoc, xn, "Top", If(template.cBarHeight * 1 < template.cHeight, template.cBarHeight * 1, 0) & "cm")
                    setNodeProperty(xmlDoc, xn, "Width", template.cWidth & "cm")
                    setNodeProperty(xmlDoc, xn, "Height", If(template.cBarHeight < template.cHeight, template.cBarHeight, template.cHeight) & "cm")
                Else
                    setNodeProperty(xmlDoc, xn, "Left", "0cm")
                    setNodeProperty(xmlDoc, xn, "Top", "0cm")
                    setNodeProperty(xmlDoc, xn, "Width", "0cm")
                    setNodeProperty(xmlDoc, xn, "Height", "0cm")
                End If

            ElseIf xn.Attributes("Name").InnerText = "txtBar3" Then

                If template.cBarCount > 2 Then
                    setNodeProperty(xmlDoc, xn, "Left", "0cm")
                    setNodeProperty(xmlDoc, xn, "Top", If(template.cBarHeight * 2 < template.cHeight, template.cBarHeight * 2, 0) & "cm")
                    setNodeProperty(xmlDoc, xn, "Width", template.cWidth & "cm")
                    setNodeProperty(xmlDoc, xn, "Height", If(template.cBarHeight < template.cHeight, template.cBarHeight, template.cHeight) & "cm")
                Else
                    setNodeProperty(xmlDoc, xn, "Left", "0cm")
                    setNodeProperty(xmlDoc, xn, "Top", "0cm")
                    setNodeProperty(xmlDoc, xn, "Width", "0cm")
                    setNodeProperty(xmlDoc, xn, "Height", "0cm")
                End If

            ElseIf xn.Attributes("Name").InnerText = "txtCallno" Then

                ' Alignment goes on the paragraph style, while padding below goes on the textbox
                ' style.
                Dim cStyle As Xml.XmlNode = xn("Paragraphs")("Paragraph")("Style")
                setNodeProperty(xmlDoc, cStyle, "TextAlign", template.cTextAlign.ToString)

                setNodeProperty(xmlDoc, xn, "Left", "0cm")
                ' The call number fills what the bars leave. Example: three bars of 0.5 in cHeight
                ' 3 give top 1.5 and height 1.5. If the bars use the whole height, top and height
                ' are both 0.
                setNodeProperty(xmlDoc, xn, "Top", If(template.cBarHeight * template.cBarCount < template.cHeight, _
                                                      template.cBarHeight * template.cBarCount, 0) & "cm")
                setNodeProperty(xmlDoc, xn, "Width", template.cWidth & "cm")
                setNodeProperty(xmlDoc, xn, "Height", If(template.cBarHeight * template.cBarCount < template.cHeight, _
                                                         template.cHeight - (template.cBarHeight * template.cBarCount), 0) & "cm")

                cStyle = xn("Style")
                setNodeProperty(xmlDoc, cStyle, "PaddingLeft", template.cPadding & "cm")
                setNodeProperty(xmlDoc, cStyle, "PaddingRight", template.cPadding & "cm")

            ElseIf xn.Attributes("Name").InnerText = "txtTitle" Then

                Dim bFont As Font = SpineLabel.getFontFromString(template.bTitleFont)
                Dim bStyle As Xml.XmlNode = xn("Paragraphs")("Paragraph")("TextRuns")("TextRun")("Style")
                setNodeProperty(xmlDoc, bStyle, "FontFamily", bFont.FontFamily.Name)
                setNodeProperty(xmlDoc, bStyle, "FontSize", bFont.SizeInPoints & "pt")
                setNodeProperty(xmlDoc, bStyle, "FontWeight", If(bFont.Bold, "Bold", "Default"))
                setNodeProperty(xmlDoc, bStyle, "FontStyle", If(bFont.Italic, "Italic", "Default"))
                setNodeProperty(xmlDoc, bStyle, "TextDecoration", If(bFont.Underline, "Underline", "Default"))
                bFont = Nothing

                setNodeProperty(xmlDoc, xn, "Left", "0cm")
                ' The title is anchored to the bottom of the label, directly above the accession
                ' number.
                setNodeProperty(xmlDoc, xn, "Top", (template.cHeight - (SpineLabel.px2cm(bTitleSize.Height) + SpineLabel.px2cm(bAccNoSize.Height))) & "cm")
                setNodeProperty(xmlDoc, xn, "Width", template.bWidth & "cm")
                setNodeProperty(xmlDoc, xn, "Height", SpineLabel.px2cm(bTitleSize.Height) & "cm")

            ElseIf xn.Attributes("Name").InnerText = "txtAccNo" Then
                Dim bFont As Font = SpineLabel.getFontFromString(template.bTitleFont)
                Dim bStyle As Xml.XmlNode = xn("Paragraphs")("Paragraph")("TextRuns")("TextRun")("Style")
                setNodeProperty(xmlDoc, bStyle, "FontFamily", bFont.FontFamily.Name)
                setNodeProperty(xmlDoc, bStyle, "FontSize", bFont.SizeInPoints & "pt")
                setNodeProperty(xmlDoc, bStyle, "FontWeight", If(bFont.Bold, "Bold", "Default"))
                setNodeProperty(xmlDoc, bStyle, "FontStyle", If(bFont.Italic, "Italic", "Default"))
                setNodeProperty(xmlDoc, bStyle, "TextDecoration", If(bFont.Underline, "Underline", "Default"))
                bFont = Nothing

                setNodeProperty(xmlDoc, xn, "Left", "0cm")
                ' The accession number sits flush with the bottom edge of the label.
                setNodeProperty(xmlDoc, xn, "Top", (template.cHeight - SpineLabel.px2cm(bAccNoSize.Height)) & "cm")
                setNodeProperty(xmlDoc, xn, "Width", template.bWidth & "cm")
                setNodeProperty(xmlDoc, xn, "Height", SpineLabel.px2cm(bAccNoSize.Height) & "cm")

            End If
        Next

        ' Images are placed with the same stacking and centring offsets as the textboxes.
        For Each xn As System.Xml.XmlNode In xmlDoc.GetElementsByTagName("Image")
            If xn.Attributes("Name").InnerText = "imgBarcode" Then
                setNodeProperty(xmlDoc, xn, "Left", "0cm")
                If template.cHeight - template.bHeight < 0 Then
                    setNodeProperty(xmlDoc, xn, "Top", "0cm")
                Else
                    ' The barcode sits under the centred logo and name. As with the name text, it
                    ' goes to the top when bHeight exceeds the label height.
                    setNodeProperty(xmlDoc, xn, "Top", (current_H + SpineLabel.px2cm(bNameSize.Height) + template.bLogoHeight) & "cm")
                End If

                setNodeProperty(xmlDoc, xn, "Width", template.bWidth & "cm")
                setNodeProperty(xmlDoc, xn, "Height", template.bHeight & "cm")

            ElseIf xn.Attributes("Name").InnerText = "imgBLogo" Then
                ' The b logo is centred across the b width and clipped to that width and to the
                ' label height.
                setNodeProperty(xmlDoc, xn, "Left", If(template.bLogoWidth < template.bWidth, (template.bWidth - template.bLogoWidth) / 2, 0) & "cm")
                setNodeProperty(xmlDoc, xn, "Top", current_H & "cm")
                setNodeProperty(xmlDoc, xn, "Width", If(template.bLogoWidth < template.bWidth, template.bLogoWidth, template.bWidth) & "cm")
                setNodeProperty(xmlDoc, xn, "Height", If(template.bLogoHeight < template.cHeight, template.bLogoHeight, template.cHeight) & "cm")

            ElseIf xn.Attributes("Name").InnerText = "imgNLogo" Then
                ' The n logo starts at the horizontal centring offset and is centred vertically in
                ' the label height.
                setNodeProperty(xmlDoc, xn, "Left", If(template.nLogoWidth < template.nWidth, current_X, 0) & "cm")
                setNodeProperty(xmlDoc, xn, "Top", (template.cHeight - template.nLogoHeight) / 2 & "cm")
                setNodeProperty(xmlDoc, xn, "Width", template.nLogoWidth & "cm")
                setNodeProperty(xmlDoc, xn, "Height", template.nLogoHeight & "cm")
            ElseIf xn.Attributes("Name").InnerText = "imgNLoc" Then
                ' The name block mirrors the logo from the right edge: its left is nWidth minus
                ' its width minus current_X. Example: nWidth 2, width 0.7 and offset 0.25 give
                ' 1.05 cm.
                setNodeProperty(xmlDoc, xn, "Left", If(SpineLabel.px2cm(nNameSize.Height) + If(nNameSize.Height = 0, 0, 0.2) < template.nWidth, template.nWidth - (SpineLabel.px2cm(nNameSize.Height) + If(nNameSize.Height = 0, 0, 0.2)) - current_X, 0) & "cm")
                setNodeProperty(xmlDoc, xn, "Top", "0cm")
                setNodeProperty(xmlDoc, xn, "Width", (SpineLabel.px2cm(nNameSize.Height) + If(nNameSize.Height = 0, 0, 0.2)) & "cm")
                setNodeProperty(xmlDoc, xn, "Height", template.cHeight & "cm")
            End If
        Next

        ' The condition matches only Rectangle2, Rectangle3 and Rectangle4, which get their border
        ' style set.
        For Each xn As System.Xml.XmlNode In xmlDoc.GetElementsByTagName("Rectangle")
            If Not (xn.Attributes("Name").InnerText <> "Rectangle2" AndAlso xn.Attributes("Name").InnerText <> "Rectangle3") OrElse xn.Attributes("Name").InnerText = "Rectangle4" Then
                Dim nStyle As Xml.XmlNode = xn("Style")("Border")
                ' Matching against applyBorder, which is True, gives a solid border when the saved
                ' setting is True and no border otherwise.
                Select Case LocalSettings.Default.SpineLabelBorder
                    Case applyBorder : setNodeProperty(xmlDoc, nStyle, "Style", "Solid")
                    Case Else : setNodeProperty(xmlDoc, nStyle, "Style", "None")
                End Select
            End If
        Next

        ' A zero report width lets the report size itself to its contents.
        nd = xmlDoc("Report")
        setNodeProperty(xmlDoc, nd, "Width", "0in")

        ' page setting
        ' get the margin
        Dim left_m As Double = printDoc.DefaultPageSettings.Margins.Left / 100 * 2.54
        ' Page margins are in hundredths of an inch, so dividing by 100 and multiplying by 2.54
        ' gives cm; a margin of 100 becomes 2.54 cm.
        Dim right_m As Double = printDoc.DefaultPageSettings.Margins.Right / 100 * 2.54
        Dim top_m As Double = printDoc.DefaultPageSettings.Margins.Top / 100 * 2.54
        Dim bottom_m As Double = printDoc.DefaultPageSettings.Margins.Bottom / 100 * 2.54

        ' get the page w X h
        Dim page_w As Double = printDoc.DefaultPageSettings.PaperSize.Width / 100 * 2.54
        Dim page_h As Double = printDoc.DefaultPageSettings.PaperSize.Height / 100 * 2.54

        ' Paper size is swapped here when the page is set to landscape, so the report page matches
        ' the printed orientation.
        If printDoc.DefaultPageSettings.Landscape Then
            nd = xmlDoc("Report")("Page")
            setNodeProperty(xmlDoc, nd, "PageHeight", page_w & "cm")
            nd = xmlDoc("Report")("Page")
            setNodeProperty(xmlDoc, nd, "PageWidth", page_h & "cm")
        Else
            nd = xmlDoc("Report")("Page")
            setNodeProperty(xmlDoc, nd, "PageHeight", page_h & "cm")
            nd = xmlDoc("Report")("Page")
            setNodeProperty(xmlDoc, nd, "PageWidth", page_w & "cm")
        End If
        ' The margins are applied the same way in both orientations.
        nd = xmlDoc("Report")("Page")
        setNodeProperty(xmlDoc, nd, "LeftMargin", left_m & "cm")
        nd = xmlDoc("Report")("Page")
        setNodeProperty(xmlDoc, nd, "RightMargin", right_m & "cm")
        nd = xmlDoc("Report")("Page")
        setNodeProperty(xmlDoc, nd, "TopMargin", top_m & "cm")
        nd = xmlDoc("Report")("Page")
        setNodeProperty(xmlDoc, nd, "BottomMargin", bottom_m & "cm")

        ' The file is overwritten in place, and a failed save is ignored, leaving the previous
        ' file on disk.
        Try
            xmlDoc.Save(My.Application.Info.DirectoryPath & "/PolicyManagement/Catalog/Rpt" & template.templateName & If(isDemoOne, "_Demo", "") & ".rdlc")
        Catch ex As Exception
        End Try
    End Sub

End Class
