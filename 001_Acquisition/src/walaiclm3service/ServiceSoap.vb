' Declares the client-side WCF contract for a SOAP service with operations on bib, item, barcode
' and keyword data. A channel or generated client built on this interface turns each method call
' into a SOAP request whose Action header is the URI on that method, then waits for the reply.
' Every operation uses the XmlSerializer, so DataTable, DataSet and String-array arguments and
' results travel as XML.
Imports System
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace walaiclm3service
    
    ''' <summary>
    ''' ConfigurationName is the name that the contract attribute of a client endpoint in
    ''' configuration must match, so changing it here breaks the endpoint lookup unless the
    ''' configuration changes too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="walaiclm3service.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Every operation in this contract sets ReplyAction to the wildcard rather than a fixed
        ''' URI. SupportFaults makes the XmlSerializer handle SOAP fault messages as well as normal
        ''' replies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMaxBibid", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetMaxBibid() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMaxItemid", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetMaxItemid() As String
        
        ''' <summary>
        ''' GetDataFromBibid, GetBibBasicInfo, GetItemByBib and GetCallNoByBib each take only a
        ''' bibid string and return a DataTable. The contract does not fix the table's columns, so
        ''' callers depend on the schema the service sends.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetDataFromBibid", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetDataFromBibid(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckRepeat", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CheckRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String) As String
        
        ''' <summary>
        ''' Unlike CheckRepeat, the last three parameters are ByRef. WCF sends their values in the
        ''' request and copies the values from the reply back into the caller's variables, so
        ''' isRepeat, BIBID and repeatNote are read after the call as well as the returned string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckMessageRepeat", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CheckMessageRepeat(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetServerDateTime", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetServerDateTime() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBibBasicInfo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBibBasicInfo(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetItemByBib", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetItemByBib(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetCallNoByBib", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetCallNoByBib(ByVal bibid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetItemExcludeMe", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetItemExcludeMe(ByVal barcode As String, ByVal itemid As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetAccompany", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetAccompany(ByVal accomList() As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExistBarcode", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ExistBarcode(ByVal barcode As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CreateBib", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function CreateBib(ByVal ds As System.Data.DataSet, ByVal username As String, ByVal locationid As String) As String
        
        ''' <summary>
        ''' accomList has the same String-array shape as the argument of GetAccompany, so one list
        ''' can be passed to both operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AddItem", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function AddItem(ByVal bibid As String, ByVal username As String, ByVal acctag As String, ByVal itm As ItemPart, ByVal accomList() As String) As Boolean
        
        ''' <summary>
        ''' Although this is a Sub, it is not marked IsOneWay, so the call still blocks until the
        ''' service sends an empty reply or a fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AddIndex", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub AddIndex(ByVal isnew As Boolean, ByVal bibid As String, ByVal ds As System.Data.DataSet)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchKeyword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SearchKeyword(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String, ByVal pageno As Integer, ByVal rowperpage As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' Takes the same locationid, keyword and searchtype as SearchKeyword but without pageno
        ''' and rowperpage. To describe one search, both operations must be called with the same
        ''' three values.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchKeywordTotal", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SearchKeywordTotal(ByVal locationid As String, ByVal keyword As String, ByVal searchtype As String) As Integer
        
    End Interface
    
End Namespace
