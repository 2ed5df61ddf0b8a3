' Serialises Record objects to a stream in MARC transmission layout: a 24-byte leader, a directory
' of 12-byte entries, then the field data, with one Encoding for all text. write(record) first
' builds the field data and the directory in two memory streams. It then computes the lengths and
' stores them, with the coding scheme, in the record's own leader. Only after that does it write
' leader, directory and data in that order, all through the BinaryWriter that close releases.
Imports BelsaVik.MARC4VB.MARC
Imports System.IO
Imports System.Text
Imports System.ComponentModel

Public Class MarcStreamWriter
    Implements BelsaVik.MARC4VB.MarcWriter
    Private writer As StreamWriter
    ''' <summary>
    ''' ISO-8859-1 maps each character below 256 to one byte; the second constructor replaces it
    ''' with the named encoding.
    ''' </summary>
    Dim enc As Encoding = Encoding.GetEncoding("ISO-8859-1")
    Dim out As BinaryWriter

#Region "enumerations"
    Private Enum CharacterCoding
        MARC8 = 1
        Unicode = 2
    End Enum
#End Region
#Region "fields"
    Dim _CharacterCoding As CharacterCoding = CharacterCoding.MARC8
#End Region

    Public Sub New(ByVal out As Stream)
        MyClass.out = New BinaryWriter(out, enc)
    End Sub
    ''' <summary>
    ''' Any letter case of UTF-8 selects the Unicode flag, and every other name selects MARC8. A
    ''' name that GetEncoding rejects becomes a MarcException.
    ''' </summary>
    Public Sub New(ByVal out As Stream, ByVal encode As String)
        If encode.ToUpper = "UTF-8" Then
            _CharacterCoding = CharacterCoding.Unicode
        Else
            _CharacterCoding = CharacterCoding.MARC8
        End If
        Try
            enc = Encoding.GetEncoding(encode)
            MyClass.out = New BinaryWriter(out, enc)
        Catch ex As Exception
            Throw New BelsaVik.MARC4VB.MarcException("Unsupport encoding")
        End Try
    End Sub
    Public Sub write(ByVal record As BelsaVik.MARC4VB.MARC.Record) Implements BelsaVik.MARC4VB.MarcWriter.write
        Dim start As Integer = 0
        Dim data As Byte() = New Byte() {}
        Try
            Dim dir As New MemoryStream
            Dim data_field As New MemoryStream
            ' Here dir receives field bytes and data_field receives directory entries. For control
            ' field 001 with data "12345" at start 0, five bytes plus terminator 30 give length 6
            ' and the entry "001000600000"; start then moves to 6.
            For Each cf As BelsaVik.MARC4VB.MARC.ControlField In record.getControlFields()
                data = getDataElement(cf.getData())
                dir.Write(data, 0, data.Length)
                dir.WriteByte(30)
                data = getEntry(cf.getTag(), CInt(dir.Length - start), start)
                data_field.Write(data, 0, data.Length)
                start = CInt(dir.Length)
            Next
            For Each vf As BelsaVik.MARC4VB.MARC.DataField In record.getDataFields()
                Dim ind1 As Char = vf.getIndicator1()
                Dim ind2 As Char = vf.getIndicator2()
                If ind1 = "" Then
                    ind1 = " "
                End If
                If ind2 = "" Then
                    ind2 = " "
                End If
                ' CByte throws OverflowException for characters above 255, and that error passes
                ' through unwrapped because only IOException is caught.
                dir.WriteByte(CByte(AscW(ind1)))
                dir.WriteByte(CByte(AscW(ind2)))
                For Each sf As BelsaVik.MARC4VB.MARC.Subfield In vf.getSubfields()
                    dir.WriteByte(31)
                    dir.WriteByte(CByte(AscW(sf.getCode())))
                    data = getDataElement(sf.getData())
                    dir.Write(data, 0, data.Length)
                Next
                dir.WriteByte(30)
                data = getEntry(vf.getTag(), CInt(dir.Length - start), start)
                data_field.Write(data, 0, data.Length)
                start = CInt(dir.Length)
            Next
            ' Byte 30 ends the directory and counts toward its length.
            data_field.WriteByte(30)
            '-------บันทึกข้อมูล leader-------

            Dim ldr As BelsaVik.MARC4VB.MARC.Leader = record.getLeader()
            ' 24 is the leader length. With one 12-byte entry plus its terminator the base address
            ' is 37, and with 6 data bytes the record length is 37 + 6 + 1 = 44, the last byte
            ' being terminator 29. The caller's leader object is changed in place.
            ldr.setBaseAddressOfData(24 + CInt(data_field.Length))
            ldr.setRecordLength(CInt(ldr.getBaseAddressOfData() + dir.Length + 1))
            If _CharacterCoding = CharacterCoding.MARC8 Then
                ldr.setCharCodingScheme(" ")
            Else
                ldr.setCharCodingScheme("a")
            End If
            ' Must follow the length updates, because the leader is written straight from these
            ' values.
            write(ldr)
            '-------บันทึก leader เสร็จแล้ว-----

            '-------เขียนลง Stream -------
            out.Write(data_field.ToArray)
            out.Write(dir.ToArray)
            out.Write(CByte(29))
            '-------เขียนลง Stream เสร็จแล้ว-------
            data_field.Close()
            dir.Close()

        Catch ex As IOException
            Throw New BelsaVik.MARC4VB.MarcException("IO Error occured while writing record", ex)
        End Try
    End Sub
    Private Sub write(ByVal ldr As BelsaVik.MARC4VB.MARC.Leader)
        Dim data As Byte() = New Byte() {}
        Try
            ' Lengths and addresses are zero-padded to five digits; the indicator count and
            ' subfield code length take one digit each when below 10. Any exception is rethrown as
            ' MarcException.
            data = getDataElement(Format(ldr.getRecordLength(), "00000"))
            out.Write(data, 0, data.Length)
            out.Write(CByte(AscW(ldr.getRecordStatus())))
            out.Write(CByte(AscW(ldr.getTypeOfRecord())))
            out.Write(CByte(AscW(ldr.getBibliographicLevel())))
            out.Write(CByte(AscW(ldr.getTypeOfControl())))
            out.Write(CByte(AscW(ldr.getCharCodingScheme())))
            Dim stringBuf As String
            stringBuf = Format(ldr.getIndicatorCount(), "0")
            out.Write(enc.GetBytes(stringBuf))
            stringBuf = Format(ldr.getSubfieldCodeLength(), "0")
            out.Write(enc.GetBytes(stringBuf))
            stringBuf = Format(ldr.getBaseAddressOfData(), "00000")

            out.Write(enc.GetBytes(stringBuf))
            out.Write(CByte(AscW(ldr.getEncodingLevel())))
            out.Write(CByte(AscW(ldr.getDescriptive())))
            out.Write(CByte(AscW(ldr.getLinkedRecord())))
            out.Write(enc.GetBytes(ldr.getEntryMap()))

        Catch ex As Exception
            Throw New BelsaVik.MARC4VB.MarcException("Invalid Leader : ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 12-character entry from a 3-character tag, a 4-digit length and a 5-digit start, so
    ''' "245", 52 and 6 give "245005200006". Lengths are byte counts from the streams, so in UTF-8 a
    ''' multi-byte character counts more than once.
    ''' </summary>
    Private Function getEntry(ByVal tag As String, ByVal length As Integer, ByVal start As Integer) As Byte()
        Return enc.GetBytes(tag + Format(length, "0000") + Format(start, "00000"))
    End Function
    Private Function getDataElement(ByVal data As String) As Byte()
        Return enc.GetBytes(data)
    End Function

    ''' <summary>
    ''' Closing the BinaryWriter also closes the underlying stream; any exception here is ignored.
    ''' </summary>
    Public Sub close() Implements BelsaVik.MARC4VB.MarcWriter.close
        Try
            out.Close()
        Catch ex As Exception

        End Try

    End Sub

    Public Function getConverter() As System.ComponentModel.CharConverter Implements MARC4VB.MarcWriter.getConverter
        Return Nothing
    End Function

    Public Sub setConverter(ByVal converter As System.ComponentModel.CharConverter) Implements MARC4VB.MarcWriter.setConverter

    End Sub
End Class
