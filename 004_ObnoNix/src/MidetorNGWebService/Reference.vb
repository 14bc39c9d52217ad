Option Strict On
Option Explicit On

Namespace MidetorNGWebService
    
    ''' <summary>
    ''' Client of the licence service (MidetorNGWebService.IService). Every member passes its call
    ''' straight to the channel; faults and timeouts reach the caller.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of ObnoNix.MidetorNGWebService.IService)
        Implements ObnoNix.MidetorNGWebService.IService
        
        ''' <summary>
        ''' ClientBase takes the endpoint for the IService contract from the configuration file and
        ''' throws if none is found, or if more than one is found.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint from the configuration file.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the configured binding of the named endpoint but replaces its address with the
        ''' given one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: binding and address come entirely from the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' x_status is an in/out parameter that the reply overwrites, so the caller gets a result
        ''' through it as well as through the return value.
        ''' </summary>
        Public Function LizenzKeyAnfordern(ByVal x_user As String, ByVal x_pwd As String, ByVal x_localData As String, ByRef x_status As String) As String Implements ObnoNix.MidetorNGWebService.IService.LizenzKeyAnfordern
            Return MyBase.Channel.LizenzKeyAnfordern(x_user, x_pwd, x_localData, x_status)
        End Function
        
        ''' <summary>
        ''' x_status is handled the same way as in LizenzKeyAnfordern.
        ''' </summary>
        Public Function ModulKeysAnfordern(ByVal x_user As String, ByVal x_pwd As String, ByVal x_localData As String, ByRef x_status As String) As String Implements ObnoNix.MidetorNGWebService.IService.ModulKeysAnfordern
            Return MyBase.Channel.ModulKeysAnfordern(x_user, x_pwd, x_localData, x_status)
        End Function
        
        ''' <summary>
        ''' x_status is handled the same way as in LizenzKeyAnfordern.
        ''' </summary>
        Public Function Log_WFS_Flaeche(ByVal x_localData As String, ByRef x_status As String) As String Implements ObnoNix.MidetorNGWebService.IService.Log_WFS_Flaeche
            Return MyBase.Channel.Log_WFS_Flaeche(x_localData, x_status)
        End Function
        
        ''' <summary>
        ''' NewVersion works like x_status in LizenzKeyAnfordern: the reply overwrites it, so the
        ''' caller reads it alongside the returned string.
        ''' </summary>
        Public Function CheckProjectVersion(ByVal Application As String, ByVal Version As String, ByRef NewVersion As String) As String Implements ObnoNix.MidetorNGWebService.IService.CheckProjectVersion
            Return MyBase.Channel.CheckProjectVersion(Application, Version, NewVersion)
        End Function
        
        ''' <summary>
        ''' The whole upgrade package comes back as one byte array in one reply, so its size is
        ''' limited by the binding's message size settings.
        ''' </summary>
        Public Function ProjectUpgrade(ByVal Application As String, ByVal UpgVersion As String) As Byte() Implements ObnoNix.MidetorNGWebService.IService.ProjectUpgrade
            Return MyBase.Channel.ProjectUpgrade(Application, UpgVersion)
        End Function
        
        ''' <summary>
        ''' A fault or timeout on the channel reaches the caller as an exception.
        ''' </summary>
        Public Function GetData(ByVal value As Integer) As String Implements ObnoNix.MidetorNGWebService.IService.GetData
            Return MyBase.Channel.GetData(value)
        End Function
        
        ''' <summary>
        ''' The argument is serialized by its data contract, and the reply is a new deserialized
        ''' instance rather than the object passed in.
        ''' </summary>
        Public Function GetDataUsingDataContract(ByVal composite As ObnoNix.MidetorNGWebService.CompositeType) As ObnoNix.MidetorNGWebService.CompositeType Implements ObnoNix.MidetorNGWebService.IService.GetDataUsingDataContract
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
    End Class
    
End Namespace
