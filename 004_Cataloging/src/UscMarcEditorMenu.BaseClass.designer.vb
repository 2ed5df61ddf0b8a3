Partial Class UscMarcEditorMenu
    Inherits System.Windows.Forms.UserControl

End Class
