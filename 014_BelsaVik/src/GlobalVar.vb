''' <summary>
''' Values the parts hand to BelsaVik's interfaces.
''' </summary>
Public Module GlobalVar
    ''' <summary>
    ''' The mode Patron's search dialog (ItfPatronSearch.sSearchType) opens in: COno searches
    ''' members and hands back the member id.
    ''' </summary>
    Public Enum sPatron
        COno = 2
    End Enum
End Module
