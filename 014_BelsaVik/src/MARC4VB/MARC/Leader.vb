' Declares the record leader as a set of typed values, each with a paired setter and getter. Four
' are integers: record length, indicator count, subfield code length and base address of data. The
' entry map is a char array, and every other value is a single Char.
Namespace MARC4VB.MARC
Public Interface Leader
    Sub setRecordLength(ByVal recordLength As Integer)
    Sub setRecordStatus(ByVal recordStatus As Char)
    Sub setTypeOfRecord(ByVal typeOfRecord As Char)
    Sub setBibliographicLevel(ByVal bibliographicLevel As Char)
    Sub setTypeOfControl(ByVal typeOfControl As Char)
    Sub setCharCodingScheme(ByVal charCodingScheme As Char)
    Sub setIndicatorCount(ByVal indicatorCount As Integer)
    Sub setSubfieldCodeLength(ByVal subfieldCodeLength As Integer)
    Sub setBaseAddressOfData(ByVal baseAddressOfData As Integer)
    Sub setEncodingLevel(ByVal encodingLevel As Char)
    Sub setDescriptive(ByVal descriptive As Char)
    Sub setLinkedRecord(ByVal linkedRecord As Char)
    Sub setEntryMap(ByVal entryMap As Char())
    Function getRecordLength() As Integer
    Function getRecordStatus() As Char
    Function getTypeOfRecord() As Char
    Function getBibliographicLevel() As Char
    Function getTypeOfControl() As Char
    Function getCharCodingScheme() As Char
    Function getIndicatorCount() As Integer
    Function getSubfieldCodeLength() As Integer
    Function getBaseAddressOfData() As Integer
    Function getEncodingLevel() As Char
    Function getDescriptive() As Char
    Function getLinkedRecord() As Char
    Function getEntryMap() As Char()
    ''' <summary>
    ''' unmarshal and marshal are the only members that handle the leader as one string, taking it
    ''' in and producing it back; all other members exchange individual typed values.
    ''' </summary>
    Sub unmarshal(ByVal ldr As String)
    Function marshal() As String
End Interface
End Namespace
