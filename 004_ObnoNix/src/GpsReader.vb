Imports System.IO.Ports
Imports System.Device.Location     '< pre spracovanie údajov z inštalovaného GPS senzoru  >

''' <summary>
''' Singleton that reads the position from an NMEA GPS receiver on a serial port or from the Windows
''' location sensor, and buffers a diagnostic log.
''' </summary>
Public Class GPSReader

    Private Shared FInstance As GPSReader = Nothing
    ''' <summary>
    ''' Created on first access; the constructor is private, so this is the only instance.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As GPSReader
        Get
            If (FInstance Is Nothing) Then
                FInstance = New GPSReader()
            End If
            Return FInstance
        End Get
    End Property

    '< pre hodnotu získanú z inštalovaného GPS senzoru (GeoCoodinator) >
    Public Event GpsDataChanged(newGpsData As GpsData)  '< udalosť pre aktuálne získané dáta z GPS resp. GeoCoodinatora  >
    Private actPosition As GpsData
    Public Property CurrentData() As GpsData
        Get
            ' Never returns Nothing. The placeholder has an empty point and accuracy 99999 to
            ' stand for "no fix".
            If (actPosition Is Nothing) Then
                actPosition = New GpsData("", New GMap.NET.PointLatLng(), 99999D)  '< "prazdne" data bez GPS bodu a presnosti >
            End If
            Return actPosition
        End Get
        Set(value As GpsData)
            ' Every assignment raises GpsDataChanged, including the resets from the sensor
            ' handlers.
            actPosition = value
            '< vyvolanie udalosti pre získanie aktuálnej GPS hodnoty >
            RaiseEvent GpsDataChanged(actPosition)
        End Set
    End Property

    Public ReadOnly Property GeoPosition() As GMap.NET.PointLatLng
        Get
            Return CurrentData.GpsPosition
        End Get
    End Property

    Public ReadOnly Property AllowReadGPS As Boolean
        Get
            Return allowGPSFromPort OrElse senzor.Status <> GeoPositionStatus.Disabled
        End Get
    End Property
    Private readInterwalSeconds As Integer = 3
    Public ReadOnly Property ReadingInterwalSeconds As Integer
        Get
            Return readInterwalSeconds
        End Get
    End Property

    Public ReadOnly Property AllowReadFromCOM As Boolean
        Get
            Return allowGPSFromPort
        End Get
    End Property

    '< Private declarations - definicie Prostriedkov merania >
    Private allowGPSFromPort As Boolean = False
    Private strPort As String = ""
    Private strRate As String = ""
    Private bolErrLog As Boolean = False         '< Sledovat chyby GPS Logovat [1|0]    >
    Private sbErrLog As New System.Text.StringBuilder
    Private senzor As GeoCoordinateWatcher    '< GPS Senzor In mobile devive >

    Private Sub New()
        strPort = My.Settings.GPSPort             ' <<<<<<<<<<<<<<   GPS Port   Settings >>>>>>>>>>>>>>
        ' An empty baud rate setting falls back to 4800, so at the check below only an empty port
        ' name disables the port.
        strRate = If(My.Settings.GPSBaudRate = "", "4800", My.Settings.GPSBaudRate)  ' <<<<<<<<<<<<<<   GPS Port Rate  >>>>>>>>>>>>>>
        If strPort = "" Or strRate = "" Then
            allowGPSFromPort = False
        Else
            Try
                ' The port is enabled only if the configured name is among the ports present when
                ' the singleton is built.
                allowGPSFromPort = SerialPort.GetPortNames().Any(Function(x) x = strPort)
            Catch ex As Exception
                allowGPSFromPort = False
            End Try
        End If
        '
        bolErrLog =If(My.Settings.GPSTrackLog="1",True,False)              ' <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<  GPS   Logovat  GPS       <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

        Me.senzor = New GeoCoordinateWatcher()
        ' The watcher reports a new position only after a move of at least 10 meters.
        Me.senzor.MovementThreshold = 10.0
        Me.senzor.Start()
        '-- Priradi event na zmenu statusu senzora
        AddHandler senzor.StatusChanged, AddressOf GeoStatus_Changed
        '--Pridadi event na zmenu pozicie
        AddHandler senzor.PositionChanged, AddressOf GeoPosition_Changed
    End Sub

    '  '--Handler pre zistovanie stavu
    Private Sub GeoStatus_Changed(sender As Object, e As GeoPositionStatusChangedEventArgs)

        ' Any status other than Ready resets the data and so raises GpsDataChanged.
        If e.Status <> GeoPositionStatus.Ready Then
            CurrentData = CurrentData.ResetData()
        End If

    End Sub

    ' -- Handler pre prislusnu situaciu
    Private Sub GeoPosition_Changed(sender As Object, e As GeoPositionChangedEventArgs(Of GeoCoordinate))

        If e.Position.Location.IsUnknown Then
            CurrentData = CurrentData.ResetData()
        Else

            ' Takes DateTimeOffset.DateTime, the clock time without its offset, while
            ' ReadFromSensor uses LocalDateTime.
            CurrentData = New GpsDataSenzor(New GMap.NET.PointLatLng(e.Position.Location.Latitude,
                                                    e.Position.Location.Longitude),
                                                    CDec(e.Position.Location.HorizontalAccuracy), e.Position.Timestamp.DateTime)
        End If
    End Sub

    ''' <summary>
    ''' Accuracy is HDOP times 6: HDOP 1.0 gives 6 and 2.5 gives 15. A zero HDOP is treated as 1000,
    ''' giving 6000.
    ''' </summary>
    Private Function GetAccurancyByHDOP(strHDOP As String)
        Dim HDOP As Decimal = PelviRio.c_format.to_decimal(strHDOP)
        If HDOP = 0 Then
            HDOP = 1000
        End If
        Return CInt(HDOP * 6)
    End Function

    ''' <summary>
    '''  Vráti signal strenght od locného cez horsie (1 - 3), inak 99
    ''' </summary>
    Private Function GetSignalStrengthByHDOP(strHDOP As String)
        Dim HDOP As Decimal = PelviRio.c_format.to_decimal(strHDOP)
        If HDOP = 0 Then
            HDOP = 1000
        End If
        Dim r As Integer = 99
        ' HDOP up to 2.5 is class 1, up to 15 class 2, up to 35 class 3, anything else 99. A zero
        ' HDOP was turned into 1000 above, so it lands in 99.
        Select Case HDOP
            Case 0 To 2.5D
                r = 1    'very high 
            Case 2.51D To 15
                r = 2    'high
            Case 15.01D To 35
                r = 3    'medium
            Case Else
                r = 99
        End Select
        Return r
    End Function

    '< pri USBPort (Hardverove GPS reseivery) >
    Public Function ReadFromGPSPort() As GpsData

        Dim bestSignal As Integer = 99
        Dim result As GpsData = New GpsDataPort()
        Dim PositionResultSelected As GpsData = New GpsDataPort()

        If allowGPSFromPort = False Then               '*****************POKUS   ak nemá port GPSz prečo čitať  ???
            ' Sleeps the read window plus 3 seconds (6 s with the default 3 s), so a caller
            ' polling in a loop is paced as if a read had happened.
            Threading.Thread.Sleep((ReadingInterwalSeconds + 3) * 1000)      ' (+musí aspoň raz za 3 sec.)
            result = PositionResultSelected
            Return result
        End If

        Try
            Dim sp As New SerialPort
            Dim rdDevice As IO.TextReader = Nothing
            Try
                sp = My.Computer.Ports.OpenSerialPort(strPort, strRate)
            Catch ex As IO.IOException When IO.File.Exists(strPort)
                ' Mono opens a serial port only with modem-line ioctls, which a pseudo-terminal lacks: the device is read as a file.
                rdDevice = New IO.StreamReader(strPort, System.Text.Encoding.ASCII)
            Catch ex As Exception
                ' After one failed open the port stays disabled for the life of the singleton;
                ' only the constructor sets this flag otherwise.
                allowGPSFromPort = False
                WriteErrLog("GPSPORT", "Port Error " & ex.Message)
                Threading.Thread.Sleep((ReadingInterwalSeconds + 3) * 1000)      ' (+musí aspoň raz za 3 sec.)
                Return result
            End Try

            Dim StrTempData As String
            If sp.IsOpen OrElse rdDevice IsNot Nothing Then
                Dim sbGpsData As New System.Text.StringBuilder
                Dim dateBegin As Date = Now

                ' ************************** prečítaj si port X sec. ak čítaš GPS body >

                Do While dateBegin.AddSeconds(readInterwalSeconds) > Now()
                    StrTempData = If(rdDevice Is Nothing, sp.ReadLine, rdDevice.ReadLine)
                    If StrTempData.Contains("GPGGA") Then
                        ' ReadLine drops the line break, so sentences are joined back to back. The
                        ' leading "$" of each sentence is what the Split below separates on.
                        sbGpsData.Append(StrTempData)
                    ElseIf StrTempData.Contains("GPGSA") Then
                        sbGpsData.Append(StrTempData)
                    End If
                Loop
                Dim strGpsData = sbGpsData.ToString()
                If strGpsData = "" Then
                    ' With no data the read window grows by one second per call, up to 15. Nothing
                    ' in this class shrinks it again, and ReadFromSensor uses the same window.
                    If (readInterwalSeconds < 15) Then
                        readInterwalSeconds = readInterwalSeconds + 1
                    End If
                    sp.Close()
                    If rdDevice IsNot Nothing Then rdDevice.Close()
                    WriteErrLog("GPSPORT", "No GPS daata")
                    Return result
                Else
                    WriteErrLog("GPSPORT", strGpsData)
                End If

                Dim strGpsDataArray() As String
                ' Split removes the "$", hence the StartsWith("GPGGA") test. The first element is
                ' whatever came before the first "$".
                strGpsDataArray = strGpsData.Split("$")
                Dim strGpsDataGGArray As ArrayList = New ArrayList
                Dim strGpsDataGSArray As ArrayList = New ArrayList
                For c1 = 0 To strGpsDataArray.Count - 1
                    If strGpsDataArray(c1).StartsWith("GPGGA") Then
                        strGpsDataGGArray.Add(strGpsDataArray(c1)) 'uložím si každý $GPGGA a príslušný $GPGSA riadok pre spracovanie
                    ElseIf strGpsDataArray(c1).StartsWith("GPGSA") Then
                        strGpsDataGSArray.Add(strGpsDataArray(c1))
                    End If

                Next
                ' Pairs the i-th GGA with the i-th GSA sentence by position, so the pair count is
                ' the smaller list. With 4 GGA and 3 GSA, MaxOfRows is 2, three pairs are built
                ' and the fourth GGA is dropped.
                Dim MaxOfRows As Integer = If(strGpsDataGSArray.Count < strGpsDataGGArray.Count, strGpsDataGSArray.Count, strGpsDataGGArray.Count) - 1
                Dim CorrectGpsRowsArray As ArrayList = New ArrayList 'Obsahuje korektné záznamy, GPGGA a GPGSA pre jeden bod                
                For c1 = 0 To MaxOfRows
                    CorrectGpsRowsArray.Add({strGpsDataGGArray(c1), strGpsDataGSArray(c1)})
                Next

                Dim c2 As Integer = 0
                ' A single pair is not parsed; fewer than two pairs leave the empty GpsDataPort as
                ' the result.
                If CorrectGpsRowsArray.Count > 1 Then 'musím mať minimálne 2 riadky aby som mohol spracovať
                    Try
                        Do While c2 <= CorrectGpsRowsArray.Count - 1
                            ' Default HDOP 50 maps to accuracy 300 and signal class 99, so a pair
                            ' without a usable GSA value is never chosen.
                            Dim strHDOP = "50"
                            Dim decLat, decLong As Decimal
                            decLat = 0
                            decLong = 0
                            Dim strGGRow As String = CorrectGpsRowsArray(c2)(0)
                            Dim strGSRow As String = CorrectGpsRowsArray(c2)(1)
                            Dim strRow() = strGGRow.Split(",")

                            If strRow(0) = "GPGGA" And strRow.Count > 7 Then

                                Dim strVerGPS, strDesGPS, strDesU As String
                                ' *************************** Zemepisna sirka  Latitude ************************************************
                                ' *** Zemepisná šírka sa vyjadruje v rozsahu 0-90 stupňov na sever (N) alebo juh (S) od rovníka
                                strVerGPS = "0000" & strRow(2) ' "3138.6647365"
                                If InStr(strVerGPS, ".") Then                                      ' Oddelit Desatinnu cast vo forme *Degrees, Minutes and Seconds* od celej
                                    strDesU = Mid(strVerGPS, InStr(strVerGPS, ".") + 1)
                                    strVerGPS = Mid(strVerGPS, 1, InStr(strVerGPS, ".") - 1)
                                Else
                                    strDesU = 0
                                End If
                                ' GGA latitude is ddmm.mmmm. "3138.6647365" gives 31 degrees plus
                                ' 38.6647365/60, about 31.644412. The "0000" prefix keeps
                                ' Right(...,4) within the string for short values.
                                strDesGPS = Right(strVerGPS, 2)   ' Oddelit Minuty od Degrees  ... od "3138" vrat 38
                                strVerGPS = Left(Right(strVerGPS, 4), 2)                           ' Oddelit stupne od Minut ako 31 ak sme strDesGPS nahncad rozdelili na  Minutes a desatinnu cast ...
                                '
                                decLat = CDec(C_Help.ConvertStringToDecimal(strVerGPS) + (C_Help.ConvertStringToDecimal(strDesGPS & "," & strDesU) / 60.0))     ' Formula na prepocet decimal degrees *DD*  "31.38..... "   
                                If strRow(3) = "S" Then decLat = -decLat
                                ' *************************** Zemepisna dlzka  Longitude   ************************************************
                                ' *** Zemepisná dĺžka sa vyjadruje v rozsahu  0–180 stupňov východne (E)  alebo západne (W) od Greenwich meridianu
                                strVerGPS = "0000" & strRow(4) '  "01644.1280504"
                                If InStr(strVerGPS, ".") Then                                      ' Oddelit Desatinnu cast vo forme *Degrees, Minutes and Seconds* od celej
                                    strDesU = Mid(strVerGPS, InStr(strVerGPS, ".") + 1)
                                    strVerGPS = Mid(strVerGPS, 1, InStr(strVerGPS, ".") - 1)
                                Else
                                    strDesU = 0
                                End If
                                ' Same split for longitude, whose degrees take three digits (dddmm).
                                ' "01644.1280504" gives 16 degrees plus 44.1280504/60, about 16.735468.
                                strDesGPS = Right(strVerGPS, 2)   ' Oddelit Minuty od Degrees  ... z "1644" vrat 44
                                strVerGPS = Left(Right(strVerGPS, 5), 3)                           ' Oddelit stupne od Minut ako 16 ak sme strDesGPS nahncad rozdelili na  Minutes a desatinnu cast ...
                                '
                                decLong = CDec(C_Help.ConvertStringToDecimal(strVerGPS) + (C_Help.ConvertStringToDecimal(strDesGPS & "," & strDesU) / 60.0))     ' Formula na prepocet decimal degrees *DD*
                                If strRow(5) = "W" Then decLong = -decLong
                                '
                                Dim strNrOfSattelites As String = strRow(7)
                                Dim strFixStatus As String = strRow(6)    ' GPS Fix indicates 0 = Invalid, 1 = Valid SPS, 2 = Valid DGPS, 3 = Valid PPS.

                            End If

                            '$GPGSA,A,3,12,14,22,,,,,24,,,,,1.0,1.0,*36
                            Dim strHDopSplit() = strGSRow.Split(",")
                            ' Takes the second-to-last comma field; in the layout
                            ' ...,PDOP,HDOP,VDOP*checksum that field is HDOP. A non-numeric value
                            ' leaves the default "50".
                            If strHDopSplit(0) = "GPGSA" AndAlso strHDopSplit.Count > 3 AndAlso IsNumeric(strHDopSplit(strHDopSplit.Count - 2)) Then
                                strHDOP = strHDopSplit(strHDopSplit.Count - 2)
                            End If

                            Dim PositionResult As GpsDataPort = New GpsDataPort(New GMap.NET.PointLatLng(Convert.ToDouble(decLat), Convert.ToDouble(decLong)), GetAccurancyByHDOP(strHDOP))
                            Dim SignalStrength As Object = GetSignalStrengthByHDOP(strHDOP)
                            ' A class-1 reading ends the search at once. Otherwise the first
                            ' reading of the best class 2 or 3 is kept, because a tie does not
                            ' replace it. Class 99 is never selected.
                            If SignalStrength = 1 Then
                                PositionResultSelected = PositionResult.Clone
                                Exit Do
                            ElseIf SignalStrength < 4 AndAlso SignalStrength < bestSignal Then
                                bestSignal = SignalStrength
                                PositionResultSelected = PositionResult.Clone
                            End If
                            c2 += 1
                        Loop
                    Catch ex As Exception
                        ' A parse error ends the pair loop but keeps any point already selected.
                        WriteErrLog("GPSPORT", "Read data error: " & ex.Message)
                    End Try
                End If
                sp.Close()
                If rdDevice IsNot Nothing Then rdDevice.Close()
            Else
                Threading.Thread.Sleep((ReadingInterwalSeconds + 3) * 1000)      ' (+musí aspoň raz za 3 sec.)
            End If
        Catch ex As Exception
            WriteErrLog("GPSPORT", "General Error: " & ex.Message)
        End Try
        result = PositionResultSelected
        Return result

    End Function

    '< pri GeoZenzor EX.   >
    Public Function ReadFromSensor(bolTrackGPS As Boolean) As GpsData
        Dim result As GpsDataSenzor = New GpsDataSenzor() ' hodnota z internho Senzoru
        Dim p_rez As Boolean = False           '< consider if got point or not   >
        ' Sensor readings older than two minutes are ignored.
        Dim TimeStampOfGoodPoint As TimeSpan = TimeSpan.FromMinutes(2.0)
        Dim dateBegin As Date = Now

        Do While dateBegin.AddSeconds(readInterwalSeconds) > Now()
            If Me.senzor.Status = GeoPositionStatus.Ready _
                AndAlso Not Double.IsNaN(Me.senzor.Position.Location.Latitude) _
                AndAlso Not Double.IsNaN(Me.senzor.Position.Location.Longitude) Then
                ' The age check compares against local time.
                If (System.DateTime.Now - senzor.Position.Timestamp.LocalDateTime < TimeStampOfGoodPoint) Then
                    p_rez = True
                    result = New GpsDataSenzor(New GMap.NET.PointLatLng(
                        Me.senzor.Position.Location.Latitude, Me.senzor.Position.Location.Longitude),
                        CDec(Me.senzor.Position.Location.HorizontalAccuracy), Me.senzor.Position.Timestamp.LocalDateTime)
                    ' In track mode the loop ends early only for accuracy under 50 meters.
                    ' Otherwise it runs the full window and returns the last fresh reading.
                    If bolTrackGPS Then
                        '  robim track GPS a chcem presnost metre 
                        If senzor.Position.Location.HorizontalAccuracy < 50 Then
                            Exit Do
                        End If
                    Else
                        ' robim meranie  GPS
                        If result.GpsPosition.IsEmpty = False Then
                            Exit Do
                        End If
                    End If

                End If

            End If

        Loop

        ' Logs the watcher's latest values whether or not a reading was accepted.
        WriteErrLog("GPSSENSOR", String.Format("Timestamp {0} Coord Y {1} Coord X {2} HorizontalAccuracy {3}", Me.senzor.Position.Timestamp.LocalDateTime.ToString(), Me.senzor.Position.Location.Latitude, Me.senzor.Position.Location.Longitude, Me.senzor.Position.Location.HorizontalAccuracy))
        If p_rez = False Then
            If (readInterwalSeconds < 15) Then
                readInterwalSeconds = readInterwalSeconds + 1
            End If
        End If
        Return result
    End Function

    '< Pom. funkcie - ZAPIS ERROROV alebo STAVOV na REZ. ADRESAR or File a podobne >
    Public Sub WriteErrLog(strTypError As String, strErrMsq As String)
        ' With logging off nothing is buffered, so CreateErrorLogFile has nothing to write.
        If bolErrLog = False Then Exit Sub
        Dim ssErr As String
        ssErr = System.DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss") & vbNewLine & "Error kind:" & strTypError & vbNewLine & strErrMsq & vbNewLine & vbNewLine
        sbErrLog.Append(ssErr)
    End Sub

    ' < zapise do suboru a zresetuje pole >
    Public Sub CreateErrorLogFile()
        Dim s As String
        Dim fspath As String

        If bolErrLog = False Then Exit Sub

        s = sbErrLog.ToString()
        If s = "" Then Exit Sub
        ' The file name has one-second resolution, and StreamWriter overwrites an existing file of
        ' the same name.
        fspath = IO.Path.Combine(Application.StartupPath.ToString() _
            , "GpsTrackErrLog_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".txt")
        Try

            Dim objWriter As New System.IO.StreamWriter(fspath)
            objWriter.WriteLine(s)
            objWriter.Close()
        Catch ex As Exception
        End Try
        ' The buffer is cleared even when the write failed, and those entries are not kept.
        sbErrLog = New System.Text.StringBuilder

    End Sub
End Class
'  GPGGA 
'Time [hhmmss.sss]
'Latitude [ddmm.mmmm]
'N or S
'Longitude [dddmm.mmmm]
'E or W
'Fix indicator [0,1,2,6]
'Nr of satellites [00-12]
'Horizontal dilution of precision [x.x]
'Antenna altitude, meters (above sea level)
'M = Meters (fixed text)
'Geoidal separation, the difference between the WGS-84 earth ellipsoid and mean sea level, meters (-geoid +ellipsoid)
'M = Meters (fixed text)
'Age of differential information
'Differential reference station ID, 0000-1023
