' Root for a set of records: serializing it yields a collection element in the MARC21 slim
' namespace whose record children map to MARCRecordType items.
Imports System.Xml.Serialization

<XmlRootAttribute("collection", [Namespace]:="http://www.loc.gov/MARC21/slim"),  _
 XmlTypeAttribute("collection")>  _
Public Class collectionType
    
    Private recordField As New System.Collections.Generic.List(Of MARCRecordType)
    
    Private idField As String
    
    ''' <summary>
    ''' IsNullable makes a Nothing item come out as a record element marked xsi:nil instead of being
    ''' dropped.
    ''' </summary>
    <XmlElementAttribute("record", IsNullable:=true)>  _
    Public Property record() As System.Collections.Generic.List(Of MARCRecordType)
        Get
            Return Me.recordField
        End Get
        Set
            Me.recordField = value
        End Set
    End Property
    
    <XmlAttributeAttribute(DataType:="ID")>  _
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
End Class
