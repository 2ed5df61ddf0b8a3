Imports BelsaVik.Native

''' <summary>
''' Base of the shell's main window: a form with no system frame, whose own controls serve as its
''' caption and its edges. A press on one of them calls DecorationMouseDown with the part of the
''' frame it stands for; the window then follows the pointer (moves for the caption, resizes for
''' an edge or corner) until the left button is released. A maximized window neither moves nor
''' resizes.
''' </summary>
Public Class BaseForm
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
    End Sub

    ''' <summary>Whether the window is maximized, minimized or restored.</summary>
    Public ReadOnly Property MinMaxState As FormWindowState
        Get
            Return WindowState
        End Get
    End Property

    Protected Sub DecorationMouseDown(hit As HitTestValues)
        If WindowState <> FormWindowState.Normal Then Return

        Dim start As Point = Cursor.Position
        Dim frame As Rectangle = Bounds
        Dim left As Boolean = hit = HitTestValues.HTLEFT OrElse hit = HitTestValues.HTTOPLEFT OrElse hit = HitTestValues.HTBOTTOMLEFT
        Dim right As Boolean = hit = HitTestValues.HTRIGHT OrElse hit = HitTestValues.HTTOPRIGHT OrElse hit = HitTestValues.HTBOTTOMRIGHT
        Dim top As Boolean = hit = HitTestValues.HTTOP OrElse hit = HitTestValues.HTTOPLEFT OrElse hit = HitTestValues.HTTOPRIGHT
        Dim bottom As Boolean = hit = HitTestValues.HTBOTTOM OrElse hit = HitTestValues.HTBOTTOMLEFT OrElse hit = HitTestValues.HTBOTTOMRIGHT

        Do While Control.MouseButtons = MouseButtons.Left
            Dim dx As Integer = Cursor.Position.X - start.X
            Dim dy As Integer = Cursor.Position.Y - start.Y
            Dim r As Rectangle = frame

            If hit = HitTestValues.HTCAPTION Then r.Offset(dx, dy)
            If left Then r = New Rectangle(r.X + dx, r.Y, r.Width - dx, r.Height)
            If right Then r.Width += dx
            If top Then r = New Rectangle(r.X, r.Y + dy, r.Width, r.Height - dy)
            If bottom Then r.Height += dy

            If r.Width >= MinimumSize.Width AndAlso r.Height >= MinimumSize.Height Then Bounds = r
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Class
