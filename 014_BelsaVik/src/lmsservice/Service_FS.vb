' Declares the client-side contract for a second SOAP service: two enums serialized as data
' contracts in the tempuri.org namespace, and an interface of eight operations. Each operation
' takes one request message object and returns one response message object rather than separate
' arguments. Each also appears as a synchronous method plus a Begin/End pair that share one Action
' URI. A Begin call starts the exchange and returns at once; the response, or any fault, is
' obtained only by passing its IAsyncResult to the matching End method.
Namespace lmsservice
''' <summary>
''' EnumMember on each value means DataContractSerializer sends the member name rather than the
''' number, so renaming a member changes the wire text even when its value stays the same; the
''' explicit values 0 to 8 follow declaration order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="RecordType", [Namespace]:="http://tempuri.org/")>  _
Public Enum RecordType
    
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
    
    <System.Runtime.Serialization.EnumMemberAttribute()>  _
    None = 7
    
    <System.Runtime.Serialization.EnumMemberAttribute()>  _
    MyRecord = 8
End Enum

''' <summary>
''' Sixteen values, 0 to 15. Master and Symbol also exist in RecordType with different numbers, so a
''' numeric cast between the two enums mismatches: RecordType.Master (0) read as SearchType is
''' LocalBibID, and SearchType.Master (14) has no RecordType member at all.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="SearchType", [Namespace]:="http://tempuri.org/")>  _
Public Enum SearchType
    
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
    
    <System.Runtime.Serialization.EnumMemberAttribute()>  _
    Master = 14
    
    <System.Runtime.Serialization.EnumMemberAttribute()>  _
    Symbol = 15
End Enum

''' <summary>
''' ConfigurationName lmsservice.ServiceSoap is the contract name that endpoint entries in
''' configuration must give to bind to this interface; it is told apart from the walaiclm3service
''' contract, also an interface named ServiceSoap, only by its namespace prefix.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(ConfigurationName:="lmsservice.ServiceSoap")>  _
Public Interface ServiceSoap
    
    ''' <summary>
    ''' ReplyAction "*" accepts a reply carrying any action header. No operation here has an
    ''' XmlSerializerFormat attribute, unlike the walaiclm3service contract, so the message types go
    ''' through WCF's default serializer.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/logOn", ReplyAction:="*")>  _
    Function logOn(ByVal request As logOnRequest) As logOnResponse
    
    ''' <summary>
    ''' AsyncPattern:=true pairs this Begin method with EndlogOn by name. It carries the same Action
    ''' as logOn, so either form reaches the same server operation, and the End method needs no
    ''' attribute of its own.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/logOn", ReplyAction:="*")>  _
    Function BeginlogOn(ByVal request As logOnRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' Must receive the IAsyncResult that BeginlogOn returned; calling it before completion blocks
    ''' until the response arrives.
    ''' </summary>
    Function EndlogOn(ByVal result As System.IAsyncResult) As logOnResponse
    
    ''' <summary>
    ''' logOff has the same message-in, message-out shape as logOn, with its own request and
    ''' response types.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/logOff", ReplyAction:="*")>  _
    Function logOff(ByVal request As logOffRequest) As logOffResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/logOff", ReplyAction:="*")>  _
    Function BeginlogOff(ByVal request As logOffRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndlogOff(ByVal result As System.IAsyncResult) As logOffResponse
    
    ''' <summary>
    ''' downloadMarc and downloadMarcByLocal below are separate operations with separate Actions and
    ''' message types, not overloads of one call.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/downloadMarc", ReplyAction:="*")>  _
    Function downloadMarc(ByVal request As downloadMarcRequest) As downloadMarcResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/downloadMarc", ReplyAction:="*")>  _
    Function BegindownloadMarc(ByVal request As downloadMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EnddownloadMarc(ByVal result As System.IAsyncResult) As downloadMarcResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/downloadMarcByLocal", ReplyAction:="*")>  _
    Function downloadMarcByLocal(ByVal request As downloadMarcByLocalRequest) As downloadMarcByLocalResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/downloadMarcByLocal", ReplyAction:="*")>  _
    Function BegindownloadMarcByLocal(ByVal request As downloadMarcByLocalRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EnddownloadMarcByLocal(ByVal result As System.IAsyncResult) As downloadMarcByLocalResponse
    
    ''' <summary>
    ''' saveMarc and delMarc follow the same three-method pattern, each with its own message types.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/saveMarc", ReplyAction:="*")>  _
    Function saveMarc(ByVal request As saveMarcRequest) As saveMarcResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/saveMarc", ReplyAction:="*")>  _
    Function BeginsaveMarc(ByVal request As saveMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndsaveMarc(ByVal result As System.IAsyncResult) As saveMarcResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/delMarc", ReplyAction:="*")>  _
    Function delMarc(ByVal request As delMarcRequest) As delMarcResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/delMarc", ReplyAction:="*")>  _
    Function BegindelMarc(ByVal request As delMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EnddelMarc(ByVal result As System.IAsyncResult) As delMarcResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getUCBib", ReplyAction:="*")>  _
    Function getUCBib(ByVal request As getUCBibRequest) As getUCBibResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getUCBib", ReplyAction:="*")>  _
    Function BegingetUCBib(ByVal request As getUCBibRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndgetUCBib(ByVal result As System.IAsyncResult) As getUCBibResponse
    
    ''' <summary>
    ''' Its response is a message object of its own; no method in this interface takes or returns
    ''' SearchType or RecordType directly.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSearchType", ReplyAction:="*")>  _
    Function getSearchType(ByVal request As getSearchTypeRequest) As getSearchTypeResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getSearchType", ReplyAction:="*")>  _
    Function BegingetSearchType(ByVal request As getSearchTypeRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndgetSearchType(ByVal result As System.IAsyncResult) As getSearchTypeResponse
End Interface

End Namespace
