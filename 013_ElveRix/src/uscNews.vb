''' <summary>
''' Loads the NewsUrl parameter's page into its browser when constructed.
''' </summary>
Public Class uscNews

    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        WebBrowser1.Navigate(BelsaVik.Parameters.getParam("NewsUrl"))
    End Sub

End Class
