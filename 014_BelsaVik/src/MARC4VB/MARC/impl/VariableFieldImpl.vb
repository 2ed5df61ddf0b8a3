' Base class holding only a field's tag. DataFieldImpl inherits it, and RecordImpl's text output
' casts each field to this type and calls its toString, which returns the tag alone.
Namespace MARC4VB.MARC.impl
<Serializable()> Public Class VariableFieldImpl
    Implements BelsaVik.MARC4VB.MARC.VariableField
    Private tag As String

    Public Sub New()

    End Sub
    Public Sub New(ByVal tag As String)
        setTag(tag)
    End Sub

    Public Function getTag() As String Implements BelsaVik.MARC4VB.MARC.VariableField.getTag
        Return tag
    End Function

    Public Sub setTag(ByVal tag As String) Implements BelsaVik.MARC4VB.MARC.VariableField.setTag
        Me.tag = tag
    End Sub

    Public Function toString() As String
        Return tag
    End Function
End Class
End Namespace
