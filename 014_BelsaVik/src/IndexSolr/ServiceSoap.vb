' Declares a client-side WCF contract with the same five operations and Action URIs as the
' IndexApp contract, each offered both as a blocking call and as a Begin/End pair. It differs in
' namespace and ConfigurationName, so the client configuration chooses by that name which endpoint
' a proxy talks to.
Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace IndexSolr
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IndexSolr.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function getProcessStatus() As Boolean
        
        ''' <summary>
        ''' The Begin method starts the request and returns at once. The callback runs when the
        ''' reply arrives, and asyncState comes back through the AsyncState property of the
        ''' IAsyncResult for the callback to use.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndgetProcessStatus(ByVal result As System.IAsyncResult) As Boolean
        
        ''' <summary>
        ''' startProcess, stopProcess and IndexProcess are Subs without IsOneWay, so each blocks
        ''' until the service replies or faults. Their End methods likewise raise any fault the
        ''' service returns.
        ''' </summary>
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
        
        ''' <summary>
        ''' SpecificUpdate takes and returns wrapper types rather than plain parameters, so the
        ''' fields sent and received are defined by those types, not by this signature.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SpecificUpdate", ReplyAction:="*")>  _
        Function SpecificUpdate(ByVal request As SpecificUpdateRequest) As SpecificUpdateResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SpecificUpdate", ReplyAction:="*")>  _
        Function BeginSpecificUpdate(ByVal request As SpecificUpdateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' EndSpecificUpdate must receive the IAsyncResult from BeginSpecificUpdate, and it returns
        ''' the same response object the blocking SpecificUpdate would.
        ''' </summary>
        Function EndSpecificUpdate(ByVal result As System.IAsyncResult) As SpecificUpdateResponse
    End Interface
End Namespace
