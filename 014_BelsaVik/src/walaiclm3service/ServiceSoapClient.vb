' Client proxy for the ServiceSoap contract that offers each remote operation in three forms. The
' blocking form forwards straight to the channel that ClientBase owns. The Begin/End pair forwards
' to the channel's asynchronous contract methods. The event form goes through
' ClientBase.InvokeAsync, which works in three steps: arguments travel boxed in an Object array,
' an OnBegin adapter unpacks them by index and starts the call, and an OnEnd adapter finishes the
' call and reboxes the outputs. A completion callback then wraps those outputs with the error, the
' cancellation flag and the user state and raises the matching Completed event. The only state
' this class adds to ClientBase is the cached delegates, three per operation, each filled by the
' first event-style call of its operation.
Namespace walaiclm3service

    ''' <summary>
    ''' The debugger steps over every member of this class. The base class ClientBase(Of
    ''' ServiceSoap) owns the channel, the endpoint configuration and the InvokeAsync machinery.
    ''' Because the class also implements ServiceSoap, its blocking and Begin/End members can stand
    ''' in wherever that contract is expected; the ...Async methods and Completed events are extras
    ''' that are not on the interface.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap)
        Implements walaiclm3service.ServiceSoap

        ''' <summary>
        ''' Cached begin adapter for GetMaxBibidAsync. Like every delegate field below, it stays
        ''' Nothing until the first event-style call of its operation, which fills it and its two
        ''' siblings. Later calls reuse the same delegate instead of allocating a new one each time.
        ''' </summary>
        Private onBeginGetMaxBibidDelegate As BeginOperationDelegate

        ''' <summary>
        ''' Cached end adapter. After the reply arrives, InvokeAsync calls it to finish the call and
        ''' collect the outputs into the Object array that becomes the Results of the completion
        ''' arguments.
        ''' </summary>
        Private onEndGetMaxBibidDelegate As EndOperationDelegate

        ''' <summary>
        ''' Cached completion callback. InvokeAsync posts it through the AsyncOperation it created
        ''' when the call started, so it runs on the synchronization context that was current when
        ''' GetMaxBibidAsync was called (for example a UI thread), not on the thread that received
        ''' the reply.
        ''' </summary>
        Private onGetMaxBibidCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetMaxItemidDelegate As BeginOperationDelegate

        Private onEndGetMaxItemidDelegate As EndOperationDelegate

        Private onGetMaxItemidCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetDataFromBibidDelegate As BeginOperationDelegate

        Private onEndGetDataFromBibidDelegate As EndOperationDelegate

        Private onGetDataFromBibidCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginCheckRepeatDelegate As BeginOperationDelegate

        Private onEndCheckRepeatDelegate As EndOperationDelegate

        Private onCheckRepeatCompletedDelegate As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' This triple differs from the others in what its end adapter yields: four boxed values
        ''' (three ByRef outputs followed by the returned string) instead of a single return value.
        ''' </summary>
        Private onBeginCheckMessageRepeatDelegate As BeginOperationDelegate

        Private onEndCheckMessageRepeatDelegate As EndOperationDelegate

        Private onCheckMessageRepeatCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetServerDateTimeDelegate As BeginOperationDelegate

        Private onEndGetServerDateTimeDelegate As EndOperationDelegate

        Private onGetServerDateTimeCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetBibBasicInfoDelegate As BeginOperationDelegate

        Private onEndGetBibBasicInfoDelegate As EndOperationDelegate

        Private onGetBibBasicInfoCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetItemByBibDelegate As BeginOperationDelegate

        Private onEndGetItemByBibDelegate As EndOperationDelegate

        Private onGetItemByBibCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetCallNoByBibDelegate As BeginOperationDelegate

        Private onEndGetCallNoByBibDelegate As EndOperationDelegate

        Private onGetCallNoByBibCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetItemExcludeMeDelegate As BeginOperationDelegate

        Private onEndGetItemExcludeMeDelegate As EndOperationDelegate

        Private onGetItemExcludeMeCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginGetAccompanyDelegate As BeginOperationDelegate

        Private onEndGetAccompanyDelegate As EndOperationDelegate

        Private onGetAccompanyCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginExistBarcodeDelegate As BeginOperationDelegate

        Private onEndExistBarcodeDelegate As EndOperationDelegate

        Private onExistBarcodeCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginCreateBibDelegate As BeginOperationDelegate

        Private onEndCreateBibDelegate As EndOperationDelegate

        Private onCreateBibCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginAddItemDelegate As BeginOperationDelegate

        Private onEndAddItemDelegate As EndOperationDelegate

        Private onAddItemCompletedDelegate As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The AddIndex end adapter produces no outputs, so the completion callback stored next to
        ''' it has no Results to pass on.
        ''' </summary>
        Private onBeginAddIndexDelegate As BeginOperationDelegate

        Private onEndAddIndexDelegate As EndOperationDelegate

        Private onAddIndexCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginSearchKeywordDelegate As BeginOperationDelegate

        Private onEndSearchKeywordDelegate As EndOperationDelegate

        Private onSearchKeywordCompletedDelegate As System.Threading.SendOrPostCallback

        Private onBeginSearchKeywordTotalDelegate As BeginOperationDelegate

        Private onEndSearchKeywordTotalDelegate As EndOperationDelegate

        Private onSearchKeywordTotalCompletedDelegate As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Parameterless form: ClientBase looks up the client endpoint for the ServiceSoap contract
        ''' in the application configuration. That configuration must contain exactly one such
        ''' endpoint, or construction fails.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Picks the configuration endpoint element whose name matches endpointConfigurationName
        ''' and takes its binding, behaviours and address from it.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Same named-element lookup, but the configured address is replaced by the URI in
        ''' remoteAddress, which must be a well-formed absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Takes the address as an EndpointAddress, which can carry identity and headers along with
        ''' the URI. Binding and behaviours still come from the named configuration element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Does not consult any named endpoint element: the binding and address passed in define
        ''' the endpoint, so this form works without a matching entry in the application's config
        ''' file.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Raised only by the GetMaxBibidAsync path, once the reply or an error is back. The
        ''' blocking GetMaxBibid and the Begin/End pair never raise it, so subscribing here has no
        ''' effect on those forms.
        ''' </summary>
        Public Event GetMaxBibidCompleted As System.EventHandler(Of GetMaxBibidCompletedEventArgs)

        Public Event GetMaxItemidCompleted As System.EventHandler(Of GetMaxItemidCompletedEventArgs)

        Public Event GetDataFromBibidCompleted As System.EventHandler(Of GetDataFromBibidCompletedEventArgs)

        Public Event CheckRepeatCompleted As System.EventHandler(Of CheckRepeatCompletedEventArgs)

        ''' <summary>
        ''' Its argument object receives the four-element Results array built by
        ''' OnEndCheckMessageRepeat, so the three output values and the returned string all reach
        ''' the handler through it.
        ''' </summary>
        Public Event CheckMessageRepeatCompleted As System.EventHandler(Of CheckMessageRepeatCompletedEventArgs)

        Public Event GetServerDateTimeCompleted As System.EventHandler(Of GetServerDateTimeCompletedEventArgs)

        Public Event GetBibBasicInfoCompleted As System.EventHandler(Of GetBibBasicInfoCompletedEventArgs)

        Public Event GetItemByBibCompleted As System.EventHandler(Of GetItemByBibCompletedEventArgs)

        Public Event GetCallNoByBibCompleted As System.EventHandler(Of GetCallNoByBibCompletedEventArgs)

        Public Event GetItemExcludeMeCompleted As System.EventHandler(Of GetItemExcludeMeCompletedEventArgs)

        Public Event GetAccompanyCompleted As System.EventHandler(Of GetAccompanyCompletedEventArgs)

        Public Event ExistBarcodeCompleted As System.EventHandler(Of ExistBarcodeCompletedEventArgs)

        Public Event CreateBibCompleted As System.EventHandler(Of CreateBibCompletedEventArgs)

        Public Event AddItemCompleted As System.EventHandler(Of AddItemCompletedEventArgs)

        ''' <summary>
        ''' Uses the plain AsyncCompletedEventArgs because AddIndex returns nothing. Handlers can
        ''' inspect only Error, Cancelled and UserState.
        ''' </summary>
        Public Event AddIndexCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)

        Public Event SearchKeywordCompleted As System.EventHandler(Of SearchKeywordCompletedEventArgs)

        Public Event SearchKeywordTotalCompleted As System.EventHandler(Of SearchKeywordTotalCompletedEventArgs)

        ''' <summary>
        ''' Blocking call that forwards to the channel ClientBase creates on first access and opens
        ''' on first use, then waits for the reply. A SOAP fault or communication failure surfaces
        ''' here as an exception, not as a return value.
        ''' </summary>
        Public Function GetMaxBibid() As String Implements walaiclm3service.ServiceSoap.GetMaxBibid
            Return MyBase.Channel.GetMaxBibid
        End Function

        ''' <summary>
        ''' Starts the call and returns at once. The caller must pass the returned IAsyncResult to
        ''' EndGetMaxBibid to obtain the string or the exception; callback, if given, is invoked
        ''' with asyncState when the reply is in. The attribute keeps the member out of the default
        ''' IntelliSense list.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetMaxBibid(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetMaxBibid
            Return MyBase.Channel.BeginGetMaxBibid(callback, asyncState)
        End Function

        ''' <summary>
        ''' Blocks until the operation started by BeginGetMaxBibid finishes, then returns its string
        ''' or rethrows whatever failed. It must receive the IAsyncResult from that same Begin call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetMaxBibid(ByVal result As System.IAsyncResult) As String Implements walaiclm3service.ServiceSoap.EndGetMaxBibid
            Return MyBase.Channel.EndGetMaxBibid(result)
        End Function

        ''' <summary>
        ''' Begin adapter handed to InvokeAsync. inValues is ignored because GetMaxBibid takes no
        ''' arguments, which matches the Nothing passed as inValues when the call is queued.
        ''' </summary>
        Private Function OnBeginGetMaxBibid(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginGetMaxBibid(callback, asyncState)
        End Function

        ''' <summary>
        ''' End adapter: wraps the single return string as element 0 of a one-item array, which
        ''' InvokeAsync then hands to the completion callback as Results.
        ''' </summary>
        Private Function OnEndGetMaxBibid(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndGetMaxBibid(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Runs on the caller's synchronization context after the end adapter. When no handler is
        ''' attached, nothing is built or raised; the remote call has already run and its result is
        ''' discarded.
        ''' </summary>
        Private Sub OnGetMaxBibidCompleted(ByVal state As Object)
            If (Not (Me.GetMaxBibidCompletedEvent) Is Nothing) Then
                ' State is the InvokeAsyncCompletedEventArgs that ClientBase posts to completion
                ' callbacks. It carries Results (Nothing when the end adapter threw), Error,
                ' Cancelled and the caller's user state; the cast would fail for any other object.
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetMaxBibidCompleted(Me, New GetMaxBibidCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Convenience overload that queues the call with no user state. Handlers then see
        ''' UserState as Nothing and cannot use it to tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub GetMaxBibidAsync()
            Me.GetMaxBibidAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Event-style entry: fills the three cached delegates on first use, hands them to
        ''' InvokeAsync and returns without waiting. The result arrives later through
        ''' GetMaxBibidCompleted.
        ''' </summary>
        Public Overloads Sub GetMaxBibidAsync(ByVal userState As Object)
            If (Me.onBeginGetMaxBibidDelegate Is Nothing) Then
                Me.onBeginGetMaxBibidDelegate = AddressOf Me.OnBeginGetMaxBibid
            End If
            If (Me.onEndGetMaxBibidDelegate Is Nothing) Then
                Me.onEndGetMaxBibidDelegate = AddressOf Me.OnEndGetMaxBibid
            End If
            If (Me.onGetMaxBibidCompletedDelegate Is Nothing) Then
                Me.onGetMaxBibidCompletedDelegate = AddressOf Me.OnGetMaxBibidCompleted
            End If
            ' Nothing is passed as the argument array because the operation has no inputs.
            ' userState travels unchanged to the event's UserState.
            MyBase.InvokeAsync(Me.onBeginGetMaxBibidDelegate, Nothing, Me.onEndGetMaxBibidDelegate, Me.onGetMaxBibidCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking fetch of a string from the service. It uses the same channel, and so the same
        ''' open or faulted state, as every other operation on this instance.
        ''' </summary>
        Public Function GetMaxItemid() As String Implements walaiclm3service.ServiceSoap.GetMaxItemid
            Return MyBase.Channel.GetMaxItemid
        End Function

        ''' <summary>
        ''' Starts GetMaxItemid without blocking. Pair each Begin with one EndGetMaxItemid call on
        ''' the IAsyncResult it returns.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetMaxItemid(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetMaxItemid
            Return MyBase.Channel.BeginGetMaxItemid(callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes the call from BeginGetMaxItemid, waiting if the reply has not arrived yet, and
        ''' rethrows any fault the service or transport reported.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetMaxItemid(ByVal result As System.IAsyncResult) As String Implements walaiclm3service.ServiceSoap.EndGetMaxItemid
            Return MyBase.Channel.EndGetMaxItemid(result)
        End Function

        ''' <summary>
        ''' Ignores inValues for the same reason as the GetMaxBibid adapter: there are no inputs to
        ''' unpack.
        ''' </summary>
        Private Function OnBeginGetMaxItemid(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginGetMaxItemid(callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the string into slot 0. A failure in EndGetMaxItemid propagates out of here, and
        ''' InvokeAsync turns it into the event's Error with no Results.
        ''' </summary>
        Private Function OnEndGetMaxItemid(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndGetMaxItemid(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Skips building event arguments when no GetMaxItemidCompleted handler is subscribed.
        ''' </summary>
        Private Sub OnGetMaxItemidCompleted(ByVal state As Object)
            If (Not (Me.GetMaxItemidCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetMaxItemidCompleted(Me, New GetMaxItemidCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        Public Overloads Sub GetMaxItemidAsync()
            Me.GetMaxItemidAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Caches the three delegates if this is the first event-style call, then queues the call;
        ''' repeated calls reuse the cached delegates.
        ''' </summary>
        Public Overloads Sub GetMaxItemidAsync(ByVal userState As Object)
            If (Me.onBeginGetMaxItemidDelegate Is Nothing) Then
                Me.onBeginGetMaxItemidDelegate = AddressOf Me.OnBeginGetMaxItemid
            End If
            If (Me.onEndGetMaxItemidDelegate Is Nothing) Then
                Me.onEndGetMaxItemidDelegate = AddressOf Me.OnEndGetMaxItemid
            End If
            If (Me.onGetMaxItemidCompletedDelegate Is Nothing) Then
                Me.onGetMaxItemidCompletedDelegate = AddressOf Me.OnGetMaxItemidCompleted
            End If
            ' Passes Nothing for inputs. The request is in flight once InvokeAsync returns, and
            ' this method never blocks for the reply.
            MyBase.InvokeAsync(Me.onBeginGetMaxItemidDelegate, Nothing, Me.onEndGetMaxItemidDelegate, Me.onGetMaxItemidCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking lookup keyed by bibid, returning a DataTable deserialized from the SOAP reply.
        ''' </summary>
        Public Function GetDataFromBibid(ByVal bibid As String) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.GetDataFromBibid
            Return MyBase.Channel.GetDataFromBibid(bibid)
        End Function

        ''' <summary>
        ''' Starts the lookup for bibid; the table is obtained later from EndGetDataFromBibid with
        ''' the returned IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetDataFromBibid(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetDataFromBibid
            Return MyBase.Channel.BeginGetDataFromBibid(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the DataTable for the call started by BeginGetDataFromBibid, or rethrows its
        ''' failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetDataFromBibid(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndGetDataFromBibid
            Return MyBase.Channel.EndGetDataFromBibid(result)
        End Function

        ''' <summary>
        ''' Unpacks the single argument packed by GetDataFromBibidAsync. The cast succeeds only
        ''' while index 0 holds a String or Nothing, so the packing order and this index must change
        ''' together.
        ''' </summary>
        Private Function OnBeginGetDataFromBibid(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim bibid As String = CType(inValues(0),String)
            Return Me.BeginGetDataFromBibid(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Places the returned table at index 0 of the results array; a Nothing table is boxed as
        ''' Nothing in the same slot.
        ''' </summary>
        Private Function OnEndGetDataFromBibid(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndGetDataFromBibid(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Builds GetDataFromBibidCompletedEventArgs from the ClientBase arguments and raises the
        ''' event, or does nothing when there is no subscriber.
        ''' </summary>
        Private Sub OnGetDataFromBibidCompleted(ByVal state As Object)
            If (Not (Me.GetDataFromBibidCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetDataFromBibidCompleted(Me, New GetDataFromBibidCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload that queues the lookup with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetDataFromBibidAsync(ByVal bibid As String)
            Me.GetDataFromBibidAsync(bibid, Nothing)
        End Sub

        ''' <summary>
        ''' Queues the lookup after caching its delegates; the DataTable reaches the handler of
        ''' GetDataFromBibidCompleted.
        ''' </summary>
        Public Overloads Sub GetDataFromBibidAsync(ByVal bibid As String, ByVal userState As Object)
            If (Me.onBeginGetDataFromBibidDelegate Is Nothing) Then
                Me.onBeginGetDataFromBibidDelegate = AddressOf Me.OnBeginGetDataFromBibid
            End If
            If (Me.onEndGetDataFromBibidDelegate Is Nothing) Then
                Me.onEndGetDataFromBibidDelegate = AddressOf Me.OnEndGetDataFromBibid
            End If
            If (Me.onGetDataFromBibidCompletedDelegate Is Nothing) Then
                Me.onGetDataFromBibidCompletedDelegate = AddressOf Me.OnGetDataFromBibidCompleted
            End If
            ' Example: GetDataFromBibidAsync("123") packs {"123"}, a one-element array, and
            ' OnBeginGetDataFromBibid reads "123" back from inValues(0).
            MyBase.InvokeAsync(Me.onBeginGetDataFromBibidDelegate, New Object() {bibid}, Me.onEndGetDataFromBibidDelegate, Me.onGetDataFromBibidCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Sends five strings, including any Nothing values, and returns the service's string
        ''' reply.
        ''' </summary>
        Public Function CheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String) As String Implements walaiclm3service.ServiceSoap.CheckRepeat
            Return MyBase.Channel.CheckRepeat(title, author, isbn, year, edition)
        End Function

        ''' <summary>
        ''' Asynchronous start of CheckRepeat with the same five inputs in the same order; finish it
        ''' with EndCheckRepeat.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginCheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginCheckRepeat
            Return MyBase.Channel.BeginCheckRepeat(title, author, isbn, year, edition, callback, asyncState)
        End Function

        ''' <summary>
        ''' Yields the string result of the call started by BeginCheckRepeat, or rethrows its
        ''' failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndCheckRepeat(ByVal result As System.IAsyncResult) As String Implements walaiclm3service.ServiceSoap.EndCheckRepeat
            Return MyBase.Channel.EndCheckRepeat(result)
        End Function

        ''' <summary>
        ''' Unpacks the five arguments by position. Indices 0 to 4 must mirror the array built in
        ''' CheckRepeatAsync: all five are Strings, so a swapped pair would still cast and would
        ''' send the wrong fields without any error.
        ''' </summary>
        Private Function OnBeginCheckRepeat(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim title As String = CType(inValues(0),String)
            Dim author As String = CType(inValues(1),String)
            Dim isbn As String = CType(inValues(2),String)
            Dim year As String = CType(inValues(3),String)
            Dim edition As String = CType(inValues(4),String)
            Return Me.BeginCheckRepeat(title, author, isbn, year, edition, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the reply string as the only element of the results array.
        ''' </summary>
        Private Function OnEndCheckRepeat(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndCheckRepeat(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises CheckRepeatCompleted with the boxed reply, error, cancellation flag and user
        ''' state, but only if a handler is attached.
        ''' </summary>
        Private Sub OnCheckRepeatCompleted(ByVal state As Object)
            If (Not (Me.CheckRepeatCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent CheckRepeatCompleted(Me, New CheckRepeatCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload without user state; forwards all five strings unchanged.
        ''' </summary>
        Public Overloads Sub CheckRepeatAsync(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String)
            Me.CheckRepeatAsync(title, author, isbn, year, edition, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the CheckRepeat delegates on first use, then starts the call without waiting.
        ''' </summary>
        Public Overloads Sub CheckRepeatAsync(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal userState As Object)
            If (Me.onBeginCheckRepeatDelegate Is Nothing) Then
                Me.onBeginCheckRepeatDelegate = AddressOf Me.OnBeginCheckRepeat
            End If
            If (Me.onEndCheckRepeatDelegate Is Nothing) Then
                Me.onEndCheckRepeatDelegate = AddressOf Me.OnEndCheckRepeat
            End If
            If (Me.onCheckRepeatCompletedDelegate Is Nothing) Then
                Me.onCheckRepeatCompletedDelegate = AddressOf Me.OnCheckRepeatCompleted
            End If
            ' Example: CheckRepeatAsync(t, a, i, y, e) builds {t, a, i, y, e}. OnBeginCheckRepeat
            ' then reads title from index 0 through edition from index 4.
            MyBase.InvokeAsync(Me.onBeginCheckRepeatDelegate, New Object() {title, author, isbn, year, edition}, Me.onEndCheckRepeatDelegate, Me.onCheckRepeatCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking form with three ByRef parameters. After it returns, the caller's isRepeat,
        ''' BIBID and repeatNote variables hold the values from the reply, replacing what was passed
        ''' in; the function result is a separate string.
        ''' </summary>
        Public Function CheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String) As String Implements walaiclm3service.ServiceSoap.CheckMessageRepeat
            Return MyBase.Channel.CheckMessageRepeat(title, author, isbn, year, edition, isRepeat, BIBID, repeatNote)
        End Function

        ''' <summary>
        ''' Starts the call, using the current values of the three ByRef parameters as inputs. The
        ''' updated values are retrieved through the ByRef parameters of EndCheckMessageRepeat.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginCheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginCheckMessageRepeat
            Return MyBase.Channel.BeginCheckMessageRepeat(title, author, isbn, year, edition, isRepeat, BIBID, repeatNote, callback, asyncState)
        End Function

        ''' <summary>
        ''' Finishes the call; the output parameters come first and the IAsyncResult last. On
        ''' return, isRepeat, BIBID and repeatNote have been overwritten with the reply's values
        ''' before the string is returned.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndCheckMessageRepeat(ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String, ByVal result As System.IAsyncResult) As String Implements walaiclm3service.ServiceSoap.EndCheckMessageRepeat
            Return MyBase.Channel.EndCheckMessageRepeat(isRepeat, BIBID, repeatNote, result)
        End Function

        ''' <summary>
        ''' Unpacks eight values in the order CheckMessageRepeatAsync packs them: five strings, then
        ''' the Boolean, then the two strings that seed the ByRef inputs.
        ''' </summary>
        Private Function OnBeginCheckMessageRepeat(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim title As String = CType(inValues(0),String)
            Dim author As String = CType(inValues(1),String)
            Dim isbn As String = CType(inValues(2),String)
            Dim year As String = CType(inValues(3),String)
            Dim edition As String = CType(inValues(4),String)
            ' CType unboxes the Boolean at index 5; a Nothing in that slot would become False
            ' rather than fail.
            Dim isRepeat As Boolean = CType(inValues(5),Boolean)
            Dim BIBID As String = CType(inValues(6),String)
            Dim repeatNote As String = CType(inValues(7),String)
            Return Me.BeginCheckMessageRepeat(title, author, isbn, year, edition, isRepeat, BIBID, repeatNote, callback, asyncState)
        End Function

        ''' <summary>
        ''' The three locals need values before they are passed ByRef, so they start at the type
        ''' defaults from ClientBase: False for isRepeat and Nothing for the strings.
        ''' EndCheckMessageRepeat then overwrites all three.
        ''' </summary>
        Private Function OnEndCheckMessageRepeat(ByVal result As System.IAsyncResult) As Object()
            Dim isRepeat As Boolean = Me.GetDefaultValueForInitialization(Of Boolean)
            Dim BIBID As String = Me.GetDefaultValueForInitialization(Of String)
            Dim repeatNote As String = Me.GetDefaultValueForInitialization(Of String)
            Dim retVal As String = Me.EndCheckMessageRepeat(isRepeat, BIBID, repeatNote, result)
            ' Outputs come first and the return string last. For example, a reply with isRepeat
            ' True gives Results(0) = True, Results(1) and Results(2) the BIBID and note strings,
            ' and Results(3) the returned message; the event's argument object depends on this
            ' order.
            Return New Object() {isRepeat, BIBID, repeatNote, retVal}
        End Function

        ''' <summary>
        ''' Hands the four-element Results to CheckMessageRepeatCompletedEventArgs when a handler is
        ''' attached; on failure, Results is Nothing and Error is set.
        ''' </summary>
        Private Sub OnCheckMessageRepeatCompleted(ByVal state As Object)
            If (Not (Me.CheckMessageRepeatCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent CheckMessageRepeatCompleted(Me, New CheckMessageRepeatCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Here the three former ByRef values are ByVal inputs only, so the caller's variables are
        ''' never updated. The outputs come back only through CheckMessageRepeatCompleted.
        ''' </summary>
        Public Overloads Sub CheckMessageRepeatAsync(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal isRepeat As Boolean, ByVal BIBID As String, ByVal repeatNote As String)
            Me.CheckMessageRepeatAsync(title, author, isbn, year, edition, isRepeat, BIBID, repeatNote, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the three delegates, then queues the call with all eight inputs.
        ''' </summary>
        Public Overloads Sub CheckMessageRepeatAsync(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal isRepeat As Boolean, ByVal BIBID As String, ByVal repeatNote As String, ByVal userState As Object)
            If (Me.onBeginCheckMessageRepeatDelegate Is Nothing) Then
                Me.onBeginCheckMessageRepeatDelegate = AddressOf Me.OnBeginCheckMessageRepeat
            End If
            If (Me.onEndCheckMessageRepeatDelegate Is Nothing) Then
                Me.onEndCheckMessageRepeatDelegate = AddressOf Me.OnEndCheckMessageRepeat
            End If
            If (Me.onCheckMessageRepeatCompletedDelegate Is Nothing) Then
                Me.onCheckMessageRepeatCompletedDelegate = AddressOf Me.OnCheckMessageRepeatCompleted
            End If
            ' Element order must match the indices read in OnBeginCheckMessageRepeat. Reordering
            ' here without changing those casts would misroute the strings or fail on the Boolean
            ' cast.
            MyBase.InvokeAsync(Me.onBeginCheckMessageRepeatDelegate, New Object() {title, author, isbn, year, edition, isRepeat, BIBID, repeatNote}, Me.onEndCheckMessageRepeatDelegate, Me.onCheckMessageRepeatCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Returns the server's date and time as a String, not a DateTime, so any parsing, and any
        ''' assumption about its format, is left to the caller.
        ''' </summary>
        Public Function GetServerDateTime() As String Implements walaiclm3service.ServiceSoap.GetServerDateTime
            Return MyBase.Channel.GetServerDateTime
        End Function

        ''' <summary>
        ''' Starts the time request; pair it with EndGetServerDateTime on the returned IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetServerDateTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetServerDateTime
            Return MyBase.Channel.BeginGetServerDateTime(callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the string result of the matching Begin call, or rethrows its failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetServerDateTime(ByVal result As System.IAsyncResult) As String Implements walaiclm3service.ServiceSoap.EndGetServerDateTime
            Return MyBase.Channel.EndGetServerDateTime(result)
        End Function

        ''' <summary>
        ''' No inputs, so inValues is unused and only the callback and state are forwarded.
        ''' </summary>
        Private Function OnBeginGetServerDateTime(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginGetServerDateTime(callback, asyncState)
        End Function

        ''' <summary>
        ''' The single string goes into slot 0 of the results array.
        ''' </summary>
        Private Function OnEndGetServerDateTime(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndGetServerDateTime(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Fires GetServerDateTimeCompleted only when it has a subscriber.
        ''' </summary>
        Private Sub OnGetServerDateTimeCompleted(ByVal state As Object)
            If (Not (Me.GetServerDateTimeCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetServerDateTimeCompleted(Me, New GetServerDateTimeCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload that passes Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetServerDateTimeAsync()
            Me.GetServerDateTimeAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Sets up the delegates on first use, then queues the call.
        ''' </summary>
        Public Overloads Sub GetServerDateTimeAsync(ByVal userState As Object)
            If (Me.onBeginGetServerDateTimeDelegate Is Nothing) Then
                Me.onBeginGetServerDateTimeDelegate = AddressOf Me.OnBeginGetServerDateTime
            End If
            If (Me.onEndGetServerDateTimeDelegate Is Nothing) Then
                Me.onEndGetServerDateTimeDelegate = AddressOf Me.OnEndGetServerDateTime
            End If
            If (Me.onGetServerDateTimeCompletedDelegate Is Nothing) Then
                Me.onGetServerDateTimeCompletedDelegate = AddressOf Me.OnGetServerDateTimeCompleted
            End If
            ' Nothing for inValues, as for the other operations without arguments.
            MyBase.InvokeAsync(Me.onBeginGetServerDateTimeDelegate, Nothing, Me.onEndGetServerDateTimeDelegate, Me.onGetServerDateTimeCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking call returning a DataTable for bibid. Failures surface as exceptions from the
        ''' channel.
        ''' </summary>
        Public Function GetBibBasicInfo(ByVal bibid As String) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.GetBibBasicInfo
            Return MyBase.Channel.GetBibBasicInfo(bibid)
        End Function

        ''' <summary>
        ''' Starts the call for bibid; the DataTable is collected by EndGetBibBasicInfo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetBibBasicInfo(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetBibBasicInfo
            Return MyBase.Channel.BeginGetBibBasicInfo(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the DataTable for the call started by BeginGetBibBasicInfo, waiting if needed.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetBibBasicInfo(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndGetBibBasicInfo
            Return MyBase.Channel.EndGetBibBasicInfo(result)
        End Function

        ''' <summary>
        ''' Reads bibid from index 0, the only slot GetBibBasicInfoAsync fills.
        ''' </summary>
        Private Function OnBeginGetBibBasicInfo(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim bibid As String = CType(inValues(0),String)
            Return Me.BeginGetBibBasicInfo(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the table at index 0 for the completion arguments.
        ''' </summary>
        Private Function OnEndGetBibBasicInfo(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndGetBibBasicInfo(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises GetBibBasicInfoCompleted when subscribed; otherwise the result is dropped.
        ''' </summary>
        Private Sub OnGetBibBasicInfoCompleted(ByVal state As Object)
            If (Not (Me.GetBibBasicInfoCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetBibBasicInfoCompleted(Me, New GetBibBasicInfoCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetBibBasicInfoAsync(ByVal bibid As String)
            Me.GetBibBasicInfoAsync(bibid, Nothing)
        End Sub

        ''' <summary>
        ''' Queues the call after caching its three delegates.
        ''' </summary>
        Public Overloads Sub GetBibBasicInfoAsync(ByVal bibid As String, ByVal userState As Object)
            If (Me.onBeginGetBibBasicInfoDelegate Is Nothing) Then
                Me.onBeginGetBibBasicInfoDelegate = AddressOf Me.OnBeginGetBibBasicInfo
            End If
            If (Me.onEndGetBibBasicInfoDelegate Is Nothing) Then
                Me.onEndGetBibBasicInfoDelegate = AddressOf Me.OnEndGetBibBasicInfo
            End If
            If (Me.onGetBibBasicInfoCompletedDelegate Is Nothing) Then
                Me.onGetBibBasicInfoCompletedDelegate = AddressOf Me.OnGetBibBasicInfoCompleted
            End If
            ' One-element argument array holding bibid; it must stay aligned with index 0 in
            ' OnBeginGetBibBasicInfo.
            MyBase.InvokeAsync(Me.onBeginGetBibBasicInfoDelegate, New Object() {bibid}, Me.onEndGetBibBasicInfoDelegate, Me.onGetBibBasicInfoCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking call that returns a DataTable for the given bibid.
        ''' </summary>
        Public Function GetItemByBib(ByVal bibid As String) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.GetItemByBib
            Return MyBase.Channel.GetItemByBib(bibid)
        End Function

        ''' <summary>
        ''' Starts GetItemByBib without blocking; EndGetItemByBib delivers the table.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetItemByBib(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetItemByBib
            Return MyBase.Channel.BeginGetItemByBib(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes the matching Begin call and returns its DataTable or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetItemByBib(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndGetItemByBib
            Return MyBase.Channel.EndGetItemByBib(result)
        End Function

        ''' <summary>
        ''' bibid is the only argument, read from index 0.
        ''' </summary>
        Private Function OnBeginGetItemByBib(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim bibid As String = CType(inValues(0),String)
            Return Me.BeginGetItemByBib(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' The DataTable becomes the sole element of the results array.
        ''' </summary>
        Private Function OnEndGetItemByBib(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndGetItemByBib(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Wraps the ClientBase results in GetItemByBibCompletedEventArgs and raises the event if
        ''' anyone listens.
        ''' </summary>
        Private Sub OnGetItemByBibCompleted(ByVal state As Object)
            If (Not (Me.GetItemByBibCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetItemByBibCompleted(Me, New GetItemByBibCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload that omits user state.
        ''' </summary>
        Public Overloads Sub GetItemByBibAsync(ByVal bibid As String)
            Me.GetItemByBibAsync(bibid, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily caches the delegates, then starts the call.
        ''' </summary>
        Public Overloads Sub GetItemByBibAsync(ByVal bibid As String, ByVal userState As Object)
            If (Me.onBeginGetItemByBibDelegate Is Nothing) Then
                Me.onBeginGetItemByBibDelegate = AddressOf Me.OnBeginGetItemByBib
            End If
            If (Me.onEndGetItemByBibDelegate Is Nothing) Then
                Me.onEndGetItemByBibDelegate = AddressOf Me.OnEndGetItemByBib
            End If
            If (Me.onGetItemByBibCompletedDelegate Is Nothing) Then
                Me.onGetItemByBibCompletedDelegate = AddressOf Me.OnGetItemByBibCompleted
            End If
            ' Packs bibid alone; the begin adapter reads it back from slot 0.
            MyBase.InvokeAsync(Me.onBeginGetItemByBibDelegate, New Object() {bibid}, Me.onEndGetItemByBibDelegate, Me.onGetItemByBibCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking call returning a DataTable for bibid.
        ''' </summary>
        Public Function GetCallNoByBib(ByVal bibid As String) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.GetCallNoByBib
            Return MyBase.Channel.GetCallNoByBib(bibid)
        End Function

        ''' <summary>
        ''' Starts GetCallNoByBib; EndGetCallNoByBib returns its table.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetCallNoByBib(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetCallNoByBib
            Return MyBase.Channel.BeginGetCallNoByBib(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Waits for and returns the result of BeginGetCallNoByBib, rethrowing any fault.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetCallNoByBib(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndGetCallNoByBib
            Return MyBase.Channel.EndGetCallNoByBib(result)
        End Function

        ''' <summary>
        ''' Reads the one String argument from index 0.
        ''' </summary>
        Private Function OnBeginGetCallNoByBib(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim bibid As String = CType(inValues(0),String)
            Return Me.BeginGetCallNoByBib(bibid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the returned table at index 0.
        ''' </summary>
        Private Function OnEndGetCallNoByBib(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndGetCallNoByBib(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises GetCallNoByBibCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnGetCallNoByBibCompleted(ByVal state As Object)
            If (Not (Me.GetCallNoByBibCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetCallNoByBibCompleted(Me, New GetCallNoByBibCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetCallNoByBibAsync(ByVal bibid As String)
            Me.GetCallNoByBibAsync(bibid, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the three delegates on first use, then queues the call.
        ''' </summary>
        Public Overloads Sub GetCallNoByBibAsync(ByVal bibid As String, ByVal userState As Object)
            If (Me.onBeginGetCallNoByBibDelegate Is Nothing) Then
                Me.onBeginGetCallNoByBibDelegate = AddressOf Me.OnBeginGetCallNoByBib
            End If
            If (Me.onEndGetCallNoByBibDelegate Is Nothing) Then
                Me.onEndGetCallNoByBibDelegate = AddressOf Me.OnEndGetCallNoByBib
            End If
            If (Me.onGetCallNoByBibCompletedDelegate Is Nothing) Then
                Me.onGetCallNoByBibCompletedDelegate = AddressOf Me.OnGetCallNoByBibCompleted
            End If
            ' Single-element argument array; reordering is not possible here, but the slot must
            ' match OnBeginGetCallNoByBib.
            MyBase.InvokeAsync(Me.onBeginGetCallNoByBibDelegate, New Object() {bibid}, Me.onEndGetCallNoByBibDelegate, Me.onGetCallNoByBibCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Sends a barcode and an item id and returns a DataTable. Both parameters are Strings, so
        ''' the compiler cannot catch them being passed in the wrong order.
        ''' </summary>
        Public Function GetItemExcludeMe(ByVal barcode As String, ByVal itemid As String) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.GetItemExcludeMe
            Return MyBase.Channel.GetItemExcludeMe(barcode, itemid)
        End Function

        ''' <summary>
        ''' Starts the call with barcode first and itemid second; EndGetItemExcludeMe returns the
        ''' table.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetItemExcludeMe(ByVal barcode As String, ByVal itemid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetItemExcludeMe
            Return MyBase.Channel.BeginGetItemExcludeMe(barcode, itemid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the DataTable from the matching Begin call, or rethrows its failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetItemExcludeMe(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndGetItemExcludeMe
            Return MyBase.Channel.EndGetItemExcludeMe(result)
        End Function

        ''' <summary>
        ''' barcode must be at index 0 and itemid at index 1, matching the array built in
        ''' GetItemExcludeMeAsync. Swapping them would still cast cleanly and would send each value
        ''' in the other's field.
        ''' </summary>
        Private Function OnBeginGetItemExcludeMe(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim barcode As String = CType(inValues(0),String)
            Dim itemid As String = CType(inValues(1),String)
            Return Me.BeginGetItemExcludeMe(barcode, itemid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the returned table at index 0.
        ''' </summary>
        Private Function OnEndGetItemExcludeMe(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndGetItemExcludeMe(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises GetItemExcludeMeCompleted with the results when subscribed.
        ''' </summary>
        Private Sub OnGetItemExcludeMeCompleted(ByVal state As Object)
            If (Not (Me.GetItemExcludeMeCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetItemExcludeMeCompleted(Me, New GetItemExcludeMeCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload that forwards both strings with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetItemExcludeMeAsync(ByVal barcode As String, ByVal itemid As String)
            Me.GetItemExcludeMeAsync(barcode, itemid, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the delegates, then queues the two-argument call.
        ''' </summary>
        Public Overloads Sub GetItemExcludeMeAsync(ByVal barcode As String, ByVal itemid As String, ByVal userState As Object)
            If (Me.onBeginGetItemExcludeMeDelegate Is Nothing) Then
                Me.onBeginGetItemExcludeMeDelegate = AddressOf Me.OnBeginGetItemExcludeMe
            End If
            If (Me.onEndGetItemExcludeMeDelegate Is Nothing) Then
                Me.onEndGetItemExcludeMeDelegate = AddressOf Me.OnEndGetItemExcludeMe
            End If
            If (Me.onGetItemExcludeMeCompletedDelegate Is Nothing) Then
                Me.onGetItemExcludeMeCompletedDelegate = AddressOf Me.OnGetItemExcludeMeCompleted
            End If
            ' Example: GetItemExcludeMeAsync("B9", "7") packs {"B9", "7"}, so after unpacking,
            ' barcode is "B9" and itemid is "7".
            MyBase.InvokeAsync(Me.onBeginGetItemExcludeMeDelegate, New Object() {barcode, itemid}, Me.onEndGetItemExcludeMeDelegate, Me.onGetItemExcludeMeCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Sends a whole String array as one argument and returns a DataTable.
        ''' </summary>
        Public Function GetAccompany(ByVal accomList() As String) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.GetAccompany
            Return MyBase.Channel.GetAccompany(accomList)
        End Function

        ''' <summary>
        ''' Starts the call with the array; EndGetAccompany delivers the table.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetAccompany(ByVal accomList() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginGetAccompany
            Return MyBase.Channel.BeginGetAccompany(accomList, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the table for the matching Begin call, or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetAccompany(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndGetAccompany
            Return MyBase.Channel.EndGetAccompany(result)
        End Function

        ''' <summary>
        ''' The array is a single element of inValues, so CType casts index 0 back to String(). A
        ''' list of three strings still yields an inValues of length 1.
        ''' </summary>
        Private Function OnBeginGetAccompany(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim accomList() As String = CType(inValues(0),String())
            Return Me.BeginGetAccompany(accomList, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the returned table at index 0.
        ''' </summary>
        Private Function OnEndGetAccompany(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndGetAccompany(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises GetAccompanyCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnGetAccompanyCompleted(ByVal state As Object)
            If (Not (Me.GetAccompanyCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetAccompanyCompleted(Me, New GetAccompanyCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetAccompanyAsync(ByVal accomList() As String)
            Me.GetAccompanyAsync(accomList, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the delegates, then queues the call.
        ''' </summary>
        Public Overloads Sub GetAccompanyAsync(ByVal accomList() As String, ByVal userState As Object)
            If (Me.onBeginGetAccompanyDelegate Is Nothing) Then
                Me.onBeginGetAccompanyDelegate = AddressOf Me.OnBeginGetAccompany
            End If
            If (Me.onEndGetAccompanyDelegate Is Nothing) Then
                Me.onEndGetAccompanyDelegate = AddressOf Me.OnEndGetAccompany
            End If
            If (Me.onGetAccompanyCompletedDelegate Is Nothing) Then
                Me.onGetAccompanyCompletedDelegate = AddressOf Me.OnGetAccompanyCompleted
            End If
            ' Wraps accomList as the one element of the argument array, not spread across it; a
            ' Nothing list is carried as Nothing.
            MyBase.InvokeAsync(Me.onBeginGetAccompanyDelegate, New Object() {accomList}, Me.onEndGetAccompanyDelegate, Me.onGetAccompanyCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Blocking call that returns a Boolean from the service for the given barcode.
        ''' </summary>
        Public Function ExistBarcode(ByVal barcode As String) As Boolean Implements walaiclm3service.ServiceSoap.ExistBarcode
            Return MyBase.Channel.ExistBarcode(barcode)
        End Function

        ''' <summary>
        ''' Starts ExistBarcode; the Boolean comes from EndExistBarcode.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginExistBarcode(ByVal barcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginExistBarcode
            Return MyBase.Channel.BeginExistBarcode(barcode, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the Boolean for the matching Begin call, or rethrows its failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndExistBarcode(ByVal result As System.IAsyncResult) As Boolean Implements walaiclm3service.ServiceSoap.EndExistBarcode
            Return MyBase.Channel.EndExistBarcode(result)
        End Function

        ''' <summary>
        ''' Reads the barcode string from index 0.
        ''' </summary>
        Private Function OnBeginExistBarcode(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim barcode As String = CType(inValues(0),String)
            Return Me.BeginExistBarcode(barcode, callback, asyncState)
        End Function

        ''' <summary>
        ''' The Boolean result is boxed into slot 0, so on failure the event has no value at all
        ''' rather than False.
        ''' </summary>
        Private Function OnEndExistBarcode(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = Me.EndExistBarcode(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises ExistBarcodeCompleted when subscribed.
        ''' </summary>
        Private Sub OnExistBarcodeCompleted(ByVal state As Object)
            If (Not (Me.ExistBarcodeCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent ExistBarcodeCompleted(Me, New ExistBarcodeCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub ExistBarcodeAsync(ByVal barcode As String)
            Me.ExistBarcodeAsync(barcode, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the three delegates, then starts the call.
        ''' </summary>
        Public Overloads Sub ExistBarcodeAsync(ByVal barcode As String, ByVal userState As Object)
            If (Me.onBeginExistBarcodeDelegate Is Nothing) Then
                Me.onBeginExistBarcodeDelegate = AddressOf Me.OnBeginExistBarcode
            End If
            If (Me.onEndExistBarcodeDelegate Is Nothing) Then
                Me.onEndExistBarcodeDelegate = AddressOf Me.OnEndExistBarcode
            End If
            If (Me.onExistBarcodeCompletedDelegate Is Nothing) Then
                Me.onExistBarcodeCompletedDelegate = AddressOf Me.OnExistBarcodeCompleted
            End If
            ' One-element argument array holding the barcode.
            MyBase.InvokeAsync(Me.onBeginExistBarcodeDelegate, New Object() {barcode}, Me.onEndExistBarcodeDelegate, Me.onExistBarcodeCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Sends a DataSet plus two strings and returns the service's string reply. The DataSet is
        ''' serialized into the request along with its tables.
        ''' </summary>
        Public Function CreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String) As String Implements walaiclm3service.ServiceSoap.CreateBib
            Return MyBase.Channel.CreateBib(ds, username, locationid)
        End Function

        ''' <summary>
        ''' Starts CreateBib with the same three inputs; EndCreateBib returns the string.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginCreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginCreateBib
            Return MyBase.Channel.BeginCreateBib(ds, username, locationid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the string for the matching Begin call, or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndCreateBib(ByVal result As System.IAsyncResult) As String Implements walaiclm3service.ServiceSoap.EndCreateBib
            Return MyBase.Channel.EndCreateBib(result)
        End Function

        ''' <summary>
        ''' Casts index 0 back to DataSet and indices 1 and 2 to Strings. The DataSet must come
        ''' first, as CreateBibAsync packs it, or the cast fails.
        ''' </summary>
        Private Function OnBeginCreateBib(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim ds As System.Data.DataSet = CType(inValues(0),System.Data.DataSet)
            Dim username As String = CType(inValues(1),String)
            Dim locationid As String = CType(inValues(2),String)
            Return Me.BeginCreateBib(ds, username, locationid, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the returned string at index 0.
        ''' </summary>
        Private Function OnEndCreateBib(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndCreateBib(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises CreateBibCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnCreateBibCompleted(ByVal state As Object)
            If (Not (Me.CreateBibCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent CreateBibCompleted(Me, New CreateBibCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub CreateBibAsync(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String)
            Me.CreateBibAsync(ds, username, locationid, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the delegates, then queues the call.
        ''' </summary>
        Public Overloads Sub CreateBibAsync(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String, ByVal userState As Object)
            If (Me.onBeginCreateBibDelegate Is Nothing) Then
                Me.onBeginCreateBibDelegate = AddressOf Me.OnBeginCreateBib
            End If
            If (Me.onEndCreateBibDelegate Is Nothing) Then
                Me.onEndCreateBibDelegate = AddressOf Me.OnEndCreateBib
            End If
            If (Me.onCreateBibCompletedDelegate Is Nothing) Then
                Me.onCreateBibCompletedDelegate = AddressOf Me.OnCreateBibCompleted
            End If
            ' Argument order is DataSet, username, locationid; the last two are both Strings, so
            ' only the begin adapter's indices protect their order.
            MyBase.InvokeAsync(Me.onBeginCreateBibDelegate, New Object() {ds, username, locationid}, Me.onEndCreateBibDelegate, Me.onCreateBibCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Sends five arguments, including an ItemPart object and a String array, and returns a
        ''' Boolean.
        ''' </summary>
        Public Function AddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As walaiclm3service.ItemPart, ByVal accomList() As String) As Boolean Implements walaiclm3service.ServiceSoap.AddItem
            Return MyBase.Channel.AddItem(bibid, username, acctag, itm, accomList)
        End Function

        ''' <summary>
        ''' Starts AddItem with the same five inputs; EndAddItem returns the Boolean.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginAddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As walaiclm3service.ItemPart, ByVal accomList() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginAddItem
            Return MyBase.Channel.BeginAddItem(bibid, username, acctag, itm, accomList, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the Boolean from the matching Begin call, or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndAddItem(ByVal result As System.IAsyncResult) As Boolean Implements walaiclm3service.ServiceSoap.EndAddItem
            Return MyBase.Channel.EndAddItem(result)
        End Function

        ''' <summary>
        ''' Five slots in the order bibid, username, acctag, itm, accomList. Index 3 is cast to
        ''' ItemPart and index 4 to String(), so a misplaced object fails those casts, while the
        ''' three leading strings could be swapped without any error.
        ''' </summary>
        Private Function OnBeginAddItem(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim bibid As String = CType(inValues(0),String)
            Dim username As String = CType(inValues(1),String)
            Dim acctag As String = CType(inValues(2),String)
            Dim itm As walaiclm3service.ItemPart = CType(inValues(3),walaiclm3service.ItemPart)
            Dim accomList() As String = CType(inValues(4),String())
            Return Me.BeginAddItem(bibid, username, acctag, itm, accomList, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the Boolean result at index 0.
        ''' </summary>
        Private Function OnEndAddItem(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Boolean = Me.EndAddItem(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises AddItemCompleted when subscribed.
        ''' </summary>
        Private Sub OnAddItemCompleted(ByVal state As Object)
            If (Not (Me.AddItemCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent AddItemCompleted(Me, New AddItemCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub AddItemAsync(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As walaiclm3service.ItemPart, ByVal accomList() As String)
            Me.AddItemAsync(bibid, username, acctag, itm, accomList, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the delegates on first use, then queues the call.
        ''' </summary>
        Public Overloads Sub AddItemAsync(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As walaiclm3service.ItemPart, ByVal accomList() As String, ByVal userState As Object)
            If (Me.onBeginAddItemDelegate Is Nothing) Then
                Me.onBeginAddItemDelegate = AddressOf Me.OnBeginAddItem
            End If
            If (Me.onEndAddItemDelegate Is Nothing) Then
                Me.onEndAddItemDelegate = AddressOf Me.OnEndAddItem
            End If
            If (Me.onAddItemCompletedDelegate Is Nothing) Then
                Me.onAddItemCompletedDelegate = AddressOf Me.OnAddItemCompleted
            End If
            ' The order here must stay identical to the indices in OnBeginAddItem.
            MyBase.InvokeAsync(Me.onBeginAddItemDelegate, New Object() {bibid, username, acctag, itm, accomList}, Me.onEndAddItemDelegate, Me.onAddItemCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Sub with no return value, so success is signalled only by the call not throwing.
        ''' </summary>
        Public Sub AddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet) Implements walaiclm3service.ServiceSoap.AddIndex
            MyBase.Channel.AddIndex(isnew, bibid, ds)
        End Sub

        ''' <summary>
        ''' Starts AddIndex; EndAddIndex must still be called to observe completion or failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginAddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginAddIndex
            Return MyBase.Channel.BeginAddIndex(isnew, bibid, ds, callback, asyncState)
        End Function

        ''' <summary>
        ''' Has no result to return; it completes the call and rethrows any failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndAddIndex(ByVal result As System.IAsyncResult) Implements walaiclm3service.ServiceSoap.EndAddIndex
            MyBase.Channel.EndAddIndex(result)
        End Sub

        ''' <summary>
        ''' Unboxes isnew from index 0, then reads the bibid string and the DataSet from indices 1
        ''' and 2.
        ''' </summary>
        Private Function OnBeginAddIndex(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim isnew As Boolean = CType(inValues(0),Boolean)
            Dim bibid As String = CType(inValues(1),String)
            Dim ds As System.Data.DataSet = CType(inValues(2),System.Data.DataSet)
            Return Me.BeginAddIndex(isnew, bibid, ds, callback, asyncState)
        End Function

        ''' <summary>
        ''' Still calls EndAddIndex so that faults are observed and reported as the event's Error.
        ''' It returns Nothing because there is nothing to pass on as Results.
        ''' </summary>
        Private Function OnEndAddIndex(ByVal result As System.IAsyncResult) As Object()
            Me.EndAddIndex(result)
            Return Nothing
        End Function

        ''' <summary>
        ''' Built from Error, Cancelled and UserState only, since there are no Results to carry.
        ''' </summary>
        Private Sub OnAddIndexCompleted(ByVal state As Object)
            If (Not (Me.AddIndexCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent AddIndexCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub AddIndexAsync(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet)
            Me.AddIndexAsync(isnew, bibid, ds, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the delegates, then queues the call.
        ''' </summary>
        Public Overloads Sub AddIndexAsync(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet, ByVal userState As Object)
            If (Me.onBeginAddIndexDelegate Is Nothing) Then
                Me.onBeginAddIndexDelegate = AddressOf Me.OnBeginAddIndex
            End If
            If (Me.onEndAddIndexDelegate Is Nothing) Then
                Me.onEndAddIndexDelegate = AddressOf Me.OnEndAddIndex
            End If
            If (Me.onAddIndexCompletedDelegate Is Nothing) Then
                Me.onAddIndexCompletedDelegate = AddressOf Me.OnAddIndexCompleted
            End If
            ' Packs the Boolean first, then bibid and the DataSet, matching OnBeginAddIndex.
            MyBase.InvokeAsync(Me.onBeginAddIndexDelegate, New Object() {isnew, bibid, ds}, Me.onEndAddIndexDelegate, Me.onAddIndexCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Returns a DataTable for the search inputs. pageno and rowperpage are plain Integers
        ''' passed through without any checks here.
        ''' </summary>
        Public Function SearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.SearchKeyword
            Return MyBase.Channel.SearchKeyword(locationid, keyword, searchtype, pageno, rowperpage)
        End Function

        ''' <summary>
        ''' Starts SearchKeyword; EndSearchKeyword returns the table.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginSearchKeyword
            Return MyBase.Channel.BeginSearchKeyword(locationid, keyword, searchtype, pageno, rowperpage, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the DataTable for the matching Begin call, or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSearchKeyword(ByVal result As System.IAsyncResult) As System.Data.DataTable Implements walaiclm3service.ServiceSoap.EndSearchKeyword
            Return MyBase.Channel.EndSearchKeyword(result)
        End Function

        ''' <summary>
        ''' Indices 0 to 2 hold the three strings, and indices 3 and 4 hold boxed Integers.
        ''' </summary>
        Private Function OnBeginSearchKeyword(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim locationid As String = CType(inValues(0),String)
            Dim keyword As String = CType(inValues(1),String)
            Dim searchtype As String = CType(inValues(2),String)
            ' CType unboxes the Integers; a Nothing in either slot would become 0.
            Dim pageno As Integer = CType(inValues(3),Integer)
            Dim rowperpage As Integer = CType(inValues(4),Integer)
            Return Me.BeginSearchKeyword(locationid, keyword, searchtype, pageno, rowperpage, callback, asyncState)
        End Function

        ''' <summary>
        ''' Boxes the returned table at index 0.
        ''' </summary>
        Private Function OnEndSearchKeyword(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As System.Data.DataTable = Me.EndSearchKeyword(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises SearchKeywordCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnSearchKeywordCompleted(ByVal state As Object)
            If (Not (Me.SearchKeywordCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent SearchKeywordCompleted(Me, New SearchKeywordCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub SearchKeywordAsync(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer)
            Me.SearchKeywordAsync(locationid, keyword, searchtype, pageno, rowperpage, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the delegates, then queues the five-argument call.
        ''' </summary>
        Public Overloads Sub SearchKeywordAsync(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer, ByVal userState As Object)
            If (Me.onBeginSearchKeywordDelegate Is Nothing) Then
                Me.onBeginSearchKeywordDelegate = AddressOf Me.OnBeginSearchKeyword
            End If
            If (Me.onEndSearchKeywordDelegate Is Nothing) Then
                Me.onEndSearchKeywordDelegate = AddressOf Me.OnEndSearchKeyword
            End If
            If (Me.onSearchKeywordCompletedDelegate Is Nothing) Then
                Me.onSearchKeywordCompletedDelegate = AddressOf Me.OnSearchKeywordCompleted
            End If
            ' Example: SearchKeywordAsync(loc, "abc", type, 2, 20) packs {loc, "abc", type, 2,
            ' 20}; 2 and 20 are boxed here and unboxed into pageno and rowperpage by the begin
            ' adapter.
            MyBase.InvokeAsync(Me.onBeginSearchKeywordDelegate, New Object() {locationid, keyword, searchtype, pageno, rowperpage}, Me.onEndSearchKeywordDelegate, Me.onSearchKeywordCompletedDelegate, userState)
        End Sub

        ''' <summary>
        ''' Returns an Integer from the service for the same three string inputs as SearchKeyword,
        ''' without the two Integer arguments.
        ''' </summary>
        Public Function SearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String) As Integer Implements walaiclm3service.ServiceSoap.SearchKeywordTotal
            Return MyBase.Channel.SearchKeywordTotal(locationid, keyword, searchtype)
        End Function

        ''' <summary>
        ''' Starts SearchKeywordTotal; EndSearchKeywordTotal returns the Integer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements walaiclm3service.ServiceSoap.BeginSearchKeywordTotal
            Return MyBase.Channel.BeginSearchKeywordTotal(locationid, keyword, searchtype, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the Integer for the matching Begin call, or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSearchKeywordTotal(ByVal result As System.IAsyncResult) As Integer Implements walaiclm3service.ServiceSoap.EndSearchKeywordTotal
            Return MyBase.Channel.EndSearchKeywordTotal(result)
        End Function

        ''' <summary>
        ''' Reads the three strings from indices 0 to 2 in the order SearchKeywordTotalAsync packs
        ''' them.
        ''' </summary>
        Private Function OnBeginSearchKeywordTotal(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim locationid As String = CType(inValues(0),String)
            Dim keyword As String = CType(inValues(1),String)
            Dim searchtype As String = CType(inValues(2),String)
            Return Me.BeginSearchKeywordTotal(locationid, keyword, searchtype, callback, asyncState)
        End Function

        ''' <summary>
        ''' The Integer result is boxed at index 0, so a failed call leaves Results Nothing rather
        ''' than 0.
        ''' </summary>
        Private Function OnEndSearchKeywordTotal(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Integer = Me.EndSearchKeywordTotal(result)
            Return New Object() {retVal}
        End Function

        ''' <summary>
        ''' Raises SearchKeywordTotalCompleted when subscribed.
        ''' </summary>
        Private Sub OnSearchKeywordTotalCompleted(ByVal state As Object)
            If (Not (Me.SearchKeywordTotalCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of walaiclm3service.ServiceSoap).InvokeAsyncCompletedEventArgs)
                RaiseEvent SearchKeywordTotalCompleted(Me, New SearchKeywordTotalCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub SearchKeywordTotalAsync(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String)
            Me.SearchKeywordTotalAsync(locationid, keyword, searchtype, Nothing)
        End Sub

        ''' <summary>
        ''' Caches the three delegates, then queues the call.
        ''' </summary>
        Public Overloads Sub SearchKeywordTotalAsync(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal userState As Object)
            If (Me.onBeginSearchKeywordTotalDelegate Is Nothing) Then
                Me.onBeginSearchKeywordTotalDelegate = AddressOf Me.OnBeginSearchKeywordTotal
            End If
            If (Me.onEndSearchKeywordTotalDelegate Is Nothing) Then
                Me.onEndSearchKeywordTotalDelegate = AddressOf Me.OnEndSearchKeywordTotal
            End If
            If (Me.onSearchKeywordTotalCompletedDelegate Is Nothing) Then
                Me.onSearchKeywordTotalCompletedDelegate = AddressOf Me.OnSearchKeywordTotalCompleted
            End If
            ' Three-string argument array; all three share a type, so their order is kept only by
            ' matching OnBeginSearchKeywordTotal.
            MyBase.InvokeAsync(Me.onBeginSearchKeywordTotalDelegate, New Object() {locationid, keyword, searchtype}, Me.onEndSearchKeywordTotalDelegate, Me.onSearchKeywordTotalCompletedDelegate, userState)
        End Sub
    End Class

End Namespace
