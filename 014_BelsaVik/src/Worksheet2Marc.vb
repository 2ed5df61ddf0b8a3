' Builds a MARC record from worksheet grid rows while keeping a parallel text image of the field
' data and a directory string; getRecord uses both to set the leader's base address and record
' length. Create it with a 24-character leader, call Add once per row in field order, then call
' getRecord once. previous carries the offset where the next field starts.
Imports System.Text.RegularExpressions
Imports BelsaVik.MARC4VB.MARC
Imports BelsaVik.MARC4VB.MARC.impl

Public Class Worksheet2Marc
    Private factory As MarcFactory
    Private MarcRec As Record
    Private ldr As Leader
    Private cf As ControlField
    Private df As DataField
    Private sf As Subfield
    Private regx As Regex
    Private data As String
    Private dir As String
    Private previous As Integer = 0
    Private SubfieldCode As String = Library.LibConfig.SubfieldCode
    Public Sub New(ByVal leader As String)
        factory = MarcFactory.newInstance()
        MarcRec = factory.newRecord
        ldr = factory.newLeader
        ldr.unmarshal(leader)
        MarcRec.setLeader(ldr)
        ' The {0} quantifier matches nothing, so the split happens at each delimiter character
        ' alone and the code letter stays at the front of each piece.
        regx = New Regex("\" & SubfieldCode & "[0-9a-z]{0}", RegexOptions.None)
    End Sub

    Public Sub Add(ByVal drow As DataGridViewRow)
        ' Cells 0 to 3 hold the tag, first indicator, second indicator and content.
        If Verifier.isControlField(drow.Cells(0).Value.ToString) Then
            cf = factory.newControlField
            cf.setTag(drow.Cells(0).Value.ToString)
            cf.setData(drow.Cells(3).Value.ToString)
            MarcRec.addVariableField(cf)
            data &= drow.Cells(3).Value.ToString
            data &= Chr(30)
            ' An entry is the tag, a 4-digit length and a 5-digit start. For example, a
            ' 40-character 008 as the first field gives length 41 with its terminator and start 0,
            ' so the entry is "008004100000" and previous becomes 41.
            dir &= getEntry(cf.getTag, data.Length - previous, previous)
            previous = data.Length
        Else
            If drow.Cells(3).Value Is Nothing Then
                Exit Sub
            End If
            df = factory.newDataField
            df.setTag(drow.Cells(0).Value.ToString)
            If drow.Cells(1).Value Is Nothing Then
                ' Blank indicators become a space, which is also written back into the grid cell.
                drow.Cells(1).Value = " "
            End If
            If drow.Cells(1).Value.ToString = "" Then
                drow.Cells(1).Value = " "
            End If
            If drow.Cells(2).Value Is Nothing Then
                drow.Cells(2).Value = " "
            End If
            If drow.Cells(2).Value.ToString = "" Then
                drow.Cells(2).Value = " "
            End If
            df.setIndicator1(drow.Cells(1).Value.ToString)
            df.setIndicator2(drow.Cells(2).Value.ToString)
            data &= drow.Cells(0).Value.ToString
            data &= drow.Cells(1).Value.ToString
            data &= drow.Cells(2).Value.ToString
            Dim Subfields As String = drow.Cells(3).Value.ToString
            ' Content without a leading delimiter is taken as subfield a, but a single character
            ' stays unprefixed and yields no subfields.
            If Left(Subfields, 1) <> SubfieldCode And Len(Subfields) > 1 Then
                Subfields = SubfieldCode & "a" & Subfields
            End If
            Dim str As String() = regx.Split(Subfields)
            Dim j As Integer = str.Length - 1
            ' Index 0 holds the text before the first delimiter, which is empty when the content
            ' starts with one, so it is skipped.
            For i As Integer = 1 To j
                sf = factory.newSubfield
                sf.setCode(Left(str(i), 1))
                sf.setData(LTrim(Mid(str(i), 2)))
                df.addSubfield(sf)
                data &= Chr(31)
                data &= CStr(sf.getCode)
                data &= sf.getData
            Next
            MarcRec.addVariableField(df)
            data &= Chr(30)
            dir &= getEntry(df.getTag, data.Length - previous, previous)
            previous = data.Length
        End If
    End Sub

    Public Function getRecord() As Record
        dir &= Chr(30)
        ' The leader takes 24 characters and the directory ends with its own terminator, so two
        ' entries give a base of 24+25=49. The extra 1 in the record length is the record
        ' terminator.
        MarcRec.getLeader.setBaseAddressOfData(24 + dir.Length)
        MarcRec.getLeader.setRecordLength(MarcRec.getLeader.getBaseAddressOfData + data.Length + 1)
        Return MarcRec
    End Function
    Private Function getEntry(ByVal tag As String, ByVal len As Integer, ByVal start As Integer) As String
        Return tag & Format(len, "0000") & Format(start, "00000")
    End Function
End Class
