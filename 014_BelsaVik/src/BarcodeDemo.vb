Imports ZXing

''' <summary>
''' Whose label layout a spine-label template follows: with BB the call number stands before the
''' barcode, otherwise after it.
''' </summary>
Public Enum Relations
    Unknown
    BB
    Library
End Enum

Public Module BarcodeGenerator
    ''' <summary>
    ''' Barcode symbologies a label may be encoded in; LocalSettings.SpineLabelEncoded holds the
    ''' number (29 by default).
    ''' </summary>
    Public Enum EncodeType
        Code_128_B = 29
    End Enum
End Module

''' <summary>
''' Draws one label: the library-name section, the call-number section with its coloured bars and
''' the barcode section, each shown or hidden by its flag, sizes in pixels. SpineLabel and the
''' card screens fill the fields, then call DoEncode.
''' </summary>
Public Class BarcodeDemo
    Public gEncodedType As EncodeType = EncodeType.Code_128_B
    Public gBarcode As String = ""
    Public gCallNo As String = ""
    Public gTitle As String = ""
    Public gAccessNo As String = ""
    Public gLibName As String = ""
    Public gRelation As Relations = Relations.Unknown
    Public gLibLogo As Image
    Public gShowFooter As Boolean = True
    Public gHorSpace As Double = 0
    Public gVerSpace As Double = 0

    Public bDisplayBarcode As Boolean = True
    Public bBarcodeHeight As Double = 50
    Public bBarcodeWidth As Double = 190
    Public bShowNumber As Boolean = True
    Public bShowLogo As Boolean = False
    Public bShowName As Boolean = False
    Public bLogoHeight As Double = 0
    Public bLogoWidth As Double = 0
    Public bLabelFont As Font = New Font("Tahoma", 9.75!)
    Public bShowTitle As Boolean = False
    Public bShowAccNo As Boolean = False
    Public bTitleFont As Font = New Font("Tahoma", 9.75!)

    Public cDisplayCallNo As Boolean = True
    Public cBarCount As Integer = 0
    Public BarColor As New List(Of String)
    Public cBarHeight As Double = 0
    Public cCallNoHeight As Double = 113
    Public cCallNoWidth As Double = 132
    Public cPadding As Double = 0
    Public cTextAlign As HorizontalAlignment = HorizontalAlignment.Center
    Public cLabelFont As Font = New Font("Tahoma", 9.75!, FontStyle.Bold)

    Public nDisplayName As Boolean = False
    Public nLogoHeight As Double = 0
    Public nLogoWidth As Double = 0
    Public nNameWidth As Double = 0
    Public nShowName As Boolean = True
    Public nShowLogo As Boolean = True
    Public nLabelFont As Font = New Font("Tahoma", 9.75!)

    Public Shared Function cm2px(ByVal cm As Double) As Double
        Return SpineLabel.cm2px(cm)
    End Function

    Public Shared Function GetFontFromString(ByVal strFont As String) As Font
        Return SpineLabel.getFontFromString(strFont)
    End Function

    Public Shared Function GetStringFromFont(ByVal font As Font) As String
        If font Is Nothing Then Return ""
        Using ms As New IO.MemoryStream
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bf.Serialize(ms, font)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    Public Shared Function GetImageFromString(ByVal strImage As String) As Image
        Return SpineLabel.getImageFromString(strImage)
    End Function

    Public Shared Function GetStringFromImage(ByVal img As Image) As String
        Return SpineLabel.getStringFromImage(img)
    End Function

    ''' <summary>
    ''' The label as one image. isPrint draws on a white background; otherwise the preview keeps
    ''' the section borders visible.
    ''' </summary>
    Public Function DoEncode(ByVal isPrint As Boolean) As Image
        Dim sections As New List(Of KeyValuePair(Of Integer, Action(Of Graphics, Rectangle)))
        Dim h As Integer = CInt(If(cDisplayCallNo, cCallNoHeight, bBarcodeHeight))
        If nDisplayName Then sections.Add(New KeyValuePair(Of Integer, Action(Of Graphics, Rectangle))(CInt(nNameWidth), AddressOf DrawName))
        Dim callNo = New KeyValuePair(Of Integer, Action(Of Graphics, Rectangle))(CInt(cCallNoWidth), AddressOf DrawCallNo)
        Dim barcode = New KeyValuePair(Of Integer, Action(Of Graphics, Rectangle))(CInt(bBarcodeWidth), AddressOf DrawBarcode)
        If gRelation = Relations.BB Then
            If cDisplayCallNo Then sections.Add(callNo)
            If bDisplayBarcode Then sections.Add(barcode)
        Else
            If bDisplayBarcode Then sections.Add(barcode)
            If cDisplayCallNo Then sections.Add(callNo)
        End If
        Dim w As Integer = Math.Max(1, sections.Sum(Function(s) s.Key))
        Dim img As New Bitmap(w, Math.Max(1, h))
        Using g As Graphics = Graphics.FromImage(img)
            g.Clear(Color.White)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Dim x As Integer = 0
            For Each s In sections
                Dim r As New Rectangle(x, 0, s.Key, h)
                s.Value.Invoke(g, r)
                If Not isPrint Then g.DrawRectangle(Pens.LightGray, r.X, r.Y, r.Width - 1, r.Height - 1)
                x += s.Key
            Next
        End Using
        Return img
    End Function

    Private Sub DrawName(g As Graphics, r As Rectangle)
        Dim top As Integer = r.Top
        If nShowLogo AndAlso gLibLogo IsNot Nothing Then
            g.DrawImage(gLibLogo, r.Left + CInt((r.Width - nLogoWidth) / 2), top, CInt(nLogoWidth), CInt(nLogoHeight))
            top += CInt(nLogoHeight)
        End If
        If nShowName AndAlso gLibName <> "" Then
            Dim state = g.Save()
            g.TranslateTransform(r.Left + r.Width / 2.0F, r.Bottom)
            g.RotateTransform(270)
            Dim f As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            g.DrawString(gLibName, nLabelFont, Brushes.Black, New RectangleF(0, -r.Width / 2.0F, r.Bottom - top, r.Width), f)
            g.Restore(state)
        End If
    End Sub

    Private Sub DrawCallNo(g As Graphics, r As Rectangle)
        Dim top As Integer = r.Top
        For i As Integer = 0 To Math.Min(cBarCount, BarColor.Count) - 1
            Using b As New SolidBrush(ColorTranslator.FromHtml(BarColor(i)))
                g.FillRectangle(b, r.Left, top, r.Width, CInt(cBarHeight))
            End Using
            top += CInt(cBarHeight)
        Next
        Dim f As New StringFormat With {.LineAlignment = StringAlignment.Near}
        f.Alignment = If(cTextAlign = HorizontalAlignment.Left, StringAlignment.Near, If(cTextAlign = HorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Center))
        Dim p As Single = CSng(cPadding)
        g.DrawString(gCallNo, cLabelFont, Brushes.Black, New RectangleF(r.Left + p, top + p, r.Width - 2 * p, r.Bottom - top - 2 * p), f)
    End Sub

    Private Sub DrawBarcode(g As Graphics, r As Rectangle)
        Dim top As Integer = r.Top
        Dim centre As New StringFormat With {.Alignment = StringAlignment.Center}
        Dim heading As String = String.Join("  ", {If(bShowTitle, gTitle, ""), If(bShowAccNo, gAccessNo, "")}.Where(Function(s) s <> ""))
        If heading <> "" Then
            g.DrawString(heading, bTitleFont, Brushes.Black, New RectangleF(r.Left, top, r.Width, bTitleFont.Height), centre)
            top += bTitleFont.Height
        End If
        Dim footer As Integer = If(bShowNumber, bLabelFont.Height, 0) + If(bShowName AndAlso gLibName <> "", nLabelFont.Height, 0)
        Dim barH As Integer = Math.Max(1, Math.Min(CInt(bBarcodeHeight), r.Bottom - top - footer))
        If gBarcode <> "" Then
            Dim writer As New BarcodeWriter With {.Format = BarcodeFormat.CODE_128}
            writer.Options = New Common.EncodingOptions With {.Width = r.Width, .Height = barH, .PureBarcode = True, .Margin = 2}
            g.DrawImage(writer.Write(gBarcode), r.Left, top, r.Width, barH)
        End If
        top += barH
        If bShowNumber Then
            g.DrawString(gBarcode, bLabelFont, Brushes.Black, New RectangleF(r.Left, top, r.Width, bLabelFont.Height), centre)
            top += bLabelFont.Height
        End If
        If bShowName AndAlso gLibName <> "" Then g.DrawString(gLibName, nLabelFont, Brushes.Black, New RectangleF(r.Left, top, r.Width, nLabelFont.Height), centre)
        If bShowLogo AndAlso gLibLogo IsNot Nothing Then g.DrawImage(gLibLogo, r.Left, r.Top, CInt(bLogoWidth), CInt(bLogoHeight))
    End Sub
End Class
