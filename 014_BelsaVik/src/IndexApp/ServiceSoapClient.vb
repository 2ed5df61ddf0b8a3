' Wraps a SOAP service behind both blocking and event-based calls for four operations: a status
' query that returns a boolean, and start, stop and index commands that return nothing. Each
' synchronous member and each Begin/End member forwards straight to the channel that ClientBase
' supplies. Each ...Async method hands ClientBase.InvokeAsync three cached delegates: one starts
' the Begin call, one finishes it with End and packs any reply into an object array, and one runs
' on completion and raises the matching event. Only the status operation surfaces a result,
' through getProcessStatusCompletedEventArgs; the other operations report just error, cancellation
' and caller state.
Namespace IndexApp
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of ServiceSoap)
        Implements ServiceSoap
        
        ''' <summary>
        ''' Each operation keeps its own begin, end and completion delegates on the instance. They
        ''' stay Nothing until the first asynchronous call of that operation and are reused
        ''' afterwards, so repeated calls do not allocate new delegates.
        ''' </summary>
        Private onBegingetProcessStatusDelegate As BeginOperationDelegate
        
        Private onEndgetProcessStatusDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callbacks are SendOrPostCallback delegates because InvokeAsync posts them
        ''' through the synchronization context captured at call time. Handlers therefore run on the
        ''' caller's context, such as a UI thread, where one exists.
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
        
        ''' <summary>
        ''' With no arguments, ClientBase reads the client endpoint for this contract from the
        ''' application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint from configuration; the next two overloads also replace its
        ''' address, given either as a string or as an EndpointAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Skips configuration entirely: both the binding and the address are supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Raised after getProcessStatusAsync finishes. Handlers read the boolean through Result,
        ''' which rethrows a stored error or a cancellation.
        ''' </summary>
        Public Event getProcessStatusCompleted As System.EventHandler(Of getProcessStatusCompletedEventArgs)
        
        ''' <summary>
        ''' The three command events carry plain AsyncCompletedEventArgs because those operations
        ''' have no return value, so handlers check Error and Cancelled directly.
        ''' </summary>
        Public Event startProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event stopProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event IndexProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        ''' <summary>
        ''' Blocks until the service replies; faults and communication errors propagate straight to
        ''' the caller.
        ''' </summary>
        Public Function getProcessStatus() As Boolean Implements ServiceSoap.getProcessStatus
            Return MyBase.Channel.getProcessStatus
        End Function
        
        ''' <summary>
        ''' Begin/End pair for callers that use the IAsyncResult pattern. EndgetProcessStatus must
        ''' be called with the returned IAsyncResult to obtain the boolean or the exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BegingetProcessStatus
            Return MyBase.Channel.BegingetProcessStatus(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetProcessStatus(ByVal result As System.IAsyncResult) As Boolean Implements ServiceSoap.EndgetProcessStatus
            Return MyBase.Channel.EndgetProcessStatus(result)
        End Function
        
        ''' <summary>
        ''' Adapter matching BeginOperationDelegate. inValues is ignored because the operation takes
        ''' no parameters, which is why the Async methods pass Nothing for it.
        ''' </summary>
        Private Function OnBegingetProcessStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BegingetProcessStatus(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Adapter matching EndOperationDelegate: it boxes the boolean into a one-element array.
        ''' That array becomes Results of the completed args and is read back at index 0 by
        ''' getProcessStatusCompletedEventArgs.Result.
        ''' </summary>
        Private Function OnEndgetProcessStatus(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = Me.EndgetProcessStatus(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OngetProcessStatusCompleted(ByVal state As Object)
            ' getProcessStatusCompletedEvent is the backing field that VB creates for the event,
            ' and it is Nothing while no handler is attached. In that case the completion is
            ' dropped without allocating event args.
            If (Not (Me.getProcessStatusCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes its InvokeAsyncCompletedEventArgs as the state object, so
                ' this cast matches what ClientBase posts.
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent getProcessStatusCompleted(Me, New getProcessStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without caller state; the completion event then reports a UserState of Nothing.
        ''' </summary>
        Public Sub getProcessStatusAsync()
            Me.getProcessStatusAsync(Nothing)
        End Sub
        
        Public Sub getProcessStatusAsync(ByVal userState As Object)
            ' Binds the three adapters on first use; later calls reuse the cached instances.
            If (Me.onBegingetProcessStatusDelegate Is Nothing) Then
                Me.onBegingetProcessStatusDelegate = AddressOf Me.OnBegingetProcessStatus
            End If
            If (Me.onEndgetProcessStatusDelegate Is Nothing) Then
                Me.onEndgetProcessStatusDelegate = AddressOf Me.OnEndgetProcessStatus
            End If
            If (Me.ongetProcessStatusCompletedDelegate Is Nothing) Then
                Me.ongetProcessStatusCompletedDelegate = AddressOf Me.OngetProcessStatusCompleted
            End If
            ' InvokeAsync calls the begin adapter and runs the end adapter when the channel
            ' completes. Any exception thrown by either adapter is captured as the error. It then
            ' posts the completion callback with the results, error, cancellation flag and
            ' userState.
            MyBase.InvokeAsync(Me.onBegingetProcessStatusDelegate, Nothing, Me.onEndgetProcessStatusDelegate, Me.ongetProcessStatusCompletedDelegate, userState)
        End Sub
        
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
        ''' Void operation: End must still be called to finish the exchange and surface any fault.
        ''' There is no reply, so Nothing is returned and the completed args carry no Results.
        ''' </summary>
        Private Function OnEndstartProcess(ByVal result As System.IAsyncResult) As Object()
            Me.EndstartProcess(result)
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Same pattern as the status completion, except that only the error, cancellation flag and
        ''' caller state are forwarded.
        ''' </summary>
        Private Sub OnstartProcessCompleted(ByVal state As Object)
            If (Not (Me.startProcessCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent startProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Sub startProcessAsync()
            Me.startProcessAsync(Nothing)
        End Sub
        
        Public Sub startProcessAsync(ByVal userState As Object)
            If (Me.onBeginstartProcessDelegate Is Nothing) Then
                Me.onBeginstartProcessDelegate = AddressOf Me.OnBeginstartProcess
            End If
            If (Me.onEndstartProcessDelegate Is Nothing) Then
                Me.onEndstartProcessDelegate = AddressOf Me.OnEndstartProcess
            End If
            If (Me.onstartProcessCompletedDelegate Is Nothing) Then
                Me.onstartProcessCompletedDelegate = AddressOf Me.OnstartProcessCompleted
            End If
            ' Passes Nothing for inValues because startProcess sends no arguments.
            MyBase.InvokeAsync(Me.onBeginstartProcessDelegate, Nothing, Me.onEndstartProcessDelegate, Me.onstartProcessCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' stopProcess follows the same synchronous, Begin/End and event-based shape as
        ''' startProcess.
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
        ''' Calls End so that faults are observed, then returns Nothing because stopProcess has no
        ''' reply.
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
        
        Public Sub stopProcessAsync()
            Me.stopProcessAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches stop-specific delegates so that its completion raises stopProcessCompleted and
        ''' not another operation's event.
        ''' </summary>
        Public Sub stopProcessAsync(ByVal userState As Object)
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
        ''' IndexProcess has the same no-argument, no-result shape as the other two commands.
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
        ''' Returns Nothing after End, so an IndexProcess failure appears only as Error in the
        ''' completed args.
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
        
        Public Sub IndexProcessAsync()
            Me.IndexProcessAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The first call on an instance binds the IndexProcess adapters. userState comes back
        ''' unchanged in the completion event, which lets callers match overlapping calls to their
        ''' results.
        ''' </summary>
        Public Sub IndexProcessAsync(ByVal userState As Object)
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
    End Class
    
End Namespace
