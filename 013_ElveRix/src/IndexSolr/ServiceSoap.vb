' Declares the same process-control contract as IndexApp.ServiceSoap under its own namespace and
' configuration name, so the two services can be set up and addressed separately. Each of the four
' operations has a blocking form and a Begin/End pair with one shared Action. A caller picks one
' form per call. With the asynchronous form, End must receive the IAsyncResult that the matching
' Begin returned.
Namespace IndexSolr
    
    ''' <summary>
    ''' The ConfigurationName differs from IndexApp's only in its prefix. This lets endpoint
    ''' configuration bind each identical contract to its own address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IndexSolr.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function getProcessStatus() As Boolean
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/getProcessStatus", ReplyAction:="*")>  _
        Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndgetProcessStatus(ByVal result As System.IAsyncResult) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/startProcess", ReplyAction:="*")>  _
        Sub startProcess()
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/startProcess", ReplyAction:="*")>  _
        Function BeginstartProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Returns once the startProcess reply has arrived. Any fault the service sent is raised
        ''' here rather than in BeginstartProcess.
        ''' </summary>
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
    End Interface
End Namespace
