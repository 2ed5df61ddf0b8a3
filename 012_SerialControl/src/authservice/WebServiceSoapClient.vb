' Client proxy for the authservice SOAP contract, built on WCF's ClientBase. The constructors only
' choose how the endpoint is found: the single endpoint configured for the contract, a named
' endpoint configuration with or without a different address, or an explicit binding and address.
' Each operation forwards its arguments unchanged to the base Channel and returns the reply. Calls
' therefore block until the service answers, and communication or fault exceptions reach the
' caller.
Option Strict On
Option Explicit On


Namespace authservice
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class WebServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of SerialControl.authservice.WebServiceSoap)
        Implements SerialControl.authservice.WebServiceSoap
        
        ''' <summary>
        ''' Requires exactly one client endpoint for this contract in the application configuration,
        ''' otherwise ClientBase throws.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' remoteAddress replaces the address given in the named endpoint configuration while
        ''' keeping its binding.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and address directly, so no configuration entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function HelloWorld() As String Implements SerialControl.authservice.WebServiceSoap.HelloWorld
            ' ClientBase opens the channel on the first call, so that call also bears the cost of
            ' connecting.
            Return MyBase.Channel.HelloWorld
        End Function
        
        ''' <summary>
        ''' The DataTable is deserialized from the SOAP reply, so the caller gets a local table that
        ''' holds no link to the service.
        ''' </summary>
        Public Function SearchAuth(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal search_flag As String, ByVal subfieldcode As String) As System.Data.DataTable Implements SerialControl.authservice.WebServiceSoap.SearchAuth
            Return MyBase.Channel.SearchAuth(keyword, auth_tag, auth_type, search_flag, subfieldcode)
        End Function
        
        Public Function SearchAuthExactly(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal search_flag As String, ByVal subfieldcode As String) As System.Data.DataTable Implements SerialControl.authservice.WebServiceSoap.SearchAuthExactly
            Return MyBase.Channel.SearchAuthExactly(keyword, auth_tag, auth_type, search_flag, subfieldcode)
        End Function
        
        Public Function ShowLCSH(ByVal auth_id As String) As System.Data.DataTable Implements SerialControl.authservice.WebServiceSoap.ShowLCSH
            Return MyBase.Channel.ShowLCSH(auth_id)
        End Function
        
        Public Function Generate_Authority(ByVal auth_type As String, ByVal auth_tag As String, ByVal indc1 As String, ByVal indc2 As String, ByVal auth_content As String, ByVal see_status As String, ByVal leader As String, ByVal _008 As String, ByVal gen_accessory As Boolean) As String Implements SerialControl.authservice.WebServiceSoap.Generate_Authority
            Return MyBase.Channel.Generate_Authority(auth_type, auth_tag, indc1, indc2, auth_content, see_status, leader, _008, gen_accessory)
        End Function
        
        Public Function SearchByID(ByVal auth_id As String) As System.Data.DataTable Implements SerialControl.authservice.WebServiceSoap.SearchByID
            Return MyBase.Channel.SearchByID(auth_id)
        End Function
        
        Public Function ReSyntatic(ByVal view_catalog As String) As String Implements SerialControl.authservice.WebServiceSoap.ReSyntatic
            Return MyBase.Channel.ReSyntatic(view_catalog)
        End Function
    End Class
    
End Namespace
