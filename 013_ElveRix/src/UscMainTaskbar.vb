''' <summary>
''' Shows a horizontal strip of UscRoundMenu buttons, each tied to an integer code kept in its Tag,
''' which callers use to add, remove, rename and highlight buttons. A left mouse press on a button
''' or an overflow menu entry selects the main form's MDI child whose GetHashCode equals that code.
''' After each add, remove or panel resize, updateTaskMenu hides buttons that no longer fit, packs
''' the rest from the left, and shows btnOver when any are hidden. btnOver opens a rounded,
''' custom-painted menu of the hidden buttons.
''' </summary>
Public Class UscMainTaskbar
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Used both as each button's width and as the horizontal step between visible buttons in
    ''' updateTaskMenu, so the two stay equal.
    ''' </summary>
    Const itemWidth = 120
    Dim _items As New List(Of UscRoundMenu)
#Region "基本呈現設定"
    Private Sub UscMainTaskbar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Parenting these controls to PictureBox1 lets their Transparent back color show the
        ' picture box's background, which the properties below point to.
        btnOver.Parent = PictureBox1
        btnOver.BackColor = Color.Transparent
        pnlTask.Parent = PictureBox1
        pnlTask.BackColor = Color.Transparent
    End Sub

    Public Overrides Property BackgroundImage As Image
        Get
            Return PictureBox1.BackgroundImage
        End Get
        Set(value As Image)
            PictureBox1.BackgroundImage = value
        End Set
    End Property
    Public Overrides Property BackColor As Color
        Get
            Return PictureBox1.BackColor
        End Get
        Set(value As Color)
            PictureBox1.BackColor = value
        End Set
    End Property

#End Region

