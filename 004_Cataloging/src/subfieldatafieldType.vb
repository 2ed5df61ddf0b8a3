Imports System.Xml.Serialization

''' <summary>
''' A subfield element of a MARCXML data field: the code attribute and the subfield data as its
''' text.
''' </summary>
<XmlTypeAttribute([Namespace]:="http://www.loc.gov/MARC21/slim")>  _
Public Class subfieldatafieldType

    <XmlAttributeAttribute(DataType:="ID")>  _
    Public Property id() As String

    <XmlAttributeAttribute()>  _
    Public Property code() As String

    <XmlTextAttribute()>  _
    Public Property Value() As String

End Class
