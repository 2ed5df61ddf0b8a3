Public Class uscHelpdesk
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim Url1 As String = BelsaVik.Parameters.getParam("HelpdeskURL") & BelsaVik.Library.LibConfig.OrgCode
        ' Set before Navigate so script error dialogs stay hidden from the first page load.
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate(Url1)
    End Sub
End Class
