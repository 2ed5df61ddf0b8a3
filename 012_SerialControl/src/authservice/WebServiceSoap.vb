' Defines the WCF client contract for a SOAP web service with seven operations. Each method maps
' to one SOAP operation through its Action URI. XmlSerializerFormat makes WCF serialize arguments
' and results with XmlSerializer, including the returned DataTables. Callers reach the service
' through a channel or client typed by this interface, bound to an endpoint by the contract's
' ConfigurationName. Option Strict forbids implicit narrowing conversions here.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization


Namespace authservice
    
    ''' <summary>
    ''' ConfigurationName must equal the contract attribute of the client endpoint in the
    ''' application configuration, or WCF cannot match this interface to an endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="authservice.WebServiceSoap")>  _
    Public Interface WebServiceSoap
        
        ''' <summary>
        ''' SupportFaults lets SOAP fault details be read with XmlSerializer, so service errors
        ''' reach the caller as faults rather than unreadable replies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/HelloWorld", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function HelloWorld() As String
        
        ''' <summary>
        ''' SearchAuth and SearchAuthExactly take the same five strings. Only the Action URI decides
        ''' which service operation runs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchAuth", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SearchAuth(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal search_flag As String, ByVal subfieldcode As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchAuthExactly", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SearchAuthExactly(ByVal keyword As String, ByVal auth_tag As String, ByVal auth_type As String, ByVal search_flag As String, ByVal subfieldcode As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ShowLCSH", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ShowLCSH(ByVal auth_id As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Under XmlSerializer, parameter names become the request's element names, so renaming one
        ''' breaks the request. _008 carries an underscore because identifiers cannot start with a
        ''' digit.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Generate_Authority", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Generate_Authority(ByVal auth_type As String, ByVal auth_tag As String, ByVal indc1 As String, ByVal indc2 As String, ByVal auth_content As String, ByVal see_status As String, ByVal leader As String, ByVal _008 As String, ByVal gen_accessory As Boolean) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchByID", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SearchByID(ByVal auth_id As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Sends one string and returns one string. The Action URI must match the service's
        ''' spelling exactly for the call to be dispatched.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ReSyntatic", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ReSyntatic(ByVal view_catalog As String) As String
    End Interface
End Namespace
