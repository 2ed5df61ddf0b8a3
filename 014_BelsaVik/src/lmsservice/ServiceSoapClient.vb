' Wraps the ServiceSoap SOAP contract in a WCF ClientBase proxy that offers each of eight remote
' operations in three forms: a blocking call, a Begin/End pair built on IAsyncResult, and an
' event-based ...Async method. For every operation, the overloads that take plain parameters build
' a new request object with a new body, fill it from the arguments and send it through this
' instance's own ServiceSoap implementation, which forwards to the channel. They then unpack the
' response body into a return value and any ByRef outputs. Each ...Async method hands
' ClientBase.InvokeAsync three delegates for that operation: a Begin adapter that unpacks an
' Object array of arguments, an End adapter that repacks the results into an Object array, and a
' completion handler that raises the matching ...Completed event. Those delegates live in private
' fields, are created on first use and are reused by later calls on the same instance.
Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.ServiceModel.Channels


Namespace lmsservice
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap)
        Implements lmsservice.ServiceSoap
        
        ''' <summary>
        ''' Begin adapter for logOn, handed to InvokeAsync; it stays Nothing until the first
        ''' logOnAsync call assigns it and is then reused for every later call on this instance.
        ''' </summary>
        Private onBeginlogOnDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End adapter for logOn; turns the IAsyncResult back into an Object array holding the
        ''' LibrarianInfo result.
        ''' </summary>
        Private onEndlogOnDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for logOn, posted by InvokeAsync once the End adapter has run or the
        ''' call has failed; it raises logOnCompleted.
        ''' </summary>
        Private onlogOnCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin, End and completion delegates for logOff, with the same lazy set-up as the logOn
        ''' trio: assigned on the first logOffAsync call and kept for the life of the instance.
        ''' </summary>
        Private onBeginlogOffDelegate As BeginOperationDelegate
        
        Private onEndlogOffDelegate As EndOperationDelegate
        
        Private onlogOffCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate trio for downloadMarc; nothing else in the class writes these fields, so they
        ''' stay Nothing until downloadMarcAsync runs.
        ''' </summary>
        Private onBegindownloadMarcDelegate As BeginOperationDelegate
        
        Private onEnddownloadMarcDelegate As EndOperationDelegate
        
        Private ondownloadMarcCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate trio for downloadMarcByLocal, filled in by downloadMarcByLocalAsync the first
        ''' time it is called.
        ''' </summary>
        Private onBegindownloadMarcByLocalDelegate As BeginOperationDelegate
        
        Private onEnddownloadMarcByLocalDelegate As EndOperationDelegate
        
        Private ondownloadMarcByLocalCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate trio for saveMarc; its End adapter has to carry three output values besides the
        ''' Boolean result, so it returns a four-entry array.
        ''' </summary>
        Private onBeginsaveMarcDelegate As BeginOperationDelegate
        
        Private onEndsaveMarcDelegate As EndOperationDelegate
        
        Private onsaveMarcCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate trio for delMarc; the End adapter returns the err output together with the
        ''' Boolean result.
        ''' </summary>
        Private onBegindelMarcDelegate As BeginOperationDelegate
        
        Private onEnddelMarcDelegate As EndOperationDelegate
        
        Private ondelMarcCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate trio for getUCBib; the End adapter returns totalRecord together with the
        ''' BibData array.
        ''' </summary>
        Private onBegingetUCBibDelegate As BeginOperationDelegate
        
        Private onEndgetUCBibDelegate As EndOperationDelegate
        
        Private ongetUCBibCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate trio for getSearchType, the one operation that sends no arguments at all.
        ''' </summary>
        Private onBegingetSearchTypeDelegate As BeginOperationDelegate
        
        Private onEndgetSearchTypeDelegate As EndOperationDelegate
        
        Private ongetSearchTypeCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Leaves the choice of binding and address to ClientBase, which reads the client endpoint
        ''' configured for the ServiceSoap contract from the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named client endpoint from configuration; both its binding and its address come
        ''' from that entry.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding from the named configuration entry but overrides its address with this
        ''' string, which ClientBase parses as an endpoint URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the previous constructor, but the overriding address is already an
        ''' EndpointAddress, so it can carry identity or headers as well as the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration at all: the caller supplies both binding and address in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Raised from OnlogOnCompleted once a logOnAsync call finishes; the args wrap
        ''' InvokeAsync's Results array, Error, Cancelled flag and the userState that was passed in.
        ''' VB also generates a hidden logOnCompletedEvent field, which the completion handlers test
        ''' for Nothing.
        ''' </summary>
        Public Event logOnCompleted As System.EventHandler(Of logOnCompletedEventArgs)
        
        Public Event logOffCompleted As System.EventHandler(Of logOffCompletedEventArgs)
        
        Public Event downloadMarcCompleted As System.EventHandler(Of downloadMarcCompletedEventArgs)
        
        Public Event downloadMarcByLocalCompleted As System.EventHandler(Of downloadMarcByLocalCompletedEventArgs)
        
        Public Event saveMarcCompleted As System.EventHandler(Of saveMarcCompletedEventArgs)
        
        Public Event delMarcCompleted As System.EventHandler(Of delMarcCompletedEventArgs)
        
        Public Event getUCBibCompleted As System.EventHandler(Of getUCBibCompletedEventArgs)
        
        Public Event getSearchTypeCompleted As System.EventHandler(Of getSearchTypeCompletedEventArgs)
        
        ''' <summary>
        ''' Implements the interface member directly. It sends an already built request through the
        ''' channel, which ClientBase creates when the Channel property is first read. The
        ''' parameter-based overload below reaches it through a cast to ServiceSoap.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function logOn(ByVal request As lmsservice.logOnRequest) As lmsservice.logOnResponse Implements lmsservice.ServiceSoap.logOn
            Return MyBase.Channel.logOn(request)
        End Function
        
        ''' <summary>
        ''' Blocking logOn: user and pwd travel in the request body, and only logOnResult is taken
        ''' from the response. Any fault or communication failure from the channel propagates to the
        ''' caller as an exception.
        ''' </summary>
        Public Function logOn(ByVal user As String, ByVal pwd As String) As lmsservice.LibrarianInfo
            Dim inValue As lmsservice.logOnRequest = New lmsservice.logOnRequest()
            inValue.Body = New lmsservice.logOnRequestBody()
            inValue.Body.user = user
            inValue.Body.pwd = pwd
            ' Calling through the interface reaches the member marked Implements ServiceSoap.logOn
            ' whatever its name, which is why every wrapper in this class casts Me instead of
            ' calling a method by name.
            Dim retVal As lmsservice.logOnResponse = CType(Me,lmsservice.ServiceSoap).logOn(inValue)
            Return retVal.Body.logOnResult
        End Function
        
        ''' <summary>
        ''' Starts the logOn request on the channel and returns at once; the IAsyncResult must later
        ''' be passed to EndlogOn, and callback, if given, is invoked when the reply is ready.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginlogOn(ByVal request As lmsservice.logOnRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BeginlogOn
            Return MyBase.Channel.BeginlogOn(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the same request as the blocking logOn, but starts it without waiting; pair the
        ''' returned IAsyncResult with the public EndlogOn overload to get the LibrarianInfo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginlogOn(ByVal user As String, ByVal pwd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.logOnRequest = New lmsservice.logOnRequest()
            inValue.Body = New lmsservice.logOnRequestBody()
            inValue.Body.user = user
            inValue.Body.pwd = pwd
            Return CType(Me,lmsservice.ServiceSoap).BeginlogOn(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Interface implementation of EndlogOn under a prefixed name, leaving the plain name free
        ''' for the overload that returns LibrarianInfo; it blocks until the reply arrives if the
        ''' call is still running.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_EndlogOn(ByVal result As System.IAsyncResult) As lmsservice.logOnResponse Implements lmsservice.ServiceSoap.EndlogOn
            Return MyBase.Channel.EndlogOn(result)
        End Function
        
        ''' <summary>
        ''' Completes a call started by either BeginlogOn overload and returns just the result from
        ''' the body; errors from the remote call surface here, not in BeginlogOn.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndlogOn(ByVal result As System.IAsyncResult) As lmsservice.LibrarianInfo
            Dim retVal As lmsservice.logOnResponse = CType(Me,lmsservice.ServiceSoap).EndlogOn(result)
            Return retVal.Body.logOnResult
        End Function
        
        ''' <summary>
        ''' InvokeAsync calls this with the array built in logOnAsync, so index 0 must be user and
        ''' index 1 pwd; swapping the order there would swap the credentials sent.
        ''' </summary>
        Private Function OnBeginlogOn(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim user As String = CType(inValues(0),String)
            Dim pwd As String = CType(inValues(1),String)
            Return Me.BeginlogOn(user, pwd, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the single result in a one-element array; whatever reads the completed event's
        ''' Results finds the LibrarianInfo at index 0.
        ''' </summary>
        Private Function OnEndlogOn(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As lmsservice.LibrarianInfo = Me.EndlogOn(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the synchronization context captured when logOnAsync was called, since
        ''' InvokeAsync posts this callback through an AsyncOperation. If nothing has subscribed to
        ''' logOnCompleted, the outcome, including any error, is dropped.
        ''' </summary>
        Private Sub OnlogOnCompleted(ByVal state As Object)
            If (Not (Me.logOnCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes its own completed-args object as the state; it already holds
                ' the Object array from OnEndlogOn, or Nothing with Error set if the Begin or End
                ' step threw.
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent logOnCompleted(Me, New lmsservice.logOnCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based logOn with no user state; the outcome arrives only through logOnCompleted.
        ''' </summary>
        Public Overloads Sub logOnAsync(ByVal user As String, ByVal pwd As String)
            Me.logOnAsync(user, pwd, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based logOn that tags the call with userState so a handler can tell overlapping
        ''' calls apart. The three delegates are created only when still Nothing, so repeated calls
        ''' reuse the same instances.
        ''' </summary>
        Public Overloads Sub logOnAsync(ByVal user As String, ByVal pwd As String, ByVal userState As Object)
            If (Me.onBeginlogOnDelegate Is Nothing) Then
                Me.onBeginlogOnDelegate = AddressOf Me.OnBeginlogOn
            End If
            If (Me.onEndlogOnDelegate Is Nothing) Then
                Me.onEndlogOnDelegate = AddressOf Me.OnEndlogOn
            End If
            If (Me.onlogOnCompletedDelegate Is Nothing) Then
                Me.onlogOnCompletedDelegate = AddressOf Me.OnlogOnCompleted
            End If
            ' Packs the arguments into an Object array in the order OnBeginlogOn reads them, then
            ' lets ClientBase run begin, end and completion on its own threads.
            MyBase.InvokeAsync(Me.onBeginlogOnDelegate, New Object() {user, pwd}, Me.onEndlogOnDelegate, Me.onlogOnCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Interface implementation of logOff under a prefixed name; it forwards the request object
        ''' unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_logOff(ByVal request As lmsservice.logOffRequest) As lmsservice.logOffResponse Implements lmsservice.ServiceSoap.logOff
            Return MyBase.Channel.logOff(request)
        End Function
        
        ''' <summary>
        ''' Blocking logOff: sends only the sessionid and returns the Boolean logOffResult from the
        ''' response body.
        ''' </summary>
        Public Function logOff(ByVal sessionid As String) As Boolean
            Dim inValue As lmsservice.logOffRequest = New lmsservice.logOffRequest()
            inValue.Body = New lmsservice.logOffRequestBody()
            inValue.Body.sessionid = sessionid
            Dim retVal As lmsservice.logOffResponse = CType(Me,lmsservice.ServiceSoap).logOff(inValue)
            Return retVal.Body.logOffResult
        End Function
        
        ''' <summary>
        ''' Starts logOff on the channel; reached through the ServiceSoap cast in the public
        ''' BeginlogOff below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_BeginlogOff(ByVal request As lmsservice.logOffRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BeginlogOff
            Return MyBase.Channel.BeginlogOff(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking logOff taking the session id; finish it with EndlogOff on the returned
        ''' IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginlogOff(ByVal sessionid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.logOffRequest = New lmsservice.logOffRequest()
            inValue.Body = New lmsservice.logOffRequestBody()
            inValue.Body.sessionid = sessionid
            Return CType(Me,lmsservice.ServiceSoap).BeginlogOff(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Interface implementation of EndlogOff; it must receive the IAsyncResult returned by
        ''' BeginlogOff on this client.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_EndlogOff(ByVal result As System.IAsyncResult) As lmsservice.logOffResponse Implements lmsservice.ServiceSoap.EndlogOff
            Return MyBase.Channel.EndlogOff(result)
        End Function
        
        ''' <summary>
        ''' Completes a BeginlogOff call and returns the Boolean from the body; a remote failure is
        ''' thrown here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndlogOff(ByVal result As System.IAsyncResult) As Boolean
            Dim retVal As lmsservice.logOffResponse = CType(Me,lmsservice.ServiceSoap).EndlogOff(result)
            Return retVal.Body.logOffResult
        End Function
        
        ''' <summary>
        ''' Reads the session id from index 0 of the array built in logOffAsync.
        ''' </summary>
        Private Function OnBeginlogOff(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim sessionid As String = CType(inValues(0),String)
            Return Me.BeginlogOff(sessionid, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Boxes the Boolean into a one-element array, so a handler of logOffCompleted finds the
        ''' result at index 0 of Results.
        ''' </summary>
        Private Function OnEndlogOff(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = Me.EndlogOff(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises logOffCompleted on the caller's synchronization context; with no subscriber the
        ''' result is discarded.
        ''' </summary>
        Private Sub OnlogOffCompleted(ByVal state As Object)
            If (Not (Me.logOffCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent logOffCompleted(Me, New lmsservice.logOffCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based logOff without user state.
        ''' </summary>
        Public Overloads Sub logOffAsync(ByVal sessionid As String)
            Me.logOffAsync(sessionid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based logOff; the delegates are cached in their fields on the first call and
        ''' reused afterwards.
        ''' </summary>
        Public Overloads Sub logOffAsync(ByVal sessionid As String, ByVal userState As Object)
            If (Me.onBeginlogOffDelegate Is Nothing) Then
                Me.onBeginlogOffDelegate = AddressOf Me.OnBeginlogOff
            End If
            If (Me.onEndlogOffDelegate Is Nothing) Then
                Me.onEndlogOffDelegate = AddressOf Me.OnEndlogOff
            End If
            If (Me.onlogOffCompletedDelegate Is Nothing) Then
                Me.onlogOffCompletedDelegate = AddressOf Me.OnlogOffCompleted
            End If
            ' The argument array has one entry, the session id, matching what OnBeginlogOff reads.
            MyBase.InvokeAsync(Me.onBeginlogOffDelegate, New Object() {sessionid}, Me.onEndlogOffDelegate, Me.onlogOffCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Interface implementation of downloadMarc under a prefixed name; it passes the request
        ''' straight to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_downloadMarc(ByVal request As lmsservice.downloadMarcRequest) As lmsservice.downloadMarcResponse Implements lmsservice.ServiceSoap.downloadMarc
            Return MyBase.Channel.downloadMarc(request)
        End Function
        
        ''' <summary>
        ''' Blocking download keyed by ucbibid. It returns whatever byte array the response body
        ''' holds, with no conversion or check here, so Nothing or an empty array reach the caller
        ''' as they are.
        ''' </summary>
        Public Function downloadMarc(ByVal ucbibid As String) As Byte()
            Dim inValue As lmsservice.downloadMarcRequest = New lmsservice.downloadMarcRequest()
            inValue.Body = New lmsservice.downloadMarcRequestBody()
            inValue.Body.ucbibid = ucbibid
            Dim retVal As lmsservice.downloadMarcResponse = CType(Me,lmsservice.ServiceSoap).downloadMarc(inValue)
            Return retVal.Body.downloadMarcResult
        End Function
        
        ''' <summary>
        ''' Starts downloadMarc on the channel; used by the public BegindownloadMarc through the
        ''' interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_BegindownloadMarc(ByVal request As lmsservice.downloadMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BegindownloadMarc
            Return MyBase.Channel.BegindownloadMarc(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking download by ucbibid; complete it with EnddownloadMarc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegindownloadMarc(ByVal ucbibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.downloadMarcRequest = New lmsservice.downloadMarcRequest()
            inValue.Body = New lmsservice.downloadMarcRequestBody()
            inValue.Body.ucbibid = ucbibid
            Return CType(Me,lmsservice.ServiceSoap).BegindownloadMarc(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Interface implementation of EnddownloadMarc; a fault from the service is thrown when
        ''' this is called.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_EnddownloadMarc(ByVal result As System.IAsyncResult) As lmsservice.downloadMarcResponse Implements lmsservice.ServiceSoap.EnddownloadMarc
            Return MyBase.Channel.EnddownloadMarc(result)
        End Function
        
        ''' <summary>
        ''' Returns the byte array from a finished BegindownloadMarc call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EnddownloadMarc(ByVal result As System.IAsyncResult) As Byte()
            Dim retVal As lmsservice.downloadMarcResponse = CType(Me,lmsservice.ServiceSoap).EnddownloadMarc(result)
            Return retVal.Body.downloadMarcResult
        End Function
        
        ''' <summary>
        ''' Index 0 of the array from downloadMarcAsync is the ucbibid string.
        ''' </summary>
        Private Function OnBegindownloadMarc(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim ucbibid As String = CType(inValues(0),String)
            Return Me.BegindownloadMarc(ucbibid, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Places the byte array at index 0 of the Results that downloadMarcCompleted will carry.
        ''' </summary>
        Private Function OnEnddownloadMarc(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Byte() = Me.EnddownloadMarc(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises downloadMarcCompleted when a handler is attached; otherwise the downloaded bytes
        ''' go unused.
        ''' </summary>
        Private Sub OndownloadMarcCompleted(ByVal state As Object)
            If (Not (Me.downloadMarcCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent downloadMarcCompleted(Me, New lmsservice.downloadMarcCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based download with no user state.
        ''' </summary>
        Public Overloads Sub downloadMarcAsync(ByVal ucbibid As String)
            Me.downloadMarcAsync(ucbibid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based download; userState is handed back unchanged in the event args so concurrent
        ''' downloads can be matched to their requests.
        ''' </summary>
        Public Overloads Sub downloadMarcAsync(ByVal ucbibid As String, ByVal userState As Object)
            If (Me.onBegindownloadMarcDelegate Is Nothing) Then
                Me.onBegindownloadMarcDelegate = AddressOf Me.OnBegindownloadMarc
            End If
            If (Me.onEnddownloadMarcDelegate Is Nothing) Then
                Me.onEnddownloadMarcDelegate = AddressOf Me.OnEnddownloadMarc
            End If
            If (Me.ondownloadMarcCompletedDelegate Is Nothing) Then
                Me.ondownloadMarcCompletedDelegate = AddressOf Me.OndownloadMarcCompleted
            End If
            ' One argument, ucbibid, in the array that OnBegindownloadMarc unpacks.
            MyBase.InvokeAsync(Me.onBegindownloadMarcDelegate, New Object() {ucbibid}, Me.onEnddownloadMarcDelegate, Me.ondownloadMarcCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Public interface implementation taking a prepared request; the overload with string
        ''' parameters below shares its name and is chosen by argument types.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function downloadMarcByLocal(ByVal request As lmsservice.downloadMarcByLocalRequest) As lmsservice.downloadMarcByLocalResponse Implements lmsservice.ServiceSoap.downloadMarcByLocal
            Return MyBase.Channel.downloadMarcByLocal(request)
        End Function
        
        ''' <summary>
        ''' Blocking download of a record identified by localbibid within locationid; both go into
        ''' the request body and the byte result is returned as received.
        ''' </summary>
        Public Function downloadMarcByLocal(ByVal localbibid As String, ByVal locationid As String) As Byte()
            Dim inValue As lmsservice.downloadMarcByLocalRequest = New lmsservice.downloadMarcByLocalRequest()
            inValue.Body = New lmsservice.downloadMarcByLocalRequestBody()
            inValue.Body.localbibid = localbibid
            inValue.Body.locationid = locationid
            Dim retVal As lmsservice.downloadMarcByLocalResponse = CType(Me,lmsservice.ServiceSoap).downloadMarcByLocal(inValue)
            Return retVal.Body.downloadMarcByLocalResult
        End Function
        
        ''' <summary>
        ''' Public interface implementation that starts downloadMarcByLocal on the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegindownloadMarcByLocal(ByVal request As lmsservice.downloadMarcByLocalRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BegindownloadMarcByLocal
            Return MyBase.Channel.BegindownloadMarcByLocal(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of the two-string download; finish it with the Byte() overload of
        ''' EnddownloadMarcByLocal.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegindownloadMarcByLocal(ByVal localbibid As String, ByVal locationid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.downloadMarcByLocalRequest = New lmsservice.downloadMarcByLocalRequest()
            inValue.Body = New lmsservice.downloadMarcByLocalRequestBody()
            inValue.Body.localbibid = localbibid
            inValue.Body.locationid = locationid
            Return CType(Me,lmsservice.ServiceSoap).BegindownloadMarcByLocal(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Interface implementation of EnddownloadMarcByLocal under a prefixed name, so the plain
        ''' name can return Byte() instead of the response object.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_EnddownloadMarcByLocal(ByVal result As System.IAsyncResult) As lmsservice.downloadMarcByLocalResponse Implements lmsservice.ServiceSoap.EnddownloadMarcByLocal
            Return MyBase.Channel.EnddownloadMarcByLocal(result)
        End Function
        
        ''' <summary>
        ''' Returns the bytes from a finished BegindownloadMarcByLocal call; remote errors are
        ''' thrown here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EnddownloadMarcByLocal(ByVal result As System.IAsyncResult) As Byte()
            Dim retVal As lmsservice.downloadMarcByLocalResponse = CType(Me,lmsservice.ServiceSoap).EnddownloadMarcByLocal(result)
            Return retVal.Body.downloadMarcByLocalResult
        End Function
        
        ''' <summary>
        ''' Expects localbibid at index 0 and locationid at index 1, the order used in
        ''' downloadMarcByLocalAsync.
        ''' </summary>
        Private Function OnBegindownloadMarcByLocal(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim localbibid As String = CType(inValues(0),String)
            Dim locationid As String = CType(inValues(1),String)
            Return Me.BegindownloadMarcByLocal(localbibid, locationid, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' One-element result array: the downloaded bytes at index 0.
        ''' </summary>
        Private Function OnEnddownloadMarcByLocal(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Byte() = Me.EnddownloadMarcByLocal(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises downloadMarcByLocalCompleted on the captured context, or drops the outcome if no
        ''' handler is attached.
        ''' </summary>
        Private Sub OndownloadMarcByLocalCompleted(ByVal state As Object)
            If (Not (Me.downloadMarcByLocalCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent downloadMarcByLocalCompleted(Me, New lmsservice.downloadMarcByLocalCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based download by local id, with no user state.
        ''' </summary>
        Public Overloads Sub downloadMarcByLocalAsync(ByVal localbibid As String, ByVal locationid As String)
            Me.downloadMarcByLocalAsync(localbibid, locationid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based download by local id; the delegates are set up once per instance.
        ''' </summary>
        Public Overloads Sub downloadMarcByLocalAsync(ByVal localbibid As String, ByVal locationid As String, ByVal userState As Object)
            If (Me.onBegindownloadMarcByLocalDelegate Is Nothing) Then
                Me.onBegindownloadMarcByLocalDelegate = AddressOf Me.OnBegindownloadMarcByLocal
            End If
            If (Me.onEnddownloadMarcByLocalDelegate Is Nothing) Then
                Me.onEnddownloadMarcByLocalDelegate = AddressOf Me.OnEnddownloadMarcByLocal
            End If
            If (Me.ondownloadMarcByLocalCompletedDelegate Is Nothing) Then
                Me.ondownloadMarcByLocalCompletedDelegate = AddressOf Me.OndownloadMarcByLocalCompleted
            End If
            ' The two ids are packed in the same order OnBegindownloadMarcByLocal reads them back.
            MyBase.InvokeAsync(Me.onBegindownloadMarcByLocalDelegate, New Object() {localbibid, locationid}, Me.onEnddownloadMarcByLocalDelegate, Me.ondownloadMarcByLocalCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Public interface implementation for saveMarc; it sends a prepared request object to the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function saveMarc(ByVal request As lmsservice.saveMarcRequest) As lmsservice.saveMarcResponse Implements lmsservice.ServiceSoap.saveMarc
            Return MyBase.Channel.saveMarc(request)
        End Function
        
        ''' <summary>
        ''' Blocking save. recType, err and repeat are ByRef: their current values go out in the
        ''' request, then each is overwritten with the value the response carries, and the Boolean
        ''' saveMarcResult is returned. For example, a caller passing err as an empty string gets
        ''' back whatever err text the reply holds.
        ''' </summary>
        Public Function saveMarc(ByVal sessionid As String, ByVal locationid As String, ByVal marcRecord() As Byte, ByRef recType As lmsservice.RecordType, ByRef err As String, ByRef repeat As String) As Boolean
            Dim inValue As lmsservice.saveMarcRequest = New lmsservice.saveMarcRequest()
            inValue.Body = New lmsservice.saveMarcRequestBody()
            inValue.Body.sessionid = sessionid
            inValue.Body.locationid = locationid
            inValue.Body.marcRecord = marcRecord
            ' The incoming recType, err and repeat are sent as well, so the caller's values reach
            ' the service before the response replaces them.
            inValue.Body.recType = recType
            inValue.Body.err = err
            inValue.Body.repeat = repeat
            ' The outputs are assigned only after this call returns; if it throws, the caller's
            ' ByRef variables keep the values they had.
            Dim retVal As lmsservice.saveMarcResponse = CType(Me,lmsservice.ServiceSoap).saveMarc(inValue)
            recType = retVal.Body.recType
            err = retVal.Body.err
            repeat = retVal.Body.repeat
            ' The Boolean result comes from the same response body as the three outputs above.
            Return retVal.Body.saveMarcResult
        End Function
        
        ''' <summary>
        ''' Public interface implementation that starts saveMarc on the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginsaveMarc(ByVal request As lmsservice.saveMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BeginsaveMarc
            Return MyBase.Channel.BeginsaveMarc(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking save. Unlike the blocking form, recType, err and repeat are ByVal here, so
        ''' they are only sent; the values the service returns come back through EndsaveMarc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginsaveMarc(ByVal sessionid As String, ByVal locationid As String, ByVal marcRecord() As Byte, ByVal recType As lmsservice.RecordType, ByVal err As String, ByVal repeat As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.saveMarcRequest = New lmsservice.saveMarcRequest()
            inValue.Body = New lmsservice.saveMarcRequestBody()
            inValue.Body.sessionid = sessionid
            inValue.Body.locationid = locationid
            inValue.Body.marcRecord = marcRecord
            inValue.Body.recType = recType
            inValue.Body.err = err
            inValue.Body.repeat = repeat
            Return CType(Me,lmsservice.ServiceSoap).BeginsaveMarc(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Public interface implementation returning the raw saveMarcResponse; the overload below
        ''' unpacks it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndsaveMarc(ByVal result As System.IAsyncResult) As lmsservice.saveMarcResponse Implements lmsservice.ServiceSoap.EndsaveMarc
            Return MyBase.Channel.EndsaveMarc(result)
        End Function
        
        ''' <summary>
        ''' Completes a BeginsaveMarc call, writes the returned recType, err and repeat into the
        ''' caller's variables and returns saveMarcResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndsaveMarc(ByVal result As System.IAsyncResult, ByRef recType As lmsservice.RecordType, ByRef err As String, ByRef repeat As String) As Boolean
            Dim retVal As lmsservice.saveMarcResponse = CType(Me,lmsservice.ServiceSoap).EndsaveMarc(result)
            recType = retVal.Body.recType
            err = retVal.Body.err
            repeat = retVal.Body.repeat
            Return retVal.Body.saveMarcResult
        End Function
        
        ''' <summary>
        ''' Unpacks the six entries that saveMarcAsync packed: sessionid, locationid, marcRecord,
        ''' recType, err, repeat at indices 0 to 5.
        ''' </summary>
        Private Function OnBeginsaveMarc(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim sessionid As String = CType(inValues(0),String)
            Dim locationid As String = CType(inValues(1),String)
            Dim marcRecord() As Byte = CType(inValues(2),Byte())
            ' The boxed RecordType value is converted back to the enum type; the entry must hold a
            ' RecordType or a value convertible to it.
            Dim recType As lmsservice.RecordType = CType(inValues(3),lmsservice.RecordType)
            Dim err As String = CType(inValues(4),String)
            Dim repeat As String = CType(inValues(5),String)
            Return Me.BeginsaveMarc(sessionid, locationid, marcRecord, recType, err, repeat, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Gathers the three outputs and the Boolean result into one array for the completed event.
        ''' </summary>
        Private Function OnEndsaveMarc(ByVal result As System.IAsyncResult) As Object()
            ' The locals start at their type's default value from
            ' GetDefaultValueForInitialization, then EndsaveMarc overwrites all three through its
            ' ByRef parameters.
            Dim recType As lmsservice.RecordType = Me.GetDefaultValueForInitialization(Of lmsservice.RecordType)
            Dim err As String = Me.GetDefaultValueForInitialization(Of String)
            Dim repeat As String = Me.GetDefaultValueForInitialization(Of String)
            Dim retVal As Boolean = Me.EndsaveMarc(result, recType, err, repeat)
            ' Order in Results: index 0 recType, 1 err, 2 repeat, 3 the Boolean result; whatever
            ' reads saveMarcCompleted's Results relies on these positions.
            Return New Object() {recType, err, repeat, retVal}
        End Function
        
        ''' <summary>
        ''' Raises saveMarcCompleted with the four-entry Results array, or with Error set and no
        ''' results if the save failed.
        ''' </summary>
        Private Sub OnsaveMarcCompleted(ByVal state As Object)
            If (Not (Me.saveMarcCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent saveMarcCompleted(Me, New lmsservice.saveMarcCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based save with no user state; the returned outputs are available only in the
        ''' event args.
        ''' </summary>
        Public Overloads Sub saveMarcAsync(ByVal sessionid As String, ByVal locationid As String, ByVal marcRecord() As Byte, ByVal recType As lmsservice.RecordType, ByVal err As String, ByVal repeat As String)
            Me.saveMarcAsync(sessionid, locationid, marcRecord, recType, err, repeat, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based save; the six inputs plus userState go to InvokeAsync, and the delegates are
        ''' created once per instance.
        ''' </summary>
        Public Overloads Sub saveMarcAsync(ByVal sessionid As String, ByVal locationid As String, ByVal marcRecord() As Byte, ByVal recType As lmsservice.RecordType, ByVal err As String, ByVal repeat As String, ByVal userState As Object)
            If (Me.onBeginsaveMarcDelegate Is Nothing) Then
                Me.onBeginsaveMarcDelegate = AddressOf Me.OnBeginsaveMarc
            End If
            If (Me.onEndsaveMarcDelegate Is Nothing) Then
                Me.onEndsaveMarcDelegate = AddressOf Me.OnEndsaveMarc
            End If
            If (Me.onsaveMarcCompletedDelegate Is Nothing) Then
                Me.onsaveMarcCompletedDelegate = AddressOf Me.OnsaveMarcCompleted
            End If
            ' The array order here must match the indices read in OnBeginsaveMarc; moving an entry
            ' would feed the wrong value, or fail the conversion, at that index.
            MyBase.InvokeAsync(Me.onBeginsaveMarcDelegate, New Object() {sessionid, locationid, marcRecord, recType, err, repeat}, Me.onEndsaveMarcDelegate, Me.onsaveMarcCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Public interface implementation for delMarc on a prepared request.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function delMarc(ByVal request As lmsservice.delMarcRequest) As lmsservice.delMarcResponse Implements lmsservice.ServiceSoap.delMarc
            Return MyBase.Channel.delMarc(request)
        End Function
        
        ''' <summary>
        ''' Blocking delete of localbibid at locationid within the given session. err is ByRef: it
        ''' is sent with the request and then replaced with the err the response returns; the
        ''' Boolean delMarcResult is returned.
        ''' </summary>
        Public Function delMarc(ByVal sessionid As String, ByVal locationid As String, ByVal localbibid As String, ByRef err As String) As Boolean
            Dim inValue As lmsservice.delMarcRequest = New lmsservice.delMarcRequest()
            inValue.Body = New lmsservice.delMarcRequestBody()
            inValue.Body.sessionid = sessionid
            inValue.Body.locationid = locationid
            inValue.Body.localbibid = localbibid
            ' The caller's err value goes out with the request, just like the other inputs.
            inValue.Body.err = err
            Dim retVal As lmsservice.delMarcResponse = CType(Me,lmsservice.ServiceSoap).delMarc(inValue)
            ' Only err is copied back; the other parameters are inputs only.
            err = retVal.Body.err
            Return retVal.Body.delMarcResult
        End Function
        
        ''' <summary>
        ''' Public interface implementation that starts delMarc on the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegindelMarc(ByVal request As lmsservice.delMarcRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BegindelMarc
            Return MyBase.Channel.BegindelMarc(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking delete; err is ByVal here, so the returned error text comes only from
        ''' EnddelMarc.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegindelMarc(ByVal sessionid As String, ByVal locationid As String, ByVal localbibid As String, ByVal err As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.delMarcRequest = New lmsservice.delMarcRequest()
            inValue.Body = New lmsservice.delMarcRequestBody()
            inValue.Body.sessionid = sessionid
            inValue.Body.locationid = locationid
            inValue.Body.localbibid = localbibid
            inValue.Body.err = err
            Return CType(Me,lmsservice.ServiceSoap).BegindelMarc(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Public interface implementation returning the raw delMarcResponse.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EnddelMarc(ByVal result As System.IAsyncResult) As lmsservice.delMarcResponse Implements lmsservice.ServiceSoap.EnddelMarc
            Return MyBase.Channel.EnddelMarc(result)
        End Function
        
        ''' <summary>
        ''' Completes a BegindelMarc call, puts the response's err into the caller's variable and
        ''' returns delMarcResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EnddelMarc(ByVal result As System.IAsyncResult, ByRef err As String) As Boolean
            Dim retVal As lmsservice.delMarcResponse = CType(Me,lmsservice.ServiceSoap).EnddelMarc(result)
            err = retVal.Body.err
            Return retVal.Body.delMarcResult
        End Function
        
        ''' <summary>
        ''' Indices 0 to 3 hold sessionid, locationid, localbibid and err, as packed in
        ''' delMarcAsync.
        ''' </summary>
        Private Function OnBegindelMarc(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim sessionid As String = CType(inValues(0),String)
            Dim locationid As String = CType(inValues(1),String)
            Dim localbibid As String = CType(inValues(2),String)
            Dim err As String = CType(inValues(3),String)
            Return Me.BegindelMarc(sessionid, locationid, localbibid, err, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array that delMarcCompleted carries.
        ''' </summary>
        Private Function OnEnddelMarc(ByVal result As System.IAsyncResult) As Object()
            ' Starts from the default String, which EnddelMarc then replaces with the response
            ' value.
            Dim err As String = Me.GetDefaultValueForInitialization(Of String)
            Dim retVal As Boolean = Me.EnddelMarc(result, err)
            ' Order in Results: index 0 err, index 1 the Boolean result.
            Return New Object() {err, retVal}
        End Function
        
        ''' <summary>
        ''' Raises delMarcCompleted on the captured context if any handler is attached.
        ''' </summary>
        Private Sub OndelMarcCompleted(ByVal state As Object)
            If (Not (Me.delMarcCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent delMarcCompleted(Me, New lmsservice.delMarcCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based delete with no user state.
        ''' </summary>
        Public Overloads Sub delMarcAsync(ByVal sessionid As String, ByVal locationid As String, ByVal localbibid As String, ByVal err As String)
            Me.delMarcAsync(sessionid, locationid, localbibid, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based delete; the delegates are built on the first call and reused after that.
        ''' </summary>
        Public Overloads Sub delMarcAsync(ByVal sessionid As String, ByVal locationid As String, ByVal localbibid As String, ByVal err As String, ByVal userState As Object)
            If (Me.onBegindelMarcDelegate Is Nothing) Then
                Me.onBegindelMarcDelegate = AddressOf Me.OnBegindelMarc
            End If
            If (Me.onEnddelMarcDelegate Is Nothing) Then
                Me.onEnddelMarcDelegate = AddressOf Me.OnEnddelMarc
            End If
            If (Me.ondelMarcCompletedDelegate Is Nothing) Then
                Me.ondelMarcCompletedDelegate = AddressOf Me.OndelMarcCompleted
            End If
            ' The four inputs go in the order OnBegindelMarc unpacks them.
            MyBase.InvokeAsync(Me.onBegindelMarcDelegate, New Object() {sessionid, locationid, localbibid, err}, Me.onEnddelMarcDelegate, Me.ondelMarcCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Public interface implementation for getUCBib on a prepared request.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getUCBib(ByVal request As lmsservice.getUCBibRequest) As lmsservice.getUCBibResponse Implements lmsservice.ServiceSoap.getUCBib
            Return MyBase.Channel.getUCBib(request)
        End Function
        
        ''' <summary>
        ''' Blocking search that returns one page of BibData. searchtype, keyword, locationPrefix,
        ''' rectype, pageno and perpage go into the request, and totalRecord is ByRef: the caller's
        ''' value is sent, then replaced by the response's totalRecord. For example, calling with
        ''' pageno 2, perpage 20 and totalRecord 0 sends those numbers and leaves totalRecord
        ''' holding whatever count the service reports.
        ''' </summary>
        Public Function getUCBib(ByVal searchtype As lmsservice.SearchType, ByVal keyword As String, ByVal locationPrefix As String, ByVal rectype As lmsservice.RecordType, ByVal pageno As Integer, ByVal perpage As Integer, ByRef totalRecord As Integer) As lmsservice.BibData()
            Dim inValue As lmsservice.getUCBibRequest = New lmsservice.getUCBibRequest()
            inValue.Body = New lmsservice.getUCBibRequestBody()
            inValue.Body.searchtype = searchtype
            inValue.Body.keyword = keyword
            inValue.Body.locationPrefix = locationPrefix
            inValue.Body.rectype = rectype
            inValue.Body.pageno = pageno
            inValue.Body.perpage = perpage
            ' totalRecord is part of the request body too, so the caller's value is sent even
            ' though it serves as an output.
            inValue.Body.totalRecord = totalRecord
            Dim retVal As lmsservice.getUCBibResponse = CType(Me,lmsservice.ServiceSoap).getUCBib(inValue)
            ' totalRecord is set before the page is returned; if the call throws, the caller's
            ' variable is left as it was.
            totalRecord = retVal.Body.totalRecord
            Return retVal.Body.getUCBibResult
        End Function
        
        ''' <summary>
        ''' Public interface implementation that starts getUCBib on the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetUCBib(ByVal request As lmsservice.getUCBibRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BegingetUCBib
            Return MyBase.Channel.BegingetUCBib(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking search. totalRecord is ByVal here and only sent; the count the service
        ''' reports comes back through the ByRef parameter of EndgetUCBib.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetUCBib(ByVal searchtype As lmsservice.SearchType, ByVal keyword As String, ByVal locationPrefix As String, ByVal rectype As lmsservice.RecordType, ByVal pageno As Integer, ByVal perpage As Integer, ByVal totalRecord As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.getUCBibRequest = New lmsservice.getUCBibRequest()
            inValue.Body = New lmsservice.getUCBibRequestBody()
            inValue.Body.searchtype = searchtype
            inValue.Body.keyword = keyword
            inValue.Body.locationPrefix = locationPrefix
            inValue.Body.rectype = rectype
            inValue.Body.pageno = pageno
            inValue.Body.perpage = perpage
            inValue.Body.totalRecord = totalRecord
            Return CType(Me,lmsservice.ServiceSoap).BegingetUCBib(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Public interface implementation returning the raw getUCBibResponse.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetUCBib(ByVal result As System.IAsyncResult) As lmsservice.getUCBibResponse Implements lmsservice.ServiceSoap.EndgetUCBib
            Return MyBase.Channel.EndgetUCBib(result)
        End Function
        
        ''' <summary>
        ''' Completes a BegingetUCBib call, writes the reported total into totalRecord and returns
        ''' the page of BibData.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetUCBib(ByVal result As System.IAsyncResult, ByRef totalRecord As Integer) As lmsservice.BibData()
            Dim retVal As lmsservice.getUCBibResponse = CType(Me,lmsservice.ServiceSoap).EndgetUCBib(result)
            totalRecord = retVal.Body.totalRecord
            Return retVal.Body.getUCBibResult
        End Function
        
        ''' <summary>
        ''' Reads the seven entries from getUCBibAsync by position. For a call with pageno 2 and
        ''' perpage 20, index 4 holds 2 and index 5 holds 20.
        ''' </summary>
        Private Function OnBegingetUCBib(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim searchtype As lmsservice.SearchType = CType(inValues(0),lmsservice.SearchType)
            Dim keyword As String = CType(inValues(1),String)
            Dim locationPrefix As String = CType(inValues(2),String)
            Dim rectype As lmsservice.RecordType = CType(inValues(3),lmsservice.RecordType)
            ' The boxed Integers are converted back with CType; each entry must hold a value
            ' convertible to Integer.
            Dim pageno As Integer = CType(inValues(4),Integer)
            Dim perpage As Integer = CType(inValues(5),Integer)
            Dim totalRecord As Integer = CType(inValues(6),Integer)
            Return Me.BegingetUCBib(searchtype, keyword, locationPrefix, rectype, pageno, perpage, totalRecord, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for getUCBibCompleted.
        ''' </summary>
        Private Function OnEndgetUCBib(ByVal result As System.IAsyncResult) As Object()
            ' totalRecord starts at 0, the default Integer, and EndgetUCBib then overwrites it
            ' with the service's count.
            Dim totalRecord As Integer = Me.GetDefaultValueForInitialization(Of Integer)
            Dim retVal() As lmsservice.BibData = Me.EndgetUCBib(result, totalRecord)
            ' Order in Results: index 0 totalRecord, index 1 the BibData array, so the count comes
            ' before the page.
            Return New Object() {totalRecord, retVal}
        End Function
        
        ''' <summary>
        ''' Raises getUCBibCompleted with the two-entry Results array, or with Error set if the
        ''' search failed.
        ''' </summary>
        Private Sub OngetUCBibCompleted(ByVal state As Object)
            If (Not (Me.getUCBibCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent getUCBibCompleted(Me, New lmsservice.getUCBibCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based search with no user state; the reported total is available only in the event
        ''' args.
        ''' </summary>
        Public Overloads Sub getUCBibAsync(ByVal searchtype As lmsservice.SearchType, ByVal keyword As String, ByVal locationPrefix As String, ByVal rectype As lmsservice.RecordType, ByVal pageno As Integer, ByVal perpage As Integer, ByVal totalRecord As Integer)
            Me.getUCBibAsync(searchtype, keyword, locationPrefix, rectype, pageno, perpage, totalRecord, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based search; the delegates are created on the first call and reused after that.
        ''' </summary>
        Public Overloads Sub getUCBibAsync(ByVal searchtype As lmsservice.SearchType, ByVal keyword As String, ByVal locationPrefix As String, ByVal rectype As lmsservice.RecordType, ByVal pageno As Integer, ByVal perpage As Integer, ByVal totalRecord As Integer, ByVal userState As Object)
            If (Me.onBegingetUCBibDelegate Is Nothing) Then
                Me.onBegingetUCBibDelegate = AddressOf Me.OnBegingetUCBib
            End If
            If (Me.onEndgetUCBibDelegate Is Nothing) Then
                Me.onEndgetUCBibDelegate = AddressOf Me.OnEndgetUCBib
            End If
            If (Me.ongetUCBibCompletedDelegate Is Nothing) Then
                Me.ongetUCBibCompletedDelegate = AddressOf Me.OngetUCBibCompleted
            End If
            ' Seven values in the order OnBegingetUCBib reads them: searchtype, keyword,
            ' locationPrefix, rectype, pageno, perpage, totalRecord.
            MyBase.InvokeAsync(Me.onBegingetUCBibDelegate, New Object() {searchtype, keyword, locationPrefix, rectype, pageno, perpage, totalRecord}, Me.onEndgetUCBibDelegate, Me.ongetUCBibCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Public interface implementation for getSearchType on a prepared request.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getSearchType(ByVal request As lmsservice.getSearchTypeRequest) As lmsservice.getSearchTypeResponse Implements lmsservice.ServiceSoap.getSearchType
            Return MyBase.Channel.getSearchType(request)
        End Function
        
        ''' <summary>
        ''' Blocking call with no parameters: it sends a request with an empty body object and
        ''' returns the SearchTypePairs array from the response.
        ''' </summary>
        Public Function getSearchType() As lmsservice.SearchTypePairs()
            Dim inValue As lmsservice.getSearchTypeRequest = New lmsservice.getSearchTypeRequest()
            inValue.Body = New lmsservice.getSearchTypeRequestBody()
            Dim retVal As lmsservice.getSearchTypeResponse = CType(Me,lmsservice.ServiceSoap).getSearchType(inValue)
            Return retVal.Body.getSearchTypeResult
        End Function
        
        ''' <summary>
        ''' Public interface implementation that starts getSearchType on the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetSearchType(ByVal request As lmsservice.getSearchTypeRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements lmsservice.ServiceSoap.BegingetSearchType
            Return MyBase.Channel.BegingetSearchType(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Non-blocking getSearchType; only the callback and state are needed, since the request
        ''' carries no values.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetSearchType(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inValue As lmsservice.getSearchTypeRequest = New lmsservice.getSearchTypeRequest()
            inValue.Body = New lmsservice.getSearchTypeRequestBody()
            Return CType(Me,lmsservice.ServiceSoap).BegingetSearchType(inValue, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Interface implementation of EndgetSearchType under a prefixed name; the plain name
        ''' returns the unpacked array.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function lmsservice_ServiceSoap_EndgetSearchType(ByVal result As System.IAsyncResult) As lmsservice.getSearchTypeResponse Implements lmsservice.ServiceSoap.EndgetSearchType
            Return MyBase.Channel.EndgetSearchType(result)
        End Function
        
        ''' <summary>
        ''' Returns the SearchTypePairs array from a finished BegingetSearchType call; remote errors
        ''' are thrown here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetSearchType(ByVal result As System.IAsyncResult) As lmsservice.SearchTypePairs()
            Dim retVal As lmsservice.getSearchTypeResponse = CType(Me,lmsservice.ServiceSoap).EndgetSearchType(result)
            Return retVal.Body.getSearchTypeResult
        End Function
        
        ''' <summary>
        ''' inValues is not read, which matters because getSearchTypeAsync passes Nothing for the
        ''' argument array.
        ''' </summary>
        Private Function OnBegingetSearchType(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BegingetSearchType(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' One-element Results array holding the SearchTypePairs array at index 0.
        ''' </summary>
        Private Function OnEndgetSearchType(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As lmsservice.SearchTypePairs = Me.EndgetSearchType(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises getSearchTypeCompleted on the captured context when a handler is attached.
        ''' </summary>
        Private Sub OngetSearchTypeCompleted(ByVal state As Object)
            If (Not (Me.getSearchTypeCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of lmsservice.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent getSearchTypeCompleted(Me, New lmsservice.getSearchTypeCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Event-based getSearchType with no user state.
        ''' </summary>
        Public Overloads Sub getSearchTypeAsync()
            Me.getSearchTypeAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based getSearchType; the delegates are created once and reused.
        ''' </summary>
        Public Overloads Sub getSearchTypeAsync(ByVal userState As Object)
            If (Me.onBegingetSearchTypeDelegate Is Nothing) Then
                Me.onBegingetSearchTypeDelegate = AddressOf Me.OnBegingetSearchType
            End If
            If (Me.onEndgetSearchTypeDelegate Is Nothing) Then
                Me.onEndgetSearchTypeDelegate = AddressOf Me.OnEndgetSearchType
            End If
            If (Me.ongetSearchTypeCompletedDelegate Is Nothing) Then
                Me.ongetSearchTypeCompletedDelegate = AddressOf Me.OngetSearchTypeCompleted
            End If
            ' Nothing is passed as the argument array since the operation has no inputs;
            ' OnBegingetSearchType never reads it.
            MyBase.InvokeAsync(Me.onBegingetSearchTypeDelegate, Nothing, Me.onEndgetSearchTypeDelegate, Me.ongetSearchTypeCompletedDelegate, userState)
        End Sub
        
    End Class
    
End Namespace
