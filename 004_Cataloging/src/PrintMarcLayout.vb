Imports System.Runtime.CompilerServices
Imports System.Xml.Linq
Imports System.Globalization


Public Class PrintMarcLayout
    Inherits PrintLayout
    ''' <summary>
    ''' Re-set report layout to fit the printing paper
    ''' </summary>
    ''' <param name="rdlcName">Name of report layout file (.rdlc)</param>
    ''' <param name="printDoc">Printing Document</param>
    ''' <remarks>Replace PrintDocument.DefaultPageSettings.PaperSize value into rdlcName paper PageWidth and PageHeight value. 
    ''' Because Printing Document and RDLC has different unit, we need to convert it first. Printing Document uses hundredths of an inch, one inch is equal to 2.54 cm in RDLC.
    ''' Find "TablixColumn" Nodes inside the Tablix named "Tablix1". Obtain their Width.
    ''' Set last column width to PageWidth - All Column Width - Left Margin - Right Margin - 0.1 cm.
    ''' </remarks>
    Public Sub setReportLayout(ByVal rdlcName As String, ByVal printDoc As System.Drawing.Printing.PrintDocument)
        ' Margins and paper size are in hundredths of an inch; for example, 100 becomes 100 / 100
        ' × 2.54 = 2.54 cm.
        Dim leftMargin As Double = printDoc.DefaultPageSettings.Margins.Left / 100 * 2.54
        Dim rightMargin As Double = printDoc.DefaultPageSettings.Margins.Right / 100 * 2.54
        Dim topMargin As Double = printDoc.DefaultPageSettings.Margins.Top / 100 * 2.54
        Dim bottomMargin As Double = printDoc.DefaultPageSettings.Margins.Bottom / 100 * 2.54

        Dim pageWidth As Double = printDoc.DefaultPageSettings.PaperSize.Width / 100 * 2.54
        Dim pageHeight As Double = printDoc.DefaultPageSettings.PaperSize.Height / 100 * 2.54

        Dim xdoc As XDocument = XDocument.Load(rdlcName)
        setNameSpace(xdoc)

        Dim xn As XElement = findFirstNode(xdoc, "Page", "")
        ' PaperSize gives the portrait dimensions, so landscape swaps height and width.
        If printDoc.DefaultPageSettings.Landscape Then
            setNodeProperty(xn, "PageHeight", pageWidth.ToString(CultureInfo.InvariantCulture) & "cm")
            setNodeProperty(xn, "PageWidth", pageHeight.ToString(CultureInfo.InvariantCulture) & "cm")
        Else
            setNodeProperty(xn, "PageHeight", pageHeight.ToString(CultureInfo.InvariantCulture) & "cm")
            setNodeProperty(xn, "PageWidth", pageWidth.ToString(CultureInfo.InvariantCulture) & "cm")
        End If
        setNodeProperty(xn, "LeftMargin", leftMargin.ToString(CultureInfo.InvariantCulture) & "cm")
        setNodeProperty(xn, "RightMargin", rightMargin.ToString(CultureInfo.InvariantCulture) & "cm")
        setNodeProperty(xn, "TopMargin", topMargin.ToString(CultureInfo.InvariantCulture) & "cm")
        setNodeProperty(xn, "BottomMargin", bottomMargin.ToString(CultureInfo.InvariantCulture) & "cm")

        ' Every Tablix needs a Name attribute, and Tablix1 must exist with at least four
        ' TablixColumn elements, or this throws.
        Dim tablix As XElement = xdoc.Descendants().FirstOrDefault(Function(d) d.Name.LocalName = "Tablix" AndAlso d.Attribute("Name").Value = "Tablix1")
        Dim listCollection As IEnumerable(Of XElement) = tablix.Descendants().Where(Function(d) d.Name.LocalName = "TablixColumn")
        ' width(3) has indices 0 to 3, and index 3 stays 0, so Sum adds only the first three
        ' columns.
        Dim width(3) As Double
        width(0) = Double.Parse(getNodeProperty(listCollection(0), "Width", "0").Replace("cm", ""), CultureInfo.InvariantCulture)
        width(1) = Double.Parse(getNodeProperty(listCollection(1), "Width", "0").Replace("cm", ""), CultureInfo.InvariantCulture)
        width(2) = Double.Parse(getNodeProperty(listCollection(2), "Width", "0").Replace("cm", ""), CultureInfo.InvariantCulture)
        ' The last column takes the leftover width, for example 21.59 - 2.54 - 2.54 - 10 - 0.1 =
        ' 6.41 cm. Widths must be stored in cm to be parsed.
        setNodeProperty(listCollection(3), "Width", (If(printDoc.DefaultPageSettings.Landscape, pageHeight, pageWidth) - leftMargin - rightMargin - width.Sum - 0.1).ToString(CultureInfo.InvariantCulture) & "cm")

        changeVersion(xdoc)

        ' A failed save is passed on to the caller, and the file keeps its previous layout.
        Try
            xdoc.Save(rdlcName)
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
