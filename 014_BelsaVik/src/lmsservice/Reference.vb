' Defines the data and message types exchanged with a web service in one shared service namespace:
' three data contracts (LibrarianInfo, BibData, SearchTypePairs) and the request and reply
' wrappers for logOn. Each data contract keeps its values in private fields and exposes them
' through properties whose setters raise PropertyChanged only when the stored value changes. A
' logOn request travels as logOnRequest, whose Body holds a logOnRequestBody with user and pwd,
' and the reply is read into logOnResponse and its Body. Element names, namespaces and Order
' values fix the XML shape both sides must agree on.
Option Strict On
Option Explicit On


Namespace lmsservice
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="LibrarianInfo", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class LibrarianInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The extension data is excluded from binary serialization. Under the data contract
        ''' serializer it holds members the service sends that this class does not declare, and
        ''' writes them back unchanged when the object is sent again.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field, leaving
        ''' it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SessionIDField As String
        
        ''' <summary>
        ''' Binary serialization under Serializable writes the private fields by their own names,
        ''' while the data contract serializer uses the public property names, so renaming a field
        ''' breaks reading binary data saved earlier but leaves the service messages unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LogonTimeField As String
        
        ''' <summary>
        ''' No field has an initializer, so a new LibrarianInfo holds Nothing in every member until
        ''' it is set or deserialized, and each member still Nothing is then left out of an outgoing
        ''' message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LibrarianIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LocationIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LocationPrefixField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CtrlTagField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UploadLinkField As String
        
        ''' <summary>
        ''' FtpUsr and FtpPwd are stored and returned as given; nothing in this class transforms
        ''' them, so the message carries the same text the caller assigned.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FtpUsrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FtpPwdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DownloadLinkField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrMessageField As String
        
        ''' <summary>
        ''' Browsable(false) hides this member from property grids. Clearing it drops any undeclared
        ''' members before the object is returned to the service.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns the stored object unchanged; it stays Nothing until the serializer fills
                ' it with undeclared incoming members or a caller assigns one.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the data members, this setter makes no comparison and raises no
                ' PropertyChanged event, so bound controls are not told when extension data
                ' changes.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue:=false leaves a Nothing value out of the message instead of writing a
        ''' nil element. A member missing on read stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property SessionID() As String
            Get
                ' Getters in these classes only return the field; they never compute, copy or
                ' default a value, so a Nothing stays Nothing for the caller.
                Return Me.SessionIDField
            End Get
            Set
                ' ReferenceEquals compares string instances, not their text. Assigning an equal
                ' string held in a different instance still raises PropertyChanged. Assigning the
                ' same instance, or Nothing over Nothing, raises nothing.
                If (Object.ReferenceEquals(Me.SessionIDField, value) <> true) Then
                    ' The field is written before the event is raised, so a handler that reads
                    ' SessionID back already sees the new value; every setter in these classes
                    ' keeps this order.
                    Me.SessionIDField = value
                    Me.RaisePropertyChanged("SessionID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Members without Order are written first, then ascending Order values. The wire sequence
        ''' is SessionID, LogonTime (1), LibrarianID (2) and so on through ErrMessage (12). Changing
        ''' an Order value changes the element sequence the service receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property LogonTime() As String
            Get
                ' Returned exactly as stored; LogonTime is text, so any date parsing or formatting
                ' is left to the code that reads it.
                Return Me.LogonTimeField
            End Get
            Set
                ' A handler hears only changes made after it subscribes. Setting Nothing over a
                ' non-Nothing value counts as a change and raises the event.
                If (Object.ReferenceEquals(Me.LogonTimeField, value) <> true) Then
                    Me.LogonTimeField = value
                    Me.RaisePropertyChanged("LogonTime")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Any String is accepted here, including an empty one; the only test before storing is the
        ''' identity check in the setter.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property LibrarianID() As String
            Get
                Return Me.LibrarianIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LibrarianIDField, value) <> true) Then
                    Me.LibrarianIDField = value
                    Me.RaisePropertyChanged("LibrarianID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Because Nothing members are omitted, the element count varies: with only SessionID and
        ''' GroupID set, the message holds two elements, SessionID then GroupID, and the missing
        ''' Order values leave no gaps or placeholders.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property GroupID() As String
            Get
                Return Me.GroupIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GroupIDField, value) <> true) Then
                    ' Handlers run synchronously inside this setter; if one throws, the exception
                    ' leaves the setter after GroupIDField has already changed, so the new value
                    ' stays stored.
                    Me.GroupIDField = value
                    Me.RaisePropertyChanged("GroupID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue:=false omits only the String default, Nothing; an empty string is not
        ''' the default and is still written as an empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property LocationID() As String
            Get
                Return Me.LocationIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LocationIDField, value) <> true) Then
                    Me.LocationIDField = value
                    Me.RaisePropertyChanged("LocationID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The name passed to RaisePropertyChanged is a literal, so renaming this property without
        ''' editing the string leaves bound controls waiting for a name that is never raised.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property LocationPrefix() As String
            Get
                Return Me.LocationPrefixField
            End Get
            Set
                ' Object.ReferenceEquals is shared and calls no method on the field, so the check
                ' works when either the stored value or the new one is Nothing.
                If (Object.ReferenceEquals(Me.LocationPrefixField, value) <> true) Then
                    Me.LocationPrefixField = value
                    Me.RaisePropertyChanged("LocationPrefix")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sets no Name, so the element name is the property name; renaming CtrlTag
        ''' renames the element the service expects, and an incoming element under the old name
        ''' would land in ExtensionData instead.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property CtrlTag() As String
            Get
                Return Me.CtrlTagField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CtrlTagField, value) <> true) Then
                    Me.CtrlTagField = value
                    Me.RaisePropertyChanged("CtrlTag")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' UserName and LibrarianID are independent fields; nothing here derives one from the other
        ''' or keeps them in step.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property UserName() As String
            Get
                Return Me.UserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UserNameField, value) <> true) Then
                    Me.UserNameField = value
                    Me.RaisePropertyChanged("UserName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Changing this Order to 12 would tie it with ErrMessage, and tied members are sorted by
        ''' name, so ErrMessage would then come before UploadLink on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Property UploadLink() As String
            Get
                Return Me.UploadLinkField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UploadLinkField, value) <> true) Then
                    Me.UploadLinkField = value
                    Me.RaisePropertyChanged("UploadLink")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With FtpUsr left Nothing its element is simply missing, and FtpPwd follows whichever
        ''' earlier member was written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property FtpUsr() As String
            Get
                Return Me.FtpUsrField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FtpUsrField, value) <> true) Then
                    Me.FtpUsrField = value
                    Me.RaisePropertyChanged("FtpUsr")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Held in memory as given for the object's lifetime and written into data contract
        ''' messages whenever it is not Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property FtpPwd() As String
            Get
                Return Me.FtpPwdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FtpPwdField, value) <> true) Then
                    Me.FtpPwdField = value
                    Me.RaisePropertyChanged("FtpPwd")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 11: in a message with every member set, the tail runs UploadLink, FtpUsr, FtpPwd,
        ''' DownloadLink, then ErrMessage.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property DownloadLink() As String
            Get
                Return Me.DownloadLinkField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DownloadLinkField, value) <> true) Then
                    Me.DownloadLinkField = value
                    Me.RaisePropertyChanged("DownloadLink")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ErrMessage has the highest Order, so it is written last. A new member added without
        ''' Order would not follow it; it would join SessionID at the front, sorted by name among
        ''' the unordered members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property ErrMessage() As String
            Get
                Return Me.ErrMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrMessageField, value) <> true) Then
                    Me.ErrMessageField = value
                    Me.RaisePropertyChanged("ErrMessage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Bound controls listen to this event to refresh when a property changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The handler is copied to a local first, so a handler removed on another thread between
        ''' the check and the call cannot cause a call through Nothing. PropertyChangedEvent is the
        ''' field VB declares behind the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Not binds more loosely than Is, so this reads as Not (propertyChanged Is Nothing):
            ' the call happens only when at least one handler is attached.
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender argument is this object, so one handler attached to several instances
                ' can tell which of them changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BibData", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class BibData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' No member of this class sets Order, so elements go on the wire in alphabetical order by
        ''' name, and renaming a property moves its element. The declared order is already
        ''' alphabetical: Author, CallNumber, ISBNISSN, Language, LocalBibID, Location, and so on up
        ''' to UCBibID.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Sixteen String fields back sixteen properties one to one; apart from ExtensionData and
        ''' the event's handlers a BibData holds nothing else, and every field starts as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AuthorField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CallNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ISBNISSNField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LocalBibIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LocationField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MasterField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MaterialTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PublicationPlaceField As String
        
        ''' <summary>
        ''' Held as a String, so no year is parsed or range-checked; any text, including an empty
        ''' string, is stored and sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PublicationYearField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PublisherField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SubjectField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SymbolField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TagsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UCBibIDField As String
        
        ''' <summary>
        ''' The same pass-through ExtensionData as in LibrarianInfo; the serializer, not this class,
        ''' decides what goes into it.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As in LibrarianInfo, Nothing values are omitted when sent, and absent elements read back
        ''' as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Author() As String
            Get
                Return Me.AuthorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AuthorField, value) <> true) Then
                    Me.AuthorField = value
                    Me.RaisePropertyChanged("Author")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CallNumber() As String
            Get
                Return Me.CallNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CallNumberField, value) <> true) Then
                    Me.CallNumberField = value
                    Me.RaisePropertyChanged("CallNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ISBNISSN() As String
            Get
                Return Me.ISBNISSNField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ISBNISSNField, value) <> true) Then
                    Me.ISBNISSNField = value
                    Me.RaisePropertyChanged("ISBNISSN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Language() As String
            Get
                Return Me.LanguageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LanguageField, value) <> true) Then
                    Me.LanguageField = value
                    Me.RaisePropertyChanged("Language")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property LocalBibID() As String
            Get
                Return Me.LocalBibIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LocalBibIDField, value) <> true) Then
                    Me.LocalBibIDField = value
                    Me.RaisePropertyChanged("LocalBibID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Location() As String
            Get
                Return Me.LocationField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LocationField, value) <> true) Then
                    Me.LocationField = value
                    Me.RaisePropertyChanged("Location")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Master() As String
            Get
                Return Me.MasterField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MasterField, value) <> true) Then
                    Me.MasterField = value
                    Me.RaisePropertyChanged("Master")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property MaterialType() As String
            Get
                Return Me.MaterialTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MaterialTypeField, value) <> true) Then
                    Me.MaterialTypeField = value
                    Me.RaisePropertyChanged("MaterialType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property PublicationPlace() As String
            Get
                Return Me.PublicationPlaceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PublicationPlaceField, value) <> true) Then
                    Me.PublicationPlaceField = value
                    Me.RaisePropertyChanged("PublicationPlace")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property PublicationYear() As String
            Get
                Return Me.PublicationYearField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PublicationYearField, value) <> true) Then
                    Me.PublicationYearField = value
                    Me.RaisePropertyChanged("PublicationYear")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Publisher() As String
            Get
                Return Me.PublisherField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PublisherField, value) <> true) Then
                    Me.PublisherField = value
                    Me.RaisePropertyChanged("Publisher")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Subject() As String
            Get
                Return Me.SubjectField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SubjectField, value) <> true) Then
                    Me.SubjectField = value
                    Me.RaisePropertyChanged("Subject")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Symbol() As String
            Get
                Return Me.SymbolField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SymbolField, value) <> true) Then
                    Me.SymbolField = value
                    Me.RaisePropertyChanged("Symbol")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Tags is a single String; this class splits or joins nothing, so any structure inside the
        ''' text is up to whoever builds and reads it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Tags() As String
            Get
                Return Me.TagsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TagsField, value) <> true) Then
                    Me.TagsField = value
                    Me.RaisePropertyChanged("Tags")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Title() As String
            Get
                Return Me.TitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TitleField, value) <> true) Then
                    Me.TitleField = value
                    Me.RaisePropertyChanged("Title")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' UCBibID sorts last, so it is the final element. A new property whose name sorts earlier,
        ''' such as one starting with B, would be inserted between Author and CallNumber rather than
        ''' appended.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property UCBibID() As String
            Get
                Return Me.UCBibIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UCBibIDField, value) <> true) Then
                    Me.UCBibIDField = value
                    Me.RaisePropertyChanged("UCBibID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every BibData data-member setter after a real change; changes to ExtensionData
        ''' are not reported.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each of the three data classes declares its own copy of this helper, so a change to
            ' the raising pattern must be made in all three.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SearchTypePairs", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class SearchTypePairs
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' SearchTypePairs has two data members, Keys and Label, and neither sets Order, so Keys is
        ''' written before Label by name; with Label Nothing the message carries Keys alone, since
        ''' Keys is always written.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unlike the other fields, this one carries no OptionalField, so binary deserialization
        ''' expects it to be present.
        ''' </summary>
        Private KeysField As SearchType
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LabelField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired:=true makes deserialization fail when the Keys element is absent.
        ''' EmitDefaultValue keeps its default of True, so Keys is always written, even when it
        ''' holds its default value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Keys() As SearchType
            Get
                ' Returns the stored SearchType; before any assignment or deserialization the
                ' field holds its type's default value.
                Return Me.KeysField
            End Get
            Set
                ' Equals compares values here, unlike the ReferenceEquals checks on the string
                ' members, so assigning an equal value raises no event.
                If (Me.KeysField.Equals(value) <> true) Then
                    Me.KeysField = value
                    Me.RaisePropertyChanged("Keys")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing Label is omitted from the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Label() As String
            Get
                Return Me.LabelField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LabelField, value) <> true) Then
                    Me.LabelField = value
                    Me.RaisePropertyChanged("Label")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the Keys and Label setters.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class logOnRequest
        
        ''' <summary>
        ''' With IsWrapped:=false no wrapper element is added, and the body member itself becomes
        ''' the element named "logOn" in the service namespace. Changing Name or Namespace changes
        ''' the element the service matches on.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="logOn", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As logOnRequestBody
        
        ''' <summary>
        ''' The parameterless constructor leaves Body as Nothing. The other constructor sets it in
        ''' one step.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As logOnRequestBody)
            MyBase.New
            ' Body is kept by reference, so later changes to the same logOnRequestBody object are
            ' seen through this request.
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class logOnRequestBody
        
        ''' <summary>
        ''' The message carries user first and pwd second (Order 0 and 1). Either one is omitted
        ''' when it is Nothing, because EmitDefaultValue is false.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public user As String
        
        ''' <summary>
        ''' user and pwd are public fields rather than properties, so assigning them raises no
        ''' change notification and passes through no check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public pwd As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Both values are stored exactly as given, with no trimming or checks.
        ''' </summary>
        Public Sub New(ByVal user As String, ByVal pwd As String)
            MyBase.New
            ' Me distinguishes the fields from the same-named parameters; without it each line
            ' would assign a parameter to itself and leave the field Nothing.
            Me.user = user
            Me.pwd = pwd
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class logOnResponse
        
        ''' <summary>
        ''' The reply body is read from the element named "logOnResponse". An element with any other
        ''' name or namespace is not bound to Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="logOnResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As logOnResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As logOnResponseBody)
            MyBase.New
            ' As in logOnRequest, the given body object is stored by reference, not copied.
            Me.Body = Body
        End Sub
    End Class
    
End Namespace
