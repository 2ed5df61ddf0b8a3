' A WCF client that forwards each operation of the authority web service contract to the channel
' inherited from ClientBase. Every operation call goes through Unposted, which clears the calling
' thread's synchronization context for the length of the call and puts it back afterwards. The
' constructors only pass their arguments on to ClientBase, which picks the endpoint either from
' configuration by name or from an explicit binding and address.
Option Strict On
Option Explicit On


Namespace authservice
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class WebServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of authservice.WebServiceSoap)
        Implements authservice.WebServiceSoap
        
        ''' <summary>
        ''' ClientBase chooses the endpoint for the contract from the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The remoteAddress string replaces the address given in the named endpoint configuration;
        ''' the binding still comes from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' No configuration is read here, because both the binding and the address are supplied by
        ''' the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function HelloWorld() As String Implements authservice.WebServiceSoap.HelloWorld
            ' Channel is read inside the lambda, so the channel is reached and the call is made
            ' only while the context is cleared.
            Return Unposted(Function() Channel.HelloWorld)
        End Function
        
        Public Function SearchAuth(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal search_flag As String, ByVal subfieldcode As String) As System.Data.DataTable Implements authservice.WebServiceSoap.SearchAuth
            ' All five arguments are passed to the channel unchanged and in the same order; the
            ' returned DataTable comes straight from the service.
            Return Unposted(Function() Channel.SearchAuth(keyword, auth_tag, auth_type, search_flag, subfieldcode))
        End Function
        
        Public Function SearchAuthExactly(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal search_flag As String, ByVal subfieldcode As String) As System.Data.DataTable Implements authservice.WebServiceSoap.SearchAuthExactly
            Return Unposted(Function() Channel.SearchAuthExactly(keyword, auth_tag, auth_type, search_flag, subfieldcode))
        End Function
        
        Public Function ShowLCSH(ByVal auth_id As String) As System.Data.DataTable Implements authservice.WebServiceSoap.ShowLCSH
            Return Unposted(Function() Channel.ShowLCSH(auth_id))
        End Function
        
        Public Function Generate_Authority(ByVal auth_type As String, ByVal auth_tag As String, ByVal indc1 As String, ByVal indc2 As String, ByVal auth_content As String, ByVal see_status As String, ByVal leader As String, ByVal _008 As String, ByVal gen_accessory As Boolean) As String Implements authservice.WebServiceSoap.Generate_Authority
            Return Unposted(Function() Channel.Generate_Authority(auth_type, auth_tag, indc1, indc2, auth_content, see_status, leader, _008, gen_accessory))
        End Function
        
        Public Function SearchByID(ByVal auth_id As String) As System.Data.DataTable Implements authservice.WebServiceSoap.SearchByID
            Return Unposted(Function() Channel.SearchByID(auth_id))
        End Function
        
        Public Function ReSyntatic(ByVal view_catalog As String) As String Implements authservice.WebServiceSoap.ReSyntatic
            Return Unposted(Function() Channel.ReSyntatic(view_catalog))
        End Function
        
        ''' <summary>
        ''' Calls the service with no synchronization context on the calling thread: Mono's HTTP client
        ''' posts its completions to the WinForms context, which a call made on the UI thread blocks until
        ''' it times out.
        ''' </summary>
        Private Function Unposted(Of T)(ByVal operation As System.Func(Of T)) As T
            ' The current context is saved before it is cleared, so the Finally block can restore
            ' it even when the call throws.
            Dim context As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' Any exception from the service reaches the caller only after the Finally block
                ' has restored the context.
                Return operation()
            Finally
                ' The context must be restored, or later code on this UI thread that relies on
                ' SynchronizationContext.Current, such as BackgroundWorker events, would no longer
                ' be posted back to it.
                System.Threading.SynchronizationContext.SetSynchronizationContext(context)
            End Try
        End Function
    End Class
End Namespace
