' Loads stored application settings into the settings form's editors and grids, and handles its
' folder and file pickers and its edit button. RefreshLieferschein copies delivery-note numbering
' and mandatory-field flags from My.Settings into controls, turning string flags into booleans and
' locking the number-range editors while numbering is off. RefreshKarten splits
' semicolon-separated setting strings into DataTables and binds them to grids. It calls
' FillColumnDataSurce, whose field choices come from the DISPOSITION table in ds, so that table
' must be loaded first. The pickers only write the chosen path into a text editor and do not touch
' My.Settings.
Imports System.Data.OleDb
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.IO
Imports IxreTro
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports System
Imports System.ComponentModel
Imports DevExpress.XtraTreeList.Nodes
Imports ObnoNix.C_Disposition
Imports DevExpress.XtraTreeList
Imports PelviRio
Imports System.Management
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports ObnoNix.C_DateControl

Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Listierung"
    ''' <summary>
    ''' Copies delivery-note settings into the controls; most flags are stored as strings where "1"
    ''' means on and any other value, including empty, means off.
    ''' </summary>
    Private Sub RefreshLieferschein()

        With My.Settings

            ' An empty Nummernkreis counts as off; otherwise the stored string itself (for example
            ' "True") is converted to the checked state.
            uccLieferschein.ValueChecked = If(.Nummernkreis = "", False, .Nummernkreis)
            uctNummerVon.Value = .NummernkreisVon
            uctNummerBis.Value = .NummernkreisBis
            uctLieferNr.Value = .Last_Nr

            uccIncrementLNr.ValueChecked = IIf(.NummernkreisIgnor = "1", True, False)
            ' Empty quantity settings fall back to 35, 40 and 90; otherwise the stored string is
            ' converted to the numeric value.
            ucnFM_ME.Value = IIf(.ME_FM = "", 35, .ME_FM)
            ucnRM_ME.Value = IIf(.ME_RM = "", 40, .ME_RM)
            ucnSRM_ME.Value = IIf(.ME_SRM = "", 90, .ME_SRM)
            uccStuckRequired.ValueChecked = IIf(.StuckPflicht = "1", True, False)
            uccKfnrPflicht.ValueChecked = IIf(.KaufNrPflicht = "1", True, False)
            uccListePflicht.ValueChecked = IIf(.ListePflicht = "1", True, False)
            uccBmLiNamePflicht.ValueChecked = IIf(.BMLiNamePflicht = "1", True, False)
            uccLagerplatzPflicht.ValueChecked = IIf(.LagerplatzPflicht = "1", True, False)
            uccCopyLieferKopf.ValueChecked = IIf(.LieferscheinKopfCopy = "1", True, False)
            uccCreateLieferscheinMulti.ValueChecked = IIf(.LieferscheinCreateMulti = "1", True, False)

            uccLieferFertig.ValueChecked = IIf(.LieferscheinFertig = "1", True, False)
            uccLieferSync.ValueChecked = IIf(.LieferscheinSync = "1", True, False)
            uccMengeCalc.ValueChecked = If(.LieferscheinCalcMenge = "1", True, False)

            ' OrElse short-circuits so CBool never sees an empty string, which would throw; for
            ' example "False" locks the range editors and disables reset, while "True" unlocks
            ' them and enables it.
            If My.Settings.Nummernkreis = "" OrElse Not CBool(My.Settings.Nummernkreis) Then
                uctNummerVon.ValueLock = True
                uctNummerBis.ValueLock = True
                bbiNummerReset.Enabled = False
            Else
                uctNummerVon.ValueLock = False
                uctNummerBis.ValueLock = False
                bbiNummerReset.Enabled = True
            End If
        End With

        Fill_ReportTemplateList(cbeRepPrint, My.Settings.RepTemplatePrint)
        uctLieferplatzCaption.Value = My.Settings.CaptionLieferplatz

        ' Runs the change handler once so controls that depend on the numbering checkbox match the
        ' value just loaded.
        uccLieferschein_ValueChanged()
    End Sub
#End Region

