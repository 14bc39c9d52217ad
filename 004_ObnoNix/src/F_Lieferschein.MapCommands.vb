' Handles the ribbon commands that put the form's disposition data onto maps. It exports the rows
' as a KML file and opens it through the shell, and it switches the embedded map on and off. It
' also sets or clears the AUSWAHL flag on grid rows and picks a start pile, and it hands the grid
' data to the Logiball navigator. The GMap flag is shared by these handlers: marking or unmarking
' rows calls RefreshGmap only while it is True. StartPolter holds the PID chosen as the start
' pile.
Imports System.IO
Imports DevExpress.XtraRichEdit.API.Native
Imports ObnoNix.LBInterface
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET.WindowsForms


Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements LBInterface.ILBNavigator

#Region "Decl"

#End Region

    ''' <summary>
    ''' Builds the whole KML document in memory, with a style header first and then one Placemark
    ''' per qualifying DISPOSITION row. It writes the file in one call and opens it with the program
    ''' the shell associates with .kml.
    ''' </summary>
    Private Sub bbiGoogleEarth_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGoogleEarth.ItemClick
        Dim k As Integer
        Dim strX As String
        Dim strY As String
        Dim w84X As String
        Dim w84Y As String
        ' Counts the placemarks written. Zero means the file is still written but is not opened.
        Dim PlacemarkCount As Integer = 0
        Dim Header As String = ""

        ' FileMode.Create empties any earlier googleEarth.kml, and the stream is closed again
        ' before writing. The append at the end therefore starts from an empty file and does not add
        ' to the last export. The path is relative to the current working directory.
        Dim oTextStream As New FileStream("googleEarth.kml", FileMode.Create)

        ' Holds the complete KML text until the single write after the loop.
        Dim xmlSB As New System.Text.StringBuilder

        Dim hg As String = ""

        xmlSB.AppendLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        xmlSB.AppendLine("<kml xmlns=""http://earth.google.com/kml/2.1"">")
        xmlSB.AppendLine("<Document>")
        ' The style ids ylw, grn and red are referenced by the styleUrl entries built in the loop below.
        ' Renaming one here means changing it there too.
        Header = "<Style id='ylw'>" & vbCr _
            & "<IconStyle>" & vbCr _
            & "<scale>1.1</scale>" & vbCr _
            & "<Icon>" & vbCr _
            & "<href>http://maps.google.com/mapfiles/kml/pushpin/ylw-pushpin.png</href>" & vbCr _
            & "</Icon>" & vbCr _
            & "</IconStyle>" & vbCr _
            & "</Style>" & vbCr _
            & "<Style id='grn'>" & vbCr _
            & "<IconStyle>" & vbCr _
            & "<scale>1.1</scale>" & vbCr _
            & "<Icon>" & vbCr _
            & "<href>http://maps.google.com/mapfiles/kml/pushpin/grn-pushpin.png</href>" & vbCr _
            & "</Icon>" & vbCr _
            & "</IconStyle>" & vbCr _
            & "</Style>" & vbCr _
            & "<Style id='red'>" & vbCr _
            & "<IconStyle>" & vbCr _
            & "<scale>1.1</scale>" & vbCr _
            & "<Icon>" & vbCr _
            & "<href>http://maps.google.com/mapfiles/kml/pushpin/red-pushpin.png</href>" & vbCr _
            & "</Icon>" & vbCr _
            & "</IconStyle>" & vbCr _
            & "</Style>" & vbCr
        xmlSB.AppendLine(Header)
        xmlSB.AppendLine("<name>midetorNetLogistik</name>")

        ' The DISPOSITION table must exist in myDataSet. An empty table writes a file with no
        ' placemarks, so nothing is opened at the end.
        For k = 0 To myDataSet.Tables("DISPOSITION").Rows.Count - 1

            ' The test compares text, so a PID stored as the number 0 gives "0" here and the row
            ' is skipped.
            If myDataSet.Tables("DISPOSITION").Rows(k).Item("PID").ToString <> "0" Then

                ' A null coordinate becomes 0. The zero test below then drops the row.
                strX = IIf(IsDBNull(myDataSet.Tables("DISPOSITION").Rows(k).Item("KOORDINATE_X")), 0, myDataSet.Tables("DISPOSITION").Rows(k).Item("KOORDINATE_X"))
                strY = IIf(IsDBNull(myDataSet.Tables("DISPOSITION").Rows(k).Item("KOORDINATE_Y")), 0, myDataSet.Tables("DISPOSITION").Rows(k).Item("KOORDINATE_Y"))
                'kommastellen trennzeichen abfrage
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    ' Format(0, "0.0") gives "0.0" or "0,0" depending on the current culture, so
                    ' the second character is the decimal separator in use. Under a comma culture
                    ' "8.25" becomes "8,25", so the CDbl test below reads it in that culture.
                    Case "."
                        strX = Replace(strX, ",", ".")
                        strY = Replace(strY, ",", ".")
                    Case ","
                        strX = Replace(strX, ".", ",")
                        strY = Replace(strY, ".", ",")
                End Select

                'punkt als trennzeichen umwandeln
                w84X = Replace(strX, ",", ".")
                ' The KML coordinates and the map link always need a dot. For example, "8,25"
                ' becomes "8.25" whatever the culture.
                w84Y = Replace(strY, ",", ".")

                ' A null PID gives an empty string from ToString, so it passes the "0" test above.
                ' It is only dropped here.
                If Not IsDBNull(myDataSet.Tables("DISPOSITION").Rows(k).Item("PID")) Then
                    ' A row whose converted X or Y equals zero produces no placemark, and a null
                    ' coordinate ends up here as 0.
                    If (myDataSet.Tables("DISPOSITION").Rows(k).Item("PID") <> 0) And (CDbl(w84X) <> 0) And (CDbl(w84Y) <> 0) Then

                        ' Raw coordinates with neither a comma nor a dot, and not empty, are
                        ' treated as whole-number CH1903 values. They are passed with w84X and
                        ' w84Y to C_Maps.CH1903_WGS84. Decimal values skip this branch and are
                        ' used as they stand.
                        If ((InStr(myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_X").ToString, ",") = 0) And (InStr(myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_Y").ToString, ",") = 0)) And ((InStr(myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_X").ToString, ".") = 0) And (InStr(myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_Y").ToString, ".") = 0)) And (myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_X").ToString <> "") And (myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_Y").ToString <> "") Then
                            ' The implicit Integer conversion throws an OverflowException for a
                            ' value outside the Integer range.
                            Dim InputX As Integer = myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_X")
                            Dim InputY As Integer = myDataSet.Tables("DISPOSITION").Rows(k)("KOORDINATE_Y")

                            Call C_Maps.CH1903_WGS84(InputX, InputY, w84X, w84Y)

                            w84X = Replace(w84X, ",", ".")
                            w84Y = Replace(w84Y, ",", ".")
                        End If

                        With myDataSet.Tables("DISPOSITION").Rows(k)
                            hg = "<Placemark>"

                            ' Chooses the pin colour from the volumes as text. Red is used when
                            ' REST_KUBATUR equals KUBATUR, green when the rest is exactly "0.00",
                            ' and yellow otherwise. For example, KUBATUR "50.00" with REST_KUBATUR
                            ' "20.00" gives ylw. A rest written as "0" is also yellow.
                            hg += IIf(.Item("REST_KUBATUR").ToString = .Item("KUBATUR").ToString, "<styleUrl>#red</styleUrl>", IIf(.Item("REST_KUBATUR").ToString = "0.00", "<styleUrl>#grn</styleUrl>", "<styleUrl>#ylw</styleUrl>"))

                            ' The HTML goes inside CDATA so its tags are not parsed as KML. Each
                            ' field line appears only when the field's text is not empty. The
                            ' Abfuhr line uses the same three-way volume test as the pin colour.
                            hg += _
                                "<description>" & vbCr _
                                & "<![CDATA[" & vbCr _
                                & "<font color='#ff8c00'>" _
                                & IIf(.Item("PID").ToString <> "", "<b>PID:</b> " & .Item("PID").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("POLTERNUMMER").ToString <> "", "<b>Polter-Nr.:</b> " & .Item("POLTERNUMMER").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("LOS").ToString <> "", "<b>Los:</b> " & .Item("LOS").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("AUFTRAG").ToString <> "", "<b>Auftrag:</b> " & .Item("AUFTRAG").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("U_VON").ToString <> "", "<b>Übernahme von:</b> " & .Item("U_VON").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("ADR_WALD").ToString <> "", "<b>Waldbesitzer:</b> " & .Item("ADR_WALD").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("WALDORT").ToString <> "", "<b>Waldort:</b> " & .Item("WALDORT").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("V_SWNAME").ToString <> "", "<b>Vertrag:</b> " & .Item("V_SWNAME").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("KUBATUR").ToString <> "", "<b>Kubatur:</b> " & .Item("KUBATUR").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("REST_KUBATUR").ToString <> "", "<b>Restmenge:</b> " & .Item("REST_KUBATUR").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("STK").ToString <> "", "<b>Stück:</b> " & .Item("STK").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("HA").ToString <> "", "<b>HA:</b> " & .Item("HA").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("HS").ToString <> "", "<b>HS:</b> " & .Item("HS").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("GKL").ToString <> "", "<b>GKL:</b> " & .Item("GKL").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("STKL").ToString <> "", "<b>STKL:</b> " & .Item("STKL").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("LANGE").ToString <> "", "<b>Länge:</b> " & .Item("LANGE").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("ADR_SW").ToString <> "", "<b>Sägewerk:</b> " & .Item("ADR_SW").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("BAHNHOF").ToString <> "", "<b>Bahnhof:</b> " & .Item("BAHNHOF").ToString & "<br>", "") & vbCr _
                                & IIf(.Item("VON").ToString <> "", "<b>Datum:</b> " & .Item("VON").ToString & "<br>", "") & vbCr _
                                & "<b>Abfuhr:</b> " _
                                & IIf(.Item("REST_KUBATUR").ToString = .Item("KUBATUR").ToString, "Abfuhr noch nicht begonnen.", IIf(.Item("REST_KUBATUR").ToString = "0.00", "Abfuhr fertig", "Abfuhr gestartet")) & "<br>" & vbCr _
                                & "<b>Lieferant:</b><br><br> " & vbCr _
                                & "</font>" & vbCr _
                                & "<b>Koordinaten:</b><br>" & vbCr _
                                & "<a href='http://maps.google.de/maps?q=" & w84Y & ", " & w84X & "'>" & w84Y & " , " & w84X & "</a><br><br>" & vbCr _
                                & IIf(.Item("BEMERKUNG").ToString <> "", "<b>Bemerkung:</b> " & .Item("BEMERKUNG").ToString & "<br><br>", "") & vbCr _
                                & "powered by <br>" & vbCr _
                                & "<a href='http://www.vendor.example'><img src='http://www.vendor.example/images/vendor_logo_243x56.gif' width='162' height='38'></a>" & vbCr _
                                & "]]>" & vbCr _
                                & "</description>"
                        End With

                        ' The PID becomes the placemark's visible label.
                        hg += "<name>PID: " & myDataSet.Tables("DISPOSITION").Rows(k).Item("PID").ToString & "</name>"

                        ' KML coordinates are written X then Y, separated by a comma with no
                        ' space. The link in the description puts w84Y first.
                        hg += "<Point><coordinates>" & w84X & "," & w84Y & "</coordinates></Point>"

                        hg += "</Placemark>"

                        ' Each placemark is appended as one line between the header and the
                        ' closing tags.
                        xmlSB.AppendLine(hg)

                        PlacemarkCount += 1

                        ' Clears the working strings after each placemark is written.
                        hg = ""
                        w84X = "0"
                        w84Y = "0"

                    End If
                End If
            End If
        Next

        ' Closes the Document and kml elements that were opened before the loop.
        xmlSB.AppendLine("</Document>")
        xmlSB.AppendLine("</kml>")

        oTextStream.Close()
        oTextStream.Dispose()
        ' The third argument appends to the file. Because the stream above truncated it, the file
        ' holds only this export.
        My.Computer.FileSystem.WriteAllText("googleEarth.kml", xmlSB.ToString, True)

        ' The file exists after the write, so in practice PlacemarkCount decides the branch. The
        ' message in the Else branch appears whenever no placemark was written.
        If File.Exists("googleEarth.kml") And PlacemarkCount > 0 Then
            Dim myPro As New Process()
            myPro.StartInfo = C_Shell.OpenInfo("googleEarth.kml")
            myPro.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myPro.Start()
        Else
            Call C_MssgBox.ucMssgBox("Google Earth ist nicht installier.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If

    End Sub

    ''' <summary>
    ''' Flips the button's Tag as a Boolean and toggles the GMap flag. Turning the map on calls
    ''' GMapRun(True). Turning it off only clears the map's overlays. The button states are
    ''' recomputed in both cases.
    ''' </summary>
    Private Sub bbiGmap_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGmap.CheckedChanged
        bbiGmap.Tag = Not (bbiGmap.Tag)

        If Not GMap Then
            GMap = True
            Call GMapRun(True)
        Else
            GMap = False
            Call gmcMap.Overlays.Clear()
        End If

        Call EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Sets AUSWAHL to 1 on every grid data row whose PID is not "0". It walks the indexes 0 to
    ''' DataRowCount-1, which match the handles of the data rows.
    ''' </summary>
    Private Sub bbiAlleMarkieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleMarkieren.ItemClick

        For ee As Integer = 0 To gvLieferschein.DataRowCount - 1
            With gvLieferschein
                If .GetDataRow(ee)("PID") <> "0" Then
                    .SetRowCellValue(ee, .Columns("AUSWAHL"), 1)
                End If
            End With
        Next

        ' Redraws the markers only while the map is on, so the map follows the new selection.
        If GMap Then
            Call RefreshGmap(True)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the handler above, clearing AUSWAHL to 0 for every row whose PID is not "0" and then
    ''' redrawing the map if it is on.
    ''' </summary>
    Private Sub bbiKeineMarkieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKeineMarkieren.ItemClick

        For ee As Integer = 0 To gvLieferschein.DataRowCount - 1
            With gvLieferschein
                If .GetDataRow(ee)("PID") <> "0" Then
                    .SetRowCellValue(ee, .Columns("AUSWAHL"), 0)
                End If
            End With
        Next

        If GMap Then
            Call RefreshGmap(True)
        End If

    End Sub

    ''' <summary>
    ''' Marks only the first selected row. The map is not refreshed here.
    ''' </summary>
    Private Sub bbiPolterZoom_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPolterZoom.ItemClick

        If gvLieferschein.SelectedRowsCount > 0 Then
            gvLieferschein.SetRowCellValue(gvLieferschein.GetSelectedRows(0), gvLieferschein.Columns("AUSWAHL"), 1)
        End If

    End Sub

    ''' <summary>
    ''' Toggles the start pile for the focused row. It acts only for a data row, where the handle is
    ''' 0 or above and group rows are negative, and only when AUSWAHL is True.
    ''' </summary>
    Private Sub bbiStartPolter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStartPolter.ItemClick

        Dim lowSel As Integer
        If gvLieferschein.FocusedRowHandle >= 0 Then
            lowSel = gvLieferschein.FocusedRowHandle
            If gvLieferschein.GetDataRow(lowSel)("AUSWAHL") = True Then
                ' Choosing the current start pile again clears it. Another PID replaces it and
                ' refreshes the grid. Clearing does not refresh.
                If StartPolter = gvLieferschein.GetDataRow(lowSel)("PID").ToString Then
                    StartPolter = ""
                Else
                    StartPolter = gvLieferschein.GetDataRow(lowSel)("PID")
                    gvLieferschein.RefreshData()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs only when the configured Logiball path is an existing folder. C_Maps.RunLogibal
    ''' receives the grid's DataSource before the DLL check runs, so it still runs when the check
    ''' fails.
    ''' </summary>
    Private Sub bbiLogiball_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogiball.ItemClick

        Dim lbPfad As String = My.Settings.LogiballPfad

        If IO.Directory.Exists(lbPfad) Then

            Call C_Maps.RunLogibal(gcLieferschein.DataSource, lbPfad)

            If Not C_Maps.CheckLogiballDll() Then

                Call C_MssgBox.ucMssgBox("Fehlende LBInterface.dll in Anwendung", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")

                Exit Sub

            End If

            ' Without a connection, the import script runs to completion, the navigator is
            ' launched, and Connect follows after a pause. With a connection, the navigator window
            ' is only brought to the front.
            If Not IsLogiballConnect() Then
                Dim myPro As New Process()
                ' The Process returned by Process.Start replaces the one created on the line
                ' above. WaitForExit blocks this UI thread until the script ends.
                myPro = Process.Start(lbPfad & "\LogiballImport.cmd")
                myPro.WaitForExit()
                interfaceManager.LaunchNavigator()
                ' A fixed 4000 ms wait gives the navigator time to start before Connect. Nothing
                ' checks that it is ready.
                System.Threading.Thread.Sleep(4000)
                Call Connect()
            Else
                Try
                    ' AppActivate throws when no window has this exact title. The catch then shows
                    ' a message.
                    AppActivate("LOGIBALL Business Navigator")
                Catch ex As Exception
                    Call C_MssgBox.ucMssgBox("Logiball Navigator konnte nicht aktiviert werden.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
                End Try
            End If

        Else
            Call C_MssgBox.ucMssgBox("Pfad zum Logiball existiert nicht.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If

    End Sub

End Class
