Imports System.ServiceModel
Imports PelviRio

''' <summary>
''' Licence data in the settings file: LIZENZ_KEY (key granted by the licence service), APP_KEY and
''' the company fields FIRMA_NAME/STRASSE/PLZ/ORT, encrypted with the key. Keys are stored only
''' after the licence service has granted them (F_Settings.bbiLizenz).
''' </summary>
Public Class C_Licence

    'Prüft die gespeicherte Lizenz und liefert Schlüssel und Firmendaten (entschlüsselt)
    Public Function Lizenz(ByRef Key As String, ByRef Name As String, ByRef Strasse As String, ByRef PLZ As String, ByRef Ort As String) As Boolean
        Key = "" : Name = "" : Strasse = "" : PLZ = "" : Ort = ""
        Dim strKey As String = C_Settings.Setting("LIZENZ_KEY")
        If strKey = "" Then Return False
        Try
            Dim crypt As New c_cryption3Des(strKey)
            Dim strName As String = crypt.DecryptData(C_Settings.Setting("FIRMA_NAME").Replace("''", "'"))
            Strasse = crypt.DecryptData(C_Settings.Setting("FIRMA_STRASSE").Replace("''", "'"))
            PLZ = crypt.DecryptData(C_Settings.Setting("FIRMA_PLZ").Replace("''", "'"))
            Ort = crypt.DecryptData(C_Settings.Setting("FIRMA_ORT").Replace("''", "'"))
            Key = strKey
            Name = strName
            Return C_Settings.Setting("APP_KEY") = Lizenz_App_Crypt(strKey, strName)
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Verschlüsselt die Firmendaten mit dem Lizenzschlüssel
    Public Sub Lizenz_Crypt(ByVal Key As String, ByRef Name As String, ByRef Strasse As String, ByRef PLZ As String, ByRef Ort As String)
        Dim crypt As New c_cryption3Des(Key)
        Name = crypt.EncryptData(If(Name, ""))
        Strasse = crypt.EncryptData(If(Strasse, ""))
        PLZ = crypt.EncryptData(If(PLZ, ""))
        Ort = crypt.EncryptData(If(Ort, ""))
    End Sub

    'Anwendungsschlüssel: Lizenzschlüssel mit dem Firmennamen verschlüsselt
    Public Function Lizenz_App_Crypt(ByVal Key As String, ByVal Name As String) As String
        Return New c_cryption3Des(If(Name, "")).EncryptData(Key)
    End Function

    ''' <summary>
    ''' Asks the licence service (Licence_Service) to register the key Daten(0) for the company
    ''' Daten(1..5). True only when the service grants exactly that key; otherwise Fehler holds the
    ''' service status ("001", "002", ...) or the error text.
    ''' </summary>
    Public Shared Function LizenzAnfordern(ByVal Daten As String(), ByRef Fehler As String) As Boolean
        Dim strStatus As String = ""
        Try
            Dim client As New MidetorNGWebService.ServiceClient("BasicHttpBinding_IService1", New EndpointAddress(New Uri(My.Settings.Licence_Service)))
            Dim strKey As String = client.LizenzKeyAnfordern(My.Settings.Benutzer, My.Settings.Passwort, String.Join("|", Daten), strStatus)
            client.Abort()
            If strStatus = "" AndAlso strKey = Daten(0) Then Return True
            Fehler = If(strStatus = "", "Lizenz nicht erteilt", strStatus)
        Catch ex As Exception
            Fehler = ex.Message
        End Try
        C_MssgBox.ucMssgBox("Lizenz anfordern nicht möglich: [" & Fehler & "]", C_MssgBox.ucMssgBoxTyp.Fehler)
        Return False
    End Function
End Class
