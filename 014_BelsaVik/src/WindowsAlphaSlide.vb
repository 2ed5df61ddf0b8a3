Imports System.Runtime.InteropServices
Public Class WindowsAlphaSlide
    Private m_Form As Form
    Private m_InitialStyle As Integer
    Private m_Active As Boolean = True
    Private m_Display As Boolean = False
    Private formBackColor As Color
    <DllImport("user32")> _
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As GWL) As Integer
    End Function

    <DllImport("user32")> _
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As GWL, ByVal dsNewLong As WS_EX) As Integer
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetLayeredWindowAttributes(ByVal hWnd As IntPtr, ByVal crKey As Integer, ByVal alpha As Byte, ByVal dwFlags As LWA) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function AnimateWindow(ByVal hwnd As IntPtr, ByVal time As Integer, ByVal flags As AnimateWindowFlags) As Boolean
    End Function

    Public Sub New(ByVal form As Form)
        m_Form = form
        m_InitialStyle = GetWindowLong(m_Form.Handle, GWL.ExStyle)
        AddHandler m_Form.Load, AddressOf Form_Load
        AddHandler m_Form.VisibleChanged, AddressOf Form_VisibleChanged
    End Sub

    Private Sub AnimateWin(ByVal frmToAnimate As System.Windows.Forms.Form, ByVal showForm As Boolean)
        m_Display = showForm
        If showForm Then
            AnimateWindow(frmToAnimate.Handle, 100, AnimateWindowFlags.AW_HOR_POSITIVE Or AnimateWindowFlags.AW_SLIDE)
        Else
            AnimateWindow(frmToAnimate.Handle, 100, AnimateWindowFlags.AW_HOR_NEGATIVE Or AnimateWindowFlags.AW_HIDE)
        End If
    End Sub

    Public Sub ShowForm(ByVal position As Point, ByVal size As Size)
        If m_Form.IsDisposed Then Exit Sub
        m_Form.Location = position
        m_Form.Size = size
        m_Form.Visible = True
    End Sub

    Public Sub CloseForm()
        If Not m_Form.IsDisposed Then
            If m_Form.Visible Then m_Form.Visible = False
        End If
    End Sub

    Public Sub SetActiveAlpha(ByVal ActiveAlpha As Integer)
        If m_Form.IsDisposed Then Exit Sub

        m_Active = True

        SetWindowLong(m_Form.Handle, GWL.ExStyle, m_InitialStyle Or WS_EX.Layered)
        SetLayeredWindowAttributes(m_Form.Handle, 0, 255 * ActiveAlpha / 100, LWA.Alpha)
    End Sub

    Public Sub SetTransparentAlpha(ByVal TransAlpha As Integer)
        If m_Form.IsDisposed Then Exit Sub

        m_Active = False

        SetWindowLong(m_Form.Handle, GWL.ExStyle, m_InitialStyle Or WS_EX.Layered Or WS_EX.Transparent)
        SetLayeredWindowAttributes(m_Form.Handle, 0, 255 * TransAlpha / 100, LWA.Alpha)
    End Sub

    ''' <summary>
    ''' Handlers for the window's Activated and Deactivate events: the window is opaque while it is
    ''' active and half transparent while another window has the focus.
    ''' </summary>
    Public Sub ShowBackGround(ByVal sender As Object, ByVal e As EventArgs)
        SetActiveAlpha(100)
    End Sub

    Public Sub HideBackGround(ByVal sender As Object, ByVal e As EventArgs)
        SetActiveAlpha(60)
    End Sub

    Public Property Location() As Point
        Get
            Return m_Form.Location
        End Get
        Set(ByVal value As Point)
            m_Form.Location = value
        End Set
    End Property

    Public Property Size() As Size
        Get
            Return m_Form.Size
        End Get
        Set(ByVal value As Size)
            m_Form.Size = value
        End Set
    End Property

    Public ReadOnly Property FormDisplay() As Boolean
        Get
            Return m_Display
        End Get
    End Property

    ' Events below
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        AnimateWin(m_Form, True)
    End Sub

    Private Sub Form_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        AnimateWin(m_Form, m_Form.Visible)
    End Sub

    Private Enum GWL
        ExStyle = -20
    End Enum

    Private Enum WS_EX
        Transparent = &H20
        Layered = &H80000
    End Enum

    Private Enum LWA
        ColorKey = &H1
        Alpha = &H2
    End Enum

    <Flags()> _
    Private Enum AnimateWindowFlags
        AW_HOR_POSITIVE = &H1         ' Animates the window from left to right. This flag can be used with roll or slide animation.
        AW_HOR_NEGATIVE = &H2         ' Animates the window from right to left. This flag can be used with roll or slide animation.
        AW_VER_POSITIVE = &H4         ' Animates the window from top to bottom. This flag can be used with roll or slide animation.
        AW_VER_NEGATIVE = &H8         ' Animates the window from bottom to top. This flag can be used with roll or slide animation.
        AW_CENTER = &H10              ' Makes the window appear to collapse inward if AW_HIDE is used or expand outward if the AW_HIDE is not used.  
        AW_HIDE = &H10000             ' Hides the window. By default, the window is shown.
        AW_ACTIVATE = &H20000         ' Activates the window.
        AW_SLIDE = &H40000            ' Uses slide animation. By default, roll animation is used.
        AW_BLEND = &H80000            ' Uses a fade effect.
    End Enum

End Class
