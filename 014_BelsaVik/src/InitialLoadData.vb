''' <summary>
''' Holds the four shared datasets, each created once, that the MARC lookup loaders clear and
''' refill.
''' </summary>
Public Module InitialLoadData
    Public dsCat As New dsCatalog
    Public dsHold As New dsHoldings
    Public dsArticle As New dsJournal
    Public dsAuth As New dsAuthority
End Module
