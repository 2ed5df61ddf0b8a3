''' Message classes of the lmsservice contract (ServiceSoap) that the client ServiceSoapClient
''' sends and reads: one request and one response wrapper per operation, bodies in tempuri.org.
Namespace lmsservice

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class logOnResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public logOnResult As LibrarianInfo

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal logOnResult As LibrarianInfo)
            MyBase.New
            Me.logOnResult = logOnResult
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class logOffRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="logOff", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As logOffRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As logOffRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class logOffRequestBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public sessionid As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal sessionid As String)
            MyBase.New
            Me.sessionid = sessionid
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class logOffResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="logOffResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As logOffResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As logOffResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class logOffResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public logOffResult As Boolean

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal logOffResult As Boolean)
            MyBase.New
            Me.logOffResult = logOffResult
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class downloadMarcRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="downloadMarc", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As downloadMarcRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As downloadMarcRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class downloadMarcRequestBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public ucbibid As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal ucbibid As String)
            MyBase.New
            Me.ucbibid = ucbibid
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class downloadMarcResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="downloadMarcResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As downloadMarcResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As downloadMarcResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class downloadMarcResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public downloadMarcResult As Byte()

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal downloadMarcResult As Byte())
            MyBase.New
            Me.downloadMarcResult = downloadMarcResult
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class downloadMarcByLocalRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="downloadMarcByLocal", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As downloadMarcByLocalRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As downloadMarcByLocalRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class downloadMarcByLocalRequestBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public localbibid As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public locationid As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal localbibid As String, ByVal locationid As String)
            MyBase.New
            Me.localbibid = localbibid
            Me.locationid = locationid
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class downloadMarcByLocalResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="downloadMarcByLocalResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As downloadMarcByLocalResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As downloadMarcByLocalResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class downloadMarcByLocalResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public downloadMarcByLocalResult As Byte()

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal downloadMarcByLocalResult As Byte())
            MyBase.New
            Me.downloadMarcByLocalResult = downloadMarcByLocalResult
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class saveMarcRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="saveMarc", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As saveMarcRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As saveMarcRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class saveMarcResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="saveMarcResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As saveMarcResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As saveMarcResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class saveMarcResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public saveMarcResult As Boolean

        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public recType As RecordType

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public err As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public repeat As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal saveMarcResult As Boolean, ByVal recType As RecordType, ByVal err As String, ByVal repeat As String)
            MyBase.New
            Me.saveMarcResult = saveMarcResult
            Me.recType = recType
            Me.err = err
            Me.repeat = repeat
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class delMarcRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="delMarc", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As delMarcRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As delMarcRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class delMarcResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="delMarcResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As delMarcResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As delMarcResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class delMarcResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public delMarcResult As Boolean

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public err As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal delMarcResult As Boolean, ByVal err As String)
            MyBase.New
            Me.delMarcResult = delMarcResult
            Me.err = err
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getUCBibRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getUCBib", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As getUCBibRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As getUCBibRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getUCBibResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getUCBibResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As getUCBibResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As getUCBibResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class getUCBibResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public getUCBibResult As BibData()

        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public totalRecord As Integer

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal getUCBibResult As BibData(), ByVal totalRecord As Integer)
            MyBase.New
            Me.getUCBibResult = getUCBibResult
            Me.totalRecord = totalRecord
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getSearchTypeRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getSearchType", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As getSearchTypeRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As getSearchTypeRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class getSearchTypeRequestBody

        Public Sub New()
            MyBase.New
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getSearchTypeResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getSearchTypeResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As getSearchTypeResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As getSearchTypeResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class getSearchTypeResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public getSearchTypeResult As SearchTypePairs()

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal getSearchTypeResult As SearchTypePairs())
            MyBase.New
            Me.getSearchTypeResult = getSearchTypeResult
        End Sub
    End Class

    Public Class logOnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LibrarianInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LibrarianInfo)
            End Get
        End Property
    End Class

    Public Class logOffCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

End Namespace
