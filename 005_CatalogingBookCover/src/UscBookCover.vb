''' <summary>
''' Shows a record's cover thumbnail in an embedded browser. Nevigate parses the record number,
''' reloads the download URL and loads the thumbnail; clicking the thumbnail opens the full-size
''' cover in FrmFullBookCover. The button opens FrmBookCover and then reloads the thumbnail. It
''' relies on Nevigate having already set _bibno, _hasBib and dwnUrl.
''' </summary>
Public Class UscBookCover
    Private _bibno As Integer
    Private _hasBib As Boolean = False
    Private _ViewOnly As Boolean = False

    Property ViewOnly As Boolean
        Get
            Return _ViewOnly
        End Get
        Set(ByVal value As Boolean)
            _ViewOnly = value
            btnCover.Visible = Not value
        End Set
    End Property

    Sub Nevigate(ByVal bibid As String)
        _hasBib = False
        If bibid Is Nothing Then Exit Sub
        ' Every "b" is removed, so "b123" gives 123; anything still non-numeric leaves _hasBib
        ' False and loads nothing.
        bibid = bibid.Replace("b", "")
        If Not IsNumeric(bibid) Then Exit Sub

        _bibno = CInt(bibid)
        _hasBib = True
        ' The thumbnail is cleared first (Mono's WebBrowser throws on a Nothing Url, where Windows
        ' shows about:blank).
        wbsCover.Navigate("about:blank")
        getUrlPath()
        ' For record 123 this gives dwnUrl/123/123-fc-t.gif, and showFullCover uses 123-fc-a.jpg
        ' instead.
        Dim urlfile = dwnUrl + "/" & _bibno & "/" & _bibno & "-fc-t.gif"
        Dim ibw As New ImageOnBrowser
        ibw.NavigateUrl(wbsCover, urlfile, Not _ViewOnly, "", New Action(AddressOf showFullCover))

    End Sub
    Private Sub showFullCover()
        Dim urlfile = dwnUrl + "/" & _bibno & "/" & _bibno & "-fc-a.jpg"
        Using fCover As New FrmFullBookCover(urlfile)
            fCover.ShowDialog()
        End Using
    End Sub

    Private Sub btnCover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCover.Click
        If Not _hasBib Then Exit Sub

        Using fBkC As New FrmBookCover(_bibno)
            fBkC.ShowDialog()
        End Using

        Dim urlfile = dwnUrl + "/" & _bibno & "/" & _bibno & "-fc-t.gif"

        Dim ibw As New ImageOnBrowser
        ibw.NavigateUrl(wbsCover, urlfile, Not _ViewOnly, "", CType(Nothing, [Delegate]))


    End Sub
End Class
