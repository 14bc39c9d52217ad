Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Xml.Linq
Imports TorreVan
Imports PelviRio
Imports System.ServiceModel
Imports ObnoNix.MidetorNetService
Public Class C_GPS_Track
  Dim WithEvents gps As GPSReader = GPSReader.Instance
  Dim isProcesRun As Boolean = False
  Dim bolTrackingGPS As Boolean = False
  Dim gpsXML_File As String = Application.StartupPath.ToString & "\GpsTrack_DispTrans.xml"
  'Timer
  Dim syncWorker As BackgroundWorker
  Dim gpsTimer As Timer
  Dim syncTimer As Timer
  Dim gpsTrackingInterwal As Integer = 60 'Sekunden, min. 5
  Dim syncInterwal As Integer = 600 'Sekunden, min. 60
  Dim xmlGPSUploadData As List(Of XElement) = New List(Of XElement)
  Dim strGuid As String = ""
  ' The buffer file is read and written by the readings (a pool thread), the upload (the worker) and the UI thread.
  ReadOnly gpsFileLock As New Object

  Public ReadOnly Property IsTrackingGps As Boolean
    Get
      Return bolTrackingGPS
    End Get
  End Property


  Public Sub New()
    'Create Timer
    gpsTimer = New Timer()
    AddHandler gpsTimer.Tick, AddressOf gpsTimer_Tick
    syncTimer = New Timer()
    AddHandler syncTimer.Tick, AddressOf syncTimer_Tick
    'Backgroundworker
    syncWorker = New BackgroundWorker()
    syncWorker.WorkerSupportsCancellation = True
    AddHandler syncWorker.DoWork, AddressOf syncWorker_DoWork
    AddHandler syncWorker.RunWorkerCompleted, AddressOf syncWorker_RunWorkerCompleted
  End Sub

  Public Sub StartTrackingGPS()
    ' False reloads the intervals and stops any running timers without starting tracking again,
    ' which would otherwise call back into this method.
    ChangeTrackingGPSSettings(False)
    'Auf senden testen
    Dim iAnzRet As Integer = UploadGPSTracking()
    ' Readings taken by the upload attempt are written back, so a start while offline loses
    ' nothing.
    If iAnzRet <> 1 Then
      SyncLock gpsFileLock
        If Not IO.File.Exists(gpsXML_File) Then
          Dim xmlDocg As New XDocument
          C_XML.CreateXMLHead(xmlDocg, gpsXML_File, "ObnoNix", "GPS_DATA", "GPS_TRACKING", String.Empty, Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(), ".", ""))
        End If
        Dim xmlDoc As XDocument = XDocument.Load(gpsXML_File)
        Dim xmlGPSData As IEnumerable(Of XElement) = (xmlDoc.Elements("GPS_DATA").Elements("DATA").Select(Function(POSITION) POSITION))
        Dim xmlAktGPS As Integer = xmlGPSUploadData.Count - 1
        For i As Integer = 0 To xmlAktGPS
          xmlGPSData.ElementAtOrDefault(0).Add(xmlGPSUploadData(i))
        Next
        xmlDoc.Save(gpsXML_File)
      End SyncLock
      xmlGPSUploadData = New List(Of XElement)
    End If

    If Not gps.AllowReadGPS Then
      ucMssgBox("Geolokalisierungssensor oder GPS Com Port existiert nicht.", ucMssgBoxTyp.Fehler, "", "")
      Exit Sub
    End If
    bolTrackingGPS = True
    ' Every reading of this run shares this GUID. Each reading also gets its own GUID_DETAIL.
    strGuid = Guid.NewGuid.ToString
    If Not IO.File.Exists(gpsXML_File) Then
      Dim xmlDocg As New XDocument
      C_XML.CreateXMLHead(xmlDocg, gpsXML_File, "ObnoNix", "GPS_DATA", "GPS_TRACKING", String.Empty, Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(), ".", ""))
    End If
    gpsTimer.Start()
    syncTimer.Start()
  End Sub

  Public Sub StopTrackingGPS()
    ' Only a running tracker is stopped, so repeated calls write the error log only once.
    If bolTrackingGPS Then
      gps.CreateErrorLogFile()
      syncTimer.Stop()
      gpsTimer.Stop()
      bolTrackingGPS = False
    End If
  End Sub

  Public Sub ChangeTrackingGPSSettings(bolStartTracking As Boolean)
    Call StopTrackingGPS()

    'GPS Settings 
    If My.Settings.GPSTrackInterval <> "" And IsNumeric(My.Settings.GPSTrackInterval) Then
      ' Values are clamped: a setting of 3 gives 5 s (5000 ms), and an upload setting of 30 gives
      ' 60 s. An empty or non-numeric setting keeps the previous value (start 60 and 600).
      gpsTrackingInterwal = If(CInt(My.Settings.GPSTrackInterval) < 5, 5, CInt(My.Settings.GPSTrackInterval))
    End If
    If My.Settings.GPSTrackUploadInterval <> "" And IsNumeric(My.Settings.GPSTrackUploadInterval) Then
      syncInterwal = If(CInt(My.Settings.GPSTrackUploadInterval) < 60, 60, CInt(My.Settings.GPSTrackUploadInterval))
    End If
    gpsTimer.Interval = gpsTrackingInterwal * 1000
    syncTimer.Interval = syncInterwal * 1000

    If bolStartTracking Then
      ' Tracking is started only if the caller asks for it and the GPSTrack setting is "1".
      If My.Settings.GPSTrack = "1" Then
        Call StartTrackingGPS()
      End If
    End If
  End Sub

  Private Sub gpsTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
    'Starte suche
    If Not isProcesRun Then
      Call ReceiveGpsData()
    End If
  End Sub

  Private Sub syncTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
    ' start the worker only if it is not already busy running
    If Not (syncWorker.IsBusy) Then
      syncWorker.RunWorkerAsync(2000)  ' run the worker thread
    End If
  End Sub

  Private Sub syncWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
    ' The sync timer is stopped while an upload runs. The completed handler restarts it only when
    ' the result is 0 or 1, so after a -1 error no more uploads are timed until tracking is
    ' started again.
    syncTimer.Stop()
    ' Data laden
    xmlGPSUploadData = New List(Of XElement)
    Dim milliSeconds As Integer = Fix(e.Argument)
    'Call Upload Track Data
    e.Result = UploadGPSTracking()
    If worker.CancellationPending Then
      e.Cancel = True
    End If
  End Sub

  'run when the worker thread is completed...
  Private Sub syncWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    If Not (e.Cancelled) Then
      If e.Error Is Nothing Then
        Dim iAnzRet As Integer = e.Result
        If iAnzRet <> 1 Then
          'Daten In Uppload zurück schreiben xmlGPSUploadData
          Dim x As Integer = xmlGPSUploadData.Count
          SyncLock gpsFileLock
            If Not IO.File.Exists(gpsXML_File) Then
              Dim xmlDocg As New XDocument
              C_XML.CreateXMLHead(xmlDocg, gpsXML_File, "ObnoNix", "GPS_DATA", "GPS_TRACKING", String.Empty, Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(), ".", ""))
            End If
            Dim xmlDoc As XDocument = XDocument.Load(gpsXML_File)
            Dim xmlGPSData As IEnumerable(Of XElement) = (xmlDoc.Elements("GPS_DATA").Elements("DATA").Select(Function(POSITION) POSITION))
            Dim xmlAktGPS As Integer = xmlGPSUploadData.Count - 1
            For i As Integer = 0 To xmlAktGPS
              xmlGPSData.ElementAtOrDefault(0).Add(xmlGPSUploadData(i))
            Next
            xmlDoc.Save(gpsXML_File)
          End SyncLock
        End If
        If iAnzRet >= 0 Then
          syncTimer.Start()
        End If
        xmlGPSUploadData = New List(Of XElement)
      End If
    End If
  End Sub

  Private Function UploadGPSTracking() As Integer
    '0 = No Internet; 1 = Ausgeführt OK; -1 = Fehler
    'Check Internet
    UploadGPSTracking = 1
    Dim iAnz As Integer = 1
    If Not CheckInternetConnection() Then
      UploadGPSTracking = 0
    Else
      Dim strXmlTrack As String = ""
      'Daten laden
      Dim xmlGPSData As List(Of XElement)
      SyncLock gpsFileLock
        If IO.File.Exists(gpsXML_File) Then
          Dim xmlDoc As XDocument = XDocument.Load(gpsXML_File)
          ' The buffer is emptied on disk before the service call, and the taken readings are held
          ' in xmlGPSUploadData. If the result is not 1, the caller writes them back into the
          ' buffer.
          Dim tmpGPSData = (From t In xmlDoc.Descendants.Elements("GPS_TRACK") Select t).ToList
          If tmpGPSData.Count > 0 Then
            'Wieder neu scheiben wenn was schief läuft?
            xmlGPSUploadData = tmpGPSData
            ' The whole buffer document is sent, root and DATA wrapper included, not just the
            ' GPS_TRACK elements.
            strXmlTrack = xmlDoc.ToString
            'Collection löschen
            xmlDoc.Descendants.Elements("GPS_TRACK").Remove()
            xmlDoc.Save(gpsXML_File)
          End If
        End If
      End SyncLock
      If strXmlTrack <> "" Then
        'Call MIDETOR Net Serve
        Dim wcfClient As ServiceClient = Nothing
        Try
          Dim serviceAddress As String = My.Settings.Service
          Dim serviceUri As Uri = New Uri(serviceAddress)
          Dim serviceEndpoint = New EndpointAddress(serviceUri)
          wcfClient = New ServiceClient("BasicHttpBinding_IService", serviceEndpoint)
          Dim strReturn As String = wcfClient.UploadGPSTracking(My.Settings.Benutzer, My.Settings.Passwort, strXmlTrack)
          Dim strMessage As String = If(strReturn = "", "OK", strReturn)
          If strMessage <> "OK" Then
            ucMssgBox("MidetorNetServiceWcf - Fehler" & vbNewLine &
               "Aktion: UploadGPSTracking" & vbNewLine & vbNewLine &
               strReturn, ucMssgBoxTyp.Fehler, "", "")
            iAnz = -1
          End If

        Catch ex As CommunicationException
          iAnz = -1
          ' A refused connection is counted as offline (0), not as an error, so no message box
          ' appears and the sync timer is restarted.
          If TypeOf ex.InnerException Is System.Net.WebException AndAlso
              DirectCast(ex.InnerException, System.Net.WebException).Status = Net.WebExceptionStatus.ConnectFailure Then
            iAnz = 0
          End If
          If Not CheckInternetConnection() Then
            iAnz = 0
          End If
          If iAnz = -1 Then
            ucMssgBox("MidetorNetServiceWcf - Übertragungsfehler" & vbNewLine &
               "Aktion: UploadGPSTracking" & vbNewLine & vbNewLine &
               ex.Message, ucMssgBoxTyp.Fehler, "", "")
          End If
        Catch ex As Exception
          iAnz = -1
          If Not CheckInternetConnection() Then
            iAnz = 0
          End If
          If iAnz = -1 Then
            ucMssgBox("MidetorNetServiceWcf - Unbehandelter Fehler" & vbNewLine &
                 "Aktion: UploadGPSTracking" & vbNewLine & vbNewLine &
                 ex.Message, ucMssgBoxTyp.Fehler, "", "")
          End If
        Finally
          If wcfClient IsNot Nothing Then
            ' Abort is used in every case, after success as well as after a fault.
            wcfClient.Abort()
          End If
        End Try
        UploadGPSTracking = iAnz
      End If
    End If
  End Function


  Private Function ReceiveGpsData() As Boolean
    isProcesRun = True
    ' The sensor and the serial port are read in parallel, and the first read to finish is the one
    ' logged, unless it has no valid position: then the first valid one of both is. isProcesRun
    ' stays True until that continuation runs, so gpsTimer ticks in the meantime start no second read.
    Dim taskSource As Threading.Tasks.Task(Of GpsData)() = {
        Threading.Tasks.Task(Of GpsData).Factory.StartNew(Function() gps.ReadFromSensor(True)),
        Threading.Tasks.Task(Of GpsData).Factory.StartNew(Function() gps.ReadFromGPSPort())}

    Dim cancelTokenSource As New Threading.CancellationTokenSource
    Dim cancelToken As Threading.CancellationToken = cancelTokenSource.Token
    Dim boolReturn As Boolean = False

    Threading.Tasks.Task.Factory.ContinueWhenAny(taskSource, Sub(winnerTask As Threading.Tasks.Task(Of GpsData))
                                                               boolReturn = True
                                                               Dim result As GpsData = winnerTask.Result
                                                               If Not result.IsValid Then result = If(taskSource.Select(Function(t) t.Result).FirstOrDefault(Function(d) d.IsValid), result)
                                                               Call WriteGPSTrackLog(result)
                                                               gps.CurrentData = result.Clone
                                                               cancelTokenSource.Cancel()
                                                               isProcesRun = False
                                                             End Sub, cancelToken)

    Return boolReturn
  End Function

  Private Sub WriteGPSTrackLog(ByVal gpsInfo As GpsData)
    If gpsInfo.IsValid Then
      SyncLock gpsFileLock
        If Not IO.File.Exists(gpsXML_File) Then
          Dim xmlDocg As New XDocument
          C_XML.CreateXMLHead(xmlDocg, gpsXML_File, "ObnoNix", "GPS_DATA", "GPS_TRACKING", String.Empty, Replace(Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(), ".", ""))
        End If
        ' Each reading loads and saves the whole buffer file, under the lock the upload takes too.
        Dim xmlDoc As XDocument = XDocument.Load(gpsXML_File)
        Dim xmlGPSData As XElement = (xmlDoc.Elements("GPS_DATA").Elements("DATA").Select(Function(POSITION) POSITION)).ElementAtOrDefault(0)
        Dim xmlGpsTrackNode As New XElement("GPS_TRACK")
        xmlGpsTrackNode.Add(New XElement("GUID", strGuid))
        xmlGpsTrackNode.Add(New XElement("GUID_DETAIL", Guid.NewGuid.ToString))
        ' X holds longitude and Y holds latitude.
        xmlGpsTrackNode.Add(New XElement("COORD_X", gpsInfo.GpsPosition.Lng))
        xmlGpsTrackNode.Add(New XElement("COORD_Y", gpsInfo.GpsPosition.Lat))
        xmlGpsTrackNode.Add(New XElement("SIGNAL", gpsInfo.GpsSignalQuality))
        xmlGpsTrackNode.Add(New XElement("GPS_SOURCE", gpsInfo.GPSsource))
        ' Local time in the pattern yyyyMMdd_HHmmss.
        xmlGpsTrackNode.Add(New XElement("DATUM", DateTime.Now.ToString("yyyyMMdd_HHmmss")))
        xmlGpsTrackNode.Add(New XElement("USERNAME", My.Settings.Benutzer))
        xmlGpsTrackNode.Add(New XElement("PSW", String.Empty))
        xmlGpsTrackNode.Add(New XElement("LOCAL_USERNAME", C_SharedData.FahrerLocalName))
        xmlGpsTrackNode.Add(New XElement("LKW_NR", My.Settings.LKWNR))
        xmlGpsTrackNode.Add(New XElement("DEVICE_NAME", Environment.MachineName))
        xmlGPSData.Add(xmlGpsTrackNode)
        xmlDoc.Save(gpsXML_File)
      End SyncLock
    Else
      ' Invalid readings go only to the error log and are never uploaded.
      gps.WriteErrLog("GPSLOG", String.Format("Invalid GPS Lat: {0} Lng: {1} Signal {2}", gpsInfo.GpsPosition.Lat, gpsInfo.GpsPosition.Lng, gpsInfo.GpsSignalQuality))
    End If
  End Sub

