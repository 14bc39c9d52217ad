' Defines the WCF client contract for a second SOAP service whose operations exchange DataSets,
' XML strings or plain strings with the server. Each method is a request/reply exchange selected
' by its Action URI. Most carry a user name and password as ordinary parameters on every call
' instead of relying on a session. Nearly all parameters are Strings, so argument order is checked
' only by position. Some operations take UserName, Password, WebFirma while others take UserName,
' WebFirma, Password.
Option Strict On
Option Explicit On

Namespace MidetorNetService
    
    ''' <summary>
    ''' This contract and the one in MidetorNGWebService are both named IService and use the same
    ''' tempuri.org action prefix, so the distinct ConfigurationName is what keeps their endpoint
    ''' configurations apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="MidetorNetService.IService")>  _
    Public Interface IService
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetData", ReplyAction:="http://tempuri.org/IService/GetDataResponse")>  _
        Function GetData(ByVal value As Integer) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/IService/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType
        
        ''' <summary>
        ''' DataSet parameters and results are serialized as XML together with their schema, so
        ''' message size grows with the table contents.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/SelectSQL", ReplyAction:="http://tempuri.org/IService/SelectSQLResponse")>  _
        Function SelectSQL(ByVal strSQL As String, ByVal strPassword As String) As System.Data.DataSet
        
        ''' <summary>
        ''' Takes and returns a DataSet with no credential parameters, unlike the document
        ''' operations that follow.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Disp_Trans", ReplyAction:="http://tempuri.org/IService/Disp_TransResponse")>  _
        Function Disp_Trans(ByVal ds As System.Data.DataSet) As System.Data.DataSet
        
        ''' <summary>
        ''' strIDs and strType are free-form strings whose format this contract does not fix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetNetLogistikDocuments", ReplyAction:="http://tempuri.org/IService/GetNetLogistikDocumentsResponse")>  _
        Function GetNetLogistikDocuments(ByVal UserName As String, ByVal Password As String, ByVal strIDs As String, ByVal strType As String) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/SetNetLogistikDocuments", ReplyAction:="http://tempuri.org/IService/SetNetLogistikDocumentsResponse")>  _
        Function SetNetLogistikDocuments(ByVal UserName As String, ByVal Password As String, ByVal strType As String, ByVal dsService As System.Data.DataSet) As System.Data.DataSet
        
        ''' <summary>
        ''' Returns a bare Integer, with no enum for its values defined in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/CheckUser", ReplyAction:="http://tempuri.org/IService/CheckUserResponse")>  _
        Function CheckUser(ByVal UserName As String, ByVal Password As String) As Integer
        
        ''' <summary>
        ''' Although declared as Sub, IsOneWay is not set and a ReplyAction is given, so the call
        ''' still waits for the service's reply and surfaces any fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/test10", ReplyAction:="http://tempuri.org/IService/test10Response")>  _
        Sub test10()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/test11", ReplyAction:="http://tempuri.org/IService/test11Response")>  _
        Sub test11()
        
        ''' <summary>
        ''' The date arrives as a String rather than a DateTime, so parsing it and knowing its
        ''' format are up to the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetDate", ReplyAction:="http://tempuri.org/IService/GetDateResponse")>  _
        Function GetDate() As String
        
        ''' <summary>
        ''' p1, p2 and p3 carry no descriptive names, so only their position ties each value to its
        ''' meaning on the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetAuftrag", ReplyAction:="http://tempuri.org/IService/GetAuftragResponse")>  _
        Function GetAuftrag(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal Auftrag As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String) As System.Data.DataSet
        
        ''' <summary>
        ''' PutSW, Tabellen and Transport have identical signatures and differ only in their Action
        ''' URI, so calling the wrong one compiles and only the service can tell.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/PutSW", ReplyAction:="http://tempuri.org/IService/PutSWResponse")>  _
        Function PutSW(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Tabellen", ReplyAction:="http://tempuri.org/IService/TabellenResponse")>  _
        Function Tabellen(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Transport", ReplyAction:="http://tempuri.org/IService/TransportResponse")>  _
        Function Transport(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet
        
        ''' <summary>
        ''' GPS data travels as one XML string rather than a DataSet, and the reply is a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/UploadGPSTracking", ReplyAction:="http://tempuri.org/IService/UploadGPSTrackingResponse")>  _
        Function UploadGPSTracking(ByVal UserName As String, ByVal Password As String, ByVal xmlGPSData As String) As String
        
        ''' <summary>
        ''' Here WebFirma follows Password, the reverse of the UserName, WebFirma, Password order
        ''' used by CreateFertigmeldung and several other operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ListenPool", ReplyAction:="http://tempuri.org/IService/ListenPoolResponse")>  _
        Function ListenPool(ByVal UserName As String, ByVal Password As String, ByVal WebFirma As String, ByVal Version As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet
        
        ''' <summary>
        ''' Poltererfassung and PoltererfassungXml take no credentials in their signatures; one
        ''' exchanges a DataSet, the other an XML string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Poltererfassung", ReplyAction:="http://tempuri.org/IService/PoltererfassungResponse")>  _
        Function Poltererfassung(ByVal dsService As System.Data.DataSet) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/PoltererfassungXml", ReplyAction:="http://tempuri.org/IService/PoltererfassungXmlResponse")>  _
        Function PoltererfassungXml(ByVal strXML As String) As String
        
        ''' <summary>
        ''' Returns a DataSet for an application name, whereas CheckProjectVersion also takes a
        ''' version and reports through a ByRef NewVersion that the reply overwrites.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/CheckVersion", ReplyAction:="http://tempuri.org/IService/CheckVersionResponse")>  _
        Function CheckVersion(ByVal Application As String) As System.Data.DataSet
        
        ''' <summary>
        ''' Parameter order here is UserName, WebFirma, Password, and swapping two of these String
        ''' arguments still compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/CreateFertigmeldung", ReplyAction:="http://tempuri.org/IService/CreateFertigmeldungResponse")>  _
        Function CreateFertigmeldung(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal xmlFile As String) As String
        
        ''' <summary>
        ''' arrPIDs is a single String, not an array, so several IDs must be packed into it in
        ''' whatever form the service expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/RemovePolterFromFertigmeldung", ReplyAction:="http://tempuri.org/IService/RemovePolterFromFertigmeldungResponse")>  _
        Function RemovePolterFromFertigmeldung(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal arrPIDs As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/DeletePolters", ReplyAction:="http://tempuri.org/IService/DeletePoltersResponse")>  _
        Function DeletePolters(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal arrPIDs As String) As String
        
        ''' <summary>
        ''' WebFirma comes last among the strings here, after version, unlike both ListenPool and
        ''' CreateFertigmeldung.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/SWNet", ReplyAction:="http://tempuri.org/IService/SWNetResponse")>  _
        Function SWNet(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal WebFirma As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/MidetorNetTransport", ReplyAction:="http://tempuri.org/IService/MidetorNetTransportResponse")>  _
        Function MidetorNetTransport(ByVal UserName As String, ByVal Password As String, ByVal dsImport As System.Data.DataSet) As System.Data.DataSet
        
        ''' <summary>
        ''' Takes its input as one string but returns a DataSet.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/WASP_Poltererfassung", ReplyAction:="http://tempuri.org/IService/WASP_PoltererfassungResponse")>  _
        Function WASP_Poltererfassung(ByVal ds_String As String) As System.Data.DataSet
        
        ''' <summary>
        ''' The GUID is passed as a String, so the client performs no format check on it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetPolterFromNetlogistik", ReplyAction:="http://tempuri.org/IService/GetPolterFromNetlogistikResponse")>  _
        Function GetPolterFromNetlogistik(ByVal GUID As String) As String
        
        ''' <summary>
        ''' DsUpload is passed as a String, not a DataSet, both here and in UbergabePolter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetFertigmeldung", ReplyAction:="http://tempuri.org/IService/GetFertigmeldungResponse")>  _
        Function GetFertigmeldung(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal Tage As Integer, ByVal Filter_LiName As String, ByVal DsUpload As String) As String
        
        ''' <summary>
        ''' GetStammAdr returns a DataSet while GetStammdaten returns a String, though both take the
        ''' same three credential strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetStammAdr", ReplyAction:="http://tempuri.org/IService/GetStammAdrResponse")>  _
        Function GetStammAdr(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetStammdaten", ReplyAction:="http://tempuri.org/IService/GetStammdatenResponse")>  _
        Function GetStammdaten(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetWebFirma", ReplyAction:="http://tempuri.org/IService/GetWebFirmaResponse")>  _
        Function GetWebFirma(ByVal UserName As String, ByVal Password As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/UbergabePolter", ReplyAction:="http://tempuri.org/IService/UbergabePolterResponse")>  _
        Function UbergabePolter(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal DsUpload As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetMidetorNetCommTransport", ReplyAction:="http://tempuri.org/IService/GetMidetorNetCommTransportResponse")>  _
        Function GetMidetorNetCommTransport(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String) As String
        
        ''' <summary>
        ''' CheckProjectVersion and ProjectUpgrade repeat the signatures and action URIs of the
        ''' MidetorNGWebService contract, and NewVersion is ByRef and overwritten from the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/CheckProjectVersion", ReplyAction:="http://tempuri.org/IService/CheckProjectVersionResponse")>  _
        Function CheckProjectVersion(ByVal Application As String, ByVal Version As String, ByRef NewVersion As String) As String
        
        ''' <summary>
        ''' The whole upgrade arrives as one byte array in a single reply, so the binding's message
        ''' size limit caps it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ProjectUpgrade", ReplyAction:="http://tempuri.org/IService/ProjectUpgradeResponse")>  _
        Function ProjectUpgrade(ByVal Application As String, ByVal UpgVersion As String) As Byte()
    End Interface
    
End Namespace
