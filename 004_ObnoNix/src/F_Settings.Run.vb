' Builds and opens the settings dialog: it loads the data set, adds four buttons to the ribbon
' toolbar, restores any saved ribbon and toolbar layout, fills each settings area, starts a
' location watcher and then shows the form modally. The watcher's status sets the sensor checkbox,
' and that checkbox's change locks or unlocks the GPS tracking fields. ShowDialog blocks, so it
' comes last in Run.
Imports System.Device.Location
Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run()
        Me.Text &= "           Version: " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        C_Help.SetFormProperties(Me, True)

        C_DataSet.LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
        rcSettings.Toolbar.ItemLinks.Add(bbiBearbeiten)
        rcSettings.Toolbar.ItemLinks.Add(bbiSpeichern)
        rcSettings.Toolbar.ItemLinks.Add(bbiAbbrechen)
        rcSettings.Toolbar.ItemLinks.Add(bbiClose)
        LayoutXML = Application.StartupPath.ToString & "\MidetorDisp_Settings_Layout.xml"

        'Ribbon Toolbar Layout
        Try
            If System.IO.File.Exists(LayoutXML) Then

                Dim LayoutXMl_Inhalt As String
                Dim filepath_Ribbon As String
                Dim filepath_Toolbar As String

                Using objReader As New System.IO.StreamReader(LayoutXML)
                    LayoutXMl_Inhalt = objReader.ReadToEnd()
                End Using
                ' Ribbon and toolbar layouts share one file between tag markers; each span between
                ' its opening and closing markers is written to a temp file, because
                ' RestoreLayoutFromXml takes a path. With "<RIBBON>" at index 0 and "</RIBBON>" at
                ' 20, Substring(8, 12) is taken. Any exception is swallowed, leaving the default
                ' layout.
                filepath_Ribbon = C_Layout.WriteToTempFile(LayoutXMl_Inhalt.Substring(LayoutXMl_Inhalt.IndexOf("<RIBBON>") + 8, LayoutXMl_Inhalt.LastIndexOf("</RIBBON>") - LayoutXMl_Inhalt.IndexOf("<RIBBON>") - 8))
                filepath_Toolbar = C_Layout.WriteToTempFile(LayoutXMl_Inhalt.Substring(LayoutXMl_Inhalt.IndexOf("<TOOLBAR>") + 9, LayoutXMl_Inhalt.LastIndexOf("</TOOLBAR>") - LayoutXMl_Inhalt.IndexOf("<TOOLBAR>") - 9))
                rcSettings.RestoreLayoutFromXml(filepath_Ribbon)
                rcSettings.Toolbar.RestoreLayoutFromXml(filepath_Toolbar)
            End If
        Catch ex As Exception

        End Try

        Init_Maps()
        RefershService()
        RefreshPath()
        RefreshLieferschein()
        RefreshMail()
        RefreshKarten()
        RefreshLizenz()
        RefreshAndereEinstellungen()
        RefreshSyncEinstellungen()

        Try
            ' The Catch lets the dialog still open where no location watcher can be created.
            _geoSenzor = New GeoCoordinateWatcher()
            AddHandler _geoSenzor.StatusChanged, AddressOf GeoStatus_Changed
            _geoSenzor.Start()
        Catch ex As Exception

        End Try
        C_Help.GetPlaceholder_Fields()

        EnableButtons(False)
        uctPasswort.valuePasswordChar = "*"
        uctSMTP_Psw.valuePasswordChar = "*"
        Me.ShowDialog()
    End Sub
    Private Sub GeoStatus_Changed(sender As Object, e As GeoPositionStatusChangedEventArgs)
        Try
            ' Only Ready marks a sensor as present; every other status unchecks the box, and the
            ' change handler below then reevaluates the GPS fields.
            If e.Status = GeoPositionStatus.Ready Then
                uccHasSensor.ValueChecked = True
            Else
                uccHasSensor.ValueChecked = False
            End If
        Catch ex As Exception
            uccHasSensor.ValueChecked = False
        End Try
    End Sub


    Private Sub uccHasSensor_ValueChanged() Handles uccHasSensor.ValueChanged
        EnabledGpsTackingFields()
    End Sub

    Private Sub EnabledGpsTackingFields()
        Dim Locked As Boolean = False

        ' Tracking fields stay locked unless a sensor is present and both port and rate are
        ' filled.
        If uccHasSensor.ValueChecked = False Or cbePort.Text = "" Or cbeGPSRate.Text = "" Then Locked = True

        uccGPSTrack.ValueLock = Locked
        ucnGPSTrackInterval.ValueLock = Locked
        ucnGPSTrackUploadInterval.ValueLock = Locked
    End Sub

    Private Sub VisibleControls()
        ' SwissMap shows the Swiss tab; any other value, Top50 and Logiball included, shows the
        ' Top50 tab.
        gcMapName.Visible = IIf(Map = "Top50" Or Map = "Logiball", True, False)
        If Map = "SwissMap" Then
            xtpTop50.PageVisible = False
            xtpSwiss.PageVisible = True
            xtcKarte.SelectedTabPage = xtpSwiss
        Else
            xtpTop50.PageVisible = True
            xtpSwiss.PageVisible = False
            xtcKarte.SelectedTabPage = xtpTop50
        End If
    End Sub

    Private Sub RefreshSyncEinstellungen()
        ' Flags are stored as strings, and only "1" counts as enabled.
        uccAutoSync.ValueChecked = If(My.Settings.SyncNLDownload = "1", True, False)
        uccAutoSyncLiefer.ValueChecked = If(My.Settings.SyncNLUpload = "1", True, False)
        ucnAustoSyncInterval.Value = My.Settings.SyncNLInterval

        ' Calling the handler directly applies its effect to the freshly loaded values.
        uccAutoSync_ValueChanged()
    End Sub
End Class
