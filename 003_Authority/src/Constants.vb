''' <summary>
''' Shared integer character codes and the MARCXML namespace URI, kept as class-level constants.
''' </summary>
Friend Class Constants
    Public Const RT As Integer = 29
    Public Const FT As Integer = 30
    Public Const US As Integer = 31
    Public Const BLANK As Integer = 32
    Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"
End Class
