' A client proxy for a SOAP service with five operations: getProcessStatus, startProcess,
' stopProcess, IndexProcess and SpecificUpdate. Each operation can be called in three ways: a
' blocking call that forwards to the base class's Channel, a Begin/End pair for the IAsyncResult
' pattern, and an event-based Async method. The Async method hands ClientBase.InvokeAsync three
' delegates, which are cached in the private fields, and completion is reported through the
' matching Completed event. SpecificUpdate uses wrapped request and response messages, so its
' interface members are implemented under prefixed names, and public overloads that take a bibid
' string and return a Boolean sit on top of them.
Imports System.ComponentModel
Imports System.ServiceModel

Namespace IndexZ39
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of ServiceSoap)
        Implements ServiceSoap
        
        ''' <summary>
        ''' Each operation has three delegate fields, and all three stay Nothing until that
        ''' operation's Async method first runs. The begin delegate adapts InvokeAsync's
        ''' object-array signature to the Begin method. The end delegate packs the End result into
        ''' an object array. The completed callback turns the base class's completion arguments into
        ''' this class's public event.
        ''' </summary>
        Private onBegingetProcessStatusDelegate As BeginOperationDelegate
        
        Private onEndgetProcessStatusDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' InvokeAsync posts this callback through the async operation it creates for the call.
        ''' Where a synchronization context was current when the Async method was called, such as a
        ''' UI thread, the Completed handler runs on that context.
        ''' </summary>
        Private ongetProcessStatusCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginstartProcessDelegate As BeginOperationDelegate
        
        Private onEndstartProcessDelegate As EndOperationDelegate
        
        Private onstartProcessCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginstopProcessDelegate As BeginOperationDelegate
        
        Private onEndstopProcessDelegate As EndOperationDelegate
        
        Private onstopProcessCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginIndexProcessDelegate As BeginOperationDelegate
        
        Private onEndIndexProcessDelegate As EndOperationDelegate
        
        Private onIndexProcessCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSpecificUpdateDelegate As BeginOperationDelegate
        
        Private onEndSpecificUpdateDelegate As EndOperationDelegate
        
        Private onSpecificUpdateCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' With no arguments, the base class takes the endpoint for the ServiceSoap contract from
        ''' the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The remoteAddress string replaces the address in the named configuration entry, while
        ''' the binding and behaviours still come from that entry.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code, so no configuration entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The two events that carry a service result use their own argument types. The other three
        ''' report only the error, the cancellation flag and the user state.
        ''' </summary>
        Public Event getProcessStatusCompleted As EventHandler(Of getProcessStatusCompletedEventArgs)
        
        Public Event startProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event stopProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event IndexProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event SpecificUpdateCompleted As EventHandler(Of SpecificUpdateCompletedEventArgs)
        
        ''' <summary>
        ''' The blocking call goes through MyBase.Channel, which ClientBase creates on first use. If
        ''' that channel faults, later calls on this instance fail until a new client is built.
        ''' </summary>
        Public Function getProcessStatus() As Boolean Implements ServiceSoap.getProcessStatus
            Return MyBase.Channel.getProcessStatus
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BegingetProcessStatus
            Return MyBase.Channel.BegingetProcessStatus(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetProcessStatus(ByVal result As System.IAsyncResult) As Boolean Implements ServiceSoap.EndgetProcessStatus
            Return MyBase.Channel.EndgetProcessStatus(result)
        End Function
        
        ''' <summary>
        ''' The operation has no inputs, so inValues is ignored; getProcessStatusAsync passes
        ''' Nothing for it.
        ''' </summary>
        Private Function OnBegingetProcessStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BegingetProcessStatus(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The Boolean is boxed into a one-element array. InvokeAsync exposes that array as
        ''' e.Results, and OngetProcessStatusCompleted hands it to
        ''' getProcessStatusCompletedEventArgs.
        ''' </summary>
        Private Function OnEndgetProcessStatus(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = Me.EndgetProcessStatus(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' The check reads the event's backing field, so the state is neither cast nor wrapped when
        ''' nobody has subscribed. If the End call threw, ClientBase passes the exception in e.Error
        ''' instead of raising it here.
        ''' </summary>
        Private Sub OngetProcessStatusCompleted(ByVal state As Object)
            If (Not (Me.getProcessStatusCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent getProcessStatusCompleted(Me, New getProcessStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as the overload below, with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getProcessStatusAsync()
            Me.getProcessStatusAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Each delegate is created once and then reused by later calls on this instance. The
        ''' checks are not locked, so two first calls made at the same moment can each assign an
        ''' equivalent delegate.
        ''' </summary>
        Public Overloads Sub getProcessStatusAsync(ByVal userState As Object)
            If (Me.onBegingetProcessStatusDelegate Is Nothing) Then
                Me.onBegingetProcessStatusDelegate = AddressOf Me.OnBegingetProcessStatus
            End If
            If (Me.onEndgetProcessStatusDelegate Is Nothing) Then
                Me.onEndgetProcessStatusDelegate = AddressOf Me.OnEndgetProcessStatus
            End If
            If (Me.ongetProcessStatusCompletedDelegate Is Nothing) Then
                Me.ongetProcessStatusCompletedDelegate = AddressOf Me.OngetProcessStatusCompleted
            End If
            ' The second argument is Nothing because the operation takes no inputs. userState
            ' comes back unchanged as e.UserState, which lets a handler tell apart several calls
            ' that are in flight together.
            MyBase.InvokeAsync(Me.onBegingetProcessStatusDelegate, Nothing, Me.onEndgetProcessStatusDelegate, Me.ongetProcessStatusCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocks until the service replies; no value comes back because the contract member is a
        ''' Sub.
        ''' </summary>
        Public Sub startProcess() Implements ServiceSoap.startProcess
            MyBase.Channel.startProcess
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginstartProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginstartProcess
            Return MyBase.Channel.BeginstartProcess(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndstartProcess(ByVal result As System.IAsyncResult) Implements ServiceSoap.EndstartProcess
            MyBase.Channel.EndstartProcess(result)
        End Sub
        
        Private Function OnBeginstartProcess(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginstartProcess(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns Nothing because the operation has no result. e.Results is then Nothing, which is
        ''' why the completed event uses plain AsyncCompletedEventArgs.
        ''' </summary>
        Private Function OnEndstartProcess(ByVal result As System.IAsyncResult) As Object()
            Me.EndstartProcess(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Reports only the error, the cancellation flag and the user state, because there is no
        ''' result to pass on.
        ''' </summary>
        Private Sub OnstartProcessCompleted(ByVal state As Object)
            If (Not (Me.startProcessCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent startProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub startProcessAsync()
            Me.startProcessAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy delegate setup as getProcessStatusAsync. Its end delegate yields
        ''' no results.
        ''' </summary>
        Public Overloads Sub startProcessAsync(ByVal userState As Object)
            If (Me.onBeginstartProcessDelegate Is Nothing) Then
                Me.onBeginstartProcessDelegate = AddressOf Me.OnBeginstartProcess
            End If
            If (Me.onEndstartProcessDelegate Is Nothing) Then
                Me.onEndstartProcessDelegate = AddressOf Me.OnEndstartProcess
            End If
            If (Me.onstartProcessCompletedDelegate Is Nothing) Then
                Me.onstartProcessCompletedDelegate = AddressOf Me.OnstartProcessCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginstartProcessDelegate, Nothing, Me.onEndstartProcessDelegate, Me.onstartProcessCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' A blocking forward to the channel that returns nothing, like startProcess.
        ''' </summary>
        Public Sub stopProcess() Implements ServiceSoap.stopProcess
            MyBase.Channel.stopProcess
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginstopProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginstopProcess
            Return MyBase.Channel.BeginstopProcess(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndstopProcess(ByVal result As System.IAsyncResult) Implements ServiceSoap.EndstopProcess
            MyBase.Channel.EndstopProcess(result)
        End Sub
        
        Private Function OnBeginstopProcess(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginstopProcess(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes the call and returns Nothing, so the completion arguments carry no results.
        ''' </summary>
        Private Function OnEndstopProcess(ByVal result As System.IAsyncResult) As Object()
            Me.EndstopProcess(result)
            Return Nothing
        End Function
        
        Private Sub OnstopProcessCompleted(ByVal state As Object)
            If (Not (Me.stopProcessCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent stopProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub stopProcessAsync()
            Me.stopProcessAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as startProcessAsync, using the stopProcess delegates.
        ''' </summary>
        Public Overloads Sub stopProcessAsync(ByVal userState As Object)
            If (Me.onBeginstopProcessDelegate Is Nothing) Then
                Me.onBeginstopProcessDelegate = AddressOf Me.OnBeginstopProcess
            End If
            If (Me.onEndstopProcessDelegate Is Nothing) Then
                Me.onEndstopProcessDelegate = AddressOf Me.OnEndstopProcess
            End If
            If (Me.onstopProcessCompletedDelegate Is Nothing) Then
                Me.onstopProcessCompletedDelegate = AddressOf Me.OnstopProcessCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginstopProcessDelegate, Nothing, Me.onEndstopProcessDelegate, Me.onstopProcessCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' A blocking forward to the channel that returns nothing, like startProcess.
        ''' </summary>
        Public Sub IndexProcess() Implements ServiceSoap.IndexProcess
            MyBase.Channel.IndexProcess
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginIndexProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginIndexProcess
            Return MyBase.Channel.BeginIndexProcess(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndIndexProcess(ByVal result As System.IAsyncResult) Implements ServiceSoap.EndIndexProcess
            MyBase.Channel.EndIndexProcess(result)
        End Sub
        
        Private Function OnBeginIndexProcess(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginIndexProcess(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes the call and returns Nothing, so the completion arguments carry no results.
        ''' </summary>
        Private Function OnEndIndexProcess(ByVal result As System.IAsyncResult) As Object()
            Me.EndIndexProcess(result)
            Return Nothing
        End Function
        
        Private Sub OnIndexProcessCompleted(ByVal state As Object)
            If (Not (Me.IndexProcessCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent IndexProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub IndexProcessAsync()
            Me.IndexProcessAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as startProcessAsync, using the IndexProcess delegates.
        ''' </summary>
        Public Overloads Sub IndexProcessAsync(ByVal userState As Object)
            If (Me.onBeginIndexProcessDelegate Is Nothing) Then
                Me.onBeginIndexProcessDelegate = AddressOf Me.OnBeginIndexProcess
            End If
            If (Me.onEndIndexProcessDelegate Is Nothing) Then
                Me.onEndIndexProcessDelegate = AddressOf Me.OnEndIndexProcess
            End If
            If (Me.onIndexProcessCompletedDelegate Is Nothing) Then
                Me.onIndexProcessCompletedDelegate = AddressOf Me.OnIndexProcessCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginIndexProcessDelegate, Nothing, Me.onEndIndexProcessDelegate, Me.onIndexProcessCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' The interface member is implemented under a prefixed name, so the public name
        ''' SpecificUpdate can take a bibid string. Code that holds the client as ServiceSoap still
        ''' sees the message-based signature.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function IndexZ39_ServiceSoap_SpecificUpdate(ByVal request As SpecificUpdateRequest) As SpecificUpdateResponse Implements ServiceSoap.SpecificUpdate
            Return MyBase.Channel.SpecificUpdate(request)
        End Function
        
        ''' <summary>
        ''' Wraps bibid in a request body, sends it, and unwraps the Boolean result. For example,
        ''' SpecificUpdate("123") sends a request whose Body.bibid is "123" and returns that
        ''' response's Body.SpecificUpdateResult.
        ''' </summary>
        Public Function SpecificUpdate(ByVal bibid As String) As Boolean
            Dim inValue As SpecificUpdateRequest = New SpecificUpdateRequest()
            inValue.Body = New SpecificUpdateRequestBody()
            inValue.Body.bibid = bibid
            ' The cast to ServiceSoap is needed to reach the member that takes
            ' SpecificUpdateRequest. This class implements that member under the prefixed name, so
            ' no public overload named SpecificUpdate accepts a request object.
            Dim retVal As SpecificUpdateResponse = CType(Me,ServiceSoap).SpecificUpdate(inValue)
            Return retVal.Body.SpecificUpdateResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function IndexZ39_ServiceSoap_BeginSpecificUpdate(ByVal request As SpecificUpdateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginSpecificUpdate
            Return MyBase.Channel.BeginSpecificUpdate(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the same request body as the blocking overload and starts the call through the
        ''' interface. The IAsyncResult it returns must be passed to EndSpecificUpdate.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSpecificUpdate(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As SpecificUpdateRequest = New SpecificUpdateRequest()
            inValue.Body = New SpecificUpdateRequestBody()
            inValue.Body.bibid = bibid
            Return CType(Me,ServiceSoap).BeginSpecificUpdate(inValue, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function IndexZ39_ServiceSoap_EndSpecificUpdate(ByVal result As System.IAsyncResult) As SpecificUpdateResponse Implements ServiceSoap.EndSpecificUpdate
            Return MyBase.Channel.EndSpecificUpdate(result)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult from BeginSpecificUpdate, waits for the response if it has not
        ''' arrived, and returns only Body.SpecificUpdateResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSpecificUpdate(ByVal result As System.IAsyncResult) As Boolean
            Dim retVal As SpecificUpdateResponse = CType(Me,ServiceSoap).EndSpecificUpdate(result)
            Return retVal.Body.SpecificUpdateResult
        End Function
        
        ''' <summary>
        ''' inValues is the array built in SpecificUpdateAsync, so index 0 is the bibid. If that
        ''' array changes shape, this index and the cast must change with it.
        ''' </summary>
        Private Function OnBeginSpecificUpdate(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim bibid As String = CType(inValues(0),String)
            Return Me.BeginSpecificUpdate(bibid, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The unwrapped Boolean is boxed into a one-element array, which becomes e.Results for
        ''' SpecificUpdateCompletedEventArgs.
        ''' </summary>
        Private Function OnEndSpecificUpdate(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = Me.EndSpecificUpdate(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Passes e.Results to SpecificUpdateCompletedEventArgs. On failure the exception arrives
        ''' in e.Error and is not raised here.
        ''' </summary>
        Private Sub OnSpecificUpdateCompleted(ByVal state As Object)
            If (Not (Me.SpecificUpdateCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent SpecificUpdateCompleted(Me, New SpecificUpdateCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SpecificUpdateAsync(ByVal bibid As String)
            Me.SpecificUpdateAsync(bibid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy delegate caching as the other Async methods. Here the begin delegate
        ''' reads its input from the array passed to InvokeAsync.
        ''' </summary>
        Public Overloads Sub SpecificUpdateAsync(ByVal bibid As String, ByVal userState As Object)
            If (Me.onBeginSpecificUpdateDelegate Is Nothing) Then
                Me.onBeginSpecificUpdateDelegate = AddressOf Me.OnBeginSpecificUpdate
            End If
            If (Me.onEndSpecificUpdateDelegate Is Nothing) Then
                Me.onEndSpecificUpdateDelegate = AddressOf Me.OnEndSpecificUpdate
            End If
            If (Me.onSpecificUpdateCompletedDelegate Is Nothing) Then
                Me.onSpecificUpdateCompletedDelegate = AddressOf Me.OnSpecificUpdateCompleted
            End If
            ' bibid goes in as element 0 of the inValues array, and OnBeginSpecificUpdate reads it
            ' from there. For example, SpecificUpdateAsync("123", token) starts the call with
            ' {"123"} and raises SpecificUpdateCompleted with token as e.UserState.
            MyBase.InvokeAsync(Me.onBeginSpecificUpdateDelegate, New Object() {bibid}, Me.onEndSpecificUpdateDelegate, Me.onSpecificUpdateCompletedDelegate, userState)
        End Sub
    End Class
End Namespace
