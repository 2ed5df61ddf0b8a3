' Wraps a remote SOAP service as a client proxy with eleven operations, each returning a DataSet.
' Every operation has a blocking function and a pair of Async overloads. The blocking function
' passes its arguments in declaration order to the base Invoke, which sends a document/literal
' wrapped request and returns the response as an object array; slot 0 is then cast to DataSet. The
' Async path hands the same arguments to InvokeAsync with a cached callback, and that callback
' wraps the base completion data and raises the matching Completed event. The constructor and the
' shadowed Url and UseDefaultCredentials properties share one flag, so credentials turned on
' automatically for a localhost endpoint are turned off again when the endpoint moves elsewhere,
' unless the caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NORVILORService
    
    ''' <summary>
    ''' The binding attribute ties every SoapDocumentMethod below to one named SOAP binding.
    ''' DebuggerStepThrough makes the debugger step over these members, so set a breakpoint inside a
    ''' method to inspect a call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NORVILOR ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class NORVILORService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these delegate fields caches the completion callback for one operation. It is
        ''' created on the first Async call for that operation and reused by every later call on the
        ''' same instance, so repeated calls build no new delegate.
        ''' </summary>
        Private getLocationListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getZoneListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVirtualClientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCirListByLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCirListByZoneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCirListByVirtualOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLocationClientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getZoneClientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCirOnLibraryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCirOnLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCirOnZoneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller assigns UseDefaultCredentials, or when the endpoint was not local
        ''' at construction. While it is false, a move from a localhost endpoint to a remote one
        ''' clears default credentials in the Url setter.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowed
            ' Url setter, not straight to the base property, so the credential check below sees
            ' the settings value.
            Me.Url = My.MySettings.Default.AdministrativeTool_NORVILORService_NORVILOR_x0020_Service
            ' Example: a setting on localhost port 8080 counts as local, so default credentials
            ' are switched on; localhost on port 80, or any other host name, does not. A relative
            ' or malformed setting makes the Uri parse throw UriFormatException out of this
            ' constructor.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Writing through the shadowed property marks the choice as explicit, so the next
                ' assignment resets the flag. That reset is what lets the Url setter undo this
                ' automatic choice later.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set at once, so later Url changes never
                ' clear credentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This Shadows the base Url rather than overriding it, so the credential logic runs only
        ''' when the property is reached through a reference typed as this class. Code that holds a
        ''' SoapHttpClientProtocol reference sets the base Url directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when all three hold: the current endpoint
                ' is local, the caller never chose credentials, and the new endpoint is not local.
                ' Example: moving from localhost:8080 to a remote host clears them, while moving
                ' to localhost:9000 keeps them. A malformed new value throws here, before anything
                ' is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the explicit flag stays false and
                    ' a later move back and forth behaves the same way.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The value is stored only after the check, because the check must read the old
                ' endpoint through MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by the caller, true or false, is recorded as an explicit
        ''' choice that the Url setter will then leave alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is set on every write, even one that repeats the current value.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event getLocationListCompleted As getLocationListCompletedEventHandler
        
        '''<remarks/>
        Public Event getZoneListCompleted As getZoneListCompletedEventHandler
        
        '''<remarks/>
        Public Event getVirtualClientCompleted As getVirtualClientCompletedEventHandler
        
        '''<remarks/>
        Public Event getCirListByLocationCompleted As getCirListByLocationCompletedEventHandler
        
        '''<remarks/>
        Public Event getCirListByZoneCompleted As getCirListByZoneCompletedEventHandler
        
        '''<remarks/>
        Public Event getCirListByVirtualCompleted As getCirListByVirtualCompletedEventHandler
        
        '''<remarks/>
        Public Event getLocationClientCompleted As getLocationClientCompletedEventHandler
        
        '''<remarks/>
        Public Event getZoneClientCompleted As getZoneClientCompletedEventHandler
        
        '''<remarks/>
        Public Event getCirOnLibraryCompleted As getCirOnLibraryCompletedEventHandler
        
        '''<remarks/>
        Public Event getCirOnLocationCompleted As getCirOnLocationCompletedEventHandler
        
        '''<remarks/>
        Public Event getCirOnZoneCompleted As getCirOnZoneCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLocationList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLocationList() As System.Data.DataSet
            ' The empty argument array matches an operation with no parameters. Invoke blocks
            ' until the response arrives and throws on a SOAP fault or a transport failure instead
            ' of returning.
            Dim results() As Object = Me.Invoke("getLocationList", New Object(-1) {})
            ' The wrapped response carries a single return value in slot 0. CType yields Nothing
            ' if that slot is Nothing and throws InvalidCastException if it holds something other
            ' than a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getLocationListAsync()
            ' No caller token is passed, so handlers receive Nothing as UserState and cannot tell
            ' overlapping calls of this operation apart.
            Me.getLocationListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getLocationListAsync(ByVal userState As Object)
            ' The delegate is built only once per instance; every later call reuses it.
            If (Me.getLocationListOperationCompleted Is Nothing) Then
                Me.getLocationListOperationCompleted = AddressOf Me.OngetLocationListOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback runs when the response or an error
            ' arrives, posted through the async operation captured at this point, so in a UI
            ' application it runs on the thread that started the call.
            Me.InvokeAsync("getLocationList", New Object(-1) {}, Me.getLocationListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base InvokeCompletedEventArgs typed as Object, because SendOrPostCallback
        ''' takes a single Object argument.
        ''' </summary>
        Private Sub OngetLocationListOperationCompleted(ByVal arg As Object)
            ' getLocationListCompletedEvent is the hidden backing delegate that VB declares for
            ' the event. When no handler is attached, the result of the call, including any Error,
            ' is discarded.
            If (Not (Me.getLocationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged and nothing is
                ' cast here, so a failed or cancelled call still reaches the handler.
                RaiseEvent getLocationListCompleted(Me, New getLocationListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getZoneList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getZoneList(ByVal locationid As String) As System.Data.DataSet
            ' locationid is the only element of the argument array. Invoke matches arguments to
            ' the remote parameters by position, so the order here must follow the parameter list.
            Dim results() As Object = Me.Invoke("getZoneList", New Object() {locationid})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getZoneListAsync(ByVal locationid As String)
            ' Forwards to the two-argument overload with no state token.
            Me.getZoneListAsync(locationid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getZoneListAsync(ByVal locationid As String, ByVal userState As Object)
            If (Me.getZoneListOperationCompleted Is Nothing) Then
                Me.getZoneListOperationCompleted = AddressOf Me.OngetZoneListOperationCompleted
            End If
            ' Uses the same argument array as the blocking call, so both paths send an identical
            ' request body.
            Me.InvokeAsync("getZoneList", New Object() {locationid}, Me.getZoneListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetZoneListOperationCompleted(ByVal arg As Object)
            ' Uses the same guard as every completion handler here: the event is raised only when
            ' a handler is attached.
            If (Not (Me.getZoneListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getZoneListCompleted(Me, New getZoneListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getVirtualClient", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getVirtualClient(ByVal zoneid As String) As System.Data.DataSet
            ' zoneid is sent as given. Nothing and the empty string are not checked on the client,
            ' so any rule about them is left to the remote side.
            Dim results() As Object = Me.Invoke("getVirtualClient", New Object() {zoneid})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getVirtualClientAsync(ByVal zoneid As String)
            Me.getVirtualClientAsync(zoneid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVirtualClientAsync(ByVal zoneid As String, ByVal userState As Object)
            If (Me.getVirtualClientOperationCompleted Is Nothing) Then
                Me.getVirtualClientOperationCompleted = AddressOf Me.OngetVirtualClientOperationCompleted
            End If
            ' This can be started again while an earlier call is still running. Results then
            ' arrive through the same event and can be told apart only by userState.
            Me.InvokeAsync("getVirtualClient", New Object() {zoneid}, Me.getVirtualClientOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVirtualClientOperationCompleted(ByVal arg As Object)
            If (Not (Me.getVirtualClientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation-specific args object is built from the four base values, in the
                ' same order as for every other operation.
                RaiseEvent getVirtualClientCompleted(Me, New getVirtualClientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCirListByLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCirListByLocation(ByVal locationid As String, ByVal date1 As String, ByVal date2 As String) As System.Data.DataSet
            ' date1 and date2 are plain strings, so their format is whatever the remote operation
            ' accepts; nothing is parsed or checked here. The order locationid, date1, date2 must
            ' stay aligned with the remote parameters.
            Dim results() As Object = Me.Invoke("getCirListByLocation", New Object() {locationid, date1, date2})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCirListByLocationAsync(ByVal locationid As String, ByVal date1 As String, ByVal date2 As String)
            ' Forwards to the four-argument overload with Nothing as state.
            Me.getCirListByLocationAsync(locationid, date1, date2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCirListByLocationAsync(ByVal locationid As String, ByVal date1 As String, ByVal date2 As String, ByVal userState As Object)
            If (Me.getCirListByLocationOperationCompleted Is Nothing) Then
                Me.getCirListByLocationOperationCompleted = AddressOf Me.OngetCirListByLocationOperationCompleted
            End If
            ' The three values go in the same order as in the blocking call.
            Me.InvokeAsync("getCirListByLocation", New Object() {locationid, date1, date2}, Me.getCirListByLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCirListByLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCirListByLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler should check Error and Cancelled before reading the result, because
                ' both are passed through unchanged.
                RaiseEvent getCirListByLocationCompleted(Me, New getCirListByLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCirListByZone", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCirListByZone(ByVal zoneid As String, ByVal date1 As String, ByVal date2 As String) As System.Data.DataSet
            ' Same shape as the location variant, with zoneid in the first position.
            Dim results() As Object = Me.Invoke("getCirListByZone", New Object() {zoneid, date1, date2})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCirListByZoneAsync(ByVal zoneid As String, ByVal date1 As String, ByVal date2 As String)
            Me.getCirListByZoneAsync(zoneid, date1, date2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCirListByZoneAsync(ByVal zoneid As String, ByVal date1 As String, ByVal date2 As String, ByVal userState As Object)
            If (Me.getCirListByZoneOperationCompleted Is Nothing) Then
                Me.getCirListByZoneOperationCompleted = AddressOf Me.OngetCirListByZoneOperationCompleted
            End If
            ' The callback field is specific to this operation, so its completions never raise
            ' another operation's event.
            Me.InvokeAsync("getCirListByZone", New Object() {zoneid, date1, date2}, Me.getCirListByZoneOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCirListByZoneOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCirListByZoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCirListByZoneCompleted(Me, New getCirListByZoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCirListByVirtual", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCirListByVirtual(ByVal virtualid As String, ByVal date1 As String, ByVal date2 As String) As System.Data.DataSet
            ' virtualid comes first, then the two date strings, all sent as strings without
            ' conversion.
            Dim results() As Object = Me.Invoke("getCirListByVirtual", New Object() {virtualid, date1, date2})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCirListByVirtualAsync(ByVal virtualid As String, ByVal date1 As String, ByVal date2 As String)
            Me.getCirListByVirtualAsync(virtualid, date1, date2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCirListByVirtualAsync(ByVal virtualid As String, ByVal date1 As String, ByVal date2 As String, ByVal userState As Object)
            If (Me.getCirListByVirtualOperationCompleted Is Nothing) Then
                Me.getCirListByVirtualOperationCompleted = AddressOf Me.OngetCirListByVirtualOperationCompleted
            End If
            ' If userState is Nothing, any later CancelAsync call cannot single out this request
            ' by a token of its own.
            Me.InvokeAsync("getCirListByVirtual", New Object() {virtualid, date1, date2}, Me.getCirListByVirtualOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCirListByVirtualOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCirListByVirtualCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the thread chosen by the async operation captured when the call was
                ' started, not necessarily the network thread.
                RaiseEvent getCirListByVirtualCompleted(Me, New getCirListByVirtualCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLocationClient", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLocationClient() As System.Data.DataSet
            ' Takes no arguments, like getLocationList, and likewise expects a DataSet in slot 0
            ' of the response.
            Dim results() As Object = Me.Invoke("getLocationClient", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getLocationClientAsync()
            Me.getLocationClientAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getLocationClientAsync(ByVal userState As Object)
            If (Me.getLocationClientOperationCompleted Is Nothing) Then
                Me.getLocationClientOperationCompleted = AddressOf Me.OngetLocationClientOperationCompleted
            End If
            ' The empty array must stay empty; adding a value would send an element that the
            ' remote operation does not declare.
            Me.InvokeAsync("getLocationClient", New Object(-1) {}, Me.getLocationClientOperationCompleted, userState)
        End Sub
        
        Private Sub OngetLocationClientOperationCompleted(ByVal arg As Object)
            If (Not (Me.getLocationClientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Dropped silently if no handler is attached, as in every completion handler here.
                RaiseEvent getLocationClientCompleted(Me, New getLocationClientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getZoneClient", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getZoneClient(ByVal locationid As String) As System.Data.DataSet
            ' The SOAP action in the attribute, not the parameter name, selects the remote
            ' operation, so this and getZoneList send the same single argument to different
            ' operations.
            Dim results() As Object = Me.Invoke("getZoneClient", New Object() {locationid})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getZoneClientAsync(ByVal locationid As String)
            Me.getZoneClientAsync(locationid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getZoneClientAsync(ByVal locationid As String, ByVal userState As Object)
            If (Me.getZoneClientOperationCompleted Is Nothing) Then
                Me.getZoneClientOperationCompleted = AddressOf Me.OngetZoneClientOperationCompleted
            End If
            ' Starts the call without waiting; the result comes only through
            ' getZoneClientCompleted.
            Me.InvokeAsync("getZoneClient", New Object() {locationid}, Me.getZoneClientOperationCompleted, userState)
        End Sub
        
        Private Sub OngetZoneClientOperationCompleted(ByVal arg As Object)
            If (Not (Me.getZoneClientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object carries the raw result array; how it exposes the DataSet is
                ' defined by that args type.
                RaiseEvent getZoneClientCompleted(Me, New getZoneClientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCirOnLibrary", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCirOnLibrary(ByVal date1 As String, ByVal date2 As String) As System.Data.DataSet
            ' Sends two date strings only, with no location or zone argument.
            Dim results() As Object = Me.Invoke("getCirOnLibrary", New Object() {date1, date2})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCirOnLibraryAsync(ByVal date1 As String, ByVal date2 As String)
            Me.getCirOnLibraryAsync(date1, date2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCirOnLibraryAsync(ByVal date1 As String, ByVal date2 As String, ByVal userState As Object)
            If (Me.getCirOnLibraryOperationCompleted Is Nothing) Then
                Me.getCirOnLibraryOperationCompleted = AddressOf Me.OngetCirOnLibraryOperationCompleted
            End If
            ' As with the other operations, an error is reported through the completion event
            ' rather than thrown here.
            Me.InvokeAsync("getCirOnLibrary", New Object() {date1, date2}, Me.getCirOnLibraryOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCirOnLibraryOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCirOnLibraryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCirOnLibraryCompleted(Me, New getCirOnLibraryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCirOnLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCirOnLocation(ByVal locationid As String, ByVal date1 As String, ByVal date2 As String) As System.Data.DataSet
            ' Same argument order as getCirListByLocation, but a different SOAP action, so the
            ' remote side treats it as a separate operation.
            Dim results() As Object = Me.Invoke("getCirOnLocation", New Object() {locationid, date1, date2})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCirOnLocationAsync(ByVal locationid As String, ByVal date1 As String, ByVal date2 As String)
            Me.getCirOnLocationAsync(locationid, date1, date2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCirOnLocationAsync(ByVal locationid As String, ByVal date1 As String, ByVal date2 As String, ByVal userState As Object)
            If (Me.getCirOnLocationOperationCompleted Is Nothing) Then
                Me.getCirOnLocationOperationCompleted = AddressOf Me.OngetCirOnLocationOperationCompleted
            End If
            ' The three arguments are captured in a new array on each call, so later changes to
            ' the caller's variables don't affect a call already in progress.
            Me.InvokeAsync("getCirOnLocation", New Object() {locationid, date1, date2}, Me.getCirOnLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCirOnLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCirOnLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCirOnLocationCompleted(Me, New getCirOnLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCirOnZone", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCirOnZone(ByVal locationid As String, ByVal zoneid As String, ByVal date1 As String, ByVal date2 As String) As System.Data.DataSet
            ' The order is locationid, zoneid, date1, date2. Because all four are strings,
            ' swapping the two ids would still compile, so keep this order matched to the remote
            ' parameters.
            Dim results() As Object = Me.Invoke("getCirOnZone", New Object() {locationid, zoneid, date1, date2})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCirOnZoneAsync(ByVal locationid As String, ByVal zoneid As String, ByVal date1 As String, ByVal date2 As String)
            ' Forwards to the five-argument overload with Nothing as state.
            Me.getCirOnZoneAsync(locationid, zoneid, date1, date2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCirOnZoneAsync(ByVal locationid As String, ByVal zoneid As String, ByVal date1 As String, ByVal date2 As String, ByVal userState As Object)
            If (Me.getCirOnZoneOperationCompleted Is Nothing) Then
                Me.getCirOnZoneOperationCompleted = AddressOf Me.OngetCirOnZoneOperationCompleted
            End If
            ' The callback is the field cached just above, shared by every getCirOnZone call on
            ' this instance.
            Me.InvokeAsync("getCirOnZone", New Object() {locationid, zoneid, date1, date2}, Me.getCirOnZoneOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCirOnZoneOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCirOnZoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This is the last of the eleven completion handlers, and it follows the same
                ' pattern as the others.
                RaiseEvent getCirOnZoneCompleted(Me, New getCirOnZoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes straight through to the base method. userState must be the same object given
            ' to an Async overload; calls started through the overloads without a state argument
            ' carry Nothing.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local for the credential rules: it returns true
        ''' only for the host name localhost, in any letter case, on port 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing url counts as not local and never reaches the Uri parse.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string throws UriFormatException here, and the exception
            ' reaches the constructor or the Url setter that called this.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
