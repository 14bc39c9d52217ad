Imports System.IO
Imports System.Globalization
Imports System.Text

''' <summary>
''' Map helpers: Swiss grid to WGS84, the Logiball navigator's POI import file, the Top 50 overlay
''' (DispTrans.ovl) and the export/import of the map cache.
''' </summary>
Public Class C_Maps

    ''' <summary>
    ''' Swiss grid CH1903 (x = east, y = north, in metres) to WGS84 degrees, with swisstopo's
    ''' approximate formulas: Lon gets the longitude, Lat the latitude.
    ''' </summary>
    Public Shared Sub CH1903_WGS84(ByVal x As Integer, ByVal y As Integer, ByRef Lon As Double, ByRef Lat As Double)
        Dim yy As Double = (x - 600000) / 1000000.0
        Dim xx As Double = (y - 200000) / 1000000.0
        Lon = (2.6779094 + 4.728982 * yy + 0.791484 * yy * xx + 0.1306 * yy * xx * xx - 0.0436 * yy * yy * yy) * 100 / 36
        Lat = (16.9023892 + 3.238272 * xx - 0.270978 * yy * yy - 0.002528 * xx * xx - 0.0447 * yy * yy * xx - 0.014 * xx * xx * xx) * 100 / 36
    End Sub

    ''' <summary>
    ''' The navigator's interface library is copied beside the program by the settings (Logiball).
    ''' </summary>
    Public Shared Function CheckLogiballDll() As Boolean
        Return File.Exists(Path.Combine(Application.StartupPath, "LBInterface.dll"))
    End Function

    ''' <summary>
    ''' A row's position in WGS84 degrees; values beyond 180/90 are Swiss grid values. False when
    ''' the row has no coordinates.
    ''' </summary>
    Public Shared Function RowWGS84(dr As DataRow, ByRef Lon As Double, ByRef Lat As Double) As Boolean
        Dim strX As String = dr("KOORDINATE_X").ToString.Replace(",", ".")
        Dim strY As String = dr("KOORDINATE_Y").ToString.Replace(",", ".")
        If Not Double.TryParse(strX, NumberStyles.Float, CultureInfo.InvariantCulture, Lon) OrElse Not Double.TryParse(strY, NumberStyles.Float, CultureInfo.InvariantCulture, Lat) Then Return False
        If Lon = 0 OrElse Lat = 0 Then Return False
        If Lon > 180 OrElse Lat > 90 Then CH1903_WGS84(CInt(Lon), CInt(Lat), Lon, Lat)
        Return True
    End Function

    ''' <summary>
    ''' Writes the piles with a position into &lt;strPath&gt;\DispTrans.csv, the POI file that
    ''' LogiballImport.cmd hands to the navigator's POI importer: ';'-separated, header row, code
    ''' page 1252, CATEGORY_NAME, NAME, XPOS/YPOS in degrees, the program and PID to start from the
    ''' POI, then the columns of LogiballExportFields that the table holds.
    ''' </summary>
    Public Shared Sub RunLogibal(dt As DataTable, strPath As String)
        Dim fields As List(Of String) = Split(My.Settings.LogiballExportFields, ";").Where(Function(f) f <> "" AndAlso dt.Columns.Contains(f)).ToList
        Dim sb As New StringBuilder
        sb.AppendLine(String.Join(";", {"CATEGORY_NAME", "NAME", "XPOS", "YPOS", "PROCESS_FILENAME", "PROCESS_ARGUMENTS"}.Concat(fields)))
        For Each dr As DataRow In dt.Rows
            Dim lon, lat As Double
            If dr("PID").ToString = "0" OrElse Not RowWGS84(dr, lon, lat) Then Continue For
            Dim values As New List(Of String) From {"DispTrans", PoiText(If(dr("POLTERNUMMER").ToString = "", dr("PID"), dr("POLTERNUMMER"))),
                lon.ToString("0.000000", CultureInfo.InvariantCulture), lat.ToString("0.000000", CultureInfo.InvariantCulture),
                Application.ExecutablePath, dr("PID").ToString}
            values.AddRange(fields.Select(Function(f) PoiText(dr(f))))
            sb.AppendLine(String.Join(";", values))
        Next
        File.WriteAllText(Path.Combine(strPath, "DispTrans.csv"), sb.ToString, Encoding.GetEncoding(1252))
    End Sub

    ' The POI file knows no quoting: ';' becomes ',' and line breaks the importer's "\n".
    Private Shared Function PoiText(value As Object) As String
        Return value.ToString.Replace(";", ",").Replace(vbCrLf, "\n").Replace(vbLf, "\n").Replace(vbCr, "\n")
    End Function

    ''' <summary>
    ''' Writes &lt;XOLPath&gt;\DispTrans.ovl, an ASCII overlay of the Top 50 maps: each pile with a
    ''' position as a circle (the pile strPID red, the others blue) and its pile number as text; the
    ''' map is centred on strPID, else on the first pile.
    ''' </summary>
    Public Shared Sub ovl_write(strPID As String, ds As DataSet)
        Dim sb As New StringBuilder
        Dim n As Integer = 0
        Dim cLon, cLat As Double
        If ds.Tables.Contains("DISPOSITION") Then
            For Each dr As DataRow In ds.Tables("DISPOSITION").Rows
                Dim lon, lat As Double
                If dr("PID").ToString = "0" OrElse Not RowWGS84(dr, lon, lat) Then Continue For
                Dim bolSel As Boolean = dr("PID").ToString = strPID
                If n = 0 OrElse bolSel Then cLon = lon : cLat = lat
                Dim strX As String = lon.ToString("0.000000", CultureInfo.InvariantCulture)
                Dim strY As String = lat.ToString("0.000000", CultureInfo.InvariantCulture)
                n += 1
                sb.AppendFormat("[Symbol {0}]{1}Typ=6{1}Group=1{1}Col={2}{1}Zoom=1{1}Size=106{1}Art=1{1}Punkte=1{1}XKoord={3}{1}YKoord={4}{1}", n, vbCrLf, If(bolSel, 1, 3), strX, strY)
                n += 1
                sb.AppendFormat("[Symbol {0}]{1}Typ=2{1}Group=1{1}Col={2}{1}Zoom=1{1}Size=106{1}Font=1{1}Dir=100{1}XKoord={3}{1}YKoord={4}{1}Text={5}{1}", n, vbCrLf, If(bolSel, 1, 3), strX, strY, dr("POLTERNUMMER").ToString.Replace(vbCrLf, " "))
            Next
        End If
        sb.AppendFormat("[Overlay]{0}Symbols={1}{0}[MapLage]{0}MapName=Top. Karte 1:50.000{0}DimmFc=100{0}ZoomFc=100{0}CenterLat={2}{0}CenterLong={3}{0}RefOn=0{0}", vbCrLf, n,
                        cLat.ToString("0.000000", CultureInfo.InvariantCulture), cLon.ToString("0.000000", CultureInfo.InvariantCulture))
        File.WriteAllText(Path.Combine(My.Settings.XOLPath, "DispTrans.ovl"), sb.ToString, Encoding.GetEncoding(1252))
    End Sub

    ''' <summary>
    ''' The tile cache of the built-in map (GMap.NET's Data.gmdb under the local application data).
    ''' </summary>
    Public ReadOnly Property CacheFile As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "GMap.NET", "TileDBv5", "en", "Data.gmdb")
        End Get
    End Property

    ''' <summary>
    ''' Saves a copy of the map cache to a file the user chooses.
    ''' </summary>
    Public Sub ExportDB()
        If Not File.Exists(CacheFile) Then
            C_MssgBox.ucMssgBox("Der Karten-Cache ist leer.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If
        Using sfd As New SaveFileDialog With {.Filter = "GMap.NET DB (*.gmdb)|*.gmdb", .FileName = "Data.gmdb"}
            If sfd.ShowDialog() = DialogResult.OK Then
                File.Copy(CacheFile, sfd.FileName, True)
                C_MssgBox.ucMssgBox("Karten-Cache exportiert: " & sfd.FileName, C_MssgBox.ucMssgBoxTyp.Info, "", "")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the map cache with a file exported before.
    ''' </summary>
    Public Sub ImportDB()
        Using ofd As New OpenFileDialog With {.Filter = "GMap.NET DB (*.gmdb)|*.gmdb"}
            If ofd.ShowDialog() = DialogResult.OK Then
                Directory.CreateDirectory(Path.GetDirectoryName(CacheFile))
                File.Copy(ofd.FileName, CacheFile, True)
                C_MssgBox.ucMssgBox("Karten-Cache importiert: " & ofd.FileName, C_MssgBox.ucMssgBoxTyp.Info, "", "")
            End If
        End Using
    End Sub

End Class
