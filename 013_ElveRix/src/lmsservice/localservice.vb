' Defines two enums that a WCF client exchanges with a service as data contracts: RecordType
' classifies a record, and SearchType chooses which field a search matches on. A DataContract with
' a fixed Name and Namespace, plus EnumMember on each value, means values cross the wire as member
' names, not numbers. Renaming a member therefore breaks compatibility with the service, while
' changing its number does not. A number that matches no member cannot be serialized, and the call
' fails.
Option Strict Off
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Runtime.Serialization

Namespace lmsservice
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RecordType", [Namespace]:="http://tempuri.org/")>  _
    Public Enum RecordType
        
        ''' <summary>
        ''' Master is 0, the value of any RecordType field or variable never assigned, so an unset
        ''' value reads as Master.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Master = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Repeat = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UpdateMaster = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UpdateSymbol = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Reject = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Symbol = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Errors = 6
        
        ''' <summary>
        ''' None is 7, not 0, so an unset RecordType is never None.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        None = 7
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        MyRecord = 8
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SearchType", [Namespace]:="http://tempuri.org/")>  _
    Public Enum SearchType
        
        ''' <summary>
        ''' LocalBibID is 0, so an unset SearchType searches by LocalBibID.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        LocalBibID = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Title = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Author = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ISBN = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UCBibID = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Publisher = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        MaterialType = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PublicationPlace = 7
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PublicationYear = 8
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Language = 9
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Subject = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Tags = 11
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        CallNumber = 12
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Location = 13
        
        ''' <summary>
        ''' Master and Symbol also exist in RecordType, with the numbers 0 and 5. The two enums stay
        ''' unrelated types, and CType between them keeps the number rather than the name:
        ''' RecordType.Master becomes SearchType.LocalBibID.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Master = 14
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Symbol = 15
    End Enum
End Namespace
