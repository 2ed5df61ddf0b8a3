''' <summary>
''' Codes match the same levels in CreateListType; Order and Circulation are absent.
''' </summary>
Public Enum GlobalUpdateType
    Bibliographic = 1           ' Bibliographic Level
    Item = 2                    ' Item Level (All Item Records)
    Patron = 4                  ' Patron Level
    Authority = 6               ' Authority Level
    Journal_Index = 7           ' Journal Index
    ' The names the subfield command uses for the same levels
    Biblio = Bibliographic
    SerialSpecial = Journal_Index
End Enum
