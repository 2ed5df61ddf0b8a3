' Hosts the application's borderless MDI main window. Eight edge panels and the header turn mouse
' presses into hit-test codes that the base form uses to resize or move the window. Each MDI child
' is mirrored in a header and a taskbar, keyed by the child's hash code. The shortcut menu is
' either pinned into a left panel or slid in as a floating overlay. Construction loads the module
' list and checks maintenance expiry, Load strips the client frame and starts child tracking,
' Shown applies saved pin settings and opens the home form, and Closing asks once before marking
' the user's session.
Imports System.ComponentModel
Imports System.Globalization
Imports BelsaVik
Imports BelsaVik.Native

''' <summary>
''' Front-end load for NORVILOR-AutoLib
''' </summary>
Public NotInheritable Class FrmMain
    Inherits BelsaVik.BaseForm

    Private Const formID As Integer = 1

#Region "Personal Customize Window-Color"
    Private _hoverTextColor As Color = Color.FromArgb(62, 109, 181)
    Public Property HoverTextColor() As Color
        Set(value As Color)
            _hoverTextColor = value
        End Set
        Get
            Return _hoverTextColor
        End Get
    End Property
    Private _downTextColor As Color = Color.FromArgb(25, 71, 138)
    Public Property DownTextColor() As Color
        Set(value As Color)
            _downTextColor = value
        End Set
        Get
            Return _downTextColor
        End Get
    End Property

    Private _hoverBackColor As Color = Color.FromArgb(213, 225, 242)
    Public Property HoverBackColor() As Color
        Set(value As Color)
            _hoverBackColor = value
        End Set
        Get
            Return _hoverBackColor
        End Get
    End Property

    Private _downBackColor As Color = Color.FromArgb(163, 189, 227)
    Public Property DownBackColor() As Color
        Set(value As Color)
            _downBackColor = value
        End Set
        Get
            Return _downBackColor
        End Get
    End Property

    Private _normalBackColor As Color = Color.Transparent
    Public Property NormalBackColor() As Color
        Set(value As Color)
            _normalBackColor = value
        End Set
        Get
            Return _normalBackColor
        End Get
    End Property

    ''' <summary>
    ''' SetBorderColor paints all eight border panels with this colour whenever the window is
    ''' activated; InactiveBorderColor is used on deactivation.
    ''' </summary>
    Private _activeBorderColor As Color = Color.Black
    Public Property ActiveBorderColor() As Color
        Set(value As Color)
            _activeBorderColor = value
        End Set
        Get
            Return _activeBorderColor
        End Get
    End Property

    Private _inactiveBorderColor As Color = Color.Gray
    Public Property InactiveBorderColor() As Color
        Set(value As Color)
            _inactiveBorderColor = value
        End Set
        Get
            Return _inactiveBorderColor
        End Get
    End Property

    Private _activeTextColor As Color = Color.White
    Public Property ActiveTextColor() As Color
        Set(value As Color)
            _activeTextColor = value
        End Set
        Get
            Return _activeTextColor
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The parameter is not read; this overload only builds the designer controls and wires events,
    ''' while the parameterless constructor adds the data loading.
    ''' </summary>
    Public Sub New(obj As Object)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Activated, AddressOf MainForm_Activated
        AddHandler Deactivate, AddressOf MainForm_Deactivate
        AddHandler SizeChanged, AddressOf MainForm_SizeChanged

        ' Each corner and edge panel passes its own hit-test code, so pressing it makes the base
        ' form resize from that side, as a native frame would.
        AddHandler BorderTopLeftPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTTOPLEFT)
        AddHandler BorderTopRightPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTTOPRIGHT)
        AddHandler BorderBottomLeftPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTBOTTOMLEFT)
        AddHandler BorderBottomRightPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTBOTTOMRIGHT)

        AddHandler BorderTopPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTTOP)
        AddHandler BorderLeftPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTLEFT)
        AddHandler BorderRightPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTRIGHT)
        AddHandler BorderBottomPanel.MouseDown, Sub(s, e) DecorationMouseDown(e, HitTestValues.HTBOTTOM)

        ' A pin toggled from the header reloads the shortcut menu's pinned list.
        AddHandler uscHeader.ChildPinChanged, Sub() shortMenu.loadPinForm()
        ' Dragging the header sends the caption hit-test code, so the header moves the window like
        ' a title bar.
        AddHandler uscHeader.CaptionMove, Sub() MyBase.DecorationMouseDown(HitTestValues.HTCAPTION)

    End Sub

    Protected Sub SetBorderColor(color As Color)
        BorderTopLeftPanel.BackColor = color
        BorderTopPanel.BackColor = color
        BorderTopRightPanel.BackColor = color
        BorderLeftPanel.BackColor = color
        BorderRightPanel.BackColor = color
        BorderBottomLeftPanel.BackColor = color
        BorderBottomPanel.BackColor = color
        BorderBottomRightPanel.BackColor = color
    End Sub

    Dim mdiClient As MdiClient
    ''' <summary>
    ''' Taskbar items are keyed by form hash code. The active MDI child's item is tried first, and
    ''' only when ActiveItem reports false is the passed form's item selected. Nothing happens while
    ''' the main window lacks focus.
    ''' </summary>
    Private Sub SetTaskSelected(f As Form)
        If Not ContainsFocus Then Exit Sub

        If Not uscTaskbar.ActiveItem(ActiveMdiChild.GetHashCode) Then
            uscTaskbar.ActiveItem(f.GetHashCode)
        End If
    End Sub

    ''' <summary>
    ''' Only the left button starts a resize, so a right click on a border does nothing.
    ''' </summary>
    Private Sub DecorationMouseDown(e As MouseEventArgs, h As HitTestValues)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MyBase.DecorationMouseDown(h)
        End If
    End Sub

    Private Sub MainForm_Deactivate(sender As Object, e As EventArgs)

        SetBorderColor(InactiveBorderColor)

    End Sub

    ''' <summary>
    ''' Reactivating the main window closes any open floating shortcut overlay and clears hotMenu,
    ''' so the next mouse-enter can create a new one.
    ''' </summary>
    Private Sub MainForm_Activated(sender As Object, e As EventArgs)
        SetBorderColor(ActiveBorderColor)
        If Not PublicVar.OfflineMode Then
            If Not hotMenu Is Nothing Then
                hotMenu.CloseForm()
                hotMenu = Nothing
            End If

        End If
    End Sub

    Private Sub MainForm_SizeChanged(sender As Object, e As EventArgs)
        ' A maximized window has no edges to drag, so all border panels are hidden; restoring it
        ' shows them again.
        Dim isMaximized As Boolean = MinMaxState = FormWindowState.Maximized

        Dim panels() As Panel = New Panel() {BorderTopLeftPanel, BorderTopRightPanel, BorderBottomLeftPanel,
                                             BorderBottomRightPanel, BorderTopPanel, BorderLeftPanel, BorderRightPanel, BorderBottomPanel}

        For Each p As Panel In panels
            p.Visible = Not isMaximized
        Next
    End Sub

    ''' <summary>
    ''' The order matters: the module list and expiry check run before the shortcut menu is built.
    ''' In offline mode shortMenu is never created and stays Nothing.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing)

        Call getInstalledModule()

        ' system has expiration maintainance
        If Not PublicVar.OfflineMode Then
            Call expireMaintainance()
        End If

        If Not PublicVar.OfflineMode Then
            Call ShortcutForm.GetShortcuts()

            shortMenu = New FrmShortcut
            AddHandler shortMenu.PinFormChanged, AddressOf shortMenu_PinFormChanged
            ' Moving the mouse out of the shortcut menu dismisses the floating overlay.
            AddHandler shortMenu.FormMouseLeave, Sub()
                                                     If Not hotMenu Is Nothing Then
                                                         hotMenu.CloseForm()
                                                         hotMenu = Nothing
                                                     End If
                                                 End Sub

            ' Turning pin use off also closes the overlay, then the panel's visibility follows the
            ' new flag.
            AddHandler shortMenu.UsePinChanged, Sub(usepin As Boolean)
                                                    If Not usepin Then
                                                        If Not hotMenu Is Nothing Then
                                                            hotMenu.CloseForm()
                                                            hotMenu = Nothing
                                                        End If
                                                    End If

                                                    pnlShortcut.Visible = usepin
                                                End Sub
        End If

        ' Runs the size handler once so border panel visibility matches the starting window state.
        Call MainForm_SizeChanged(Nothing, New EventArgs())
    End Sub

    ''' <summary>
    ''' Rebuilds PublicVar.InstalledModule from scratch. Offline it holds two fixed entries. Online
    ''' it starts with a Home entry whose ID is "0", followed by the enabled rows in menuorder
    ''' order.
    ''' </summary>
    Private Sub getInstalledModule()
        PublicVar.InstalledModule = New List(Of ModuleInfo)

        If PublicVar.OfflineMode Then
            PublicVar.InstalledModule.Add(New ModuleInfo() With {.ModuleID = "1", .ModuleName = "Circulation", .ExecutePath = "\Circulation\Circulation.exe"})
            PublicVar.InstalledModule.Add(New ModuleInfo() With {.ModuleID = "2", .ModuleName = "Cataloging", .ExecutePath = "\Cataloging\Cataloging.exe"})
        Else
            Dim sql As String = "select sysid, systemname, executepath from lib_systemcontrol where useflag=1 and menuorder>0 order by menuorder"

            Dim dt As DataTable = New Database.DbExecute().GetRows(sql)

            Call PublicVar.InstalledModule.Add(New ModuleInfo() With {.ModuleID = "0", .ModuleName = "Home", .ExecutePath = ""})

            ' sysid is read as Decimal and turned into text, so a numeric id of 3 becomes ModuleID
            ' "3".
            PublicVar.InstalledModule.AddRange((From r In dt Select New ModuleInfo With {
                                                    .ModuleID = r.Field(Of Decimal)("sysid").ToString,
                                                    .ModuleName = r.Field(Of String)("systemname"),
                                                    .ExecutePath = r.Field(Of String)("executepath")}))
        End If
    End Sub

    ''' <summary>
    ''' Holds the floating slide-in copy of shortMenu while it is shown; Nothing means no overlay is
    ''' open. Each place that closes it also resets it to Nothing.
    ''' </summary>
    Dim hotMenu As WindowsAlphaSlide
    ''' <summary>
    ''' Any floating overlay is closed first. When pinned, the form is made non-top-level before
    ''' being added to pnlShortcut, because WinForms will not add a top-level form to a control
    ''' collection. Unpinning reverses these steps: the form is removed from the panel before
    ''' TopLevel is set back to True.
    ''' </summary>
    Private Sub shortMenu_PinFormChanged(pinFrom As Boolean)
        If Not hotMenu Is Nothing Then
            hotMenu.CloseForm()
            hotMenu = Nothing
        End If

        If pinFrom Then
            btnShortcut.Visible = False
            shortMenu.TopLevel = False
            pnlShortcut.Controls.Add(shortMenu)
            shortMenu.Dock = DockStyle.Left
            shortMenu.Visible = True

        Else
            shortMenu.Visible = False
            pnlShortcut.Controls.Remove(shortMenu)
            shortMenu.Dock = DockStyle.None
            shortMenu.TopLevel = True
            btnShortcut.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' With no stored expiry value the check is skipped. Both dates are yyyyMMdd text of equal
    ''' length, so plain string comparison orders them like dates. A passed date shows level 2; a
    ''' date within the alert window shows level 1.
    ''' </summary>
    Private Sub expireMaintainance()
        ' This system is subjected to sql control

        Dim sql As String = "select partvalue from lib_progpart where partname='maexpiredate' "
        Dim vExpire As String = New Database.DbExecute().GetResult(sql)

        If vExpire = "" Then
            Exit Sub
        End If

        Dim vServerDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

        ' determine servermaintainance server
        If vServerDate > vExpire Then
            ' system expired
            Call uscHeader.DisplayExpire(vExpire, 2)
            Exit Sub
        End If

        ' Both strings are parsed with the same culture, so the day difference below is taken on
        ' one calendar.
        Dim vExpireDt As Date = DateTime.ParseExact(vExpire, "yyyyMMdd", New CultureInfo("th-TH"))
        Dim vServerDt As Date = DateTime.ParseExact(vServerDate, "yyyyMMdd", New CultureInfo("th-TH"))

        Dim alerts = My.Settings.ExpireAlert

        ' determine alert period
        If DateDiff(DateInterval.Day, vServerDt, vExpireDt) > alerts Then
            Exit Sub
        End If

        Call uscHeader.DisplayExpire(vExpire, 1)
    End Sub

    ''' <summary>
    ''' Expects the form to be an MDI container. Without an MdiClient among Controls, mdiClient is
    ''' Nothing and adding the handlers fails.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Let the Main Form know it has an MDI Form Child on it
        mdiClient = DirectCast(Controls.Cast(Of Control).FirstOrDefault(Function(c) TypeOf c Is MdiClient), MdiClient)

        ' Get notifications when a Form is added or removed form the MDI Form
        AddHandler mdiClient.ControlAdded, AddressOf MdiChild_ControlAdded
        AddHandler mdiClient.ControlRemoved, AddressOf MdiChild_ControlRemoved

        ' GWL_STYLE = -16, GWL_EXSTYLE = -20
        Dim wlStyle As Integer = GetWindowLong(mdiClient.Handle, -16)
        Dim wlStyleEx As Integer = GetWindowLong(mdiClient.Handle, -20)
        ' WS_EX_CLIENTEDGE = &H200, WS_BORDER = &H800000
        Select Case FormBorderStyle.None
            Case FormBorderStyle.Fixed3D
                wlStyleEx = wlStyleEx Or &H200
                wlStyle = wlStyle And Not &H800000
                Exit Select
            Case FormBorderStyle.FixedSingle
                wlStyleEx = wlStyleEx And Not &H200
                wlStyle = wlStyle Or &H800000
                Exit Select
            ' Clears WS_BORDER and WS_EX_CLIENTEDGE so the MDI client area is drawn without a
            ' frame or sunken edge.
            Case FormBorderStyle.None
                wlStyle = wlStyle And Not &H800000
                wlStyleEx = wlStyleEx And Not &H200
                Exit Select
        End Select
        Call SetWindowLong(mdiClient.Handle, -16, wlStyle)
        Call SetWindowLong(mdiClient.Handle, -20, wlStyleEx)
        ' SWP_NOSIZE Or SWP_NOMOVE Or SWP_NOZORDER Or SWP_NOACTIVATE Or SWP_FRAMECHANGED Or SWP_NOOWNERZORDER
        Dim flags As UInteger = &H237UI
        ' SWP_FRAMECHANGED makes Windows recompute the non-client area, so the changed style bits
        ' take effect without moving, sizing or reordering the client.
        Call SetWindowPos(mdiClient.Handle, IntPtr.Zero, 0, 0, 0, 0, flags)
        FormLanguageSwitchSingleton.Instance.ChangeLanguage(Me, Threading.Thread.CurrentThread.CurrentUICulture)

    End Sub

#Region "- Auto Maximize of MdiChilds"

    ''' <summary>
    ''' Events from children other than the active one are ignored, so the header and taskbar only
    ''' follow the child in front.
    ''' </summary>
    Private Sub ActiveMdiChild_SizeChanged(sender As Object, e As EventArgs)
        If sender Is ActiveMdiChild Then
            uscHeader.ChildSizeChanged(DirectCast(sender, _inheritForm))
            uscTaskbar.ItemTextChanged(DirectCast(sender, _inheritForm).Text, sender.GetHashCode)
        End If

    End Sub

    ''' <summary>
    ''' The header is told about every closing child, not only the active one.
    ''' </summary>
    Private Sub ActiveMdiChild_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        uscHeader.ChildFormClosed(DirectCast(sender, _inheritForm))
    End Sub

    Private Sub ActiveMdiChild_TextChanged(sender As Object, e As EventArgs)
        If sender Is ActiveMdiChild Then
            uscHeader.ChildTextChanged(DirectCast(sender, _inheritForm).Text)
            uscTaskbar.ItemTextChanged(DirectCast(sender, _inheritForm).Text, sender.GetHashCode)
        End If


    End Sub

    ' The MDI Form was Activated; let's set the new state
    ' of the client and each open window
    Private Sub ActiveMdiChild_Activated(sender As Object, e As EventArgs)
        Dim f As _inheritForm = DirectCast(sender, _inheritForm)

        ' A child at least as wide or as tall as the client area is maximized. For example, an
        ' 820-pixel-wide child in an 800-pixel client maximizes, while a 600-by-400 child stays
        ' normal.
        If f.Width >= mdiClient.Width OrElse f.Height >= mdiClient.Height Then
            f.WindowState = FormWindowState.Maximized
        End If

        ' Refreshes the header and taskbar for the newly active child before marking its taskbar
        ' item selected.
        Call ActiveMdiChild_SizeChanged(f, New EventArgs)
        Call SetTaskSelected(f)
    End Sub

    ''' <summary>
    ''' Every control added to the MDI client must be an _inheritForm, or the casts fail. Other
    ''' maximized children are restored first, so the new child starts unmaximized beside them.
    ''' </summary>
    Private Sub MdiChild_ControlAdded(ByVal s As Object, ByVal e As ControlEventArgs)
        Dim c As Form = DirectCast(e.Control, Form)

        For Each f As Form In From m As Form In MdiChildren Where m.GetHashCode <> c.GetHashCode AndAlso m.WindowState = FormWindowState.Maximized
            f.WindowState = FormWindowState.Normal
        Next
        ' Each handler is removed before it is added, so a form added more than once still gets
        ' each handler only once.
        RemoveHandler c.SizeChanged, AddressOf ActiveMdiChild_SizeChanged
        AddHandler c.SizeChanged, AddressOf ActiveMdiChild_SizeChanged

        RemoveHandler c.FormClosed, AddressOf ActiveMdiChild_FormClosed
        AddHandler c.FormClosed, AddressOf ActiveMdiChild_FormClosed

        ' Add an Activate event for EVERY child form so
        ' we can set the window state of all forms every time
        ' a new form is activated
        RemoveHandler c.Activated, AddressOf ActiveMdiChild_Activated
        AddHandler c.Activated, AddressOf ActiveMdiChild_Activated

        RemoveHandler c.TextChanged, AddressOf ActiveMdiChild_TextChanged
        AddHandler c.TextChanged, AddressOf ActiveMdiChild_TextChanged

        ' A pin made or removed from a restored child's own title bar reloads the shortcut panel,
        ' as the header's pin does.
        RemoveHandler DirectCast(c, _inheritForm).PinChanged, AddressOf ActiveMdiChild_PinChanged
        AddHandler DirectCast(c, _inheritForm).PinChanged, AddressOf ActiveMdiChild_PinChanged

        ' The child is registered in the taskbar under its hash code; ControlRemoved removes it
        ' under the same key.
        uscTaskbar.AddItem(c.Text, c.GetHashCode)
        c.Select()
    End Sub

    Private Sub ActiveMdiChild_PinChanged(sender As Object, e As EventArgs)
        shortMenu.loadPinForm()
    End Sub

    Private Sub MdiChild_ControlRemoved(ByVal s As Object, ByVal e As ControlEventArgs)

        uscTaskbar.RemoveItem(e.Control.GetHashCode)
    End Sub
