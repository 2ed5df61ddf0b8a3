Imports System.Xml.Serialization

''' <summary>
''' The leader element of a MARCXML record: the 24 leader characters as its text.
''' </summary>
<XmlTypeAttribute([Namespace]:="http://www.loc.gov/MARC21/slim")>  _
Public Class leaderFieldType

    <XmlAttributeAttribute(DataType:="ID")>  _
    Public Property id() As String

    <XmlTextAttribute()>  _
    Public Property Value() As String

End Class
