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

    ''' <summary>
    ''' A transparent toolbar shows its parent's colour (Mono's system renderer paints it black).
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
        If e.ToolStrip.BackColor = Color.Transparent AndAlso e.ToolStrip.Parent IsNot Nothing Then
            e.Graphics.Clear(e.ToolStrip.Parent.BackColor)
        Else
            MyBase.OnRenderToolStripBackground(e)
        End If
    End Sub
End Class
