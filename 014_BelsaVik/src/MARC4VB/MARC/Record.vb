' Declares a record as a leader and a type string plus variable fields, searchable by one tag or
' several and split into control and data fields. Lists are non-generic IList, so callers cast
' each item to ControlField or DataField.
Namespace MARC4VB.MARC
Public Interface Record
    Sub setType_(ByVal [type] As String)
    Function getType_() As String
    Sub addVariableField(ByVal field As VariableField)
    Sub removeVariableField(ByVal field As VariableField)
    Function getVariableFields() As IList
    Function getControlFields() As IList
    Function getDataFields() As IList
    Function getControlNumberField() As ControlField
    Function getControlNumber() As String
    Function getVariableField(ByVal tag As String) As VariableField
    Function getVariableFields(ByVal tag As String) As IList
    Function getVariableFields(ByVal tags As String()) As IList
    Function getLeader() As Leader
    Sub setLeader(ByVal ldr As Leader)
End Interface
End Namespace
