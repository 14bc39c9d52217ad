' Stand-in for the web services of 004_ObnoNix: the operations it calls, answered from the data folder:
'   users.txt                       known users, "user;password" a line (CheckUser, and every call with a user)
'   Disp_Trans.xml                  DataSet with schema: DISPOSITION and the lookup tables Disp_Trans answers with
'   documents\<TYPE>\<ID>\<file>    the documents GetNetLogistikDocuments answers with (e.g. POLTER\4\plan.zip)
'   upgrade\<Application>_<a>_<b>_<c>_<d>.zip   the packages of CheckProjectVersion/ProjectUpgrade (e.g. ObnoNix_1_0_0_1.zip)
' and stored there: received\ (the DataSets Disp_Trans receives), gps\ (the uploaded GPS tracks).
Public Module Contracts
    Public Const Ns As String = "http://tempuri.org/"
    Public Const Act As String = "http://tempuri.org/IService/"
End Module

<ServiceContract(Name:="IService", [Namespace]:=Ns)>
Public Interface INetService
    <OperationContract(Action:=Act & "CheckUser", ReplyAction:=Act & "CheckUserResponse")>
    Function CheckUser(UserName As String, Password As String) As Integer
    <OperationContract(Action:=Act & "Disp_Trans", ReplyAction:=Act & "Disp_TransResponse")>
    Function Disp_Trans(ds As DataSet) As DataSet
    <OperationContract(Action:=Act & "GetNetLogistikDocuments", ReplyAction:=Act & "GetNetLogistikDocumentsResponse")>
    Function GetNetLogistikDocuments(UserName As String, Password As String, strIDs As String, strType As String) As DataSet
    <OperationContract(Action:=Act & "UploadGPSTracking", ReplyAction:=Act & "UploadGPSTrackingResponse")>
    Function UploadGPSTracking(UserName As String, Password As String, xmlGPSData As String) As String
    <OperationContract(Action:=Act & "CheckProjectVersion", ReplyAction:=Act & "CheckProjectVersionResponse")>
    Function CheckProjectVersion(Application As String, Version As String, ByRef NewVersion As String) As String
    <OperationContract(Action:=Act & "ProjectUpgrade", ReplyAction:=Act & "ProjectUpgradeResponse")>
    Function ProjectUpgrade(Application As String, UpgVersion As String) As Byte()
End Interface

<ServiceContract(Name:="IService", [Namespace]:=Ns)>
Public Interface ILicenceService
    <OperationContract(Action:=Act & "LizenzKeyAnfordern", ReplyAction:=Act & "LizenzKeyAnfordernResponse")>
    Function LizenzKeyAnfordern(x_user As String, x_pwd As String, x_localData As String, ByRef x_status As String) As String
    <OperationContract(Action:=Act & "GetData", ReplyAction:=Act & "GetDataResponse")>
    Function GetData(value As Integer) As String
End Interface

