''' <summary>
''' Builds a fully transparent bitmap, 16 by 16 pixels unless other sizes are given, and disposes
''' its drawing surface before returning it.
''' </summary>
Public Class BlankImageColumn
    Public Shared Function getTransparentImage(Optional ByVal width As Integer = 16, Optional ByVal height As Integer = 16) As Bitmap
        Dim bmp As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.FillRectangle(Brushes.Transparent, 0, 0, width, height)
        g.Dispose()
        Return bmp
    End Function
End Class
