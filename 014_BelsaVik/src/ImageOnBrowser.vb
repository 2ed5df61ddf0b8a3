' Loads an image URL into a WinForms WebBrowser and, once the page completes, rewrites it as a
' bordered HTML page that shows the first image scaled to fit. The page can add a hand cursor, a
' tooltip and a left-click callback. Pages without an image fall back to a local placeholder file
' built from an embedded resource. Every overload ends in the seven-argument NavigateUrl, which
' attaches its handler before it navigates.
Imports System.Windows.Forms

Public Class ImageOnBrowser
    ''' <summary>
    ''' This overload has no errorUrl, and the trailing args are handed to the click delegate.
    ''' </summary>
    Public Sub NavigateUrl(ByRef wbs As WebBrowser, ByVal url As String, ByVal handcursor As Boolean, tooltip As String, mouseup As [Delegate], ParamArray args() As Object)
        NavigateUrl(wbs, url, handcursor, tooltip, "", mouseup, args)
    End Sub

    ''' <summary>
    ''' As above, but a page without an image shows errorUrl (a local file path) instead of the
    ''' placeholder cover.
    ''' </summary>
    Public Sub NavigateUrl(ByRef wbs As WebBrowser, ByVal url As String, ByVal handcursor As Boolean, Optional tooltip As String = "", Optional errorUrl As String = "", Optional mouseup As [Delegate] = Nothing)
        NavigateUrl(wbs, url, handcursor, tooltip, errorUrl, mouseup, New Object() {})
    End Sub

    Public Sub NavigateUrl(ByRef wbs As WebBrowser, ByVal url As String, ByVal handcursor As Boolean, tooltip As String, errorUrl As String, mouseup As [Delegate], ParamArray args() As Object)
        AddHandler wbs.DocumentCompleted, Sub(s As Object, e As WebBrowserDocumentCompletedEventArgs)
                                              Dim wbc As WebBrowser = DirectCast(s, WebBrowser)
                                              If wbc.Document.Body.InnerHtml Is Nothing Then
                                                  Exit Sub
                                              End If

                                              If wbc.Document.Images IsNot Nothing AndAlso wbc.Document.Images.Count > 0 Then

                                                  ' Writing the generated HTML replaces the page, so
                                                  ' the mouse handler is attached to the new body
                                                  ' afterwards and invokes mouseup with args on a left
                                                  ' click.
                                                  wbc.Document.Write(ImageOnBrowser.GenWebDocImage(wbc.Document.Images(0), wbc.Size, tooltip, handcursor))
                                                  AddHandler wbc.Document.Body.MouseUp, Sub(s2 As Object, e2 As HtmlElementEventArgs) If (e2.MouseButtonsPressed = MouseButtons.Left AndAlso mouseup IsNot Nothing) Then mouseup.DynamicInvoke(args)
                                              Else
                                                  ' Only non-file pages fall back, so when the
                                                  ' placeholder file itself loads without an image the
                                                  ' handler does not navigate again in a loop.
                                                  If e.Url.IsFile = False Then
                                                      ' A non-empty errorUrl takes precedence; the default
                                                      ' path arrives with spaces as %20, and UrlDecode
                                                      ' restores them for the File.Exists check.
                                                      Dim deffile As String = System.Web.HttpUtility.UrlDecode(If(errorUrl = "", getDefaultCover(), errorUrl))
                                                      If IO.File.Exists(deffile) Then
                                                          wbc.Navigate(String.Concat("file:///", deffile))
                                                      Else
                                                          wbc.Url = Nothing
                                                      End If
                                                  End If

                                              End If
                                          End Sub
        ' The tick-count query string makes each request URL different, so the browser fetches the
        ' image afresh instead of reusing a cached copy.
        wbs.Navigate(url + "?r=" + Now.Ticks.ToString)
    End Sub
    Public Shared Function GenWebDocImage(ByVal imgHtml As HtmlElement, ByVal browserSize As Size, Optional ByVal tooltip As String = "", Optional ByVal handCursor As Boolean = False) As String
        Dim srcVal = imgHtml.GetAttribute("src")
        Dim width = CInt(imgHtml.GetAttribute("width"))
        Dim height = CInt(imgHtml.GetAttribute("height"))

        ' Images larger than the browser in either dimension are scaled by the smaller ratio to
        ' keep their shape: 400x600 in a 200x200 browser gives ratios 0.5 and 0.333, so the result
        ' is 133x200.
        If width > browserSize.Width OrElse height > browserSize.Height Then

            Dim w1 As Integer = width
            Dim h1 As Integer = height

            Dim ratioW As Single = browserSize.Width / w1
            Dim ratioH As Single = browserSize.Height / h1

            Dim asp As Single = If(ratioH < ratioW, ratioH, ratioW)

            Dim w2 As Integer = CInt(w1 * asp)
            Dim h2 As Integer = CInt(h1 * asp)

            width = w2
            height = h2
        End If
        Dim imgCursor As String

        imgCursor = "cursor:default;"
        If handCursor Then imgCursor = "cursor:hand;"

        Dim htmlTag = ""
        htmlTag += "<html><body style='margin:0;" + imgCursor + "' bgcolor='#dcdcdc'>"
        htmlTag += "<table cellspacing=0 cellpadding=0 width=100% height=100% title='" + tooltip + "' border='1' style='border-collapse:collapse; border-style:solid;'><tr valign='middle'><td align='center'>"
        ' Width and height are each reduced by 8, so an image that exactly fits at 200x200 is
        ' drawn at 192x192.
        htmlTag += "<img src=""" + srcVal + """ width=" + (width - 8).ToString + " height=" + (height - 8).ToString + " />"
        htmlTag += "</td></tr></table></body></html>"
        Return htmlTag
    End Function

    ''' <summary>
    ''' The placeholder is kept beside the executable and is written from the noimage resource as a
    ''' PNG only when missing; spaces are encoded so the path can be used in a file URL.
    ''' </summary>
    Private Function getDefaultCover() As String
        Dim defFile As String = My.Application.Info.DirectoryPath + "/NoImageBook.png"
        If IO.File.Exists(defFile) = False Then
            Using memStream As New IO.MemoryStream
                My.Resources.noimage.Save(memStream, Imaging.ImageFormat.Png)
                Dim binWrite As New IO.BinaryWriter(IO.File.OpenWrite(defFile))
                binWrite.Write(memStream.ToArray())
                binWrite.Flush()
                binWrite.Close()
            End Using
        End If
        Return defFile.Replace(" ", "%20")
    End Function
End Class