End Class

Public Class GpsData
  Private source As String
  Private geoPoint As GMap.NET.PointLatLng
  Private geoAccuracy As Decimal
  Private geoTime As DateTime?
  Private _signal As Decimal

  Public ReadOnly Property IsValid As Boolean
    Get
      Return Not GpsSignalQuality = 99 AndAlso Not geoPoint.IsEmpty
    End Get
  End Property

  Public ReadOnly Property GpsSignalQuality As Integer
    Get
      Dim result As Integer = 99
      Dim acc As Decimal = GpsAccuracy

      ' Accuracy maps to a quality value: 15 gives 1, 150 gives 3. Values in the gaps, such as
      ' 20.05 or 100.005, give 99, as do 0, negative values and anything above 200.
      If acc >= 0.0001D AndAlso acc <= 20 Then 'sehr genau
        result = 1
      ElseIf acc >= 20.1D AndAlso acc <= 100 Then
        result = 2
      ElseIf acc >= 100.01D AndAlso acc <= 200 Then
        result = 3
      Else
        result = 99 'keine Ahnung
      End If

      Return result
    End Get
  End Property

  Public ReadOnly Property GpsPosition As GMap.NET.PointLatLng
    Get
      Return geoPoint
    End Get
  End Property

  Public ReadOnly Property GPSsource As String
    Get
      Return source
    End Get
  End Property

  Public ReadOnly Property GpsAccuracy As Decimal
    Get
      Return geoAccuracy
    End Get
  End Property

  Public ReadOnly Property GpsTime As DateTime?
    Get
      Return geoTime
    End Get
  End Property

  Public ReadOnly Property IsEmpty As Boolean
    Get
      Return GpsPosition.IsEmpty
    End Get
  End Property

  Public Sub New(ByVal _source As String, ByVal _geoPoint As GMap.NET.PointLatLng, ByVal _geoAccuracy As Decimal, ByVal _geoTime As DateTime)
    source = _source
    geoPoint = _geoPoint
    geoAccuracy = _geoAccuracy
    geoTime = _geoTime
  End Sub

  Public Sub New(ByVal _source As String, ByVal _geoPoint As GMap.NET.PointLatLng, ByVal _geoAccuracy As Decimal)
    Me.New(_source, _geoPoint, _geoAccuracy, DateTime.Now)
  End Sub

  Private Sub New()

  End Sub

  Public Function Clone() As GpsData
    ' Built through the private parameterless constructor so the private fields can be set
    ' directly.
    Return New GpsData With {
        .source = Me.GPSsource,
        .geoAccuracy = Me.GpsAccuracy,
        .geoPoint = Me.GpsPosition,
        .geoTime = Me.GpsTime
      }
  End Function

  Private Sub ClearData()
    ' Nothing sets the default PointLatLng, so IsEmpty reports True. Accuracy -1 gives quality 99.
    Me.geoPoint = Nothing
    Me.geoAccuracy = -1
    Me.geoTime = Nothing
  End Sub

  Public Function ResetData() As GpsData
    Me.ClearData()

    Return Me
  End Function
