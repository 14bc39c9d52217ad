Imports System.IO
Imports System.Configuration
Imports System.Xml.Linq

''' <summary>
''' Settings file DispTransSettings.xml: root DispTransSettings, one element per setting, named as
''' the My.Settings property. Elements that are no My.Settings property (LIZENZ_KEY, APP_KEY,
''' FIRMA_*) are read and written through Setting(name) only.
''' </summary>
Public Class C_Settings
    ''' <summary>
    ''' LoadDoc drops a file whose root has another name.
    ''' </summary>
    Private Const RootName As String = "DispTransSettings"

    'Verzeichnis der Einstellungen (wie die Vorlagen unter LocalApplicationData\Disptrans)
    Public Shared Function strSettingDirectory() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Disptrans")
    End Function

    Public Shared Function strSettingPath() As String
        Return Path.Combine(strSettingDirectory(), "DispTransSettings.xml")
    End Function

    Public Shared Function CheckSettingsDirectory() As Boolean
        Try
            ' On failure the error is shown in a message box and False is returned. Nothing is
            ' rethrown.
            If Not Directory.Exists(strSettingDirectory()) Then Directory.CreateDirectory(strSettingDirectory())
            Return True
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Verzeichnis der Einstellungen kann nicht erstellt werden [" & strSettingDirectory() & "]" & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler)
            Return False
        End Try
    End Function

    'Eine mit dem Programm gelieferte Einstellungsdatei wird übernommen, wenn noch keine existiert
    Public Shared Sub CheckSettingsFile()
        Dim strInstall As String = Path.Combine(Application.StartupPath, "DispTransSettings.xml")
        ' The file is copied only when the user file is missing, so an existing one is never
        ' replaced.
        If Not File.Exists(strSettingPath()) AndAlso File.Exists(strInstall) Then File.Copy(strInstall, strSettingPath())
    End Sub

    ''' <summary>
    ''' Always returns a document with a DispTransSettings root. A missing, unreadable or malformed
    ''' file, or one with another root, yields a new empty document without any message.
    ''' </summary>
    Private Shared Function LoadDoc() As XDocument
        If File.Exists(strSettingPath()) Then
            Try
                Dim doc As XDocument = XDocument.Load(strSettingPath())
                If doc.Root IsNot Nothing AndAlso doc.Root.Name.LocalName = RootName Then Return doc
            Catch ex As Exception
            End Try
        End If
        ' Callers that save this document replace the file, so the content of a file with another
        ' root is lost on the next save.
        Return New XDocument(New XElement(RootName))
    End Function

    Private Shared Function StringSettings() As IEnumerable(Of SettingsProperty)
        ' Only String settings take part. The name order fixes the order in which missing elements
        ' are appended.
        Return My.Settings.Properties.Cast(Of SettingsProperty).Where(Function(p) p.PropertyType Is GetType(String)).OrderBy(Function(p) p.Name)
    End Function

    'XML -> My.Settings
    Public Shared Sub Settings_laden()
        Dim doc As XDocument = LoadDoc()
        For Each p As SettingsProperty In StringSettings()
            Dim el As XElement = doc.Root.Element(p.Name)
            ' Settings without an element keep their current My.Settings value.
            If el IsNot Nothing Then My.Settings(p.Name) = el.Value
        Next
    End Sub

    Public Shared Sub Settings_erstellen()
        Settings_speichern()
    End Sub

    'My.Settings -> XML; andere Elemente (Lizenz) bleiben erhalten
    Public Shared Sub Settings_speichern()
        Dim doc As XDocument = LoadDoc()
        For Each p As SettingsProperty In StringSettings()
            ' Loading the file first keeps elements that are no setting. A Nothing value is
            ' written as an empty element.
            SetElement(doc, p.Name, If(CStr(My.Settings(p.Name)), ""))
        Next
        ' Save fails when the directory is missing. CheckSettingsDirectory creates it.
        doc.Save(strSettingPath())
    End Sub

    Private Shared Sub SetElement(doc As XDocument, name As String, value As String)
        Dim el As XElement = doc.Root.Element(name)
        ' Only the first element of that name is updated. A missing one is appended at the end of
        ' the root.
        If el Is Nothing Then doc.Root.Add(New XElement(name, value)) Else el.Value = value
    End Sub

    'Einzelner Wert der Datei; wird beim Setzen sofort gespeichert
    Public Shared Property Setting(name As String) As String
        Get
            ' Each read loads the whole file, and a missing element reads as "".
            Dim el As XElement = LoadDoc().Root.Element(name)
            Return If(el Is Nothing, "", el.Value)
        End Get
        Set(value As String)
            Dim doc As XDocument = LoadDoc()
            SetElement(doc, name, value)
            ' Each set reads and rewrites the whole file.
            doc.Save(strSettingPath())
        End Set
    End Property

    'Sucht exe in den Programmverzeichnissen; strPath erhält das Verzeichnis
    Public Shared Function IsInstalled(exe As String, ByRef strPath As String) As Boolean
        ' Only the direct subfolders of both Program Files folders are searched. A folder path
        ' that is "" on the platform is skipped.
        For Each root As String In {Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)}
            If root = "" OrElse Not Directory.Exists(root) Then Continue For
            For Each d As String In Directory.GetDirectories(root)
                If File.Exists(Path.Combine(d, exe)) Then
                    ' strPath is set only on success. On False it keeps the caller's value.
                    strPath = d
                    Return True
                End If
            Next
        Next
        Return False
    End Function
End Class
