Namespace IndexApp
Module GlobalVar 'for 更新Index的功能，當 true 時用來避免下一次執行開始

    ''' <summary>
    ''' Module fields exist once, so every form shares these flags.
    ''' </summary>
    Public isRunning As Boolean = False

    Public stopIndex As Boolean = False
End Module
End Namespace
