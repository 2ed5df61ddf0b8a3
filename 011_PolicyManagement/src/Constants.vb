''' <summary>
''' Shared integer constants RT, FT, US and BLANK, plus the MARCXML namespace URI.
''' </summary>
Public Class Constants
    Public Const RT = 29
    Public Const FT = 30
    Public Const US = 31
    Public Const BLANK = 32
    Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"
End Class
