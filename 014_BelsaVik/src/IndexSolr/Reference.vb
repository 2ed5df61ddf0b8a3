' A SOAP client proxy built on WCF's ClientBase that exposes four remote operations: reading a
' Boolean process status, and starting, stopping and running the index process. Each operation can
' be called in three ways: a blocking call that goes straight to the channel, a Begin/End pair in
' the IAsyncResult pattern, and an event-based Async method. The Async methods run through
' ClientBase.InvokeAsync using three delegates per operation, which are created once and cached in
' fields. The end delegate packs any reply into an Object array, and the completion callback turns
' that array into event arguments before raising the matching Completed event. For the status
' call, getProcessStatusCompletedEventArgs reads the Boolean back out of element zero of that
' array.
Option Strict On
Option Explicit On

Imports System

Namespace IndexSolr
''' <summary>
''' The proxy serves the ServiceSoap contract. The debugger attribute makes the debugger step over
''' these thin forwarding members instead of into them.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class ServiceSoapClient
    Inherits System.ServiceModel.ClientBase(Of ServiceSoap)
    Implements ServiceSoap
    
    ''' <summary>
    ''' Each of these delegate fields stays Nothing until the first Async call for its operation
    ''' assigns it. Later calls reuse the same delegate instead of creating a new one.
    ''' </summary>
    Private onBegingetProcessStatusDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).BeginOperationDelegate
    
    Private onEndgetProcessStatusDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).EndOperationDelegate
    
    ''' <summary>
    ''' InvokeAsync calls this callback when the operation finishes. Its state argument is the
    ''' InvokeAsyncCompletedEventArgs that the completion handler casts back.
    ''' </summary>
    Private ongetProcessStatusCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginstartProcessDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).BeginOperationDelegate
    
    Private onEndstartProcessDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).EndOperationDelegate
    
    Private onstartProcessCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginstopProcessDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).BeginOperationDelegate
    
    Private onEndstopProcessDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).EndOperationDelegate
    
    Private onstopProcessCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginIndexProcessDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).BeginOperationDelegate
    
    Private onEndIndexProcessDelegate As System.ServiceModel.ClientBase(Of ServiceSoap).EndOperationDelegate
    
    Private onIndexProcessCompletedDelegate As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Builds the channel from the endpoint for the ServiceSoap contract in the application's
    ''' configuration.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Picks a named endpoint element from the configuration when more than one is defined for the
    ''' contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Uses the named configuration but replaces its address with the given URI string.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Builds the channel from code alone, with no configuration file involved.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' This is the only Completed event that carries a result value, which is exposed as
    ''' getProcessStatusCompletedEventArgs.Result.
    ''' </summary>
    Public Event getProcessStatusCompleted As System.EventHandler(Of getProcessStatusCompletedEventArgs)
    
    ''' <summary>
    ''' The start, stop and index events report only error, cancellation and user state, because
    ''' those operations return nothing.
    ''' </summary>
    Public Event startProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    Public Event stopProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    Public Event IndexProcessCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Blocks until the service replies. Communication errors and faults are thrown to the caller
    ''' instead of being reported through an event.
    ''' </summary>
    Public Function getProcessStatus() As Boolean Implements ServiceSoap.getProcessStatus
        Return MyBase.Channel.getProcessStatus
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BegingetProcessStatus(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BegingetProcessStatus
        ' The callback runs when the reply arrives. Pass the returned IAsyncResult to
        ' EndgetProcessStatus to get the Boolean.
        Return MyBase.Channel.BegingetProcessStatus(callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function EndgetProcessStatus(ByVal result As System.IAsyncResult) As Boolean Implements ServiceSoap.EndgetProcessStatus
        ' Must receive the IAsyncResult returned by BegingetProcessStatus. Any failure of the call
        ' is rethrown here.
        Return MyBase.Channel.EndgetProcessStatus(result)
    End Function
    
    ''' <summary>
    ''' inValues is ignored because the operation has no parameters, and getProcessStatusAsync
    ''' passes Nothing for it.
    ''' </summary>
    Private Function OnBegingetProcessStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BegingetProcessStatus(callback, asyncState)
    End Function
    
    Private Function OnEndgetProcessStatus(ByVal result As System.IAsyncResult) As Object()
        ' Boxes the reply into a one-element array, because InvokeAsync expects an Object array
        ' from the end delegate. For example, a reply of True becomes {True}, and Result later
        ' unboxes index 0 back to True.
        Dim retVal As Boolean = Me.EndgetProcessStatus(result)
        Return New Object() {retVal}
    End Function
    
    Private Sub OngetProcessStatusCompleted(ByVal state As Object)
        ' getProcessStatusCompletedEvent is the hidden field VB creates for the event. When no
        ' handler is attached, the event arguments are never built.
        If (Not (Me.getProcessStatusCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync hands its own completed-event arguments to this
            ' callback as state.
            Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
            ' When the call failed, e.Results may hold no value. The new arguments carry e.Error,
            ' so reading Result throws instead of indexing that missing array.
            RaiseEvent getProcessStatusCompleted(Me, New getProcessStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Sub getProcessStatusAsync()
        ' Same as the overload below, with no user state attached to the completion event.
        Me.getProcessStatusAsync(Nothing)
    End Sub
    
    Public Sub getProcessStatusAsync(ByVal userState As Object)
        ' Creates the three delegates on first use only, so repeated Async calls reuse the same
        ' instances.
        If (Me.onBegingetProcessStatusDelegate Is Nothing) Then
            Me.onBegingetProcessStatusDelegate = AddressOf Me.OnBegingetProcessStatus
        End If
        If (Me.onEndgetProcessStatusDelegate Is Nothing) Then
            Me.onEndgetProcessStatusDelegate = AddressOf Me.OnEndgetProcessStatus
        End If
        If (Me.ongetProcessStatusCompletedDelegate Is Nothing) Then
            Me.ongetProcessStatusCompletedDelegate = AddressOf Me.OngetProcessStatusCompleted
        End If
        ' Nothing is passed as inValues because the operation sends no input. userState comes back
        ' on the event so the handler can tell overlapping calls apart.
        MyBase.InvokeAsync(Me.onBegingetProcessStatusDelegate, Nothing, Me.onEndgetProcessStatusDelegate, Me.ongetProcessStatusCompletedDelegate, userState)
    End Sub
    
    Public Sub startProcess() Implements ServiceSoap.startProcess
        ' Blocking call with no return value. Errors surface as exceptions from the channel.
        MyBase.Channel.startProcess
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginstartProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginstartProcess
        ' Start counterpart of BegingetProcessStatus. Finish the call with EndstartProcess.
        Return MyBase.Channel.BeginstartProcess(callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Sub EndstartProcess(ByVal result As System.IAsyncResult) Implements ServiceSoap.EndstartProcess
        ' Completes the call, rethrowing any error, and has no value to return.
        MyBase.Channel.EndstartProcess(result)
    End Sub
    
    Private Function OnBeginstartProcess(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' inValues is unused because startProcess takes no arguments.
        Return Me.BeginstartProcess(callback, asyncState)
    End Function
    
    Private Function OnEndstartProcess(ByVal result As System.IAsyncResult) As Object()
        ' Returns Nothing instead of an array because there is no reply to pass on.
        ' OnstartProcessCompleted never reads Results.
        Me.EndstartProcess(result)
        Return Nothing
    End Function
    
    Private Sub OnstartProcessCompleted(ByVal state As Object)
        If (Not (Me.startProcessCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
            ' Only error, cancellation and user state are forwarded, because a plain
            ' AsyncCompletedEventArgs has no result slot.
            RaiseEvent startProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Sub startProcessAsync()
        Me.startProcessAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same lazy delegate setup and InvokeAsync path as getProcessStatusAsync, but for
    ''' the start operation.
    ''' </summary>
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
        MyBase.InvokeAsync(Me.onBeginstartProcessDelegate, Nothing, Me.onEndstartProcessDelegate, Me.onstartProcessCompletedDelegate, userState)
    End Sub
    
    Public Sub stopProcess() Implements ServiceSoap.stopProcess
        ' Blocking call with no return value. It forwards directly to the channel.
        MyBase.Channel.stopProcess
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginstopProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginstopProcess
        ' Begins the stop call without blocking. Finish it with EndstopProcess.
        Return MyBase.Channel.BeginstopProcess(callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Sub EndstopProcess(ByVal result As System.IAsyncResult) Implements ServiceSoap.EndstopProcess
        MyBase.Channel.EndstopProcess(result)
    End Sub
    
    Private Function OnBeginstopProcess(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' inValues is unused because stopProcess takes no arguments.
        Return Me.BeginstopProcess(callback, asyncState)
    End Function
    
    Private Function OnEndstopProcess(ByVal result As System.IAsyncResult) As Object()
        ' Completes the call and returns Nothing, since stop has no reply.
        Me.EndstopProcess(result)
        Return Nothing
    End Function
    
    Private Sub OnstopProcessCompleted(ByVal state As Object)
        ' Skips building event arguments when stopProcessCompleted has no subscribers.
        If (Not (Me.stopProcessCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
            RaiseEvent stopProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Sub stopProcessAsync()
        Me.stopProcessAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same flow as startProcessAsync, with the stop delegates and stopProcessCompleted.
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
    
    Public Sub IndexProcess() Implements ServiceSoap.IndexProcess
        ' Blocking call that forwards directly to the channel, with no return value.
        MyBase.Channel.IndexProcess
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginIndexProcess(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginIndexProcess
        ' Begins the index call without blocking. Finish it with EndIndexProcess.
        Return MyBase.Channel.BeginIndexProcess(callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Sub EndIndexProcess(ByVal result As System.IAsyncResult) Implements ServiceSoap.EndIndexProcess
        MyBase.Channel.EndIndexProcess(result)
    End Sub
    
    Private Function OnBeginIndexProcess(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' inValues is unused because IndexProcess takes no arguments.
        Return Me.BeginIndexProcess(callback, asyncState)
    End Function
    
    Private Function OnEndIndexProcess(ByVal result As System.IAsyncResult) As Object()
        ' Completes the call and returns Nothing, since the index operation has no reply.
        Me.EndIndexProcess(result)
        Return Nothing
    End Function
    
    Private Sub OnIndexProcessCompleted(ByVal state As Object)
        ' Skips building event arguments when IndexProcessCompleted has no subscribers.
        If (Not (Me.IndexProcessCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of ServiceSoap).InvokeAsyncCompletedEventArgs)
            RaiseEvent IndexProcessCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Sub IndexProcessAsync()
        Me.IndexProcessAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same flow as startProcessAsync, with the index delegates and IndexProcessCompleted.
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

Namespace IndexSolr
''' <summary>
''' Event arguments for getProcessStatusCompleted. They add a typed Boolean Result on top of the
''' error, cancellation and state of the base class.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class getProcessStatusCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the array built by OnEndgetProcessStatus. Only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference as given. It may be Nothing when the call failed.
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws first if the call failed or was cancelled: a TargetInvocationException
            ' wrapping the error, or an InvalidOperationException for cancellation. Because of
            ' this, results is indexed only after a successful call.
            Me.RaiseExceptionIfNecessary
            ' Unboxes the first array element to a Boolean, as described above.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

''' <summary>
''' Has the same shape as getProcessStatusCompletedEventArgs: a Boolean Result read from element 0
''' of a results array.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class SpecificUpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Keeps the results array until Result is read.
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            ' Reports the error or cancellation before results is touched, as in
            ' getProcessStatusCompletedEventArgs.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

End Namespace
