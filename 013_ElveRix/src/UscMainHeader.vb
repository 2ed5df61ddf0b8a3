''' <summary>
''' Draws the main window's custom title bar, which holds window buttons for the main form and for a
''' maximized MDI child, a sideways-scrolling strip of module menus, and the language, profile and
''' settings drop-downs. The module buttons come from the installed module list, and most of their
''' drop-downs are built through reflection from a menu tree that each module's assembly supplies.
''' Refresh rebuilds the strip and every resize fits it again to the width. ChildSizeChanged,
''' ChildFormClosed and ChildTextChanged are the public entry points that keep the child caption
''' controls in step with a child form. CaptionMove and ChildPinChanged are raised outward, and
''' DisplayExpire tints the header and the logo by expiry level.
''' </summary>
Public Class UscMainHeader

#Region "params"
    ''' <summary>
    ''' Logo image captured in the constructor; DisplayExpire recolors a new copy of it on every
    ''' call, so repeated calls never build on an earlier recoloring.
    ''' </summary>
    Private logo As Image = Nothing
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised after the pin button finds shortcut info for the active child, whether or not the add
    ''' or remove call succeeded.
    ''' </summary>
    Public Event ChildPinChanged()
    ''' <summary>
    ''' Raised only on a single left press on the title areas, never on the second press of a double
    ''' press; moving the window is left to whoever handles it.
    ''' </summary>
    Public Event CaptionMove()
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Every button reacts only to a left-button MouseClick. The three title areas share one
    ''' MouseDown handler, which tells single presses from double presses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'main form
        AddHandler btnMainMin.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                              If e.Button = MouseButtons.Left Then
                                                  BelsaVik.PublicVar.MainForm.WindowState = FormWindowState.Minimized
                                              End If
                                          End Sub
        AddHandler btnMainMax.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                              If e.Button = MouseButtons.Left Then
                                                  ToggleMaximize()
                                              End If
                                          End Sub
        AddHandler btnMainClose.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                                If e.Button = MouseButtons.Left Then
                                                    BelsaVik.PublicVar.MainForm.Close()
                                                End If
                                            End Sub

        'child form
        AddHandler btnChildMin.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                               If e.Button = MouseButtons.Left Then
                                                   ChildMinimize()
                                               End If
                                           End Sub
        AddHandler btnChildMax.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                               If e.Button = MouseButtons.Left Then
                                                   ChildMaximize()
                                               End If
                                           End Sub
        AddHandler btnChildClose.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                                 If e.Button = MouseButtons.Left Then
                                                     ChildClose()
                                                 End If
                                             End Sub
        AddHandler btnChildPin.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                               If e.Button = MouseButtons.Left Then
                                                   ChildPin()
                                               End If
                                           End Sub

        'navigating button
        AddHandler btnBack.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                           If e.Button = MouseButtons.Left Then
                                               updateMainMenu(NevigateState.Back)
                                           End If
                                       End Sub
        AddHandler btnNext.MouseClick, Sub(s As Object, e As MouseEventArgs)
                                           If e.Button = MouseButtons.Left Then
                                               updateMainMenu(NevigateState.Next)
                                           End If
                                       End Sub
        ' Any of these three surfaces acts as the caption, and pressing one starts the click
        ' timing in Title_MouseDown.
        AddHandler TableLayoutPanel1.MouseDown, AddressOf Title_MouseDown
        AddHandler Panel4.MouseDown, AddressOf Title_MouseDown
        AddHandler PictureBox2.MouseDown, AddressOf Title_MouseDown

        ' Only the exact value "en" shows EN, and any other stored culture shows TH; the language
        ' menu writes either "en" or "th-TH".
        If BelsaVik.LocalSettings.Default.SysCulture = "en" Then
            btnLang.Text = "EN"
        Else
            btnLang.Text = "TH"
        End If

        ToolStrip1.Renderer = New ToolStripNoBorderRenderer

        ' Read after InitializeComponent so that the designer image is already loaded.
        logo = PictureBox2.Image
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        If enabling Then Return

        ' The order matters: updateMainMenu works on the items that createMainMenu has just
        ' cleared and recreated.
        createMainMenu()
        updateMainMenu(NevigateState.First)
    End Sub

    ''' <summary>
    ''' Mono's Control.OnEnabledChanged calls Refresh, where Windows only repaints, and each modal
    ''' window disables and enables the main window again: the menus are built on the language
    ''' switch's Refresh alone, not on those.
    ''' </summary>
    Private enabling As Boolean
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        ' The flag covers only the base call, so a Refresh raised from inside it returns early and
        ' leaves the menus as they are.
        enabling = True
        MyBase.OnEnabledChanged(e)
        enabling = False
    End Sub
