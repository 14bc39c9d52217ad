' Provides a WCF client proxy for a remote service, together with the data contract type it
' exchanges. ServiceClient takes its binding and address from whichever constructor is used, and
' then every operation hands its arguments unchanged to the channel that ClientBase builds and
' returns the service's reply. No method here inspects, validates or caches data. CompositeType
' works like its twin contract type: setters raise PropertyChanged only on change, and
' ExtensionData keeps unknown members. Transport and service errors surface as exceptions from the
' channel call, and a client that faults must be aborted rather than reused.
Imports System.Runtime.Serialization

Namespace MidetorNetService
    
    ''' <summary>
    ''' Has the same data contract name and namespace as CompositeType in MidetorNGWebService, so both
    ''' match one wire shape. The two CLR types are still not interchangeable in code.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Public Class CompositeType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by formatter serialization; the data contract serializer sets it through
        ''' ExtensionData when incoming XML carries members not declared here.
        ''' </summary>
        <System.NonSerialized()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Marked optional for formatter deserialization, so a stream without this field leaves it
        ''' False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BoolValueField As Boolean
        
        ''' <summary>
        ''' Left as Nothing when a formatter stream lacks it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StringValueField As String
        
        ''' <summary>
        ''' Hidden from property grids; leaving it untouched lets unknown incoming data be echoed
        ''' back on the next send.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sits on the property, so the serializer reads and writes through the getter
        ''' and setter, and deserialization also runs the change check below.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BoolValue() As Boolean
            Get
                Return Me.BoolValueField
            End Get
            Set
                ' Value comparison: setting True twice in a row raises the event once.
                If (Me.BoolValueField.Equals(value) <> true) Then
                    Me.BoolValueField = value
                    Me.RaisePropertyChanged("BoolValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StringValue() As String
            Get
                Return Me.StringValueField
            End Get
            Set
                ' Reference comparison: replacing "abc" with a separately built "abc" raises the
                ' event even though the text is equal.
                If (Object.ReferenceEquals(Me.StringValueField, value) <> true) Then
                    Me.StringValueField = value
                    Me.RaisePropertyChanged("StringValue")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Protected so a derived class can report its own property names; the name reaches
            ' handlers exactly as passed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Typed WCF proxy; ClientBase owns the channel factory and channel, and this class adds only
    ''' forwarding members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of ObnoNix.MidetorNetService.IService)
        Implements ObnoNix.MidetorNetService.IService
        
        ''' <summary>
        ''' Reads the client endpoint for this contract from configuration; if configuration holds
        ''' several such endpoints, construction fails and a named constructor must be used.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration, which is needed when several exist
        ''' for the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the configured binding, but the address string replaces the configured address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' As above, but takes a ready EndpointAddress, which can also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Bypasses configuration entirely; the binding and address fully define the endpoint, so
        ''' timeouts and message size quotas must be set on the binding passed in.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function GetData(ByVal value As Integer) As String Implements ObnoNix.MidetorNetService.IService.GetData
            ' Channel is created on first use and opened implicitly if the client was not opened;
            ' each call blocks until the reply arrives or the binding's timeout expires.
            Return MyBase.Channel.GetData(value)
        End Function
        
        Public Function GetDataUsingDataContract(ByVal composite As ObnoNix.MidetorNetService.CompositeType) As ObnoNix.MidetorNetService.CompositeType Implements ObnoNix.MidetorNetService.IService.GetDataUsingDataContract
            ' Sends this namespace's CompositeType; members the reply carries that this contract
            ' lacks end up in the result's ExtensionData.
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
        
        Public Function SelectSQL(ByVal strSQL As String, ByVal strPassword As String) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.SelectSQL
            ' Both strings travel in the request exactly as given; the proxy neither checks nor
            ' escapes the SQL text, and the returned DataSet is whatever the service builds.
            Return MyBase.Channel.SelectSQL(strSQL, strPassword)
        End Function
        
        Public Function Disp_Trans(ByVal ds As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.Disp_Trans
            ' The DataSet is serialized whole, schema and rows together, into the request, so a
            ' large set can exceed the binding's message size quota.
            Return MyBase.Channel.Disp_Trans(ds)
        End Function
        
        Public Function GetNetLogistikDocuments(ByVal UserName As String, ByVal Password As String, ByVal strIDs As String, ByVal strType As String) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.GetNetLogistikDocuments
            ' Credentials are ordinary parameters of this operation, repeated on every call;
            ' strIDs and strType each go through as a single string.
            Return MyBase.Channel.GetNetLogistikDocuments(UserName, Password, strIDs, strType)
        End Function
        
        Public Function SetNetLogistikDocuments(ByVal UserName As String, ByVal Password As String, ByVal strType As String, ByVal dsService As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.SetNetLogistikDocuments
            Return MyBase.Channel.SetNetLogistikDocuments(UserName, Password, strType, dsService)
        End Function
        
        Public Function CheckUser(ByVal UserName As String, ByVal Password As String) As Integer Implements ObnoNix.MidetorNetService.IService.CheckUser
            Return MyBase.Channel.CheckUser(UserName, Password)
        End Function
        
        Public Sub test10() Implements ObnoNix.MidetorNetService.IService.test10
            ' Has no return value, yet unless the contract marks it one-way, the caller still
            ' waits for the service's empty reply.
            MyBase.Channel.test10()
        End Sub
        
        Public Sub test11() Implements ObnoNix.MidetorNetService.IService.test11
            MyBase.Channel.test11()
        End Sub
        
        Public Function GetDate() As String Implements ObnoNix.MidetorNetService.IService.GetDate
            ' Returns the service's string as is; nothing on this side parses it into a date type.
            Return MyBase.Channel.GetDate()
        End Function
        
        Public Function GetAuftrag(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal Auftrag As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.GetAuftrag
            ' Seven strings are forwarded by position; swapping p1, p2 and p3 still compiles
            ' because they all share one type.
            Return MyBase.Channel.GetAuftrag(UserName, Password, version, Auftrag, p1, p2, p3)
        End Function
        
        Public Function PutSW(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.PutSW
            Return MyBase.Channel.PutSW(UserName, Password, version, p1, p2, p3, ds)
        End Function
        
        Public Function Tabellen(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.Tabellen
            Return MyBase.Channel.Tabellen(UserName, Password, version, p1, p2, p3, ds)
        End Function
        
        Public Function Transport(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.Transport
            Return MyBase.Channel.Transport(UserName, Password, version, p1, p2, p3, ds)
        End Function
        
        Public Function UploadGPSTracking(ByVal UserName As String, ByVal Password As String, ByVal xmlGPSData As String) As String Implements ObnoNix.MidetorNetService.IService.UploadGPSTracking
            ' xmlGPSData is sent as one string value, so the XML is escaped inside the message
            ' rather than parsed by the proxy.
            Return MyBase.Channel.UploadGPSTracking(UserName, Password, xmlGPSData)
        End Function
        
        Public Function ListenPool(ByVal UserName As String, ByVal Password As String, ByVal WebFirma As String, ByVal Version As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.ListenPool
            Return MyBase.Channel.ListenPool(UserName, Password, WebFirma, Version, ds)
        End Function
        
        Public Function Poltererfassung(ByVal dsService As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.Poltererfassung
            Return MyBase.Channel.Poltererfassung(dsService)
        End Function
        
        Public Function PoltererfassungXml(ByVal strXML As String) As String Implements ObnoNix.MidetorNetService.IService.PoltererfassungXml
            ' Takes and returns XML as plain strings; no schema check happens on this side.
            Return MyBase.Channel.PoltererfassungXml(strXML)
        End Function
        
        Public Function CheckVersion(ByVal Application As String) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.CheckVersion
            Return MyBase.Channel.CheckVersion(Application)
        End Function
        
        Public Function CreateFertigmeldung(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal xmlFile As String) As String Implements ObnoNix.MidetorNetService.IService.CreateFertigmeldung
            Return MyBase.Channel.CreateFertigmeldung(UserName, WebFirma, Password, xmlFile)
        End Function
        
        Public Function RemovePolterFromFertigmeldung(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal arrPIDs As String) As String Implements ObnoNix.MidetorNetService.IService.RemovePolterFromFertigmeldung
            ' arrPIDs is a single String, so any list of IDs must be joined into one string in the
            ' format the service expects.
            Return MyBase.Channel.RemovePolterFromFertigmeldung(UserName, WebFirma, Password, arrPIDs)
        End Function
        
        Public Function DeletePolters(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal arrPIDs As String) As String Implements ObnoNix.MidetorNetService.IService.DeletePolters
            Return MyBase.Channel.DeletePolters(UserName, WebFirma, Password, arrPIDs)
        End Function
        
        Public Function SWNet(ByVal UserName As String, ByVal Password As String, ByVal version As String, ByVal WebFirma As String, ByVal ds As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.SWNet
            Return MyBase.Channel.SWNet(UserName, Password, version, WebFirma, ds)
        End Function
        
        Public Function MidetorNetTransport(ByVal UserName As String, ByVal Password As String, ByVal dsImport As System.Data.DataSet) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.MidetorNetTransport
            Return MyBase.Channel.MidetorNetTransport(UserName, Password, dsImport)
        End Function
        
        Public Function WASP_Poltererfassung(ByVal ds_String As String) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.WASP_Poltererfassung
            ' ds_String goes out as text, while the reply comes back as a DataSet.
            Return MyBase.Channel.WASP_Poltererfassung(ds_String)
        End Function
        
        Public Function GetPolterFromNetlogistik(ByVal GUID As String) As String Implements ObnoNix.MidetorNetService.IService.GetPolterFromNetlogistik
            Return MyBase.Channel.GetPolterFromNetlogistik(GUID)
        End Function
        
        Public Function GetFertigmeldung(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal Tage As Integer, ByVal Filter_LiName As String, ByVal DsUpload As String) As String Implements ObnoNix.MidetorNetService.IService.GetFertigmeldung
            ' Tage is sent as an Integer; the other five arguments are strings forwarded in order,
            ' with DsUpload passed as text rather than as a DataSet.
            Return MyBase.Channel.GetFertigmeldung(UserName, WebFirma, Password, Tage, Filter_LiName, DsUpload)
        End Function
        
        Public Function GetStammAdr(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String) As System.Data.DataSet Implements ObnoNix.MidetorNetService.IService.GetStammAdr
            Return MyBase.Channel.GetStammAdr(UserName, WebFirma, Password)
        End Function
        
        Public Function GetStammdaten(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String) As String Implements ObnoNix.MidetorNetService.IService.GetStammdaten
            Return MyBase.Channel.GetStammdaten(UserName, WebFirma, Password)
        End Function
        
        Public Function GetWebFirma(ByVal UserName As String, ByVal Password As String) As String Implements ObnoNix.MidetorNetService.IService.GetWebFirma
            Return MyBase.Channel.GetWebFirma(UserName, Password)
        End Function
        
        Public Function UbergabePolter(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String, ByVal DsUpload As String) As String Implements ObnoNix.MidetorNetService.IService.UbergabePolter
            Return MyBase.Channel.UbergabePolter(UserName, WebFirma, Password, DsUpload)
        End Function
        
        Public Function GetMidetorNetCommTransport(ByVal UserName As String, ByVal WebFirma As String, ByVal Password As String) As String Implements ObnoNix.MidetorNetService.IService.GetMidetorNetCommTransport
            Return MyBase.Channel.GetMidetorNetCommTransport(UserName, WebFirma, Password)
        End Function
        
        Public Function CheckProjectVersion(ByVal Application As String, ByVal Version As String, ByRef NewVersion As String) As String Implements ObnoNix.MidetorNetService.IService.CheckProjectVersion
            ' NewVersion is ByRef end to end, so the value set in the reply replaces the caller's
            ' variable; the caller gets back both the returned string and the updated NewVersion.
            Return MyBase.Channel.CheckProjectVersion(Application, Version, NewVersion)
        End Function
        
        Public Function ProjectUpgrade(ByVal Application As String, ByVal UpgVersion As String) As Byte() Implements ObnoNix.MidetorNetService.IService.ProjectUpgrade
            ' The whole byte array arrives in one reply and is held in memory, so its size is
            ' limited by the binding's maximum received message size and array length quota.
            Return MyBase.Channel.ProjectUpgrade(Application, UpgVersion)
        End Function
    End Class
    
End Namespace
