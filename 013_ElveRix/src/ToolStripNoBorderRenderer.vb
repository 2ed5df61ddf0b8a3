''' <summary>
''' Disables the borders of the toolbar.
''' </summary>
''' <example>ToolStrip1.Renderer = New ToolStripNoBorderRenderer()</example>
Public Class ToolStripNoBorderRenderer
    Inherits ToolStripSystemRenderer

    ''' <summary>
    ''' The empty body skips the base drawing, so no toolbar border is painted.
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
    End Sub
End Class
