''' <summary>
''' Codes are fixed, not sequential: Order is 8 and no member uses 3.
''' </summary>
Public Enum CreateListType
    Bibliographic = 1           ' Bibliographic Level
    Item = 2                    ' Item Level (All Item Records)
    Order = 8                   ' Order Level
    Patron = 4                  ' Patron Level
    Circulation = 5             ' Circulation Level
    Authority = 6               ' Authority Level
    Journal_Index = 7           ' Journal Index 
End Enum
