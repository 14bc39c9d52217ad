Imports <xmlns:ns="http://tempuri.org/">
Imports System.Reflection
Imports System.IO
Imports System.ServiceModel
Imports Resco.IO.Zip
Public Class C_Upgrade

    ''' <summary>
    ''' Asks the web service at the address in My.Settings.Service for the package's online version.
    ''' Returns True only when that version is numerically greater than the local one and NewVersion
    ''' is non-empty afterwards; any exception returns False.
    ''' </summary>
    Public Shared Function CheckUpgrade(ByRef NewVersion As String) As Boolean
        Dim result As Boolean = False
        Dim retval As Boolean = False
        Dim LocalVersion As String
        Dim OnlineVersion As String = ""
        Dim PackageName As String
        LocalVersion = Replace(Assembly.GetExecutingAssembly().GetName().Version.ToString, ".", "")
        PackageName = Assembly.GetExecutingAssembly().GetName().Name

        Try
            Dim myServiceAddress As String = My.Settings.Service
            Dim address = New Uri(myServiceAddress)
            Dim MyEndpoint = New EndpointAddress(address)
            Dim client = New MidetorNetService.ServiceClient("BasicHttpBinding_IService", MyEndpoint)
            ' NewVersion is handed to the service call, and the result test below needs it to be
            ' non-empty after this call.
            OnlineVersion = client.CheckProjectVersion(PackageName, LocalVersion, NewVersion)
        Catch ex As Exception
            Return result
        End Try

        'New version available
        If Val(OnlineVersion) > Val(LocalVersion) And NewVersion <> "" Then retval = True
        result = retval
        Return result
    End Function
    ''' <summary>
    ''' Downloads the package named by Version from the same service and saves it under
    ''' StartupPath\ObnoNix. It then unzips the package there and runs the contained Setup.exe,
    ''' waiting for it to finish. A wait form is shown during the work and is closed before each
    ''' message box.
    ''' </summary>
    Public Shared Sub InstallUpdate(mainForm As Windows.Forms.Form, Version As String)
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(mainForm, GetType(WaitForm), True, True)
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Bitte warten")
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(String.Format("Anwendung wird aktualisiert"))

        Dim PackageName As String
        Dim data As Byte() = New Byte() {}
        Dim err As String = ""
        Dim NewVersion As String = Version
        PackageName = Assembly.GetExecutingAssembly().GetName().Name

        Try
            Dim myServiceAddress As String = My.Settings.Service
            Dim address = New Uri(myServiceAddress)
            Dim MyEndpoint = New EndpointAddress(address)
            Dim client = New MidetorNetService.ServiceClient("BasicHttpBinding_IService", MyEndpoint)
            data = client.ProjectUpgrade(PackageName, NewVersion)
        Catch ex As Exception
            ' A download error is kept as text and reported in the final message instead of
            ' stopping here.
            err = ex.Message
        End Try

        'Download package 
        Dim upgradePath As String = Application.StartupPath.ToString + "\ObnoNix"
        If Not Directory.Exists(upgradePath) Then
            Directory.CreateDirectory(upgradePath)
        End If

        ' Continues only with a non-null byte array and no recorded error. An empty array still
        ' passes and is written as a zero-length file.
        If (Not (data) Is Nothing) And err = "" Then
            'store download package locally and extract
            Try
                ' The package file takes the version string as its name, and FileMode.Create
                ' overwrites an earlier download with the same name.
                Dim writer As FileStream = New FileStream(upgradePath + "\" + NewVersion, FileMode.Create, FileAccess.Write)
                writer.Write(data, 0, data.Length)
                writer.Close()
            Catch ex As Exception
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                C_MssgBox.ucMssgBox("Actualisation der Anwendung kann nicht fortgesetzt werden." + vbCrLf + ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try

            'Extract upgrade tool and start
            Dim upgradeZip = upgradePath + "\" + NewVersion
            If System.IO.File.Exists(upgradeZip) Then
                Try
                    Dim updFolder = upgradePath + "\"
                    Dim zFile As ZipArchive = New ZipArchive(upgradeZip, ZipArchiveMode.Open, FileShare.None)

                    ' The zip's entries are extracted into the same ObnoNix folder that holds the
                    ' zip itself.
                    zFile.Extract(zFile.GetAllEntries(0), updFolder, Nothing)
                    zFile.Close()

                    Dim p As New System.Diagnostics.Process
                    ' The setup path drops the last four characters of the version string, so
                    ' "Pkg_2.zip" leads to "ObnoNix\Pkg_2\Setup.exe". A version shorter than four
                    ' characters makes Substring throw, and the catch below reports it.
                    p.StartInfo.FileName = updFolder + NewVersion.Substring(0, NewVersion.Length - 4) + "\Setup.exe"
                    p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    p.Start()
                    ' Because the code waits for Setup.exe to exit, the success message appears
                    ' only after the installer closes.
                    p.WaitForExit()

                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox("Aktualisierung der Anwendung war erfolgreich. Die Änderungen werden nach dem Neustart der Anwendung übernommen.", C_MssgBox.ucMssgBoxTyp.Info, "", "")

                Catch ex As Exception
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox(ex.ToString, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                End Try

            End If
        Else
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("Die Anwendung kann nicht heruntergeladen werden. Die Aktualisierung ist nicht abgeschlossen." + vbCrLf + vbCrLf + "System Info: " + err, C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the changelog that GetVersionLogFile finds. When none exists the path is empty, so
    ''' File.Exists is False and nothing happens; any error during deletion is ignored.
    ''' </summary>
    Public Shared Sub DeleteVersionLogFile()
        Dim tmpFile As String = GetVersionLogFile()
        If File.Exists(tmpFile) Then
            Try
                System.IO.File.Delete(tmpFile)
            Catch ex As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Returns the full path of changelog.txt in the VersionLog folder beside the executable, or an
    ''' empty string when either the folder or the file is missing.
    ''' </summary>
    Public Shared Function GetVersionLogFile() As String
        Dim result As String = ""

        Dim updaterFolder As String = System.IO.Path.Combine(Application.StartupPath.ToString, "VersionLog")
        If Directory.Exists(updaterFolder) Then
            Dim versionLogFileName = "changelog.txt"
            Dim versionLogFile As String = System.IO.Path.Combine(updaterFolder, versionLogFileName)
            If System.IO.File.Exists(versionLogFile) Then
                result = versionLogFile
            End If
        End If

        Return result
    End Function
End Class
