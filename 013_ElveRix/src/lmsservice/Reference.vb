' Defines three serializable records in the lmsservice namespace: a librarian session record, a
' bibliographic record, and a pairing of a SearchType key with a text label. Each class keeps its
' values in private fields and exposes them through properties. A setter stores a new value only
' when it differs from the current one, then raises PropertyChanged so bound views refresh.
' DataContract and DataMember attributes fix the XML element names, namespace and element sequence
' used by DataContractSerializer, while Serializable, OptionalField and NonSerialized steer
' formatter-based serialization of the same fields. IExtensibleDataObject lets unknown XML
' elements survive a deserialize-then-serialize round trip.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace lmsservice

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="LibrarianInfo", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Public Class LibrarianInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' This field is excluded from formatter-based serialization, so any unknown elements it
        ''' holds are lost on that path. Only DataContractSerializer fills and reads it, through the
        ''' ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets a formatter deserialize a stream that lacks this field, leaving it
        ''' Nothing instead of failing. Every string field in this class carries the same attribute,
        ''' so all of them tolerate absence.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SessionIDField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LogonTimeField As String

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

        ''' <summary>
        ''' Like the other fields, this one starts as Nothing and stays Nothing until a setter or
        ''' the serializer assigns it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserNameField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UploadLinkField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FtpUsrField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FtpPwdField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DownloadLinkField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrMessageField As String

        ''' <summary>
        ''' This property has no change check and raises no event. DataContractSerializer assigns it
        ''' during deserialization with the elements it could not map, and writes those elements
        ''' back on serialization. Clearing it drops them from the output.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' SessionID has no Order, so DataContractSerializer writes it before every ordered member.
        ''' The resulting element sequence is SessionID, then LogonTime (1), LibrarianID (2) and so
        ''' on up to ErrMessage (12). EmitDefaultValue false means a Nothing value produces no
        ''' element at all, not a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property SessionID() As String
            Get
                Return Me.SessionIDField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. Assigning the same string object
                ' again, or Nothing over Nothing, does nothing. A different string object with
                ' identical text is still stored and still raises the event.
                If (Object.ReferenceEquals(Me.SessionIDField, value) <> true) Then
                    Me.SessionIDField = value
                    ' The event is raised only after the field is updated, so a handler that reads
                    ' SessionID sees the new value.
                    Me.RaisePropertyChanged("SessionID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Order numbers decide element position on the wire. Renumbering one, or inserting a
        ''' member between existing numbers, moves elements that the receiving side reads in
        ''' sequence. Members sharing an Order value are placed alphabetically among themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property LogonTime() As String
            Get
                Return Me.LogonTimeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LogonTimeField, value) <> true) Then
                    Me.LogonTimeField = value
                    Me.RaisePropertyChanged("LogonTime")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property LibrarianID() As String
            Get
                Return Me.LibrarianIDField
            End Get
            Set
                ' The same reference-identity check as SessionID applies here. An equal-text but
                ' distinct string still triggers a store and a notification.
                If (Object.ReferenceEquals(Me.LibrarianIDField, value) <> true) Then
                    Me.LibrarianIDField = value
                    Me.RaisePropertyChanged("LibrarianID")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property GroupID() As String
            Get
                Return Me.GroupIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GroupIDField, value) <> true) Then
                    Me.GroupIDField = value
                    Me.RaisePropertyChanged("GroupID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' With Order 4, LocationID is written after GroupID (3) and before LocationPrefix (5).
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

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property LocationPrefix() As String
            Get
                Return Me.LocationPrefixField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LocationPrefixField, value) <> true) Then
                    Me.LocationPrefixField = value
                    Me.RaisePropertyChanged("LocationPrefix")
                End If
            End Set
        End Property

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
        ''' The literal passed to RaisePropertyChanged must match the property name exactly.
        ''' Otherwise listeners keyed on "UserName" never see the change.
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
        ''' FtpUsr (9), FtpPwd (10) and DownloadLink (11) are written consecutively. Each is omitted
        ''' from output while Nothing, because EmitDefaultValue is false.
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
        ''' ErrMessage carries the highest Order, 12, so it is always the last element written when
        ''' it is present.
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
        ''' Listeners attach here. Every notifying setter in this class goes through
        ''' RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' In Visual Basic, RaiseEvent does nothing when no handler is attached, so setters call
        ''' this unconditionally with no null check. The method is Protected, so a derived class can
        ''' raise notifications for its own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BibData", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Public Class BibData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' As in LibrarianInfo, formatter-based serialization skips this field, and only
        ''' DataContractSerializer populates it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' Every BibData field is optional for formatter deserialization, so a stream carrying only
        ''' some of them still deserializes, with the rest left Nothing.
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
        ''' The serializer stores unrecognized incoming elements here and re-emits them on output.
        ''' The setter raises no change notification.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' No BibData member sets Order, so DataContractSerializer writes elements in ordinal
        ''' alphabetical order of their names. For example, LocalBibID precedes Location because 'l'
        ''' sorts before 't', and Title precedes UCBibID. The declarations follow that same order. A
        ''' member added without an Order is placed by its name, which can shift the positions of
        ''' existing elements.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Author() As String
            Get
                Return Me.AuthorField
            End Get
            Set
                ' The reference-identity check means only a new string instance, or a change to or
                ' from Nothing, updates the field and raises the event.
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

        ''' <summary>
        ''' Location follows LocalBibID on the wire, even though both begin with "Loca", because the
        ''' fifth letters compare 'l' before 't'.
        ''' </summary>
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

        ''' <summary>
        ''' PublicationPlace, PublicationYear and Publisher appear in that order because "Publica"
        ''' sorts before "Publish" and 'P' before 'Y'.
        ''' </summary>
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
        ''' UCBibID is the last element written, because 'U' sorts after every other member's first
        ''' letter in this class.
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
        ''' This event is raised by each property setter except ExtensionData.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This method has the same behavior as in LibrarianInfo: it is harmless with no handlers
        ''' attached, and the name argument must match the property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SearchTypePairs", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Public Class SearchTypePairs
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' This field is skipped by formatter-based serialization and filled only by
        ''' DataContractSerializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' Unlike LabelField, this field has no OptionalField attribute, so formatter-based
        ''' deserialization needs it to be present in the stream.
        ''' </summary>
        Private KeysField As SearchType

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LabelField As String

        ''' <summary>
        ''' Unknown elements from incoming XML are kept here and written back unchanged, with no
        ''' change notification.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' IsRequired makes DataContractSerializer reject input that lacks a Keys element.
        ''' EmitDefaultValue is left at its default, so Keys is written even when it holds its
        ''' default value. With no Order on either member, Keys precedes Label alphabetically.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Keys() As SearchType
            Get
                Return Me.KeysField
            End Get
            Set
                ' This check uses SearchType's Equals rather than reference identity, so whatever
                ' equality SearchType defines decides whether a store and a notification happen.
                If (Me.KeysField.Equals(value) <> true) Then
                    Me.KeysField = value
                    Me.RaisePropertyChanged("Keys")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Label may be absent from the XML. While it is Nothing, no Label element is written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Label() As String
            Get
                Return Me.LabelField
            End Get
            Set
                ' The setter compares instances. Reassigning the same string object, or Nothing
                ' over Nothing, raises nothing.
                If (Object.ReferenceEquals(Me.LabelField, value) <> true) Then
                    Me.LabelField = value
                    Me.RaisePropertyChanged("Label")
                End If
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Both notifying setters in this class route through this method, and it does nothing when
        ''' no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
