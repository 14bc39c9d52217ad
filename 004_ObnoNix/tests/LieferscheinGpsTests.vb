Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading
Imports System.Xml.Linq
Imports ObnoNix

''' <summary>GPS from the serial NMEA port and the location device, the track and its upload; map rules.</summary>
Public Class LieferscheinGpsTests

    ' A fresh reader, built from the settings of now (it is a singleton).
    Private Shared Function NewReader() As GPSReader
        ' Setting the private static field back to Nothing by reflection makes GPSReader.Instance
        ' construct a new reader; tests call this after changing GPSPort or OBNONIX_GPS_FILE.
        GetType(GPSReader).GetField("FInstance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Return GPSReader.Instance
    End Function

    ' A receiver on a serial port (socat's pseudo-terminal pair: one end is the port, NMEA lines go into the other),
    ' at the position "ddmm.mmm,N,dddmm.mmm,E"; the result stops it.
    Private Shared Function Receiver(dev As String, pos As String) As Action
        Dim feed = Path.Combine(Path.GetTempPath(), "gpsfeed" & Guid.NewGuid.ToString("N"))
        ' socat links two pseudo-terminals: dev is opened by the reader as its serial port, and
        ' feed is written by the thread below.
        Dim socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & dev & " pty,raw,echo=0,link=" & feed) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim stopFeed As Boolean
        ' The port can only be opened once both links exist.
        Assert.True(WaitFor(Function() File.Exists(dev) AndAlso File.Exists(feed), 10))
        Dim feeder As New Thread(Sub()
                                     Using w As New StreamWriter(feed)
                                         Do Until stopFeed
                                             ' Every 200 ms a GGA sentence carrying pos is
                                             ' written, followed by a GSA sentence.
                                             w.Write("$GPGGA,123519," & pos & ",1,08,0.9,545.4,M,46.9,M,,*47" & vbCrLf & "$GPGSA,A,3,04,05,,09,12,,,24,,,,,2.5,1.3,2.1*39" & vbCrLf)
                                             w.Flush() : Thread.Sleep(200)
                                         Loop
                                     End Using
                                 End Sub) With {.IsBackground = True}
        feeder.Start()
        Return Sub()
                   stopFeed = True
                   socat.Kill()
               End Sub
    End Function

    <Fact> Public Sub PositionFromSerialNmeaPort()
        Host.Start()
        ' Random.Next(40, 99) gives a device from ttyUSB40 to ttyUSB98.
        Dim dev = "/dev/ttyUSB" & New Random().Next(40, 99)
        Dim stopFeed = Receiver(dev, "4807.038,N,01131.000,E")
        Try
            S("GPSPort") = dev : S("GPSBaudRate") = "4800"
            Dim g = NewReader()
            Assert.True(g.AllowReadFromCOM)
            Dim d = g.ReadFromGPSPort()
            Assert.Equal("GPSPORT", d.GPSsource)
            ' 4807.038,N is 48 + 7.038/60 = 48.1173, and 01131.000,E is 11 + 31/60 = 11.516667.
            Assert.Equal(48.1173, d.GpsPosition.Lat, 4)
            Assert.Equal(11.516667, d.GpsPosition.Lng, 4)
            Assert.True(d.IsValid)
        Finally
            ' The port is cleared even on failure, so readers built later do not open it.
            S("GPSPort") = ""
            stopFeed()
        End Try
        ' south and west, a longitude of three digits
        stopFeed = Receiver(dev & "0", "3352.200,S,15112.600,W")
        Try
            S("GPSPort") = dev & "0"
            Dim d = NewReader().ReadFromGPSPort()
            ' 3352.200,S gives -(33 + 52.2/60) = -33.87, and 15112.600,W gives -(151 + 12.6/60) =
            ' -151.21.
            Assert.Equal(-33.87, d.GpsPosition.Lat, 4)
            Assert.Equal(-151.21, d.GpsPosition.Lng, 4)
        Finally
            S("GPSPort") = ""
            stopFeed()
        End Try
        ' No port and no location device: no source for tracking.
        Environment.SetEnvironmentVariable("OBNONIX_GPS_FILE", Nothing)
        Assert.False(NewReader().AllowReadGPS)
    End Sub

    ' GPSTrack = 1 and a receiver on the GPS port, no location device: the list's tracking stores the port's position.
    <Fact> Public Sub TrackFromSerialPortWhenTheListOpens()
        ' Tracking buffers its points in this file in the program folder; it is deleted first so
        ' only this run's points are read.
        Dim buffer = Path.Combine(Application.StartupPath, "GpsTrack_DispTrans.xml")
        Dim dev = "/dev/ttyUSB" & New Random().Next(40, 99)
        Dim stopFeed = Receiver(dev, "4722.680,N,00832.400,E")
        Dim pos As GMap.NET.PointLatLng
        Try
            File.Delete(buffer)
            Environment.SetEnvironmentVariable("OBNONIX_GPS_FILE", Nothing)
            List(Sub(f)
                     WaitFor(Function() Not GPSReader.Instance.GeoPosition.IsEmpty, 30)
                     pos = GPSReader.Instance.GeoPosition
                 End Sub, setup:=Sub()
                                     ' The reader is rebuilt inside setup so it already holds
                                     ' these settings when the list opens.
                                     S("GPSTrack") = "1" : S("GPSPort") = dev : S("GPSTrackInterval") = "5"
                                     NewReader()
                                 End Sub)
        Finally
            stopFeed()
        End Try
        ' 4722.680,N gives 47 + 22.68/60 = 47.378; 00832.400,E gives 8 + 32.4/60 = 8.54, stored as
        ' COORD_X.
        Assert.Equal(47.378, pos.Lat, 4)
        Dim p = XDocument.Load(buffer).Descendants("GPS_TRACK").First
        Assert.Equal("GPSPORT", p.Element("GPS_SOURCE").Value)
        ' XmlConvert reads the value culture-independently.
        Assert.Equal(8.54, Xml.XmlConvert.ToDouble(p.Element("COORD_X").Value), 4)
        ' A fresh reader afterwards keeps later tests off the port that has just been stopped.
        NewReader()
    End Sub

    ' The location device reads its positions from the file named by OBNONIX_GPS_FILE.
    Private Shared Function Device(ParamArray lines As String()) As GPSReader
        Dim f = Path.Combine(Path.GetTempPath(), "gps" & Guid.NewGuid.ToString("N") & ".txt")
        ' Each line is given as "latitude;longitude;…", e.g. "47.5;8.7;5" for 47.5, 8.7.
        File.WriteAllLines(f, lines)
        Environment.SetEnvironmentVariable("OBNONIX_GPS_FILE", f)
        ' GPSPort is cleared so the device is the only source.
        S("GPSPort") = ""
        Return NewReader()
    End Function

    <Fact> Public Sub PositionFromLocationDevice()
        Host.Start()
        Dim g = Device("47.5;8.7;5")
        Assert.True(g.AllowReadGPS)
        ' The device's position arrives after the reader is made, so the test waits for it before
        ' reading.
        Assert.True(WaitFor(Function() Not g.GeoPosition.IsEmpty, 10))
        Assert.Equal(47.5, g.GeoPosition.Lat, 6)
        Dim d = g.ReadFromSensor(False)
        Assert.Equal("GPSSENSOR", d.GPSsource)
        Assert.Equal(8.7, d.GpsPosition.Lng, 6)
        Environment.SetEnvironmentVariable("OBNONIX_GPS_FILE", Nothing)
    End Sub

    <Fact> Public Sub PositionShownOnTheMapAndCentred()
        Dim shown, centre As GMap.NET.PointLatLng
        Dim left As Integer
        Dim g = Device("47.5;8.7;5")   ' made on the test's thread: Mono's WinForms context posts only to the run's first UI thread
        List(Sub(f)
                 Assert.True(WaitFor(Function() Not g.GeoPosition.IsEmpty, 10))
                 Click(f, "bbiGmap")
                 Dim marks = CType(M(f, "MyOverlay"), GMap.NET.WindowsForms.GMapOverlay).Markers
                 Click(f, "bbiGpsShow")
                 ' Single requires exactly one marker tagged CURRENT_POS after the first click.
                 shown = marks.Single(Function(x) x.Tag.ToString = "CURRENT_POS").Position
                 Click(f, "bbiGPSCenter")
                 centre = CType(M(f, "gmcMap"), GMap.NET.WindowsForms.GMapControl).Position
                 ' The second click hides the position again, so no CURRENT_POS marker may remain.
                 Click(f, "bbiGpsShow")
                 left = marks.Where(Function(x) x.Tag.ToString = "CURRENT_POS").Count
             End Sub)
        Environment.SetEnvironmentVariable("OBNONIX_GPS_FILE", Nothing)
        Assert.Equal({47.5, 8.7}, {Math.Round(shown.Lat, 6), Math.Round(shown.Lng, 6)})
        Assert.Equal(shown, centre)
        Assert.Equal(0, left)
    End Sub

    <Fact> Public Sub TrackIntoBufferAndUpload()
        Dim buffer = Path.Combine(Application.StartupPath, "GpsTrack_DispTrans.xml")
        Dim tracks As Integer
        Job(Sub()
                File.Delete(buffer)
                ' Two positions are given, and the interval is set to "5" in setup before the job
                ' runs.
                Device("47.5;8.7;5", "47.6;8.8;5")
                Dim t As New C_GPS_Track
                t.StartTrackingGPS()
                Assert.True(WaitFor(Function() File.Exists(buffer) AndAlso XDocument.Load(buffer).Descendants("GPS_TRACK").Count >= 1, 30))
                t.StopTrackingGPS()
                ' The count is taken after stopping, so the upload below must carry exactly these
                ' points.
                tracks = XDocument.Load(buffer).Descendants("GPS_TRACK").Count
                ' A new start uploads the buffer first and empties it.
                t.StartTrackingGPS()
                t.StopTrackingGPS()
            End Sub, setup:=Sub() S("GPSTrackInterval") = "5")
        Environment.SetEnvironmentVariable("OBNONIX_GPS_FILE", Nothing)
        Dim up = XDocument.Load(Directory.GetFiles(Path.Combine(SvcData, "gps")).OrderBy(Function(x) x).Last)
        Assert.Equal(tracks, up.Descendants("GPS_TRACK").Count)
        Dim p = up.Descendants("GPS_TRACK").First
        Assert.Equal("GPSSENSOR", p.Element("GPS_SOURCE").Value)
        Assert.Equal("fahrer", p.Element("USERNAME").Value)
        Assert.Equal("", p.Element("PSW").Value)   ' the password goes with the call, not into the buffer
        ' Host set the culture to de-DE, so the buffer may hold a decimal comma.
        Assert.StartsWith("47.", p.Element("COORD_Y").Value.Replace(",", "."))
        Assert.Empty(XDocument.Load(buffer).Descendants("GPS_TRACK"))
        ' Readings of unknown quality are no valid track points.
        Assert.False(New GpsDataPort(New GMap.NET.PointLatLng(47, 8), 500).IsValid)
        Assert.True(New GpsDataPort(New GMap.NET.PointLatLng(47, 8), 10).IsValid)
    End Sub

    <Fact> Public Sub SwissGridToWgs84()
        Dim lon, lat As Double
        C_Maps.CH1903_WGS84(700000, 100000, lon, lat)   ' swisstopo's example: 8°43'49.80", 46°02'38.87"
        Assert.Equal(8.7305, lon, 3)
        Assert.Equal(46.04413, lat, 3)
        C_Maps.CH1903_WGS84(600000, 200000, lon, lat)   ' origin Bern
        Assert.Equal(7.43864, lon, 4)
        Assert.Equal(46.95108, lat, 4)
    End Sub

    <Fact> Public Sub PoiFileIsReadByTheNavigatorsImporter()
        Host.Start()
        Dim dir = Path.Combine(Stand.Dir, "poi" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "Data")) : Directory.CreateDirectory(Path.Combine(dir, "UserData"))
        Dim dt As New DataTable
        For Each c In {"PID", "POLTERNUMMER", "KOORDINATE_X", "KOORDINATE_Y", "ADR_SW"} : dt.Columns.Add(c) : Next
        dt.Rows.Add("0", "leer", "8.1", "47.1", "")                      ' no pile
        ' 600000/200000 is the Swiss grid origin, which must come out in the export as its WGS84
        ' position.
        dt.Rows.Add("5", "P5", "600000", "200000", "Säge; Nord" & vbCrLf & "Tor 2")   ' Swiss grid
        dt.Rows.Add("6", "P6", "", "", "")                               ' no position
        dt.Rows.Add("7", "", "8,25", "47,05", "Säge Süd")                ' comma decimals, no number
        Dim keep = S("LogiballExportFields")
        ' NOT_THERE is not a column of the table, so the header gets only PID and ADR_SW after the
        ' fixed fields.
        S("LogiballExportFields") = "PID;ADR_SW;NOT_THERE"
        C_Maps.RunLogibal(dt, dir)
        ' The setting is restored right after the export.
        S("LogiballExportFields") = keep
        Dim lines = File.ReadAllLines(Path.Combine(dir, "DispTrans.csv"), Text.Encoding.GetEncoding(1252))
        Assert.Equal("CATEGORY_NAME;NAME;XPOS;YPOS;PROCESS_FILENAME;PROCESS_ARGUMENTS;PID;ADR_SW", lines(0))
        ' Header plus the rows of P5 and PID 7; the row with PID 0 and the row without a position
        ' are left out.
        Assert.Equal(3, lines.Length)
        ' 001_LBPoiImporter reads it into the navigator's user POI file.
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Stand.Bin, "LBPoiImporter.exe") & """ -oDispTrans DispTrans.csv") With {.UseShellExecute = False, .WorkingDirectory = dir, .RedirectStandardOutput = True}
        ' MONO_IOMAP=all lets the importer find files and folders regardless of case.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p = Process.Start(psi)
        Dim out = p.StandardOutput.ReadToEnd()
        Assert.True(p.WaitForExit(60000))
        Assert.True(p.ExitCode = 0, out)
        ' The first five lines are the file's header; the entries are split at tabs.
        Dim lpd = File.ReadAllLines(Path.Combine(dir, "UserData", "DispTrans.lpd")).Skip(5).Select(Function(l) l.Split(vbTab(0))).ToList
        ' The row without POLTERNUMMER is named by its PID, 7.
        Assert.Equal({"P5", "7"}, lpd.Select(Function(f) f(7)).ToArray)
        Assert.Equal({"5", "7"}, lpd.Select(Function(f) f(11)).ToArray)   ' the PID the navigator starts the program with
        ' The semicolon in ADR_SW becomes a comma and the line break "\n", behind the column name.
        Assert.Contains("ADR_SW: Säge, Nord\nTor 2", lpd(0)(12))
        Assert.Equal("DispTrans", lpd(1)(6))
    End Sub

End Class
