' Defines the WCF client contract for a SOAP service with seven request/reply operations. Three of
' them take local data, and in two cases also a user name and password, then return a string plus
' a status through a ByRef parameter. The others are a version check, an upgrade download returned
' as bytes, and two sample data operations.
Option Strict On
Option Explicit On

Namespace MidetorNGWebService
    
    ''' <summary>
    ''' ConfigurationName links this contract to the matching client endpoint in configuration, and
    ''' each Action and ReplyAction URI must match what the service publishes or the service rejects
    ''' the message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="MidetorNGWebService.IService")>  _
    Public Interface IService
        
        ''' <summary>
        ''' x_status is ByRef, so WCF carries it back as an extra out value in the reply and
        ''' overwrites the caller's variable when the call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/LizenzKeyAnfordern", ReplyAction:="http://tempuri.org/IService/LizenzKeyAnfordernResponse")>  _
        Function LizenzKeyAnfordern(ByVal x_user As String, ByVal x_pwd As String, ByVal x_localData As String, ByRef x_status As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ModulKeysAnfordern", ReplyAction:="http://tempuri.org/IService/ModulKeysAnfordernResponse")>  _
        Function ModulKeysAnfordern(ByVal x_user As String, ByVal x_pwd As String, ByVal x_localData As String, ByRef x_status As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Log_WFS_Flaeche", ReplyAction:="http://tempuri.org/IService/Log_WFS_FlaecheResponse")>  _
        Function Log_WFS_Flaeche(ByVal x_localData As String, ByRef x_status As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/CheckProjectVersion", ReplyAction:="http://tempuri.org/IService/CheckProjectVersionResponse")>  _
        Function CheckProjectVersion(ByVal Application As String, ByVal Version As String, ByRef NewVersion As String) As String
        
        ''' <summary>
        ''' The upgrade comes back as one byte array inside a single reply, so its size is bounded
        ''' by the binding's maximum received message size.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ProjectUpgrade", ReplyAction:="http://tempuri.org/IService/ProjectUpgradeResponse")>  _
        Function ProjectUpgrade(ByVal Application As String, ByVal UpgVersion As String) As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetData", ReplyAction:="http://tempuri.org/IService/GetDataResponse")>  _
        Function GetData(ByVal value As Integer) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/IService/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType
    End Interface
    
End Namespace
