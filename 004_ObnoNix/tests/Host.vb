Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.ServiceModel
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The web services as the tests need them (test doubles on 127.0.0.1, free ports): the dispatch service
' (MidetorNetService contract) answers from the fields below; the licence service always refuses.
<ServiceContract(Namespace:="http://tempuri.org/", Name:="IService")>
Public Interface INetTest
    <OperationContract> Function CheckUser(ByVal UserName As String, ByVal Password As String) As Integer
    <OperationContract> Function Disp_Trans(ByVal ds As DataSet) As DataSet
    <OperationContract> Function GetNetLogistikDocuments(ByVal UserName As String, ByVal Password As String, ByVal strIDs As String, ByVal strType As String) As DataSet
    <OperationContract> Function CheckProjectVersion(ByVal Application As String, ByVal Version As String, ByRef NewVersion As String) As String
    <OperationContract> Function ProjectUpgrade(ByVal Application As String, ByVal UpgVersion As String) As Byte()
End Interface

<ServiceContract(Namespace:="http://tempuri.org/", Name:="IService")>
Public Interface ILicTest
    <OperationContract> Function LizenzKeyAnfordern(ByVal x_user As String, ByVal x_pwd As String, ByVal x_localData As String, ByRef x_status As String) As String
    <OperationContract> Function GetData(ByVal value As Integer) As String
End Interface

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, UseSynchronizationContext:=False)>
Public Class TestServer
    Implements INetTest, ILicTest
    Public Shared Users As New Dictionary(Of String, String) From {{"fahrer", "geheim"}}
    Public Shared Answer As DataSet
    Public Shared Uploaded As DataSet
    Public Shared OnlineVersion As String = "0"
    Public Shared NewVersion As String = ""
    Public Shared Package As Byte()
    Public Shared LicenceRequests As Integer

    Public Function CheckUser(UserName As String, Password As String) As Integer Implements INetTest.CheckUser
        Return If(Users.ContainsKey(UserName) AndAlso Users(UserName) = Password, 1, 0)
    End Function
    Public Function Disp_Trans(ds As DataSet) As DataSet Implements INetTest.Disp_Trans
        Uploaded = ds
        Return Answer
    End Function
    Public Function GetNetLogistikDocuments(UserName As String, Password As String, strIDs As String, strType As String) As DataSet Implements INetTest.GetNetLogistikDocuments
        Dim ds As New DataSet("DOCS")
        Dim t = ds.Tables.Add("POLTER_DOKUMENTE")
        t.Columns.Add("ID", GetType(Integer)) : t.Columns.Add("ID_POLTER", GetType(Integer)) : t.Columns.Add("DOKUMENT") : t.Columns.Add("DOKUMENT_FILE", GetType(Byte()))
        For Each pid In strIDs.Split(","c)
            t.Rows.Add(t.Rows.Count + 1, CInt(pid), strType & pid & ".txt", New Byte() {1, 2, 3})
        Next
        Return ds
    End Function
    Public Function CheckProjectVersion(Application As String, Version As String, ByRef NewVersion As String) As String Implements INetTest.CheckProjectVersion
        NewVersion = TestServer.NewVersion
        Return OnlineVersion
    End Function
    Public Function ProjectUpgrade(Application As String, UpgVersion As String) As Byte() Implements INetTest.ProjectUpgrade
        Return Package
    End Function
    Public Function LizenzKeyAnfordern(x_user As String, x_pwd As String, x_localData As String, ByRef x_status As String) As String Implements ILicTest.LizenzKeyAnfordern
        LicenceRequests += 1
        x_status = "001"
        Return ""
    End Function
    Public Function GetData(value As Integer) As String Implements ILicTest.GetData
        Return "You entered: " & value
    End Function
End Class

