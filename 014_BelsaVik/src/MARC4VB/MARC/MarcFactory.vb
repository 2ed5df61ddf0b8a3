' Declares the abstract factory that the rest of the library uses to create leaders, records,
' control fields, data fields and subfields without naming their concrete classes. Callers get a
' factory from newInstance and then call its overloads, each of which a subclass must supply.
Namespace MARC4VB.MARC
Public MustInherit Class MarcFactory
    MustOverride Function newControlField() As ControlField

    ''' <param name="tag"> ของ Control Field</param>
    ''' <returns> ControlField Object</returns>
    MustOverride Function newControlField(ByVal tag As String) As ControlField

    ''' <summary>
    ''' สร้าง Control Field 
    ''' </summary>
    ''' <param name="tag">ของ Control Field</param>
    ''' <param name="data">เป็นข้อความ</param>
    ''' <returns> ControlField Object</returns>
    MustOverride Function newControlField(ByVal tag As String, ByVal data As String) As ControlField

    MustOverride Function newDataField() As DataField

    MustOverride Function newDataField(ByVal tag As String, ByVal ind1 As Char, ByVal ind2 As Char) As DataField

    MustOverride Function newLeader() As Leader

    MustOverride Function newLeader(ByVal ldr As String) As Leader

    MustOverride Function newRecord() As Record

    MustOverride Function newSubfield() As Subfield

    MustOverride Function newSubfield(ByVal code As Char) As Subfield

    MustOverride Function newSubfield(ByVal code As Char, ByVal data As String) As Subfield


    ''' <summary>
    ''' Always returns a new MarcFactoryImpl, so every object built through this entry point is one
    ''' of the impl classes.
    ''' </summary>
    Public Shared Function newInstance() As MarcFactory
        Return New impl.MarcFactoryImpl
    End Function
End Class

End Namespace
