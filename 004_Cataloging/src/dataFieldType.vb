' Describes one datafield element for XmlSerializer: tag, ind1, ind2 and id become attributes, and
' each list item becomes a subfield child element.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

<GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute([Namespace]:="http://www.loc.gov/MARC21/slim")>  _
Public Class dataFieldType
    
    ''' <summary>
    ''' Starts empty so subfields can be appended at once; items are written as repeated subfield
    ''' elements with no wrapper.
    ''' </summary>
    Private subfieldField As New System.Collections.Generic.List(Of subfieldatafieldType)
    
    Private idField As String
    
    Private tagField As String
    
    Private ind1Field As String
    
    Private ind2Field As String
    
    <XmlElementAttribute("subfield")>  _
    Public Property subfield() As System.Collections.Generic.List(Of subfieldatafieldType)
        Get
            Return Me.subfieldField
        End Get
        Set
            Me.subfieldField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType ID maps this attribute to the schema's xs:ID type rather than a plain string.
    ''' </summary>
    <XmlAttributeAttribute(DataType:="ID")>  _
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    ''' <summary>
    ''' These attributes are plain strings with no Specified flag: when one is Nothing the
    ''' serializer omits it, and this class applies no length or character checks.
    ''' </summary>
    <XmlAttributeAttribute()>  _
    Public Property tag() As String
        Get
            Return Me.tagField
        End Get
        Set
            Me.tagField = value
        End Set
    End Property
    
    <XmlAttributeAttribute()>  _
    Public Property ind1() As String
        Get
            Return Me.ind1Field
        End Get
        Set
            Me.ind1Field = value
        End Set
    End Property
    
    <XmlAttributeAttribute()>  _
    Public Property ind2() As String
        Get
            Return Me.ind2Field
        End Get
        Set
            Me.ind2Field = value
        End Set
    End Property
        
End Class
