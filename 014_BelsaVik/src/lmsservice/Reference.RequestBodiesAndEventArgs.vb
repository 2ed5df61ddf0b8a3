' Holds the data contracts and completion arguments for the lmsservice calls to save, delete,
' download and search MARC records. The three request-body classes are serialized under the
' tempuri.org namespace, and their Order values fix the sequence of elements in the message. Each
' completion class keeps the raw values of a finished asynchronous call in an object array. Its
' typed properties first check for an error or a cancellation and then cast one fixed slot of that
' array. Callers should read Error or Cancelled before any result property, because the getters
' throw in either case.
Namespace lmsservice
    
    ''' <summary>
    ''' Members are serialized in Order 0 to 5. The strings and the byte array use EmitDefaultValue
    ''' false, so any of them left as Nothing is dropped from the message rather than sent empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class saveMarcRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public sessionid As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public locationid As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public marcRecord() As Byte
        
        ''' <summary>
        ''' recType has no EmitDefaultValue setting, so it is always written, even when it still
        ''' holds the enum's zero value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public recType As lmsservice.RecordType
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public err As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public repeat As String
        
        ''' <summary>
        ''' Leaves every field at Nothing or the enum's zero value; it suits the serializer and
        ''' callers that fill the fields one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the arguments in contract order. marcRecord keeps the caller's array by
        ''' reference, so later edits to that array before sending show up in the body.
        ''' </summary>
        Public Sub New(ByVal sessionid As String, ByVal locationid As String, ByVal marcRecord() As Byte, ByVal recType As lmsservice.RecordType, ByVal err As String, ByVal repeat As String)
            MyBase.New
            Me.sessionid = sessionid
            Me.locationid = locationid
            Me.marcRecord = marcRecord
            Me.recType = recType
            Me.err = err
            Me.repeat = repeat
        End Sub
    End Class
    
    ''' <summary>
    ''' All four members are strings with EmitDefaultValue false, so a body built with the
    ''' parameterless constructor serializes with no child elements at all.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class delMarcRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public sessionid As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public locationid As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public localbibid As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public err As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal sessionid As String, ByVal locationid As String, ByVal localbibid As String, ByVal err As String)
            MyBase.New
            Me.sessionid = sessionid
            Me.locationid = locationid
            Me.localbibid = localbibid
            Me.err = err
        End Sub
    End Class
    
    ''' <summary>
    ''' Mixes strings, which are dropped when Nothing, with enum and Integer members, which are
    ''' always written. With pageno and perpage left at 0, both still go out as 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class getUCBibRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public searchtype As lmsservice.SearchType
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public keyword As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public locationPrefix As String
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public rectype As lmsservice.RecordType
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public pageno As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public perpage As Integer
        
        ''' <summary>
        ''' totalRecord is sent in the request as well, and a count of the same name comes back in
        ''' slot 0 of getUCBibCompletedEventArgs.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public totalRecord As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies all seven arguments unchanged; paging values are not checked here, so zero or
        ''' negative numbers pass straight into the body.
        ''' </summary>
        Public Sub New(ByVal searchtype As lmsservice.SearchType, ByVal keyword As String, ByVal locationPrefix As String, ByVal rectype As lmsservice.RecordType, ByVal pageno As Integer, ByVal perpage As Integer, ByVal totalRecord As Integer)
            MyBase.New
            Me.searchtype = searchtype
            Me.keyword = keyword
            Me.locationPrefix = locationPrefix
            Me.rectype = rectype
            Me.pageno = pageno
            Me.perpage = perpage
            Me.totalRecord = totalRecord
        End Sub
    End Class
    
    ''' <summary>
    ''' AsyncCompletedEventArgs keeps the exception, the cancelled flag and the userState; this
    ''' subclass adds only the result array.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class downloadMarcCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's raw returned values in a fixed order; the one slot this class reads is
        ''' index 0.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property Result() As Byte()
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, or TargetInvocationException wrapping Error when it failed, so the
                ' cast below runs only for a completed call.
                Me.RaiseExceptionIfNecessary
                ' A value in slot 0 that is not a Byte array raises InvalidCastException; a
                ' Nothing slot comes back as Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as downloadMarcCompletedEventArgs, with the byte array in slot 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class downloadMarcByLocalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Reads four slots: recType at 0, err at 1, repeat at 2 and the Boolean Result at 3. The first
    ''' three mirror the last three members of saveMarcRequestBody.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class saveMarcCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property recType() As lmsservice.RecordType
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 to the RecordType enum; the same error and cancel check guards
                ' every getter in this class.
                Return CType(Me.results(0),lmsservice.RecordType)
            End Get
        End Property
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property repeat() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result sits last, at index 3. If the slot order changes, every getter reads the
                ' wrong value, and Result may fail its Boolean cast.
                Return CType(Me.results(3),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Two slots: err at index 0 and the Boolean Result at index 1.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class delMarcCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Two slots: the Integer count at index 0 and the BibData array at index 1.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class getUCBibCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property totalRecord() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' In Visual Basic, CType of Nothing to Integer gives 0, so an empty slot reads as
                ' a total of 0 rather than throwing.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property Result() As lmsservice.BibData()
            Get
                Me.RaiseExceptionIfNecessary
                ' The BibData array can hold fewer items than totalRecord, since the count is read
                ' from its own slot and not taken from the array's length.
                Return CType(Me.results(1),lmsservice.BibData())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One slot only: the SearchTypePairs array at index 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class getSearchTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''把結果取回，由陣列格式取出
        '''</summary>
        Public ReadOnly Property Result() As lmsservice.SearchTypePairs()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 after the same error and cancel check; a Nothing slot returns
                ' Nothing, not an empty array.
                Return CType(Me.results(0),lmsservice.SearchTypePairs())
            End Get
        End Property
    End Class
End Namespace
