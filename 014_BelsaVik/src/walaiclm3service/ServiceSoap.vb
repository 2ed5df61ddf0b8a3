' Declares the SOAP service contract that BibDataLink reaches through ServiceSoapClient. Each
' operation appears three times: a synchronous method, a Begin method flagged AsyncPattern, and an
' End method that completes it. The synchronous and Begin forms share one Action URI and so reach
' the same server operation. Arguments and results are plain values (strings, integers, booleans,
' string arrays, ItemPart, DataSet and DataTable) passed as separate parameters rather than inside
' request messages. ByRef parameters, used only by CheckMessageRepeat, are filled from the reply.
Namespace walaiclm3service
''' <summary>
''' ConfigurationName is the contract name that endpoint entries in configuration must give to bind
''' to this interface, so changing it breaks existing entries.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(ConfigurationName:="walaiclm3service.ServiceSoap")>  _
Public Interface ServiceSoap
    
    ''' <summary>
    ''' XmlSerializerFormat makes WCF serialize this operation with XmlSerializer instead of
    ''' DataContractSerializer, and SupportFaults:=true extends that to fault details; ReplyAction
    ''' "*" accepts a reply with any action header. Every synchronous method below carries the same
    ''' pair of attributes.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMaxBibid", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetMaxBibid() As String
    
    ''' <summary>
    ''' In the Begin form, the operation's own parameters come first, followed by an AsyncCallback
    ''' invoked on completion and an asyncState object handed back through IAsyncResult.AsyncState.
    ''' The call returns at once, and the result is collected only by passing the returned
    ''' IAsyncResult to EndGetMaxBibid.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetMaxBibid", ReplyAction:="*")>  _
    Function BeginGetMaxBibid(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' End methods carry no OperationContract because WCF pairs each with its Begin method by name.
    ''' Each returns the same type as the synchronous form and surfaces any fault from the call.
    ''' </summary>
    Function EndGetMaxBibid(ByVal result As System.IAsyncResult) As String
    
    ''' <summary>
    ''' Same shape as GetMaxBibid: no arguments and a string result rather than a number.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMaxItemid", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetMaxItemid() As String
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetMaxItemid", ReplyAction:="*")>  _
    Function BeginGetMaxItemid(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetMaxItemid(ByVal result As System.IAsyncResult) As String
    
    ''' <summary>
    ''' DataTable implements IXmlSerializable, so XmlSerializer sends its schema alongside the rows
    ''' and the client rebuilds a table with the same columns; a DataTable without a TableName
    ''' cannot be serialized this way.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetDataFromBibid", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetDataFromBibid(ByVal bibid As String) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetDataFromBibid", ReplyAction:="*")>  _
    Function BeginGetDataFromBibid(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetDataFromBibid(ByVal result As System.IAsyncResult) As System.Data.DataTable
    
    ''' <summary>
    ''' Five strings in, one string out; CheckMessageRepeat below takes the same five inputs and
    ''' adds three ByRef results.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckRepeat", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function CheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String) As String
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/CheckRepeat", ReplyAction:="*")>  _
    Function BeginCheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndCheckRepeat(ByVal result As System.IAsyncResult) As String
    
    ''' <summary>
    ''' isRepeat, BIBID and repeatNote are ByRef, so WCF sends their current values in the request
    ''' and overwrites them with the values in the reply; the function's string return travels
    ''' alongside them.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckMessageRepeat", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function CheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String) As String
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/CheckMessageRepeat", ReplyAction:="*")>  _
    Function BeginCheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' End takes the three ByRef parameters ahead of the IAsyncResult, and only here do they
    ''' receive the reply's values; the Begin call returns before any reply exists, so its ByRef
    ''' arguments are not updated.
    ''' </summary>
    Function EndCheckMessageRepeat(ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String, ByVal result As System.IAsyncResult) As String
    
    ''' <summary>
    ''' The server time is typed as a string, so its text format is set by the service and nothing
    ''' here converts it to a DateTime.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetServerDateTime", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetServerDateTime() As String
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetServerDateTime", ReplyAction:="*")>  _
    Function BeginGetServerDateTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetServerDateTime(ByVal result As System.IAsyncResult) As String
    
    ''' <summary>
    ''' This, GetItemByBib and GetCallNoByBib share one signature, a bibid string in and a DataTable
    ''' out, and differ only in Action and therefore in which server operation runs.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBibBasicInfo", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetBibBasicInfo(ByVal bibid As String) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetBibBasicInfo", ReplyAction:="*")>  _
    Function BeginGetBibBasicInfo(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetBibBasicInfo(ByVal result As System.IAsyncResult) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetItemByBib", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetItemByBib(ByVal bibid As String) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetItemByBib", ReplyAction:="*")>  _
    Function BeginGetItemByBib(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetItemByBib(ByVal result As System.IAsyncResult) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetCallNoByBib", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetCallNoByBib(ByVal bibid As String) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetCallNoByBib", ReplyAction:="*")>  _
    Function BeginGetCallNoByBib(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetCallNoByBib(ByVal result As System.IAsyncResult) As System.Data.DataTable
    
    ''' <summary>
    ''' Takes barcode and itemid as two separate strings and returns a DataTable.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetItemExcludeMe", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetItemExcludeMe(ByVal barcode As String, ByVal itemid As String) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetItemExcludeMe", ReplyAction:="*")>  _
    Function BeginGetItemExcludeMe(ByVal barcode As String, ByVal itemid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetItemExcludeMe(ByVal result As System.IAsyncResult) As System.Data.DataTable
    
    ''' <summary>
    ''' XmlSerializer writes the string array as a wrapper element with one child per entry; AddItem
    ''' uses the same array type for its accomList.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetAccompany", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetAccompany(ByVal accomList() As String) As System.Data.DataTable
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetAccompany", ReplyAction:="*")>  _
    Function BeginGetAccompany(ByVal accomList() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetAccompany(ByVal result As System.IAsyncResult) As System.Data.DataTable
    
    ''' <summary>
    ''' Returns a plain Boolean for one barcode string.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExistBarcode", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function ExistBarcode(ByVal barcode As String) As Boolean
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ExistBarcode", ReplyAction:="*")>  _
    Function BeginExistBarcode(ByVal barcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndExistBarcode(ByVal result As System.IAsyncResult) As Boolean
    
    ''' <summary>
    ''' DataSet, like DataTable, implements IXmlSerializable, so ds is sent with its schema and
    ''' every table it holds; username and locationid travel as separate strings, and the result
    ''' comes back as a string.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CreateBib", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function CreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String) As String
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/CreateBib", ReplyAction:="*")>  _
    Function BeginCreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

    Function EndCreateBib(ByVal result As System.IAsyncResult) As String

    ''' <summary>
    ''' itm is serialized into the request by XmlSerializer, so changes the service makes to it
    ''' never flow back into the caller's ItemPart; only the Boolean return comes back.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AddItem", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function AddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As ItemPart, ByVal accomList() As String) As Boolean

    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/AddItem", ReplyAction:="*")>  _
    Function BeginAddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As ItemPart, ByVal accomList() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

    Function EndAddItem(ByVal result As System.IAsyncResult) As Boolean

    ''' <summary>
    ''' Declared as a Sub but not marked IsOneWay, so the caller still waits for an empty reply, and
    ''' faults from the service still reach it.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AddIndex", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Sub AddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet)

    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/AddIndex", ReplyAction:="*")>  _
    Function BeginAddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

    ''' <summary>
    ''' Returns nothing but must still be called with the IAsyncResult to complete the exchange and
    ''' observe any fault.
    ''' </summary>
    Sub EndAddIndex(ByVal result As System.IAsyncResult)

    ''' <summary>
    ''' pageno and rowperpage are plain Integers with no range stated in the contract;
    ''' SearchKeywordTotal below takes the same first three strings without them.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchKeyword", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function SearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer) As System.Data.DataTable

    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SearchKeyword", ReplyAction:="*")>  _
    Function BeginSearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

    Function EndSearchKeyword(ByVal result As System.IAsyncResult) As System.Data.DataTable

    ''' <summary>
    ''' Returns an Integer for the same locationid, keyword and searchtype as SearchKeyword.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchKeywordTotal", ReplyAction:="*"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function SearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String) As Integer

    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SearchKeywordTotal", ReplyAction:="*")>  _
    Function BeginSearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

    Function EndSearchKeywordTotal(ByVal result As System.IAsyncResult) As Integer

End Interface

End Namespace
