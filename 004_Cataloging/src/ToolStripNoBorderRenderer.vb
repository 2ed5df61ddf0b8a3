' Draws tool strips in the system style but leaves out the border.
Imports System.Windows.Forms

Public Class ToolStripNoBorderRenderer
    Inherits ToolStripSystemRenderer
    Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
        ' Don't render the border!!!
    End Sub
End Class
