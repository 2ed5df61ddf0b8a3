' Declares the client-side WCF service contract for a SOAP service that handles MARC records and
' related lookups, with logon and logoff operations around them. Every operation appears in three
' forms: a blocking method, and a Begin/End pair marked with AsyncPattern that uses the blocking
' method's SOAP action, so WCF merges all three into one contract operation and the caller can
' pick either style. Each call sends one request object and receives one response object. An
' asynchronous call finishes only when the IAsyncResult returned by a Begin method is passed to
' the matching End method.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace lmsservice
    
    ''' <summary>
    ''' ConfigurationName is the key that an endpoint's contract setting in the application
    ''' configuration must name, so renaming it means changing that setting as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="lmsservice.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' The wildcard ReplyAction accepts a reply with any action header, so replies are not
        ''' checked against a fixed action name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/logOn", ReplyAction:="*")>  _
        Function logOn(ByVal request As ElveRix.lmsservice.logOnRequest) As ElveRix.lmsservice.logOnResponse
        
        ''' <summary>
        ''' The Action must stay identical to the one on logOn, or WCF will no longer pair this
        ''' method with it; callback runs when the call completes, and asyncState comes back through
        ''' the IAsyncResult's AsyncState.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/logOn", ReplyAction:="*")>  _
        Function BeginlogOn(ByVal request As ElveRix.lmsservice.logOnRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' End methods carry no attribute and are matched to their Begin method by name; this one
        ''' blocks if the reply has not arrived yet, and any fault or communication error from the
        ''' call is raised here.
        ''' </summary>
        Function EndlogOn(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.logOnResponse
        
        ''' <summary>
        ''' Same three-form layout as logOn, with its own request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/logOff", ReplyAction:="*")>  _
        Function logOff(ByVal request As ElveRix.lmsservice.logOffRequest) As ElveRix.lmsservice.logOffResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/logOff", ReplyAction:="*")>  _
        Function BeginlogOff(ByVal request As ElveRix.lmsservice.logOffRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndlogOff(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.logOffResponse
        
        ''' <summary>
        ''' downloadMarc and downloadMarcByLocal are separate operations with separate action
        ''' strings and message types, because each SOAP action must be unique within the contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/downloadMarc", ReplyAction:="*")>  _
        Function downloadMarc(ByVal request As ElveRix.lmsservice.downloadMarcRequest) As ElveRix.lmsservice.downloadMarcResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/downloadMarc", ReplyAction:="*")>  _
        Function BegindownloadMarc(ByVal request As ElveRix.lmsservice.downloadMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EnddownloadMarc(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.downloadMarcResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/downloadMarcByLocal", ReplyAction:="*")>  _
        Function downloadMarcByLocal(ByVal request As ElveRix.lmsservice.downloadMarcByLocalRequest) As ElveRix.lmsservice.downloadMarcByLocalResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/downloadMarcByLocal", ReplyAction:="*")>  _
        Function BegindownloadMarcByLocal(ByVal request As ElveRix.lmsservice.downloadMarcByLocalRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EnddownloadMarcByLocal(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.downloadMarcByLocalResponse
        
        ''' <summary>
        ''' saveMarc and delMarc follow the same single request object and single response object
        ''' shape, so any data they need travels inside the request type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/saveMarc", ReplyAction:="*")>  _
        Function saveMarc(ByVal request As ElveRix.lmsservice.saveMarcRequest) As ElveRix.lmsservice.saveMarcResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/saveMarc", ReplyAction:="*")>  _
        Function BeginsaveMarc(ByVal request As ElveRix.lmsservice.saveMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndsaveMarc(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.saveMarcResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/delMarc", ReplyAction:="*")>  _
        Function delMarc(ByVal request As ElveRix.lmsservice.delMarcRequest) As ElveRix.lmsservice.delMarcResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/delMarc", ReplyAction:="*")>  _
        Function BegindelMarc(ByVal request As ElveRix.lmsservice.delMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EnddelMarc(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.delMarcResponse
        
        ''' <summary>
        ''' getUCBib uses the same blocking and Begin/End triple; the Begin and End signatures must
        ''' change together with this one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getUCBib", ReplyAction:="*")>  _
        Function getUCBib(ByVal request As ElveRix.lmsservice.getUCBibRequest) As ElveRix.lmsservice.getUCBibResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getUCBib", ReplyAction:="*")>  _
        Function BegingetUCBib(ByVal request As ElveRix.lmsservice.getUCBibRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndgetUCBib(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.getUCBibResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSearchType", ReplyAction:="*")>  _
        Function getSearchType(ByVal request As ElveRix.lmsservice.getSearchTypeRequest) As ElveRix.lmsservice.getSearchTypeResponse
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getSearchType", ReplyAction:="*")>  _
        Function BegingetSearchType(ByVal request As ElveRix.lmsservice.getSearchTypeRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' The last End method follows the same rule: it must receive the IAsyncResult from
        ''' BegingetSearchType, not one from another operation.
        ''' </summary>
        Function EndgetSearchType(ByVal result As System.IAsyncResult) As ElveRix.lmsservice.getSearchTypeResponse
    End Interface
    
End Namespace
