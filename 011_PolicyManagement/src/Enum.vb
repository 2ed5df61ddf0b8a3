Public Enum EditMode
    ''' <summary>
    ''' This enum starts at 0 while OpenMode starts at 1, so equal numbers mean different modes and
    ''' the two must not be cast into each other.
    ''' </summary>
    [New] = 0
    Edit = 1
    View = 2
End Enum
Public Enum OpenMode
    New_Record = 1
    View_Record = 2
    Edit_Record = 3
    Delete_Record = 4
    Copy_Record = 5
End Enum
Public Enum PMode
    Add = 1
    Edit = 2
End Enum
Public Enum CasePosition
    Path = 1
    Point = 2
End Enum
Public Enum CallNoPart
    Classes = 0
    Division = 1
    Section = 2
End Enum
