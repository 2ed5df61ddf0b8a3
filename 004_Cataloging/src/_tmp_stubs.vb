Namespace Global.BelsaVik
    Public Class ClosableTabControl : Inherits TabControl : End Class
End Namespace
