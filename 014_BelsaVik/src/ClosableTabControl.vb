''' <summary>
''' A TabControl whose tabs each carry a small "x" at their right; a click on it closes the tab.
''' </summary>
Public Class ClosableTabControl
    Inherits TabControl

    Public Sub New()
        DrawMode = TabDrawMode.OwnerDrawFixed
        Padding = New Point(14, 4)
    End Sub

    Private Function closeBox(ByVal index As Integer) As Rectangle
        Dim tab As Rectangle = GetTabRect(index)
        Return New Rectangle(tab.Right - 15, tab.Top + (tab.Height - 11) \ 2, 11, 11)
    End Function

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        Dim tab As Rectangle = GetTabRect(e.Index)
        e.Graphics.FillRectangle(If(e.Index = SelectedIndex, SystemBrushes.Window, SystemBrushes.Control), tab)
        TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, Font, New Rectangle(tab.X + 3, tab.Y, tab.Width - 18, tab.Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        Dim box As Rectangle = closeBox(e.Index)
        e.Graphics.DrawLine(Pens.DimGray, box.Left + 2, box.Top + 2, box.Right - 2, box.Bottom - 2)
        e.Graphics.DrawLine(Pens.DimGray, box.Right - 2, box.Top + 2, box.Left + 2, box.Bottom - 2)
        MyBase.OnDrawItem(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button <> MouseButtons.Left Then Exit Sub
        For i As Integer = 0 To TabPages.Count - 1
            If closeBox(i).Contains(e.Location) Then
                Dim page As TabPage = TabPages(i)
                TabPages.RemoveAt(i)
                page.Dispose()
                Exit For
            End If
        Next
    End Sub
End Class
