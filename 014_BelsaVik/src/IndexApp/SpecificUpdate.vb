''' The IndexApp service's SpecificUpdate messages (ServiceSoap contract), and the client's SpecificUpdate.
Namespace IndexApp

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class SpecificUpdateRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SpecificUpdate", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As SpecificUpdateRequestBody

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class SpecificUpdateRequestBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public bibid As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class SpecificUpdateResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SpecificUpdateResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As SpecificUpdateResponseBody

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class SpecificUpdateResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public SpecificUpdateResult As Boolean
    End Class

    Partial Public Class ServiceSoapClient

        Public Function IndexApp_ServiceSoap_SpecificUpdate(ByVal request As SpecificUpdateRequest) As SpecificUpdateResponse Implements ServiceSoap.SpecificUpdate
            Return MyBase.Channel.SpecificUpdate(request)
        End Function

        ''' <summary>
        ''' Asks the index service to rebuild the index of one record; True when it did.
        ''' </summary>
        Public Function SpecificUpdate(ByVal bibid As String) As Boolean
            Dim inValue As New SpecificUpdateRequest()
            inValue.Body = New SpecificUpdateRequestBody()
            inValue.Body.bibid = bibid
            Return CType(Me, ServiceSoap).SpecificUpdate(inValue).Body.SpecificUpdateResult
        End Function

        Public Function IndexApp_ServiceSoap_BeginSpecificUpdate(ByVal request As SpecificUpdateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements ServiceSoap.BeginSpecificUpdate
            Return MyBase.Channel.BeginSpecificUpdate(request, callback, asyncState)
        End Function

        Public Function IndexApp_ServiceSoap_EndSpecificUpdate(ByVal result As System.IAsyncResult) As SpecificUpdateResponse Implements ServiceSoap.EndSpecificUpdate
            Return MyBase.Channel.EndSpecificUpdate(result)
        End Function
    End Class
End Namespace