Public Class NetService
    Implements INetService

    Public Function CheckUser(UserName As String, Password As String) As Integer Implements INetService.CheckUser
        Return If(KnownUser(UserName, Password), 1, 0)
    End Function

    ''' <summary>
    ''' Stores the DataSet sent (EINSTELLUNGEN with the user, AUFTRAG_TRANSPORT) and answers with the
    ''' tables of Disp_Trans.xml; an unknown user gets only ERRORS(ID, LONG).
    ''' </summary>
    Public Function Disp_Trans(ds As DataSet) As DataSet Implements INetService.Disp_Trans
        Dim user As String = "", pw As String = ""
        If ds IsNot Nothing AndAlso ds.Tables.Contains("EINSTELLUNGEN") AndAlso ds.Tables("EINSTELLUNGEN").Rows.Count > 0 Then
            With ds.Tables("EINSTELLUNGEN")
                If .Columns.Contains("BENUTZERNAME") Then user = .Rows(0)("BENUTZERNAME").ToString
                If .Columns.Contains("PASSWORT") Then pw = .Rows(0)("PASSWORT").ToString
            End With
        End If
        If Not KnownUser(user, pw) Then Return Errors("Benutzer oder Passwort ungültig: [" & user & "]")
        ds.WriteXml(StoreFile("received", user, ".xml"), XmlWriteMode.WriteSchema)
        Dim answer As New DataSet("NewDataSet")
        Dim f As String = Path.Combine(DataFolder, "Disp_Trans.xml")
        If File.Exists(f) Then answer.ReadXml(f, XmlReadMode.ReadSchema)
        Return answer
    End Function

    ''' <summary>
    ''' The files of documents\&lt;strType&gt;\&lt;ID&gt;\ for each ID of strIDs ("4,9"), as table
    ''' &lt;strType&gt;_DOKUMENTE(ID, ID_&lt;strType&gt;, DOKUMENT, DOKUMENT_FILE).
    ''' </summary>
    Public Function GetNetLogistikDocuments(UserName As String, Password As String, strIDs As String, strType As String) As DataSet Implements INetService.GetNetLogistikDocuments
        If Not KnownUser(UserName, Password) Then Return Errors("Benutzer oder Passwort ungültig: [" & UserName & "]")
        Dim answer As New DataSet("NewDataSet")
        Dim dt As DataTable = answer.Tables.Add(strType & "_DOKUMENTE")
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("ID_" & strType, GetType(Integer))
        dt.Columns.Add("DOKUMENT", GetType(String))
        dt.Columns.Add("DOKUMENT_FILE", GetType(Byte()))
        For Each id In Split(strIDs, ",").Select(Function(s) s.Trim).Where(Function(s) IsNumeric(s))
            Dim dir As String = Path.Combine(DataFolder, "documents", strType, id)
            If Not Directory.Exists(dir) Then Continue For
            For Each doc In Directory.GetFiles(dir).OrderBy(Function(s) s)
                dt.Rows.Add(dt.Rows.Count + 1, CInt(id), Path.GetFileName(doc), File.ReadAllBytes(doc))
            Next
        Next
        Return answer
    End Function

    ''' <summary>Stores the track XML; "" means stored, otherwise the error.</summary>
    Public Function UploadGPSTracking(UserName As String, Password As String, xmlGPSData As String) As String Implements INetService.UploadGPSTracking
        If Not KnownUser(UserName, Password) Then Return "Benutzer oder Passwort ungültig: [" & UserName & "]"
        Try
            Xml.Linq.XDocument.Parse(xmlGPSData).Save(StoreFile("gps", UserName, ".xml"))
        Catch ex As Exception
            Return "GPS-Daten ungültig: " & ex.Message
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' The highest version of upgrade\&lt;Application&gt;_&lt;a&gt;_&lt;b&gt;_&lt;c&gt;_&lt;d&gt;.zip, answered as its digits
    ''' (1_0_0_1: "1001", as the program sends Version); NewVersion gets that file's name when it is newer than
    ''' Version, else "".
    ''' </summary>
    Public Function CheckProjectVersion(Application As String, Version As String, ByRef NewVersion As String) As String Implements INetService.CheckProjectVersion
        NewVersion = ""
        Dim dir As String = Path.Combine(DataFolder, "upgrade")
        If Not Directory.Exists(dir) Then Return ""
        Dim best = Directory.GetFiles(dir, Application & "_*.zip").Select(Function(f) Path.GetFileName(f)).
            Select(Function(n) New With {.Name = n, .Parts = n.Substring(Application.Length + 1, n.Length - Application.Length - 5).Split("_"c)}).
            Where(Function(v) v.Parts.Length = 4 AndAlso v.Parts.All(Function(p) p <> "" AndAlso p.All(AddressOf Char.IsDigit))).
            Select(Function(v) New With {v.Name, .Version = New System.Version(String.Join(".", v.Parts)), .Digits = String.Join("", v.Parts)}).
            OrderByDescending(Function(v) v.Version).FirstOrDefault()
        If best Is Nothing Then Return ""
        If CLng(best.Digits) > If(IsNumeric(Version), CLng(Version), 0) Then NewVersion = best.Name
        Return best.Digits
    End Function

    Public Function ProjectUpgrade(Application As String, UpgVersion As String) As Byte() Implements INetService.ProjectUpgrade
        Dim f As String = Path.Combine(DataFolder, "upgrade", Path.GetFileName(UpgVersion))
        If Not Path.GetFileName(UpgVersion).StartsWith(Application & "_") OrElse Not File.Exists(f) Then Return Nothing
        Return File.ReadAllBytes(f)
    End Function

    Private Shared Function Errors(text As String) As DataSet
        Dim answer As New DataSet("NewDataSet")
        Dim dt As DataTable = answer.Tables.Add("ERRORS")
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("LONG", GetType(String))
        dt.Rows.Add(1, text)
        Return answer
    End Function
End Class

''' <summary>The licence service stand-in: it answers GetData and refuses every licence key.</summary>
Public Class LicenceService
    Implements ILicenceService

    Public Function LizenzKeyAnfordern(x_user As String, x_pwd As String, x_localData As String, ByRef x_status As String) As String Implements ILicenceService.LizenzKeyAnfordern
        x_status = "002"
        Return ""
    End Function

    Public Function GetData(value As Integer) As String Implements ILicenceService.GetData
        Return "You entered: " & value
    End Function
End Class
