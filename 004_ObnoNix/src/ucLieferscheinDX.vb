' Shows the DISPOSITION table of a DataSet loaded from an XML file in a DevExpress grid, lets the
' user tick rows in the AUSWAHL column, and passes the ticked or focused rows to map and
' navigation tools. RefreshGrid copies the table into a new grid source with a Boolean AUSWAHL
' column in front, so every reload clears all ticks. The ticks drive FindKoordinate, which redraws
' the GMap.NET markers of the embedded map while it is shown. They also drive the navigation
' export, which turns them into points for the navigator link held by interfaceManager. Other
' buttons write a KML file or an overlay file, or start external programs from paths in
' My.Settings.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Threading

Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Menu

Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.IO

Imports ObnoNix.LBInterface

''' <summary>
''' Acts as a BaseModule page and as the callback receiver for the navigator interface.
''' interfaceManager is built with this instance, so navigator events arrive at the ILBNavigator
''' methods below.
''' </summary>
Public Class ucLieferscheinDX
    Inherits BaseModule
    Implements ObnoNix.LBInterface.ILBNavigator
    ''' <summary>
    ''' Set by Connect and NavigateToN from the last interface result. IsLogiballConnect does not
    ''' read it and asks the navigator again instead.
    ''' </summary>
    Private Connected As Boolean
    ''' <summary>
    ''' Created once in New with this control as receiver, and used for every connect, navigate and
    ''' disconnect request.
    ''' </summary>
    Private interfaceManager As LBInterface.InterfaceManagerClient

#Region "Dekl"
    ''' <summary>
    ''' True while the map panel is shown. RemoveMarkers and the focus and checkbox handlers check
    ''' it, so markers are only redrawn for a visible map.
    ''' </summary>
    Dim GMap As Boolean
    Dim bolSync As Boolean
    ''' <summary>
    ''' Full path of the data file, set in the Load handler from the start-up folder.
    ''' </summary>
    Dim XML_File As String
    ''' <summary>
    ''' Holds the DISPOSITION rows and the settings table. The grid shows a copy, so ticks in
    ''' AUSWAHL are kept only in the grid's table.
    ''' </summary>
    Public myDataSet As New DataSet()
    ' Clear Pins Anfang
    Dim MyOverlay As Global.GMap.NET.WindowsForms.GMapOverlay 'Overlay für Marker
    ''' <summary>
    ''' Last marker the cursor entered, set by the OnMarkerEnter handler.
    ''' </summary>
    Dim CurrentMarker As GMapMarker 'aktuelle Pin
#End Region
    '*******************************************************************************
    Sub New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        interfaceManager = New LBInterface.InterfaceManagerClient(Me)
    End Sub
    '*******************************************************************************
    Friend Overrides Sub ShowModule(ByVal item As Object) ' Formular anzeigen Liste laden
        MyBase.ShowModule(item)
        ' Reads the version of the running assembly, which is the one that holds this control.
        bsiVersion.Caption = "Version: " + Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Sub
    '*******************************************************************************
    Private Sub EnableButtons(ByVal value As Boolean) ' Buttons Aktivieren oder nicht.
        ' The value argument is not read. Enablement follows only the focused row, and a negative
        ' handle (no row, or a group row) turns the buttons off.
        If gvLieferschein.FocusedRowHandle >= 0 Then
            bbiDruck.Enabled = True
            bbiGoogleEarth.Enabled = True
            bbiLogiball.Enabled = True
            bbiLogiballImport.Enabled = True
            bbiTop50.Enabled = True
            bbiSwissMap.Enabled = True
            bbiGmap.Enabled = True
        Else
            bbiDruck.Enabled = False
            bbiGoogleEarth.Enabled = False
            bbiLogiball.Enabled = False
            bbiLogiballImport.Enabled = False
            bbiTop50.Enabled = False
            bbiSwissMap.Enabled = False
            bbiGmap.Enabled = False
            ' The map submenu is only switched off here. bbiGmap_ItemClick is what turns it on
            ' again.
            bsiMapMenu.Enabled = False
        End If
        ' Every column except AUSWAHL is made read-only, so the tick box is the only editable
        ' cell.
        For iColumn As Integer = 0 To gvLieferschein.Columns.Count - 1
            If gvLieferschein.Columns(iColumn).Name = gvLieferschein.Columns("AUSWAHL").Name Then
            Else
                gvLieferschein.Columns(iColumn).OptionsColumn.AllowEdit = False
            End If
        Next
    End Sub
    '*******************************************************************************
    Private Sub RefreshGrid(ByVal SelID As Integer) ' Liste aufbauen und lieferungen eintragen.
        ' MyRows starts at 0 and is used as the start row of the PID search below.
        Dim MyRows As Integer
        Dim MyDataTable As New DataTable
        Dim DataTable As New DataTable()
        Dim iColumn As Integer
        Dim iRows As Integer
        Dim i As Integer

#Region "checkEdit"
        MyDataTable.Clear()
        ' Check editor for AUSWAHL that shows the first two ImageList2 images for ticked and
        ' unticked. It is attached at the end only when the table has rows.
        Dim cCheckItem As New RepositoryItemCheckEdit()
        cCheckItem.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        cCheckItem.Images = ImageList2
        cCheckItem.ImageIndexChecked = 0
        cCheckItem.ImageIndexUnchecked = 1
#End Region
        ' Without a DISPOSITION table the grid keeps its former data source, and only captions and
        ' focus are applied again.
        If myDataSet.Tables.Contains("DISPOSITION") Then
            ' AUSWAHL is added first so it becomes the leftmost column. The copied columns get no
            ' type, so they hold strings.
            DataTable.Columns.Add("AUSWAHL", GetType(Boolean))
            MyDataTable = myDataSet.Tables.Item("DISPOSITION")
            For iColumn = 0 To MyDataTable.Columns.Count - 1
                DataTable.Columns.Add(MyDataTable.Columns(iColumn).ColumnName)
            Next
            For iRows = 0 To MyDataTable.Rows.Count - 1
                ' ImportRow copies values by column name and appends in order, so row indexes
                ' match in both tables. Each copy starts unticked.
                DataTable.ImportRow(MyDataTable.Rows(iRows))
                DataTable.Rows(iRows).Item("AUSWAHL") = 0
            Next
            ' A new table is bound on every call, so ticks made before a reload or sync are lost.
            gcLieferschein.DataSource = DataTable
        End If
        With gvLieferschein
            For i = 0 To .Columns.Count - 1
                ' Known field names get a caption, and AUSWAHL shows only the third ImageList2
                ' image in its header. Every other column is hidden and cannot be moved.
                If .Columns.Item(i).FieldName = "AUSWAHL" Then
                    .Columns.Item(i).Caption = Nothing
                    .Columns.Item(i).ToolTip = "Zeige Polter in Karte"
                    .Columns.Item(i).ImageAlignment = StringAlignment.Center
                    .Columns.Item(i).Image = ImageList2.Images(2)
                ElseIf .Columns.Item(i).FieldName = "PID" Then
                    .Columns.Item(i).Caption = "PID"
                ElseIf .Columns.Item(i).FieldName = "POLTERNUMMER" Then
                    .Columns.Item(i).Caption = "PolterNr"
                ElseIf .Columns.Item(i).FieldName = "LISTE" Then
                    .Columns.Item(i).Caption = "Liste"
                ElseIf .Columns.Item(i).FieldName = "LOS" Then
                    .Columns.Item(i).Caption = "Los"
                ElseIf .Columns.Item(i).FieldName = "HA" Then
                    .Columns.Item(i).Caption = "HA"
                ElseIf .Columns.Item(i).FieldName = "HS" Then
                    .Columns.Item(i).Caption = "HS"
                ElseIf .Columns.Item(i).FieldName = "BEMERKUNG" Then
                    .Columns.Item(i).Caption = "BemerkungDispo"
                ElseIf .Columns.Item(i).FieldName = "KOORDINATE_X" Then
                    .Columns.Item(i).Caption = "X-Koord"
                ElseIf .Columns.Item(i).FieldName = "KOORDINATE_Y" Then
                    .Columns.Item(i).Caption = "Y-Koord"
                ElseIf .Columns.Item(i).FieldName = "AUFTRAG" Then
                    .Columns.Item(i).Caption = "Auftrag"
                ElseIf .Columns.Item(i).FieldName = "KUBATUR" Then
                    .Columns.Item(i).Caption = "PolMenge"
                ElseIf .Columns.Item(i).FieldName = "REST_KUBATUR" Then
                    .Columns.Item(i).Caption = "Restmenge"
                ElseIf .Columns.Item(i).FieldName = "ORT" Then
                    .Columns.Item(i).Caption = "Ort"
                ElseIf .Columns.Item(i).FieldName = "LANGE" Then
                    .Columns.Item(i).Caption = "Länge"
                ElseIf .Columns.Item(i).FieldName = "STK" Then
                    .Columns.Item(i).Caption = "Stück"
                ElseIf .Columns.Item(i).FieldName = "EINHEIT" Then
                    .Columns.Item(i).Caption = "Einh."
                ElseIf .Columns.Item(i).FieldName = "GKL" Then
                    .Columns.Item(i).Caption = "GKL"
                ElseIf .Columns.Item(i).FieldName = "LAGERPLATZ" Then
                    .Columns.Item(i).Caption = "Lagerplatz"
                ElseIf .Columns.Item(i).FieldName = "STKL" Then
                    .Columns.Item(i).Caption = "STKL"
                ElseIf .Columns.Item(i).FieldName = "VON" Then
                    .Columns.Item(i).Caption = "DatVon"
                ElseIf .Columns.Item(i).FieldName = "U_VON" Then
                    .Columns.Item(i).Caption = "ÜbernahmeVon"
                ElseIf .Columns.Item(i).FieldName = "BAHNHOF" Then
                    ' The caption for BAHNHOF comes from the settings, not from a fixed text.
                    .Columns.Item(i).Caption = My.Settings.CaptionLieferplatz
                ElseIf .Columns.Item(i).FieldName = "ADR_SW" Then
                    .Columns.Item(i).Caption = "Sägewerk"
                ElseIf .Columns.Item(i).FieldName = "ADR_WALD" Then
                    .Columns.Item(i).Caption = "AdresseWB"
                ElseIf .Columns.Item(i).FieldName = "V_SWNAME" Then
                    .Columns.Item(i).Caption = "VertragSäge"
                ElseIf .Columns.Item(i).FieldName = "PPBEMERKUNG" Then
                    .Columns.Item(i).Caption = "BemerkungPolter"
                ElseIf .Columns.Item(i).FieldName = "ADR_U_VONANSPRECHPARTNER" Then
                    .Columns.Item(i).Caption = "ÜbernhameVonAnsprech"
                ElseIf .Columns.Item(i).FieldName = "ADR_U_VONTELEFON" Then
                    .Columns.Item(i).Caption = "ÜbernahmeVonTelefon"
                ElseIf .Columns.Item(i).FieldName = "V_SW_ADRANSPRECHPARTNER" Then
                    .Columns.Item(i).Caption = "V_SW_Ansprechpartner"
                ElseIf .Columns.Item(i).FieldName = "V_SW_ADRTELEFON" Then
                    .Columns.Item(i).Caption = "V_SW_SägewerkTelefon"
                ElseIf .Columns.Item(i).FieldName = "URGENT" Then
                    .Columns.Item(i).Caption = "Dringend"
                Else
                    .Columns.Item(i).Visible = False
                    .Columns.Item(i).OptionsColumn.AllowMove = False
                End If
            Next
        End With

        ' Grouping is cleared and the grid forced to initialise, so its columns exist before the
        ' PID search and the editor assignment below.
        gvLieferschein.ClearGrouping()
        gcLieferschein.ForceInitialize()
        gvLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID <> 0 Then
            ' Searches the displayed PID text starting at row handle 0. Int32.MinValue is the
            ' handle returned when nothing matches, and then focus stays where it is. For SelID
            ' 42, the first row showing "42" in PID gets focus.
            MyRows = gvLieferschein.LocateByDisplayText(MyRows, gvLieferschein.Columns("PID"), CStr(SelID))
            If MyRows <> Int32.MinValue Then
                gvLieferschein.FocusedRowHandle = MyRows
            End If
        End If
        If DataTable.Rows.Count <> 0 Then
            ' Assigned after binding, because the AUSWAHL column comes from the bound table.
            gvLieferschein.Columns("AUSWAHL").ColumnEdit = cCheckItem
        End If
        ' Called last so the button state matches the row the search focused.
        EnableButtons(True)
    End Sub
    '*******************************************************************************
    Private Sub ucLieferscheinDX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The data file is looked up next to the executable.
        XML_File = Application.StartupPath.ToString & "\Data_DispTrans.xml"
        C_DataSet.LoadDs(XML_File, myDataSet)
        C_DataSet.Create_EINSTELUNGEN(myDataSet)
        ' The grid is built before the saved layout is applied, so a stored layout can override
        ' the captions and hidden columns set in RefreshGrid.
        RefreshGrid(0)

        Dim MyFile As String = System.Windows.Forms.Application.StartupPath.ToString & "\MidetorDisp_Disposition_Layout.xml"
        ' A missing layout file is skipped. An unreadable one is ignored by the empty Catch, which
        ' leaves the layout from RefreshGrid.
        Try
            If System.IO.File.Exists(MyFile) Then
                gvLieferschein.RestoreLayoutFromXml(MyFile)
            End If
        Catch ex As Exception

        End Try

    End Sub
    '*******************************************************************************
    Private Sub bbiDruck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick
        ' Prints what the grid currently shows, titled with this control's Text.
        C_PrintXtra.DruckPreview(gcLieferschein, Me.Text, 1)
    End Sub
    '*******************************************************************************
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

    End Sub
    '*******************************************************************************
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Only reads the focused handle. gmcGMap_OnMarkerClick clicks this button when the clicked
        ' marker's row already has focus.
        Dim Rows As Integer = gvLieferschein.FocusedRowHandle
    End Sub
    '*******************************************************************************
    Private Sub bbiLEinstellungen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLEinstellungen.ItemClick
        ' The settings form is disposed as soon as Run returns.
        Dim form As New F_Settings
        form.Run()
        form.Dispose()
    End Sub
    '*******************************************************************************
    Private Sub gvLieferschein_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvLieferschein.DoubleClick
        ' Only a data row passes. Group rows and the no-focus state give negative handles.
        If gvLieferschein.FocusedRowHandle >= 0 Then
            Dim MyPID As String
            MyPID = gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle).Item("PID").ToString
            ' Requires the parent form to be F_Tiles. The PID goes to the third document through
            ' its Tag, which is set after that document is activated and before its container is
            ' activated.
            Dim WUIV As DevExpress.XtraBars.Docking2010.Views.WindowsUI.WindowsUIView = TryCast(ParentForm, F_Tiles).WindowsUIView
            WUIV.Controller.Activate(WUIV.Documents(2))
            WUIV.Documents(2).Tag = MyPID
            WUIV.Controller.Activate(WUIV.ContentContainers(2))
        End If

    End Sub
    '*******************************************************************************
    Private Sub bbiSync_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSync.ItemClick
        ' The web service settings are saved before the data load. RefreshGrid(0) then rebuilds
        ' the grid from the reloaded dataset, which clears every tick.
        C_DataSet.WebServiceSettings_Save(myDataSet)
        C_DataSet.LoadData(myDataSet)
        RefreshGrid(0)
    End Sub
    '*******************************************************************************
    Private Sub bbiLogiball_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogiball.ItemClick
        Dim MyPfad, MyBat As String

        ' The folder comes from the settings, and the .cmd script is expected inside it.
        MyPfad = My.Settings.LogiballPfad
        MyBat = MyPfad + "\LogiballImport.cmd"
        If Directory.Exists(MyPfad) Then

            ' The grid's current table, ticks included, is passed with the folder to
            ' C_Maps.RunLogibal before any connection check.
            C_Maps.RunLogibal(gcLieferschein.DataSource, MyPfad)
            ' IsLogiballConnect itself sends a connect request. Only the LBI_CONNECTED answer
            ' counts as a running navigator.
            If IsLogiballConnect() = False Then
                Dim myProc As New Process
                ' Runs the script and blocks the UI thread until it ends. It then starts the
                ' navigator and waits a fixed four seconds before Connect, giving the navigator
                ' time to come up.
                myProc = Process.Start(MyBat)
                myProc.WaitForExit()

                interfaceManager.LaunchNavigator()
                System.Threading.Thread.Sleep(4000)
                Connect()
            Else
                Try
                    ' If no window with this title can be activated, a message says so.
                    AppActivate("LOGIBALL Business Navigator")
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Logiball Navigator konnte nicht aktiviert werden.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
                End Try


            End If
        Else
            C_MssgBox.ucMssgBox("Pfad zum Logiball existiert nicht.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If


    End Sub
    '*******************************************************************************
    Private Function CheckWebServiceError(ByVal ds As DataSet) As Boolean ' Wenn es einen Fehler gibt in Disposition dann Resultate in Tabelle ERRORS.
        ' Reports only the first ERRORS row whose ID text is not "0", and then returns True. A
        ' missing table, or only rows with ID "0", returns False.
        Dim sError As Boolean
        Dim DR As DataRow
        sError = False
        If ds.Tables.Contains("ERRORS") Then
            For Each DR In ds.Tables("ERRORS").Rows
                If DR.Item("ID").ToString <> "0" Then
                    C_MssgBox.ucMssgBox("Fehler: Nr.: " & DR.Item("ID").ToString & ": " & DR.Item("LONG").ToString, C_MssgBox.ucMssgBoxTyp.OKOnly, "", "")
                    sError = True
                    Exit For
                End If
            Next
        End If
        CheckWebServiceError = sError
    End Function
    '*******************************************************************************
    Private Sub gvLieferschein_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles gvLieferschein.PopupMenuShowing ' Rechts Maus Button Columns versteckt.
        ' Only the column header menu is changed. The loop runs backwards so that removing an item
        ' does not shift items still to be checked.
        If e.MenuType = GridMenuType.Column Then
            Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
            For i As Integer = menu.Items.Count - 1 To 0 Step -1
                Dim item As DXMenuItem = menu.Items(i)
                If Equals(item.Tag, GridStringId.MenuColumnBestFit) OrElse Equals(item.Tag, GridStringId.MenuColumnBestFitAllColumns) Then
                    menu.Items.Remove(item)
                End If
            Next i
        End If
    End Sub
    '*******************************************************************************
    Private Sub gvLieferschein_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvLieferschein.FocusedRowChanged
        ' Redraws the map only when it is shown and the newly focused row is ticked. Passing that
        ' row's PID makes its marker the large one.
        If e.FocusedRowHandle >= 0 And GMap = True Then
            If CBool(gvLieferschein.GetDataRow(e.FocusedRowHandle).Item("AUSWAHL")) = True Then
                FindKoordinate(False, gvLieferschein.GetDataRow(e.FocusedRowHandle).Item("PID").ToString)
            End If
        End If
    End Sub
    '*******************************************************************************
    Private Sub bbiGoogleEarth_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGoogleEarth.ItemClick

        ' Builds a KML document in memory with three pin styles and one Placemark per DISPOSITION
        ' row that has a non-zero PID and non-zero coordinates. It then opens the file with the
        ' program registered for it.
        Dim MyLatitude As String
        Dim MyLongitude As String
        Dim OutLatitude As String
        Dim OutLongitude As String
        Dim MyMarkerCount As Integer = 0
        Dim MyIconStyles As String = ""
        ' FileMode.Create makes an empty googleEarth.kml in the current working directory. The
        ' stream is closed unused and the text is appended later, so the file holds only this
        ' run's output.
        Dim KmlFilestream As New FileStream("googleEarth.kml", IO.FileMode.Create)
        Dim MyKML As New StringBuilder
        Dim MyBody As String = ""

        MyKML.AppendLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        MyKML.AppendLine("<kml xmlns=""http://earth.google.com/kml/2.1"">")
        MyKML.AppendLine("<Document>")
        MyIconStyles = "<Style id='ylw'>" & vbCr &
                    "<IconStyle>" & vbCr &
                    "<scale>1.1</scale>" & vbCr &
                    "<Icon>" & vbCr &
                    "<href>http://maps.google.com/mapfiles/kml/pushpin/ylw-pushpin.png</href>" & vbCr &
                    "</Icon>" & vbCr &
                    "</IconStyle>" & vbCr &
                    "</Style>" & vbCr &
                    "<Style id='grn'>" & vbCr &
                    "<IconStyle>" & vbCr &
                    "<scale>1.1</scale>" & vbCr &
                    "<Icon>" & vbCr &
                    "<href>http://maps.google.com/mapfiles/kml/pushpin/grn-pushpin.png</href>" & vbCr &
                    "</Icon>" & vbCr &
                    "</IconStyle>" & vbCr &
                    "</Style>" & vbCr &
                    "<Style id='red'>" & vbCr &
                    "<IconStyle>" & vbCr &
                    "<scale>1.1</scale>" & vbCr &
                    "<Icon>" & vbCr &
                    "<href>http://maps.google.com/mapfiles/kml/pushpin/red-pushpin.png</href>" & vbCr &
                    "</Icon>" & vbCr &
                    "</IconStyle>" & vbCr &
                    "</Style>" & vbCr
        MyKML.AppendLine(MyIconStyles)
        MyKML.AppendLine("<name>midetorNetLogistik</name>")
        ' Reads myDataSet directly, not the grid copy, so ticks play no part and every qualifying
        ' row is exported.
        For i As Integer = 0 To myDataSet.Tables("DISPOSITION").Rows.Count - 1
            If myDataSet.Tables("DISPOSITION").Rows(i).Item("PID").ToString <> "0" Then
                MyLatitude = CStr(IIf(IsDBNull(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_X")) = True, 0, myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_X")))
                MyLongitude = CStr(IIf(IsDBNull(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_Y")) = True, 0, myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_Y")))
                ' Format(0, "0.0") gives "0.0" or "0,0" depending on the current culture. Its
                ' second character is that culture's decimal separator, and both values are
                ' rewritten to use it.
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    Case "."
                        MyLatitude = Replace(MyLatitude, ",", ".")
                        MyLongitude = Replace(MyLongitude, ",", ".")
                    Case ","
                        MyLatitude = Replace(MyLatitude, ".", ",")
                        MyLongitude = Replace(MyLongitude, ".", ",")
                End Select
                ' The Out values always use a dot for the KML and the link text. For example,
                ' "47,5" becomes "47.5".
                OutLatitude = Replace(MyLatitude, ",", ".")
                OutLongitude = Replace(MyLongitude, ",", ".")
                If IsDBNull(myDataSet.Tables("DISPOSITION").Rows(i).Item("PID")) = False Then
                    If myDataSet.Tables("DISPOSITION").Rows(i).Item("PID") <> 0 And OutLatitude <> 0 And OutLongitude <> 0 Then
                        ' Same split as in FindKoordinate: a pair is converted with
                        ' C_Maps.CH1903_WGS84 only when neither value contains a comma or a dot.
                        ' Any other pair is read as decimal numbers.
                        If ((InStr(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_X").ToString, ",") = 0 And InStr(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_Y").ToString, ",") = 0) And (InStr(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_X").ToString, ".") = 0 And InStr(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_Y").ToString, ".") = 0)) And myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_X").ToString <> "" And myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_Y").ToString <> "" Then
                            ' For an integer pair the Out strings are rebuilt from MyLAT and myLON
                            ' after the C_Maps.CH1903_WGS84 call, with commas turned into dots
                            ' again.
                            Dim MyNORD As Integer = CInt(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_X"))
                            Dim MyOST As Integer = CInt(myDataSet.Tables("DISPOSITION").Rows(i).Item("KOORDINATE_Y"))
                            Dim MyLAT As Double = CDbl(OutLatitude)
                            Dim myLON As Double = CDbl(OutLongitude)
                            C_Maps.CH1903_WGS84(MyNORD, MyOST, MyLAT, myLON)
                            OutLongitude = CStr(myLON)
                            OutLatitude = CStr(MyLAT)
                            OutLatitude = Replace(OutLatitude, ",", ".")
                            OutLongitude = Replace(OutLongitude, ",", ".")
                        End If
                        With myDataSet.Tables("DISPOSITION").Rows(i)
                            MyBody = "<Placemark>"
                            ' Pin colour: REST_KUBATUR equal to KUBATUR as text gives red,
                            ' otherwise "0.00" gives green, otherwise yellow. For KUBATUR "12.50",
                            ' a rest of "12.50" is red, "0.00" is green and "4.00" is yellow. A
                            ' row with both at "0.00" is red, because the first test wins.
                            MyBody += IIf(.Item("REST_KUBATUR").ToString = .Item("KUBATUR").ToString, "<styleUrl>#red</styleUrl>", IIf(.Item("REST_KUBATUR").ToString = "0.00", "<styleUrl>#grn</styleUrl>", "<styleUrl>#ylw</styleUrl>"))
                            ' Empty fields are left out of the description. The Abfuhr line uses
                            ' the same three-way test as the pin colour.
                            MyBody += "<description>" & vbCr &
                                       "<![CDATA[" & vbCr &
                                       "<font color='#ff8c00'>" &
                                       IIf(.Item("PID").ToString <> "", "<b>PID:</b> " & .Item("PID").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("POLTERNUMMER").ToString <> "", "<b>Polter-Nr.:</b> " & .Item("POLTERNUMMER").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("LOS").ToString <> "", "<b>Los:</b> " & .Item("LOS").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("AUFTRAG").ToString <> "", "<b>Auftrag:</b> " & .Item("AUFTRAG").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("U_VON").ToString <> "", "<b>Übernahme von:</b> " & .Item("U_VON").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("ADR_WALD").ToString <> "", "<b>Waldbesitzer:</b> " & .Item("ADR_WALD").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("WALDORT").ToString <> "", "<b>Waldort:</b> " & .Item("WALDORT").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("V_SWNAME").ToString <> "", "<b>Vertrag:</b> " & .Item("V_SWNAME").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("KUBATUR").ToString <> "", "<b>Kubatur:</b> " & .Item("KUBATUR").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("REST_KUBATUR").ToString <> "", "<b>Restmenge:</b> " & .Item("REST_KUBATUR").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("STK").ToString <> "", "<b>Stück:</b> " & .Item("STK").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("HA").ToString <> "", "<b>HA:</b> " & .Item("HA").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("HS").ToString <> "", "<b>HS:</b> " & .Item("HS").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("GKL").ToString <> "", "<b>GKL:</b> " & .Item("GKL").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("STKL").ToString <> "", "<b>STKL:</b> " & .Item("STKL").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("LANGE").ToString <> "", "<b>Länge:</b> " & .Item("LANGE").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("ADR_SW").ToString <> "", "<b>Sägewerk:</b> " & .Item("ADR_SW").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("BAHNHOF").ToString <> "", "<b>Bahnhof:</b> " & .Item("BAHNHOF").ToString & "<br>", "") & vbCr &
                                       IIf(.Item("VON").ToString <> "", "<b>Datum:</b> " & .Item("VON").ToString & "<br>", "") & vbCr &
                                       "<b>Abfuhr:</b> " & IIf(.Item("REST_KUBATUR").ToString = .Item("KUBATUR").ToString, "Abfuhr noch nicht begonnen.", IIf(.Item("REST_KUBATUR").ToString = "0.00", "Abfuhr fertig", "Abfuhr gestartet")) & "<br>" & vbCr &
                                       "<b>Lieferant:</b><br><br> " & vbCr &
                                       "</font>" & vbCr &
                                       "<b>Koordinaten:</b><br>" & vbCr &
                                       "<a href='http://maps.google.de/maps?q=" & OutLongitude & ", " & OutLatitude & "'>" & OutLongitude & " , " & OutLatitude & "</a><br><br>" & vbCr &
                                       IIf(.Item("BEMERKUNG").ToString <> "", "<b>Bemerkung:</b> " & .Item("BEMERKUNG").ToString & "<br><br>", "") & vbCr &
                                       "powered by <br>" & vbCr &
                                       "<a href='http://www.vendor.example'><img src='http://www.vendor.example/logo.gif' width='162' height='38'></a>" & vbCr &
                                       "]]>" & vbCr &
                                       "</description>"
                        End With
                        MyBody += "<name>" & "PID: " & myDataSet.Tables("DISPOSITION").Rows(i).Item("PID").ToString & "</name>"
                        ' The X-based value is written first and the Y-based value second, joined
                        ' by a comma.
                        MyBody += "<Point><coordinates>" & OutLatitude & "," & OutLongitude & "</coordinates></Point>"
                        MyBody += "</Placemark>"
                        MyKML.AppendLine(MyBody)
                        MyMarkerCount += 1
                        MyBody = ""
                        ' Reset after each placemark. Both values are computed again for the next
                        ' row anyway.
                        OutLatitude = "0"
                        OutLongitude = "0"
                    End If
                End If
            End If
        Next
        MyKML.AppendLine("</Document>")
        MyKML.AppendLine("</kml>")
        KmlFilestream.Close()
        KmlFilestream.Dispose()
        ' Append mode writes into the file that was emptied above.
        My.Computer.FileSystem.WriteAllText("googleEarth.kml", MyKML.ToString, True)
        ' Opens the file only when at least one placemark was written. With none, the Else message
        ' is shown.
        If System.IO.File.Exists("googleEarth.kml") And MyMarkerCount > 0 Then
            Dim MyProcess As New Process
            MyProcess.StartInfo = C_Shell.OpenInfo("googleEarth.kml")
            With MyProcess.StartInfo
                .WindowStyle = ProcessWindowStyle.Normal
            End With
            MyProcess.Start()
        Else
            C_MssgBox.ucMssgBox("Google Earth ist nicht installier.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If
    End Sub
    '*******************************************************************************
    Private Sub bbiTop50_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTop50.ItemClick
        ' Sets XOLPath to the start-up folder when it is empty. DispTrans.ovl is then opened from
        ' that folder after C_Maps.ovl_write has run.
        Dim Top50Map As String = My.Settings.Top50Map
        Dim Top50MDB As String = My.Settings.Top50MDB
        Dim Top50 As New Process
        If My.Settings.XOLPath = "" Then
            My.Settings.XOLPath = Application.StartupPath
        End If
        ' Without a focused data row, the PID passed to C_Maps.ovl_write stays empty.
        Dim PID As String = ""
        If gvLieferschein.FocusedRowHandle >= 0 Then
            PID = gvLieferschein.GetDataRow(gvLieferschein.FocusedRowHandle).Item("PID").ToString
        End If
        C_Maps.ovl_write(PID, myDataSet)
        Top50.StartInfo = C_Shell.OpenInfo(My.Settings.XOLPath + "\DispTrans.ovl")
        Top50.Start()
    End Sub
    '*******************************************************************************
    Private Sub bbiLogibalInsert_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogiballImport.ItemClick

        ' 1. pLast() As POINT; 2. projection As LBI_PROJECTION; 3. emergency As Boolean;4. startGuidance As Boolean;5.attributes() As Long) As LBI_RESULT
        Dim MyTable As DataTable = gcLieferschein.DataSource
        ' Receive each ticked row's values, converted or parsed as in FindKoordinate.
        Dim Ost, Nord As Double
        Dim iRows, SelIndex, PoiIndex As Integer
        SelIndex = 0
        ' The first pass counts ticks to size poiList. Zero ticks gives an empty array.
        For iRows = 0 To MyTable.Rows.Count - 1
            If CBool(MyTable.Rows(iRows).Item("AUSWAHL")) = True Then
                SelIndex += 1
            End If
        Next
        ' The array is sized by the number of ticked rows and cut below to the rows with
        ' coordinates.
        Dim poiList(SelIndex - 1) As System.Drawing.Point
        PoiIndex = 0
        For iRows = 0 To MyTable.Rows.Count - 1
            If CBool(MyTable.Rows(iRows).Item("AUSWAHL")) = True Then
                ' Rows with an empty or "0" coordinate are skipped, so PoiIndex can end below
                ' SelIndex.
                If MyTable.Rows(iRows).Item("KOORDINATE_X").ToString <> "" And MyTable.Rows(iRows).Item("KOORDINATE_X").ToString <> "0" And (MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString <> "" And (MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString <> "0")) Then
                    If ((InStr(MyTable.Rows(iRows).Item("KOORDINATE_X").ToString, ",") = 0 And InStr(MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString, ",") = 0) And (InStr(MyTable.Rows(iRows).Item("KOORDINATE_X").ToString, ".") = 0 And InStr(MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString, ".") = 0)) Then
                        C_Maps.CH1903_WGS84(CInt(MyTable.Rows(iRows).Item("KOORDINATE_X")), CInt(MyTable.Rows(iRows).Item("KOORDINATE_Y")), Nord, Ost)
                    Else
                        ' Dots are turned into commas before CDbl, which reads the text with the
                        ' current culture.
                        Nord = CDbl(Replace(MyTable.Rows(iRows).Item("KOORDINATE_X").ToString, ".", ","))
                        Ost = CDbl(Replace(MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString, ".", ","))
                    End If
                    ' Nav_Coordinate turns each number into a fixed-width digit string. That
                    ' string becomes the Point's X (from Nord) and Y (from Ost).
                    Dim myPoint As New System.Drawing.Point(Nav_Coordinate(CStr(Nord)), Nav_Coordinate(CStr(Ost)))
                    poiList(PoiIndex) = myPoint
                    PoiIndex += 1
                End If
            End If
        Next
        ' Trims the array to the filled entries. With ticks but no usable coordinates it becomes
        ' empty and is still sent.
        ReDim Preserve poiList(PoiIndex - 1)
        ' Checked after the conversion loop, so the message depends only on ticks, not on
        ' coordinates.
        If SelIndex = 0 Then
            C_MssgBox.ucMssgBox("Keine Polter ist auswahl.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
        Else
            Dim projection As LBI_PROJECTION = LBI_PROJECTION.LBI_WGS84
            ' Passed unchanged to SendNavigateToN, together with the WGS84 projection, no
            ' emergency flag and no guidance start.
            Dim attributes As Int32() = {0, 1, 0}
            If IsLogiballConnect() = True Then
                Try
                    ' A failed window activation is ignored, and the points are sent anyway.
                    AppActivate("LOGIBALL Business Navigator")
                Catch ex As Exception

                End Try
                NavigateToN(poiList, projection, False, False, attributes)
            Else
                ' When the navigator is not connected, the bbiLogiball handler runs instead. It
                ' starts and connects the navigator but does not send poiList.
                bbiLogiball.PerformClick()
            End If
        End If

    End Sub
    '*******************************************************************************
    Private Function Nav_Coordinate(ByVal Coord As String) As String
        ' Drops the decimal point, then pads with zeros or cuts to a fixed length. The length is 7
        ' digits when the point is the second character, otherwise 8. "7,45" becomes "7450000",
        ' "47.123456789" becomes "47123456" and "47" becomes "47000000". Empty input returns "0".
        Dim Out As String = "0"
        Coord = Replace(Coord, ",", ".")
        If Coord <> "" Then
            If InStr(Coord, ".") = "2" Then
                Coord = Replace(Coord, ".", "")
                If Len(Coord) < 7 Then
                    Do Until Len(Coord) = 7
                        Coord += "0"
                    Loop
                Else
                    Coord = Coord.Substring(0, 7)
                End If
            Else
                Coord = Replace(Coord, ".", "")
                If Len(Coord) < 8 Then
                    Do Until Len(Coord) = 8
                        Coord += "0"
                    Loop
                Else
                    Coord = Coord.Substring(0, 8)
                End If
            End If

            Out = Coord
        End If
        Nav_Coordinate = Out
    End Function

#Region "Logiball Interface"
    ''' <summary>
    ''' Navigator callbacks that ILBNavigator requires. They are all empty, so navigator events have
    ''' no effect on this control.
    ''' </summary>
    Public Sub AddressReceived(ByVal str As String) Implements LBInterface.ILBNavigator.AddressReceived

    End Sub

    Public Sub CalculatingRouteReceived() Implements LBInterface.ILBNavigator.CalculatingRouteReceived

    End Sub

    Public Sub ConnectReceived() Implements LBInterface.ILBNavigator.ConnectReceived

    End Sub

    Public Sub DestinationReachedReceived() Implements LBInterface.ILBNavigator.DestinationReachedReceived

    End Sub

    Public Sub DisconnectReceived() Implements LBInterface.ILBNavigator.DisconnectReceived

    End Sub

    Public Sub GpsDataReceived(ByVal gpsData As LBInterface.LBI_GpsData) Implements LBInterface.ILBNavigator.GpsDataReceived

    End Sub

    Public Sub MinimizedReceived() Implements LBInterface.ILBNavigator.MinimizedReceived

    End Sub

    Public Sub NavigationEndedReceived() Implements LBInterface.ILBNavigator.NavigationEndedReceived

    End Sub

    Public Sub NavigationPausedReceived() Implements LBInterface.ILBNavigator.NavigationPausedReceived

    End Sub

    Public Sub NavigationResumedReceived() Implements LBInterface.ILBNavigator.NavigationResumedReceived

    End Sub

    Public Sub NavigationStartedReceived() Implements LBInterface.ILBNavigator.NavigationStartedReceived

    End Sub

    Public Sub NavigationStateReceived(ByVal navigationState As LBInterface.LBI_NavigationState) Implements LBInterface.ILBNavigator.NavigationStateReceived

    End Sub

    Public Sub RequestWindowStateReceived(ByVal state As Integer) Implements LBInterface.ILBNavigator.RequestWindowStateReceived

    End Sub

    Public Sub RestoredReceived() Implements LBInterface.ILBNavigator.RestoredReceived

    End Sub

    Public Sub RouteCalculatedReceived() Implements LBInterface.ILBNavigator.RouteCalculatedReceived

    End Sub

    Public Sub VersionReceived(ByVal str As String) Implements LBInterface.ILBNavigator.VersionReceived

    End Sub

    Public Sub ViaReachedReceived() Implements LBInterface.ILBNavigator.ViaReachedReceived

    End Sub

    Private Sub Connect()
        ' Any result other than LBI_OK marks the link as down and shows the result name.
        Dim result As LBI_RESULT = interfaceManager.SendConnect()

        If result = LBI_RESULT.LBI_OK Then
            Connected = True
        Else
            Connected = False
            ShowErrorMessageBox(result)
        End If
    End Sub

    Private Function IsLogiballConnect() As Boolean
        ' Sends a connect request as a side effect. Only LBI_CONNECTED returns True; LBI_OK and
        ' every error return False.
        Dim result As LBI_RESULT = interfaceManager.SendConnect()

        If result = LBI_RESULT.LBI_CONNECTED Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub Disconnect(ByVal msg As Boolean)
        If Connected Then
            MessageBox.Show("Not connected", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            interfaceManager.PostDisconnect()
        End If
    End Sub

    Public Sub NavigateToN(ByVal stations() As Point, ByVal projection As LBI_PROJECTION, ByVal emergency As Boolean, ByVal startGuidance As Boolean, ByVal attributes() As Int32)
        ' On failure Connected is cleared. On success it is left as it was.
        Dim result As LBI_RESULT = interfaceManager.SendNavigateToN(stations, projection, emergency, startGuidance, attributes)

        If result <> LBI_RESULT.LBI_OK Then
            Connected = False
            ShowErrorMessageBox(result)
        End If
    End Sub

    Public Sub ShowErrorMessageBox(ByVal result As LBI_RESULT)
        Dim errorText As String = "Error"

        Try
            ' Enum ToString gives the member name, or the number for an undefined value. "Error"
            ' is kept only if ToString throws.
            errorText = result.ToString()
        Catch
        End Try

        MessageBox.Show(errorText, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub
#End Region

    Private Sub bbiSwissMap_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSwissMap.ItemClick
        Dim MyPath As String = ""

        ' The setting must name an existing program file, which is started directly.
        MyPath = My.Settings.SwissMap
        If File.Exists(MyPath) Then
            Dim MyProcess As New Process
            With MyProcess.StartInfo
                .FileName = MyPath
                .WindowStyle = ProcessWindowStyle.Normal
            End With
            MyProcess.Start()
        Else
            C_MssgBox.ucMssgBox("Swiss Map ist nicht installiert.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If
    End Sub

#Region "Gmap.Net"
    '*******************************************************************************
    Private Sub bbiGmap_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGmap.ItemClick
        ' Toggles the map. The panel takes half the grid width minus 4 and the grid height minus
        ' 22. It is placed at x equal to that width and y 4 below the grid's top. For a 1000 x 600
        ' grid at y 40, it becomes 496 x 578 at (496, 44).
        If Not GMap Then
            Dim MySize As Size
            Dim MyBoxSize As New Size
            MyBoxSize = gcLieferschein.Size
            Dim MyFlaeche As Size

            MySize.Width = CInt(MyBoxSize.Width / 2 - 4)
            MySize.Height = gcLieferschein.Location.Y + 4

            MyFlaeche.Width = CInt(MyBoxSize.Width / 2 - 4)
            MyFlaeche.Height = MyBoxSize.Height - 22

            ' GMap is set before GMapRun, so RemoveMarkers inside FindKoordinate acts on the new
            ' overlay.
            GMap = True  'Aktivieren der Karte
            bsiMapMenu.Enabled = GMap

            pccGmap.Size = MyFlaeche
            pccGmap.Location = MySize

            GMapRun()
            pccGmap.Show()
        Else
            GMap = False  'Deaktivieren der Karte
            bsiMapMenu.Enabled = GMap
            pccGmap.Hide()
            ' Hiding drops every overlay, and the next show builds a new one in GMapRun.
            gmcGMap.Overlays.Clear()
        End If
    End Sub
    '*******************************************************************************
    Private Sub GMapRun() 'Karte anmelden anzeigen
        '************************************************************************
        'Erstellung neue Ebene für Marker**************************************
        MyOverlay = New Global.GMap.NET.WindowsForms.GMapOverlay 'Erstellung neues Overly
        ' The Id must stay "MyOverlay", because FindKoordinate fits the view with
        ' ZoomAndCenterMarkers on that name.
        MyOverlay.Id = "MyOverlay" '                Bennennung neues Overly
        gmcGMap.Overlays.Add(MyOverlay) '           Akzeptieren neues Overly
        '************************************************************************

        'Kartentyp auswählen*****************************************************
        Select Case My.Settings.GMap
            Case "OpenStreetMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.OpenStreetMapProvider.Instance
            Case "OpenCycleMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.OpenCycleMapProvider.Instance
            Case "BingMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.BingMapProvider.Instance
            Case "BingSatelliteMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.BingSatelliteMapProvider.Instance
            Case "BingHybridMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.BingHybridMapProvider.Instance
            Case "GoogleMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.GoogleMapProvider.Instance
            Case "GoogleSatelliteMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.GoogleSatelliteMapProvider.Instance
            Case "GoogleHybridMap"
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.GoogleHybridMapProvider.Instance
            Case Else
                ' An unknown setting value falls back to the Google road map provider.
                gmcGMap.MapProvider = Global.GMap.NET.MapProviders.GoogleMapProvider.Instance
        End Select

        'Genereller Einstellung Map**********************************************
        gmcGMap.Manager.Mode = Global.GMap.NET.AccessMode.ServerAndCache
        ' Tiles come from server and cache. Zoom is limited to 1 to 17 and starts at 7, and
        ' FindKoordinate may change it afterwards.
        gmcGMap.MinZoom = 1
        gmcGMap.MaxZoom = 17
        gmcGMap.Zoom = 7  ' zoomlevel
        gmcGMap.CanDragMap = True 'Kann Ausschnitt verstellt werden
        '************************************************************************

        FindKoordinate(False, "")

    End Sub
    '*******************************************************************************
    Private Sub FindKoordinate(ByVal bolZoom As Boolean, PolterID As String) 'Bestimmung des Zielpunktes nach Koordinaten
        ' Clears the overlay, then counts ticks. Exactly one tick forces zoom on that row,
        ' whatever bolZoom was.
        RemoveMarkers(MyOverlay)
        Dim MyTable As DataTable = gcLieferschein.DataSource
        Dim Adresse As String
        Dim SelPolter As String = ""
        Dim MyArray() As String = {"", "", "", "", ""}
        Dim Ost, Nord As Double
        Dim iRows, SelIndex As Integer

        SelIndex = 0
        For iRows = 0 To MyTable.Rows.Count - 1
            If CBool(MyTable.Rows(iRows).Item("AUSWAHL")) = True Then
                SelIndex += 1
            End If
        Next
        If SelIndex = 1 Then
            bolZoom = True
        End If

        ' The second pass gives a marker to each ticked row whose coordinates are both non-empty
        ' and not "0". Unticked rows draw nothing.
        For iRows = 0 To MyTable.Rows.Count - 1
            SelPolter = ""
            If CBool(MyTable.Rows(iRows).Item("AUSWAHL")) = True Then
                If MyTable.Rows(iRows).Item("KOORDINATE_X").ToString <> "" And MyTable.Rows(iRows).Item("KOORDINATE_X").ToString <> "0" And (MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString <> "" And (MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString <> "0")) Then

                    ' Only a pair where neither value contains a comma or a dot is cast to
                    ' Integer and passed through C_Maps.CH1903_WGS84. Any other pair is read as
                    ' decimal numbers. For example, "612345"/"267890" goes through the
                    ' conversion, and "47.1"/"8.2" does not.
                    If ((InStr(MyTable.Rows(iRows).Item("KOORDINATE_X").ToString, ",") = 0 And InStr(MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString, ",") = 0) And (InStr(MyTable.Rows(iRows).Item("KOORDINATE_X").ToString, ".") = 0 And InStr(MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString, ".") = 0)) Then
                        C_Maps.CH1903_WGS84(CInt(MyTable.Rows(iRows).Item("KOORDINATE_X")), CInt(MyTable.Rows(iRows).Item("KOORDINATE_Y")), Nord, Ost)
                        ' The converted values are turned into text and read back with CDbl, after
                        ' dots are turned into commas.
                        Nord = CDbl(Replace(CStr(Nord), ".", ","))
                        Ost = CDbl(Replace(CStr(Ost), ".", ","))
                    Else
                        Nord = CDbl(Replace(MyTable.Rows(iRows).Item("KOORDINATE_X").ToString, ".", ","))
                        Ost = CDbl(Replace(MyTable.Rows(iRows).Item("KOORDINATE_Y").ToString, ".", ","))
                    End If
                    Adresse = "PID: " & MyTable.Rows(iRows).Item("PID").ToString & vbNewLine &
                            "PolterNR.: " & MyTable.Rows(iRows).Item("POLTERNUMMER").ToString & vbNewLine &
                            "Liste: " & MyTable.Rows(iRows).Item("LISTE").ToString & vbNewLine &
                            "Los: " & MyTable.Rows(iRows).Item("LOS").ToString & vbNewLine &
                            "HA: " & MyTable.Rows(iRows).Item("HA").ToString & vbNewLine &
                            "HS: " & MyTable.Rows(iRows).Item("HS").ToString & vbNewLine &
                            "Restmenge: " & MyTable.Rows(iRows).Item("REST_KUBATUR").ToString & vbNewLine &
                            "PolMenge: " & MyTable.Rows(iRows).Item("KUBATUR").ToString & vbNewLine &
                            "Länge: " & MyTable.Rows(iRows).Item("LANGE").ToString & vbNewLine &
                            "Stück: " & MyTable.Rows(iRows).Item("STK").ToString & vbNewLine &
                            "X-Koord: " & Nord & vbNewLine &
                            "Y-Koord: " & Ost
                    ' The zoom target is the row whose PID matches the first selected grid row, or
                    ' the only ticked row. Its data go into MyArray as PID, tooltip, Y-based
                    ' value, X-based value and colour, and its marker is drawn after the loop.
                    If bolZoom = True AndAlso (gvLieferschein.GetDataRow(gvLieferschein.GetSelectedRows(0)).Item("PID").ToString = MyTable.Rows(iRows).Item("PID").ToString Or SelIndex = 1) Then

                        SelPolter = MyTable.Rows(iRows).Item("PID").ToString
                        MyArray(0) = MyTable.Rows(iRows).Item("PID").ToString
                        MyArray(1) = Adresse
                        MyArray(2) = Replace(CStr(Ost), ".", ",")
                        MyArray(3) = Replace(CStr(Nord), ".", ",")
                        MyArray(4) = IIf(MyTable.Rows(iRows).Item("REST_KUBATUR").ToString = MyTable.Rows(iRows).Item("KUBATUR").ToString, "Red", IIf(MyTable.Rows(iRows).Item("REST_KUBATUR").ToString = "0.00", "Green", "Yellow"))
                    End If

                    ' A row matching PolterID also gets the large marker, but no zoom.
                    If SelPolter = "" And PolterID <> "" And MyTable.Rows(iRows).Item("PID").ToString = PolterID Then
                        SelPolter = PolterID
                    End If
                    ' The zoom target is skipped here so it is not drawn twice. gmcGMap.Position
                    ' carries each point into AddColorMarker, with the Y-based value as latitude
                    ' and the X-based value as longitude.
                    If MyArray(0) <> MyTable.Rows(iRows).Item("PID").ToString Then
                        gmcGMap.Position = New Global.GMap.NET.PointLatLng(CDbl(Replace(CStr(Ost), ".", ",")), CDbl(Replace(CStr(Nord), ".", ",")))  'Punkt auf Karte markieren
                        AddColorMarker(gmcGMap.Position, SelPolter, MyTable.Rows(iRows).Item("PID").ToString, Adresse, IIf(MyTable.Rows(iRows).Item("REST_KUBATUR").ToString = MyTable.Rows(iRows).Item("KUBATUR").ToString, "Red", IIf(MyTable.Rows(iRows).Item("REST_KUBATUR").ToString = "0.00", "Green", "Yellow")))
                    End If
                End If
            End If
        Next
        ' Ticked rows but no zoom target (none asked for, or the target has no position): fit all
        ' markers of "MyOverlay" in view and stop. No ticked row: fall back to a fixed centre at
        ' zoom 7. Otherwise centre on the stored target at zoom 15.
        If SelIndex > 0 And MyArray(0).ToString = "" Then
            gmcGMap.ZoomAndCenterMarkers("MyOverlay") ' alle Marker einstellen
            Exit Sub
        ElseIf SelIndex = 0 Then
            gmcGMap.Position = New Global.GMap.NET.PointLatLng(48.0, 10.5)
            gmcGMap.Zoom = 7
        Else
            gmcGMap.Position = New Global.GMap.NET.PointLatLng(CDbl(Replace(MyArray(2), ".", ",")), CDbl(Replace(MyArray(3), ".", ",")))  'Punkt auf Karte markieren
            AddColorMarker(gmcGMap.Position, MyArray(0), MyArray(0), MyArray(1), MyArray(4))
            gmcGMap.Zoom = 15
        End If

    End Sub
    '*******************************************************************************
    Private Sub FindAdress(ByVal Adress As Object) 'Bestimmung des Zielpunktes nach Adresse


        ' The map moves to the keyword result before the old markers are removed. A green marker
        ' with the text as tooltip is then placed at that position.
        gmcGMap.SetPositionByKeywords(CType(Adress, String))
        RemoveMarkers(MyOverlay)

        AddNewMarker(gmcGMap.Position, Adress)

        gmcGMap.Zoom = 15
    End Sub
    '*******************************************************************************
    Private Sub RemoveMarkers(OL As GMapOverlay) ' Alle Marker löschen.
        ' Markers are copied into a list first, because removing from OL.Markers while iterating
        ' it would break the enumeration. Nothing happens while the map is hidden.
        Dim MarkerList As List(Of GMapMarker)
        Dim marker As GMapMarker
        If GMap = True Then
            MarkerList = New List(Of GMapMarker)
            For Each marker In OL.Markers
                MarkerList.Add(marker)
            Next
            For Each marker In MarkerList
                OL.Markers.Remove(marker)
            Next
        End If
    End Sub
    '*******************************************************************************
    Private Sub AddNewMarker(ByVal Point As Global.GMap.NET.PointLatLng, ByVal Adress As String) 'Markierung hinzufügen
        ' Always a plain green pin without a Tag, so gmcGMap_OnMarkerClick ignores clicks on it.
        Dim MarkerType As GMarkerGoogleType = GMarkerGoogleType.green
        Dim Marker As New GMarkerGoogle(Point, MarkerType)
        Marker.ToolTipText = Adress
        MyOverlay.Markers.Add(Marker)
    End Sub
    '*******************************************************************************
    Private Sub AddColorMarker(ByVal Point As Global.GMap.NET.PointLatLng, SelPolter As String, PID As String, Info As String, Color As String) 'Markierung hinzufügen

        ' Color picks the pin, and a non-empty SelPolter picks the large variant. Any colour other
        ' than "Red" or "Green" gives yellow.
        Dim MarkerType As GMarkerGoogleType
        Select Case Color
            Case "Red"
                If SelPolter <> "" Then
                    MarkerType = GMarkerGoogleType.red_big_stop
                Else
                    MarkerType = GMarkerGoogleType.red
                End If
            Case "Green"
                If SelPolter <> "" Then
                    MarkerType = GMarkerGoogleType.green_big_go
                Else
                    MarkerType = GMarkerGoogleType.green
                End If
            Case Else
                If SelPolter <> "" Then
                    MarkerType = GMarkerGoogleType.yellow_big_pause
                Else
                    MarkerType = GMarkerGoogleType.yellow
                End If
        End Select
        Dim Marker As New GMarkerGoogle(Point, MarkerType)
        ' The PID in Tag lets gmcGMap_OnMarkerClick find the grid row again.
        Marker.Tag = PID
        Marker.ToolTipText = Info
        MyOverlay.Markers.Add(Marker)
    End Sub
    '*******************************************************************************
    Private Sub gmcGMap_OnMarkerClick(ByVal item As GMapMarker, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gmcGMap.OnMarkerClick ' Ein Marker wir angeklickt.
        ' A marker without a Tag is ignored. Clicking the marker of the focused row clicks bbiNeu.
        ' Any other found row gets focus and a tick, and the map is redrawn with that PID as the
        ' large marker. If no row shows the PID, only the redraw runs.
        Dim sTag As String = CType(item.Tag, String)
        Dim iRow As Integer
        If sTag <> "" Then
            ' The search starts at row handle 0, because iRow is still 0 here.
            iRow = gvLieferschein.LocateByDisplayText(iRow, gvLieferschein.Columns("PID"), sTag)
            If gvLieferschein.FocusedRowHandle = iRow Then
                bbiNeu.PerformClick()
            Else
                If iRow <> Int32.MinValue Then
                    gvLieferschein.FocusedRowHandle = iRow
                    With gvLieferschein
                        .SetRowCellValue(iRow, .Columns("AUSWAHL"), 1)
                    End With
                End If
                FindKoordinate(False, sTag)
            End If
        End If
    End Sub
    Private Sub GMapControl1_OnMarkerEnter(ByVal item As GMapMarker) Handles gmcGMap.OnMarkerEnter ' Cursor über einen Marker.
        CurrentMarker = item
    End Sub
    '*******************************************************************************
    Private Sub gvHolz_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvLieferschein.CellValueChanging
        ' CellValueChanging fires before the editor posts its value, so the new value is written
        ' to the row first. Without this, GMapRun would draw the old tick state.
        If e.Column.FieldName = "AUSWAHL" Then
            'Checkbox
            With gvLieferschein
                .SetRowCellValue(e.RowHandle, .Columns("AUSWAHL"), e.Value)
            End With
            If GMap = True Then
                ' Every overlay is dropped and GMapRun builds a new one, resetting provider and
                ' zoom before the markers are drawn again.
                gmcGMap.Overlays.Clear()
                GMapRun()
            End If
        End If
    End Sub
    '*******************************************************************************
    Private Sub bbiAlleMarkieren_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleMarkieren.ItemClick
        Dim iRow As Integer
        ' Uses data row handles 0 to DataRowCount - 1. Rows whose PID is "0" are never ticked.
        For iRow = 0 To gvLieferschein.DataRowCount - 1
            With gvLieferschein
                If .GetDataRow(iRow).Item("PID") <> "0" Then
                    .SetRowCellValue(iRow, .Columns("AUSWAHL"), 1)
                End If
            End With
        Next
        ' Redraws the markers with no PID highlighted.
        FindKoordinate(False, "")
    End Sub

    Private Sub bbiKeineMarkieren_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKeineMarkieren.ItemClick
        Dim iRow As Integer
        For iRow = 0 To gvLieferschein.DataRowCount - 1
            With gvLieferschein
                If .GetDataRow(iRow).Item("PID") <> "0" Then
                    ' Clears the tick on every row except those with PID "0". When no tick
                    ' remains, the redraw falls back to the fixed centre at zoom 7.
                    .SetRowCellValue(iRow, .Columns("AUSWAHL"), 0)
                End If
            End With
        Next
        FindKoordinate(False, "")
    End Sub

    Private Sub bbiPolterZoom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPolterZoom.ItemClick
        ' Ticks the first selected row and zooms. FindKoordinate(True) matches that same row
        ' through GetSelectedRows(0) and centres it at zoom 15.
        If gvLieferschein.SelectedRowsCount > 0 Then
            gvLieferschein.SetRowCellValue(gvLieferschein.GetSelectedRows(0), gvLieferschein.Columns("AUSWAHL"), 1)
            FindKoordinate(True, "")
        End If

    End Sub
#End Region

End Class