#Region "Karten"
    ''' <summary>
    ''' Fills the map tab from My.Settings: map-name and label-field grids for the two map modes,
    ''' the map provider, GPS port and rate, zoom-level cache choices, and the tooltip, label and
    ''' export field grids.
    ''' </summary>
    Private Sub RefreshKarten()

        Dim asItem() As String
        ' Both checkbox editors use ImageList2, with image 0 for checked and image 1 for
        ' unchecked.
        Dim riCheckedBox10 As New RepositoryItemCheckEdit

        riCheckedBox10.CheckStyle = CheckStyles.Style16
        riCheckedBox10.Images = ImageList2
        riCheckedBox10.ImageIndexChecked = 0
        riCheckedBox10.ImageIndexUnchecked = 1

        Dim riCheckedBox As New RepositoryItemCheckEdit

        riCheckedBox.CheckStyle = CheckStyles.Style16
        riCheckedBox.Images = ImageList2
        riCheckedBox.ImageIndexChecked = 0
        riCheckedBox.ImageIndexUnchecked = 1

        Dim dtField As New DataTable
        dtField.Columns.Add("bolCheck", GetType(Boolean))
        dtField.Columns.Add("strProperties", GetType(String))

        With My.Settings
            'Swiss Map für Kartenbeschriftung
            If Map = "Top50" OrElse Map = "SwissMap" Then
                ' Each required map name is appended with a trailing ";" only when InStr finds it
                ' nowhere in the list, so repeated loads do not add duplicates; any entry that
                ' merely contains the name also counts as present.
                If InStr(.Karten, "ÖK50-Ost") = 0 Then .Karten = .Karten & "ÖK50-Ost" & ";"
                If InStr(.Karten, "ÖK50-West") = 0 Then .Karten = .Karten & "ÖK50-West" & ";"

                If InStr(.Karten, "Top. Karte 1:50000 Th") = 0 Then .Karten = .Karten & "Top. Karte 1:50000 Th" & ";"
                If InStr(.Karten, "Top. Karte 1:50000 Bw") = 0 Then .Karten = .Karten & "Top. Karte 1:50000 Bw" & ";"


                asItem = Split(.Karten, ";")
                Dim dtMapName As New DataTable
                dtMapName.Columns.Add("riDelete")
                dtMapName.Columns.Add("CHECK", GetType(Boolean))
                dtMapName.Columns.Add("NAME", GetType(String))

                ' Empty entries, such as the one after the trailing ";", are skipped, and only the
                ' entry at index 0 is checked; for "A;B;" the rows are A (checked) and B, and if
                ' entry 0 is empty no row is checked.
                For i = 0 To asItem.Length - 1
                    If Not asItem(i) = "" Then dtMapName.Rows.Add("", IIf(i = 0, True, False), asItem(i))
                Next i
                gcMapName.DataSource = dtMapName
                ' Column 1 is CHECK because column 0 is the riDelete placeholder.
                gvMapName.Columns(1).ColumnEdit = riCheckedBox

                'Karten - PDF
                asItem = Split(.Karten2, ";")
                dtField.Clear()

                ' Nine rows in fixed order pair SwissMapField0 to SwissMapField8 with their
                ' labels; the same table backs both detail grids, so an edit in one shows in the
                ' other.
                dtField.Rows.Add(My.Settings.SwissMapField0, "PID")
                dtField.Rows.Add(My.Settings.SwissMapField1, "Los")
                dtField.Rows.Add(My.Settings.SwissMapField2, "PNr")
                dtField.Rows.Add(My.Settings.SwissMapField3, "Liste")
                dtField.Rows.Add(My.Settings.SwissMapField4, "Rest")
                dtField.Rows.Add(My.Settings.SwissMapField5, "HA")
                dtField.Rows.Add(My.Settings.SwissMapField6, "HS")
                dtField.Rows.Add(My.Settings.SwissMapField7, "Länge")
                dtField.Rows.Add(My.Settings.SwissMapField8, "Anliefernummer")
                gcDetail.DataSource = dtField
                gvDetail.Columns(0).ColumnEdit = riCheckedBox10
                gcDetailTop50.DataSource = dtField
                gvDetailTop50.Columns(0).ColumnEdit = riCheckedBox10
            End If

            ' Column sizing is skipped when the grid has fewer than two columns, for example when
            ' the map branch above bound no data.
            If gvDetail.Columns.Count > 1 Then
                gvDetail.Columns(0).Width = 75
                gvDetail.Columns(1).Width = 450
                gvDetail.Columns(1).OptionsColumn.AllowEdit = False
            End If

            If gvDetailTop50.Columns.Count > 1 Then
                gvDetailTop50.Columns(0).Width = 75
                gvDetailTop50.Columns(1).Width = 450
                gvDetailTop50.Columns(1).OptionsColumn.AllowEdit = False
            End If

        End With

        ' An empty provider setting falls back to "GoogleMap", and the GMap field always ends up
        ' equal to the caption.
        If My.Settings.GMap = "" Then
            GMap = "GoogleMap"
            bsiGmap.Caption = "GoogleMap"
        Else
            bsiGmap.Caption = My.Settings.GMap
            GMap = My.Settings.GMap
        End If

        ' Comport und Übertragungsrate
        cbePort.Properties.Items.Clear()
        ' Produces the entries COM0 through COM13.
        For i = 0 To 13           'niemals mehr als 14 sein
            cbePort.Properties.Items.Add("COM" & i.ToString)
        Next i
        If My.Settings.GPSPort <> "" Then cbePort.SelectedItem = My.Settings.GPSPort
        cbeGPSRate.Properties.Items.Clear()
        cbeGPSRate.Properties.Items.Add("4800")
        cbeGPSRate.Properties.Items.Add("9600")
        cbeGPSRate.Properties.Items.Add("19200")
        cbeGPSRate.Properties.Items.Add("38400")
        cbeGPSRate.Properties.Items.Add("57600")
        If My.Settings.GPSBaudRate <> "" Then cbeGPSRate.SelectedItem = My.Settings.GPSBaudRate


        'Einstellungen GPS
        uccGPSTrack.ValueChecked = If(My.Settings.GPSTrack = "1", True, False)
        ucnGPSTrackInterval.Value = My.Settings.GPSTrackInterval
        ucnGPSTrackUploadInterval.Value = My.Settings.GPSTrackUploadInterval
        ' An empty interval shows as 0; otherwise the string is converted implicitly.
        ucnMapRefreshInterval.Value = If(My.Settings.GPSInterval = "", 0, My.Settings.GPSInterval)
        uccGMapLargeIcon.ValueChecked = If(My.Settings.GMapLargeIcon = "1", True, False)
        uccGMapTooltipAlways.ValueChecked = If(My.Settings.GMapToolTip_Show = "1", True, False)
        uccGMapPOIDrag.ValueChecked = If(My.Settings.GmapPoiDrag = "1", True, False)
        ' The stored flag is inverted: "1" means the map refreshes, so the "do not refresh" box is
        ' unchecked.
        uccGMapNotRefresh.ValueChecked = If(My.Settings.GmapRefresh = "1", False, True)

        'Zoom Kacheln
        Dim dt As New DataTable
        dt.Columns.Add("CHECK", GetType(Boolean))
        dt.Columns.Add("NAME", GetType(String))

        Dim strItems As String = My.Settings.GMapCacheZoom
        ' With no stored selection, zoom levels 10, 12 and 14 are preselected.
        strItems = If(strItems = "", "10;12;14", strItems)

        Dim astrItems() As String
        astrItems = strItems.Split(";")

        ' Builds 17 rows for zoom levels 1 to 17; i is zero-based, so it is compared as i + 1.
        ' With "10;12;14", the rows for levels 10, 12 and 14 are checked.
        For i = 0 To 16
            Dim bMatch As Boolean = False
            For j = 0 To astrItems.Count - 1
                If astrItems(j) = (i + 1).ToString Then
                    bMatch = True
                    Exit For
                End If
            Next j
            dt.Rows.Add(bMatch, "Zoomlevel " & (i + 1))

        Next i

        gcZoom.DataSource = dt
        gvZoom.Columns(0).ColumnEdit = riCheckedBox
        If gvZoom.Columns.Count > 1 Then
            gvZoom.Columns(0).Width = 75
            ' The name column takes the grid width left after the check column, minus a 25-pixel
            ' margin.
            gvZoom.Columns(1).Width = gcZoom.Width - gvZoom.Columns(0).Width - 25
            gvZoom.Columns(1).OptionsColumn.AllowEdit = False
        End If

        ' Refreshes the field choices shared by the riField, rilueGmapLabelCol and
        ' rilueLogiballExport lookup editors before the field grids below are bound.
        FillColumnDataSurce()

        'g map tooltip
        Dim dtTooltip As New DataTable
        dtTooltip.Columns.Add("riDelField")
        dtTooltip.Columns.Add("FIELD", GetType(String))
        dtTooltip.Columns.Add("NAME", GetType(String))

        Dim strF As String = My.Settings.GMapToolTip
        ' With no stored tooltip fields, the two coordinate fields are used.
        strF = If(strF = "", "KOORDINATE_X;KOORDINATE_Y", strF)

        Dim strToolTipFields() As String
        strToolTipFields = strF.Split(";")
        ' Every split entry becomes a row here, including empty ones; C_Help.GetColumnName
        ' supplies the display name for each field.
        For i = 0 To strToolTipFields.Count - 1
            dtTooltip.Rows.Add("", strToolTipFields(i), C_Help.GetColumnName(strToolTipFields(i)))
        Next i

        gcTooltip.DataSource = dtTooltip
        If gvTooltip.Columns.Count > 1 Then
            gvTooltip.Columns(0).Width = 75
            gvTooltip.Columns(2).Width = gcTooltip.Width - gvTooltip.Columns(0).Width - 25
        End If
        gvTooltip.OptionsBehavior.Editable = True

        'G map Label
        Dim dtMapLabel As New DataTable
        dtMapLabel.Columns.Add("DEL")
        dtMapLabel.Columns.Add("FIELD", GetType(String))
        dtMapLabel.Columns.Add("NAME", GetType(String))

        Dim strLabelFields() As String
        ' There is no default label list, so an empty setting yields an empty grid, because empty
        ' entries are skipped.
        strF = My.Settings.GMapLabel
        strLabelFields = strF.Split(";")
        For i = 0 To strLabelFields.Count - 1
            If strLabelFields(i) <> "" Then dtMapLabel.Rows.Add("", strLabelFields(i), C_Help.GetColumnName(strLabelFields(i)))
        Next i

        gcMapLabel.DataSource = dtMapLabel
        If gvMapLabel.Columns.Count > 1 Then
            gvMapLabel.Columns(0).Width = 75
            gvMapLabel.Columns(2).Width = gcMapLabel.Width - gvMapLabel.Columns(0).Width - 25
        End If
        gvMapLabel.OptionsBehavior.Editable = True

        'Logiball Export
        Dim dtLogiball As New DataTable
        dtLogiball.Columns.Add("DEL")
        dtLogiball.Columns.Add("FIELD", GetType(String))
        dtLogiball.Columns.Add("NAME", GetType(String))

        strF = My.Settings.LogiballExportFields
        ' An empty export setting falls back to this fixed field list, which is split the same way
        ' as the label list.
        If strF = "" Then _
            strF = "PID;POLTERNUMMER;LISTE;LOS;HA;HS;GKL;STKL;REST_KUBATUR;EINHEIT;ADR_SW;BEMERKUNG;V_SWNAME;ADR_WALD;ADR_U_VONANSPRECHPARTNER;" &
                "ADR_U_VONTELEFON;URGENT;AUFTRAG;ZE_ZERTIFIZIERUNGSART;PPBEMERKUNG"

        strLabelFields = strF.Split(";")
        For i = 0 To strLabelFields.Count - 1
            If strLabelFields(i) <> "" Then dtLogiball.Rows.Add("", strLabelFields(i), C_Help.GetColumnName(strLabelFields(i)))
        Next i

        gcLogibalExp.DataSource = dtLogiball
        If gvLogibalExp.Columns.Count > 1 Then
            gvLogibalExp.Columns(0).Width = 75
            gvLogibalExp.Columns(2).Width = gcLogibalExp.Width - gvLogibalExp.Columns(0).Width - 25
        End If
        gvLogibalExp.OptionsBehavior.Editable = True

    End Sub

    ''' <summary>
    ''' Loads driver login names from a "|"-separated setting; only the first name is marked as
    ''' checked.
    ''' </summary>
    Private Sub FillLoginNameDataSurce()

        Dim dt As New DataTable
        dt.Columns.Add("DEL")
        dt.Columns.Add("CHECK", GetType(Boolean))
        dt.Columns.Add("NAME", GetType(String))

        Dim riCheckedBox As New RepositoryItemCheckEdit

        riCheckedBox.CheckStyle = CheckStyles.Style16
        riCheckedBox.Images = ImageList2
        riCheckedBox.ImageIndexChecked = 0
        riCheckedBox.ImageIndexUnchecked = 1

        Dim strTemp = My.Settings.FahrerLoginName
        If strTemp <> "" Then
            Dim strT() As String
            strT = Split(strTemp, "|")
            For i = 0 To strT.Count - 1
                Dim str As String = ""
                If i = 0 Then str = strT(i)
                ' For "A|B", only i = 0 copies its text into str, so A is checked and B is not; an
                ' empty setting binds an empty table.
                dt.Rows.Add("", If(str = "", False, True), strT(i))
            Next i
        End If

        gvFahrerName.Columns(1).ColumnEdit = riCheckedBox
        ' The name column fills the width left after the delete and check columns, minus 25
        ' pixels.
        gvFahrerName.Columns(2).Width = gcFahrerName.Width - gvFahrerName.Columns(0).Width - gvFahrerName.Columns(1).Width - 25

        gcFahrerName.DataSource = dt

    End Sub
#End Region

#Region "Spaltenüberschrift in die entsprechende Übersetzung"
    ''' <summary>
    ''' Lists every DISPOSITION column whose name does not start with "ID" (case-sensitive) together
    ''' with its display name; if the table is absent, the three lookups get an empty table.
    ''' </summary>
    Private Sub FillColumnDataSurce()
        Dim dtField As New DataTable
        dtField.Columns.Add("FIELD", GetType(String))
        dtField.Columns.Add("NAME", GetType(String))

        If ds.Tables.Contains("DISPOSITION") Then
            For i = 0 To ds.Tables("DISPOSITION").Columns.Count - 1
                If Not (ds.Tables("DISPOSITION").Columns(i).ColumnName).StartsWith("ID") Then
                    dtField.Rows.Add(ds.Tables("DISPOSITION").Columns(i).ColumnName,
                         C_Help.GetColumnName(ds.Tables("DISPOSITION").Columns(i).ColumnName))
                End If
            Next i

        End If
        ' One table instance is shared by all three lookup editors.
        riField.DataSource = dtField
        rilueGmapLabelCol.DataSource = dtField
        rilueLogiballExport.DataSource = dtField

    End Sub

    ''' <summary>
    ''' Builds the report template choices: a blank row for no template, a "DEFAULT_REPORT" marker
    ''' row, then each .repx file in the templates folder with its full path.
    ''' </summary>
    Private Sub FillReportDataSurce()

        ' Vorlagen
        Dim dt As New DataTable
        dt.Columns.Add("NAME", GetType(String))
        dt.Columns.Add("TEMPLATE_PATH", GetType(String))

        'Templatepath 
        Dim dirinfo As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates")

        dt.Rows.Add("", "")
        dt.Rows.Add("Ausdruck", "DEFAULT_REPORT")

        ' If the folder is missing, only the blank and default rows remain.
        If dirinfo.Exists Then
            Dim repInfo() As FileInfo = dirinfo.GetFiles("*.repx")
            For i = 0 To repInfo.Count - 1
                dt.Rows.Add(repInfo(i).Name, repInfo(i).FullName)
            Next i
        End If

        lueRepTemplate.DataSource = dt

    End Sub
#End Region

#Region "Instaliertes Programm  Test "
    ''' <summary>
    ''' Asks C_Settings.IsInstalled for the navigator executable, which fills strPath when found.
    ''' </summary>
    Private Sub CheckInstallProgramm()

        Dim strPath As String = ""
        ' When the executable is found, its path is stored and the manual browse button is hidden;
        ' otherwise the stored path and the text editor are cleared and the button is shown so the
        ' folder can be picked by hand.
        If C_Settings.IsInstalled("LNavigator.exe", strPath) Then
            ' Path auffüllen für Runbutton
            My.Settings.LogiballPfad = strPath
            sbLogiball.Visible = False
        Else
            ' nicht gefunden
            My.Settings.LogiballPfad = ""
            uctLogiball.Value = ""
            sbLogiball.Visible = True
        End If

    End Sub
