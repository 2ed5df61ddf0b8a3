Public NotInheritable Class FrmFullBookCover

    Private _url As String = ""
    Sub New(ByVal url As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _url = url
    End Sub
    Private Sub FrmFullBookCover_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ibw As New ImageOnBrowser
        ' A left click on the cover closes this borderless form, since it has no other close
        ' control.
        ibw.NavigateUrl(wbsCover, _url, True, "", New Action(AddressOf Close))

    End Sub
End Class
