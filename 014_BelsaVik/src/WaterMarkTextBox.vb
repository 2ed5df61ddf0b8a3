''' <summary>
''' A TextBox that shows WaterMarkText in WaterMarkColor while it is empty and not focused. Text
''' stays empty meanwhile, so callers read only what the user typed.
''' </summary>
Public Class WaterMarkTextBox
    Inherits TextBox

    Private _waterMarkText As String = ""
    Private _waterMarkColor As Color = Color.Gray

    Public Property WaterMarkText As String
        Get
            Return _waterMarkText
        End Get
        Set(ByVal value As String)
            _waterMarkText = value
            Invalidate()
        End Set
    End Property

    Public Property WaterMarkColor As Color
        Get
            Return _waterMarkColor
        End Get
        Set(ByVal value As Color)
            _waterMarkColor = value
            Invalidate()
        End Set
    End Property

    Private ReadOnly Property ShowsWaterMark As Boolean
        Get
            Return TextLength = 0 AndAlso Not Focused AndAlso _waterMarkText <> ""
        End Get
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PAINT: the text box paints itself natively, so the mark is drawn over it afterwards.
        If m.Msg = &HF AndAlso ShowsWaterMark Then
            Using g As Graphics = CreateGraphics()
                TextRenderer.DrawText(g, _waterMarkText, Font, ClientRectangle, _waterMarkColor, BackColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub
End Class