#End Region

#Region ""
    Private Sub sbPathXOL_Click(sender As Object, e As EventArgs) Handles sbPathXOL.Click
        ' The shared fbd dialog is also used by sbLogiball_Click, so its description is set again
        ' on every use.
        fbd.Description = "Bitte wählen sie das Verzeichnis in dem sie die xol-Datei speichern wollen."

        If fbd.ShowDialog() = DialogResult.OK Then
            uctPathXOL.Value = fbd.SelectedPath.ToString
        End If
    End Sub

    Private Sub sbPathPdf_Click(sender As Object, e As EventArgs) Handles sbPathPdf.Click
        ' A local dialog is used here and disposed after the selection is read.
        Dim fbdPath As New FolderBrowserDialog
        fbdPath.Description = "Bitte wählen sie das Verzeichnis in dem Sie die PDF-Mail Anhang speichern wollen."

        If fbdPath.ShowDialog() = DialogResult.OK Then
            uctPathPDFAttachment.Value = fbdPath.SelectedPath.ToString
        End If
        fbdPath.Dispose()

    End Sub

    Private Sub sbLogiball_Click(sender As Object, e As EventArgs) Handles sbLogiball.Click
        fbd.Description = "Bitte das Verzeichnis 'LB_Navigator' auswählen."

        If fbd.ShowDialog() = DialogResult.OK Then
            uctLogiball.Value = fbd.SelectedPath.ToString
        End If
    End Sub
