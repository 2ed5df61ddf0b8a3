' Rewrites the page geometry of a report definition file on disk so that it matches a printer's
' current page settings. Both report-specific classes follow the same sequence. They convert the
' printer's margins and paper size to centimetres and load the file into an XmlDocument. They
' widen the last column of the table named Tablix1 to fill the rest of the printable width, zero
' the report width and body height, and write the page size and margins. They then save over the
' same file, and every element write goes through the shared setNodeProperty.
Option Explicit On

Imports System.Xml

Public Class PrintLayout

    ''' <summary>
    ''' Sets the text of the first child element of xNode named childName, creating and appending
    ''' that element when it is absent. A new element is created in the 2008 report-definition
    ''' namespace rather than with no namespace. Any exception, such as one from a Nothing node, is
    ''' swallowed and leaves the document unchanged.
    ''' </summary>
    Friend Sub setNodeProperty(ByRef xDoc As XmlDocument, ByRef xNode As XmlNode, childName As String, childValue As String)
        Try
            Dim isHave As Boolean = False
            ' The match is on Name, which includes any prefix. The indexer used below returns the
            ' first such child, so when there are duplicates only the first is updated.
            isHave = xNode.ChildNodes.Cast(Of XmlNode)().Any(Function(x) x.Name = childName) 'มีนี้อยแล้วหรือยัง
            If isHave Then
                xNode(childName).InnerText = childValue
            Else
                Dim xChildNode As XmlNode = xDoc.CreateNode(XmlNodeType.Element, childName, "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition")
                xChildNode.InnerText = childValue
                xNode.AppendChild(xChildNode)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the text of the first child named childName. It returns defaultValue when there is no
    ''' such child or when anything throws, for example when xNode is Nothing.
    ''' </summary>
    Friend Function getNodeProperty(ByRef xNode As XmlNode, childName As String, defaultValue As String) As String
        Try
            Dim isHave As Boolean = False
            isHave = xNode.ChildNodes.Cast(Of XmlNode)().Any(Function(x) x.Name = childName) 'มีนี้อยแล้วหรือยัง
            If isHave Then
                Return xNode(childName).InnerText
            Else
                Return defaultValue
            End If
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

End Class

Public Class PrintMarcLayout
    Inherits PrintLayout

    Public Sub setReportLayout(rdlcName As String, printDoc As Drawing.Printing.PrintDocument)
        ' Margins and PaperSize are in hundredths of an inch, so dividing by 100 and multiplying
        ' by 2.54 gives centimetres: a margin of 100 becomes 2.54 and a paper width of 850 becomes
        ' 21.59.
        Dim marginLeft As Double = printDoc.DefaultPageSettings.Margins.Left / 100 * 2.54
        Dim marginRight As Double = printDoc.DefaultPageSettings.Margins.Right / 100 * 2.54
        Dim marginTop As Double = printDoc.DefaultPageSettings.Margins.Top / 100 * 2.54
        Dim marginBottom As Double = printDoc.DefaultPageSettings.Margins.Bottom / 100 * 2.54
        Dim paperWidth As Double = printDoc.DefaultPageSettings.PaperSize.Width / 100 * 2.54
        Dim paperHeight As Double = printDoc.DefaultPageSettings.PaperSize.Height / 100 * 2.54
        Dim xNode As XmlNode
        Dim xDoc As New XmlDocument
        xDoc.Load(rdlcName)

        ' First throws if no Tablix is named Tablix1, and so does any Tablix without a Name
        ' attribute that comes before it. Neither error is caught, so the file is then left
        ' unsaved.
        Dim tablix As XmlNode = xDoc.GetElementsByTagName("Tablix").Cast(Of XmlNode)().First(Function(x) x.Attributes("Name").InnerText = "Tablix1")
        Dim totalWidth As Double = 0
        ' Each width is stored with a cm suffix, which is stripped before parsing, so a width in
        ' any other unit makes CDbl throw.
        totalWidth += CDbl(tablix("TablixBody")("TablixColumns").ChildNodes(0)("Width").InnerText.Replace("cm", ""))
        totalWidth += CDbl(tablix("TablixBody")("TablixColumns").ChildNodes(1)("Width").InnerText.Replace("cm", ""))
        totalWidth += CDbl(tablix("TablixBody")("TablixColumns").ChildNodes(2)("Width").InnerText.Replace("cm", ""))
        xNode = tablix("TablixBody")("TablixColumns").ChildNodes(3)
        ' The fourth column takes the printable width left after the first three. With paper
        ' 21.59, margins of 2.54 each and columns of 3, 4 and 5, it becomes 16.51 - 12 = 4.51cm,
        ' and it goes negative when the first three are wider than the printable area.
        setNodeProperty(xDoc, xNode, "Width", CStr(paperWidth - marginLeft - marginRight - totalWidth) & "cm")

        setNodeProperty(xDoc, xDoc("Report"), "Width", "0cm")
        setNodeProperty(xDoc, xDoc("Report")("Body"), "Height", "0cm")

        ' PaperSize is not rotated by the Landscape flag, so in landscape its width and height are
        ' swapped when written as page height and page width.
        If printDoc.DefaultPageSettings.Landscape Then
            setNodeProperty(xDoc, xDoc("Report")("Page"), "PageHeight", CStr(paperWidth) & "cm")
            setNodeProperty(xDoc, xDoc("Report")("Page"), "PageWidth", CStr(paperHeight) & "cm")
        Else
            setNodeProperty(xDoc, xDoc("Report")("Page"), "PageHeight", CStr(paperHeight) & "cm")
            setNodeProperty(xDoc, xDoc("Report")("Page"), "PageWidth", CStr(paperWidth) & "cm")
        End If
        setNodeProperty(xDoc, xDoc("Report")("Page"), "LeftMargin", CStr(marginLeft) & "cm")
        setNodeProperty(xDoc, xDoc("Report")("Page"), "RightMargin", CStr(marginRight) & "cm")
        setNodeProperty(xDoc, xDoc("Report")("Page"), "TopMargin", CStr(marginTop) & "cm")
        setNodeProperty(xDoc, xDoc("Report")("Page"), "BottomMargin", CStr(marginBottom) & "cm")

        ' A failed save is ignored, which leaves the file on disk as it was before this call.
        Try
            xDoc.Save(rdlcName)
        Catch ex As Exception
        End Try
    End Sub

