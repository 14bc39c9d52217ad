Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Threading

''' <summary>
''' The channel of a service client, whose calls run without the caller's SynchronizationContext: Mono's
''' HttpWebRequest continues its own awaits on that context, and the UI thread, which waits for the
''' reply, never runs them, so the call hangs.
''' </summary>
Public Class C_ServiceChannel(Of T)
    Inherits RealProxy
    Implements IRemotingTypeInfo

    ''' <summary>
    ''' The real channel that Invoke forwards every intercepted call to and that CanCastTo tests
    ''' casts against.
    ''' </summary>
    Private ReadOnly channel As Object

    Private Sub New(channel As T)
        ' Passing GetType(T) makes the transparent proxy expose T's members, so each call on it
        ' arrives in Invoke as a message.
        MyBase.New(GetType(T))
        Me.channel = channel
    End Sub

    Public Shared Function Wrap(channel As T) As T
        ' Callers use the returned proxy in place of the channel itself.
        Return CType(New C_ServiceChannel(Of T)(channel).GetTransparentProxy(), T)
    End Function

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        Dim [call] As IMethodCallMessage = CType(msg, IMethodCallMessage)
        ' The caller's context is saved and cleared before the real call; Finally restores it
        ' whether the call returns or throws.
        Dim context As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            Dim args As Object() = [call].Args
            ' The same args array goes to the call and to the reply, so values the channel writes
            ' to ByRef parameters reach the caller.
            Return New ReturnMessage([call].MethodBase.Invoke(channel, args), args, args.Length, [call].LogicalCallContext, [call])
        Catch ex As Reflection.TargetInvocationException
            ' Reflection wraps the channel's exception, and returning InnerException lets the
            ' caller see the original one. Other exceptions leave Invoke directly.
            Return New ReturnMessage(ex.InnerException, [call])
        Finally
            SynchronizationContext.SetSynchronizationContext(context)
        End Try
    End Function

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        ' Casts are allowed to any type the wrapped channel is an instance of, not only T.
        Return fromType.IsInstanceOfType(channel)
    End Function
End Class

Namespace MidetorNetService
    Partial Public Class ServiceClient
        Protected Overrides Function CreateChannel() As IService
            ' Every channel this client creates is wrapped, so its calls run without a
            ' SynchronizationContext.
            Return C_ServiceChannel(Of IService).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace

Namespace MidetorNGWebService
    Partial Public Class ServiceClient
        Protected Overrides Function CreateChannel() As IService
            Return C_ServiceChannel(Of IService).Wrap(MyBase.CreateChannel())
        End Function
    End Class
End Namespace