''' <summary>
''' Start-up steps before the licence gate, once per test run: a fresh settings folder (XDG_DATA_HOME),
''' the data files of the program folder (Application.StartupPath, the runner's folder) removed, the
''' services started and My.Settings pointed at them.
''' </summary>
Public Module Host
    Private started As Boolean
    Private hosts As New List(Of ServiceHost)
    Public ServiceUrl, LicenceUrl As String

    Public Sub Start()
        If started Then Return
        started = True
        ThreadPool.SetMinThreads(64, 64)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "obnonix-tests-" & Guid.NewGuid.ToString("N")))
        Clean()
        ' The desktop's "open with" (xdg-open) stands in as a script that only notes what it is asked to open.
        Dim tools = Path.Combine(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "bin")
        Directory.CreateDirectory(tools)
        File.WriteAllText(Path.Combine(tools, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Path.Combine(tools, "opened.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(tools, "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", tools & ":" & Environment.GetEnvironmentVariable("PATH"))
        ServiceUrl = Open(GetType(INetTest), "Service.svc")
        LicenceUrl = Open(GetType(ILicTest), "Licence.svc")
        S("Service") = ServiceUrl
        S("Licence_Service") = LicenceUrl
        ' AppMgr.Main up to the licence gate (the dialogs and the upgrade check are the tests' own)
        ObnoNix.C_Settings.CheckSettingsDirectory()
        ObnoNix.C_Settings.CheckSettingsFile()
        ObnoNix.C_Settings.Settings_erstellen()
        ObnoNix.C_Position.ImportGridConfiguration()
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("de-DE")
        Globalization.CultureInfo.DefaultThreadCurrentUICulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        GetType(ObnoNix.C_Settings).Assembly.GetType("ObnoNix.AppMgr").GetMethod("FillDefaultValues").Invoke(Nothing, Nothing)
        ObnoNix.C_Help.Reinstall_DispTransDataStructure()
        ObnoNix.C_Help.SetNetSecurityProtocol()
        S("CheckVersion") = "0"
        ObnoNix.C_Settings.Settings_speichern()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                             hosts.ForEach(Sub(h) h.Abort())
                                                             Clean()
                                                         End Sub
    End Sub

    Public Sub Clean()
        For Each f In {"Data_DispTrans.xml", "DispTrans_position.xml", "DispTrans_positionTemp.xml", "MidetorDisp_Settings_Layout.xml"}
            File.Delete(Path.Combine(Application.StartupPath, f))
        Next
        For Each d In {"Druck", "ObnoNix"}
            If Directory.Exists(Path.Combine(Application.StartupPath, d)) Then Directory.Delete(Path.Combine(Application.StartupPath, d), True)
        Next
    End Sub

    Private Function Open(contract As Type, name As String) As String
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim url = "http://127.0.0.1:" & port & "/" & name
        Dim h As New ServiceHost(New TestServer, New Uri(url))
        h.AddServiceEndpoint(contract, New BasicHttpBinding With {.MaxReceivedMessageSize = Integer.MaxValue}, "")
        h.Open()
        hosts.Add(h)
        Return url
    End Function

    ''' <summary>My.Settings of ObnoNix (a Friend class there).</summary>
    Public ReadOnly Property S As System.Configuration.ApplicationSettingsBase
        Get
            Return GetType(ObnoNix.C_Settings).Assembly.GetType("ObnoNix.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing)
        End Get
    End Property

    ''' <summary>Friend member (designer control, handler) of a form, by name.</summary>
    Public Function M(o As Object, name As String) As Object
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim p = t.GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(o)
            Dim f = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(o.GetType().Name, name)
    End Function

    ''' <summary>Texts of a control and its children; for a form also its own text fields (message boxes draw their text).</summary>
    Public Function Texts(c As Control) As String
        Dim s = c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control).Select(Function(x) Texts(x)))
        If TypeOf c Is Form Then s &= " " & String.Join(" ", c.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(c)))
        Return s
    End Function

    ''' <summary>
    ''' Runs job on an STA thread. The topmost modal form goes to onForm (posted, so dialogs it opens are
    ''' handled too; a timer is not re-entered on Mono): it returns "wait" (ask again), "keep" (handled,
    ''' leave open) or anything else (close it). Each handled form is listed with its texts in the result.
    ''' </summary>
    Public Function RunUi(job As Action, Optional onForm As Func(Of Form, String) = Nothing, Optional seconds As Integer = 90) As List(Of String)
        Dim seen As New List(Of String)
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim done As New HashSet(Of Form)
                                Dim tm As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tm.Tick, Sub()
                                                        Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                                        If f Is Nothing OrElse Not done.Add(f) Then Return
                                                        f.BeginInvoke(Sub()
                                                                          Dim r = ""
                                                                          Try
                                                                              r = If(onForm Is Nothing, "", onForm(f))
                                                                          Catch ex As Exception
                                                                              err = ex
                                                                          End Try
                                                                          If r = "wait" Then
                                                                              done.Remove(f)
                                                                              Return
                                                                          End If
                                                                          seen.Add(f.GetType().Name & ": " & Texts(f))
                                                                          If r <> "keep" Then f.Close()
                                                                      End Sub)
                                                    End Sub
                                tm.Start()
                                Try
                                    job()
                                Catch ex As Exception
                                    If err Is Nothing Then err = ex
                                End Try
                                tm.Stop()
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not x.InvokeRequired).ToList()
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(seconds * 1000) Then Throw New TimeoutException(String.Join(" | ", seen))
        If err IsNot Nothing Then Throw New Exception(String.Join(" | ", seen), err)
        Return seen
    End Function
End Module
