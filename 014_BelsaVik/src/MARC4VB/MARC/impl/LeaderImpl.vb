' Models the 24-character MARC leader as separate typed fields. unmarshal cuts a leader string
' into them by fixed position, and toString, reached through marshal, puts them back in the same
' order. Numeric parts are kept as Integers and the rest as single characters, with the last four
' positions held as a char array. MarcStreamWriter sets the base address, record length and coding
' scheme on a leader before writing it, so these setters also carry computed values.
Namespace MARC4VB.MARC.impl
<Serializable()> Public Class LeaderImpl
    Implements BelsaVik.MARC4VB.MARC.Leader
    ''' <summary>
    ''' Positions 0 to 4 of the leader; unmarshal stores 0 when they are not numeric.
    ''' </summary>
    Private recordLength As Integer

    Private recordStatus As Char

    Private typeOfRecord As Char

    Private bibliographicLevel As Char
    Private typeOfControl As Char

    Private charCodingScheme As Char

    ''' <summary>
    ''' Position 10, one digit; unmarshal falls back to 2 when it is not numeric.
    ''' </summary>
    Private indicatorCount As Integer

    ''' <summary>
    ''' Position 11, with the same fallback of 2.
    ''' </summary>
    Private subfieldCodeLength As Integer

    ''' <summary>
    ''' Positions 12 to 16, falling back to 0.
    ''' </summary>
    Private baseAddressOfData As Integer

    ''' <summary>
    ''' These three hold positions 17, 18 and 19 in that order.
    ''' </summary>
    Private encodingLevel As Char
    Private descriptive As Char
    Private linkedRecord As Char

    ''' <summary>
    ''' Positions 20 to 23, taken as four characters.
    ''' </summary>
    Private entryMap() As Char

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Parses at once, so a malformed string makes the constructor throw the MarcException raised
    ''' by unmarshal.
    ''' </summary>
    Public Sub New(ByVal ldr As String)
        unmarshal(ldr)
    End Sub


    Public Function getBaseAddressOfData() As Integer Implements BelsaVik.MARC4VB.MARC.Leader.getBaseAddressOfData
        Return baseAddressOfData
    End Function

    Public Function getCharCodingScheme() As Char Implements BelsaVik.MARC4VB.MARC.Leader.getCharCodingScheme
        Return charCodingScheme
    End Function

    Public Function getEntryMap() As Char() Implements BelsaVik.MARC4VB.MARC.Leader.getEntryMap
        Return entryMap
    End Function

    Public Function getIndicatorCount() As Integer Implements BelsaVik.MARC4VB.MARC.Leader.getIndicatorCount
        Return indicatorCount
    End Function

    Public Function getRecordLength() As Integer Implements BelsaVik.MARC4VB.MARC.Leader.getRecordLength
        Return recordLength
    End Function

    Public Function getRecordStatus() As Char Implements BelsaVik.MARC4VB.MARC.Leader.getRecordStatus
        Return recordStatus
    End Function

    Public Function getTypeOfRecord() As Char Implements BelsaVik.MARC4VB.MARC.Leader.getTypeOfRecord
        Return typeOfRecord
    End Function

    Public Function marshal() As String Implements BelsaVik.MARC4VB.MARC.Leader.marshal
        Return toString()
    End Function

    Public Function getSubfieldCodeLength() As Integer Implements BelsaVik.MARC4VB.MARC.Leader.getSubfieldCodeLength
        Return subfieldCodeLength
    End Function
    Public Function getBibliographicLevel() As Char Implements MARC4VB.MARC.Leader.getBibliographicLevel
        Return bibliographicLevel
    End Function

    Public Function getDescriptive() As Char Implements MARC4VB.MARC.Leader.getDescriptive
        Return descriptive
    End Function

    Public Function getEncodingLevel() As Char Implements MARC4VB.MARC.Leader.getEncodingLevel
        Return encodingLevel
    End Function

    Public Function getLinkedRecord() As Char Implements MARC4VB.MARC.Leader.getLinkedRecord
        Return linkedRecord
    End Function

    Public Function getTypeOfControl() As Char Implements MARC4VB.MARC.Leader.getTypeOfControl
        Return typeOfControl
    End Function

    Public Sub setBaseAddressOfData(ByVal baseAddressOfData As Integer) Implements BelsaVik.MARC4VB.MARC.Leader.setBaseAddressOfData
        Me.baseAddressOfData = baseAddressOfData
    End Sub

    Public Sub setCharCodingScheme(ByVal charCodingScheme As Char) Implements BelsaVik.MARC4VB.MARC.Leader.setCharCodingScheme
        Me.charCodingScheme = charCodingScheme
    End Sub

    Public Sub setEntryMap(ByVal entryMap() As Char) Implements BelsaVik.MARC4VB.MARC.Leader.setEntryMap
        Me.entryMap = entryMap
    End Sub

    Public Sub setIndicatorCount(ByVal indicatorCount As Integer) Implements BelsaVik.MARC4VB.MARC.Leader.setIndicatorCount
        Me.indicatorCount = indicatorCount
    End Sub

    Public Sub setRecordLength(ByVal recordLength As Integer) Implements BelsaVik.MARC4VB.MARC.Leader.setRecordLength
        Me.recordLength = recordLength
    End Sub

    Public Sub setRecordStatus(ByVal recordStatus As Char) Implements BelsaVik.MARC4VB.MARC.Leader.setRecordStatus
        Me.recordStatus = recordStatus
    End Sub

    Public Sub setSubfieldCodeLength(ByVal subfieldCodeLength As Integer) Implements BelsaVik.MARC4VB.MARC.Leader.setSubfieldCodeLength
        Me.subfieldCodeLength = subfieldCodeLength
    End Sub

    Public Sub setTypeOfRecord(ByVal typeOfRecord As Char) Implements BelsaVik.MARC4VB.MARC.Leader.setTypeOfRecord
        Me.typeOfRecord = typeOfRecord
    End Sub
    Public Sub setBibliographicLevel(ByVal bibliographicLevel As Char) Implements MARC4VB.MARC.Leader.setBibliographicLevel
        Me.bibliographicLevel = bibliographicLevel
    End Sub

    Public Sub setDescriptive(ByVal Descriptive As Char) Implements MARC4VB.MARC.Leader.setDescriptive
        Me.descriptive = Descriptive
    End Sub

    Public Sub setEncodingLevel(ByVal EncodingLevel As Char) Implements MARC4VB.MARC.Leader.setEncodingLevel
        Me.encodingLevel = EncodingLevel
    End Sub

    Public Sub setLinkedRecord(ByVal LinkedRecord As Char) Implements MARC4VB.MARC.Leader.setLinkedRecord
        Me.linkedRecord = LinkedRecord
    End Sub

    Public Sub setTypeOfControl(ByVal typeOfControl As Char) Implements MARC4VB.MARC.Leader.setTypeOfControl
        Me.typeOfControl = typeOfControl
    End Sub
    ''' <summary>
    ''' Needs a string of at least 24 characters, since the last read is Substring(20, 4). A shorter
    ''' string, or Nothing, fails inside the Try and comes out as a MarcException wrapping the
    ''' original error. Example: "00714cam a2200205 a 4500" gives record length 714, status 'c',
    ''' type 'a', level 'm', indicator count 2, subfield code length 2, base address 205 and entry
    ''' map "4500".
    ''' </summary>
    Public Sub unmarshal(ByVal ldr As String) Implements MARC4VB.MARC.Leader.unmarshal
        Try

            Dim buf As String = ldr.Substring(0, 5)
            ' IsNumeric is checked first, so non-digit lengths become 0 instead of a parse error.
            ' A value that IsNumeric accepts but Integer.Parse rejects still throws and is
            ' wrapped.
            If IsNumeric(buf) Then
                setRecordLength(Integer.Parse(buf))
            Else
                setRecordLength(0)
            End If
            setRecordStatus(ldr(5))
            setTypeOfRecord(ldr(6))
            setBibliographicLevel(ldr(7))
            setTypeOfControl(ldr(8))
            setCharCodingScheme(ldr(9))
            ' The single character becomes a one-character string here so IsNumeric and
            ' Integer.Parse can test it.
            buf = ldr(10)
            If IsNumeric(buf) Then
                setIndicatorCount(Integer.Parse(buf))
            Else
                setIndicatorCount(2)
            End If
            buf = ldr(11)
            If IsNumeric(buf) Then
                setSubfieldCodeLength(Integer.Parse(buf))
            Else
                setSubfieldCodeLength(2)
            End If
            buf = ldr.Substring(12, 5)
            If IsNumeric(buf) Then
                setBaseAddressOfData(Integer.Parse(buf))
            Else
                setBaseAddressOfData(0)
            End If
            setEncodingLevel(ldr(17))
            setDescriptive(ldr(18))                             'ใช้อ่าน info 2
            setLinkedRecord(ldr(19))
            setEntryMap(ldr.Substring(20, 4).ToCharArray()) '--- ใช้อ่าน info 3

        Catch ex As Exception
            Throw New MarcException("ไม่สามารถประมวลผล leader ได้", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the leader in unmarshal's order. The two five-digit numbers are zero-padded, so 714
    ''' becomes "00714". The indicator count and subfield code length are appended as plain
    ''' decimals, so they keep the 24-character layout only when each is a single digit.
    ''' </summary>
    Private Function toString() As String
        Dim buf As New System.Text.StringBuilder
        With buf
            .Append(Format(getRecordLength(), "00000"))
            .Append(getRecordStatus())
            .Append(getTypeOfRecord())
            .Append(getBibliographicLevel())
            .Append(getTypeOfControl())
            .Append(getCharCodingScheme())
            .Append(getIndicatorCount())
            .Append(getSubfieldCodeLength())
            .Append(Format(getBaseAddressOfData(), "00000"))
            .Append(getEncodingLevel())
            .Append(getDescriptive())
            .Append(getLinkedRecord())
            ' Appends the array's characters, which fill positions 20 to 23 when it holds four.
            .Append(getEntryMap())
        End With
        Return buf.ToString()
    End Function


End Class
End Namespace
