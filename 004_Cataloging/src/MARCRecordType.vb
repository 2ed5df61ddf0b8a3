' Holds one record for XML serialization in the MARC21 slim namespace: a leader element, repeated
' controlfield and datafield elements, and optional type and id attributes. XmlSerializer reads
' and writes the public properties, and each private field only backs one of them.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

<GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute([Namespace]:="http://www.loc.gov/MARC21/slim")>  _
Public Class MARCRecordType
    
    ''' <summary>
    ''' Starts as a new object, so a fresh record already has a leader to fill in and one is written
    ''' even if never assigned.
    ''' </summary>
    Private leaderField As New leaderFieldType
    
    ''' <summary>
    ''' Both lists start empty, so callers can Add without a null check; assigning Nothing through a
    ''' setter undoes that.
    ''' </summary>
    Private controlfieldField As New System.Collections.Generic.List(Of controlFieldType)
    
    Private datafieldField As New System.Collections.Generic.List(Of dataFieldType)
    
    Private typeField As recordTypeType
    
    Private typeFieldSpecified As Boolean
    
    Private idField As String
    
    Public Property leader() As leaderFieldType
        Get
            Return Me.leaderField
        End Get
        Set
            Me.leaderField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement on a list writes each item as its own controlfield element directly under the
    ''' record, with no wrapper.
    ''' </summary>
    <XmlElementAttribute("controlfield")>  _
    Public Property controlfield() As System.Collections.Generic.List(Of controlFieldType)
        Get
            Return Me.controlfieldField
        End Get
        Set
            Me.controlfieldField = value
        End Set
    End Property
    
    <XmlElementAttribute("datafield")>  _
    Public Property datafield() As System.Collections.Generic.List(Of dataFieldType)
        Get
            Return Me.datafieldField
        End Get
        Set
            Me.datafieldField = value
        End Set
    End Property
    
    <XmlAttributeAttribute()>  _
    Public Property [type]() As recordTypeType
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer pairs this flag with type by name: the attribute is written only when it is
    ''' True, and reading a record that carries it sets it True, since an enum cannot be Nothing.
    ''' </summary>
    <XmlIgnoreAttribute()>  _
    Public Property typeSpecified() As Boolean
        Get
            Return Me.typeFieldSpecified
        End Get
        Set
            Me.typeFieldSpecified = value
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
