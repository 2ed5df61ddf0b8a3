Imports System.Xml.Serialization

''' <summary>
''' The type attribute of a MARCXML record (MARC21 slim schema).
''' </summary>
<XmlTypeAttribute([Namespace]:="http://www.loc.gov/MARC21/slim")>  _
Public Enum recordTypeType
    Bibliographic
    Authority
    Holdings
    Classification
    Community
End Enum
