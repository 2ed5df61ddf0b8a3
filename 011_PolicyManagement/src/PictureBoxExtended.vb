''' <summary>
''' A PictureBox that knows where the mouse is on its image: MousePositionOnImage is the last mouse
''' position in the image's own pixels (allowing for Zoom, Stretch, Center and the normal mode), and
''' MouseMoveOverImage is raised while the mouse moves over the drawn image, with that position.
''' </summary>
Public Class PictureBoxExtended
    Inherits PictureBox

    Public Event MouseMoveOverImage(ByVal sender As Object, ByVal e As MouseEventArgs)

    Private _mouseOnImage As Point

    Public ReadOnly Property MousePositionOnImage As Point
        Get
            Return _mouseOnImage
        End Get
    End Property

    ''' <summary>
    ''' The image pixel under a point of the control, or Nothing when the point is off the image.
    ''' </summary>
    Private Function ToImage(ByVal p As Point) As Point?
        If Image Is Nothing Then Return Nothing
        Dim iw As Integer = Image.Width, ih As Integer = Image.Height
        Dim x As Double, y As Double
        Select Case SizeMode
            Case PictureBoxSizeMode.Zoom
                Dim scale As Double = Math.Min(ClientSize.Width / iw, ClientSize.Height / ih)
                x = (p.X - (ClientSize.Width - iw * scale) / 2) / scale
                y = (p.Y - (ClientSize.Height - ih * scale) / 2) / scale
            Case PictureBoxSizeMode.StretchImage
                x = p.X * iw / ClientSize.Width
                y = p.Y * ih / ClientSize.Height
            Case PictureBoxSizeMode.CenterImage
                x = p.X - (ClientSize.Width - iw) / 2
                y = p.Y - (ClientSize.Height - ih) / 2
            Case Else
                x = p.X
                y = p.Y
        End Select
        If x < 0 OrElse y < 0 OrElse x >= iw OrElse y >= ih Then Return Nothing
        Return New Point(CInt(Math.Floor(x)), CInt(Math.Floor(y)))
    End Function

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        Dim p = ToImage(e.Location)
        If p.HasValue Then _mouseOnImage = p.Value
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        Dim p = ToImage(e.Location)
        If p.HasValue Then
            _mouseOnImage = p.Value
            RaiseEvent MouseMoveOverImage(Me, New MouseEventArgs(e.Button, e.Clicks, p.Value.X, p.Value.Y, e.Delta))
        End If
        MyBase.OnMouseMove(e)
    End Sub
End Class
