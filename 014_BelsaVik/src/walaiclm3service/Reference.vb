' Defines the data shape and the asynchronous result holders used when talking to a SOAP-style web
' service. ItemPart carries one item's values in a fixed XML element order and reports each change
' through PropertyChanged. Each *CompletedEventArgs class stores the error, cancellation flag and
' caller state in AsyncCompletedEventArgs, and keeps the call's returned values in an Object
' array. Its typed properties first rethrow any failure or cancellation, then cast one fixed slot
' of that array. Whoever builds an args object must therefore fill the slots in the order its
' properties read them.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace walaiclm3service
    
    ''' <summary>
    ''' Holds one item record for XML serialization under the namespace named in XmlTypeAttribute.
    ''' Every public property writes to its private field and then notifies listeners, so bound
    ''' controls or other observers see each edit.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemPart
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' These backing fields hold the values as given, with no validation. Until set, strings
        ''' are Nothing, Doubles are 0 and the Boolean is False. The serializer writes those
        ''' defaults like any other value.
        ''' </summary>
        Private txtBarcodeField As String
        
        Private txtAccessField As String
        
        Private cmbCallNoField As String
        
        Private txtVolumeField As String
        
        ''' <summary>
        ''' Copy count is kept as a Double, so a value such as 2.5 is stored and serialized as is.
        ''' Nothing here rounds it to a whole number.
        ''' </summary>
        Private nudCopyField As Double
        
        Private cmbItemClassField As String
        
        Private cmbCollectionField As String
        
        Private cmbLocationField As String
        
        Private cmbCurLocateField As String
        
        Private cmbItemStatusField As String
        
        Private nudPriceField As Double
        
        Private cmbItemSourceField As String
        
        Private txtPublicNoteField As String
        
        Private txtStaffNoteField As String
        
        Private txtCiMessageField As String
        
        Private txtCoMessageField As String
        
        Private rdbByPolicyField As Boolean
        
        Private nudMaxItemField As Double
        
        Private txtEventNoteField As String
        
        ''' <summary>
        ''' XmlSerializer writes elements in the Order sequence 0 through 18 declared on these
        ''' properties. Once Order is used on one member it must be set on every serialized member,
        ''' or the serializer rejects the type. Any new property needs its own Order, and
        ''' renumbering changes the element sequence the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property txtBarcode() As String
            Get
                Return Me.txtBarcodeField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' txtBarcode already gets the new value. There is no equality check, so assigning
                ' the same value again still raises the event.
                Me.txtBarcodeField = value
                ' The string passed must match the property name exactly. Listeners filter by that
                ' name, so a misspelling would still fire the event but no binding would refresh.
                Me.RaisePropertyChanged("txtBarcode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property txtAccess() As String
            Get
                Return Me.txtAccessField
            End Get
            Set
                Me.txtAccessField = value
                Me.RaisePropertyChanged("txtAccess")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property cmbCallNo() As String
            Get
                Return Me.cmbCallNoField
            End Get
            Set
                Me.cmbCallNoField = value
                Me.RaisePropertyChanged("cmbCallNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property txtVolume() As String
            Get
                Return Me.txtVolumeField
            End Get
            Set
                Me.txtVolumeField = value
                Me.RaisePropertyChanged("txtVolume")
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the string fields, a numeric property can never be Nothing. An unset copy count
        ''' is serialized as 0, not left out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property nudCopy() As Double
            Get
                Return Me.nudCopyField
            End Get
            Set
                Me.nudCopyField = value
                Me.RaisePropertyChanged("nudCopy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property cmbItemClass() As String
            Get
                Return Me.cmbItemClassField
            End Get
            Set
                Me.cmbItemClassField = value
                Me.RaisePropertyChanged("cmbItemClass")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property cmbCollection() As String
            Get
                Return Me.cmbCollectionField
            End Get
            Set
                Me.cmbCollectionField = value
                Me.RaisePropertyChanged("cmbCollection")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property cmbLocation() As String
            Get
                Return Me.cmbLocationField
            End Get
            Set
                Me.cmbLocationField = value
                Me.RaisePropertyChanged("cmbLocation")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property cmbCurLocate() As String
            Get
                Return Me.cmbCurLocateField
            End Get
            Set
                Me.cmbCurLocateField = value
                Me.RaisePropertyChanged("cmbCurLocate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property cmbItemStatus() As String
            Get
                Return Me.cmbItemStatusField
            End Get
            Set
                Me.cmbItemStatusField = value
                Me.RaisePropertyChanged("cmbItemStatus")
            End Set
        End Property
        
        ''' <summary>
        ''' The price is a Double, so decimal amounts such as 12.5 are kept in binary floating
        ''' point. They are not held in an exact decimal type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property nudPrice() As Double
            Get
                Return Me.nudPriceField
            End Get
            Set
                Me.nudPriceField = value
                Me.RaisePropertyChanged("nudPrice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property cmbItemSource() As String
            Get
                Return Me.cmbItemSourceField
            End Get
            Set
                Me.cmbItemSourceField = value
                Me.RaisePropertyChanged("cmbItemSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property txtPublicNote() As String
            Get
                Return Me.txtPublicNoteField
            End Get
            Set
                Me.txtPublicNoteField = value
                Me.RaisePropertyChanged("txtPublicNote")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property txtStaffNote() As String
            Get
                Return Me.txtStaffNoteField
            End Get
            Set
                Me.txtStaffNoteField = value
                Me.RaisePropertyChanged("txtStaffNote")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property txtCiMessage() As String
            Get
                Return Me.txtCiMessageField
            End Get
            Set
                Me.txtCiMessageField = value
                Me.RaisePropertyChanged("txtCiMessage")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property txtCoMessage() As String
            Get
                Return Me.txtCoMessageField
            End Get
            Set
                Me.txtCoMessageField = value
                Me.RaisePropertyChanged("txtCoMessage")
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean always has a value, so an unset flag goes out as False rather than being
        ''' absent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property rdbByPolicy() As Boolean
            Get
                Return Me.rdbByPolicyField
            End Get
            Set
                Me.rdbByPolicyField = value
                Me.RaisePropertyChanged("rdbByPolicy")
            End Set
        End Property
        
        ''' <summary>
        ''' The maximum item count is a Double like nudCopy. The setter does not check its range or
        ''' whether it is a whole number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property nudMaxItem() As Double
            Get
                Return Me.nudMaxItemField
            End Get
            Set
                Me.nudMaxItemField = value
                Me.RaisePropertyChanged("nudMaxItem")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property txtEventNote() As String
            Get
                Return Me.txtEventNoteField
            End Get
            Set
                Me.txtEventNoteField = value
                Me.RaisePropertyChanged("txtEventNote")
            End Set
        End Property
        
        ''' <summary>
        ''' VB creates a hidden field named PropertyChangedEvent for this event.
        ''' RaisePropertyChanged reads that field directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This method is Protected so derived classes can raise notifications for their own
        ''' properties through the same path. Each setter above calls it with its own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local first. If the last handler unsubscribes between
            ' the check and the call, the invoke still uses the non-null copy and does not throw
            ' NullReferenceException.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the field is Nothing and the change is silent. This is the
            ' normal case for an object just built by the deserializer.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the outcome of the GetMaxBibid asynchronous call, whose single return value is a
    ''' string in slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetMaxBibidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This array holds the call's return values by position. It is stored by reference, so
        ''' later changes to the caller's array show through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base class keeps exception, cancelled and userState. The results array is stored
        ''' without checks, so a Nothing or short array only fails when a property reads it.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException if the call was
                ' cancelled. If an error was recorded, it throws TargetInvocationException
                ' wrapping that error. A caller should test Error and Cancelled before reading
                ' Result.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String follows VB conversion rules. Nothing stays Nothing,
                ' and a boxed Integer 42 would come back as "42".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of GetMaxItemid. It has the same shape as the bib variant: one string in
    ''' slot 0, checked for error and cancellation before the cast.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetMaxItemidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the DataTable returned by GetDataFromBibid. The table comes back as delivered and is
    ''' not copied.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetDataFromBibidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' Casting Object to DataTable returns Nothing if the slot is Nothing. Any other
                ' type in the slot throws InvalidCastException.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the string result of CheckRepeat in slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class CheckRepeatCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' CheckMessageRepeat returns four values, so this args class reads four slots: 0 is isRepeat,
    ''' 1 is BIBID, 2 is repeatNote and 3 is the return string. The array must have at least four
    ''' elements in exactly that order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class CheckMessageRepeatCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property isRepeat() As Boolean
            Get
                ' Each of the four properties runs the error check on its own. Reading any one of
                ' them after a failed or cancelled call throws, not only Result.
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to False here. A boxed string such as "True" would be
                ' parsed by VB's Boolean conversion.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property BIBID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' BIBID comes from slot 1. A results array of length 1 makes this read throw
                ' IndexOutOfRangeException, even though isRepeat works.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property repeatNote() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The method's own return value sits last, at slot 3, after the three output
                ' values.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The server time arrives as a string in slot 0, not as a DateTime. Callers must parse it
    ''' themselves and deal with whatever format the service sends.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetServerDateTimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the DataTable of basic bib information from slot 0. Casting rules match the other
    ''' DataTable results.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetBibBasicInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the items table returned by GetItemByBib. An empty result may be an empty table or
    ''' Nothing, depending on what the service placed in slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetItemByBibCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the call-number table returned by GetCallNoByBib. Result rethrows any recorded error
    ''' before casting slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetCallNoByBibCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the table returned by GetItemExcludeMe. It has the same single-slot DataTable shape as
    ''' the other table results.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetItemExcludeMeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the table returned by GetAccompany from slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetAccompanyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds ExistBarcode's Boolean answer from slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ExistBarcodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to False. That cannot be told apart from a real "does
                ' not exist" answer here, so check Error and Cancelled first.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' CreateBib returns a string in slot 0. Result gives Nothing if the service returned no value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class CreateBibCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddItem reports its outcome as a Boolean in slot 0. As with ExistBarcode, a missing value
    ''' reads as False.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class AddItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds one table returned by SearchKeyword. The total count comes from a separate call whose
    ''' args class follows.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SearchKeywordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the Integer count returned by SearchKeywordTotal from slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SearchKeywordTotalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' VB's Integer conversion turns Nothing into 0 and parses a numeric string, so
                ' "15" gives 15. It rounds a Double half to even, so 2.5 gives 2 and 3.5 gives 4.
                ' A value beyond Integer range throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
End Namespace