#End Region

    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If PublicVar.OfflineMode Then
            Dim mdiChildModule As Type = Nothing
        Else
            ' Pin settings live in the per-user application settings store. Defaults are pin use
            ' on ("1") and unpinned ("0") when nothing is saved.
            Dim pinEnabled As String = GetSetting(My.Application.Info.ProductName, "PinMenu", "usepin", "1")
            pnlShortcut.Visible = pinEnabled = "1"

            If pnlShortcut.Visible Then
                Dim pinStatus As String = GetSetting(My.Application.Info.ProductName, "PinMenu", "pinstatus", "0")
                ' PinForm is set and the layout change is applied directly, so the saved pinned
                ' state is shown at startup.
                shortMenu.PinForm = pinStatus = "1"
                shortMenu_PinFormChanged(pinStatus = "1")
            End If

            ' Only one home form is kept: an existing one is brought forward, otherwise a new one
            ' opens maximized.
            Dim mf = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmHome)

            If mf Is Nothing Then
                Dim f As New FrmHome
                f.MdiParent = PublicVar.MainForm
                f.WindowState = FormWindowState.Maximized
                f.Show()
            Else
                mf.Select()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Set once the exit question has been answered yes, so the real Closing event does not ask
    ''' again.
    ''' </summary>
    Private exitAnswered As Boolean

    ''' <summary>
    ''' Asks the log-out question of an application exit ahead of Mono's (see FrmLogin's
    ''' FormClosing), which then closes this window without asking again.
    ''' </summary>
    Friend Function AskExit() As Boolean
        ' Runs the Closing handler with a new CancelEventArgs to get the user's answer early; true
        ' means the user chose to exit.
        Dim e As New CancelEventArgs
        FrmMain_Closing(Me, e)
        exitAnswered = Not e.Cancel
        Return exitAnswered
    End Function

    Private Sub FrmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If exitAnswered Then Exit Sub
        ' prompt close
        Dim result As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "คุณต้องการออกจากระบบหรือไม่"), "",
                                                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Answering No cancels the close and leaves the session row untouched.
        If result = Windows.Forms.DialogResult.No Then
            e.Cancel = True
            Exit Sub
        Else
            ' ลบผู้ใช้ออกจากระบบ
            If Not PublicVar.OfflineMode Then
                Dim sql As String = "update lib_useronline set note='' "
                ' Single quotes in the user and client IDs are doubled so they stay inside the SQL
                ' string literals. Only the session row with no log-off date is updated.
                sql &= "where officerid='" & Replace(CStr(Member.Users.UserID), "'", "''") & "' and clientid='" & Replace(CStr(PublicVar.ClientID), "'", "''") & "' and logoffdate is null "
                Dim db As New Database.DbExecute
                db.Execute(sql)
            End If
        End If

    End Sub

    Private Sub btnShortcut_Paint(sender As Object, e As PaintEventArgs) Handles btnShortcut.Paint
        ' The text is drawn sideways: the origin is moved to the button centre, rotated 90
        ' degrees, then moved back, so the rotation pivots on the centre. For a 24-by-120 button
        ' the pivot is (12, 60), and the text is centred on that point.
        Dim centerWidth As Single = btnShortcut.Width / 2
        Dim centerHeight As Single = btnShortcut.Height / 2

        ' Measure the size of the ButtonText
        Dim textsize As SizeF = e.Graphics.MeasureString(btnShortcut.Text, btnShortcut.Font)

        ' Clear the button
        e.Graphics.Clear(btnShortcut.BackColor)

        ' Rotate the coordinate system
        e.Graphics.TranslateTransform(centerWidth, centerHeight)
        e.Graphics.RotateTransform(90)
        ' Restore the coordinate system
        e.Graphics.TranslateTransform(-centerWidth, -centerHeight)

        e.Graphics.DrawString(btnShortcut.Text, btnShortcut.Font, SystemBrushes.ControlText,
                              centerWidth - textsize.Width / 2, centerHeight - textsize.Height / 2)

    End Sub

    Private Sub btnShortcut_MouseEnter(sender As Object, e As EventArgs) Handles btnShortcut.MouseEnter
        ' Nothing slides out when pin use is switched off, when an overlay is already open, or
        ' when shortMenu was never created (offline).
        Dim pinEnabled As String = GetSetting(My.Application.Info.ProductName, "PinMenu", "usepin", "1")
        If pinEnabled = "0" Then
            Return
        End If

        If hotMenu IsNot Nothing Then
            Return
        End If

        If Not shortMenu Is Nothing Then
            ' The overlay is placed at the MDI client's screen position at 80 alpha. Its height
            ' spans the client, the taskbar and 2 extra pixels, so it covers the whole left side
            ' down to the taskbar's bottom.
            hotMenu = New WindowsAlphaSlide(shortMenu)
            hotMenu.SetActiveAlpha(80)
            hotMenu.ShowForm(PointToScreen(mdiClient.Location),
                New Size(hotMenu.Size.Width, mdiClient.Height + uscTaskbar.Height + 2))
        End If
    End Sub


