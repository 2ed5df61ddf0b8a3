' Draws a menu tab as a custom control: a filled shape with two rounded corners on top, or on the
' bottom when FlipRound is set, with the control's Text centered inside it. Text that doesn't fit
' is trimmed with an ellipsis. Every property setter stores its value and calls Invalidate, so
' OnPaint always redraws from the current fields. Hovering and SetSelect both switch the fill and
' text to the select colors, unless NoEvent is set, which pins the normal ForeColor and BackColor.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class UscRoundMenu
    Inherits Control

    ''' <summary>
    ''' Set by OnMouseHover and cleared by OnMouseLeave. MouseHover fires only after the pointer
    ''' rests on the control, so the highlight appears with a short delay.
    ''' </summary>
    Private isMouseHover As Boolean = False
    ''' <summary>
    ''' Clears the whole control before the shape is filled. It is the color seen outside the
    ''' rounded corners.
    ''' </summary>
    Private bgColor As Color = Color.White
    Private sForeColor As Color = Color.WhiteSmoke
    Private sBackColor As Color = Color.FromArgb(51, 153, 204)
    Private selected As Boolean = False
    Private fixColor As Boolean = False
    Private flip As Boolean = False

    ''' <summary>
    ''' DefaultValue only tells the designer which value to leave unserialized, so it must match the
    ''' field's initial value. The "51, 153, 204" string below is parsed by the color converter.
    ''' </summary>
    <DefaultValue(GetType(Color), "White")>
    Public Property BackgroundColor As Color
        Get
            Return bgColor
        End Get
        Set(value As Color)
            bgColor = value
            Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Color), "WhiteSmoke")>
    Public Property SelectForeColor As Color
        Get
            Return sForeColor
        End Get
        Set(value As Color)
            sForeColor = value
            Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Color), "51, 153, 204")>
    Public Property SelectBackColor As Color
        Get
            Return sBackColor
        End Get
        Set(value As Color)
            sBackColor = value
            Invalidate()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property SetSelect As Boolean
        Get
            Return selected
        End Get
        Set(value As Boolean)
            selected = value
            Invalidate()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property NoEvent As Boolean
        Get
            Return fixColor
        End Get
        Set(value As Boolean)
            fixColor = value
            Invalidate()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property FlipRound As Boolean
        Get
            Return flip
        End Get
        Set(value As Boolean)
            flip = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim textFont As Font = Font
        Dim pad As New Padding(2, 0, 2, 0)
        ' Insets 2 pixels on the left and right only. A 100 by 30 control gives rect X 2, Y 0,
        ' width 96, height 30.
        Dim rect As New RectangleF(0 + pad.Left, 0 + pad.Top, Width - pad.Left - pad.Right, Height - pad.Top - pad.Bottom)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
        e.Graphics.Clear(bgColor)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        ' Each arc is drawn in a 20 by 20 box, so the corner radius is 10 pixels.
        Dim radius As Integer = 20
        Dim path As New GraphicsPath()
        If flip Then
            path.AddLine(rect.X, rect.Y, rect.X + rect.Width, rect.Y)
            ' The arc Y uses rect.Height rather than rect.Y + rect.Height; the two are equal only
            ' while pad.Top is 0. For height 30 the bottom arcs span Y 10 to 30.
            path.AddArc(rect.X + rect.Width - radius, rect.Height - radius, CSng(radius), CSng(radius), 0.0F, 90.0F)
            path.AddArc(rect.X, rect.Height - radius, CSng(radius), CSng(radius), 90.0F, 90.0F)
            path.CloseFigure()
        Else
            path.AddArc(rect.X, rect.Y, CSng(radius), CSng(radius), 180.0F, 90.0F)
            path.AddArc(rect.X + rect.Width - radius, rect.Y, CSng(radius), CSng(radius), 270.0F, 90.0F)
            ' rect.Width + 2 equals the right edge of rect because rect.X is 2. At width 100 the
            ' bottom edge runs from X 98 back to X 2 at Y 30, then CloseFigure joins it to the
            ' first arc.
            path.AddLine(rect.Width + 2.0F, rect.Height, rect.X, rect.Height)
            path.CloseFigure()
        End If
        Dim foreBrush, backBrush As SolidBrush
        ' NoEvent is checked first, so it overrides both selection and hover.
        If fixColor Then
            foreBrush = New SolidBrush(ForeColor)
            backBrush = New SolidBrush(BackColor)
        ElseIf selected OrElse isMouseHover Then
            foreBrush = New SolidBrush(sForeColor)
            backBrush = New SolidBrush(sBackColor)
        Else
            foreBrush = New SolidBrush(ForeColor)
            backBrush = New SolidBrush(BackColor)
        End If
        e.Graphics.FillPath(backBrush, path)
        e.Graphics.DrawString(Text, textFont, foreBrush, rect, sf)
        foreBrush.Dispose()
        backBrush.Dispose()
        path.Dispose()
        sf.Dispose()
    End Sub

    Protected Overrides Sub OnMouseHover(e As EventArgs)
        MyBase.OnMouseHover(e)
        isMouseHover = True
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        isMouseHover = False
        Invalidate()
    End Sub
End Class
