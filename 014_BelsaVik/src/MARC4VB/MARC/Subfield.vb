' Declares one subfield as a single-character code paired with a data string.
Namespace MARC4VB.MARC
Public Interface Subfield
    Function getCode() As Char
    Sub setCode(ByVal code As Char)
    Function getData() As String
    Sub setData(ByVal data As String)
    Function toString() As String
End Interface
End Namespace
