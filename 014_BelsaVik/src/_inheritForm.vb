''' <summary>
''' Base of the program's windows: a title bar (lblTitle, the module version, pin and close) over
''' the background panel pnlBackground that each form fills. The form has no system frame; the
''' title bar moves it. Maximized as an MDI child of the shell, the shell's header shows the
''' title, version and pin instead, so the form's own title bar hides.
''' </summary>
Public Class _inheritForm
    Inherits Form

    Public Enum PinFormState
        [Default]
        Shortcut
        Pinned
    End Enum

    Protected Friend WithEvents pnlTitle As Panel
    Protected Friend WithEvents lblTitle As Label
    Protected Friend WithEvents lblVersion As Label
    Protected Friend WithEvents btnClose As Label
    Protected Friend WithEvents btnPin As Label
    Protected Friend WithEvents pnlBackground As Panel

    Private _showVersion As Boolean = True
    Private _showPin As Boolean = True
    Private _showTitlebar As Boolean = True
    Private dragStart As Point

    ''' <summary>The shortcut state of this form for the signed-in officer, set on load.</summary>
    Public Property PinState As PinFormState = PinFormState.Default

    ''' <summary>The parameters this form was opened with, matched against lib_pinform.</summary>
    Public Property PinArgs As String()

    ''' <summary>Raised when the title bar's pin added or removed this form's shortcut.</summary>
    Public Event PinChanged As EventHandler

    ''' <summary>False keeps the form at its designed size: no maximize from the title bar.</summary>
    Public Property AllowResize As Boolean = True

    Public Property ShowVersion As Boolean
        Get
            Return _showVersion
        End Get
        Set(value As Boolean)
            _showVersion = value
            lblVersion.Visible = value
        End Set
    End Property

    ''' <summary>False hides the title bar, as for a form shown inside another form's tab.</summary>
    Public Property ShowTitlebar As Boolean
        Get
            Return _showTitlebar
        End Get
        Set(value As Boolean)
            _showTitlebar = value
            pnlTitle.Visible = value
        End Set
    End Property

    Public Property ShowPin As Boolean
        Get
            Return _showPin
        End Get
        Set(value As Boolean)
            _showPin = value
            btnPin.Visible = value AndAlso PinState <> PinFormState.Default
        End Set
    End Property

    Public Sub New()
        pnlTitle = New Panel With {.Dock = DockStyle.Top, .Height = 22, .BackColor = Color.SteelBlue, .Name = "pnlTitle"}
        lblTitle = New Label With {.Dock = DockStyle.Fill, .ForeColor = Color.White, .TextAlign = ContentAlignment.MiddleLeft, .Name = "lblTitle", .AutoEllipsis = True}
        lblVersion = New Label With {.Dock = DockStyle.Right, .ForeColor = Color.White, .AutoSize = True, .TextAlign = ContentAlignment.MiddleRight, .Name = "lblVersion"}
        btnPin = New Label With {.Dock = DockStyle.Right, .Width = 22, .ForeColor = Color.White, .Text = "⊙", .TextAlign = ContentAlignment.MiddleCenter, .Visible = False, .Name = "btnPin"}
        btnClose = New Label With {.Dock = DockStyle.Right, .Width = 22, .ForeColor = Color.White, .Text = "✕", .TextAlign = ContentAlignment.MiddleCenter, .Name = "btnClose"}
        pnlTitle.Controls.AddRange({lblTitle, lblVersion, btnPin, btnClose})
        pnlBackground = New Panel With {.Dock = DockStyle.Fill, .Padding = New Padding(2), .Name = "pnlBackground"}
        Controls.Add(pnlBackground)
        Controls.Add(pnlTitle)
        FormBorderStyle = FormBorderStyle.None
        Padding = New Padding(2, 0, 2, 2)
        BackColor = Color.SteelBlue
        pnlBackground.BackColor = SystemColors.Control
    End Sub

    ''' <summary>Looks a text up in the Dictionary files under this form's type.</summary>
    Public Function getMessage(ByVal key As String, ByVal ParamArray args() As Object) As String
        Return MessageLanguage.getMessage(Me.GetType, key, args)
    End Function

    Public Function getMessage(ByVal formType As Type, ByVal key As String, ByVal ParamArray args() As Object) As String
        Return MessageLanguage.getMessage(formType, key, args)
    End Function

    ''' <summary>The version of the module (assembly) the form belongs to.</summary>
    Public Function GetVersion() As String
        Return "v." & Me.GetType.Assembly.GetName.Version.ToString
    End Function

    Protected Overrides Sub OnLoad(e As EventArgs)
        Dim t As Type = Me.GetType
        Dim info = ShortcutForm.GetShortcutInfo(t.Assembly.ManifestModule.Name, t.Name, PinArgs)
        If info.Length = 0 Then
            PinState = PinFormState.Default
        ElseIf ShortcutForm.userPinMenu.Any(Function(p) p.PinID = info(0).PinID) Then
            PinState = PinFormState.Pinned
        Else
            PinState = PinFormState.Shortcut
        End If
        ShowPin = _showPin
        lblVersion.Text = GetVersion()
        ' Applies the current language and font, which ends in Refresh: the forms that override
        ' Refresh load their data there.
        FormLanguageSwitchSingleton.Instance.ChangeLanguage(Me, Threading.Thread.CurrentThread.CurrentUICulture)
        MyBase.OnLoad(e)
    End Sub

    Private Shared ReadOnly onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' Mono's ShowDialog (every MessageBox) disables its owner through its Enabled property, and
    ''' Mono's OnEnabledChanged ends in Refresh, where the forms load their data; on Windows it only
    ''' repaints. Under Mono the form takes the same steps without the Refresh: repaint, the
    ''' EnabledChanged event, its controls told (see NotifyEnabled).
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        If Not onMono Then
            MyBase.OnEnabledChanged(e)
            Return
        End If
        Invalidate(True)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim handler = TryCast(Events(GetType(Control).GetField("EnabledChangedEvent", flags).GetValue(Nothing)), EventHandler)
        If handler IsNot Nothing Then handler(Me, e)
        For Each c As Control In Controls
            NotifyEnabled(c, e)
        Next
    End Sub

    ''' <summary>
    ''' Tells a control its form's Enabled changed, as Mono does, except that a user control whose
    ''' Refresh loads data (and a container holding one) is only repainted and hears EnabledChanged:
    ''' Mono's OnEnabledChanged would call that Refresh behind every message box.
    ''' </summary>
    Private Shared Sub NotifyEnabled(c As Control, e As EventArgs)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        If Not LoadsOnRefresh(c) Then
            GetType(Control).GetMethod("OnParentEnabledChanged", flags).Invoke(c, New Object() {e})
            Return
        End If
        Dim events = CType(GetType(System.ComponentModel.Component).GetProperty("Events", flags).GetValue(c), System.ComponentModel.EventHandlerList)
        Dim handler = TryCast(events(GetType(Control).GetField("EnabledChangedEvent", flags).GetValue(Nothing)), EventHandler)
        If handler IsNot Nothing Then handler(c, e)
        For Each child As Control In c.Controls
            NotifyEnabled(child, e)
        Next
    End Sub

    ''' <summary>A user control of the program's own with its own Refresh, or a container of one.</summary>
    Private Shared Function LoadsOnRefresh(c As Control) As Boolean
        If TypeOf c Is Form OrElse TypeOf c Is MdiClient Then Return False
        If TypeOf c Is UserControl AndAlso c.GetType.GetMethod("Refresh", Type.EmptyTypes).DeclaringType.Assembly IsNot GetType(Control).Assembly Then Return True
        Return c.Controls.Cast(Of Control).Any(AddressOf LoadsOnRefresh)
    End Function

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        lblTitle.Text = Text
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        pnlTitle.Visible = _showTitlebar AndAlso Not (IsMdiChild AndAlso WindowState = FormWindowState.Maximized)
        MyBase.OnSizeChanged(e)
    End Sub

    Private Sub Title_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTitle.MouseDown, pnlTitle.MouseDown
        If e.Button = MouseButtons.Left Then dragStart = e.Location
    End Sub

    Private Sub Title_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTitle.MouseMove, pnlTitle.MouseMove
        If e.Button = MouseButtons.Left AndAlso WindowState = FormWindowState.Normal Then
            Location = New Point(Location.X + e.X - dragStart.X, Location.Y + e.Y - dragStart.Y)
        End If
    End Sub

    Private Sub Title_DoubleClick(sender As Object, e As EventArgs) Handles lblTitle.DoubleClick, pnlTitle.DoubleClick
        If AllowResize Then WindowState = If(WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnPin_Click(sender As Object, e As EventArgs) Handles btnPin.Click
        Dim info = ShortcutForm.GetShortcutInfo(Me.GetType.Assembly.ManifestModule.Name, Me.GetType.Name, PinArgs)
        If info.Length = 0 Then Return
        If PinState = PinFormState.Pinned Then
            If ShortcutForm.RemoveShortcut(info(0).PinID, Member.Users.UserID) Then PinState = PinFormState.Shortcut
        ElseIf ShortcutForm.AddShortcut(info(0).PinID, Member.Users.UserID, Text) Then
            PinState = PinFormState.Pinned
        End If
        RaiseEvent PinChanged(Me, EventArgs.Empty)
    End Sub
End Class
