Namespace Native
    ''' <summary>
    ''' The parts of a window's frame, by the codes Windows' hit test gives them (WM_NCHITTEST):
    ''' the caption, and each edge and corner that resizes the window.
    ''' </summary>
    Public Enum HitTestValues
        HTCAPTION = 2
        HTLEFT = 10
        HTRIGHT = 11
        HTTOP = 12
        HTTOPLEFT = 13
        HTTOPRIGHT = 14
        HTBOTTOM = 15
        HTBOTTOMLEFT = 16
        HTBOTTOMRIGHT = 17
    End Enum
End Namespace
