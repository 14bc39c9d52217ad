Imports System.IO.Compression
Imports System.Reflection
Imports System.Xml.Linq
Imports ObnoNix

''' <summary>The jobs of start-up, logins, upgrade, settings, sync and main window, as a user does them.</summary>
Public Class JobTests
    Public Sub New()
        Host.Start()
    End Sub

    ''' <summary>
    ''' Reads the value as written to the settings XML file, not the in-memory My.Settings, so
    ''' assertions check what was actually saved; a missing element gives Nothing instead of an
    ''' exception.
    ''' </summary>
    Private Shared Function XmlSetting(name As String) As String
        Dim el = XDocument.Load(C_Settings.strSettingPath()).Root.Element(name)
        Return If(el Is Nothing, Nothing, el.Value)
    End Function

    ''' <summary>
    ''' ds starts as Nothing and is returned as LoadDs leaves it, so every call reflects the data
    ''' file as it is on disk at that moment.
    ''' </summary>
    Private Shared Function Data() As DataSet
        Dim ds As DataSet = Nothing
        C_DataSet.LoadDs(C_DataSet.DataFile, ds)
        Return ds
    End Function

    <Fact>
    Public Sub Start_OnFreshFolder_CreatesSettingsAndData_AndStopsAtRefusedLicence()
        ' With both files gone, Main runs as on a first start and has to create the settings file
        ' and the data file itself.
        File.Delete(C_Settings.strSettingPath())
        File.Delete(C_DataSet.DataFile)
        Dim refused As Boolean
        Dim appMgr = GetType(C_Settings).Assembly.GetType("ObnoNix.AppMgr")
        ' The company form is filled and left open, any form showing "[002]" marks the refusal,
        ' and F_Settings is asked again on each timer tick until that refusal has been seen.
        Dim seen = RunUi(Sub() appMgr.GetMethod("Main").Invoke(Nothing, {New String() {}}),
                         Function(f)
                             ' "keep" leaves closing to the dialog's own OK handling, so RunUi
                             ' does not close the form a second time.
                             If TypeOf f Is F_LizenzFirma Then
                                 M(f, "uctName").Value = "Holz AG" : M(f, "uctStrasse").Value = "Weg 1"
                                 M(f, "uctPLZ").Value = "3000" : M(f, "uctOrt").Value = "Bern"
                                 M(f, "bOK").PerformClick()
                                 Return "keep"
                             End If
                             If Texts(f).Contains("[002]") Then refused = True   ' the licence service's answer
                             ' While refused is False, "wait" makes RunUi hand F_Settings back on
                             ' a later tick; afterwards it is closed like every other form (""),
                             ' which lets Main continue past the licence gate.
                             Return If(TypeOf f Is F_Settings AndAlso Not refused, "wait", "")
                         End Function)
        Assert.True(File.Exists(C_Settings.strSettingPath()))
        ' The service address Host put into My.Settings before Main ran must have reached the file
        ' that Main created.
        Assert.Equal(S("Service").ToString, XmlSetting("Service"))
        Assert.True(Data().Tables.Contains("DISPOSITION") AndAlso Data().Tables("EINSTELLUNGEN").Rows.Count = 1)
        Assert.True(refused)
        Assert.Equal("", C_Settings.Setting("LIZENZ_KEY"))
        Assert.Equal("", C_Settings.Setting("APP_KEY"))
        Assert.False(New C_Licence().Lizenz("", "", "", "", ""))
        ' FormMain still being Nothing shows that Main stopped at the licence gate and never built
        ' the main window.
        Assert.Null(appMgr.GetField("FormMain").GetValue(Nothing))
    End Sub

    ''' <summary>
    ''' Fills user, password and truck number in F_Login and presses OK; the result is what Run
    ''' returns, and every other form (e.g. an error box) is closed by returning "".
    ''' </summary>
    Private Shared Function Login(user As String, pw As String) As Boolean
        Dim ok As Boolean
        RunUi(Sub() ok = New F_Login().Run(),
              Function(f)
                  If TypeOf f Is F_Login Then
                      M(f, "uctUserName").Value = user : M(f, "uctPasswort").Value = pw : M(f, "uctLKW").Value = "ZH 12"
                      M(f, "bOK").PerformClick()
                  End If
                  Return ""
              End Function)
        Return ok
    End Function

    <Fact>
    Public Sub WebLogin_StoresKnownUser_AndRefusesUnknown()
        Assert.True(Login("fahrer", "geheim"))
        Assert.Equal("fahrer", XmlSetting("Benutzer"))
        Assert.Equal("ZH 12", XmlSetting("LKWNR"))
        ' The unknown user is refused, and the values stored by the first login must stay
        ' unchanged in memory and in the file.
        Assert.False(Login("fremd", "x"))
        Assert.Equal("fahrer", S("Benutzer"))
        Assert.Equal("geheim", XmlSetting("Passwort"))
    End Sub

    <Fact>
    Public Sub DriverLogin_PutsChosenNameFirst()
        ' Names are kept pipe-separated; choosing "Meier" from "Huber|Meier" moves it to the
        ' front, giving "Meier|Huber".
        S("FahrerLoginName") = "Huber|Meier"
        RunUi(Sub() Call New F_LoginLocal().Run(),
              Function(f)
                  If TypeOf f Is F_LoginLocal Then
                      M(f, "cmbFahrerName").Text = "Meier"
                      M(f, "bOK").PerformClick()
                  End If
                  Return ""
              End Function)
        Assert.Equal("Meier|Huber", XmlSetting("FahrerLoginName"))
        Assert.Equal("Meier", C_SharedData.FahrerLocalName)
    End Sub

    <Fact>
    Public Sub Upgrade_OfferedByService_IsDownloadedAndUnpacked()
        Dim link = ""
        Assert.False(C_Upgrade.CheckUpgrade(link))
        Dim pkg = Path.Combine(SvcData, "upgrade", "ObnoNix_9_9_9_9.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(pkg))
        ' A package with a single Setup.exe entry under a folder of the package's name is enough
        ' for the unpack check below.
        Using z = ZipFile.Open(pkg, ZipArchiveMode.Create)
            Using w As New StreamWriter(z.CreateEntry("ObnoNix_9_9_9_9/Setup.exe").Open())
                w.Write("setup")
            End Using
        End Using
        Assert.True(C_Upgrade.CheckUpgrade(link))
        Assert.Equal("ObnoNix_9_9_9_9.zip", link)
        Dim text = ""
        RunUi(Sub() Call New F_UpgradeDisp().Run(link),
              Function(f)
                  If TypeOf f Is F_UpgradeDisp Then text = M(f, "lcText").Text : M(f, "bOK").PerformClick()
                  Return ""
              End Function)
        ' The version shown is the one in the package name, 9_9_9_9 read as 9.9.9.9.
        Assert.Contains("Version (9.9.9.9)", text)
        Dim dir = Path.Combine(Application.StartupPath, "ObnoNix")
        Assert.True(File.Exists(Path.Combine(dir, "ObnoNix_9_9_9_9.zip")))
        Assert.Equal("setup", File.ReadAllText(Path.Combine(dir, "ObnoNix_9_9_9_9", "Setup.exe")))
        ' Host saved CheckVersion as "0"; after the download it must be "1" in the file.
        Assert.Equal("1", XmlSetting("CheckVersion"))
        ' Removing the package makes later CheckUpgrade calls report no upgrade again.
        File.Delete(pkg)
    End Sub

    <Fact>
    Public Sub SettingsTabs_AreSavedToTheSettingsFile_AndReadBackAfterRestart()
        Dim ds = Data()
        C_Help.Reinstall_DispTransDataStructure()
        ds = Data()
        ' The ADR_SW row is added to a DataSet loaded after Reinstall_DispTransDataStructure and
        ' saved back, so the settings form opens on a data file that holds this entry.
        ds.Tables("ADR_SW").Rows.Add(3, "Säge Nord", "", "", "0")
        C_DataSet.SaveDs(C_DataSet.DataFile, ds)
        ' Last_Nr starts at "55" so the reset on the number-range tab is visible: it must end as
        ' "0".
        S("Last_Nr") = "55"
        ' steps(i) runs on tabs(i) between Bearbeiten and Speichern; both lists hold eight entries
        ' in matching order, so a tab added to one needs its step at the same position in the
        ' other.
        Dim steps As New List(Of Action(Of Object)) From {
            Sub(f) M(f, "uctLKW").Value = "BE 7",
            Sub(f) M(f, "uctSwissMap").Value = "/opt/Swiss Map.exe",
            Sub(f) M(f, "uctAdresseTo").Value = "dispo@holz.example",
            Sub(f)
                M(f, "uccAutoSync").ValueChecked = True
                M(f, "ucnAustoSyncInterval").Value = "120"
            End Sub,
            Sub(f) M(f, "sbCheckService").PerformClick(),
            Sub(f) M(f, "uccGMapLargeIcon").ValueChecked = False,
            Sub(f)
                M(f, "ucnFM_ME").Value = "36"
                M(f, "uctNummerVon").Value = ""
                M(f, "bbiNummerReset").PerformClick()
            End Sub,
            Sub(f) M(f, "uccStartDetail").ValueChecked = True}
        Dim tabs = {"xtpService", "xtpPath", "xtpEmail", "xtpSync", "xtpLicence", "xtpMapConfig", "xtpNummernkreis", "xtpErweiterungen"}
        Dim seen = RunUi(Sub()
                             Dim f As New F_Settings
                             f.Run()
                             f.Dispose()
                         End Sub,
                         Function(f)
                             If Not TypeOf f Is F_Settings Then Return ""
                             ' Each tab is selected, put into edit mode, changed and saved on its
                             ' own, so every tab's save path is exercised separately.
                             For i = 0 To tabs.Length - 1
                                 M(f, "xtcEinstellungen").SelectedTabPage = M(f, tabs(i))
                                 M(f, "bbiBearbeiten").PerformClick()
                                 steps(i)(f)
                                 M(f, "bbiSpeichern").PerformClick()
                             Next
                             Return ""
                         End Function)
        ' The message box of the service check is closed by RunUi and recorded with its text in
        ' seen.
        Assert.Contains(seen, Function(x) x.Contains("Verbindung zum Web-Service ist richtig"))
        ' Checked boxes are stored as "1" and unchecked as "0"; the reset with an empty start
        ' number turns Last_Nr 55 into "0".
        Dim expected As New Dictionary(Of String, String) From {{"LKWNR", "BE 7"}, {"SwissMap", "/opt/Swiss Map.exe"}, {"MailTo", "dispo@holz.example"},
            {"SyncNLDownload", "1"}, {"SyncNLInterval", "120"}, {"GMapLargeIcon", "0"}, {"ME_FM", "36"}, {"Last_Nr", "0"}, {"StartDetailForm", "1"}}
        ' The in-memory values are blanked first, so only Settings_laden reading the file can
        ' bring the expected values back.
        For Each k In expected.Keys
            S(k) = ""
        Next
        C_Settings.Settings_laden()
        For Each k In expected.Keys
            Assert.Equal(expected(k), S(k))
        Next
        Assert.Equal(120, C_DataSet.AutoSync)
        ' The truck number is also stored in the single EINSTELLUNGEN row, in the column named
        ' LWKNR.
        Assert.Equal("BE 7", Data().Tables("EINSTELLUNGEN").Rows(0)("LWKNR"))
        ' Sync and detail start are switched off again so the tests that follow start without
        ' them.
        S("SyncNLDownload") = "0" : S("StartDetailForm") = "0"
    End Sub

    <Fact>
    Public Sub MainWindow_ShowsModules_AndOpensDeliveryListForThePid()
        S("LKWNR") = "ZH 4711"
        C_Help.Reinstall_DispTransDataStructure()
        Dim ds = Data()
        ' DISPOSITION is cleared and one pile with PID 4711 added, so the delivery list must show
        ' exactly one row.
        ds.Tables("DISPOSITION").Clear()
        Dim r = ds.Tables("DISPOSITION").NewRow()
        r("ID") = 1 : r("PID") = 4711 : r("POLTERNUMMER") = "P-9"
        ds.Tables("DISPOSITION").Rows.Add(r)
        C_DataSet.SaveDs(C_DataSet.DataFile, ds)
        Dim settingsText = "", detailText = "", rows = -1
        Dim seen = RunUi(Sub()
                             Dim f As New F_Tiles("")
                             f.Show()
                             ' DoEvents lets the shown window build its content before its
                             ' documents are read.
                             Application.DoEvents()
                             Dim v = f.WindowsUIView
                             ' Container and document indices are positional: container 3 brings
                             ' up document 1 (settings, must show the truck number) and container
                             ' 1 document 0 (the delivery list grid).
                             v.Controller.Activate(v.ContentContainers(3))
                             settingsText = Texts(v.Documents(1).Control)
                             v.Controller.Activate(v.ContentContainers(1))
                             Application.DoEvents()
                             rows = M(v.Documents(0).Control, "gvLieferschein").DataRowCount
                             ' the user's double click on the pile shows its detail
                             M(v.Documents(0).Control, "gvLieferschein").FocusedRowHandle = 0
                             CallM(CType(M(v.Documents(0).Control, "gcLieferschein"), Control).Controls.OfType(Of DataGridView).First, "OnDoubleClick", EventArgs.Empty)
                             ' Document 2 must now show the pile's POLTERNUMMER, P-9.
                             detailText = Texts(v.Documents(2).Control)
                             f.Close()
                             ' A second window is opened with the PID "4711"; the run must list an
                             ' F_Lieferschein form, which RunUi closes.
                             f = New F_Tiles("4711")
                             f.Show()
                             Application.DoEvents()
                             f.Close()
                         End Sub)
        Assert.Contains("ZH 4711", settingsText)
        Assert.Contains("P-9", detailText)
        Assert.Equal(1, rows)
        Assert.Contains(seen, Function(x) x.StartsWith("F_Lieferschein"))
    End Sub

    <Fact>
    Public Sub LoginSync_SendsAndKeepsUnsentNote()
        ' Stand.Job syncs as the web login does: a new DataSet with the web service settings only
        Job(Sub() Application.DoEvents(), setup:=Sub()
                                                     Dim ds = Data()
                                                     ' The unsent note L-900 is saved to the data file
                                                     ' before the sync runs.
                                                     ds.Tables("AUFTRAG_TRANSPORT").Rows.Add("g-login", "L-900", Date.Today, 1, 2D)
                                                     C_DataSet.SaveDs(C_DataSet.DataFile, ds)
                                                 End Sub)
        Dim up As New DataSet
        up.ReadXml(Directory.GetFiles(Path.Combine(SvcData, "received")).Max, XmlReadMode.ReadSchema)
        Assert.Single(up.Tables("AUFTRAG_TRANSPORT").Select("LIEFERSCHEIN_NR = 'L-900'"))
        Assert.Single(Data().Tables("AUFTRAG_TRANSPORT").Select("LIEFERSCHEIN_NR = 'L-900'"))
    End Sub

    <Fact>
    Public Sub LicenceDialog_WithoutLicence_IsEmpty_AndTheRequestIsRefused()
        ' request stays Nothing until the company form has been handled, which tells that state
        ' apart from an empty request "|||".
        Dim request As String = Nothing, shown = "", refusal = ""
        Job(Sub() Call New F_Settings().Lizenz(),
            Function(f)
                If TypeOf f Is F_LizenzFirma Then
                    ' The fields are read before they are filled, so "|||" proves the form opens
                    ' empty.
                    request = String.Join("|", {"uctName", "uctStrasse", "uctPLZ", "uctOrt"}.Select(Function(n) M(f, n).Value))
                    M(f, "uctName").Value = "Holz AG" : M(f, "uctStrasse").Value = "Weg 1" : M(f, "uctPLZ").Value = "3000" : M(f, "uctOrt").Value = "Bern"
                    M(f, "bOK").PerformClick()
                    Return "keep"
                End If
                ' Any other form is the service's answer; its text is kept and the form closed.
                If Not TypeOf f Is F_Settings Then refusal = Texts(f) : Return ""
                ' F_Settings waits until the company form is done, then its licence labels are
                ' read, which must still be empty after the refusal.
                If request Is Nothing Then Return "wait"
                shown = String.Join("|", {"lcFirma_KEY", "lcFirma_Name", "lcFirma_Strasse", "lcFirma_PLZORT"}.Select(Function(n) M(f, n).Text))
                Return ""
            End Function)
        Assert.Equal("|||", request)
        Assert.Equal("|||", shown)
        Assert.Contains("[002]", refusal)
        Assert.Equal("", C_Settings.Setting("LIZENZ_KEY"))
    End Sub

    <Fact>
    Public Sub SettingsImport_ShowsTheImportedSyncInterval()
        Dim import = Path.Combine(Path.GetTempPath, "obnonix-import-" & Guid.NewGuid.ToString("N") & ".xml")
        Dim x = XDocument.Load(C_Settings.strSettingPath())
        ' A copy of the current settings file, differing only in SyncNLInterval = 300, is what
        ' gets imported.
        x.Root.Element("SyncNLInterval").Value = "300"
        x.Save(import)
        RunUi(Sub() Call New F_Settings().Run(),
              Function(f)
                  If TypeOf f Is F_Settings Then
                      M(f, "xtcEinstellungen").SelectedTabPage = M(f, "xtpErweiterungen")
                      M(f, "bbiBearbeiten").PerformClick()
                      M(f, "sbImportSettings").PerformClick()
                      ' After the import, the sync tab is edited and saved so the imported
                      ' interval reaches the settings file.
                      M(f, "xtcEinstellungen").SelectedTabPage = M(f, "xtpSync")
                      M(f, "bbiBearbeiten").PerformClick()
                      M(f, "bbiSpeichern").PerformClick()
                      Return ""
                  End If
                  ' Only Mono's file dialog form, of type DialogForm, is handled here; any other
                  ' form is closed.
                  If f.GetType.Name <> "DialogForm" Then Return ""
                  ' the file dialog (Mono's own form): the name typed and opened
                  Dim d As FileDialog = M(f, "owner")
                  CType(M(d, "fileNameComboBox"), ComboBox).Text = import
                  CType(M(d, "openSaveButton"), Button).PerformClick()
                  ' The open button closes the dialog itself, so RunUi must not close it.
                  Return "keep"
              End Function)
        File.Delete(import)
        Assert.Equal("300", XmlSetting("SyncNLInterval"))
    End Sub
End Class
