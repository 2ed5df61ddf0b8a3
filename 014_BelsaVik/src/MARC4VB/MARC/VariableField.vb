' Declares the tag accessors that ControlField and DataField both inherit.
Namespace MARC4VB.MARC
Public Interface VariableField
    Function getTag() As String
    Sub setTag(ByVal tag As String)
End Interface
End Namespace
