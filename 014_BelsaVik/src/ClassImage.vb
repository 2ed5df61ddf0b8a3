''' <summary>Image helpers of the photo screens.</summary>
Public Class ClassImage
    ''' <summary>
    ''' A copy of the image scaled to fit within width x height, keeping its proportions: a
    ''' 400x200 image in 100x100 comes back 100x50.
    ''' </summary>
    Public Function AutosizeImage(ByVal image As Image, ByVal width As Integer, ByVal height As Integer) As Image
        Dim scale As Double = Math.Min(width / image.Width, height / image.Height)
        Dim result As New Bitmap(Math.Max(1, CInt(image.Width * scale)), Math.Max(1, CInt(image.Height * scale)))
        Using g As Graphics = Graphics.FromImage(result)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(image, 0, 0, result.Width, result.Height)
        End Using
        Return result
    End Function
End Class
