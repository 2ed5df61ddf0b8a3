''' <summary>
''' Exposes one read-only string, getSymbol, to callers.
''' </summary>
Public Interface ItfSymbol
    ReadOnly Property getSymbol() As String
End Interface
