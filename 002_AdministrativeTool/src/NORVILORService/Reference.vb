' Returns the outcome of asynchronous calls, each of which yields a System.Data.DataSet, to the
' code that subscribed to their completion. Each call has a pair of types: an event-args class and
' a delegate. The event-args class holds the raw result array along with the error, cancellation
' flag and caller state that AsyncCompletedEventArgs keeps. The delegate fixes the handler
' signature that receives that class. Result first rethrows any stored error or cancellation and
' only then unpacks the single DataSet, so handlers read it only after the call has finished.
' Option Strict Off allows late binding and implicit narrowing, but every cast here is written out
' with CType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NORVILORService
    
    ''' <summary>
    ''' Holds the completion data for the location-list call. Every class below has this same shape,
    ''' so any change to how results are unpacked must be repeated in each one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLocationListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw return values of the call. Result reads only index 0, so any further
        ''' elements are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly, so subscribers receive instances but cannot
        ''' create them. The base constructor stores exception, cancelled and userState for
        ''' RaiseExceptionIfNecessary to inspect later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored without any check, so a Nothing or empty array is only noticed
            ' when Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Gives back Nothing when element 0 is Nothing, because CType of Nothing to a reference
        ''' type yields Nothing. A non-DataSet element raises InvalidCastException instead.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' The order matters here. Rethrowing first means a stored Error surfaces wrapped
                ' in TargetInvocationException, and a cancellation surfaces as
                ' InvalidOperationException, rather than as whatever the index or cast below would
                ' throw.
                Me.RaiseExceptionIfNecessary
                ' Worked cases: results = {ds} returns ds; results = {} throws
                ' IndexOutOfRangeException; results = Nothing throws NullReferenceException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' A handler receives the sender and the typed args. Reading e.Result inside the handler is
    ''' where a failed call's exception appears, so testing e.Error or e.Cancelled first avoids that
    ''' throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getLocationListCompletedEventHandler(ByVal sender As Object, ByVal e As getLocationListCompletedEventArgs)
    
    ''' <summary>
    ''' This is the zone-list counterpart. It differs from the location-list class only in its type
    ''' name, and that name is what binds it to its own delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getZoneListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Only assembly code can construct this class, so the exception and cancellation state a
        ''' handler sees are exactly what the caller passed in.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Nothing clears the stored exception, so each read of Result on a failed call
                ' throws again.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' A method can be attached only if it takes an Object followed by exactly
    ''' getZoneListCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getZoneListCompletedEventHandler(ByVal sender As Object, ByVal e As getZoneListCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the virtual-client call's outcome. results(0) is the only element it consumes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVirtualClientCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' If element 0 holds something other than a DataSet, this cast fails with
                ' InvalidCastException rather than returning Nothing.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This handler type pairs with getVirtualClientCompletedEventArgs and with no other args
    ''' class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getVirtualClientCompletedEventHandler(ByVal sender As Object, ByVal e As getVirtualClientCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the by-location list call, using the same single-DataSet unpacking.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCirListByLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState comes back unchanged through UserState, which lets a handler match this
        ''' completion to the call that started it when several are outstanding.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the by-location list completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getCirListByLocationCompletedEventHandler(ByVal sender As Object, ByVal e As getCirListByLocationCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the by-zone list call. Its Result behaves exactly like the other
    ''' getters here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCirListByZoneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' This also throws when Cancelled is True and Error is Nothing, so a cancelled
                ' call never yields a DataSet.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the by-zone list completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getCirListByZoneCompletedEventHandler(ByVal sender As Object, ByVal e As getCirListByZoneCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the by-virtual list call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCirListByVirtualCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result gives no cached copy; each read repeats the check and the cast on the same stored
        ''' array.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the by-virtual list completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getCirListByVirtualCompletedEventHandler(ByVal sender As Object, ByVal e As getCirListByVirtualCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the location-client call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getLocationClientCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0 is fixed; a results array with more than one element still yields only
                ' the first.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the location-client completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getLocationClientCompletedEventHandler(ByVal sender As Object, ByVal e As getLocationClientCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the zone-client call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getZoneClientCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the zone-client completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getZoneClientCompletedEventHandler(ByVal sender As Object, ByVal e As getZoneClientCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the library call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCirOnLibraryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' exception and cancelled are independent arguments; when both are set,
        ''' RaiseExceptionIfNecessary reports the error rather than the cancellation.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the library completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getCirOnLibraryCompletedEventHandler(ByVal sender As Object, ByVal e As getCirOnLibraryCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the location call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCirOnLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' When both Error and Cancelled are clear, this check passes and control reaches
                ' the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the location completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getCirOnLocationCompletedEventHandler(ByVal sender As Object, ByVal e As getCirOnLocationCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of the zone call, the last of the pairs, and follows the same unpacking
    ''' rules.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCirOnZoneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' As with every Result here, the DataSet is exposed only after the error and cancellation
        ''' check has passed.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the zone completion, paired with getCirOnZoneCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub getCirOnZoneCompletedEventHandler(ByVal sender As Object, ByVal e As getCirOnZoneCompletedEventArgs)
    
End Namespace
