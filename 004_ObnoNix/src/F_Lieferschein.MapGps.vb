' Adds the delivery-note form's attachment cells and its map panel. The grid part gives attachment
' buttons only to rows whose flag columns are set, and opens F_DispDokumenten for the focused row.
' The map part picks the tile provider, access mode and offline tile cache from ribbon items, and
' saves each choice to My.Settings. It keeps the zoom track bar and the map in step and geocodes
' typed search text. GPS display and centring share tmGPSRefresh, the bbiGpsShow.Tag flag and the
' single "CURRENT_POS" marker in MyOverlay, with the refresh period taken from
' My.Settings.GPSInterval in seconds.
Imports System.Linq
Imports IxreTro
Imports PelviRio
Imports ObnoNix.LBInterface
Imports DevExpress
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements ILBNavigator

    Private Sub gridView1_CustomRowCellEdit(sender As System.Object, e As CustomRowCellEditEventArgs) Handles gvLieferschein.CustomRowCellEdit
        ' Negative row handles are not data rows, so they keep their default editor and are never
        ' looked up with GetDataRow.
        If e.RowHandle >= 0 Then
            If e.Column.FieldName = "ANHANG" Then
                ' Rows whose IST_ANHANG flag is True get the riBe button editor. Other rows keep
                ' the column's default item, which is made read-only and unfocusable so the empty
                ' cell cannot be entered.
                If gvLieferschein.GetDataRow(e.RowHandle)("IST_ANHANG") = True Then
                    e.RepositoryItem = riBe
                Else
                    e.RepositoryItem.AllowFocused = False
                    e.RepositoryItem.ReadOnly = True
                End If

            ElseIf e.Column.FieldName = "ANHANG_POL" Then
                ' Same rule for the pile-document column, keyed on IST_ANHANG_POL and using
                ' ribePolterDoc.
                If gvLieferschein.GetDataRow(e.RowHandle)("IST_ANHANG_POL") = True Then
                    e.RepositoryItem = ribePolterDoc
                Else
                    e.RepositoryItem.AllowFocused = False
                    e.RepositoryItem.ReadOnly = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The button press and the double-click below do the same thing: they pass the focused row's
    ''' ID with the "DISP" kind to the document viewer, and the viewer form is disposed as soon as
    ''' Run returns.
    ''' </summary>
    Private Sub OpenAttachements(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riBe.ButtonClick
        If gvLieferschein.FocusedRowHandle < 0 Then Exit Sub

        Dim vF As New F_DispDokumenten
        vF.Run(gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("ID").ToString, "DISP")
        vF.Dispose()
    End Sub

    Private Sub riBe_DoubleClick(sender As System.Object, e As System.EventArgs) Handles riBe.DoubleClick
        If gvLieferschein.FocusedRowHandle < 0 Then Exit Sub

        Dim vF As New F_DispDokumenten
        vF.Run(gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("ID").ToString, "DISP")
        vF.Dispose()
    End Sub

    ''' <summary>
    ''' Pile documents are looked up by the row's PID column with the "POLTER" kind, not by ID.
    ''' </summary>
    Private Sub ribePolterDoc_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ribePolterDoc.DoubleClick
        If gvLieferschein.FocusedRowHandle < 0 Then Exit Sub

        Dim vF As New F_DispDokumenten
        vF.Run(gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("PID").ToString, "POLTER")
        vF.Dispose()
    End Sub

    ''' <summary>
    ''' Backs up CustomRowCellEdit: editing is refused on either attachment column when no data row
    ''' is focused or the row's flag is False, so only rows that show a button can open an editor.
    ''' </summary>
    Private Sub gvLieferschein_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvLieferschein.ShowingEditor
        If gvLieferschein.FocusedColumn.FieldName = "ANHANG" Then
            If gvLieferschein.FocusedRowHandle < 0 Then
                e.Cancel = True
            Else
                If gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("IST_ANHANG") = False Then
                    e.Cancel = True
                End If
            End If
        ElseIf gvLieferschein.FocusedColumn.FieldName = "ANHANG_POL" Then
            If gvLieferschein.FocusedRowHandle < 0 Then
                e.Cancel = True
            Else
                If gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("IST_ANHANG_POL") = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps a caption string to a GMap.NET provider instance. Any name not listed, including an
    ''' empty one, falls back to GoogleMapProvider, while the status caption still shows the name
    ''' that was passed in.
    ''' </summary>
    Private Sub SetMapProvider(ByRef MapType As String)
        Cursor = Cursors.WaitCursor
        Select Case MapType
            Case "Top 50 Austria" : gmcMap.MapProvider = Top50ATMapProvider.Instance
            Case "Top 50 Germany" : gmcMap.MapProvider = Top50DEMapProvider.Instance

            Case "OpenStreetMap" : gmcMap.MapProvider = OpenStreetMapProvider.Instance
            Case "OpenCycleMap" : gmcMap.MapProvider = OpenCycleMapProvider.Instance

            Case "BingMap" : gmcMap.MapProvider = BingMapProvider.Instance
            Case "BingSatelliteMap" : gmcMap.MapProvider = BingSatelliteMapProvider.Instance
            Case "BingHybridMap" : gmcMap.MapProvider = BingHybridMapProvider.Instance

            Case "GoogleMap" : gmcMap.MapProvider = GoogleMapProvider.Instance
            Case "GoogleSatelliteMap" : gmcMap.MapProvider = GoogleSatelliteMapProvider.Instance
            Case "GoogleHybridMap" : gmcMap.MapProvider = GoogleHybridMapProvider.Instance

            Case "AustriaBaseMap" : gmcMap.MapProvider = AustriaBaseHybridMapProvider.Instance
            Case "OpenTopoMap" : gmcMap.MapProvider = OpenTopoMapProvider.Instance

            Case "OutdoorMap" : gmcMap.MapProvider = OpenStreet4UMapProvider.Instance
            Case "SwissTopoMap" : gmcMap.MapProvider = SwissTopoMapProvider.Instance

            Case Else : gmcMap.MapProvider = GoogleMapProvider.Instance
        End Select

        bsiKartentyp.Caption = "Karte: " & MapType

        Cursor = Cursors.Default
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' bbiGpsShow.Tag, not Checked, holds the on/off state: each change flips it. The old position
    ''' marker is removed first, so switching off leaves no marker behind.
    ''' </summary>
    Private Sub bbiGpsShow_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGpsShow.CheckedChanged

        For ii As Integer = MyOverlay.Markers.Count - 1 To 0 Step -1
            If MyOverlay.Markers(ii).Tag.ToString = "CURRENT_POS" Then
                MyOverlay.Markers.Remove(MyOverlay.Markers(ii))
                Exit For
            End If
        Next

        If bbiGpsShow.Tag = False Then
            bbiGpsShow.Tag = True
            ' With GPSInterval "5", the timer ticks every 5000 ms. An empty or zero setting
            ' instead does a single SetGPSPosition read.
            If My.Settings.GPSInterval <> "" AndAlso CInt(My.Settings.GPSInterval) > 0 Then
                Dim gpsInterval As Integer = CInt(My.Settings.GPSInterval)
                tmGPSRefresh.Interval = gpsInterval * 1000
                tmGPSRefresh.Start()
            Else
                SetGPSPosition()

            End If
        Else
            bbiGpsShow.Tag = False
            ' The timer is shared with centring, so it stops only when neither the show nor the
            ' centre item is checked.
            If bbiGPSCenter.Checked = False And bbiGpsShow.Checked = False Then tmGPSRefresh.Stop()

        End If
    End Sub

    Private Sub bbiGPSCenter_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGPSCenter.CheckedChanged
        Call CenterMapToActuallGPS()
    End Sub

    ''' <summary>
    ''' Same timer-or-once choice as for showing the marker, driven by bbiGPSCenter.Checked instead
    ''' of a Tag flag.
    ''' </summary>
    Private Sub CenterMapToActuallGPS()
        If bbiGPSCenter.Checked = True Then
            If My.Settings.GPSInterval <> "" AndAlso CInt(My.Settings.GPSInterval) > 0 Then
                Dim gpsInterval As Integer = CInt(My.Settings.GPSInterval)
                tmGPSRefresh.Interval = gpsInterval * 1000
                tmGPSRefresh.Start()
            Else
                SetGPSPosition()
            End If

        Else
            If bbiGPSCenter.Checked = False And bbiGpsShow.Checked = False Then tmGPSRefresh.Stop()
        End If
    End Sub

    ''' <summary>
    ''' At most one "CURRENT_POS" marker exists: the backward scan removes the first one it finds
    ''' and stops. Every marker in MyOverlay needs a non-null Tag, because Tag.ToString is called on
    ''' each one scanned.
    ''' </summary>
    Private Function ShowMarkerOnActuallGPS(p As PointLatLng) As Boolean
        ShowMarkerOnActuallGPS = False
        For ii As Integer = MyOverlay.Markers.Count - 1 To 0 Step -1
            If MyOverlay.Markers(ii).Tag.ToString = "CURRENT_POS" Then
                MyOverlay.Markers.Remove(MyOverlay.Markers(ii))
                Exit For
            End If
        Next
        Dim _GetMarkerType As GMarkerGoogleType
        If Not p.IsEmpty Then
            ' GMapLargeIcon "1" selects one of two fixed marker types; any other value selects the
            ' other.
            If My.Settings.GMapLargeIcon = "1" Then
                _GetMarkerType = CType(100, GMarkerGoogleType)
            Else
                _GetMarkerType = CType(99, GMarkerGoogleType)
            End If
            Dim m As New GMarkerGoogle(p, _GetMarkerType)
            m.Tag = "CURRENT_POS"
            ' Commas are replaced with dots so the tooltip shows coordinates the same way whatever
            ' the culture's decimal separator is.
            m.ToolTipText = "Aktualle Positon" & vbCrLf & "[" & (Replace((p.Lat), ",", ".")) & " - " & (Replace((p.Lng), ",", ".")) & "]"
            MyOverlay.Markers.Add(m)
            ShowMarkerOnActuallGPS = True
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the reader gives a non-empty position with a non-zero latitude.
    ''' Otherwise nothing on the map changes.
    ''' </summary>
    Private Function SetGPSPosition() As Boolean
        SetGPSPosition = False

        Dim tmpGeoPosition As PointLatLng = GPSReader.Instance.GeoPosition
        If Not tmpGeoPosition.IsEmpty And Not tmpGeoPosition.Lat = 0 Then
            If bbiGPSCenter.Checked = True Then
                gmcMap.Position = tmpGeoPosition
                ' When GPSInterval is 0, centring is one-shot: PerformClick unchecks bbiGPSCenter
                ' after the map has moved once.
                If My.Settings.GPSInterval <> "" AndAlso CInt(My.Settings.GPSInterval) = 0 Then bbiGPSCenter.PerformClick()
            End If
            SetGPSPosition = True
            If bbiGpsShow.Tag = True Then
                ShowMarkerOnActuallGPS(tmpGeoPosition)
                ' With interval 0, the marker is also drawn only once and the timer is stopped.
                If My.Settings.GPSInterval <> "" AndAlso CInt(My.Settings.GPSInterval) = 0 Then tmGPSRefresh.Stop()
            End If
        End If
    End Function

    Private Sub bbiAddCache_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddCache.ItemClick
        ' Prefetching needs server access and a writable cache, so every other access mode is
        ' rejected with a message.
        If gmcMap.Manager.Mode <> AccessMode.ServerAndCache Then
            C_MssgBox.ucMssgBox("Diese Aktion kann nur in der Zugriffsmodus [Server&Cache] durchführen.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        Dim strZoom As String = My.Settings.GMapCacheZoom
        ' An empty GMapCacheZoom setting defaults to the levels 10, 12 and 14, separated by
        ' semicolons.
        strZoom = If(strZoom = "", "10;12;14", strZoom)
        Dim arr() As String = Split(strZoom, ";")

        Dim area As RectLatLng = gmcMap.SelectedArea

        If Not area.IsEmpty Then
            For i As Integer = 0 To arr.Count - 1
                ' Only levels between the current zoom and MaxZoom are fetched. For example, at
                ' zoom 11 with the default list, levels 12 and 14 are fetched and 10 is skipped.
                If CDbl(arr(i)) >= gmcMap.Zoom And CDbl(arr(i)) <= gmcMap.MaxZoom Then
                    ' The mode is always ServerAndCache at this point, so Shuffle is True and the
                    ' two IIf arguments evaluate to 100 and 1.
                    Dim tp As TilePrefetcher = New TilePrefetcher(False) With {
                        .Overlay = MyOverlay,
                        .Shuffle = Not (gmcMap.Manager.Mode = AccessMode.CacheOnly),
                        .Owner = Me,
                        .ShowCompleteMessage = True
                    }
                    tp.Start(area, CInt(arr(i)), gmcMap.MapProvider, CInt(IIf(gmcMap.Manager.Mode = AccessMode.CacheOnly, 0, 100)), CInt(IIf(gmcMap.Manager.Mode = AccessMode.CacheOnly, 0, 1)))
                End If
            Next
            ' After fetching, the overlay is cleared, the selection rectangle is dropped and the
            ' map is reloaded, which also removes any position marker.
            MyOverlay.Clear()
            gmcMap.SelectedArea = RectLatLng.Empty
            gmcMap.ReloadMap()
        Else
            C_MssgBox.ucMssgBox("Markieren Sie mit gedrückter Taste [Alt] zuvor den Bereich der Offline gespeichert werden soll.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If
    End Sub

    Private Sub bbiClearCache_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClearCache.ItemClick
        If C_MssgBox.ucMssgBox("Wollen Sie Offline Karte wirklich löschen?}", C_MssgBox.ucMssgBoxTyp.Sicher, "", "") = vbYes Then

            Cursor = Cursors.WaitCursor
            Try
                ' Passing DateTime.Now deletes every tile stored before this moment, which empties
                ' the primary cache. Any failure is shown as an error message and the cursor is
                ' still reset.
                gmcMap.Manager.PrimaryCache.DeleteOlderThan(DateTime.Now, Nothing)

                C_MssgBox.ucMssgBox("Cache ist leer.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            End Try
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub AccessMode_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiServer.ItemClick, bbiServerCache.ItemClick, bbiCache.ItemClick
        bsiAccessMode.Caption = "Karteneinstellungen: " & e.Item.Caption

        ' Each item's Tag selects the mode, and an unrecognised Tag falls back to ServerAndCache.
        ' The raw Tag text is saved, so the setting keeps the item's value even when the fallback
        ' was used.
        Select Case e.Item.Tag
            Case "SERVER"
                gmcMap.Manager.Mode = AccessMode.ServerOnly
            Case "CACHE"
                gmcMap.Manager.Mode = AccessMode.CacheOnly
            Case "SERVERCACHE"
                gmcMap.Manager.Mode = AccessMode.ServerAndCache
            Case Else
                gmcMap.Manager.Mode = AccessMode.ServerAndCache
        End Select
        My.Settings.GmapAccessMode = e.Item.Tag.ToString
        C_Settings.Settings_speichern()
    End Sub

    ''' <summary>
    ''' The item caption is both the saved GMap setting and the key passed to SetMapProvider, so
    ''' captions must match its Case strings exactly or the map falls back to Google.
    ''' </summary>
    Private Sub bsiKartentyp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGoogleMap.ItemClick, bbiGoogleSatelliteMap.ItemClick, bbiGoogleHybridMap.ItemClick, bbiBingMap.ItemClick, bbiBingSatelliteMap.ItemClick, bbiBingHybridMap.ItemClick, bbiAustriaBaseHybridMap.ItemClick, bbiOpenStreetMap.ItemClick, bbiOpenCycleMap.ItemClick, bbiSwissTopo.ItemClick, bbiOpenTopoMap.ItemClick, bbiOutdoorMap.ItemClick, bbiATTop50.ItemClick, bbiDETop50.ItemClick
        My.Settings.GMap = e.Item.Caption.ToString
        C_Settings.Settings_speichern()

        SetMapProvider(e.Item.Caption)

        bsiKartentyp.Caption = "Karte: " & e.Item.Caption
    End Sub

    Private Sub gmcMap_OnMapZoomChanged() Handles gmcMap.OnMapZoomChanged
        Me.tbcZoom.EditValue = gmcMap.Zoom
    End Sub

    Private Sub tbcZoom_EditValueChanged(sender As Object, e As System.EventArgs) Handles tbcZoom.EditValueChanged
        ' The comparison stops a loop: setting gmcMap.Zoom raises OnMapZoomChanged, which writes
        ' the track bar again. That write then finds the values equal and stops.
        If tbcZoom.EditValue <> gmcMap.Zoom Then
            gmcMap.Zoom = CDbl(tbcZoom.EditValue)
        End If
    End Sub

    Private Sub peZommIn_Click(sender As Object, e As System.EventArgs) Handles peZommIn.Click
        gmcMap.Zoom = gmcMap.Zoom + 1
    End Sub

    Private Sub peZoomOut_Click(sender As Object, e As System.EventArgs) Handles peZoomOut.Click
        gmcMap.Zoom = gmcMap.Zoom - 1
    End Sub

    ''' <summary>
    ''' Returns the text unchanged if it parses as Decimal in the current culture. Otherwise it
    ''' returns the text with commas turned into dots if that version parses, and failing both it
    ''' turns dots into commas. Empty text gives "0".
    ''' </summary>
    Private Function ConvertDecimalString(strValue As String) As String
        Dim valDec As Decimal

        If strValue = "" Then
            ConvertDecimalString = 0
            Exit Function
        End If

        If Decimal.TryParse(strValue, valDec) Then
            ConvertDecimalString = strValue
        ElseIf Decimal.TryParse(Replace(strValue, ",", "."), valDec) Then
            ConvertDecimalString = strValue.Replace(",", ".")
        Else
            ConvertDecimalString = strValue.Replace(".", ",")
        End If
    End Function

    ''' <summary>
    ''' Maps GPS accuracy to the level code used by SetSignalStrange. Select Case takes the first
    ''' match, so a boundary such as 50 gives "1", not "2". Accuracy above 500, or below 0, is
    ''' passed through unchanged, for example 800 ends at bar 10 and 6000 at bar 0.
    ''' </summary>
    Private Sub SetSignalStrangeByHAccurancy(value As Decimal)
        Select Case value
            Case 0 To 50 : SetSignalStrange("1")
            Case 50 To 80 : SetSignalStrange("2")
            Case 80 To 150 : SetSignalStrange("5")
            Case 150 To 300 : SetSignalStrange("10")
            Case 300 To 500 : SetSignalStrange("20")
            Case Else : SetSignalStrange(value)
        End Select
    End Sub

    ''' <summary>
    ''' Empty input first converts to 0 and is then overridden to 50, which falls to Case Else and
    ''' gives a bar of 10. For example, "2" gives 80, "15" gives 25 and anything from 20.01 to 5000
    ''' gives 10.
    ''' </summary>
    Private Sub SetSignalStrange(value As String)
        Dim m As Decimal = CDec(ConvertDecimalString(value))
        Dim SignalStrangeBar As Decimal = 0
        If value = "" Then m = 50

        Select Case m
            Case 0 To 1 : SignalStrangeBar = 100
            Case 1.01D To 2 : SignalStrangeBar = 80
            Case 2.01D To 5 : SignalStrangeBar = 70
            Case 5.01D To 10 : SignalStrangeBar = 50
            Case 10.01D To 20 : SignalStrangeBar = 25
            Case Is > 5000 : SignalStrangeBar = 0
            Case Else : SignalStrangeBar = 10
        End Select

        Me.beiSignal.EditValue = SignalStrangeBar
    End Sub

    Private Sub beiSignal_ItemClick(sender As Object, e As ItemClickEventArgs) Handles beiSignal.ItemClick
        ' Clicking the signal item, or its progress bar below, recomputes the bar from the
        ' reader's current GPS accuracy.
        SetSignalStrangeByHAccurancy(GPSReader.Instance.CurrentData.GpsAccuracy)
    End Sub

    Private Sub ripbSignal_Click(sender As Object, e As System.EventArgs) Handles ripbSignal.Click
        SetSignalStrangeByHAccurancy(GPSReader.Instance.CurrentData.GpsAccuracy)
    End Sub

    Private Sub bciFullView_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFullView.CheckedChanged
        ' Full view shows only Panel2 of the split container, and unchecking restores both panels.
        If bciFullView.Checked = True Then
            scc.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel2
        Else
            scc.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        End If
    End Sub

    Private Sub gvLieferschein_ColumnFilterChanged(sender As System.Object, e As System.EventArgs) Handles gvLieferschein.ColumnFilterChanged
        ' The map is refreshed through RefreshGmap whenever the grid's column filter changes.
        RefreshGmap()
    End Sub

    Private Sub tmGPSRefresh_Tick(sender As Object, e As System.EventArgs) Handles tmGPSRefresh.Tick
        ' The timer is stopped while a position is read so ticks cannot pile up. Nothing happens
        ' unless bbiGmap is checked.
        If bbiGmap.Checked = True Then
            tmGPSRefresh.Stop()
            SetGPSPosition()
            tmGPSRefresh.Start()
        End If
    End Sub

    Private Sub peSearch_Click(sender As Object, e As EventArgs) Handles peSearch.Click
        ' If the search flyout is already open, the click does nothing. Otherwise focus is set on
        ' the search box both before and after the popup is shown.
        If fpSearch.FlyoutPanelState.IsActive Then Exit Sub
        uctSerach.Focus()
        fpSearch.ShowPopup()
        uctSerach.Focus()
    End Sub

    Private Sub sbSerach_Click(sender As Object, e As EventArgs) Handles sbSerach.Click
        ' Searching with empty text just closes the flyout.
        If uctSerach.Value = "" Then
            fpSearch.HidePopup()
            Exit Sub
        End If
        Dim cResult As GeoCoderStatusCode = GeoCoderStatusCode.Unknow
        ' The text is geocoded through the OpenStreetMap provider. Only a G_GEO_SUCCESS status
        ' together with a returned point centres the map, at zoom 13, and then closes and clears
        ' the search box.
        Dim gp As GeocodingProvider = GMapProviders.OpenStreetMap
        If gp IsNot Nothing Then
            Dim r As System.Nullable(Of PointLatLng) = gp.GetPoint(uctSerach.Value, cResult)
            If cResult = GeoCoderStatusCode.G_GEO_SUCCESS AndAlso r.HasValue Then
                gmcMap.Position = r.Value
                gmcMap.Zoom = 13
                fpSearch.HidePopup()
                uctSerach.Value = ""
            Else
                C_MssgBox.ucMssgBox("Koordinaten können nicht gefunden.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            End If
        End If
    End Sub

    Private Sub F_Lieferschein_Invalidated(sender As Object, e As InvalidateEventArgs) Handles Me.Invalidated

    End Sub

    Partial Private Class ColSettings
        ''' <summary>
        ''' These three values are fixed by the constructor, and only the name is readable, through
        ''' ColName.
        ''' </summary>
        Private _Name As String
        Private _VisIndex As Integer
        Private _Width As Integer

        Public Sub New(Name As String, VisIndex As Integer, ColWidth As Integer)
            _Name = Name
            _VisIndex = VisIndex
            _Width = ColWidth
        End Sub

        Public ReadOnly Property ColName() As String
            Get
                Return _Name
            End Get
        End Property
    End Class

    Private Sub F_Lieferschein_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged

    End Sub
End Class
