' Declares the client-side WCF contract for a SOAP service with five operations, each offered both
' as a blocking call and as a Begin/End pair under the same Action URI, so both forms reach the
' same service operation. getProcessStatus returns a Boolean. startProcess, stopProcess and
' IndexProcess take nothing and return nothing. SpecificUpdate exchanges wrapped request and
' response types.
Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace IndexApp
      
    ''' <summary>
    ''' No operation here carries XmlSerializerFormat, so WCF's default serializer handles the
    ''' messages, unlike the acquisition contract. ConfigurationName is what the contract attribute
    ''' of a client endpoint must match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IndexApp.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function getProcessStatus() As Boolean
        
        ''' <summary>
        ''' AsyncPattern ties BegingetProcessStatus to EndgetProcessStatus by name. The End method
        ''' must receive the IAsyncResult returned by its own Begin method, and it returns the same
        ''' Boolean the blocking call would.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' End methods carry no OperationContract attribute of their own because WCF finds them
        ''' through the Begin method. Renaming one without the other breaks the pair.
        ''' </summary>
        Function EndgetProcessStatus(ByVal result As System.IAsyncResult) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/startProcess", ReplyAction:="*")>  _
        Sub startProcess()
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/startProcess", ReplyAction:="*")>  _
        Function BeginstartProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Sub EndstartProcess(ByVal result As System.IAsyncResult)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/stopProcess", ReplyAction:="*")>  _
        Sub stopProcess()
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/stopProcess", ReplyAction:="*")>  _
        Function BeginstopProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Sub EndstopProcess(ByVal result As System.IAsyncResult)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IndexProcess", ReplyAction:="*")>  _
        Sub IndexProcess()
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IndexProcess", ReplyAction:="*")>  _
        Function BeginIndexProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Sub EndIndexProcess(ByVal result As System.IAsyncResult)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SpecificUpdate", ReplyAction:="*")>  _
        Function SpecificUpdate(ByVal request As SpecificUpdateRequest) As SpecificUpdateResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SpecificUpdate", ReplyAction:="*")>  _
        Function BeginSpecificUpdate(ByVal request As SpecificUpdateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSpecificUpdate(ByVal result As System.IAsyncResult) As SpecificUpdateResponse
        
    End Interface
    
End Namespace
