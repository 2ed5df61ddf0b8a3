' Declares the client-side contract for a SOAP service that searches, reads and builds authority
' records. A WCF channel or client over WebServiceSoap turns each method call into a SOAP request,
' and the Action value on that method becomes the request's action header. Every operation uses
' XmlSerializer formatting with SupportFaults on, so fault details are read with the XmlSerializer
' too. ReplyAction "*" accepts a reply with any action. The search and lookup methods return a
' DataTable rebuilt from the response, while Generate_Authority and ReSyntatic return plain
' strings.
Namespace authservice
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="authservice.WebServiceSoap")>  _
    Public Interface WebServiceSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/HelloWorld", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function HelloWorld() As String
        
        ''' <summary>
        ''' SearchAuth and SearchAuthExactly take the same five string parameters and differ only in
        ''' the Action they send, so the service alone decides how their matching differs.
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
        ''' Parameter names become element names in the request body. Renaming or reordering them
        ''' here changes the message, and the service must match.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Generate_Authority", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Generate_Authority(ByVal auth_type As String, ByVal auth_tag As String, ByVal indc1 As String, ByVal indc2 As String, ByVal auth_content As String, ByVal see_status As String, ByVal leader As String, ByVal _008 As String, ByVal gen_accessory As Boolean) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SearchByID", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SearchByID(ByVal auth_id As String) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ReSyntatic", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ReSyntatic(ByVal view_catalog As String) As String
    End Interface
End Namespace