End Class

Public Class PrintNewCardLayout
    Inherits PrintLayout

    ''' <summary>
    ''' Follows the same sequence as the MARC layout, but for a table whose second column absorbs
    ''' the remaining width. The element lookups below also accept files with or without
    ''' ReportSections.
    ''' </summary>
    Public Sub setReportLayout(rdlcName As String, printDoc As Drawing.Printing.PrintDocument)
        Dim marginLeft As Double = printDoc.DefaultPageSettings.Margins.Left / 100 * 2.54
        Dim marginRight As Double = printDoc.DefaultPageSettings.Margins.Right / 100 * 2.54
        Dim marginTop As Double = printDoc.DefaultPageSettings.Margins.Top / 100 * 2.54
        Dim marginBottom As Double = printDoc.DefaultPageSettings.Margins.Bottom / 100 * 2.54
        Dim paperWidth As Double = printDoc.DefaultPageSettings.PaperSize.Width / 100 * 2.54
        Dim paperHeight As Double = printDoc.DefaultPageSettings.PaperSize.Height / 100 * 2.54
        Dim xNode As XmlNode
        Dim xDoc As New XmlDocument
        xDoc.Load(rdlcName)

        Dim tablix As XmlNode = xDoc.GetElementsByTagName("Tablix").Cast(Of XmlNode)().First(Function(x) x.Attributes("Name").InnerText = "Tablix1")
        Dim totalWidth As Double = 0
        totalWidth += CDbl(tablix("TablixBody")("TablixColumns").ChildNodes(0)("Width").InnerText.Replace("cm", ""))
        xNode = tablix("TablixBody")("TablixColumns").ChildNodes(1)
        setNodeProperty(xDoc, xNode, "Width", CStr(paperWidth - marginLeft - marginRight - totalWidth) & "cm")

        ' Files that group content under ReportSections keep the report width on the ReportSection
        ' element rather than on Report, so the zero width is written there.
        If xDoc.GetElementsByTagName("ReportSections").Count = 0 Then
            setNodeProperty(xDoc, xDoc("Report"), "Width", "0cm")
        Else
            setNodeProperty(xDoc, xDoc("Report")("ReportSections")("ReportSection"), "Width", "0cm")
        End If

        ' Takes the first Body anywhere in the document, inside a ReportSection or not. If there
        ' is none, the list gives Nothing and setNodeProperty silently skips the write; the same
        ' holds for Page below.
        xNode = xDoc.GetElementsByTagName("Body")(0)
        setNodeProperty(xDoc, xNode, "Height", "0cm")

        xNode = xDoc.GetElementsByTagName("Page")(0)
        If printDoc.DefaultPageSettings.Landscape Then
            setNodeProperty(xDoc, xNode, "PageHeight", CStr(paperWidth) & "cm")
            setNodeProperty(xDoc, xNode, "PageWidth", CStr(paperHeight) & "cm")
        Else
            setNodeProperty(xDoc, xNode, "PageHeight", CStr(paperHeight) & "cm")
            setNodeProperty(xDoc, xNode, "PageWidth", CStr(paperWidth) & "cm")
        End If
        setNodeProperty(xDoc, xNode, "LeftMargin", CStr(marginLeft) & "cm")
        setNodeProperty(xDoc, xNode, "RightMargin", CStr(marginRight) & "cm")
        setNodeProperty(xDoc, xNode, "TopMargin", CStr(marginTop) & "cm")
        setNodeProperty(xDoc, xNode, "BottomMargin", CStr(marginBottom) & "cm")

        Try
            xDoc.Save(rdlcName)
        Catch ex As Exception
        End Try
    End Sub

End Class
