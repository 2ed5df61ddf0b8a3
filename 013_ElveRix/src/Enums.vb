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

''' <summary>
''' The actionid written to lib_ptofficerhistory for a change to an officer account (the
''' unlock in AdministrativeTool writes 2 as well).
''' </summary>
Public Enum ActionControl
    Update = 2
End Enum
