Public Enum ResultConfirm
    ''' <summary>
    ''' None takes 0, the default value, so an unset result means no selection.
    ''' </summary>
    None 'no selection
    Yes
    YesToAll
    No
    NoToAll
End Enum
