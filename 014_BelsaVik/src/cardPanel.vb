''' <summary>
''' The card face of a patron card template. SizeCm is its size in centimetres, as the card is printed: setting it sizes the control
''' at the screen's resolution, reading it converts the control's size back.
''' </summary>
Public Class cardPanel
    Inherits Panel

    Public Property SizeCm As SizeF
        Get
            Using g As Graphics = CreateGraphics()
                Return New SizeF(CSng(Width / g.DpiX * 2.54), CSng(Height / g.DpiY * 2.54))
            End Using
        End Get
        Set(ByVal value As SizeF)
            Using g As Graphics = CreateGraphics()
                Size = New Size(CInt(value.Width / 2.54 * g.DpiX), CInt(value.Height / 2.54 * g.DpiY))
            End Using
        End Set
    End Property
End Class
