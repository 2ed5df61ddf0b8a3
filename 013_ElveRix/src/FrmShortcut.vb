' Shows the user's pinned shortcuts as a vertical strip of labels and opens the chosen one when it
' is clicked. loadPinForm builds one label per pin, with its icon scaled by ConstrainProportions,
' and ends by calling updateShortcutMenu. updateShortcutMenu then shows only as many labels as fit
' below Panel1; the up and down header labels and SizeChanged call it again to shift or refit that
' window. Clicking a label calls Shortcut_MouseDown, which opens a form in this process or loads a
' module assembly by reflection. Pin state, removal and the pin settings dialog raise events or
' save settings for the host.
Imports BelsaVik.ShortcutForm
Imports BelsaVik.PublicVar
Public NotInheritable Class FrmShortcut
    Public Event UsePinChanged(usePin As Boolean)
    Public Event PinFormChanged(pinFrom As Boolean)
    Public Event FormMouseLeave()


    ''' <summary>
    ''' Backing field for PinForm. The lblPin click handler and MouseLeave read it directly, so they
    ''' skip the icon update in the setter.
    ''' </summary>
    Dim _pinForm As Boolean = False
    Public Property PinForm() As Boolean
        Get
            Return _pinForm
        End Get
        Set(value As Boolean)
            ' Setting the property also swaps the pin icon, so the icon always matches the state.
            _pinForm = value
            lblPin.Image = If(_pinForm, My.Resources.PinDock_White16, My.Resources.PinHide_White16)
        End Set
    End Property

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' The header buttons get the same hover highlight as the shortcut labels. They are
        ' reparented onto ptbHeader so their transparent background shows the header image.
        For Each obj As Control In {lblPin, lblDown, lblUp, lblSetting}
            AddHandler obj.MouseEnter, Sub(s As Object, e As EventArgs)
                                           SetLabelColors(s, MouseState.Hover)
                                       End Sub
            AddHandler obj.MouseLeave, Sub(s As Object, e As EventArgs)
                                           SetLabelColors(s, MouseState.Normal)
                                       End Sub
            ' The location is mapped from the old parent to ptbHeader's client space before Parent
            ' changes, so each button keeps its place on screen.
            obj.Location = Me.ptbHeader.PointToClient(obj.Parent.PointToScreen(obj.Location))
            obj.Parent = Me.ptbHeader
            obj.BackColor = Color.Transparent
        Next

        AddHandler lblUp.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                         If e.Button = Windows.Forms.MouseButtons.Left Then updateShortcutMenu(NevigateState.Back)
                                     End Sub

        AddHandler lblDown.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                           If e.Button = Windows.Forms.MouseButtons.Left Then updateShortcutMenu(NevigateState.Next)
                                       End Sub

        Margin = New Windows.Forms.Padding(0, 0, 1, 0)
        ' The shortcut list is built once in the constructor; later changes to pins call
        ' loadPinForm again.
        loadPinForm()
    End Sub

    Protected Sub SetLabelColors(ByVal control As Control, ByVal state As MouseState)
        control.BackColor = If(state = MouseState.Hover, Color.LightGray, Color.Transparent)
    End Sub

    ''' <summary>
    ''' Rebuilds the strip from userPinMenu. Panel1 is saved first because Controls.Clear detaches
    ''' it, and it is added back after the labels.
    ''' </summary>
    Public Sub loadPinForm()
        Dim panel As Panel = Me.Panel1
        Controls.Clear()

        Dim rm = New Resources.ResourceManager("ElveRix.ShortcutIcon", GetType(My.Resources.ShortcutIcon).Assembly)
        Dim lnkShortcut As Label

        Dim ICON_WIDTH As Integer = 44
        Dim ICON_HEIGHT As Integer = 72
        For Each ele As UserPinInfo In userPinMenu.OrderByDescending(Function(o) o.PinOrder)
            lnkShortcut = New Label
            lnkShortcut.AutoEllipsis = True
            lnkShortcut.Padding = New Padding(2)
            ' Only the height of 80 matters, because Dock Top stretches the width to the form.
            lnkShortcut.Size = New Size(10, 80)
            lnkShortcut.TextAlign = ContentAlignment.BottomCenter
            lnkShortcut.Text = ele.Title
            ' Tag carries the PinID, which Shortcut_MouseDown and the context menu use to look the
            ' shortcut up again.
            lnkShortcut.Tag = ele.PinID
            lnkShortcut.ImageAlign = ContentAlignment.TopCenter
            lnkShortcut.ForeColor = Color.White
            lnkShortcut.Dock = DockStyle.Top
            lnkShortcut.ContextMenuStrip = ContextMenuStrip1

            ' First throws if a user pin has no matching entry in allPinMenu.
            Dim shortcutInfo = allPinMenu.First(Function(o) o.PinID = ele.PinID)

            'loading Menu icon and format size
            Try
                ' If IconName is missing from the resource set, GetObject returns Nothing and the
                ' scaling throws. The catch then picks a default icon by executable name, and
                ' unknown executables get no image.
                lnkShortcut.Image = ConstrainProportions(rm.GetObject(shortcutInfo.IconName), ICON_WIDTH, ICON_HEIGHT)
            Catch ex As Exception
                Select Case shortcutInfo.ExeName
                    Case "Acquisition.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Acquisition100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "Authority.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Authority100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "Cataloging.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Cataloging100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "Circulation.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Circulation100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "Patron.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Patron100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "PolicyManagement.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Policy100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "SerialControl.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Serial100"), ICON_WIDTH, ICON_HEIGHT)
                    Case "AdministrativeTool.exe"
                        lnkShortcut.Image = ConstrainProportions(rm.GetObject("Administrative100"), ICON_WIDTH, ICON_HEIGHT)
                    Case Else
                        lnkShortcut.Image = Nothing
                End Select
            End Try

            AddHandler lnkShortcut.MouseEnter, Sub(s As Object, e As EventArgs)
                                                   SetLabelColors(s, MouseState.Hover)
                                               End Sub
            AddHandler lnkShortcut.MouseLeave, Sub(s As Object, e As EventArgs)
                                                   SetLabelColors(s, MouseState.Normal)
                                               End Sub

            AddHandler lnkShortcut.MouseDown, Sub(s As Object, e As MouseEventArgs)
                                                  If e.Button = Windows.Forms.MouseButtons.Left Then Shortcut_MouseDown(s)
                                              End Sub
            Me.Controls.Add(lnkShortcut)
        Next

        Me.Controls.Add(panel)
        updateShortcutMenu(NevigateState.First)

    End Sub

    ''' <summary>
    ''' Scales the image so its longer side equals longDimension, keeping the aspect ratio. Squares
    ''' use the height branch. For example, 100x50 at 44 gives a factor of 0.44 and a 44x22 bitmap.
    ''' The third argument only sets the bitmap's DPI, so the callers' 72 becomes 72 DPI, not a
    ''' height.
    ''' </summary>
    Private Function ConstrainProportions(imgPhoto As Image, longDimension As Integer, Resolution As Integer) As Image

        Dim sourceWidth As Integer = imgPhoto.Width
        Dim sourceHeight As Integer = imgPhoto.Height
        Dim sourceX As Integer = 0
        Dim sourceY As Integer = 0
        Dim destX As Integer = 0
        Dim destY As Integer = 0
        Dim nPercent As Double = 0

        ' Shrink image: set nPercent to equal the scale percentage 
        If imgPhoto.Width > imgPhoto.Height Then
            nPercent = longDimension / sourceWidth
        Else
            nPercent = longDimension / sourceHeight
        End If

        ' The Double to Integer conversion rounds rather than truncates.
        Dim destW As Integer = sourceWidth * nPercent
        Dim destH As Integer = sourceHeight * nPercent

        Dim bmPhoto As New Bitmap(destW, destH)
        bmPhoto.SetResolution(Resolution, Resolution)
        Dim grPhoto As Graphics = Graphics.FromImage(bmPhoto)
        grPhoto.InterpolationMode =
            Drawing2D.InterpolationMode.HighQualityBicubic

        grPhoto.DrawImage(imgPhoto,
            New Rectangle(destX, destY, destW, destH),
            New Rectangle(sourceX, sourceY, sourceWidth, sourceHeight),
            GraphicsUnit.Pixel)

        grPhoto.Dispose()

        Return bmPhoto

    End Function

    ''' <summary>
    ''' Only labels that are direct children count, so the header buttons moved onto ptbHeader are
    ''' excluded. btnList is a deferred query, so each Count or ElementAtOrDefault call runs the
    ''' sort again.
    ''' </summary>
    Private Sub updateShortcutMenu(ByVal nevigate As NevigateState)
        Select Case nevigate
            Case NevigateState.First
                ' Labels are taken top to bottom until their heights exceed the space under
                ' Panel1. For example, a height of 300 minus 60 leaves 240, so three 80-pixel
                ' labels are shown (leaving exactly 0) and the fourth is hidden.
                Dim availableHeight As Integer = Me.Height - Me.Panel1.Height
                Dim btnList = From c In Controls.Cast(Of Control)
                              Where TypeOf c Is Label
                              Order By c.Location.Y

                For i As Integer = 0 To btnList.Count - 1
                    availableHeight -= btnList.ElementAtOrDefault(i).Height
                    If availableHeight < 0 Then
                        btnList.ElementAtOrDefault(i).Visible = False
                    Else
                        btnList.ElementAtOrDefault(i).Visible = True
                    End If
                Next
            Case NevigateState.Back
                Dim availableHeight As Integer = Me.Height - Me.Panel1.Height
                Dim btnList = From c In Controls.Cast(Of Control)
                              Where TypeOf c Is Label
                              Order By c.Location.Y

                ' Nothing to do when there are no labels or the top label is already shown.
                If Not btnList.Any OrElse btnList.First.Visible Then Return
                'enable first element
                Dim startPos As Boolean = False
                For i As Integer = 0 To btnList.Count - 1
                    If btnList.ElementAtOrDefault(i).Visible AndAlso Not startPos Then
                        startPos = True
                        ' On finding the first visible label, the index steps back one. That
                        ' iteration therefore fills from the hidden label just above, which shifts
                        ' the window up by one and pushes the last label out.
                        i -= 1
                    End If

                    If startPos Then
                        availableHeight -= btnList.ElementAtOrDefault(i).Height
                        If availableHeight < 0 Then
                            btnList.ElementAtOrDefault(i).Visible = False
                        Else
                            btnList.ElementAtOrDefault(i).Visible = True
                        End If
                    End If
                Next
            Case NevigateState.Next
                Dim availableHeight As Integer = Me.Height - Me.Panel1.Height
                Dim btnList = From c In Controls.Cast(Of Control)
                              Where TypeOf c Is Label
                              Order By c.Location.Y

                ' Mirrors Back: it does nothing when the bottom label is already visible.
                If Not btnList.Any OrElse btnList.Last.Visible Then Return
                Dim startPos As Boolean = False
                For i As Integer = btnList.Count - 1 To 0 Step -1
                    If btnList.ElementAtOrDefault(i).Visible AndAlso Not startPos Then
                        startPos = True
                        ' Stepping forward one starts the fill at the hidden label just below the
                        ' last visible one. The fill then runs upward, so the window moves down by
                        ' one and the top label is hidden.
                        i += 1
                    End If

                    If startPos Then
                        availableHeight -= btnList.ElementAtOrDefault(i).Height
                        If availableHeight < 0 Then
                            btnList.ElementAtOrDefault(i).Visible = False
                        Else
                            btnList.ElementAtOrDefault(i).Visible = True
                        End If
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Looks the shortcut up by the PinID in the label's Tag and opens it.
    ''' </summary>
    Private Sub Shortcut_MouseDown(ByVal obj As Label)
        Dim shortcutInfo = BelsaVik.ShortcutForm.GetShortcutInfo(CInt(obj.Tag))

        Dim moduleAssembly As System.Reflection.Assembly = Nothing
        Select Case shortcutInfo.ExeName
            ' This executable name is handled in-process. At most one MDI child per form type is
            ' kept: an existing one is focused, otherwise a new one is created and maximized under
            ' MainForm.
            Case "NORVILOR AutoLib.exe"
                Dim objType As System.Type = Type.GetType(shortcutInfo.FormName)
                Dim childForm As Form = MainForm.MdiChildren.FirstOrDefault(Function(o) o.[GetType] Is objType)
                If childForm Is Nothing Then
                    Dim newForm As Form = CType(Activator.CreateInstance(objType), Form)
                    newForm.MdiParent = MainForm
                    newForm.WindowState = FormWindowState.Maximized
                    newForm.Show()
                Else
                    childForm.Select()
                End If

                Return
            Case Else
                Dim moduleInfo = InstalledModule.FirstOrDefault(Function(m) m.ExecutePath.EndsWith(shortcutInfo.ExeName))
                ' The module path is appended directly to the application directory. If no
                ' installed module matches, moduleAssembly stays Nothing and the click does
                ' nothing.
                If moduleInfo IsNot Nothing Then moduleAssembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & moduleInfo.ExecutePath)
        End Select

        If moduleAssembly IsNot Nothing Then
            ' Each module is expected to expose a type named after its assembly plus FrmMenu.
            ' IsAssignableFrom returns False when GetType finds no such type, so the click is
            ' ignored.
            Dim t As Type = moduleAssembly.GetType(moduleAssembly.GetName.Name & ".FrmMenu")

            If Not GetType(BelsaVik.ItfMenu).IsAssignableFrom(t) Then Return

            Select Case shortcutInfo.PinID
                ' For pins 28, 29 and 30 the menu is built with a Boolean constructor argument,
                ' which is True for 28 and 29 and False for 30.
                Case 28, 29, 30
                    Dim itf = CType(Activator.CreateInstance(t, shortcutInfo.PinID <> 30), BelsaVik.ItfMenu)
                    ' The form is named relative to the module's root namespace, and Param is
                    ' passed as its pipe-separated parts.
                    itf.CallShortcut(moduleAssembly.GetName.Name & "." & shortcutInfo.FormName, shortcutInfo.Param.Split("|"c))
                Case Else
                    Dim itf = CType(Activator.CreateInstance(t), BelsaVik.ItfMenu)
                    itf.CallShortcut(moduleAssembly.GetName.Name & "." & shortcutInfo.FormName, shortcutInfo.Param.Split("|"c))
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The UsePinChanged event is raised only when the dialog returns OK. The stored "usepin"
    ''' value, defaulting to "1", decides its argument.
    ''' </summary>
    Public Sub ConfigMenu()
        Using dlg As New FrmPinConfig
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim usePin As String = GetSetting(My.Application.Info.ProductName, "PinMenu", "usepin", "1")
                RaiseEvent UsePinChanged(usePin = "1")
            End If
        End Using
    End Sub

    Private Sub FrmShortcut_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        ' Moving onto a child label also raises MouseLeave on the form, so the event fires only
        ' when the cursor is over no child. A pinned strip never raises it.
        If Not _pinForm AndAlso Me.GetChildAtPoint(Me.PointToClient(MousePosition)) Is Nothing Then
            RaiseEvent FormMouseLeave()
        End If
    End Sub

    Private Sub lblPin_Click(sender As Object, e As EventArgs) Handles lblPin.Click
        PinForm = Not PinForm
        ' The new pin state is saved as "1" or "0" under the same PinMenu section that ConfigMenu
        ' reads.
        SaveSetting(My.Application.Info.ProductName, "PinMenu", "pinstatus", If(_pinForm, "1", "0"))
        RaiseEvent PinFormChanged(_pinForm)
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu text names the label it was opened on, taken from SourceControl.
        tmiUnpin.Text = "Remove '" & ContextMenuStrip1.SourceControl.Text & "'"
    End Sub

    ''' <summary>
    ''' Every item in this menu removes the shortcut. The label is dropped only if RemoveShortcut
    ''' succeeds for the current user, and the visible window is then refilled from the top.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim sender1 As Control = CType(ContextMenuStrip1.SourceControl, Control)
        Dim pinInfo = GetShortcutInfo(CInt(sender1.Tag))
        If pinInfo IsNot Nothing Then
            If RemoveShortcut(pinInfo.PinID, BelsaVik.Member.Users.UserID) Then
                Me.Controls.Remove(sender1)
                sender1.Dispose()
                updateShortcutMenu(NevigateState.First)
            End If
        End If
    End Sub

    Private Sub lblSetting_Click(sender As Object, e As EventArgs) Handles lblSetting.Click
        ConfigMenu()
    End Sub

    ''' <summary>
    ''' A resize changes the space available, so visibility is recomputed from the first label,
    ''' which discards any scroll position.
    ''' </summary>
    Private Sub FrmShortcut_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        updateShortcutMenu(NevigateState.First)
    End Sub

End Class