#Region "- Native"
    ''' <summary>
    ''' Created only in online mode. It is either docked inside pnlShortcut or shown floating
    ''' through hotMenu.
    ''' </summary>
    Public shortMenu As FrmShortcut

    ''' <summary>
    ''' The Ansi entry points read and write a window's style words; -16 and -20 select the normal
    ''' and extended styles.
    ''' </summary>
    Private Declare Ansi Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (handle As IntPtr, nIndex As Integer) As Integer

    Private Declare Ansi Function SetWindowLong Lib "user32.dll" Alias "SetWindowLongA" (handle As IntPtr, nIndex As Integer, dwNewLong As Integer) As Integer

    Private Declare Ansi Function SetWindowPos Lib "user32.dll" (hWnd As IntPtr, hWndInsertAfter As IntPtr, X As Integer, Y As Integer, cx As Integer,
                                         cy As Integer, uFlags As UInteger) As Integer

    Private Declare Ansi Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal window As IntPtr, ByVal message As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

    'http://www.codeproject.com/Articles/6607/Accessing-windows-from-other-processes
    Private Declare Ansi Function GetWindowThreadProcessId Lib "user32.dll" (<System.Runtime.InteropServices.In()> ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer

    Private Declare Ansi Function GetForegroundWindow Lib "user32.dll" () As IntPtr

#End Region
End Class
