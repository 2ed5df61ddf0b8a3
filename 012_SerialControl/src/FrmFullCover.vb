Public NotInheritable Class FrmFullCover

    Public Sub New(ByVal url As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _url = url

    End Sub

    Private Sub FrmFullBookCover_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The tick count makes every load a different URL, so the browser fetches the cover again
        ' instead of showing a cached copy.
        Dim imageurl As String = _url & "?r=" & Now.Ticks.ToString
        'หาก Reallocate ไม่สำเร็จให้ปิดหน้าจอ
        Dim act As New Action(AddressOf Close)

        'กำหนดภาพหากไม่พบภาพ
        Dim noimage As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png"
        With New BelsaVik.ImageOnBrowser()
            .NavigateUrl(wbsCover, imageurl, True, , noimage, act)
        End With
    End Sub

    Dim _url As String = ""


End Class
