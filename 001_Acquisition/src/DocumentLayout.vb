' Reads one location's page, envelope, logo and font settings from the database and writes them
' into a report definition (RDLC XML) file on disk. Load_Setting must run first to fill the
' fields. setDocumentLayout then loads the file at docPath, rewrites each Image's size and
' offsets, the font of each Textbox's first text run, and the Page size and margins, and saves the
' result back over the same file. The private XML helpers read, add, update or remove single child
' elements in the report-definition namespace. The unit helpers convert between centimetres,
' inches, pixels and points.
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Microsoft.Reporting.WinForms

Public Class DocumentLayout
    ''' <summary>
    ''' Page size and margins are in centimetres: setDocumentLayout writes them with a cm suffix and
    ''' converts them to inches for the logo offset.
    ''' </summary>
    Dim _marginRight As Double
    Dim _marginLeft As Double
    Dim _pageWidth As Double
    Dim _pageHeight As Double
    Dim _marginTop As Double
    Dim _marginBottom As Double
    Dim _isLandscape As Boolean

    ''' <summary>
    ''' Path of the report definition that setDocumentLayout both reads and overwrites, so it must
    ''' be set before that call.
    ''' </summary>
    Dim _docPath As String
    Dim _logoHeight As Double
    Dim _logoWidth As Double
    ''' <summary>
    ''' Logo offsets are in inches. Only this initializer sets the top offset, so every Image gets
    ''' Top 0in.
    ''' </summary>
    Dim _logoTop As Double = 0
    Dim _logoPosition As Double
    Dim _isLogoLeft As Boolean
    Dim _isLogoRight As Boolean
    Dim _isLogoCenter As Boolean


    ''' <summary>
    ''' Default alignment text. Load_Setting replaces it only when a matching flag is set, so with
    ''' no flags it stays Center.
    ''' </summary>
    Dim _titlePosition As String = "Center"
    Dim _titleSize As Integer
    Dim _istitleLeft As Boolean
    Dim _istitleRight As Boolean
    Dim _istitleCenter As Boolean
    Dim _istitleReg As Boolean
    Dim _istitleBold As Boolean
    Dim _istitleItalic As Boolean
    Dim _istitleUnder As Boolean

    Dim _noPosition As String = "Center"
    Dim _noSize As Integer
    Dim _isnoLeft As Boolean
    Dim _isnoRight As Boolean
    Dim _isnoCenter As Boolean
    Dim _isnoReg As Boolean
    Dim _isnoBold As Boolean
    Dim _isnoItalic As Boolean
    Dim _isnoUnder As Boolean

    Dim _datePosition As String = "Center"
    Dim _dateSize As Integer
    Dim _isdateLeft As Boolean
    Dim _isdateRight As Boolean
    Dim _isdateCenter As Boolean
    Dim _isdateReg As Boolean
    Dim _isdateBold As Boolean
    Dim _isdateItalic As Boolean
    Dim _isdateUnder As Boolean

    ''' <summary>
    ''' Envelope page width and height in centimetres, used instead of the page size when
    ''' setDocumentLayout is called with isEnvelope.
    ''' </summary>
    Dim _enW As Double
    Dim _enH As Double

    Dim _fontSize As Double
    Dim _fontFamily As String

    Dim _enfontSize As Double
    Dim _enfontFamily As String


    Public Property docPath As String
        Set(ByVal value As String)
            _docPath = value
        End Set
        Get
            Return _docPath
        End Get
    End Property

    Dim strSQL As String = ""

    ''' <summary>
    ''' Fills every layout field from the setting rows whose locationid matches the configured
    ''' location, then derives the logo's horizontal offset and the three alignment strings from the
    ''' flags.
    ''' </summary>
    Public Sub Load_Setting()
        strSQL = "select * from lib_acqdocumentsetting where locationid=" & BelsaVik.Library.LibConfig.LocationID & ""

        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)
        ' Each row overwrites the numeric and text fields, so with several rows the last one wins.
        ' With no rows the numbers stay 0 and the font names stay Nothing.
        For Each dr As DataRow In dt.Rows
            _marginRight = dr("marginRight")
            _marginLeft = dr("marginLeft")
            _pageWidth = dr("pageWidth")
            _pageHeight = dr("pageHeight")
            _enW = dr("ENVELOPEWIDTH")
            _enH = dr("ENVELOPEHEIGHT")
            _marginTop = dr("marginTop")
            _marginBottom = dr("marginBottom")
            _logoHeight = dr("logoheight")
            _logoWidth = dr("logowidth")
            _fontFamily = dr("fontname").ToString
            ' CInt rounds each stored size to a whole number, so the later "pt" text never carries
            ' a decimal separator whatever the current culture.
            _fontSize = CInt(dr("fontsize"))

            _enfontFamily = dr("enfontname").ToString
            _enfontSize = CInt(dr("enfontsize"))

            _titleSize = CInt(dr("titlesize"))
            _noSize = CInt(dr("docnosize"))
            _dateSize = CInt(dr("datesize"))
            ' Flags are only ever set to True and never reset, so a second call keeps any flag set
            ' by an earlier call or an earlier row.
            If CInt(dr("logoleft")) = 1 Then
                _isLogoLeft = True
            End If
            If CInt(dr("logocenter")) = 1 Then
                _isLogoCenter = True
            End If
            If CInt(dr("logoright")) = 1 Then
                _isLogoRight = True
            End If
            If CInt(dr("titleleft")) = 1 Then
                _istitleLeft = True
            End If
            If CInt(dr("titlecenter")) = 1 Then
                _istitleCenter = True
            End If
            If CInt(dr("titleright")) = 1 Then
                _istitleRight = True
            End If
            If CInt(dr("titleregular")) = 1 Then
                _istitleReg = True
            End If
            If CInt(dr("titlebold")) = 1 Then
                _istitleBold = True
            End If
            If CInt(dr("titleitalic")) = 1 Then
                _istitleItalic = True
            End If
            If CInt(dr("titleunderline")) = 1 Then
                _istitleUnder = True
            End If
            If CInt(dr("docnoleft")) = 1 Then
                _isnoLeft = True
            End If
            If CInt(dr("docnocenter")) = 1 Then
                _isnoCenter = True
            End If
            If CInt(dr("docnoright")) = 1 Then
                _isnoRight = True
            End If
            If CInt(dr("docnoregular")) = 1 Then
                _isnoReg = True
            End If
            If CInt(dr("docnobold")) = 1 Then
                _isnoBold = True
            End If
            If CInt(dr("docnoitalic")) = 1 Then
                _isnoItalic = True
            End If
            If CInt(dr("docnounderline")) = 1 Then
                _isnoUnder = True
            End If
            If CInt(dr("dateleft")) = 1 Then
                _isdateLeft = True
            End If
            If CInt(dr("datecenter")) = 1 Then
                _isdateCenter = True
            End If
            If CInt(dr("dateright")) = 1 Then
                _isdateRight = True
            End If
            If CInt(dr("dateregular")) = 1 Then
                _isdateReg = True
            End If
            If CInt(dr("datebold")) = 1 Then
                _isdateBold = True
            End If
            If CInt(dr("dateitalic")) = 1 Then
                _isdateItalic = True
            End If
            If CInt(dr("dateunderline")) = 1 Then
                _isdateUnder = True
            End If
        Next

        ' The offset is measured in inches from the left edge of the printable width (page width
        ' minus both margins). Example: page 21 cm, margins 2 and 2, logo 4 cm gives 17/2.54 -
        ' 4/2.54 ≈ 5.118 in when right-aligned and ≈ 2.559 in when centred. With no flag set it
        ' stays 0.
        If _isLogoLeft = True Then
            _logoPosition = 0
        End If
        If _isLogoRight = True Then
            _logoPosition = cm2in(_pageWidth - _marginLeft - _marginRight) - cm2in(_logoWidth)
        End If
        If _isLogoCenter = True Then
            _logoPosition = (cm2in(_pageWidth - _marginLeft - _marginRight) - cm2in(_logoWidth)) / 2
        End If

        ' The checks run Left, Right, Center, so when several flags are set the later one wins:
        ' Center over Right over Left. The same order applies to the logo, document number and
        ' date.
        If _istitleLeft = True Then
            _titlePosition = "Left"
        End If
        If _istitleRight = True Then
            _titlePosition = "Right"
        End If
        If _istitleCenter = True Then
            _titlePosition = "Center"
        End If

        If _isnoLeft = True Then
            _noPosition = "Left"
        End If
        If _isnoRight = True Then
            _noPosition = "Right"
        End If
        If _isnoCenter = True Then
            _noPosition = "Center"
        End If

        If _isdateLeft = True Then
            _datePosition = "Left"
        End If
        If _isdateRight = True Then
            _datePosition = "Right"
        End If
        If _isdateCenter = True Then
            _datePosition = "Center"
        End If

    End Sub
    ''' <summary>
    ''' Sets the text of the first child element named childName, or appends a new one if there is
    ''' none. Any exception is swallowed, so on a failure that property is left unchanged without
    ''' notice.
    ''' </summary>
    Private Sub setNodeProperty(ByRef xDoc As XmlDocument, ByRef xNode As XmlNode, ByVal childName As String, ByVal childValue As String)
        Try
            Dim isExistNode As Boolean = False
            For Each vNode As XmlNode In xNode.ChildNodes
                If vNode.Name = childName Then
                    isExistNode = True
                    xNode(childName).InnerText = childValue
                    Exit For
                End If
            Next
            If isExistNode = False Then
                ' The new element is created in the 2008 report-definition namespace, so it
                ' matches the default namespace of the report's own elements rather than getting
                ' an empty one.
                Dim tNode As XmlNode = xDoc.CreateNode(XmlNodeType.Element, childName, "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition")
                tNode.InnerText = childValue
                xNode.AppendChild(tNode)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first child whose name equals childName and does nothing when there is no
    ''' match.
    ''' </summary>
    Private Sub removeNodeProperty(ByRef xNode As XmlNode, ByVal childName As String)
        For Each vNode As XmlNode In xNode.ChildNodes
            If vNode.Name = childName Then
                xNode.RemoveChild(xNode(childName))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the text of the first child named childName. It returns defaultValue when there is
    ''' no such child or when reading throws.
    ''' </summary>
    Private Function getNodeProperty(ByRef xNode As XmlNode, ByVal childName As String, ByVal defaultValue As String) As String
        Dim value As String = ""
        Try
            For Each vNode As XmlNode In xNode.ChildNodes
                If vNode.Name = childName Then
                    value = xNode(childName).InnerText
                    Return value
                End If
            Next
            Return defaultValue
        Catch ex As Exception
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Call after Load_Setting and after docPath is set; otherwise zero sizes and Nothing font
    ''' names are written into the file.
    ''' </summary>
    Public Sub setDocumentLayout(ByVal printDoc As System.Drawing.Printing.PrintDocument, Optional ByVal isEnvelope As Boolean = False)
        Dim xDoc As New XmlDocument
        xDoc.Load(_docPath)

        Dim xNodeStyle As XmlNode
        ' Every Image in the report gets the same logo size and position, converted from
        ' centimetres to inches.
        For Each vTextNode As XmlNode In xDoc.GetElementsByTagName("Image")
            ' InvariantCulture keeps a dot as the decimal separator, as the report definition's
            ' size strings expect, regardless of the machine's locale.
            setNodeProperty(xDoc, vTextNode, "Height", cm2in(_logoHeight).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in")
            setNodeProperty(xDoc, vTextNode, "Width", cm2in(_logoWidth).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in")
            setNodeProperty(xDoc, vTextNode, "Left", _logoPosition.ToString(System.Globalization.CultureInfo.InvariantCulture) & "in")
            setNodeProperty(xDoc, vTextNode, "Top", _logoTop.ToString(System.Globalization.CultureInfo.InvariantCulture) & "in")
        Next
        If isEnvelope = True Then
            For Each vTextNode As XmlNode In xDoc.GetElementsByTagName("Textbox")
                ' Only the first Paragraph and TextRun of each Textbox are restyled. A Textbox
                ' lacking this chain makes the indexer return Nothing, and the exception raised
                ' then occurs outside setNodeProperty's handler.
                xNodeStyle = vTextNode("Paragraphs")("Paragraph")("TextRuns")("TextRun")("Style")
                setNodeProperty(xDoc, xNodeStyle, "FontFamily", _enfontFamily)
                setNodeProperty(xDoc, xNodeStyle, "FontSize", _enfontSize & "pt")
            Next

            ' The Page element is looked up directly under the root Report element before each
            ' property is set.
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "PageHeight", _enH.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "PageWidth", _enW.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")

            xNodeStyle = xDoc("Report")("Page")
            ' Envelopes use fixed 1 cm margins on all sides instead of the stored page margins.
            setNodeProperty(xDoc, xNodeStyle, "LeftMargin", "1cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "RightMargin", "1cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "TopMargin", "1cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "BottomMargin", "1cm")
        Else

            For Each vTextNode As XmlNode In xDoc.GetElementsByTagName("Textbox")
                xNodeStyle = vTextNode("Paragraphs")("Paragraph")("TextRuns")("TextRun")("Style")
                setNodeProperty(xDoc, xNodeStyle, "FontFamily", _fontFamily)
                setNodeProperty(xDoc, xNodeStyle, "FontSize", _fontSize & "pt")
            Next

            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "PageHeight", _pageHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "PageWidth", _pageWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")

            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "LeftMargin", _marginLeft.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "RightMargin", _marginRight.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "TopMargin", _marginTop.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")
            xNodeStyle = xDoc("Report")("Page")
            setNodeProperty(xDoc, xNodeStyle, "BottomMargin", _marginBottom.ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm")
        End If

        ' Saving overwrites the loaded file, so later calls start from the already modified
        ' layout.
        xDoc.Save(_docPath)

    End Sub
    Private Function in2cm(ByVal inc As Double) As Double
        Dim cm As Double
        ' 2.54 centimetres per inch.
        cm = inc * 2.54
        Return cm
    End Function


    Private Function cm2in(ByVal cm As Double) As Double
        Dim inc As Double
        inc = cm / 2.54
        Return inc
    End Function
    Private Function cm2px(ByVal cm As Double) As Double
        Dim px As Double
        ' Pixels per centimetre at 96 dpi (96 / 2.54).
        px = cm * 37.795275593333
        Return px
    End Function

    Private Function px2cm(ByVal px As Double) As Double
        Dim cm As Double
        cm = px / 37.795275593333
        Return cm
    End Function

    Private Function pt2cm(ByVal pt As Double) As Double
        Dim cm As Double
        ' About 72 / 2.54 typographic points per centimetre.
        cm = pt / 28.34
        Return cm
    End Function
End Class
