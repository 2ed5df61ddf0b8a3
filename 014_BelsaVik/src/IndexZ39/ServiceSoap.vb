' Declares a client contract for a process-control SOAP service with the same four status and
' control operations as the IndexApp and IndexSolr contracts. It adds SpecificUpdate, which
' exchanges SpecificUpdateRequest and SpecificUpdateResponse objects instead of plain parameters.
' Every operation has a blocking form and a Begin/End pair under one Action, and WCF treats each
' set as a single operation. A caller picks one form per call, and passes End the IAsyncResult
' that the matching Begin returned.
Namespace IndexZ39
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IndexZ39.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' The only operation among the four that returns a value: a Boolean status.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function getProcessStatus() As Boolean
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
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
        
        ''' <summary>
        ''' Inputs and outputs are carried by the request and response types rather than listed in
        ''' this signature. Fields added to those types change the message without changing this
        ''' interface.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SpecificUpdate", ReplyAction:="*")>  _
        Function SpecificUpdate(ByVal request As SpecificUpdateRequest) As SpecificUpdateResponse
        
        ''' <summary>
        ''' The whole request must be supplied at Begin. The callback fires when the reply is ready,
        ''' and asyncState comes back on the IAsyncResult.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SpecificUpdate", ReplyAction:="*")>  _
        Function BeginSpecificUpdate(ByVal request As SpecificUpdateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Call once with the IAsyncResult from BeginSpecificUpdate. It blocks until the reply
        ''' arrives, then returns the response or raises the service's fault.
        ''' </summary>
        Function EndSpecificUpdate(ByVal result As System.IAsyncResult) As SpecificUpdateResponse
    End Interface
End Namespace
