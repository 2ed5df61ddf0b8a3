''' <summary>
''' Shows one shelf item as a tile with its order id, title, copy and a cover loaded in a
''' WebBrowser. The constructor only stores the values, and Load pushes them into the labels and
''' starts navigation to the cover URL. When the document completes, the first image is rewritten at
''' the browser's size. If no image is found on a non-file page, it falls back to a local
''' placeholder picture.
''' </summary>
Public Class UscItemOnShelf
    Private _id, _url, _altitle As String
    Private _title, _copy As String

    Sub New(ByVal id As String,
            ByVal url As String,
            ByVal alttitle As String,
            ByVal title As String,
            ByVal copy As String)
        InitializeComponent()
        _id = id
        _url = url
        _altitle = alttitle
        _title = title
        _copy = copy
    End Sub

    Private Sub wbsCover_DocumentCompleted(ByVal sender As Object,
                                           ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbsCover.DocumentCompleted
        Dim ubw As System.Windows.Forms.WebBrowser = CType(sender, System.Windows.Forms.WebBrowser)

        If ubw.Document.Body.InnerHtml Is Nothing Then Exit Sub

        If ubw.Document.Images Is Nothing = False AndAlso ubw.Document.Images.Count > 0 Then
            ubw.Document.Write(BelsaVik.ImageOnBrowser.GenWebDocImage(ubw.Document.Images(0),
                                                                   ubw.Size,
                                                                   ubw.Tag.ToString,
                                                                   False))
        ElseIf e.Url.IsFile = False Then
            ' The fallback is a file URL, so the IsFile test keeps a page without images from
            ' triggering this navigation again; spaces are escaped as %20 for the URL.
            ubw.Navigate(("file:///" & My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"))
        End If
    End Sub

    Private Sub UscItemOnShelf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        Me.lblOrder.Text = _id
        Me.lblTitle.Text = _title
        Me.lblCopy.Text = _copy
        ' DocumentCompleted reads this Tag back as the alternative title, so it is set before
        ' navigation begins.
        Me.wbsCover.Tag = _altitle
        ' The tick-count query string makes each load request a distinct URL.
        Me.wbsCover.Navigate(_url & "?r=" & Now.Ticks.ToString)
        Me.ResumeLayout(True)
    End Sub
End Class
