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
''' <summary>
''' The modes FrmLocation opens in, numbered as its callers pass them: 1 add (every field open,
''' nothing loaded), 2 show (read-only), 3 edit, 4 delete.
''' </summary>
Public Enum FormMode
    View = 1
    Show = 2
    Edit = 3
    Delete = 4
End Enum
''' <summary>
''' The action number an error code names: module.form.action.kind.
''' </summary>
Public Enum ActionOnError
    Load = 1
    Save = 2
End Enum
