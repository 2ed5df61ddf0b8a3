' Declares the client-side WCF contract for a second SOAP service covering bibliographic records,
' items, barcodes, duplicate checks, indexing and paged keyword search. Instead of wrapping
' arguments in request and response objects, each operation takes its arguments directly as
' parameters and returns a plain String, Integer, Boolean or DataTable. Every blocking method is
' marked with XmlSerializerFormat, so DataSet, DataTable, string arrays and the ItemPart type are
' serialized with XmlSerializer. Each operation also has a Begin/End pair with the same SOAP
' action, and results, including ByRef outputs, become available only from the End call.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace walaiclm3service
    
    ''' <summary>
    ''' ConfigurationName links this interface to its endpoint entry; it has the same simple name,
    ''' ServiceSoap, as the other contract, and only the namespace prefix keeps the two
    ''' configuration keys apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="walaiclm3service.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' SupportFaults makes SOAP faults for this operation use XmlSerializer as well; the id
        ''' comes back as a String, so callers who need a number must convert it themselves.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMaxBibid", ReplyAction:="*")>  _
        Function GetMaxBibid() As String
        
        ''' <summary>
        ''' Takes only the callback and state; EndGetMaxBibid returns the same String the blocking
        ''' call would.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetMaxBibid", ReplyAction:="*")>  _
        Function BeginGetMaxBibid(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetMaxBibid(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Same shape as GetMaxBibid: no arguments and a String result that callers convert
        ''' themselves.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMaxItemid", ReplyAction:="*")>  _
        Function GetMaxItemid() As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetMaxItemid", ReplyAction:="*")>  _
        Function BeginGetMaxItemid(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetMaxItemid(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' The DataTable's columns are defined by the service, not by this contract, so code that
        ''' reads it by column name depends on the server's schema.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetDataFromBibid", ReplyAction:="*")>  _
        Function GetDataFromBibid(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetDataFromBibid", ReplyAction:="*")>  _
        Function BeginGetDataFromBibid(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetDataFromBibid(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        ''' <summary>
        ''' CheckRepeat reports its outcome only through the returned String; CheckMessageRepeat
        ''' takes the same five inputs and also returns structured outputs.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckRepeat", ReplyAction:="*")>  _
        Function CheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/CheckRepeat", ReplyAction:="*")>  _
        Function BeginCheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndCheckRepeat(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' ByRef parameters travel both ways in WCF: their current values go out in the request and
        ''' are overwritten with the reply's values, so isRepeat, BIBID and repeatNote hold the
        ''' service's answer after the call returns.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckMessageRepeat", ReplyAction:="*")>  _
        Function CheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String) As String
        
        ''' <summary>
        ''' In the Begin form the ByRef arguments only supply request values; the reply's values are
        ''' available only from EndCheckMessageRepeat.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/CheckMessageRepeat", ReplyAction:="*")>  _
        Function BeginCheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' The reply values of the three ByRef parameters are returned here, ahead of the
        ''' IAsyncResult argument, together with the String result.
        ''' </summary>
        Function EndCheckMessageRepeat(ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String, ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Server time arrives as a String, so any parsing on the client has to match the format
        ''' the service produces.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetServerDateTime", ReplyAction:="*")>  _
        Function GetServerDateTime() As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetServerDateTime", ReplyAction:="*")>  _
        Function BeginGetServerDateTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetServerDateTime(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' GetBibBasicInfo, GetItemByBib and GetCallNoByBib each take a single bibid string and
        ''' return a DataTable shaped by the server.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBibBasicInfo", ReplyAction:="*")>  _
        Function GetBibBasicInfo(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetBibBasicInfo", ReplyAction:="*")>  _
        Function BeginGetBibBasicInfo(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetBibBasicInfo(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetItemByBib", ReplyAction:="*")>  _
        Function GetItemByBib(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetItemByBib", ReplyAction:="*")>  _
        Function BeginGetItemByBib(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetItemByBib(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        ''' <summary>
        ''' Like the two operations above, the bibid is passed as a String, so the client does no
        ''' numeric checking before sending it.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetCallNoByBib", ReplyAction:="*")>  _
        Function GetCallNoByBib(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetCallNoByBib", ReplyAction:="*")>  _
        Function BeginGetCallNoByBib(ByVal bibid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetCallNoByBib(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        ''' <summary>
        ''' Takes both a barcode and an itemid; the two strings are sent as separate parameters in
        ''' that order.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetItemExcludeMe", ReplyAction:="*")>  _
        Function GetItemExcludeMe(ByVal barcode As String, ByVal itemid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetItemExcludeMe", ReplyAction:="*")>  _
        Function BeginGetItemExcludeMe(ByVal barcode As String, ByVal itemid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetItemExcludeMe(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        ''' <summary>
        ''' accomList is serialized as an XML array of strings, the same array type that AddItem
        ''' takes as its last argument.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetAccompany", ReplyAction:="*")>  _
        Function GetAccompany(ByVal accomList() As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/GetAccompany", ReplyAction:="*")>  _
        Function BeginGetAccompany(ByVal accomList() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetAccompany(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        ''' <summary>
        ''' The Boolean result comes back directly, with no DataTable to inspect.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExistBarcode", ReplyAction:="*")>  _
        Function ExistBarcode(ByVal barcode As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ExistBarcode", ReplyAction:="*")>  _
        Function BeginExistBarcode(ByVal barcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndExistBarcode(ByVal result As System.IAsyncResult) As Boolean
        
        ''' <summary>
        ''' The whole DataSet is serialized into the request, so message size grows with its
        ''' contents; the result is a String.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CreateBib", ReplyAction:="*")>  _
        Function CreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/CreateBib", ReplyAction:="*")>  _
        Function BeginCreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndCreateBib(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' itm is an ItemPart serialized by XmlSerializer together with the bibid, username, acctag
        ''' and accomList; success is reported as a Boolean.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AddItem", ReplyAction:="*")>  _
        Function AddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As ElveRix.walaiclm3service.ItemPart, ByVal accomList() As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/AddItem", ReplyAction:="*")>  _
        Function BeginAddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As ElveRix.walaiclm3service.ItemPart, ByVal accomList() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndAddItem(ByVal result As System.IAsyncResult) As Boolean
        
        ''' <summary>
        ''' Although this is a Sub, the operation is not marked IsOneWay, so it remains
        ''' request-reply: the caller waits for an empty reply, and faults still reach it.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AddIndex", ReplyAction:="*")>  _
        Sub AddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet)
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/AddIndex", ReplyAction:="*")>  _
        Function BeginAddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' EndAddIndex returns nothing but must still be called to complete the call and to receive
        ''' any error it raised.
        ''' </summary>
        Sub EndAddIndex(ByVal result As System.IAsyncResult)
        
        ''' <summary>
        ''' pageno and rowperpage select one page of matches, and SearchKeywordTotal takes the same
        ''' first three arguments to return the full count; for example, a total of 45 with
        ''' rowperpage 20 spans three pages, the last holding 5 rows.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchKeyword", ReplyAction:="*")>  _
        Function SearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SearchKeyword", ReplyAction:="*")>  _
        Function BeginSearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSearchKeyword(ByVal result As System.IAsyncResult) As System.Data.DataTable
        
        ''' <summary>
        ''' The count is an Integer, unlike the String ids returned by GetMaxBibid and GetMaxItemid.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchKeywordTotal", ReplyAction:="*")>  _
        Function SearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/SearchKeywordTotal", ReplyAction:="*")>  _
        Function BeginSearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BeginSearchKeywordTotal; passing one from
        ''' BeginSearchKeyword would mismatch the operation.
        ''' </summary>
        Function EndSearchKeywordTotal(ByVal result As System.IAsyncResult) As Integer
    End Interface
    
End Namespace