End Class

Public Class GpsDataSenzor
  Inherits GpsData

  Public Sub New(ByVal _geoPoint As GMap.NET.PointLatLng, ByVal _geoAccuracy As Decimal, ByVal _geoTime As DateTime)
    MyBase.New("GPSSENSOR", _geoPoint, _geoAccuracy, _geoTime)
  End Sub

  Public Sub New(ByVal _geoPoint As GMap.NET.PointLatLng, ByVal _geoAccuracy As Decimal)
    Me.New(_geoPoint, _geoAccuracy, DateTime.Now)
  End Sub

  Public Sub New()
    ' A Nothing point and accuracy 9999 make an empty reading with quality 99. IsValid is False
    ' for it, so it is never written to the buffer.
    Me.New(Nothing, 9999, DateTime.Now)
  End Sub
End Class

Public Class GpsDataPort
  Inherits GpsData

  Public Sub New(ByVal _geoPoint As GMap.NET.PointLatLng, ByVal _geoAccuracy As Decimal, ByVal _geoTime As DateTime)
    MyBase.New("GPSPORT", _geoPoint, _geoAccuracy, _geoTime)
  End Sub

  Public Sub New(ByVal _geoPoint As GMap.NET.PointLatLng, ByVal _geoAccuracy As Decimal)
    Me.New(_geoPoint, _geoAccuracy, DateTime.Now)
  End Sub

  Public Sub New()
    Me.New(Nothing, 9999, DateTime.Now)
  End Sub
End Class
