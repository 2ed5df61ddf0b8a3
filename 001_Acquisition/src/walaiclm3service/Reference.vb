' Defines the client side of a SOAP service. ItemPart is an item record that the XML serializer
' writes as ordered elements, and ServiceSoapClient is a client class whose every method hands its
' arguments to the WCF channel and returns the channel's answer unchanged. Callers fill an
' ItemPart, whose setters notify any bound listeners, then pass it to AddItem with a bib id, user
' name and accompanying list. Lookups return DataTables chosen by bib id, barcode or search
' filters, and writes send DataSets. The only state kept between calls is the channel that
' ClientBase holds for each client instance.
Option Strict On
Option Explicit On


Namespace walaiclm3service
    
    ''' <summary>
    ''' Item record sent to the service by AddItem. XmlSerializer writes each property as an element
    ''' in the order fixed by its Order value, 0 through 18. Once any member carries an Order,
    ''' XmlSerializer requires every serialized member to have one, so a new property needs the next
    ''' number (19) or serialization fails at run time. The setters do no validation, so empty, null
    ''' or out-of-range values reach the service as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemPart
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each backing field starts at its type default until set: Nothing for strings, 0 for the
        ''' Doubles and False for rdbByPolicy. An item that is never filled in is still serialized
        ''' with those values.
        ''' </summary>
        Private txtBarcodeField As String
        
        Private txtAccessField As String
        
        Private cmbCallNoField As String
        
        Private txtVolumeField As String
        
        ''' <summary>
        ''' Copy count stored as Double rather than Integer, so a fractional value such as 2.5 is
        ''' accepted and sent without rounding.
        ''' </summary>
        Private nudCopyField As Double
        
        Private cmbItemClassField As String
        
        Private cmbCollectionField As String
        
        Private cmbLocationField As String
        
        Private cmbCurLocateField As String
        
        Private cmbItemStatusField As String
        
        ''' <summary>
        ''' Price has no currency or range check, so a negative value passes straight through to the
        ''' service.
        ''' </summary>
        Private nudPriceField As Double
        
        Private cmbItemSourceField As String
        
        Private txtPublicNoteField As String
        
        Private txtStaffNoteField As String
        
        Private txtCiMessageField As String
        
        Private txtCoMessageField As String
        
        ''' <summary>
        ''' Only flag in the record. It is serialized as an xs:boolean element, true or false.
        ''' </summary>
        Private rdbByPolicyField As Boolean
        
        ''' <summary>
        ''' Maximum-item value is a Double like nudCopy, with no lower or upper bound enforced here.
        ''' </summary>
        Private nudMaxItemField As Double
        
        Private txtEventNoteField As String
        
        ''' <summary>
        ''' Every property follows the same pattern. The getter returns the backing field, and the
        ''' setter stores the value and then raises PropertyChanged with the property's name as a
        ''' literal string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property txtBarcode() As String
            Get
                Return Me.txtBarcodeField
            End Get
            Set
                ' The field is assigned before the event fires, so a handler that reads the
                ' property back sees the new value. The event is raised even when the new value
                ' equals the old one.
                Me.txtBarcodeField = value
                ' The literal must match the property name exactly. A listener that filters on the
                ' name, such as a data binding, ignores a misspelled one and never refreshes.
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
        ''' Listeners, such as bound controls, attach here. The event carries only the name of the
        ''' changed property, never the old or new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all the setters. VB's RaiseEvent does nothing when no handler is attached, so
        ''' a record that is never bound costs only the allocation of the event arguments.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of Acquisition.walaiclm3service.ServiceSoap)
        Implements Acquisition.walaiclm3service.ServiceSoap
        
        ''' <summary>
        ''' Uses the default client endpoint for the ServiceSoap contract from the application
        ''' configuration. The binding and address come from there, not from code.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration, for use when more than one endpoint
        ''' is defined for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding but replaces its address with the given string, which
        ''' must parse as an absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client without reading configuration, so the caller supplies both the binding
        ''' and the address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' All the operations below forward to MyBase.Channel with the same arguments in the same
        ''' order. Faults, timeouts and communication errors from the channel propagate to the
        ''' caller unhandled.
        ''' </summary>
        Public Function GetMaxBibid() As String Implements Acquisition.walaiclm3service.ServiceSoap.GetMaxBibid
            Return MyBase.Channel.GetMaxBibid
        End Function
        
        Public Function GetMaxItemid() As String Implements Acquisition.walaiclm3service.ServiceSoap.GetMaxItemid
            Return MyBase.Channel.GetMaxItemid
        End Function
        
        ''' <summary>
        ''' The DataTable comes back over the wire, so its columns and rows are decided by the
        ''' service; the client applies no schema of its own.
        ''' </summary>
        Public Function GetDataFromBibid(ByVal bibid As String) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.GetDataFromBibid
            Return MyBase.Channel.GetDataFromBibid(bibid)
        End Function
        
        ''' <summary>
        ''' Returns the service's answer as a single string. CheckMessageRepeat takes the same five
        ''' inputs and also returns values through ByRef arguments.
        ''' </summary>
        Public Function CheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String) As String Implements Acquisition.walaiclm3service.ServiceSoap.CheckRepeat
            Return MyBase.Channel.CheckRepeat(title, author, isbn, year, edition)
        End Function
        
        ''' <summary>
        ''' isRepeat, BIBID and repeatNote are ByRef, so values the channel writes into them reach
        ''' the caller's variables after the call. The string return value is separate from these
        ''' three outputs.
        ''' </summary>
        Public Function CheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String) As String Implements Acquisition.walaiclm3service.ServiceSoap.CheckMessageRepeat
            Return MyBase.Channel.CheckMessageRepeat(title, author, isbn, year, edition, isRepeat, BIBID, repeatNote)
        End Function
        
        Public Function GetServerDateTime() As String Implements Acquisition.walaiclm3service.ServiceSoap.GetServerDateTime
            Return MyBase.Channel.GetServerDateTime
        End Function
        
        Public Function GetBibBasicInfo(ByVal bibid As String) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.GetBibBasicInfo
            Return MyBase.Channel.GetBibBasicInfo(bibid)
        End Function
        
        Public Function GetItemByBib(ByVal bibid As String) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.GetItemByBib
            Return MyBase.Channel.GetItemByBib(bibid)
        End Function
        
        Public Function GetCallNoByBib(ByVal bibid As String) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.GetCallNoByBib
            Return MyBase.Channel.GetCallNoByBib(bibid)
        End Function
        
        ''' <summary>
        ''' Passes both a barcode and an item id, so the service can match on the barcode while
        ''' leaving out the given item.
        ''' </summary>
        Public Function GetItemExcludeMe(ByVal barcode As String, ByVal itemid As String) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.GetItemExcludeMe
            Return MyBase.Channel.GetItemExcludeMe(barcode, itemid)
        End Function
        
        ''' <summary>
        ''' The whole array is sent in one call. An empty array and Nothing are distinct inputs on
        ''' the wire.
        ''' </summary>
        Public Function GetAccompany(ByVal accomList() As String) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.GetAccompany
            Return MyBase.Channel.GetAccompany(accomList)
        End Function
        
        ''' <summary>
        ''' Boolean check on a single barcode. A caller can use it before AddItem to avoid sending a
        ''' barcode that already exists.
        ''' </summary>
        Public Function ExistBarcode(ByVal barcode As String) As Boolean Implements Acquisition.walaiclm3service.ServiceSoap.ExistBarcode
            Return MyBase.Channel.ExistBarcode(barcode)
        End Function
        
        ''' <summary>
        ''' Sends the whole DataSet with the user name and location id, and returns the service's
        ''' string reply to the caller.
        ''' </summary>
        Public Function CreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String) As String Implements Acquisition.walaiclm3service.ServiceSoap.CreateBib
            Return MyBase.Channel.CreateBib(ds, username, locationid)
        End Function
        
        ''' <summary>
        ''' The ItemPart is serialized with its elements in Order sequence, alongside the bib id,
        ''' user name, acctag and accompanying list. The Boolean result is the service's reply,
        ''' passed back unchanged.
        ''' </summary>
        Public Function AddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As Acquisition.walaiclm3service.ItemPart, ByVal accomList() As String) As Boolean Implements Acquisition.walaiclm3service.ServiceSoap.AddItem
            Return MyBase.Channel.AddItem(bibid, username, acctag, itm, accomList)
        End Function
        
        ''' <summary>
        ''' Sub with no return value, so the caller learns of failure only through an exception from
        ''' the channel. The isnew flag and the DataSet are forwarded as given.
        ''' </summary>
        Public Sub AddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet) Implements Acquisition.walaiclm3service.ServiceSoap.AddIndex
            MyBase.Channel.AddIndex(isnew, bibid, ds)
        End Sub
        
        ''' <summary>
        ''' Returns one page of results, chosen by pageno and rowperpage, for the location, keyword
        ''' and search type given.
        ''' </summary>
        Public Function SearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer) As System.Data.DataTable Implements Acquisition.walaiclm3service.ServiceSoap.SearchKeyword
            Return MyBase.Channel.SearchKeyword(locationid, keyword, searchtype, pageno, rowperpage)
        End Function
        
        ''' <summary>
        ''' Takes the same three filter arguments as SearchKeyword without the paging pair. A caller
        ''' can combine the total with rowperpage to size the paging; for example, 45 rows at 20 per
        ''' page need 3 pages.
        ''' </summary>
        Public Function SearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String) As Integer Implements Acquisition.walaiclm3service.ServiceSoap.SearchKeywordTotal
            Return MyBase.Channel.SearchKeywordTotal(locationid, keyword, searchtype)
        End Function
    End Class
End Namespace
