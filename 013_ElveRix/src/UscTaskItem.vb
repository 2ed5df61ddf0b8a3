' Shows one dashboard task as a clickable header: icon, name, formatted count and an expand arrow.
' It is backed by an ItfDash object that supplies the count, the detail topics and the form to
' open. Clicking toggles the expanded flag and rebuilds the UscTaskDetail controls stacked under
' this item in the same parent Panel. Each detail's click opens the form for its topic's RowID
' through that same ItfDash. The control treats every other child of its Panel as one of its
' details: rebuilding removes and disposes them all, and resizing sets all their widths.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public NotInheritable Class UscTaskItem
    Inherits Control

    Private _taskName As String = "Task Item"
    Private _taskCount As Integer = 0
    ''' <summary>
    ''' Drawn whenever TaskIcon has not been set.
    ''' </summary>
    Private _taskIcon As Image = My.Resources.noimagebook
    Private _taskExpand As Boolean = False
    ''' <summary>
    ''' While this is Nothing, clicks do not expand or rebuild anything.
    ''' </summary>
    Private _taskInterface As BelsaVik.ItfDash = Nothing
    Private isHover As Boolean = False
    ''' <summary>
    ''' Used both as the X offset and the width reduction for details, so each detail ends at the
    ''' same right edge as this item.
    ''' </summary>
    Private detailIndent As Integer = 20

    Public Property TaskName As String
        Get
            Return _taskName
        End Get
        Set(value As String)
            _taskName = value
            Invalidate()
        End Set
    End Property

    Public Property TaskCount As Integer
        Get
            Return _taskCount
        End Get
        Set(value As Integer)
            _taskCount = value
            Invalidate()
        End Set
    End Property

    Public Property TaskIcon As Image
        Get
            Return _taskIcon
        End Get
        Set(value As Image)
            _taskIcon = value
            Invalidate()
        End Set
    End Property

    Public Property TaskExpand As Boolean
        Get
            Return _taskExpand
        End Get
        Set(value As Boolean)
            _taskExpand = value
            Invalidate()
        End Set
    End Property

    Public Property TaskInterface As BelsaVik.ItfDash
        Get
            Return _taskInterface
        End Get
        Set(value As BelsaVik.ItfDash)
            _taskInterface = value
            ' Reads the count once, through TaskCount so the control repaints. Setting Nothing
            ' keeps the old count, and the details already shown are not rebuilt.
            If value IsNot Nothing Then TaskCount = value.getTaskCount()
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

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' Keeps the width at least equal to the height so the square icon fits. Setting Width
        ' re-enters this handler, which then passes the check.
        If Height > Width Then Width = Height
        Invalidate()
        If Parent IsNot Nothing Then
            For Each ctrl As Control In Parent.Controls
                ' Every sibling gets this item's width minus the indent, whether or not it is a
                ' detail.
                If ctrl IsNot Me Then ctrl.Width = Width - detailIndent
            Next
        End If
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        If _taskInterface Is Nothing Then Return
        ' Toggles the field directly, so there is one Invalidate here rather than one from the
        ' property, followed by the rebuild.
        _taskExpand = Not _taskExpand
        Invalidate()
        showDetail()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim textFont As Font = Font
        Dim pad As New Padding(4)
        ' For a 200 by 48 control: rect is (4, 4, 192, 36), the icon is 36 square at X 4, and text
        ' starts at X 40. The arrow column is X 180 to 196, leaving text 140 wide. The name fills
        ' Y 4 to 22 and the count fills Y 22 to 40.
        Dim rect As New Rectangle(0 + pad.Left, 0 + pad.Top, Width - pad.Left - pad.Right, Height - pad.Top - pad.Bottom - 4)
        ' The separator is drawn along this rectangle's bottom, 4 pixels above the control's
        ' bottom edge: Y 44 at height 48.
        Dim lineRect As New Rectangle(0 + pad.Left, Height - pad.Bottom - 4, Width - pad.Left - pad.Right, 4)
        Dim textRect As Rectangle = rect
        Dim iconRect As New Rectangle(textRect.Left, textRect.Top, textRect.Height, textRect.Height)
        textRect.X += iconRect.Width
        textRect.Width -= iconRect.Width
        Dim arrowRect As New Rectangle(textRect.Right - 16, textRect.Top, 16, textRect.Height)
        textRect.Width -= arrowRect.Width
        Dim nameRect As New Rectangle(textRect.Left, textRect.Top, textRect.Width, CInt(textRect.Height / 2))
        textRect.Y += nameRect.Height
        textRect.Height -= nameRect.Height
        Dim countRect As Rectangle = textRect
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        e.Graphics.DrawImage(_taskIcon, iconRect)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Far, .Trimming = StringTrimming.EllipsisCharacter}
        Dim br As New SolidBrush(Color.Black)
        nameRect.Width -= 4
        e.Graphics.DrawString(_taskName, textFont, br, nameRect, sf)
        sf.Dispose()
        sf = New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Near}
        br.Dispose()
        br = New SolidBrush(Color.FromArgb(51, 153, 204))
        countRect.Width -= 4
        ' Groups thousands with the current culture's separator, so 12345 shows as "12,345" in an
        ' English culture.
        e.Graphics.DrawString(_taskCount.ToString("#,##0"), textFont, br, countRect, sf)
        br.Dispose()
        e.Graphics.DrawLine(Pens.Gainsboro, arrowRect.Left, arrowRect.Top + 2, arrowRect.Left, arrowRect.Bottom - 2)
        arrowRect.X += 4
        arrowRect.Width -= 8
        arrowRect.Y = countRect.Top - 4
        arrowRect.Height = 8
        Dim path As New GraphicsPath()
        ' Expanded draws an upward triangle, collapsed a downward one. Both are outlined with
        ' DrawPath, unlike the filled marker in UscTaskDetail.
        If _taskExpand Then
            path.AddLine(arrowRect.Left, arrowRect.Top + arrowRect.Height, arrowRect.Left + arrowRect.Width, arrowRect.Top + arrowRect.Height)
            path.AddLine(arrowRect.Left + arrowRect.Width, arrowRect.Top + arrowRect.Height, arrowRect.Left + CInt(arrowRect.Width / 2), arrowRect.Top)
        Else
            path.AddLine(arrowRect.Left, arrowRect.Top, arrowRect.Left + arrowRect.Width, arrowRect.Top)
            path.AddLine(arrowRect.Left + arrowRect.Width, arrowRect.Top, arrowRect.Left + CInt(arrowRect.Width / 2), arrowRect.Top + arrowRect.Height)
        End If
        path.CloseFigure()
        br = New SolidBrush(Color.FromArgb(51, 153, 204))
        Using pn As New Pen(br, 1.0F)
            e.Graphics.DrawPath(pn, path)
        End Using
        path.Dispose()
        br.Dispose()
        e.Graphics.DrawLine(Pens.Gainsboro, lineRect.Left, lineRect.Bottom, lineRect.Right, lineRect.Bottom)
        sf.Dispose()
        If isHover Then ControlPaint.DrawBorder3D(e.Graphics, New Rectangle(rect.X - 2, rect.Y - 2, rect.Width + 4, rect.Height + 4), Border3DStyle.Etched)
    End Sub

    Private Sub showDetail()
        Dim top As Integer
        Dim detail As UscTaskDetail
        ' If the parent is not a Panel, only a message is shown. The flag toggled in OnClick still
        ' flips the arrow even though no details change.
        If TryCast(Parent, Panel) Is Nothing Then
            MessageBox.Show("The object not contained in a panel.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Walks backward so RemoveAt never shifts an index not yet visited, and disposes each
            ' removed control. This runs on collapse as well, so collapsing clears the list before
            ' the early return.
            For i As Integer = Parent.Controls.Count - 1 To 0 Step -1
                If Parent.Controls(i) IsNot Me Then
                    Dim removed As Control = Parent.Controls(i)
                    Parent.Controls.RemoveAt(i)
                    removed.Dispose()
                End If
            Next
            If Not _taskExpand Then Return
            ' Details stack directly below this item. Each one is 44 pixels tall because
            ' UscTaskDetail fixes its height.
            top = Me.Top + Height
            For Each topic As BelsaVik.ItfDash.TaskTopic In _taskInterface.getTaskList()
                detail = New UscTaskDetail()
                detail.DetailName = topic.Name
                detail.DetailCount = topic.Amount
                detail.DetailRowID = topic.RowID
                ' The handler sets this item's cursor, not the detail's. The wait cursor stays
                ' until CallForm returns. Each handler uses the topic of its own loop iteration.
                AddHandler detail.Click, Sub()
                                             Cursor = Cursors.WaitCursor
                                             _taskInterface.CallForm(topic.RowID)
                                             Cursor = Cursors.Default
                                         End Sub
                Parent.Controls.Add(detail)
                ' Position and width are set after adding, and the detail's own resize handling
                ' keeps its height at 44.
                detail.Location = New Point(Left + detailIndent, top)
                detail.Width = Width - detailIndent
                top += detail.Height
            Next
        End If
    End Sub
End Class
