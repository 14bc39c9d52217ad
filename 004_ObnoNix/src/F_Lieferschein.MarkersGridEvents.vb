' Draws and manages markers on a GMap.NET overlay for the delivery rows shown in the DevExpress
' grid gvLieferschein, and keeps the map and the grid in step. AddColorMarker and
' AddWaldlagerMarker turn data rows into markers whose Tag holds the row's PID; a marker click
' looks that PID up in the grid, and focusing a grid row selects the matching map object. The
' mouse handlers share CurrentMarker and IsDraggingMarker to drag markers when the GmapPoiDrag
' setting is "1". RowStyle and CellValueChanging share StartPolter and bolLoad to colour selected
' and overdue rows. The remaining handlers start and stop GPS tracking, save the grid layout, and
' reload the data after the detail form returns.
Imports Resco.Zip
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports GMap.NET.WindowsForms
Imports GMap.NET
Imports GMap.NET.WindowsForms.Markers
Imports DevExpress.XtraPrinting
Imports IxreTro
Imports TorreVan
Imports MIDETOR_Access
Imports PelviRio
Imports DevExpress.Utils
Imports System.Xml.Linq
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml
Imports System.Data.SqlClient

Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements LBInterface.ILBNavigator

    'Generelle Instanzen/Grid
    'MAP

    'Daten

    'GPS Tracking 

    'Gmap


    Private Function GetArrowIcon(dr As DataRow, gMarkerType As Markers.GMarkerGoogleType) As Image

        Dim bmStmp As Image
        bmStmp = GMarkerGoogle.GetIcon(Markers.GMarkerGoogleType.black_dot)

        ' Whatever the type argument, the result is that icon recoloured and possibly enlarged.
        bmStmp = GMarkerGoogle.GetIcon(gMarkerType)

        Dim aColor As Color
        aColor = Color.Black
        ' An empty FARBE keeps black, so the recolour loop below writes black over black and
        ' leaves the icon as it is.
        If dr("FARBE").ToString <> "" Then
            aColor = C_Help.GetColorByName(dr("FARBE").ToString)
        End If

        Dim X, Y As Integer, R, G, B As Byte
        Dim BitStemp As Bitmap
        BitStemp = New Bitmap(bmStmp)
        ' Visits every pixel one by one, so the cost grows with the icon's width times its height.
        For X = 0 To BitStemp.Width - 1
            For Y = 0 To BitStemp.Height - 1
                R = BitStemp.GetPixel(X, Y).R
                G = BitStemp.GetPixel(X, Y).G
                B = BitStemp.GetPixel(X, Y).B

                ' Only pure black pixels with alpha above 50 take the row colour, so the icon's
                ' outline and transparent edges stay unchanged.
                If R = 0 And G = 0 And B = 0 And BitStemp.GetPixel(X, Y).A > 50 Then
                    BitStemp.SetPixel(X, Y, Color.FromArgb(aColor.A, aColor.R, aColor.G, aColor.B))
                End If
            Next
        Next
        ' With large icons on, the recoloured bitmap is scaled to 48 by 48; otherwise it keeps the
        ' library's own icon size.
        If My.Settings.GMapLargeIcon = "1" Then
            bmStmp = C_Help.ResizeImage(BitStemp, New Size(48, 48), True)
        Else
            bmStmp = BitStemp
        End If

        Return bmStmp

    End Function

    Private Function AddWaldlagerMarker(dr As DataRow) As Boolean

        ' Rows from tables without both forest-depot coordinate columns are skipped and get no
        ' marker.
        If dr.Table.Columns.Contains("WALDLAGER_KOORDINATE_X") AndAlso dr.Table.Columns.Contains("WALDLAGER_KOORDINATE_Y") Then

            If dr("WALDLAGER_KOORDINATE_X").ToString <> "" AndAlso dr("WALDLAGER_KOORDINATE_Y").ToString <> "" Then

                Dim decX As Decimal
                Dim decy As Decimal
                decX = C_Help.ConvertStringToDecimal(dr("WALDLAGER_KOORDINATE_X").ToString)
                decy = C_Help.ConvertStringToDecimal(dr("WALDLAGER_KOORDINATE_Y").ToString)

                ' Values above 180 or 90 cannot be WGS84 degrees, so they are taken as CH1903 grid
                ' values, and the converted position is read back from decX and decy. For example,
                ' X=8.5 and Y=47.3 are used directly, but X=600000 and Y=200000 go through the
                ' conversion.
                If decX > 180 OrElse decy > 90 Then

                    Dim xx As Integer
                    Dim yy As Integer
                    ' CInt rounds to the nearest whole number, so any fraction of the grid value
                    ' is dropped before the conversion.
                    xx = CInt(C_Help.ConvertStringToDecimal(dr("WALDLAGER_KOORDINATE_X").ToString))
                    yy = CInt(C_Help.ConvertStringToDecimal(dr("WALDLAGER_KOORDINATE_Y").ToString))
                    C_Maps.CH1903_WGS84(xx, yy, decX, decy)
                End If

                ' PointLatLng takes latitude first, so the Y value is the latitude and the X value
                ' is the longitude.
                Dim realMarker = New Markers.GMarkerGoogle(New PointLatLng(decy, decX), Markers.GMarkerGoogleType.red)

                realMarker.Tag = dr("PID").ToString
                realMarker.ToolTipText = dr("WALDLAGER_LAGERPLATZ").ToString
                If My.Settings.GMapToolTip_Show = "1" Then
                    realMarker.ToolTipMode = MarkerTooltipMode.Always
                End If
                Me.MyOverlay.Markers.Add(realMarker)

            End If

        End If

        ' Returns False on every path; the marker is added only as a side effect.
        Return False

    End Function
    ''' <summary>
    ''' Chooses between a plain Google marker of type typ and a recoloured arrow image, depending on
    ''' the row's DIREKTION code. The marker's Tag is set to PID so the click and enter handlers can
    ''' find the grid row.
    ''' </summary>
    Private Sub AddColorMarker(Point As PointLatLng, PID As String, typ As Markers.GMarkerGoogleType, dr As DataRow)
        Dim Titel As String = GenerateMarkerTooltip(dr)
        Dim Label As String = GenerateMarkerLabel(dr)

        Dim bolArrow As Boolean = False
        Dim bmStmp As Image
        bmStmp = GMarkerGoogle.GetIcon(Markers.GMarkerGoogleType.black_dot)

        Dim offX As Integer = 0
        Dim offy As Integer = 0

        ' An unknown non-empty code falls into Case Else and resets bolArrow, so the row gets the
        ' plain marker just like an empty code.
        If dr("DIREKTION").ToString <> "" Then
            bolArrow = True
            Select Case dr("DIREKTION").ToString
                ' The offsets shift the image so the arrow points at the geographic location
                ' rather than starting there. For a 48-pixel-wide icon, offX = (24 + 15) * -1 =
                ' -39.
                Case "01" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_e) : offX = (bmStmp.Width / 2 + 15) * -1 : offy = -10

                Case "010" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_se) : offX = (bmStmp.Width / 2 + 10) * -1 : offy = (bmStmp.Height / 2 + 10) * -1
                Case "011" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_ne) : offX = (bmStmp.Width / 2 + 10) * -1 : offy = (bmStmp.Height / 2 - 10) * -1

                Case "00" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_n) : offy = (bmStmp.Height / 2 + 15) * -1 : offX = (bmStmp.Width / 2) * -1
                Case "11" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_s) : offy = (bmStmp.Height / 2 - 10) * -1 : offX = (bmStmp.Width / 2) * -1

                ' The west-facing codes set only offy, so offX stays 0 for them.
                Case "100" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_w) : offy = (bmStmp.Height / 2 + 10) * -1
                Case "101" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_sw) : offy = (bmStmp.Height / 2 - 10) * -1
                Case "10" : bmStmp = GetArrowIcon(dr, Markers.GMarkerGoogleType.arrow_nw) : offy = (bmStmp.Height / 2 + 5) * -1
                Case Else : bolArrow = False
            End Select

        End If
        If bolArrow = False Then
            Dim marker1 As Markers.GMarkerGoogle = New Markers.GMarkerGoogle(Point, typ)

            marker1.Tag = PID
            marker1.ToolTipText = Titel
            If My.Settings.GMapToolTip_Show = "1" Then
                marker1.ToolTipMode = MarkerTooltipMode.Always
            End If
            Me.MyOverlay.Markers.Add(marker1)
        Else

            Dim aColor As Color
            aColor = Color.Black
            ' The same FARBE colour that recoloured the arrow is also passed to GMapMarkerImage.
            If dr("FARBE").ToString <> "" Then
                aColor = C_Help.GetColorByName(dr("FARBE").ToString)
            End If

            Dim marker2 As GMapMarkerImage = New GMapMarkerImage(Point, bmStmp, aColor)
            marker2.MarkerText = Label
            marker2.Tag = PID
            marker2.ToolTipText = Titel
            ' The computed offsets are added to the marker's existing offset instead of replacing
            ' it.
            marker2.Offset = New System.Drawing.Point(marker2.Offset.X + offX, marker2.Offset.Y + offy)
            If My.Settings.GMapToolTip_Show = "1" Then
                marker2.ToolTipMode = MarkerTooltipMode.Always
            End If
            Me.MyOverlay.Markers.Add(marker2)

        End If


        ' In drag mode an extra small gray marker is placed at the same point. Its empty Tag makes
        ' the enter handler clear CurrentMarker and the click handler ignore it, so it is never
        ' focused or dragged.
        If My.Settings.GmapPoiDrag = "1" Then
            Dim marker3 = New Markers.GMarkerGoogle(Point, Markers.GMarkerGoogleType.gray_small)

            marker3.Tag = ""
            marker3.ToolTipText = "PolterNr.: " & dr("POLTERNUMMER").ToString
            Me.MyOverlay.Markers.Add(marker3)
        End If

    End Sub


    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles gmcMap.OnMarkerClick

        ' Markers with an empty Tag, such as the gray drag markers, skip the grid lookup.
        Dim myPid As String = CType(item.Tag, String)
        If myPid <> "" Then
            Dim rowhandle As Integer
            ' rowhandle is still 0 here, so the search runs from the first grid row.
            rowhandle = gvLieferschein.LocateByDisplayText(rowhandle, gvLieferschein.Columns("PID"), myPid)
            ' A click on the marker of the row that already has focus triggers bbiNeu, but only
            ' when drag mode is off. A click on any other row's marker only moves the focus.
            If gvLieferschein.FocusedRowHandle = rowhandle Then
                If My.Settings.GmapPoiDrag <> "1" Then bbiNeu.PerformClick()
                Exit Sub
            Else
                ' Integer.MinValue is the value treated as "PID not found", and in that case the
                ' focus is left alone.
                If rowhandle <> Integer.MinValue Then
                    gvLieferschein.FocusedRowHandle = rowhandle
                End If
            End If
        End If

    End Sub

    Private Sub GMapControl1_OnMarkerEnter(item As GMapMarker) Handles gmcMap.OnMarkerEnter

        ' Only markers that carry a PID become CurrentMarker, which is the precondition for
        ' MouseDown to start a drag.
        If item.Tag = "" Then
            CurrentMarker = Nothing
            Exit Sub
        End If

        CurrentMarker = item
    End Sub


    Private Sub gmcMap_MouseMove(sender As Object, e As MouseEventArgs) Handles gmcMap.MouseMove
        If My.Settings.GmapPoiDrag = "1" Then
            ' Dragging needs the sequence enter, left MouseDown, then move with the left button
            ' held. Each move sets the marker to the lat/lng under the cursor.
            If (e.Button = MouseButtons.Left And (Not CurrentMarker Is Nothing) And IsDraggingMarker) Then
                CurrentMarker.Position = gmcMap.FromLocalToLatLng(e.X, e.Y)
            End If
        End If
    End Sub

    Private Sub gmcMap_MouseUp(sender As Object, e As MouseEventArgs) Handles gmcMap.MouseUp
        IsDraggingMarker = False
        ' Clearing CurrentMarker means the pointer must enter a marker again before the next drag
        ' can start.
        CurrentMarker = Nothing
    End Sub

    Private Sub gmcMap_MouseDown(sender As Object, e As MouseEventArgs) Handles gmcMap.MouseDown
        IsDraggingMarker = False
        If e.Button = MouseButtons.Left Then
            If Not CurrentMarker Is Nothing Then
                IsDraggingMarker = True
            End If
        End If

    End Sub

    Private Sub gvLieferschein_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvLieferschein.CellValueChanging
        If e.RowHandle >= 0 AndAlso e.Column.FieldName = "AUSWAHL" Then
            ' bolLoad tells the next RowStyle call to refresh the grid data once.
            bolLoad = True
            ' Writes the checkbox value at once, so the AUSWAHL value read on the next line
            ' already holds the new state.
            Me.gvLieferschein.SetRowCellValue(e.RowHandle, Me.gvLieferschein.Columns("AUSWAHL"), e.Value)
            ' Unchecking the row that is the current start polter clears StartPolter, which
            ' changes how RowStyle highlights rows.
            If Not CBool(gvLieferschein.GetDataRow(e.RowHandle)("AUSWAHL")) And gvLieferschein.GetDataRow(e.RowHandle)("PID").ToString = StartPolter Then StartPolter = ""
            If GMap Then RefreshGmap(True)
        End If
    End Sub
    Private Sub gvLieferschein_DoubleClick(sender As Object, e As EventArgs) Handles gvLieferschein.DoubleClick

        ' Double-clicks on the attachment columns do not open the detail form, which leaves those
        ' cells to their own handling.
        If gvLieferschein.FocusedColumn.FieldName = "ANHANG" OrElse
               gvLieferschein.FocusedColumn.FieldName = "ANHANG_POL" Then Exit Sub
        OpenDetailForm()
    End Sub

    Private Sub gvLieferschein_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLieferschein.FocusedRowChanged

        ' Negative handles, such as group rows, are ignored because they have no data row or PID.
        If e.FocusedRowHandle >= 0 And GMap Then
            SelectGeoObject(gvLieferschein.GetDataRow(e.FocusedRowHandle)("PID").ToString)
        End If

    End Sub

    Private Sub gvLieferschein_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvLieferschein.RowStyle
        ' This runs for each styled row. It counts the checked rows and clears StartPolter when
        ' none are checked.
        Dim rowAuswahlByGMapCount As Integer = 0
        Dim AuswahlRow As Integer = 0
        For i As Integer = 0 To gvLieferschein.DataRowCount - 1
            If CBool(gvLieferschein.GetDataRow(i)("AUSWAHL")) = True Then rowAuswahlByGMapCount += 1
        Next
        If rowAuswahlByGMapCount = 0 Then StartPolter = ""
        ' Finds the index of the first checked data row. This index is then compared with
        ' e.RowHandle.
        For i As Integer = 0 To gvLieferschein.DataRowCount - 1
            If gvLieferschein.GetDataRow(i)("AUSWAHL") = True Then
                AuswahlRow = i
                Exit For
            End If
        Next

        If e.RowHandle >= 0 Then
            ' With several rows checked and no start polter set, only the first checked row is
            ' highlighted green. Otherwise only the checked row whose PID equals StartPolter is
            ' highlighted green.
            If rowAuswahlByGMapCount > 1 And StartPolter = "" Then
                If gvLieferschein.GetDataRow(e.RowHandle)("AUSWAHL") = True And e.RowHandle = AuswahlRow Then
                    e.Appearance.BackColor = System.Drawing.Color.LawnGreen
                    e.Appearance.BackColor2 = System.Drawing.Color.GreenYellow
                Else
                    e.Appearance.BackColor = System.Drawing.Color.Empty
                    e.Appearance.BackColor2 = System.Drawing.Color.Empty
                End If
            Else

                If gvLieferschein.GetDataRow(e.RowHandle)("AUSWAHL") = True And gvLieferschein.GetDataRow(e.RowHandle)("PID").ToString = StartPolter Then
                    e.Appearance.BackColor = System.Drawing.Color.LawnGreen
                    e.Appearance.BackColor2 = System.Drawing.Color.GreenYellow
                    gcLieferschein.ForceInitialize()
                Else
                    e.Appearance.BackColor = System.Drawing.Color.Empty
                    e.Appearance.BackColor2 = System.Drawing.Color.Empty
                End If
            End If
        End If
        ' The due-date checks come after the selection colours and overwrite them. Only the first
        ' non-empty field is checked, in the order BIS, BM_ZK_FRIST, ZK_FRIST, URGENT. For
        ' example, a future BIS date hides an expired ZK_FRIST.
        Try
            If e.RowHandle >= 0 Then
                If gvLieferschein.GetDataRow(e.RowHandle)("BIS").ToString <> "" Then

                    ' A date that is today or earlier turns the row salmon.
                    If CDate(gvLieferschein.GetDataRow(e.RowHandle)("BIS")) <= Date.Now Then

                        e.Appearance.BackColor = System.Drawing.Color.Salmon
                        e.Appearance.BackColor2 = System.Drawing.Color.SeaShell

                    End If
                ElseIf Not gvLieferschein.Columns("BM_ZK_FRIST") Is Nothing AndAlso gvLieferschein.GetDataRow(e.RowHandle)("BM_ZK_FRIST").ToString <> "" Then

                    If CDate(gvLieferschein.GetDataRow(e.RowHandle)("BM_ZK_FRIST")) <= Date.Now Then

                        e.Appearance.BackColor = System.Drawing.Color.Salmon
                        e.Appearance.BackColor2 = System.Drawing.Color.SeaShell

                    End If
                ElseIf Not gvLieferschein.Columns("ZK_FRIST") Is Nothing AndAlso gvLieferschein.GetDataRow(e.RowHandle)("ZK_FRIST").ToString <> "" Then

                    If CDate(gvLieferschein.GetDataRow(e.RowHandle)("ZK_FRIST")) <= Date.Now Then

                        e.Appearance.BackColor = System.Drawing.Color.Salmon
                        e.Appearance.BackColor2 = System.Drawing.Color.SeaShell

                    End If

                ElseIf gvLieferschein.GetDataRow(e.RowHandle)("URGENT").ToString <> "" Then

                    If CBool(gvLieferschein.GetDataRow(e.RowHandle)("URGENT")) Then

                        e.Appearance.BackColor = System.Drawing.Color.Salmon
                        e.Appearance.BackColor2 = System.Drawing.Color.SeaShell

                    End If

                End If
            End If

        Catch ex As Exception

        End Try

        ' Refreshes the data only once after a checkbox change, then resets the flag.
        If bolLoad Then
            gvLieferschein.RefreshData()
            bolLoad = False
        End If
    End Sub
    Private Sub gvLieferschein_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvLieferschein.PopupMenuShowing

        If e.MenuType = GridMenuType.Column Then
            Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)

            ' Walks the menu items backwards so removing one does not shift the items still to be
            ' visited.
            For i As Integer = menu.Items.Count - 1 To 0 Step -1
                Dim item As DXMenuItem = menu.Items(i)

                If Object.Equals(item.Tag, GridStringId.MenuColumnGroupByExpander) OrElse Object.Equals(item.Tag, GridStringId.MenuColumnGroupBoxCustomization) Then
                    menu.Items.Remove(item)
                End If
            Next
        End If

    End Sub

    Private Sub F_Lieferschein_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the sync timer and any running GPS tracking before the grid layout is saved.
        syncTimer.Stop()
        ' cGpsTracking is created only in the Shown handler when GPSTrack is "1", so it can be
        ' Nothing here.
        If Not cGpsTracking Is Nothing Then

            If cGpsTracking.IsTrackingGps Then
                cGpsTracking.StopTrackingGPS()
            End If
        End If

        C_Position.SaveFormDX(Me, New GridControl() {gcLieferschein})
    End Sub

    ''' <summary>
    ''' Turns a decimal-degree string into a fixed-width string of digits with no decimal point. The
    ''' result has 7 digits when there is at most one digit before the point and 8 digits otherwise,
    ''' and an empty input gives "0".
    ''' </summary>
    Private Function Nav_Coordinate(Coord As String) As String
        Nav_Coordinate = "0"
        Coord = Replace(Coord, ",", ".")
        If Coord <> "" Then
            ' InStr counts from 1, so a value of 2 means one digit before the point. For example,
            ' "8.54" becomes "8540000".
            If InStr(Coord, ".") = "2" Then
                Coord = Replace(Coord, ".", "")
                If Len(Coord) < 7 Then
                    While Len(Coord) <> 7
                        Coord = Coord & "0"
                    End While
                Else
                    Coord = Coord.Substring(0, 7)
                End If
            ElseIf InStr(Coord, ".") = "1" Then
                Coord = Replace(Coord, ".", "")
                Coord = "0" & Coord
                If Len(Coord) < 7 Then
                    While Len(Coord) <> 7
                        Coord = Coord & "0"
                    End While
                Else
                    Coord = Coord.Substring(0, 7)
                End If
            Else
                ' This covers two or more digits before the point, or no point at all. For
                ' example, "47,3769" becomes "47376900".
                Coord = Replace(Coord, ".", "")
                If Len(Coord) < 8 Then
                    While Len(Coord) <> 8
                        Coord = Coord & "0"
                    End While
                Else
                    Coord = Coord.Substring(0, 8)
                End If
            End If
            Nav_Coordinate = Coord
        End If
    End Function

    Private Sub F_Lieferschein_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opens the detail form straight away only when a LogibalPID is set and the
        ' StartDetailForm setting is on.
        If LogibalPID <> "" And My.Settings.StartDetailForm = "1" Then
            OpenDetailForm()
        End If
        If My.Settings.GPSTrack = "1" Then
            cGpsTracking = New C_GPS_Track
            cGpsTracking.StartTrackingGPS()
        End If
    End Sub

    Private Sub OpenDetailForm()
        ' Requires a focused data row whose PID is neither empty nor "0".
        If gvLieferschein.FocusedRowHandle >= 0 And (gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("PID").ToString <> "" And gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("PID").ToString <> "0") Then
            Dim myPID As String = gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("PID").ToString
            ' Collects the PIDs of all grid rows in display order and passes them to the detail
            ' form for navigation. The column is typed Integer, so each PID is converted when it
            ' is added.
            Dim PackageNavTable As New DataTable
            PackageNavTable.Columns.Add("PID", GetType(Integer))
            For i As Integer = 0 To gvLieferschein.RowCount - 1
                PackageNavTable.Rows.Add(gvLieferschein.GetDataRow(i)("PID"))
            Next

            With New F_DetailPolter
                .Run(myDataSet, myPID, gvLieferschein.FocusedRowHandle, PackageNavTable)
                .Dispose()
            End With
            ' After the detail form is disposed, the dataset is rebuilt from the XML file in the
            ' startup folder. The grid is then refreshed around the PID that was open.
            myDataSet = New DataSet
            C_DataSet.LoadDs(Application.StartupPath.ToString + "\Data_DispTrans.xml", myDataSet)
            RefreshGrid(CType(myPID, Integer))
            EnableButtons(True)
        End If

    End Sub

End Class
