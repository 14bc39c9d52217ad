' Prepares and shows the delivery-note form modally. Run reads the licence text, loads the DataSet
' from an XML file in the start folder, and fills the grid. If a PID is passed, it marks and
' focuses the matching row. It then sets the ribbon state through EnableButtons, subscribes to GPS
' updates and starts periodic synchronisation if that is configured. The GPS handler stays
' attached only while the dialog is open. Each sync tick reloads the data and refreshes the grid
' with the timer paused.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Device.Location
Imports System.Drawing.Drawing2D
Imports System.Management
Imports PelviRio.Offline
Imports GMap.NET.MapProviders
Imports ObnoNix.LBInterface
Imports System.Xml
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.Windows
Imports System.Windows.Media.Animation
Imports DevExpress.XtraBars
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements ILBNavigator
    Private StartPolter As String = ""

    Public myDataSet As New DataSet
    Private bolLoad As Boolean = False
    Private bolLoadGrid As Boolean = False
    ''' <summary>
    ''' Holds the PID passed to Run, which is empty when the form is opened without a preselected
    ''' pile.
    ''' </summary>
    Private LogibalPID As String = ""
    ''' <summary>
    ''' Started only when C_DataSet.AutoSync is positive, and then drives SynchronizeData_Tick.
    ''' </summary>
    Private syncTimer As New Timer


    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub


    Sub Run(ByVal PID As String)
        Text += "        Version: " & Assembly.GetExecutingAssembly().GetName().Version.ToString()
        LogibalPID = PID
        Dim Herr, Firma, Ort, Mobile As String
        C_Help.SetFormProperties(Me, True)
        'setting up communication channel
        interfaceManager = New InterfaceManagerClient(Me)
        Herr = "" : Firma = "" : Ort = "" : Mobile = ""
        Dim LB_Licence As New C_Licence
        LB_Licence.Lizenz("", Herr, Firma, Ort, Mobile)
        ' Firma, Ort and Mobile are each appended with a leading space only when non-empty, so
        ' missing parts leave no double spaces.
        bsiInfo.Caption = "Dieses Produkt ist lizenziert für: " & Herr & IIf(Firma = "", "", " " & Firma) & IIf(Ort = "", "", " " & Ort) & IIf(Mobile = "", "", " " & Mobile)

        XML_File = System.Windows.Forms.Application.StartupPath.ToString & "\Data_DispTrans.xml"
        C_DataSet.LoadDs(XML_File, myDataSet)

        C_DataSet.Create_EINSTELUNGEN(myDataSet)

        Me.RefreshGrid(0)
        ' Records whether RefreshGrid produced any columns, because an empty dataset can leave the
        ' view without columns.
        bolLoadGrid = Me.gvLieferschein.Columns.Count <> 0

        rcLieferschein.Toolbar.ItemLinks.Add(bbiNeu)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiBearbeiten)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiSync)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiDruck)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiLogiball)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiLogiballImport)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiEinstellungen)
        C_Position.LoadFormDX(Me, New GridControl() {gcLieferschein})

        If PID <> "" Then
            Dim FocusRow As Integer
            Dim FoundPoltter As Boolean
            ' Every data row whose PID matches gets AUSWAHL set. The loop stops at the first match
            ' whose row handle can be located.
            For ic As Integer = 0 To gvLieferschein.DataRowCount - 1
                If PID = gvLieferschein.GetDataRow(ic)("PID").ToString Then
                    gvLieferschein.GetDataRow(ic)("AUSWAHL") = True
                    FoundPoltter = True
                    ' LocateByDisplayText searches the PID column starting from FocusRow, which
                    ' begins at 0. Int32.MinValue means no row was found, and in that case the
                    ' loop keeps scanning.
                    FocusRow = gvLieferschein.LocateByDisplayText(FocusRow, Me.gvLieferschein.Columns("PID"), PID)
                    If FocusRow <> Int32.MinValue Then
                        Me.gvLieferschein.FocusedRowHandle = FocusRow
                        Exit For
                    End If
                End If
            Next
            If Not FoundPoltter Then
                Call C_MssgBox.ucMssgBox("Der ausgewählte Polter wurde in DispTrans nicht gefunden. " & vbNewLine & "Bitte synchronisieren Sie mit der net.logistik " & vbNewLine & "und starten Sie den Logiball Navigator aus DispTrans neu, um die Daten zu aktualisieren.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                ' Leaving here means the dialog is never shown, so no GPS handler or sync timer is
                ' set up.
                Exit Sub
            End If
        End If

        Call EnableButtons(True)

        AddHandler GPSReader.Instance.GpsDataChanged, AddressOf OnGpsDataChanged

        If C_DataSet.AutoSync > 0 Then
            ' AutoSync is in seconds and the timer counts milliseconds, so for example 30 becomes
            ' 30000.
            syncTimer.Interval = C_DataSet.AutoSync * 1000
            AddHandler syncTimer.Tick, AddressOf SynchronizeData_Tick
            syncTimer.Start()
        End If

        ' ShowDialog blocks until the form closes, which is why the GPS unsubscribe comes after
        ' it.
        MyBase.ShowDialog()
        RemoveHandler GPSReader.Instance.GpsDataChanged, AddressOf OnGpsDataChanged
    End Sub

    Private Sub OnGpsDataChanged(gpsData As GpsData)
        SetSignalStrangeByHAccurancy(gpsData.GpsAccuracy)
    End Sub

    Private Sub SynchronizeData_Tick(sender As Object, e As EventArgs)
        ' The timer is paused so the next interval counts from the end of this save and reload
        ' rather than overlapping it.
        CType(sender, Timer).Stop()

        C_DataSet.WebServiceSettings_Save(myDataSet)

        ' The grid is rebuilt only when LoadData reports success, so a failed sync leaves the
        ' current rows on screen.
        If C_DataSet.LoadData(myDataSet, True) Then
            Call RefreshGrid(0)
        End If
        CType(sender, Timer).Start()
    End Sub


#Region "GridProperty"


    Public Sub SetGridFont(ByVal view As GridView, ByVal font As Font)

        ' Applies the font to every appearance object of the view, which covers rows, headers and
        ' all other styled parts alike.
        For Each appearance As AppearanceObject In view.Appearance
            appearance.Font = font
        Next

    End Sub


#End Region

#Region "Private Sub"

    Private Sub EnableButtons(ByVal value As Boolean)
        ' Only a non-negative handle refers to a data row. Without a focused data row, all
        ' row-dependent actions are disabled.
        If gvLieferschein.FocusedRowHandle >= 0 Then

            bbiDruck.Enabled = True
            bbiGoogleEarth.Enabled = True
            ' The Logiball and map buttons additionally require their path or map setting to be
            ' non-empty.
            bbiLogiball.Enabled = True And My.Settings.LogiballPfad <> ""
            bbiLogiballImport.Enabled = True And My.Settings.LogiballPfad <> ""
            bbiTop50.Enabled = True And My.Settings.Top50Map <> ""
            bbiSwissMap.Enabled = True And My.Settings.SwissMap <> ""
            bbiGmap.Enabled = True
            bbiExport.Enabled = True

        Else
            bbiDruck.Enabled = False
            bbiGoogleEarth.Enabled = False
            bbiLogiball.Enabled = False
            bbiLogiballImport.Enabled = False
            bbiTop50.Enabled = False
            bbiSwissMap.Enabled = False
            bbiGmap.Enabled = False
            bsiMapMenu.Enabled = False
            bbiExport.Enabled = False
        End If

        rpgLogiball.Visible = IIf(My.Settings.LogiballPfad = "", False, True)
        bbiTop50.Visibility = IIf(My.Settings.Top50Map = "", BarItemVisibility.Never, BarItemVisibility.Always)
        bbiSwissMap.Visibility = IIf(My.Settings.SwissMap = "", BarItemVisibility.Never, BarItemVisibility.Always)
        ' If bbiGmap.Tag is false, only the grid panel shows. Otherwise a checked full view shows
        ' only the map panel, and an unchecked one shows both.
        scc.PanelVisibility = IIf(bbiGmap.Tag = False, SplitPanelVisibility.Panel1, If(bciFullView.Checked, SplitPanelVisibility.Panel2, SplitPanelVisibility.Both))

        rpgGmap.Visible = bbiGmap.Tag
        rpgGps.Visible = bbiGmap.Tag

        ' Cache buttons are disabled when SwissTopoMap, Top 50 Germany or Top 50 Austria is the
        ' selected map, and enabled for any other value.
        bbiAddCache.Enabled = If(My.Settings.GMap = "SwissTopoMap" Or My.Settings.GMap = "Top 50 Germany" Or My.Settings.GMap = "Top 50 Austria", False, True)
        bbiClearCache.Enabled = If(My.Settings.GMap = "SwissTopoMap" Or My.Settings.GMap = "Top 50 Germany" Or My.Settings.GMap = "Top 50 Austria", False, True)

        For i As Integer = 0 To gvLieferschein.Columns.Count - 1

            ' Only the AUSWAHL, ANHANG and ANHANG_POL columns stay editable. Every other column is
            ' made read-only on each call.
            If gvLieferschein.Columns(i).Name = gvLieferschein.Columns("AUSWAHL").Name Or gvLieferschein.Columns(i).Name = gvLieferschein.Columns("ANHANG").Name Or gvLieferschein.Columns(i).Name = gvLieferschein.Columns("ANHANG_POL").Name Then
                gvLieferschein.Columns(i).OptionsColumn.AllowEdit = True
            Else
                gvLieferschein.Columns(i).OptionsColumn.AllowEdit = False
            End If
        Next

        ' Editing needs the AUFTRAG_TRANSPORT table to exist and contain at least one row.
        ' bbiAddPolter then follows the same state.
        If Not myDataSet.Tables.Contains("AUFTRAG_TRANSPORT") Then
            bbiBearbeiten.Enabled = False
        ElseIf myDataSet.Tables("AUFTRAG_TRANSPORT").Rows.Count = 0 Then
            bbiBearbeiten.Enabled = False
        Else
            bbiBearbeiten.Enabled = True
        End If
        bbiAddPolter.Enabled = bbiBearbeiten.Enabled
        bbiPolterZoom.Enabled = GMap
    End Sub


#End Region

End Class
