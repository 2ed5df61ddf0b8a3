' Declares a control field: a tagged variable field holding one plain data string instead of
' indicators and subfields.
Namespace MARC4VB.MARC
Public Interface ControlField
    Inherits VariableField

    Function getData() As String
    Sub setData(ByVal data As String)
End Interface
End Namespace
