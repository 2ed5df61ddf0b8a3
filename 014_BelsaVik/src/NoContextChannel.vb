Imports System.Reflection
Imports System.Runtime.Remoting.Messaging
Imports System.Threading

''' <summary>
''' Runs each call of a web-service client without the calling thread's SynchronizationContext.
''' Under Mono a blocking call made on the WinForms thread now and then waits for a completion that
''' the HTTP stack posts back to that same thread, and hangs until its time-out.
''' </summary>
Friend Class NoContextChannel(Of T As Class)
    Inherits Runtime.Remoting.Proxies.RealProxy
    Implements Runtime.Remoting.IRemotingTypeInfo

    Private ReadOnly inner As T

    Private Sub New(ByVal inner As T)
        MyBase.New(GetType(T))
        Me.inner = inner
    End Sub

    Public Shared Function Wrap(ByVal inner As T) As T
        Return CType(New NoContextChannel(Of T)(inner).GetTransparentProxy(), T)
    End Function

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim [call] As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim saved As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            Dim args() As Object = [call].Args
            Dim result As Object = [call].MethodBase.Invoke(inner, args)
            Return New ReturnMessage(result, args, args.Length, [call].LogicalCallContext, [call])
        Catch ex As TargetInvocationException
            Return New ReturnMessage(ex.InnerException, [call])
        Finally
            SynchronizationContext.SetSynchronizationContext(saved)
        End Try
    End Function

    ' The client casts its channel to IClientChannel as well.
    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements Runtime.Remoting.IRemotingTypeInfo.CanCastTo
        Return fromType.IsInstanceOfType(inner)
    End Function

    Public Property TypeName As String Implements Runtime.Remoting.IRemotingTypeInfo.TypeName
        Get
            Return GetType(T).FullName
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Namespace lmsservice
    Partial Public Class ServiceSoapClient
        Protected Overrides Function CreateChannel() As ServiceSoap
            Return NoContextChannel(Of ServiceSoap).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace

Namespace walaiclm3service
    Partial Public Class ServiceSoapClient
        Protected Overrides Function CreateChannel() As ServiceSoap
            Return NoContextChannel(Of ServiceSoap).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace

Namespace IndexApp
    Partial Public Class ServiceSoapClient
        Protected Overrides Function CreateChannel() As ServiceSoap
            Return NoContextChannel(Of ServiceSoap).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace

Namespace IndexSolr
    Partial Public Class ServiceSoapClient
        Protected Overrides Function CreateChannel() As ServiceSoap
            Return NoContextChannel(Of ServiceSoap).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace

Namespace IndexZ39
    Partial Public Class ServiceSoapClient
        Protected Overrides Function CreateChannel() As ServiceSoap
            Return NoContextChannel(Of ServiceSoap).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace
