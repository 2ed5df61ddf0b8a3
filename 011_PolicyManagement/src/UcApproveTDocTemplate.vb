''' <summary>
''' Declares a class that ToolboxItem(False) keeps out of the designer's toolbox.
''' </summary>
<System.ComponentModel.ToolboxItem(False)>
Public Class UcApproveTDocTemplate

End Class
