' Starts the desktop application and decides, step by step, whether the main tile window ever
' opens. Main sets up skins and visual styles, asks other instances named DispTransDemo to close,
' and prepares and loads the settings. It then fixes German culture and the skin, fills gaps in
' the stored settings, and runs the login, driver login, upgrade and touch steps that the settings
' flags switch on. A failed directory check, a cancelled login or a missing licence key ends Main
' before any main form exists. Once Application.Run starts, unhandled UI-thread exceptions are
' shown in an error box, and the message loop then ends.
Imports System.Globalization
Imports System.IO
Imports System.Data
Imports System.Management
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports IxreTro
Imports IxreTro.ucInputBox
Imports IxreTro.DataGridView
Imports DevExpress.Utils.TouchHelpers

''' <summary>
''' Holds the entry point and its helpers; every member is Shared, so no instance is ever created.
''' </summary>
Class AppMgr
    ''' <summary>
    ''' Stays Nothing until Main has passed the licence check, and is assigned just before
    ''' Application.Run, so code reading it earlier sees no form.
    ''' </summary>
    Public Shared FormMain As F_Tiles
    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for clipboard, drag and
    ''' drop and common dialogs.
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main(CmdArgs As String())

        'Hier wird sichergestellt dass:
        '-Skins erlaubt werden
        '-Buttons, Menues, etc 3-dimensional dargestellt werden
        BonusSkins.Register()
        ' Skins must be enabled here, before any form or dialog below is created, or those windows
        ' would miss the skinned frame.
        DevExpress.Skins.SkinManager.EnableFormSkins()
        SkinManager.EnableMdiFormSkins()
        ' SetCompatibleTextRenderingDefault throws once any window has been created, so these two
        ' calls must stay ahead of every dialog in Main.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        'Ableitung des aktuellen Prozesses
        Dim currentPro As Process = System.Diagnostics.Process.GetCurrentProcess()

        ' msg: Get other processes.
        Dim pros() As Process = Process.GetProcessesByName("DispTransDemo")

        ' UBound of an empty array is -1, so the loop body does not run when no such process
        ' exists.
        For p As Integer = 0 To UBound(pros)
            ' CloseMainWindow only posts a close request and returns at once; the other process
            ' may keep running or refuse to close.
            If currentPro.Id <> pros(p).Id Then
                'msg: Beende alle weiteren Prozessinstanzen-vorgänger
                pros(p).CloseMainWindow()
            End If
        Next p

        'Verzeichnisstruktur überprüfen und erstellen
        If C_Settings.CheckSettingsDirectory = False Then
            ' Main returns without any window, so the application simply ends when the directory
            ' cannot be prepared.
            Exit Sub
        End If

        'Settings Datei überprüfen und erstellen
        C_Settings.CheckSettingsFile()

        ' Chooses between loading and creating, so a file that is still missing after
        ' CheckSettingsFile gets fresh settings instead of a failed load.
        If File.Exists(C_Settings.strSettingPath) Then
            'Settings laden
            C_Settings.Settings_laden()
        Else
            'Settings anlegen
            C_Settings.Settings_erstellen()
        End If

        'GridPositionen manuell füllen oder importieren 
        C_Position.ImportGridConfiguration()

        ' Set only after the settings were loaded, so that loading ran under the culture the
        ' thread started with; everything from here on formats numbers and dates the German way.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")

        'LookAndFeel einstellen
        UserLookAndFeel.Default.SetSkinStyle("VS2010")

        ' Global DevExpress editor settings apply only to controls created afterwards, which is
        ' why they come before any grid is built.
        DevExpress.XtraEditors.WindowsFormsSettings.AllowAutoFilterConditionChange = DefaultBoolean.False
        DevExpress.XtraEditors.WindowsFormsSettings.ColumnAutoFilterMode = DevExpress.XtraEditors.ColumnAutoFilterMode.Extended
        'Falls in den Settings die Defaultwerte fehlen, werden sie vom Programm hier ergänzt
        'muss nach dem Registry Settings Exists stehen!!!
        FillDefaultValues()
        ' Creates the print folder without reporting errors, so a missing folder surfaces only
        ' later when something writes there.
        FillDefaultPaths()
        ' FillDefaultValues has just filled this setting when it was empty, so the stored skin
        ' replaces the VS2010 skin set a few lines above.
        If My.Settings.midetorSkinMetro <> "" Then UserLookAndFeel.Default.SetSkinStyle(My.Settings.midetorSkinMetro)

        C_Help.Reinstall_DispTransDataStructure()

        '-------------------------------------
        'Wenn Loginfenster = 1 dann Loginfenster laden
        '-------------------------------------
        If My.Settings.Login = "1" Then
            ' Run returns whether the login succeeded; on False, Main exits and no main form is
            ' created.
            Dim dlgLogin As New F_Login
            Dim OK As Boolean = dlgLogin.Run
            dlgLogin.Dispose()

            If OK = False Then Exit Sub
            ' A fresh empty DataSet goes first to WebServiceSettings_Save and then to LoadData, in
            ' that order.
            Dim dsLogin As New DataSet
            C_DataSet.WebServiceSettings_Save(dsLogin)
            C_DataSet.LoadData(dsLogin)
        End If

        If My.Settings.FahrerLogin = "1" Then
            Dim dlgLoginLocal As New F_LoginLocal
            Dim OK As Boolean = dlgLoginLocal.Run
            dlgLoginLocal.Dispose()
            If OK = False Then Exit Sub
        Else
            'Settings für C_SharedData.FahrerLocalName erneut laden
            Dim strName As String = My.Settings.FahrerLoginName
            If strName <> "" Then
                ' Only the part before the first "|" is used: for "Meier|1" the loop assigns
                ' "Meier" at t = 0 and ignores every later part.
                Dim strList As String() = Split(strName, "|")
                For t As Integer = 0 To strList.Count - 1
                    If t = 0 Then
                        C_SharedData.FahrerLocalName = strList(t)
                    End If
                Next
            End If
        End If

        'Netsecurity Protokoll setzen
        C_Help.SetNetSecurityProtocol()

        '------------------------------------------
        'Auf Version überprüfen
        '------------------------------------------
        If My.Settings.CheckVersion = "1" Then
            Dim upgLink As String = ""
            Dim upgrade As Boolean = C_Upgrade.CheckUpgrade(upgLink)
            If upgrade = True Then
                Dim CF_Upgrade As New F_UpgradeDisp
                CF_Upgrade.Run(upgLink)
                CF_Upgrade.Dispose()
            End If
        End If

        ' Touch mode turns on pixel scrolling and touch scroll bars and tracks focus for the touch
        ' keyboard; on a scaling factor above 1.5 the default font grows by that factor, so 8.25
        ' pt at 2.0 becomes 16.5 pt.
        If My.Settings.TouchDevice = "1" Then
            DevExpress.XtraEditors.WindowsFormsSettings.AllowPixelScrolling = DefaultBoolean.True
            DevExpress.XtraEditors.WindowsFormsSettings.ScrollUIMode = ScrollUIMode.Touch
            TouchKeyboardSupport.EnableFocusTracking()

            If c_DeviceDetector.getScalingFactor() > 1.5 Then
                Dim fsize As Single = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Size
                Dim fName As String = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Name
                fsize = fsize * c_DeviceDetector.getScalingFactor()
                DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont = New Font(fName, fsize)
            End If
        End If

        ' Command() returns all command-line arguments as one string, which is later handed to
        ' F_Tiles.
        Dim strCmdArg As String = Command()

        '-------------------------------------
        'Neue Prozess Instanz erzeugen / Wenn mehrere Parameter von der Kommandozeile ausgewertet werden
        '-------------------------------------
        AddHandler Application.ThreadException, AddressOf Application_ThreadException

        ' With arguments present, any other process whose executable path equals this one is
        ' killed; if reading MainModule throws, sameFile stays False and that process is left
        ' running.
        If strCmdArg <> "" Then
            Dim currentPro1 As Process = Process.GetCurrentProcess()
            Dim pros1() As Process = Process.GetProcessesByName(currentPro1.ProcessName)
            Dim p As Process
            For Each p In pros1
                If p.Id <> currentPro1.Id Then
                    Dim sameFile As Boolean = False
                    Try
                        sameFile = (p.MainModule.FileName = currentPro1.MainModule.FileName)
                    Catch ex As Exception
                    End Try
                    If sameFile Then
                        Try
                            p.Kill()
                        Catch ex As Exception
                            C_MssgBox.ucMssgBox("Error: " & ex.ToString, C_MssgBox.ucMssgBoxTyp.Fehler)
                        End Try
                    End If
                End If
            Next p
        End If

        Dim bRet As Boolean = True
        Dim Lic As New C_Licence
        Dim ProductMail As String = ""
        Dim LizenzKey As String = ""
        Dim AppKey As String = ""
        Dim ProductName As String = ""
        Dim ProductCount As String = ""
        ' When Lizenz returns False or either stored key is empty, the licence dialog is shown,
        ' and bRet becomes True only if both LIZENZ_KEY and APP_KEY are non-empty afterwards.
        bRet = Lic.Lizenz(ProductMail, LizenzKey, AppKey, ProductName, ProductCount)
        If bRet = False Or C_Settings.Setting("LIZENZ_KEY") = "" OrElse C_Settings.Setting("APP_KEY") = "" Then
            F_Settings.Lizenz()
            F_Settings.Dispose()
            bRet = (C_Settings.Setting("LIZENZ_KEY") <> "") And C_Settings.Setting("APP_KEY") <> ""
        End If

        '-------------------------------------
        'Hauptfenster einblenden
        '-------------------------------------
        If bRet Then

            'LogFile Versionsinfos schreiben
            VersionsInfoLog()

            ' The main form is created with the raw argument string; Main then waits three seconds
            ' before the message loop starts, and returns when that loop ends.
            FormMain = New F_Tiles(strCmdArg)
            Threading.Thread.Sleep(3000)
            Application.Run(FormMain)
        End If
    End Sub

    ''' <summary>
    ''' Each path in the list is created if absent, and creation errors are swallowed, so more
    ''' folders can be added to the list without further error handling.
    ''' </summary>
    Private Shared Sub FillDefaultPaths()
        Dim strList As New List(Of String)
        strList.Add(Path.Combine(Application.StartupPath, "Druck"))
        For s As Integer = 0 To strList.Count - 1
            Dim strPath = strList(s)
            If Not Directory.Exists(strPath) Then
                Try
                    Directory.CreateDirectory(strPath)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each empty setting receives a default, while non-empty values stay untouched, so user
    ''' choices survive; a single Save at the end writes all of them. Licence_Service is replaced as
    ''' well when it contains the localhost prefix.
    ''' </summary>
    Public Shared Sub FillDefaultValues()
        With My.Settings
            If .Service = "" Then My.Settings.Service = "http://service.example/NetServiceWcf/Service.svc"
            If .Licence_Service = "" Or .Licence_Service.Contains("http://localhost/") Then My.Settings.Licence_Service = "http://licence.example/Service.svc"
            If .ME_FM = "" Then My.Settings.ME_FM = "35"
            If .ME_RM = "" Then My.Settings.ME_RM = "40"
            If .ME_SRM = "" Then My.Settings.ME_SRM = "90"
            If .CheckVersion = "" Then My.Settings.CheckVersion = "1"
            If .RibbonStyle = "" Then My.Settings.RibbonStyle = "Office2013"
            If .RibbonExpButton = "" Then My.Settings.RibbonExpButton = "1"
            If .midetorSkinMetro = "" Then My.Settings.midetorSkinMetro = "Visual Studio 2010"
            If .GMapCacheZoom = "" Then My.Settings.GMapCacheZoom = "10;12;14"
            If .GMapToolTip = "" Then My.Settings.GMapToolTip = "KOORDINATE_X;KOORDINATE_Y"
            If .CaptionLieferplatz = "" Then My.Settings.CaptionLieferplatz = "Bahnhof"
            If .MailSubject = "" Then My.Settings.MailSubject = "Lieferschein [LieferNr] von [Fahrer]"
            If .FormHeightMinus = "" Then My.Settings.FormHeightMinus = "40"
            If .FormWidthMinus = "" Then My.Settings.FormWidthMinus = "40"
            If .GMapLargeIcon = "" Then My.Settings.GMapLargeIcon = "1"
            If .GmapRefresh = "" Then My.Settings.GmapRefresh = "1"
            If .GPSTrackInterval = "" Then My.Settings.GPSTrackInterval = "60"
            If .GPSTrackUploadInterval = "" Then My.Settings.GPSTrackUploadInterval = "600"
            If .GPSTrackLog = "" Then My.Settings.GPSTrackLog = "0"
            If .LieferscheinFertig = "" Then My.Settings.LieferscheinFertig = "0"
            If .LieferscheinSync = "" Then My.Settings.LieferscheinSync = "0"
            If .SyncNLInterval = "" Then My.Settings.SyncNLInterval = "600"
            If .SyncNLDownload = "" Then My.Settings.SyncNLDownload = "0"
            If .SyncNLUpload = "" Then My.Settings.SyncNLUpload = "0"
            If .LieferscheinCreateMulti = "" Then My.Settings.LieferscheinCreateMulti = "0"
            If .SMTP_SSL = "" Then My.Settings.SMTP_SSL = "0"
            If .SMTP_USE_CUSTOM = "" Then My.Settings.SMTP_USE_CUSTOM = "0"
            If .NET_SECURITY_PROTOKOL = "" Then My.Settings.NET_SECURITY_PROTOKOL = "768;3072"
            If .Map = "" Then My.Settings.Map = "2"
            If .LieferscheinCalcMenge = "" Then My.Settings.LieferscheinCalcMenge = "0"
            If .LogiballExportFields = "" Then My.Settings.LogiballExportFields = "PID;POLTERNUMMER;LISTE;LOS;HA;HS;GKL;STKL;REST_KUBATUR;EINHEIT;ADR_SW;BEMERKUNG;V_SWNAME;ADR_WALD;ADR_U_VONANSPRECHPARTNER;ADR_U_VONTELEFON;URGENT;AUFTRAG;ZE_ZERTIFIZIERUNGSART;PPBEMERKUNG"
            .Save()
        End With
    End Sub

    Private Shared Sub VersionsInfoLog()
        Dim DispVersion As String = My.Settings.InstallVersion
        Dim AppVersion As String = Replace(System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(), ".", "")

        Dim isNewInstallation As Boolean = False
        ' The new version is saved before the log is shown, so a crash or read error here still
        ' prevents showing the same log again on the next start.
        If DispVersion <> AppVersion Then
            isNewInstallation = True
            My.Settings.InstallVersion = AppVersion
            My.Settings.Save()
            C_Settings.Settings_speichern()
        End If

#Region "Logfile Versionsinfo ausgeben"
        If isNewInstallation = True Then
            Dim LogFile As String = C_Upgrade.GetVersionLogFile()
            ' Returning here, or after the read error below, skips DeleteVersionLogFile, so the
            ' file stays in place.
            If Not File.Exists(LogFile) Then Exit Sub
            Dim Logtext As String = ""
            Try
                Logtext = File.ReadAllText(LogFile)

            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler Versionsinformation" & vbNewLine & vbNewLine & "Log Datei [changelog.txt]" & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler)
                Exit Sub
            End Try

            If Trim(Logtext) <> "" Then
                Dim dlgVersionInfo As New F_InfoMessage
                dlgVersionInfo.Run(Logtext)
                dlgVersionInfo.Dispose()
            End If
        End If

        ' Runs on every start that reaches it, including starts without a version change, so a
        ' leftover log file is removed even when nothing was shown.
        Call C_Upgrade.DeleteVersionLogFile()
#End Region
    End Sub

    ''' <summary>
    ''' Keeps every line of the exception text up to the first "End of inner exception stack trace"
    ''' marker. After that marker it keeps only lines that contain ObnoNix, compared without regard
    ''' to case. The detail text of the box gets the full, untrimmed exception text. ExitThread then
    ''' ends the message loop, so Application.Run returns and Main ends.
    ''' </summary>
    Private Shared Sub Application_ThreadException(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
        Dim FehlerBeschreibung As String = ""
        ' The header is placed both in front of the shown text and, through Kopfzeile1, in front
        ' of the detail text together with product name and version.
        Dim Kopfzeile As String = "Unbehandelte Ausnahme in der Anwendung. Die Anwendung kann nicht fortsetzen." & vbNewLine & vbNewLine & "Fehler: " & e.Exception.Message & vbNewLine
        Dim Row() As String = Split(e.Exception.ToString(), ControlChars.NewLine)
        Dim First As Boolean = True
        For i = LBound(Row) To UBound(Row)
            ' The flag flips before the row is tested, so the marker row itself is kept only if it
            ' also contains the product name.
            If Row(i).Contains("End of inner exception stack trace") Then First = False
            If First = True Then
                FehlerBeschreibung &= vbNewLine & Row(i)
            Else
                If InStr(Row(i).ToUpper, "ObnoNix".ToUpper) <> 0 Then
                    FehlerBeschreibung &= vbNewLine & Row(i)
                End If
            End If
        Next
        Dim ApPath As String = Application.StartupPath
        Dim Kopfzeile1 As String = Kopfzeile & vbNewLine & vbNewLine & Application.ProductName & " Version: " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        Dim Tail As String = "Fehlerbeschreibung: " & vbNewLine & vbNewLine & e.Exception.ToString()
        ' The first argument carries the header plus the filtered rows; the last argument carries
        ' the full exception text for the details view.
        IxreTro.ucMssgBox.ucMssgBox(Kopfzeile & FehlerBeschreibung, "Fehler", IxreTro.ucMssgBox.ucMssgBoxTyp.Fehler, "DE", ApPath, 100, Kopfzeile1 & Tail)
        Application.ExitThread()

    End Sub
End Class
