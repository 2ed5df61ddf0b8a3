''' <summary>
''' Normal and First are zero, the defaults for unset fields.
''' </summary>
Public Enum MouseState
    Normal = 0
    Hover = 1
    Down = 2
End Enum

Public Enum NevigateState
    First = 0
    Back = 1
    [Next] = 2
    Last = 3
End Enum
