' Wraps a SOAP web service with five operations: a status query, start, stop, an index run, and an
' update that takes one string id. Each operation has a blocking form and an async form. The
' blocking form calls Invoke and casts the first reply element. The async form calls InvokeAsync
' with a cached callback, which wraps the outcome in event args and raises the matching event if
' handlers are attached. The constructor reads the endpoint from application settings. Url and
' UseDefaultCredentials shadow the base properties and share a flag that records whether
' credentials were chosen explicitly.
Option Strict On
Option Explicit On


Namespace IndexSolr
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The completion callbacks in these five fields start as Nothing; each is created on the
        ''' first async call of its operation and reused for every later call.
        ''' </summary>
        Private getProcessStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private startProcessOperationCompleted As System.Threading.SendOrPostCallback
        
        Private stopProcessOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IndexProcessOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SpecificUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor for a local
        ''' endpoint; any assignment through the UseDefaultCredentials property sets it to true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the base properties exist before Url is assigned
            ' from settings.
            MyBase.New
            ' The assignment goes through the shadowing Url setter; the base Url is still empty
            ' here, so that setter's local-endpoint test returns false and changes nothing.
            Me.Url = Global.PolicyManagement.My.MySettings.Default.PolicyManagement_IndexSolr_Service
            ' A localhost endpoint on port 1024 or above gets the current user's credentials
            ' automatically. Clearing the flag afterwards keeps this choice revocable by the Url
            ' setter.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is set so that later Url changes never touch the
                ' credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the explicit flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, including False, counts as an explicit choice, so the Url setter
                ' will leave the credentials alone from then on.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event getProcessStatusCompleted As getProcessStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event startProcessCompleted As startProcessCompletedEventHandler
        
        '''<remarks/>
        Public Event stopProcessCompleted As stopProcessCompletedEventHandler
        
        '''<remarks/>
        Public Event IndexProcessCompleted As IndexProcessCompletedEventHandler
        
        '''<remarks/>
        Public Event SpecificUpdateCompleted As SpecificUpdateCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getProcessStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProcessStatus() As Boolean
            ' New Object(-1) {} is an empty argument array because the operation takes no
            ' parameters. The reply's first element is its return value, cast to Boolean as Option
            ' Strict requires.
            Dim results() As Object = Me.Invoke("getProcessStatus", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProcessStatusAsync()
            ' Passes Nothing as the user state, so completion events for this overload carry no
            ' caller token.
            Me.getProcessStatusAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProcessStatusAsync(ByVal userState As Object)
            ' The delegate is created once and kept, so repeated async calls share one callback
            ' instance.
            If (Me.getProcessStatusOperationCompleted Is Nothing) Then
                Me.getProcessStatusOperationCompleted = AddressOf Me.OngetProcessStatusOperationCompleted
            End If
            ' The user state comes back in the completion event args and is also the key
            ' CancelAsync uses to cancel this call.
            Me.InvokeAsync("getProcessStatus", New Object(-1) {}, Me.getProcessStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProcessStatusOperationCompleted(ByVal arg As Object)
            ' The compiler-backed event field is Nothing when no handler is attached; in that case
            ' the completion args are never built.
            If (Not (Me.getProcessStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is handed over unread; any error or cancellation stays
                ' inside the args until Result is accessed.
                RaiseEvent getProcessStatusCompleted(Me, New getProcessStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/startProcess", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub startProcess()
            ' The reply carries no return value, so the results array is discarded.
            Me.Invoke("startProcess", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub startProcessAsync()
            Me.startProcessAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub startProcessAsync(ByVal userState As Object)
            If (Me.startProcessOperationCompleted Is Nothing) Then
                Me.startProcessOperationCompleted = AddressOf Me.OnstartProcessOperationCompleted
            End If
            Me.InvokeAsync("startProcess", New Object(-1) {}, Me.startProcessOperationCompleted, userState)
        End Sub
        
        Private Sub OnstartProcessOperationCompleted(ByVal arg As Object)
            If (Not (Me.startProcessCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation has no result, so the plain AsyncCompletedEventArgs type holds
                ' only the error, cancel flag and user state.
                RaiseEvent startProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/stopProcess", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub stopProcess()
            ' Like startProcess, this sends a request with no arguments and ignores the reply.
            Me.Invoke("stopProcess", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub stopProcessAsync()
            Me.stopProcessAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub stopProcessAsync(ByVal userState As Object)
            If (Me.stopProcessOperationCompleted Is Nothing) Then
                Me.stopProcessOperationCompleted = AddressOf Me.OnstopProcessOperationCompleted
            End If
            Me.InvokeAsync("stopProcess", New Object(-1) {}, Me.stopProcessOperationCompleted, userState)
        End Sub
        
        Private Sub OnstopProcessOperationCompleted(ByVal arg As Object)
            If (Not (Me.stopProcessCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion is reported the same way as for startProcess, without a result.
                RaiseEvent stopProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IndexProcess", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub IndexProcess()
            ' Takes no arguments and returns nothing, so any failure shows up only as an exception
            ' from Invoke.
            Me.Invoke("IndexProcess", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IndexProcessAsync()
            Me.IndexProcessAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IndexProcessAsync(ByVal userState As Object)
            If (Me.IndexProcessOperationCompleted Is Nothing) Then
                Me.IndexProcessOperationCompleted = AddressOf Me.OnIndexProcessOperationCompleted
            End If
            Me.InvokeAsync("IndexProcess", New Object(-1) {}, Me.IndexProcessOperationCompleted, userState)
        End Sub
        
        Private Sub OnIndexProcessOperationCompleted(ByVal arg As Object)
            If (Not (Me.IndexProcessCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler is attached; handlers should check e.Error because no
                ' result is carried.
                RaiseEvent IndexProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SpecificUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SpecificUpdate(ByVal bibid As String) As Boolean
            ' The single argument becomes the only element of the wrapped request; the Boolean
            ' reply is read from the first result element.
            Dim results() As Object = Me.Invoke("SpecificUpdate", New Object() {bibid})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SpecificUpdateAsync(ByVal bibid As String)
            Me.SpecificUpdateAsync(bibid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SpecificUpdateAsync(ByVal bibid As String, ByVal userState As Object)
            If (Me.SpecificUpdateOperationCompleted Is Nothing) Then
                Me.SpecificUpdateOperationCompleted = AddressOf Me.OnSpecificUpdateOperationCompleted
            End If
            ' The id is packed into the argument array at call time, so later changes to the
            ' caller's variable do not affect the request.
            Me.InvokeAsync("SpecificUpdate", New Object() {bibid}, Me.SpecificUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnSpecificUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.SpecificUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the result-bearing args type so handlers can read the Boolean reply through
                ' Result.
                RaiseEvent SpecificUpdateCompleted(Me, New SpecificUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending async call started with this
            ' same user state.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before any Uri is built.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Building a Uri from a relative or malformed string throws UriFormatException, so a
            ' bad setting fails here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' For example, a URL with host LOCALHOST and port 8080 gives True because the host
            ' comparison ignores case. A localhost URL with no port uses default port 80 and gives
            ' False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProcessStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw reply array; it is read only through Result, after the error check.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before the array is read if the call failed or was cancelled, so Result
                ' never returns a value from a failed call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SpecificUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw reply array, as in the status args; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Any error or cancellation from the async call surfaces here as an exception
                ' instead of a Boolean.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getProcessStatusCompletedEventHandler(ByVal sender As Object, ByVal e As getProcessStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub startProcessCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub stopProcessCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub IndexProcessCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub SpecificUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As SpecificUpdateCompletedEventArgs)
    
End Namespace