#End Region

#Region "Map - Path"
    Private Sub sbSwissMap_Click(sender As Object, e As EventArgs) Handles sbSwissMap.Click
        ' The filter only matches that exact file name; FileName is cleared because ofd is shared
        ' with sbTop50_Click and would otherwise preselect the previous choice.
        ofd.Filter = "Swiss Map|Swiss Map.exe"
        ofd.Title = "Bitte die Swiss Map.exe auswählen:"
        ofd.FileName = ""

        If ofd.ShowDialog() = DialogResult.OK Then
            uctSwissMap.Value = ofd.FileName
        End If

    End Sub

    Private Sub sbTop50_Click(sender As Object, e As EventArgs) Handles sbTop50.Click

        ofd.Filter = "Top 50 (*.exe)|*.exe"
        ofd.Title = "Bitte die Top50 .exe auswählen:"
        ofd.FileName = ""

        If ofd.ShowDialog() = DialogResult.OK Then
            uctTop50.Value = ofd.FileName
        End If

    End Sub
#End Region

#Region "Bearbeiten"
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        ' Compares tab page names to put focus on the first editor of the active tab; any other
        ' tab gets no focus change.
        Select Case xtcEinstellungen.SelectedTabPage.Name
            Case xtpService.Name
                uctServicePath.Focus()
            Case xtpPath.Name
                uctPathXOL.Focus()
            Case xtpNummernkreis.Name
                uccLieferschein.Focus()
        End Select

    End Sub
#End Region

End Class
