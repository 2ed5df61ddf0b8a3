' Declares a tagged variable field with two single-character indicators and a collection of
' subfields. Subfields can be fetched all at once or by code, appended or inserted at an index,
' and removed.
Namespace MARC4VB.MARC
Public Interface DataField
    Inherits VariableField

    Function getIndicator1() As Char
    Sub setIndicator1(ByVal ind1 As Char)
    Function getIndicator2() As Char
    Sub setIndicator2(ByVal ind2 As Char)
    Function getSubfields() As IList
    Function getSubfields(ByVal code As Char) As IList
    Function getSubfield(ByVal code As Char) As Subfield
    Sub addSubfield(ByVal subfield As Subfield)
    Sub addSubfield(ByVal index As Integer, ByVal subfield As Subfield)
    Sub removeSubfield(ByVal subfield As Subfield)
End Interface
End Namespace