#End Region

#Region "MainMenu"
    ''' <summary>
    ''' Builds one text-only drop-down button per installed module, named and tagged with its
    ''' ModuleID and given a trailing "  |" as a divider. With no module list the strip stays empty.
    ''' Offline, only modules 1 and 2 get a click handler and the other modules do nothing. Online,
    ''' module 0 opens the home form and every other module gets a drop-down built from its own
    ''' assembly.
    ''' </summary>
    Private Sub createMainMenu()
        ToolStrip1.Items.Clear()
        If BelsaVik.PublicVar.InstalledModule Is Nothing Then Return

        For Each Mdl In BelsaVik.PublicVar.InstalledModule

            Dim tsdbSystem = New ToolStripDropDownButton With {.DisplayStyle = ToolStripItemDisplayStyle.Text, .Font = Me.Font,
                .Text = Mdl.ModuleName + "  |", .Tag = Mdl.ModuleID, .Name = Mdl.ModuleID, .ShowDropDownArrow = False}

            ToolStrip1.Items.Add(tsdbSystem)
            ' Hover highlight: the text is white while the pointer is over the button and black
            ' after it leaves.
            AddHandler tsdbSystem.MouseEnter, Sub(s As Object, e As System.EventArgs)
                                                  DirectCast(s, ToolStripItem).ForeColor = Color.White
                                              End Sub
            AddHandler tsdbSystem.MouseLeave, Sub(s As Object, e As System.EventArgs)
                                                  DirectCast(s, ToolStripItem).ForeColor = Color.Black
                                              End Sub

            If BelsaVik.PublicVar.OfflineMode Then
                If Mdl.ModuleID = "1" Then '-- งานหมุนเวียน
                    AddHandler tsdbSystem.Click, Sub(s As Object, e As System.EventArgs)
                                                     ' The assembly is loaded on every click, from the
                                                     ' application folder joined straight to ExecutePath
                                                     ' with no separator added.
                                                     Dim asmOffline = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & Mdl.ExecutePath)
                                                     ' The form type name is the assembly's simple name
                                                     ' plus ".FrmCirOffLine". An open MDI child of
                                                     ' exactly that type is selected, so this button
                                                     ' never opens a second one.
                                                     Dim frmType = asmOffline.GetType(asmOffline.GetName().Name & ".FrmCirOffLine")
                                                     Dim frm = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) c.GetType Is frmType)
                                                     If frm Is Nothing Then
                                                         frm = DirectCast(Activator.CreateInstance(frmType), Form)
                                                         frm.MdiParent = BelsaVik.PublicVar.MainForm
                                                         frm.WindowState = FormWindowState.Maximized
                                                         frm.Show()
                                                     Else
                                                         frm.Select()
                                                     End If
                                                 End Sub
                ElseIf Mdl.ModuleID = "2" Then '-- สร้างมัดหนังสือ
                    ' Same pattern as module 1, using the ".FrmNewOffline" form type.
                    AddHandler tsdbSystem.Click, Sub(s As Object, e As System.EventArgs)
                                                     Dim asmOffline = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & Mdl.ExecutePath)
                                                     Dim frmType = asmOffline.GetType(asmOffline.GetName().Name & ".FrmNewOffline")
                                                     Dim frm = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) c.GetType Is frmType)
                                                     If frm Is Nothing Then
                                                         frm = DirectCast(Activator.CreateInstance(frmType), Form)
                                                         frm.MdiParent = BelsaVik.PublicVar.MainForm
                                                         frm.WindowState = FormWindowState.Maximized
                                                         frm.Show()
                                                     Else
                                                         frm.Select()
                                                     End If
                                                 End Sub
                End If
            Else
                If Mdl.ModuleID = "0" Then '-- หน้าหลัก
                    AddHandler tsdbSystem.Click, Sub(s As Object, e As System.EventArgs)
                                                     ' An open FrmHome child is selected; otherwise a new
                                                     ' one is created maximized inside the main form.
                                                     Dim fh = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c As Form) TypeOf c Is FrmHome)
                                                     If fh Is Nothing Then
                                                         Dim pen As New FrmHome
                                                         pen.MdiParent = BelsaVik.PublicVar.MainForm
                                                         pen.WindowState = FormWindowState.Maximized
                                                         pen.Show()
                                                     Else
                                                         fh.Select()
                                                     End If
                                                 End Sub
                Else
                    ' The context menu is attached even when createSubMenu returns early, and in
                    ' that case the drop-down stays empty.
                    Dim cms As New ContextMenuStrip With {.ShowImageMargin = False, .Font = Me.Font}
                    createSubMenu(Mdl.ModuleID, Mdl.ExecutePath, cms)
                    tsdbSystem.DropDown = cms
                    ' Paint draws the rounded border that the profile and language menus also use.
                    AddHandler cms.Paint, AddressOf cms_Paint
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Loads the module's assembly and needs a type named "&lt;assembly simple name&gt;.FrmMenu"
    ''' that implements ItfMenu. A missing file, a missing type (IsAssignableFrom on Nothing gives
    ''' False) or a type without the interface leaves cms unchanged.
    ''' </summary>
    Private Sub createSubMenu(moduleid As String, exepath As String, ByRef cms As ContextMenuStrip)
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & exepath) Then Return

        Dim asm = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & exepath)
        If Not asm Is Nothing Then

            Dim mnu As BelsaVik.ItfMenu
            Dim fm = asm.GetType(asm.GetName().Name & ".FrmMenu")
            Dim implementsInterface As Boolean = GetType(BelsaVik.ItfMenu).IsAssignableFrom(fm)
            If Not implementsInterface Then Return

            ' Modules 25 and 26 construct FrmMenu with a Boolean argument, True and False
            ' respectively; every other module uses the parameterless constructor.
            If moduleid = "25" Then '-- รับเข้าหนังสือ
                mnu = Activator.CreateInstance(fm, New Object() {True})
            ElseIf moduleid = "26" Then '-- เตรียมส่ง
                mnu = Activator.CreateInstance(fm, New Object() {False})
            Else
                mnu = Activator.CreateInstance(fm)
            End If

            ' Each menu item's handler captures this one mnu instance, so every click in this
            ' module's menu goes to the same object.
            Dim trv = mnu.getTreeMenu

            Dim tsi As ToolStripMenuItem = Nothing
            Dim tsiSub As ToolStripMenuItem = Nothing

            ' Only two levels are copied: the top nodes and their direct children. Example: node A
            ' (a leaf) and node B (children B1 and B2) give A, a separator, then B with a submenu
            ' of B1, a separator and B2. Children of B1 would not appear, and B itself gets no
            ' click handler.
            For Each tn As TreeNode In trv.Nodes
                ' A separator goes before every top item except the first, so no separator leads
                ' or trails.
                If cms.Items.Count > 0 Then cms.Items.Add(New ToolStripSeparator)

                tsi = New ToolStripMenuItem(tn.Text, Nothing, Nothing, tn.Name)
                cms.Items.Add(tsi)
                If tn.Nodes.Count = 0 Then
                    ' VB gives each For Each iteration its own tn, so each handler passes its own
                    ' node to MenuClick.
                    AddHandler tsi.Click, Sub(s As Object, e As System.EventArgs)
                                              mnu.MenuClick(tn)
                                          End Sub
                Else
                    For Each itemtn As TreeNode In tn.Nodes
                        If tsi.DropDownItems.Count > 0 Then tsi.DropDownItems.Add(New ToolStripSeparator)

                        tsiSub = New ToolStripMenuItem(itemtn.Text, Nothing, Nothing, itemtn.Name)
                        tsi.DropDownItems.Add(tsiSub)
                        AddHandler tsiSub.Click, Sub(s As Object, e As System.EventArgs)
                                                     mnu.MenuClick(itemtn)
                                                 End Sub
                    Next
                    ' The image margin is turned off to match the top-level menu.
                    DirectCast(tsi.DropDown, ToolStripDropDownMenu).ShowImageMargin = False

                    AddHandler tsi.DropDown.Paint, AddressOf cms_Paint
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes the module strip scroll sideways. First shows every item. Back reveals the item before
    ''' the first visible one. Next reveals the item after the last visible one, then hides items
    ''' from the left while the item after the old end lies outside the Main placement. Afterward,
    ''' every item whose Placement is not Main is hidden, so the items left visible are those the
    ''' layout placed on the strip itself.
    ''' </summary>
    Private Sub updateMainMenu(nevigate As NevigateState)
        Select Case nevigate
            Case NevigateState.First
                For Each itm As ToolStripItem In ToolStrip1.Items
                    itm.Visible = True
                Next
            Case NevigateState.Back
                ' The visible window is bounded by the indexes of the first and last visible
                ' items.
                Dim collectItems = ToolStrip1.Items.Cast(Of ToolStripItem).Where(Function(o As ToolStripItem) o.Visible = True)
                Dim beginIndex As Integer = ToolStrip1.Items.IndexOf(collectItems.First)
                Dim endIndex As Integer = ToolStrip1.Items.IndexOf(collectItems.Last)
                collectItems = Nothing

                ' Example: with items 0 to 9 and items 3 to 6 visible, Back shows item 2, and the
                ' placement pass below then hides whatever the layout pushed out of the Main
                ' placement.
                If beginIndex > 0 Then
                    ToolStrip1.Items(beginIndex - 1).Visible = True
                End If
            Case NevigateState.Next
                Dim collectItems = ToolStrip1.Items.Cast(Of ToolStripItem).Where(Function(o As ToolStripItem) o.Visible = True)
                Dim beginIndex As Integer = ToolStrip1.Items.IndexOf(collectItems.First)
                Dim endIndex As Integer = ToolStrip1.Items.IndexOf(collectItems.Last)
                collectItems = Nothing

                ' Example: with items 3 to 6 visible, Next shows item 7, then hides items from
                ' index 3 upward while item 7 still lies outside the Main placement.
                If endIndex < ToolStrip1.Items.Count - 1 Then
                    ToolStrip1.Items(endIndex + 1).Visible = True
                End If

                While CType(ToolStrip1.Items(endIndex + 1), ToolStripItem).Placement <> ToolStripItemPlacement.Main AndAlso beginIndex < ToolStrip1.Items.Count - 1
                    ToolStrip1.Items(beginIndex).Visible = False
                    beginIndex += 1
                End While
        End Select

        For Each itm As ToolStripItem In ToolStrip1.Items
            ' Placement converts to Boolean: Main is zero and so False, while Overflow and None
            ' are non-zero and so True.
            If itm.Placement Then
                itm.Visible = False
            End If
        Next

        ' The arrows appear only when some item is hidden. Back is enabled while the first item is
        ' hidden, and Next while the last item is hidden.
        If ToolStrip1.Items.Cast(Of ToolStripItem).All(Function(o As ToolStripItem) o.Visible = True) Then
            btnBack.Visible = False
            btnNext.Visible = False
        Else
            btnBack.Visible = True
            btnNext.Visible = True

            btnBack.Enabled = Not ToolStrip1.Items.Cast(Of ToolStripItem).First.Visible
            btnNext.Enabled = Not ToolStrip1.Items.Cast(Of ToolStripItem).Last.Visible
        End If
    End Sub

#Region "SubMethods"
    Private Sub SetMenuColors(ByVal control As Control, state As MouseState)
        If state = MouseState.Hover Then
            control.ForeColor = Color.White
        Else
            control.ForeColor = Color.Black
        End If
    End Sub
#End Region

#End Region

#Region "MainForm"
    ''' <summary>
    ''' Flips the main form between Maximized and Normal, and any state other than Maximized,
    ''' Minimized included, goes to Maximized. Returns the new state, which the callers here ignore.
    ''' </summary>
    Private Function ToggleMaximize() As FormWindowState
        BelsaVik.PublicVar.MainForm.WindowState = If(BelsaVik.PublicVar.MainForm.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
        Return BelsaVik.PublicVar.MainForm.WindowState
    End Function

    ''' <summary>
    ''' Time and point of the last single left press on the title areas. MinValue makes the very
    ''' first press count as a single press.
    ''' </summary>
    Private titleClickTime As DateTime = DateTime.MinValue
    Private titleClickPosition As Point = Point.Empty
    Private Sub Title_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' Two presses count as a double press only if they fall within the system double-click
            ' time and at the same point in the pressed control. Example: with a 500 ms setting, a
            ' second press 300 ms later on the same pixel toggles maximize, but one pixel away it
            ' counts as a new single press.
            Dim elapsed = (Date.Now - titleClickTime).TotalMilliseconds

            If elapsed < SystemInformation.DoubleClickTime AndAlso e.Location = titleClickPosition Then
                ToggleMaximize()
            Else
                ' Only single presses update the stored time and point, and only they raise
                ' CaptionMove, so a double press does not also start a move.
                titleClickTime = Date.Now
                titleClickPosition = e.Location

                RaiseEvent CaptionMove()
            End If
        End If
    End Sub

#End Region

#Region "ChildForm"
    ''' <summary>
    ''' Shows the child caption controls only while the child is maximized, copying its title, its
    ''' optional version and its pin state; any other window state hides all of them.
    ''' </summary>
    Public Sub ChildSizeChanged(form As BelsaVik._inheritForm)
        If form.WindowState = FormWindowState.Maximized Then
            lblModuleVer.Visible = form.ShowVersion
            lblTitle.Visible = True
            btnChildMin.Visible = True
            btnChildMax.Visible = True
            btnChildClose.Visible = True
            lblTitle.Text = form.Text
            If form.ShowVersion Then lblModuleVer.Text = form.GetVersion

            ' Pinned shows the docked pin image, Shortcut shows the hidden-pin image, and Default
            ' hides the pin button; ChildPin swaps the same two images when the state changes.
            If form.PinState = BelsaVik._inheritForm.PinFormState.Pinned Then
                btnChildPin.Visible = True
                btnChildPin.Image = My.Resources.PinDock_White16
            ElseIf form.PinState = BelsaVik._inheritForm.PinFormState.Shortcut Then
                btnChildPin.Visible = True
                btnChildPin.Image = My.Resources.PinHide_White16
            ElseIf form.PinState = BelsaVik._inheritForm.PinFormState.Default Then
                btnChildPin.Visible = False
            End If
        Else
            lblModuleVer.Visible = False
            lblTitle.Visible = False
            btnChildMin.Visible = False
            btnChildMax.Visible = False
            btnChildClose.Visible = False
            btnChildPin.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the same controls as the non-maximized branch of ChildSizeChanged; the form argument
    ''' is not read.
    ''' </summary>
    Public Sub ChildFormClosed(form As BelsaVik._inheritForm)
        lblModuleVer.Visible = False
        lblTitle.Visible = False
        btnChildMin.Visible = False
        btnChildMax.Visible = False
        btnChildClose.Visible = False
        btnChildPin.Visible = False
    End Sub

    ''' <summary>
    ''' The title changes only while it is visible, that is while a maximized child is shown;
    ''' ChildSizeChanged sets it again whenever a child is maximized.
    ''' </summary>
    Public Sub ChildTextChanged(text As String)
        If lblTitle.Visible Then lblTitle.Text = text
    End Sub

    ''' <summary>
    ''' Level 0 restores the standard blue header and hides the expiry label. Levels 1 and 2 tint
    ''' the header and show the date as formatted by to_ShortDate. Any other level leaves the color
    ''' as it was, but the logo is still recolored below.
    ''' </summary>
    Public Sub DisplayExpire(expireDate As String, expireLevel As Integer)
        'expireLevel ---   0=ปกติ, 1=กำลังหมดอายุ, 2=หมดอายุแล้ว
        Select Case expireLevel
            Case 0
                Me.BackColor = Color.FromArgb(51, 153, 204)
                lblExpire.Text = ""
                lblExpire.Visible = False
            Case 1
                Me.BackColor = Color.FromKnownColor(KnownColor.SandyBrown)
                lblExpire.Text = "Expire: " & BelsaVik.Dates.DateTime.to_ShortDate(expireDate)
                lblExpire.Visible = True
            Case 2
                Me.BackColor = Color.FromKnownColor(KnownColor.OrangeRed)
                lblExpire.Text = "Expire: " & BelsaVik.Dates.DateTime.to_ShortDate(expireDate)
                lblExpire.Visible = True
        End Select

        'change background logo
        Dim setColor As Color = Color.FromArgb(51, 153, 204)
        Dim backColor As Color = Me.BackColor

        Dim picLogo = New Bitmap(logo)
        For i As Integer = 0 To picLogo.Width - 1
            For j As Integer = 0 To picLogo.Height - 1
                If picLogo.GetPixel(i, j).Equals(setColor) Then
                    picLogo.SetPixel(i, j, backColor)
                End If
            Next j
        Next i
        PictureBox2.Image = picLogo
    End Sub
