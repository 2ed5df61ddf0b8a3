' Supplies the concrete factory returned by MarcFactory.newInstance; every override constructs the
' matching impl class and passes its arguments through unchanged. Any normalisation therefore
' happens in those constructors, for example DataFieldImpl turning a ChrW(0) indicator into a
' space and LeaderImpl parsing the leader string at once.
Imports BelsaVik.MARC4VB.MARC.impl

Namespace MARC4VB.MARC.impl
Public Class MarcFactoryImpl
    Inherits MarcFactory
    Public Overrides Function newControlField() As ControlField
        Return New ControlFieldImpl
    End Function
    Public Overrides Function newControlField(ByVal tag As String) As ControlField
        Return New ControlFieldImpl(tag)
    End Function
    Public Overrides Function newControlField(ByVal tag As String, ByVal data As String) As ControlField
        Return New ControlFieldImpl(tag, data)
    End Function
    Public Overrides Function newDataField() As DataField
        Return New DataFieldImpl
    End Function
    Public Overrides Function newDataField(ByVal tag As String, ByVal ind1 As Char, ByVal ind2 As Char) As DataField
        Return New DataFieldImpl(tag, ind1, ind2)
    End Function
    Public Overrides Function newLeader() As Leader
        Return New LeaderImpl
    End Function
    ''' <summary>
    ''' Throws the MarcException from LeaderImpl.unmarshal when the string cannot be parsed.
    ''' </summary>
    Public Overrides Function newLeader(ByVal ldr As String) As Leader
        Return New LeaderImpl(ldr)
    End Function
    Public Overrides Function newRecord() As Record
        ' Returns a record with no leader set; setLeader must be called before anything reads the
        ' leader.
        Return New Recordimpl
    End Function
    Public Overrides Function newSubfield() As Subfield
        Return New SubfieldImpl
    End Function
    Public Overrides Function newSubfield(ByVal code As Char) As Subfield
        Return New SubfieldImpl(code)
    End Function
    Public Overrides Function newSubfield(ByVal code As Char, ByVal data As String) As Subfield
        Return New SubfieldImpl(code, data)
    End Function
End Class
End Namespace