#Region "項目管理"
    ''' <summary>
    ''' 新增按鈕
    ''' </summary>
    ''' <param name="text">按鈕文字</param>
    ''' <param name="hashcode">識別符號</param>
    Public Sub AddItem(text As String, hashcode As Integer)
        Dim Item As New UscRoundMenu
        Item.Size = New System.Drawing.Size(itemWidth, pnlTask.Height)
        Item.Text = text
        Item.Tag = hashcode
        ' This position is provisional; updateTaskMenu moves every button to y 0 and its packed x.
        Item.Location = New Point(pnlTask.Controls.Count * itemWidth, -1)
        Item.FlipRound = True
        Item.BackgroundColor = Color.FromArgb(123, 123, 123)

        Item.BackColor = Color.FromArgb(100, 100, 100)
        Item.ForeColor = Color.White
        Item.SelectBackColor = Color.WhiteSmoke
        Item.SelectForeColor = Color.Black
        ' The lambda captures this call's hashcode, so each button activates its own window.
        AddHandler Item.MouseDown, Sub(s, e)
                                       If e.Button = Windows.Forms.MouseButtons.Left Then
                                           ItemClick(hashcode)
                                       End If
                                   End Sub
        pnlTask.Controls.Add(Item)

        updateTaskMenu(NevigateState.Last)
    End Sub

    ''' <summary>
    ''' 移除按鈕
    ''' </summary>
    ''' <param name="hashcode">識別符號</param>
    Public Sub RemoveItem(hashcode As Integer)
        ' Finds the first button whose Tag equals the code; a code not present leaves the strip
        ' untouched.
        Dim Item = pnlTask.Controls.Cast(Of Control).FirstOrDefault(Function(c) CInt(c.Tag) = hashcode)
        If Item IsNot Nothing Then
            pnlTask.Controls.Remove(Item)
            Item.Dispose()
            updateTaskMenu(NevigateState.First)
        End If
    End Sub

    ''' <summary>
    ''' 手動更新按鈕顯示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateTaskMenu(ByVal nevigate As NevigateState)

        Dim locationX As Integer
        Dim totalWidth = pnlTask.Width
        ' Subtracts each button's width from the panel width in order; once the remainder is
        ' negative, that button and every later one are hidden. Example: a 300-pixel panel with
        ' three 120-pixel buttons leaves 180, 60, then -60, so only the third is hidden.
        For i As Integer = 0 To pnlTask.Controls.Count - 1
            totalWidth -= pnlTask.Controls(i).Width
            If totalWidth < 0 Then pnlTask.Controls(i).Visible = False Else pnlTask.Controls(i).Visible = True
        Next

        btnOver.Visible = pnlTask.Controls.Cast(Of Control).Any(Function(c As Control) Not c.Visible)

        locationX = 0
        ' Visible buttons are packed from x 0 in steps of itemWidth; hidden ones do not advance x,
        ' so they all sit just past the last visible button.
        For i As Integer = 0 To pnlTask.Controls.Count - 1
            pnlTask.Controls(i).Location = New Point(locationX, 0)
            locationX += If(pnlTask.Controls(i).Visible, itemWidth, 0)
        Next
    End Sub

    Public Function ActiveItem(hashCode As Integer) As Boolean
        Dim Item = pnlTask.Controls.Cast(Of UscRoundMenu).FirstOrDefault(Function(o) CInt(o.Tag) = hashCode)
        If Item Is Nothing Then Return False
        ' Selects only the matching button and deselects all others; when no match is found,
        ' returns False before any selection changes.
        For Each c As UscRoundMenu In pnlTask.Controls
            c.SetSelect = (c Is Item)
        Next
        Return True
    End Function

#End Region

    Private Sub ItemClick(hashCode As Integer)
        ' The code stored in each Tag is compared with each MDI child's GetHashCode; no match does
        ' nothing.
        Dim form = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) c.GetHashCode = hashCode)
        If form IsNot Nothing Then
            form.Select()
        End If
    End Sub

    Public Sub ItemTextChanged(text As String, hashcode As Integer)
        Dim Item = pnlTask.Controls.Cast(Of UscRoundMenu).FirstOrDefault(Function(o) CInt(o.Tag) = hashcode)
        If Item IsNot Nothing Then
            Item.Text = text
        End If
    End Sub

#Region "按鈕顯示處理"
    Private Sub pnlTask_SizeChanged(sender As Object, e As EventArgs) Handles pnlTask.SizeChanged
        updateTaskMenu(NevigateState.First)
    End Sub

    Private Sub btnOver_Click(sender As Object, e As EventArgs) Handles btnOver.Click
        Dim item As ToolStripMenuItem

        cmsTaskOverFlow.Items.Clear()

        ' Lists only the hidden buttons, each entry followed by a separator.
        For Each c In pnlTask.Controls.Cast(Of Control).Where(Function(c2) Not c2.Visible)
            item = New ToolStripMenuItem
            item.Text = c.Text
            item.Tag = c.Tag
            AddHandler item.MouseDown, Sub(s2, e2)
                                           If e2.Button = Windows.Forms.MouseButtons.Left Then
                                               ItemClick(CInt(c.Tag))
                                           End If
                                       End Sub
            cmsTaskOverFlow.Items.Add(item)
            cmsTaskOverFlow.Items.Add(New ToolStripSeparator)
        Next

        ' Drops the separator that follows the last entry.
        cmsTaskOverFlow.Items.RemoveAt(cmsTaskOverFlow.Items.Count - 1)
        cmsTaskOverFlow.Show(pnlTask, New Point(btnOver.Right, btnOver.Top), ToolStripDropDownDirection.AboveLeft)
    End Sub

    Private Sub cmsTaskOverFlow_Paint(ByVal s As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles cmsTaskOverFlow.Paint
        Dim Size = CType(s, Control).Size
        Dim Rect As New RectangleF(0, 0, Size.Width, Size.Height)
        Dim color As Color = Color.FromArgb(51, 153, 204)
        Dim pen As New Pen(color, 8)
        Dim margin As Single = 0
        e.Graphics.Clear(Color.WhiteSmoke)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim radius = 20
        Dim pth As New System.Drawing.Drawing2D.GraphicsPath
        ' Four 20-pixel corner arcs, joined by CloseFigure, trace a rounded rectangle along the
        ' menu's full size.
        pth.AddArc(Rect.X + margin, Rect.Y + margin, radius, radius, 180, 90)
        pth.AddArc(Rect.X + Rect.Width - radius - margin, Rect.Y + margin, radius, radius, 270, 90)
        pth.AddArc(Rect.X + Rect.Width - radius - margin, Rect.Height - radius - margin, radius, radius, 0, 90)
        pth.AddArc(Rect.X + margin, Rect.Height - radius - margin, radius, radius, 90, 90)
        pth.CloseFigure()
        e.Graphics.DrawPath(pen, pth)
        pth.Dispose()
        pen.Dispose()
    End Sub
#End Region


End Class