#End Region

#Region "button control"
    ''' <summary>
    ''' Moving the buttons and the label onto the picture boxes makes their Transparent background
    ''' show the picture box behind them instead of the header color.
    ''' </summary>
    Private Sub UscMainHeader_Load(sender As Object, e As EventArgs) Handles Me.Load
        For Each bt In {btnMainMin, btnMainMax, btnMainClose}
            bt.Parent = PictureBox4
            bt.BackColor = Color.Transparent
        Next
        For Each bt In {btnLang, btnProfile, btnSetting, btnHelp}
            bt.Parent = PictureBox5
            bt.BackColor = Color.Transparent
        Next

        lblConnection.Parent = PictureBox1
        lblConnection.BackColor = Color.Transparent

        ' The connection text needs runtime settings and, online, a database query, so it is
        ' skipped in the designer.
        If Not Me.DesignMode Then
            If BelsaVik.PublicVar.OfflineMode Then
                lblConnection.Text = String.Format("v.{0}     {1}/{2}", BelsaVik.LocalSettings.Default.BuildDate, "[OFFLINE]", BelsaVik.Member.Users.UserName)
            Else
                ' Online, the label shows the build date, server, service, the location initial
                ' for the configured LocationID and the user name, joined by slashes. Offline, the
                ' middle part is the literal [OFFLINE].
                Dim sqlLocationInitial = "select locationinitial from lib_location where locationid=:LocationID"
                Dim locInitial = (New BelsaVik.Database.DbExecute).GetResult(sqlLocationInitial,
                    New BelsaVik.Database.SQLParam(":LocationID", BelsaVik.Library.LibConfig.LocationID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                lblConnection.Text = String.Format("v.{0}     {1}/{2}/{3}/{4}", BelsaVik.LocalSettings.Default.BuildDate, BelsaVik.Database.DbConfig.Server, BelsaVik.Database.DbConfig.Service, locInitial, BelsaVik.Member.Users.UserName)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every resize. The maximize button text is "2" when the main form's MinMaxState is
    ''' Maximized and "1" otherwise. The strip is then fitted again from the First state, so items
    ''' that now fit come back.
    ''' </summary>
    Private Sub UscMainHeader_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If BelsaVik.PublicVar.MainForm Is Nothing Then Return
        Dim isMaximize As Boolean = DirectCast(BelsaVik.PublicVar.MainForm, BelsaVik.BaseForm).MinMaxState = FormWindowState.Maximized
        btnMainMax.Text = If(isMaximize, "2", "1")
        updateMainMenu(NevigateState.First)

    End Sub

    Private Sub lblConnection_SizeChanged(sender As Object, e As EventArgs) Handles lblConnection.SizeChanged
        ' Keeps the label's background picture 20 pixels wider than the label, so it grows and
        ' shrinks with the connection text.
        PictureBox1.Width = lblConnection.Width + 20
    End Sub

    ''' <summary>
    ''' The child buttons act on the main form's active MDI child and do nothing when there is none.
    ''' </summary>
    Private Sub ChildMinimize()
        If BelsaVik.PublicVar.MainForm.ActiveMdiChild IsNot Nothing Then
            BelsaVik.PublicVar.MainForm.ActiveMdiChild.WindowState = FormWindowState.Minimized
        End If
    End Sub

    ''' <summary>
    ''' The maximize button of a maximized child sets that child to Normal.
    ''' </summary>
    Private Sub ChildMaximize()
        If BelsaVik.PublicVar.MainForm.ActiveMdiChild IsNot Nothing Then
            BelsaVik.PublicVar.MainForm.ActiveMdiChild.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ChildClose()
        If BelsaVik.PublicVar.MainForm.ActiveMdiChild IsNot Nothing Then
            BelsaVik.PublicVar.MainForm.ActiveMdiChild.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the shortcut by the form's assembly module file name, its type name and PinArgs,
    ''' and the first match supplies the PinID; with no match nothing changes. A pinned form is
    ''' unpinned through RemoveShortcut and any other state is pinned through AddShortcut. The image
    ''' and PinState change only when that call returns True.
    ''' </summary>
    Private Sub ChildPin()
        If BelsaVik.PublicVar.MainForm.ActiveMdiChild Is Nothing Then Return

        ' The active child has to derive from _inheritForm, or DirectCast throws.
        Dim form = DirectCast(BelsaVik.PublicVar.MainForm.ActiveMdiChild, BelsaVik._inheritForm)
        Dim formtype = form.GetType

        Dim pinID = BelsaVik.ShortcutForm.GetShortcutInfo(formtype.Assembly.ManifestModule.Name, formtype.Name, form.PinArgs)
        If pinID IsNot Nothing AndAlso pinID.Length > 0 Then
            If form.PinState = BelsaVik._inheritForm.PinFormState.Pinned Then
                If BelsaVik.ShortcutForm.RemoveShortcut(pinID(0).PinID, BelsaVik.Member.Users.UserID) Then
                    btnChildPin.Image = My.Resources.PinHide_White16
                    form.PinState = BelsaVik._inheritForm.PinFormState.Shortcut
                End If
            Else
                If BelsaVik.ShortcutForm.AddShortcut(pinID(0).PinID, BelsaVik.Member.Users.UserID, form.Text) Then
                    btnChildPin.Image = My.Resources.PinDock_White16
                    form.PinState = BelsaVik._inheritForm.PinFormState.Pinned
                End If
            End If

            RaiseEvent ChildPinChanged()
        End If
    End Sub

    Private Sub lblProfile_Click(sender As Object, e As EventArgs) Handles btnProfile.Click
        ' Each drop-down opens one pixel below its button, aligned to the button's right edge and
        ' opening toward the left, in the coordinates of the button's parent.
        cmsProfile.Show(btnProfile.Parent, New Point(btnProfile.Right, btnProfile.Bottom + 1), ToolStripDropDownDirection.BelowLeft)
    End Sub

    Private Sub lblSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        cmsConfig.Show(btnSetting.Parent, New Point(btnSetting.Right, btnSetting.Bottom + 1), ToolStripDropDownDirection.BelowLeft)
    End Sub

    Private Sub lblLang_Click(sender As Object, e As EventArgs) Handles btnLang.Click
        cmsLang.Show(btnLang.Parent, New Point(btnLang.Right, btnLang.Bottom + 1), ToolStripDropDownDirection.BelowLeft)
    End Sub

    ''' <summary>
    ''' A switch happens only from the other supported value: TH applies only when the setting is
    ''' "en", and EN only when it is "th-TH". Choosing the current language, or any other stored
    ''' value, does nothing.
    ''' </summary>
    Private Sub cmsLang_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsLang.ItemClicked
        cmsLang.Close()
        Dim doChangeLang As Boolean = False

        Select Case True
            Case e.ClickedItem Is tmiTH
                If BelsaVik.LocalSettings.Default.SysCulture = "en" Then
                    btnLang.Text = "TH"
                    BelsaVik.LocalSettings.Default.SysCulture = "th-TH"
                    doChangeLang = True
                End If
            Case e.ClickedItem Is tmiEN
                If BelsaVik.LocalSettings.Default.SysCulture = "th-TH" Then
                    btnLang.Text = "EN"
                    BelsaVik.LocalSettings.Default.SysCulture = "en"
                    doChangeLang = True
                End If
        End Select

        ' The setting is saved and the message dictionary reloaded first. The thread's UI culture
        ' is then set, and ChangeLanguage receives that culture for the main form.
        If doChangeLang Then
            BelsaVik.LocalSettings.Default.Save()

            BelsaVik.MessageLanguage.setLanguageDict()

            System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(BelsaVik.LocalSettings.Default.SysCulture)
            BelsaVik.FormLanguageSwitchSingleton.Instance.ChangeLanguage(BelsaVik.PublicVar.MainForm, System.Threading.Thread.CurrentThread.CurrentUICulture)
        End If
    End Sub

    Private Sub cmsConfig_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsConfig.ItemClicked
        cmsConfig.Close()

        ' Each choice opens its dialog modally. The shortcut item instead calls ConfigMenu on the
        ' main form's shortMenu, so the main form has to be a FrmMain.
        Select Case True
            Case e.ClickedItem Is tmiFont
                Dim frmFont As New FrmFontSize
                frmFont.ShowDialog()
            Case e.ClickedItem Is tmiProxy
                Dim frmProxy As New FrmProxy
                frmProxy.ShowDialog()
            Case e.ClickedItem Is tmiEmail
                Dim frmEmail As New FrmEmail
                frmEmail.ShowDialog()
            Case e.ClickedItem Is tmiPrinter
                Dim frmPrint As New FrmPrinter
                frmPrint.ShowDialog()
            Case e.ClickedItem Is tmiVersion
                Dim frmVersion As New FrmVersion
                frmVersion.ShowDialog()
            Case e.ClickedItem Is tmiShortcut
                DirectCast(BelsaVik.PublicVar.MainForm, FrmMain).shortMenu.ConfigMenu()
        End Select
    End Sub

    Private Sub cmsProfile_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsProfile.ItemClicked
        cmsProfile.Close()

        Select Case True
            Case e.ClickedItem Is tmiEditProfile
                Dim frmEditProfile As New FrmUserLogedIn
                frmEditProfile.ShowDialog()
            Case e.ClickedItem Is tmiPassword
                Dim frmPassword As New FrmChangePassword
                frmPassword.ShowDialog()
            Case e.ClickedItem Is tmiEditClient
                Dim frmIpMac As New FrmRegistClient
                frmIpMac.ShowDialog()
            Case e.ClickedItem Is tmiLogout
                ' Logout asks for confirmation with a localized message, and answering No leaves
                ' everything as it was.
                If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "คุณต้องการออกจากระบบหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' This clears the note only on the current open session row, which has no
                    ' logoff date, for this officer and client, before the restart returns to
                    ' login. Offline there is no database to update, as on closing the main window.
                    Dim sql = "update lib_useronline set note='' "
                    sql += "where officerid=:OfficerID and clientid=:ClientID and logoffdate is null "
                    Dim dbExec As New BelsaVik.Database.DbExecute
                    If Not BelsaVik.PublicVar.OfflineMode Then dbExec.Execute(sql,
                        New BelsaVik.Database.SQLParam(":OfficerID", BelsaVik.Member.Users.UserID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                        New BelsaVik.Database.SQLParam(":ClientID", BelsaVik.PublicVar.ClientID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                    ' Restart runs in both modes, after the optional database update.
                    Application.Restart()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Clears the drop-down to WhiteSmoke and draws a rounded frame in the header blue, made of
    ''' four 20-pixel quarter arcs joined by the path's straight lines. The 8-pixel pen is centered
    ''' on the control's edge, so only about 4 pixels show. Example: a 200 by 100 menu gets arcs at
    ''' (0,0), (180,0), (180,80) and (0,80). The Handles clause wires it to the profile and language
    ''' menus, and AddHandler wires it to the module drop-downs.
    ''' </summary>
    Private Sub cms_Paint(s As Object, e As PaintEventArgs) Handles cmsProfile.Paint, cmsLang.Paint
        Dim grphs As Graphics = e.Graphics
        Dim size As Size = DirectCast(s, Control).Size
        Dim rect As RectangleF = New RectangleF(0, 0, size.Width, size.Height)
        Dim penborderColor As Color = Color.FromArgb(51, 153, 204)
        Dim pi As Pen = New Pen(penborderColor, 8.0)
        Dim border As Single = 0
        Dim bgcolor As Color = Color.WhiteSmoke

        grphs.Clear(bgcolor)
        grphs.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim cornerdimension As Integer = 20
        Dim pc As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath

        ' The arcs run clockwise from the top-left corner (starting at 180 degrees and sweeping
        ' 90), then top-right, bottom-right and bottom-left; CloseFigure joins the last arc back
        ' to the first.
        pc.AddArc(rect.X + border, rect.Y + border, cornerdimension, cornerdimension, 180, 90)
        pc.AddArc(rect.X + rect.Width - cornerdimension - border, rect.Y + border, cornerdimension, cornerdimension, 270, 90)
        pc.AddArc(rect.X + rect.Width - cornerdimension - border, rect.Height - cornerdimension - border, cornerdimension, cornerdimension, 0, 90)
        pc.AddArc(rect.X + border, rect.Height - cornerdimension - border, cornerdimension, cornerdimension, 90, 90)
        pc.CloseFigure()
        grphs.DrawPath(pi, pc)
        ' The path and the pen are created for each paint and disposed here, while the Graphics
        ' belongs to the event and is left alone.
        pc.Dispose()
        pi.Dispose()
    End Sub

#End Region

End Class
