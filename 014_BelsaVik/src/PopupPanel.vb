''' <summary>
''' A drop-down that shows one control (a picker or a profile) over the form and closes when the
''' user clicks elsewhere. Show(control, x, y) opens it at a point of a control;
''' Show(screenPoint, size, direction) opens it beside the screen rectangle (screenPoint, size):
''' BottomLeft below it, left edges aligned; LeftRight to its right, top edges aligned, or to its
''' left where the screen ends.
''' </summary>
Public Class PopupPanel
    Inherits ToolStripDropDown

    ''' <summary>The mode number the edit dialogs take for "edit" (1 is "add").</summary>
    Public Const popupOptioneEdit As Integer = 2

    Public Enum PopupDirection
        BottomLeft
        LeftRight
    End Enum

    Public Sub New(ByVal content As Control)
        Dim host As New ToolStripControlHost(content) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = content.Size}
        Padding = Padding.Empty
        AutoSize = True
        Items.Add(host)
        AddHandler content.Disposed, Sub() Close()
    End Sub

    Public Overloads Sub Show(ByVal screenPoint As Point, ByVal size As Size, ByVal direction As PopupDirection)
        Select Case direction
            Case PopupDirection.BottomLeft
                Show(New Point(screenPoint.X, screenPoint.Y + size.Height), ToolStripDropDownDirection.BelowRight)
            Case PopupDirection.LeftRight
                Dim screen As Rectangle = Windows.Forms.Screen.FromPoint(screenPoint).WorkingArea
                If screenPoint.X + size.Width + PreferredSize.Width <= screen.Right Then
                    Show(New Point(screenPoint.X + size.Width, screenPoint.Y), ToolStripDropDownDirection.BelowRight)
                Else
                    Show(New Point(screenPoint.X, screenPoint.Y), ToolStripDropDownDirection.BelowLeft)
                End If
        End Select
    End Sub
End Class
