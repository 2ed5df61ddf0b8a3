Imports System.Xml.Serialization

''' <summary>
''' A controlfield element of a MARCXML record (tags 001-009): the tag attribute and the field
''' data as its text.
''' </summary>
<XmlTypeAttribute([Namespace]:="http://www.loc.gov/MARC21/slim")>  _
Public Class controlFieldType

    <XmlAttributeAttribute(DataType:="ID")>  _
    Public Property id() As String

    <XmlAttributeAttribute()>  _
    Public Property tag() As String

    <XmlTextAttribute()>  _
    Public Property Value() As String

End Class
