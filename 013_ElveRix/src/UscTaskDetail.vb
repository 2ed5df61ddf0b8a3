' Draws one entry of a task's detail list as a fixed-height control: the detail name on the upper
' half, the count right-aligned on the lower half, and a small right-pointing marker in a 16-pixel
' column on the right, set off by a vertical line. The three properties store values without
' invalidating, so a change shows only at the next repaint. Hovering shows a hand cursor and an
' etched frame. DetailRowID is only carried for whoever handles Click.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>
''' Keeps the control out of the designer toolbox.
''' </summary>
<ToolboxItem(False)>
Public NotInheritable Class UscTaskDetail
    Inherits Control

    Private _detailName As String = "Detail"
    Private _detailCount As String = ""
    Private _detailRowID As Integer = -1
    Private isHover As Boolean = False
    ''' <summary>
    ''' Fixed height applied in New and re-applied in OnResize, so only the width can change.
    ''' </summary>
    Private Const itemHeight As Integer = 44

    Public Sub New()
        Height = itemHeight
    End Sub

    Public Property DetailName As String
        Get
            Return _detailName
        End Get
        Set(value As String)
            _detailName = value
        End Set
    End Property

    Public Property DetailCount As String
        Get
            Return _detailCount
        End Get
        Set(value As String)
            _detailCount = value
        End Set
    End Property

    Public Property DetailRowID As Integer
        Get
            Return _detailRowID
        End Get
        Set(value As Integer)
            _detailRowID = value
        End Set
    End Property

    Protected Overrides Sub OnMouseHover(e As EventArgs)
        MyBase.OnMouseHover(e)
        Cursor = Cursors.Hand
        isHover = True
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        Cursor = Cursors.Default
        isHover = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        ' Resetting Height raises a further resize only when the height actually differs, so the
        ' call settles after one extra pass.
        Height = itemHeight
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' Always draws in 9.75-point Tahoma, ignoring the Font property. The font is created and
        ' disposed on each paint.
        Dim textFont As New Font("Tahoma", 9.75F)
        Dim pad As New Padding(4)
        ' The extra 4 pixels off the height leave a gap below the frame. At height 44, rect is
        ' width minus 8 wide and 32 high, nameRect takes Y 4 to 20, and countRect takes Y 20 to
        ' 36.
        Dim rect As New Rectangle(0 + pad.Left, 0 + pad.Top, Width - pad.Left - pad.Right, Height - pad.Top - pad.Bottom - 4)
        Dim arrowRect As New Rectangle(rect.Right - 16, rect.Top, 16, rect.Height)
        Dim nameRect As New Rectangle(rect.Left, rect.Top, rect.Width - arrowRect.Width, CInt(rect.Height / 2))
        Dim countRect As New Rectangle(rect.Left, rect.Top + CInt(rect.Height / 2), rect.Width - arrowRect.Width, rect.Height - CInt(rect.Height / 2))
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Far, .Trimming = StringTrimming.EllipsisCharacter}
        Dim br As New SolidBrush(Color.Black)
        ' Keeps 4 pixels between the text and the divider line.
        nameRect.Width -= 4
        e.Graphics.DrawString(_detailName, textFont, br, nameRect, sf)
        sf.Dispose()
        br.Dispose()
        sf = New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Near}
        br = New SolidBrush(Color.FromArgb(51, 153, 204))
        countRect.Width -= 4
        e.Graphics.DrawString(_detailCount, textFont, br, countRect, sf)
        textFont.Dispose()
        sf.Dispose()
        br.Dispose()
        e.Graphics.DrawLine(Pens.Gainsboro, arrowRect.Left, arrowRect.Top + 2, arrowRect.Left, arrowRect.Bottom - 2)
        arrowRect.X += 4
        arrowRect.Width -= 8
        ' The marker is 8 high and starts 4 above countRect, so it straddles the name/count
        ' boundary. With the numbers above it spans Y 16 to 24, and the arrow column shrinks to 8
        ' wide after the 4-pixel insets.
        arrowRect.Y = countRect.Top - 4
        arrowRect.Height = 8
        Dim path As New GraphicsPath()
        path.AddLine(arrowRect.Left, arrowRect.Top, arrowRect.Left, arrowRect.Top + arrowRect.Height)
        path.AddLine(arrowRect.Left, arrowRect.Top + arrowRect.Height, arrowRect.Right, arrowRect.Top + CInt(arrowRect.Height / 2))
        path.CloseFigure()
        br = New SolidBrush(Color.FromArgb(51, 153, 204))
        e.Graphics.FillPath(br, path)
        br.Dispose()
        path.Dispose()
        ' The frame is drawn 2 pixels outside rect, inside the padding.
        If isHover Then ControlPaint.DrawBorder3D(e.Graphics, New Rectangle(rect.X - 2, rect.Y - 2, rect.Width + 4, rect.Height + 4), Border3DStyle.Etched)
    End Sub
End Class
