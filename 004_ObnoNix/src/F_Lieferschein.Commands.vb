' Ribbon command handlers of the delivery-note form: they open the transport-order form for grid
' rows or a chosen delivery note, sync data, download pile documents, open settings, export and
' print the grid, and start external map programs. The handlers share `myDataSet` and the
' `gvLieferschein` grid. After a transport form closes, handlers that reload replace `myDataSet`
' from `Data_DispTrans.xml` in the startup folder. They then call `RefreshGrid`, `RefreshGmap` and
' `EnableButtons` in that order. Every transport form goes through `OpenTransportForm`, which
' pauses the sync timer while that form runs.
Imports IxreTro
Imports System.IO
Imports System.Xml
Imports System.Linq
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports System.ServiceModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports ObnoNix.LBInterface
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid

Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements ILBNavigator

    ''' <summary>
    ''' Collects the `ID` and row index of every visible row whose `AUSWAHL` flag is set. With no
    ''' such row, only the focused row is opened. With no focused row either, the handler exits
    ''' before reloading anything.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim alDispoID As New ArrayList
        Dim row As DataRow

        For i As Integer = 0 To gvLieferschein.DataRowCount - 1
            row = gvLieferschein.GetDataRow(i)
            If CBool(row("AUSWAHL")) = True Then
                alDispoID.Add(New Object() {row("ID"), i})
            End If

        Next
        If alDispoID.Count = 0 Then
            If gvLieferschein.FocusedRowHandle >= 0 Then
                Dim DispoID As String = gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("ID").ToString
                OpenTransportForm("", DispoID)
            Else
                Exit Sub
            End If
        Else
            'Ab 28.12.2020
            'Ob in eine Liste oder direkt ins Lieferformular (Neu)
            If My.Settings.LieferscheinCreateMulti = "1" Then
                Dim strEintraege As String = ""
                For i = 0 To alDispoID.Count - 1
                    ' Prefixing "0" turns an empty ID into "0", so it is skipped, while "12"
                    ' becomes "012" = 12. Selected IDs 12, empty and 7 give "12,7".
                    If CInt("0" & alDispoID(i)(0)) > 0 Then
                        strEintraege = strEintraege & If(strEintraege = "", "", ",") & alDispoID(i)(0)
                    End If
                Next
                OpenTransportForm("", strEintraege)
            Else
                For i = 0 To alDispoID.Count - 1
                    OpenTransportForm("", alDispoID(i)(0))
                Next
            End If
        End If

        ' A fresh DataSet read from the file replaces the in-memory one, so the grid and map below
        ' show the file's content after the form ran.
        myDataSet = New DataSet
        C_DataSet.LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", myDataSet)

        Me.RefreshGrid(0)
        Me.RefreshGmap()
        Me.EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Runs the transport form and returns its `Run` result. If `AutoSync` is above zero, the sync
    ''' timer is stopped so it cannot tick while the form runs. It is then restarted with `AutoSync`
    ''' seconds converted to milliseconds, e.g. 30 gives 30000.
    ''' </summary>
    Private Function OpenTransportForm(ByVal lieferNr As String, ByVal DispositionID As String) As Boolean

        Dim bolSync As Boolean = C_DataSet.AutoSync > 0
        If bolSync Then syncTimer.Stop()
        Dim ok As Boolean
        Dim frmTransp As New F_AuftragTransp
        ok = frmTransp.Run(lieferNr, DispositionID)
        frmTransp.Dispose()
        If bolSync Then
            syncTimer.Interval = C_DataSet.AutoSync * 1000
            syncTimer.Start()
        End If

        OpenTransportForm = ok
    End Function

    ''' <summary>
    ''' Opens the focused row's disposition together with an existing delivery note picked in the
    ''' chooser. Nothing happens without a focused row or when the chooser is cancelled.
    ''' </summary>
    Private Sub bbiAddPolter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPolter.ItemClick
        If gvLieferschein.FocusedRowHandle >= 0 Then
            Dim DispoID As String = gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("ID").ToString

            Dim sLiferNr As String = ""
            Dim LiefNr As String = ""
            If C_Help.ChooseLieferschein(LiefNr, myDataSet, False) Then

                ' An empty result or "-1" means no delivery note was picked.
                If LiefNr = "" Or LiefNr = "-1" Then
                Else
                    Dim strLNr As String()
                    ' The chooser may return several numbers separated by commas; only the first
                    ' is used, so "105,106" opens 105.
                    strLNr = Split(LiefNr, ",")
                    If strLNr.Count > 0 Then sLiferNr = strLNr(0)
                    If sLiferNr <> "" Then
                        OpenTransportForm(sLiferNr, DispoID)
                        myDataSet = New DataSet
                        C_DataSet.LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", myDataSet)
                        Me.RefreshGrid(0)
                        Me.RefreshGmap()
                        Me.EnableButtons(True)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a delivery note and edit it in the transport form.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        C_DataSet.Create_AUFTRAG_TRANSPORT(myDataSet)
        Dim sLiferNr As String = ""
        Dim LiefNr As String = ""
        If C_Help.ChooseLieferschein(LiefNr, myDataSet, False) Then
            If LiefNr = "" Or LiefNr = "-1" Then
            Else
                Dim strLNr As String()
                strLNr = Split(LiefNr, ",")
                If strLNr.Count > 0 Then sLiferNr = strLNr(0)
                If sLiferNr <> "" Then
                    If OpenTransportForm(sLiferNr, "") Then
                        myDataSet = New DataSet
                        C_DataSet.LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", myDataSet)
                        Me.RefreshGrid(0)
                        Me.RefreshGmap()
                        Me.EnableButtons(True)
                    Else
                        ' When the form returns False, the click is raised again, which reopens
                        ' the chooser. This repeats, each time as a nested call, until the form
                        ' returns True or the chooser yields nothing.
                        bbiBearbeiten.PerformClick()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the web-service settings before loading, so the load uses the current values.
    ''' </summary>
    Private Sub bbiSync_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSync.ItemClick
        C_DataSet.WebServiceSettings_Save(myDataSet)
        C_DataSet.LoadData(myDataSet)
        RefreshGrid(0)
        ' The saved grid layout is applied only once, and only after the grid has columns, since a
        ' layout cannot be mapped onto an empty view.
        If bolLoadGrid = False Then
            If gvLieferschein.Columns.Count <> 0 Then
                C_Position.LoadFormDX(Me, {gcLieferschein})
                bolLoadGrid = True
            End If
        End If
        Me.EnableButtons(True)
    End Sub
    '12.12.2020
    Private Sub bbiPolterDocSync_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPolterDocSync.ItemClick
        ' Builds a comma list of the visible rows' `PID` values, leaving out "0"; PIDs 5, 0, 9
        ' give "5,9". With no usable PID the handler stops.
        Dim strWhere As String = ""
        For i As Integer = 0 To gvLieferschein.DataRowCount - 1
            If gvLieferschein.GetDataRow(i)("PID").ToString <> "0" Then
                strWhere = strWhere & IIf(strWhere = "", "", ",") & gvLieferschein.GetDataRow(i)("PID").ToString
            End If
        Next
        If strWhere = "" Then Exit Sub

        Dim bolRet As Boolean = True
        ' If the documents table already exists, the download runs only after the user confirms
        ' it; otherwise it runs at once.
        If myDataSet.Tables.Contains("POLTER_DOKUMENTE") Then
            bolRet = C_MssgBox.ucMssgBox("Wollen Sie den Anhang erneut herunterladen?", C_MssgBox.ucMssgBoxTyp.Sicher, "", "") = MsgBoxResult.Yes
        End If
        If bolRet Then
            C_DataSet.GetPolterDocument(myDataSet, strWhere)
            Me.RefreshGrid(0)
        End If


    End Sub

    ''' <summary>
    ''' After the settings dialog the data is reloaded and the map is recentred, so changed settings
    ''' take effect. GPS tracking is updated only if a tracker exists.
    ''' </summary>
    Private Sub bbiEinstellungen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEinstellungen.ItemClick
        Dim mySettings As New F_Settings()
        mySettings.Run()
        mySettings.Dispose()
        C_DataSet.LoadDs(XML_File, myDataSet)
        EnableButtons(True)
        CenterMapToActuallGPS()
        If cGpsTracking IsNot Nothing Then cGpsTracking.ChangeTrackingGPSSettings(True)
    End Sub

    ''' <summary>
    ''' One handler serves all export buttons; `e.Item` tells `ExportTo` which format was clicked.
    ''' The base file name "Druck" in the startup folder has no extension.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        Dim strFilename As String
        strFilename = Application.StartupPath & "\Druck"
        C_PrintXtra.ExportTo(gcLieferschein, gvLieferschein, e.Item, strFilename)
    End Sub

    '12.12.20202 -> Export ohne Polteranhang
    Private Sub bbiDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruck.ItemClick
        ' Prints a copy of the grid holding only rows whose `PID` is not "0". The copy's columns
        ' are created by name alone, so they carry no data type of their own. `ImportRow` matches
        ' them to the source by name.
        Dim srcDt As DataTable = gcLieferschein.DataSource
        Dim DestDt As New DataTable
        Dim newGc As GridControl
        Dim newGv As GridView

        For i As Integer = 0 To srcDt.Columns.Count - 1
            DestDt.Columns.Add(srcDt.Columns(i).ColumnName)
        Next

        For n As Integer = 0 To srcDt.Rows.Count - 1
            If srcDt.Rows(n)("PID").ToString <> "0" Then DestDt.ImportRow(srcDt.Rows(n))
        Next

        newGc = New GridControl
        newGv = New GridView
        newGc.ViewCollection.Add(newGv)
        newGc.MainView = newGv
        newGc.BindingContext = New BindingContext
        ' The new grid is first bound to the source table, so the columns are generated from its
        ' schema. It is then rebound to the filtered table with the same column names, which keeps
        ' those columns.
        newGc.DataSource = srcDt
        newGv.PopulateColumns()
        newGc.ForceInitialize() 'Damit die GridViewColumnen erzeugt werden
        newGc.DataSource = DestDt
        ' Known fields get printable captions. The `BAHNHOF` caption comes from the settings.
        ' Every other field is hidden and locked in place.
        With newGv
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "PID"
                        .Columns(i).Caption = "PID"
                    Case "POLTERNUMMER"
                        .Columns(i).Caption = "PolterNr"
                    Case "LISTE"
                        .Columns(i).Caption = "Liste"
                    Case "LOS"
                        .Columns(i).Caption = "Los"
                    Case "HA"
                        .Columns(i).Caption = "HA"
                    Case "HS"
                        .Columns(i).Caption = "HS"
                    Case "BEMERKUNG"
                        .Columns(i).Caption = "BemerkungDispo"
                    Case "KOORDINATE_X"
                        .Columns(i).Caption = "X-Koord"
                    Case "KOORDINATE_Y"
                        .Columns(i).Caption = "Y-Koord"
                    Case "AUFTRAG"
                        .Columns(i).Caption = "Auftrag"
                    Case "KUBATUR"
                        .Columns(i).Caption = "PolMenge"
                    Case "REST_KUBATUR"
                        .Columns(i).Caption = "Restmenge"
                    Case "ORT"
                        .Columns(i).Caption = "Ort"
                    Case "LANGE"
                        .Columns(i).Caption = "Länge"
                    Case "STK"
                        .Columns(i).Caption = "Stück"
                    Case "EINHEIT"
                        .Columns(i).Caption = "Einh."
                    Case "GKL"
                        .Columns(i).Caption = "GKL"
                    Case "LAGERPLATZ"
                        .Columns(i).Caption = "Lagerplatz"
                    Case "STKL"
                        .Columns(i).Caption = "STKL"
                    Case "VON"
                        .Columns(i).Caption = "DatVon"
                    Case "U_VON"
                        .Columns(i).Caption = "ÜbernahmeVon"
                    Case "BAHNHOF"
                        .Columns(i).Caption = My.Settings.CaptionLieferplatz
                    Case "ADR_SW"
                        .Columns(i).Caption = "Sägewerk"
                    Case "ADR_WALD"
                        .Columns(i).Caption = "AdresseWB"
                    Case "V_SWNAME"
                        .Columns(i).Caption = "VertragSäge"
                    Case "PPBEMERKUNG"
                        .Columns(i).Caption = "BemerkungPolter"
                    Case "ADR_U_VONANSPRECHPARTNER"
                        .Columns(i).Caption = "ÜbernhameVonAnsprech"
                    Case "ADR_U_VONTELEFON"
                        .Columns(i).Caption = "ÜbernahmeVonTelefon"
                    Case "V_SW_ADRANSPRECHPARTNER"
                        .Columns(i).Caption = "V_SW_Ansprechpartner"
                    Case "V_SW_ADRTELEFON"
                        .Columns(i).Caption = "V_SW_SägewerkTelefon"
                    Case "URGENT"
                        .Columns(i).Caption = "Dringend"
                    Case "DISP_FAHRER"
                        .Columns(i).Caption = "Fahrer"
                    Case "ZE_ZERTIFIZIERUNGSART"
                        .Columns(i).Caption = "Zertifizierungsart"
                    Case "ZERTIFIZIERUNG"
                        .Columns(i).Caption = "Zertifizierung"
                    Case "GESPRITZT"
                        .Columns(i).Caption = "Gespritzt"
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                End Select
            Next
        End With

        ' The temporary grid exists only for the preview and is disposed right after it.
        C_PrintXtra.DruckPreview(newGc, Me.Text, 1)
        newGc.Dispose()

    End Sub

    ''' <summary>
    ''' Writes an overlay file for the focused row's `PID` (empty if no row is focused) and opens
    ''' `DispTrans.ovl` from `XOLPath`.
    ''' </summary>
    Private Sub bbiTop50_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTop50.ItemClick
        Dim strOVL As String = My.Settings.Top50Map
        Dim strOVLdb As String = My.Settings.Top50MDB
        Dim myProcess As New System.Diagnostics.Process
        ' An empty `XOLPath` falls back to the startup folder, so the file path below is never
        ' just "\DispTrans.ovl".
        If My.Settings.XOLPath = "" Then
            My.Settings.XOLPath = Application.StartupPath
        End If
        Dim strPID As String = ""
        If gvLieferschein.FocusedRowHandle >= 0 Then
            strPID = gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle)("PID").ToString
        End If
        C_Maps.ovl_write(strPID, myDataSet)

        myProcess.StartInfo = C_Shell.OpenInfo(My.Settings.XOLPath & "\DispTrans.ovl")
        myProcess.Start()

    End Sub

    ''' <summary>
    ''' Starts the program named in the `SwissMap` setting; if that file does not exist, the user
    ''' gets a message instead.
    ''' </summary>
    Private Sub bbiSwissMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSwissMap.ItemClick
        Dim strFileDistr As String = ""

        strFileDistr = My.Settings.SwissMap
        If File.Exists(strFileDistr) Then
            Dim procStartDisp As New System.Diagnostics.Process
            procStartDisp.StartInfo.FileName = strFileDistr
            procStartDisp.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            procStartDisp.Start()
        Else
            C_MssgBox.ucMssgBox("Swiss Map ist nicht installiert.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If

    End Sub

End Class
