Imports System.IO
Imports System.ServiceModel
Imports DevExpress.XtraSplashScreen

''' <summary>
''' Local data of the program: Data_DispTrans.xml in the program folder, a DataSet written with its
''' schema (structure: Data_DispTrans.xsd), and its sync with the web service (My.Settings.Service).
''' </summary>
Public Class C_DataSet

    Public Shared ReadOnly Property DataFile As String
        Get
            Return Path.Combine(Application.StartupPath, "Data_DispTrans.xml")
        End Get
    End Property

    'Liest die Datei mit Schema; ds wird zuvor geleert (oder angelegt)
    Public Shared Sub LoadDs(ByVal strPath As String, ByRef ds As DataSet)
        If ds Is Nothing Then ds = New DataSet
        ds.Reset()
        If File.Exists(strPath) Then ds.ReadXml(strPath, XmlReadMode.ReadSchema)
    End Sub

    Public Shared Sub SaveDs(ByVal strPath As String, ByVal ds As DataSet)
        ds.WriteXml(strPath, XmlWriteMode.WriteSchema)
    End Sub

    Public Shared Function NewColumn(ByVal strName As String, ByVal strType As String) As DataColumn
        Return New DataColumn(strName, Type.GetType(strType))
    End Function

    'Wert des Feldes der Zeile mit der ID id (numerisch verglichen)
    Public Shared Function ID_Value(ByVal strTable As String, ByVal strField As String, ByVal id As Object, ByVal ds As DataSet) As String
        If ds Is Nothing OrElse Not ds.Tables.Contains(strTable) Then Return ""
        For Each r As DataRow In ds.Tables(strTable).Rows
            If r("ID").ToString <> "" AndAlso Val(r("ID").ToString) = Val(id.ToString) Then Return r(strField).ToString
        Next
        Return ""
    End Function

    'Tabelle mit den Spalten aus Data_DispTrans.xsd anlegen bzw. fehlende Spalten ergänzen
    Friend Shared Function EnsureTable(ByVal ds As DataSet, ByVal strTable As String, ByVal dtSchema As DataTable) As Boolean
        If Not ds.Tables.Contains(strTable) Then
            ds.Tables.Add(dtSchema.Clone())
            Return True
        End If
        Dim bolAdd As Boolean = False
        For Each c As DataColumn In dtSchema.Columns
            If Not ds.Tables(strTable).Columns.Contains(c.ColumnName) Then
                ds.Tables(strTable).Columns.Add(c.ColumnName, c.DataType)
                bolAdd = True
            End If
        Next
        Return bolAdd
    End Function

    Friend Shared Function SchemaDs() As DataSet
        Dim dsSchema As New DataSet
        dsSchema.ReadXmlSchema(Path.Combine(Path.GetDirectoryName(GetType(C_DataSet).Assembly.Location), "Data_DispTrans.xsd"))
        Return dsSchema
    End Function

    Public Shared Sub Create_EINSTELUNGEN(ByVal ds As DataSet)
        EnsureTable(ds, "EINSTELLUNGEN", SchemaDs.Tables("EINSTELLUNGEN"))
        If ds.Tables("EINSTELLUNGEN").Rows.Count = 0 Then ds.Tables("EINSTELLUNGEN").Rows.Add()
    End Sub

    Public Shared Sub Create_AUFTRAG_TRANSPORT(ByVal ds As DataSet)
        EnsureTable(ds, "AUFTRAG_TRANSPORT", SchemaDs.Tables("AUFTRAG_TRANSPORT"))
    End Sub

    'Zugangsdaten für den Web-Service in die Zeile EINSTELLUNGEN
    Public Shared Sub WebServiceSettings_Save(ByVal ds As DataSet)
        Create_EINSTELUNGEN(ds)
        With ds.Tables("EINSTELLUNGEN").Rows(0)
            .Item("SERVICE") = My.Settings.Service
            .Item("BENUTZERNAME") = My.Settings.Benutzer
            .Item("PASSWORT") = My.Settings.Passwort
            .Item("KENNUNG") = My.Settings.Kennung
            .Item("LWKNR") = My.Settings.LKWNR
        End With
    End Sub

    'Sekunden zwischen zwei automatischen Synchronisationen, 0 = aus
    Public Shared ReadOnly Property AutoSync As Integer
        Get
            If My.Settings.SyncNLDownload <> "1" Then Return 0
            Return CInt(Val(My.Settings.SyncNLInterval))
        End Get
    End Property

    Private Shared Function Client() As MidetorNetService.ServiceClient
        Return New MidetorNetService.ServiceClient("BasicHttpBinding_IService", New EndpointAddress(New Uri(My.Settings.Service)))
    End Function

    'Fehler des Service in Tabelle ERRORS (ID <> 0)
    Private Shared Function ServiceError(ByVal dsRet As DataSet, ByVal bolSilent As Boolean) As Boolean
        If dsRet Is Nothing Then Return True
        If dsRet.Tables.Contains("ERRORS") Then
            For Each r As DataRow In dsRet.Tables("ERRORS").Rows
                If r("ID").ToString <> "0" Then
                    If Not bolSilent Then C_MssgBox.ucMssgBox("Fehler: Nr.: " & r("ID").ToString & ": " & r("LONG").ToString, C_MssgBox.ucMssgBoxTyp.Fehler)
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Shared Sub ReplaceTable(ByVal ds As DataSet, ByVal dt As DataTable, ByVal strName As String)
        ds.Relations.Clear()
        If ds.Tables.Contains(strName) Then ds.Tables.Remove(strName)
        Dim dtNew As DataTable = dt.Copy()
        dtNew.TableName = strName
        ds.Tables.Add(dtNew)
    End Sub

    ''' <summary>
    ''' Sync through Disp_Trans: EINSTELLUNGEN and AUFTRAG_TRANSPORT (with TRANSPORT_DOKUMENTE) go up,
    ''' the returned tables (DISPOSITION, lookups, ...) replace those of ds, which is then saved.
    ''' bolAuto: timer run, silent; delivery notes go up only with SyncNLUpload = "1". With
    ''' LieferscheinSync = "1" only confirmed notes (SYNC = 1) go up; a manual sync first lets the user
    ''' choose them (SYNC follows the choice, Fertig set there is stored).
    ''' </summary>
    Public Shared Function LoadData(ByVal ds As DataSet, Optional ByVal bolAuto As Boolean = False) As Boolean
        'Nur Einstellungen (Login): zuerst die Datei laden wie die Kachel Sync, damit ungesendete Lieferscheine mitgehen und bleiben
        If Not ds.Tables.Contains("AUFTRAG_TRANSPORT") Then
            LoadDs(DataFile, ds)
            WebServiceSettings_Save(ds)
        End If
        If Not bolAuto AndAlso My.Settings.LieferscheinSync = "1" AndAlso ds.Tables.Contains("AUFTRAG_TRANSPORT") AndAlso ds.Tables("AUFTRAG_TRANSPORT").Rows.Count > 0 Then
            SaveDs(DataFile, ds)
            Dim strNr As String = ""
            If Not C_Help.ChooseLieferschein(strNr, ds, True) Then Return False
            LoadDs(DataFile, ds)
            For Each r As DataRow In ds.Tables("AUFTRAG_TRANSPORT").Rows
                r("SYNC") = If(Split(strNr, ",").Contains(r("LIEFERSCHEIN_NR").ToString), 1, 0)
            Next
        End If
        Create_EINSTELUNGEN(ds)
        Dim dsUp As New DataSet(ds.DataSetName)
        dsUp.Tables.Add(ds.Tables("EINSTELLUNGEN").Copy())
        If ds.Tables.Contains("AUFTRAG_TRANSPORT") AndAlso (Not bolAuto OrElse My.Settings.SyncNLUpload = "1") Then
            Dim dtAT As DataTable = ds.Tables("AUFTRAG_TRANSPORT").Copy()
            If My.Settings.LieferscheinSync = "1" AndAlso dtAT.Columns.Contains("SYNC") Then
                For Each r As DataRow In dtAT.Select("SYNC IS NULL OR SYNC <> 1")
                    dtAT.Rows.Remove(r)
                Next
            End If
            dsUp.Tables.Add(dtAT)
            If ds.Tables.Contains("TRANSPORT_DOKUMENTE") Then dsUp.Tables.Add(ds.Tables("TRANSPORT_DOKUMENTE").Copy())
        End If

        Dim dsRet As DataSet = Nothing
        If Not bolAuto Then
            SplashScreenManager.ShowForm(GetType(WaitForm), True, True)
            SplashScreenManager.Default.SetWaitFormDescription("Synchronisation...")
        End If
        Try
            Dim srv As MidetorNetService.ServiceClient = Client()
            dsRet = srv.Disp_Trans(dsUp)
            srv.Abort()
        Catch ex As Exception
            If Not bolAuto Then
                SplashScreenManager.CloseForm(False)
                C_MssgBox.ucMssgBox("Übertragungsfehler: Service-Disp_Trans " & vbCrLf & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler)
            End If
            Return False
        End Try
        If Not bolAuto Then SplashScreenManager.CloseForm(False)
        If ServiceError(dsRet, bolAuto) Then Return False

        For Each dt As DataTable In dsRet.Tables
            If dt.TableName <> "ERRORS" Then ReplaceTable(ds, dt, dt.TableName)
        Next
        SaveDs(DataFile, ds)
        Return True
    End Function

    'Anhänge der Polter (PIDs durch Komma getrennt) in Tabelle POLTER_DOKUMENTE
    Public Shared Sub GetPolterDocument(ByVal ds As DataSet, ByVal strPIDs As String)
        Dim dsRet As DataSet
        SplashScreenManager.ShowForm(GetType(WaitForm), True, True)
        SplashScreenManager.Default.SetWaitFormDescription("Anhänge laden...")
        Try
            Dim srv As MidetorNetService.ServiceClient = Client()
            dsRet = srv.GetNetLogistikDocuments(My.Settings.Benutzer, My.Settings.Passwort, strPIDs, "POLTER")
            srv.Abort()
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("Übertragungsfehler: Service-GetNetLogistikDocuments " & vbCrLf & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler)
            Exit Sub
        End Try
        SplashScreenManager.CloseForm(False)
        If ServiceError(dsRet, False) Then Exit Sub

        Dim dtDoc As DataTable = If(dsRet.Tables("POLTER_DOKUMENTE"), dsRet.Tables.Cast(Of DataTable).FirstOrDefault(Function(t) t.TableName <> "ERRORS"))
        If dtDoc Is Nothing Then Exit Sub
        ReplaceTable(ds, dtDoc, "POLTER_DOKUMENTE")
        SaveDs(DataFile, ds)
    End Sub
End Class
