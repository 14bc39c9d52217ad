' Collects the selected delivery-note rows from the grid and shows them either in the external
' Logiball navigator or as markers on the embedded GMap control. For Logiball,
' bbiLogiballImport_ItemClick turns each selected row's coordinates into WGS84 points, moves the
' configured start pile to the front and hands the list to NavigateToN, which waits for the
' interface manager and sends it. The ILBNavigator callbacks are implemented empty, so navigator
' events reach the form but change nothing. For the map, GMapRun creates the overlay that
' RefreshGmap refills from the grid rows, using GetMarkerIcon to pick each marker's icon, while
' SelectGeoObject recenters on one marker.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports ObnoNix.LBInterface
Imports DevExpress.XtraSplashScreen



Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements LBInterface.ILBNavigator

    'Logiball

    Private Sub bbiLogiballImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogiballImport.ItemClick
        ' Logiball is driven through LBInterface, so without the DLL nothing below can run.
        If CheckLogiballDll() = False Then
            ucMssgBox("Fehlende LBInterface.dll in Anwendung", ucMssgBoxTyp.Fehler, "", "")
            Return
        End If

        ' The grid's DataSource is read as a DataTable, so the loops work on table rows in table
        ' order, not in the grid's sorted or filtered view order.
        Dim dtTemp As DataTable = gcLieferschein.DataSource
        Dim x As Decimal
        Dim y As Decimal
        Dim z As Integer = 0
        Dim pnts() As System.Drawing.Point
        Dim intPnts As Integer = 0
        Dim strPids() As String

        ' First pass only sizes the arrays: z counts selected rows with a PID other than "0",
        ' whether or not they have coordinates.
        For i As Integer = 0 To dtTemp.Rows.Count - 1
            If CBool(dtTemp.Rows(i).Item("AUSWAHL")) And Not dtTemp.Rows(i).Item("PID").ToString = "0" Then
                z = z + 1
            End If
        Next

        ' With z = 0 this declares empty arrays (upper bound -1), so the second loop and the trim
        ' below still work before the z check rejects the click.
        ReDim pnts(z - 1)
        ReDim strPids(z - 1)
        For i As Integer = 0 To dtTemp.Rows.Count - 1
            ' Rows count as stops only when the PID is not "0" and both coordinates are present
            ' and not "0"; the arrays are cut to these rows below.
            If CBool(dtTemp.Rows(i).Item("AUSWAHL")) = True AndAlso Not dtTemp.Rows(i).Item("PID").ToString = "0" AndAlso (dtTemp.Rows(i).Item("KOORDINATE_X").ToString() <> "" And dtTemp.Rows(i).Item("KOORDINATE_X").ToString() <> "0" And dtTemp.Rows(i).Item("KOORDINATE_Y").ToString() <> "" And dtTemp.Rows(i).Item("KOORDINATE_Y").ToString() <> "0") Then
                ' A value pair with no decimal separator is read as integer grid values and goes
                ' through CH1903_WGS84; any comma or dot in either value takes the decimal branch
                ' instead.
                If (InStr(dtTemp.Rows(i).Item("KOORDINATE_X").ToString(), ",") = 0 And InStr(dtTemp.Rows(i).Item("KOORDINATE_Y").ToString(), ",") = 0) And (InStr(dtTemp.Rows(i).Item("KOORDINATE_X").ToString(), ".") = 0 And InStr(dtTemp.Rows(i).Item("KOORDINATE_Y").ToString(), ".") = 0) Then
                    Dim intX As Integer = dtTemp.Rows(i).Item("KOORDINATE_X")
                    Dim intY As Integer = dtTemp.Rows(i).Item("KOORDINATE_Y")
                    CH1903_WGS84(intX, intY, x, y)
                Else
                    ' Dots are turned into commas before CDec, so the parse expects a culture
                    ' whose decimal separator is a comma.
                    x = CDec(Replace(dtTemp.Rows(i).Item("KOORDINATE_X").ToString(), ".", ","))
                    y = CDec(Replace(dtTemp.Rows(i).Item("KOORDINATE_Y").ToString(), ".", ","))
                End If

                strPids(intPnts) = dtTemp.Rows(i).Item("PID").ToString()
                ' Both axes go through Nav_Coordinate because System.Drawing.Point holds integers
                ' only.
                Dim pnt As New System.Drawing.Point(Nav_Coordinate(x), Nav_Coordinate(y))

                pnts(intPnts) = pnt
                intPnts = intPnts + 1
            End If
        Next
        ' Trims to the rows that really had coordinates; intPnts = 0 again gives empty arrays.
        ReDim Preserve pnts(intPnts - 1)
        ReDim Preserve strPids(intPnts - 1)

        ' Puts the pile whose PID equals StartPolter at index 0 and moves the others up one place.
        ' Trace for PIDs A,B,C with StartPolter = B: A goes to 1, B to 0, and C, as the last
        ' entry, to its own index 2, giving B,A,C.
        If StartPolter <> "" Then
            Dim pntx(intPnts - 1) As System.Drawing.Point
            Dim a As Integer = 0

            For j = 0 To strPids.Count - 1
                If StartPolter = strPids(j).ToString Then
                    pntx(0) = pnts(j)
                Else
                    a = CInt(IIf(j = strPids.Count - 1, j, a + 1))
                    pntx(a) = pnts(j)
                End If
            Next
            pnts = pntx
        End If

        ' Only the count of selected rows with a PID is checked, so selected rows that all lack
        ' coordinates still reach NavigateToN with an empty list.
        If z = 0 Then
            ucMssgBox("Keine Polter ist auswahl.", ucMssgBoxTyp.Fehler, "", "")
            Return
        End If

        Dim projection As LBInterface.LBI_PROJECTION = LBInterface.LBI_PROJECTION.LBI_WGS84
        Dim stAttribute As Integer() = {0, 1, 0}

        ' When the navigator already answers as connected, its window is brought to the front by
        ' title and the list is sent directly; a missing window only skips the activation.
        If IsLogiballConnect() = True Then
            Try
                AppActivate("LOGIBALL Business Navigator")
            Catch ex As Exception

            End Try
            NavigateToN(pnts, projection, False, False, stAttribute)
            Return
        End If

        ' Otherwise the Logiball button's own click handler is run to start the navigator, and the
        ' fixed pause with message pumping before and after gives it time to come up before
        ' NavigateToN.
        Try
            bbiLogiball.PerformClick()
            Application.DoEvents()
            Threading.Thread.Sleep(3000)
            Application.DoEvents()
            NavigateToN(pnts, projection, False, False, stAttribute)
        Catch ex As Exception
            ucMssgBox("Keine Verbindung zu Logiball.", ucMssgBoxTyp.Fehler, "", "")
        End Try


    End Sub

    ''' <summary>
    ''' Runs LogiballImport.cmd from the given folder, launches the navigator through the interface
    ''' manager and waits four seconds before sending the connect request.
    ''' </summary>
    Public Sub StartLogibal(ByVal strLogiballPath As String)
        System.Diagnostics.Process.Start(strLogiballPath & "\LogiballImport.cmd")
        interfaceManager.LaunchNavigator()

        Threading.Thread.Sleep(4000)
        Connect()
    End Sub

    ''' <summary>
    ''' The ILBNavigator callbacks must exist to satisfy the interface; each is empty, so route, GPS
    ''' and window events from the navigator are ignored.
    ''' </summary>
    Public Sub AddressReceived(str As String) Implements ILBNavigator.AddressReceived
    End Sub

    Public Sub CalculatingRouteReceived() Implements ILBNavigator.CalculatingRouteReceived
    End Sub

    Public Sub ConnectReceived() Implements ILBNavigator.ConnectReceived
    End Sub

    Public Sub DestinationReachedReceived() Implements ILBNavigator.DestinationReachedReceived
    End Sub

    Public Sub DisconnectReceived() Implements ILBNavigator.DisconnectReceived
    End Sub

    Public Sub GpsDataReceived(gpsData As LBI_GpsData) Implements ILBNavigator.GpsDataReceived
    End Sub

    Public Sub MinimizedReceived() Implements ILBNavigator.MinimizedReceived
    End Sub

    Public Sub NavigationEndedReceived() Implements ILBNavigator.NavigationEndedReceived
    End Sub

    Public Sub NavigationPausedReceived() Implements ILBNavigator.NavigationPausedReceived
    End Sub

    Public Sub NavigationResumedReceived() Implements ILBNavigator.NavigationResumedReceived
    End Sub

    Public Sub NavigationStartedReceived() Implements ILBNavigator.NavigationStartedReceived
    End Sub

    Public Sub NavigationStateReceived(navigationState As LBI_NavigationState) Implements ILBNavigator.NavigationStateReceived
    End Sub

    Public Sub RequestWindowStateReceived(state As Integer) Implements ILBNavigator.RequestWindowStateReceived
    End Sub

    Public Sub RestoredReceived() Implements ILBNavigator.RestoredReceived
    End Sub

    Public Sub RouteCalculatedReceived() Implements ILBNavigator.RouteCalculatedReceived
    End Sub

    Public Sub VersionReceived(str As String) Implements ILBNavigator.VersionReceived
    End Sub

    Public Sub ViaReachedReceived() Implements ILBNavigator.ViaReachedReceived
    End Sub

    Private Sub Connect()
        ' Connected is set only here and cleared on a failed navigation; LBI_OK counts as success,
        ' any other result clears the flag and shows the result name.
        Dim result As LBI_RESULT = interfaceManager.SendConnect()
        If result = LBI_RESULT.LBI_OK Then
            Connected = True
        Else
            Connected = False
            ShowErrorMessageBox(result)
        End If
    End Sub

    Private Function IsLogiballConnect() As Boolean
        ' Sends a connect request on every call and returns True only for LBI_CONNECTED; LBI_OK or
        ' any error yields False.
        If interfaceManager.SendConnect() = LBI_RESULT.LBI_CONNECTED Then
            Return True
        End If
        Return False
    End Function

    Private Sub Disconnect(msg As Boolean)
        ' Without a connection the user gets a message and no disconnect is posted; the Connected
        ' flag itself is not changed here.
        If Not Connected Then
            MessageBox.Show("Not connected", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return
        End If

        interfaceManager.PostDisconnect()
    End Sub

    Public Sub NavigateToN(stations As Point(), projection As LBInterface.LBI_PROJECTION, emergency As Boolean, startGuidance As Boolean, attributes As Integer())
        Dim Start As Date = Now
        ' Polls IsConnectConfirmed in a tight loop without sleeping for at most ten seconds,
        ' blocking the UI thread meanwhile; after the timeout it carries on anyway.
        While Start.AddSeconds(10) > Now
            If Not interfaceManager.IsConnectConfirmed Then
                ' Thread setzt etwas "länger" als furher die Verbindung von LB zum InterFace-Manager
            Else
                Exit While
            End If
        End While

        ' The stations are sent only when the connect check reports LBI_CONNECTED; in any other
        ' case nothing is sent and no message appears.
        If IsLogiballConnect() = True Then
            Dim result As LBI_RESULT = interfaceManager.SendNavigateToN(stations, projection, emergency, startGuidance, attributes)
            If result <> LBI_RESULT.LBI_OK Then
                Connected = False
                ShowErrorMessageBox(result)
                Return
            End If
        End If

    End Sub

    Public Sub ShowErrorMessageBox(result As LBInterface.LBI_RESULT)
        Dim errorString As String = "Error"
        Try
            ' The enum member name becomes the message text; "Error" remains only if ToString
            ' throws.
            errorString = result.ToString()
        Catch
        End Try

        MessageBox.Show(errorString, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    Private Function ShowWaitWindows() As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
        ' 100/255 gives a grey overlay of about 39% opacity over the form; the returned handle is
        ' what the caller passes back to the SplashScreenManager to close it.
        Dim options As New DevExpress.XtraSplashScreen.OverlayWindowOptions(opacity:=100 / 255)
        options.BackColor = Color.Gray
        Return DevExpress.XtraSplashScreen.SplashScreenManager.ShowOverlayForm(Me, options)
    End Function

    Private Sub GMapRun(bolInit As Boolean)
        ' Each call creates a new overlay and adds it to the control, and MyOverlay then refers to
        ' the newest one, which RefreshGmap and SelectGeoObject use.
        MyOverlay = New GMap.NET.WindowsForms.GMapOverlay
        MyOverlay.Id = "MyOverlay"
        Me.gmcMap.Overlays.Add(MyOverlay)

        SetMapProvider(My.Settings.GMap)

        ' Clicking the matching ribbon button keeps the button state in line with the mode read
        ' from settings; an unknown setting falls back to ServerAndCache without clicking any
        ' button.
        Select Case My.Settings.GmapAccessMode
            Case "SERVER"
                Me.gmcMap.Manager.Mode = Global.GMap.NET.AccessMode.ServerOnly
                bbiServer.PerformClick()
            Case "SERVERCACHE"
                Me.gmcMap.Manager.Mode = Global.GMap.NET.AccessMode.ServerAndCache
                bbiServerCache.PerformClick()
            Case "CACHE"
                Me.gmcMap.Manager.Mode = Global.GMap.NET.AccessMode.CacheOnly
                bbiCache.PerformClick()
            Case Else
                Me.gmcMap.Manager.Mode = Global.GMap.NET.AccessMode.ServerAndCache
        End Select

        ' The tile providers send the product name as HTTP user agent.
        Global.GMap.NET.MapProviders.GMapProvider.UserAgent = Application.ProductName

        ' Zoom is limited to 1 through 17 and starts at 7 before RefreshGmap fits it to the
        ' markers.
        Me.gmcMap.MinZoom = 1
        Me.gmcMap.MaxZoom = 17
        Me.gmcMap.Zoom = 7

        Me.gmcMap.CanDragMap = True

        ' Only on the initial run is the map centered on the current GPS position, with a fixed
        ' fallback point when the reader has none.
        If bolInit Then
            Dim ptX As GMap.NET.PointLatLng
            ptX = GPSReader.Instance.GeoPosition
            If ptX.IsEmpty Then
                ptX.Lat = 48.1486525
                ptX.Lng = 14.460695
            End If

            Me.gmcMap.Position = ptX
        End If

        RefreshGmap(True)
    End Sub

    Private Sub SelectGeoObject(strID As String)
        ' Recentering only happens when the GmapRefresh setting is "1"; the first marker whose Tag
        ' equals strID wins.
        If My.Settings.GmapRefresh = "1" Then
            Dim OL As GMap.NET.WindowsForms.GMapOverlay
            OL = MyOverlay

            For i As Integer = 0 To OL.Markers.Count - 1
                If OL.Markers(i).Tag = strID Then
                    gmcMap.Position = OL.Markers(i).Position
                    Exit For
                End If
            Next

            If OL.Markers.Count > 0 Then
                gmcMap.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This overload honours the GmapRefresh setting; the Boolean overload redraws regardless of
    ''' it.
    ''' </summary>
    Private Sub RefreshGmap()
        If My.Settings.GmapRefresh = "1" Then
            RefreshGmap(False)
        End If
    End Sub

    Private Sub RefreshGmap(ByVal bolLoad As Boolean)
        Dim ptX As GMap.NET.PointLatLng
        Dim dblLat As Double
        Dim dblLng As Double
        ' A ribbon Tag that is Nothing or False means the map is off, and the overlay is left
        ' untouched.
        If bbiGmap.Tag Is Nothing OrElse bbiGmap.Tag = False Then Exit Sub

        MyOverlay.Clear()

        ' If no row is selected, bolAll stays True and every row gets a marker; as soon as one row
        ' is selected, only selected rows are drawn.
        Dim bolAll As Boolean = True
        For i As Integer = 0 To gvLieferschein.DataRowCount - 1
            If CBool(gvLieferschein.GetDataRow(i).Item("AUSWAHL")) = True Then
                bolAll = False
                Exit For
            End If
        Next

        For i As Integer = 0 To gvLieferschein.DataRowCount - 1
            dblLat = 0
            dblLng = 0

            Dim bol As Boolean = False
            With gvLieferschein.GetDataRow(i)
                If CBool(.Item("AUSWAHL")) = True Then bol = True

                ' Rows with an empty or "0" coordinate get no position marker, but may still get
                ' the Waldlager marker below.
                If .Item("KOORDINATE_X").ToString() <> "" And .Item("KOORDINATE_X").ToString() <> "0" And .Item("KOORDINATE_Y").ToString() <> "" And .Item("KOORDINATE_Y").ToString() <> "0" Then

                    dblLat = ConvertStringToDecimal(.Item("KOORDINATE_X").ToString())
                    dblLng = ConvertStringToDecimal(.Item("KOORDINATE_Y").ToString())

                    ' A value beyond the latitude/longitude range, such as 600000, marks grid
                    ' coordinates, which CH1903_WGS84 converts from the integer column values.
                    If dblLat > 180 OrElse dblLng > 90 Then
                        CH1903_WGS84(CInt(.Item("KOORDINATE_X")), CInt(.Item("KOORDINATE_Y")), dblLat, dblLng)
                    End If

                    If bolAll Or bol Then
                        ' PointLatLng takes latitude first, so dblLng from KOORDINATE_Y is used as
                        ' latitude and dblLat from KOORDINATE_X as longitude.
                        ptX = New GMap.NET.PointLatLng(Replace(dblLng, ".", ","), Replace(dblLat, ".", ","))
                        AddColorMarker(ptX, .Item("PID").ToString, GetMarkerIcon(gvLieferschein.GetDataRow(i), My.Settings.GMapLargeIcon = "1"), gvLieferschein.GetDataRow(i))
                    End If
                End If

                If bolAll Or bol Then
                    ' Added for every drawn row, whether or not the row has coordinates.
                    AddWaldlagerMarker(gvLieferschein.GetDataRow(i))
                End If
            End With
        Next

        ' A single marker gets a fixed zoom of 13 on its position; several markers are fitted and
        ' then zoomed out one step so that the outer ones stay off the map edge.
        If MyOverlay.Markers.Count = 1 Then
            gmcMap.Zoom = 13
            gmcMap.Position = MyOverlay.Markers.Item(0).Position
        Else
            gmcMap.ZoomAndCenterMarkers("MyOverlay")
            gmcMap.Zoom = gmcMap.Zoom - 1
        End If

        ' When GPS display is on and the GPS marker cannot be placed, the button's click handler
        ' is run again.
        If bbiGpsShow.Tag = True Then
            ptX = GPSReader.Instance.GeoPosition
            If ShowMarkerOnActuallGPS(ptX) = False Then
                bbiGpsShow.PerformClick()
            End If
        End If
    End Sub

    Private Function GenerateMarkerTooltip(dr As DataRow) As String
        Dim strTooltip As String = ""

        If dr Is Nothing Then Return strTooltip

        ' The setting lists column names separated by semicolons; an empty setting shows both
        ' coordinates, giving lines such as "X: 123" and "Y: 456" with names from GetColumnName.
        Dim strToolTips() As String = Split(If(My.Settings.GMapToolTip = "", "KOORDINATE_X;KOORDINATE_Y", My.Settings.GMapToolTip), ";")
        Dim strRet As String = ""

        Try
            For i As Integer = 0 To strToolTips.Count - 1
                If strToolTips(i) <> "" Then
                    ' Boolean columns are shown as Ja or Nein; a DBNull value has type DBNull and
                    ' falls through to the plain branch.
                    If dr(strToolTips(i)).GetType().FullName = "System.Boolean" Then
                        Dim strTemp = dr(strToolTips(i)).ToString
                        strTemp = IIf(CBool(dr(strToolTips(i))) = True, "Ja", "Nein")
                        strRet = strRet & GetColumnName(strToolTips(i)) & ": " & strTemp & vbNewLine
                    Else
                        strRet = strRet & GetColumnName(strToolTips(i)) & ": " & dr(strToolTips(i)) & vbNewLine
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, such as an unknown column name, replaces the whole tooltip with the
            ' exception text.
            strRet = ex.Message
        End Try

        Return strRet

    End Function

    Private Function GenerateMarkerLabel(dr As DataRow) As String
        Dim strLabel As String = ""

        If dr Is Nothing Then Return strLabel

        ' Unlike the tooltip, there is no default and no error handling: an empty setting gives an
        ' empty label, an unknown column throws to the caller, and values are joined with ", ",
        ' e.g. "4711, Ja" for "PID;URGENT".
        Dim strToolTips() As String = Split(My.Settings.GMapLabel, ";")
        Dim strRet As String = ""

        For i As Integer = 0 To strToolTips.Count - 1
            If strToolTips(i) <> "" Then
                If dr(strToolTips(i)).GetType().FullName = "System.Boolean" Then
                    Dim strTemp = dr(strToolTips(i)).ToString
                    strTemp = IIf(CBool(dr(strToolTips(i))) = True, "Ja", "Nein")
                    strRet = strRet & IIf(strRet = "", "", ", ") & strTemp
                Else
                    strRet = strRet & IIf(strRet = "", "", ", ") & dr(strToolTips(i))
                End If
            End If
        Next

        strLabel = strRet

        Return strLabel
    End Function

    Private Sub RemoveMarkers(ByVal OL As GMap.NET.WindowsForms.GMapOverlay)
        ' Nothing is removed when the GMap flag is off.
        If Me.GMap = False Then Return

        ' Markers are copied to a separate list first because removing items from OL.Markers while
        ' enumerating it would break the enumeration.
        Dim dummyList As List(Of GMap.NET.WindowsForms.GMapMarker) = New List(Of GMap.NET.WindowsForms.GMapMarker)
        For Each tmpMarker As GMap.NET.WindowsForms.GMapMarker In OL.Markers
            dummyList.Add(tmpMarker)
        Next

        For Each tmpMarker As GMap.NET.WindowsForms.GMapMarker In dummyList
            OL.Markers.Remove(tmpMarker)
        Next
    End Sub

    Private Function GetMarkerIcon(dr As DataRow, bolLarge As Boolean) As GMap.NET.WindowsForms.Markers.GMarkerGoogleType
        Dim GMarkerGoogleType As GMap.NET.WindowsForms.Markers.GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.lightblue2
        If dr Is Nothing Then Return GMarkerGoogleType

        ' Colour group comes from the volume fields, tested in this order: REST_KUBATUR text equal
        ' to KUBATUR text uses the blank/dot icons, a remaining volume of 0 uses blue, anything
        ' else uses green. Because equality is tested first, KUBATUR 0 with REST_KUBATUR 0 lands
        ' in the first group, as do two empty values.
        If dr("REST_KUBATUR").ToString = dr("KUBATUR").ToString Then
            ' Within each group GESPRITZT plus URGENT, GESPRITZT alone, URGENT alone and neither
            ' select the four variants, and bolLarge picks the large or small form.
            If CBool(dr("GESPRITZT")) = True And CBool(dr("URGENT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.vlarge_red_blank Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.vsmall_red_blank
            ElseIf CBool(dr("GESPRITZT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.vlarge_green_blank Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.vsmall_green_blank
            ElseIf CBool(dr("URGENT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.small_purple Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.small_purpledot
            Else
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.small_yellow Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.small_yellowdot
            End If
        ElseIf dr("REST_KUBATUR").ToString <> "" AndAlso dr("REST_KUBATUR") = 0 Then
            If CBool(dr("GESPRITZT")) = True And CBool(dr("URGENT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_big_go Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_small_go
            ElseIf CBool(dr("GESPRITZT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_big Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_small
            ElseIf CBool(dr("URGENT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_pushpin Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_pushpin_small
            Else
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.blue_dot
            End If
        Else
            ' Reached when REST_KUBATUR differs from KUBATUR and is empty or not 0.
            If CBool(dr("GESPRITZT")) = True And CBool(dr("URGENT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_big_go Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_small_go
            ElseIf CBool(dr("GESPRITZT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_big Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_small
            ElseIf CBool(dr("URGENT")) = True Then
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_pushpin Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_pushpin_small
            Else
                If bolLarge Then GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green Else GMarkerGoogleType = Global.GMap.NET.WindowsForms.Markers.GMarkerGoogleType.green_dot
            End If
        End If

        Return GMarkerGoogleType
    End Function

End Class
