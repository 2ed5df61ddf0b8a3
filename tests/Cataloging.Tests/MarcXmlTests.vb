Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports Cataloging

''' <summary>
''' C03's MARCXML and MODS export and import: MARCConverter between ISO 2709 and MARCXML, and the
''' editor's stylesheets (out/Cataloging/XSL) from MARCXML to MODS and back.
''' </summary>
Public Class MarcXmlTests
    Private ReadOnly record As String = MarcRecord.Build("00000nam a2200000 a 4500", "001b00000010", "008250101s2024    th            000 0 tha d",
                                                         "020  $a9780306406157", "1001 $aสมชาย ใจดี", "24510$aการทำรายการ :$bฉบับปรับปรุง", "650 7$aการทำบัตรรายการ")

    <Fact>
    Public Sub MarcXmlRoundTripKeepsEveryField()
        Dim xml As collectionType = MARCConverter.MARC2XML(record, recordTypeType.Bibliographic)
        Dim text As New StringWriter
        Dim serializer As New XmlSerializer(GetType(collectionType))
        serializer.Serialize(text, xml)
        Dim back As collectionType = CType(serializer.Deserialize(New StringReader(text.ToString)), collectionType)
        Assert.Equal(record, MARCConverter.XML2MARC(back).Single)
    End Sub

    <Fact>
    Public Sub RecordWithoutFieldsAfterAnotherKeepsItsOwnLength()
        Dim empty As String = MarcRecord.Build("00000nam a2200000 a 4500")
        Assert.Equal({record, empty}, MARCConverter.XML2MARC(MARCConverter.MARC2XML(record & empty, recordTypeType.Bibliographic)))
    End Sub

    <Fact>
    Public Sub ModsExportImportsBackIntoTheSameFields()
        Dim marcXml As New StringWriter
        Dim ns As New XmlSerializerNamespaces
        ns.Add("", "http://www.loc.gov/MARC21/slim")
        Call New XmlSerializer(GetType(collectionType)).Serialize(marcXml, MARCConverter.MARC2XML(record, recordTypeType.Bibliographic), ns)

        Dim mods As String = Transform("MARC21slim2MODS3-4.xsl", marcXml.ToString)
        Assert.Contains("<title>การทำรายการ :</title>", mods)
        Dim back As String = Transform("MODS2MARC21slim.xsl", mods)
        Dim fields = MARCConverter.MARC2Dictionary(MARCConverter.XML2MARC(CType(New XmlSerializer(GetType(collectionType)).Deserialize(New StringReader(back)), collectionType)).Single)
        Assert.Equal("10" & ChrW(31) & "aการทำรายการ :" & ChrW(31) & "bฉบับปรับปรุง", fields("245").Single)
        Assert.Equal("  " & ChrW(31) & "a9780306406157", fields("020").Single)
        Assert.Equal("1 " & ChrW(31) & "aสมชาย ใจดี", fields("100").Single)
    End Sub

    Private Shared Function Transform(ByVal stylesheet As String, ByVal xml As String) As String
        Dim xslt As New XslCompiledTransform
        xslt.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XSL", stylesheet))
        Dim result As New StringWriter
        xslt.Transform(XmlReader.Create(New StringReader(xml)), Nothing, result)
        Return result.ToString
    End Function
End Class
