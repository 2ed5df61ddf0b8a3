''' The IndexZ39 service's SpecificUpdate messages (ServiceSoap contract) and the completion data of
''' its client's Async calls.
Namespace IndexZ39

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

    Public Class getProcessStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    Public Class SpecificUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class
End Namespace
