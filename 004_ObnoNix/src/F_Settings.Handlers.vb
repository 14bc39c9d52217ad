' Event handlers for the settings form. Ribbon buttons reload or reset the values of the selected
' tab page. Check boxes lock and unlock related fields, and skin and ribbon choices are applied at
' once and saved to My.Settings. On closing, the ribbon and toolbar layouts are merged into one
' XML file. Other handlers copy navigator files into a chosen directory, request a licence key,
' test the web-service address, validate mail addresses and guard grid rows, with Lizenz and the
' Shown handler sharing the bolLICENCE flag to open the licence dialog automatically.
Imports System.IO
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.VisualBasic.FileIO

Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Discards edits by reloading the selected tab page from its stored values; xtpMapConfig has
    ''' no reload step. The tab is found by comparing page names, so renaming a page without
    ''' renaming its Case drops it into no branch.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Select Case xtcEinstellungen.SelectedTabPage.Name
            Case xtpService.Name
                RefershService()
            Case xtpPath.Name
                RefreshPath()
            Case xtpMapConfig.Name
            Case xtpNummernkreis.Name
                RefreshLieferschein()
            Case xtpErweiterungen.Name
                RefreshAndereEinstellungen()
            Case xtpEmail.Name
                RefreshMail()
        End Select
        ' Runs for every tab, so cancel always leaves the buttons in the enabled, non-editing
        ' state.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Resets the current delivery number to the start of the range, for example start "1000" gives
    ''' current "1000". With an empty start value both the field and Last_Nr become "0".
    ''' </summary>
    Private Sub bbiNummerReset_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNummerReset.ItemClick
        If uctNummerVon.Value <> "" Then
            uctLieferNr.Value = uctNummerVon.Value
            My.Settings.Last_Nr = uctLieferNr.Value
        Else
            uctLieferNr.Value = "0"
            My.Settings.Last_Nr = "0"
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel runs first and re-enables the buttons, then EnableButtons(False) overrides that, so
    ''' the order of these two calls decides the final state.
    ''' </summary>
    Public Sub xtcEinstellungen_Click(sender As Object, e As EventArgs) Handles xtcEinstellungen.Click
        bbiAbbrechen.PerformClick()
        EnableButtons(False)
    End Sub

    ''' <summary>
    ''' Pre-fills the current number from the range start only while no last number has been stored
    ''' yet.
    ''' </summary>
    Private Sub uctNummerVon_Leave(sender As Object, e As EventArgs)
        If My.Settings.Last_Nr = "" Then
            uctLieferNr.Value = uctNummerVon.Value
        End If
    End Sub

    ''' <summary>
    ''' The number range and the increment option exclude each other: unchecking locks both range
    ''' fields and the reset button and unlocks increment. Checking does the reverse and also clears
    ''' increment.
    ''' </summary>
    Private Sub uccLieferschein_ValueChanged() Handles uccLieferschein.ValueChanged
        My.Settings.Nummernkreis = uccLieferschein.ValueChecked
        If Not uccLieferschein.ValueChecked = True Then
            uctNummerVon.ValueLock = True
            uctNummerBis.ValueLock = True
            bbiNummerReset.Enabled = False
            uccIncrementLNr.ValueLock = False
        Else
            uctNummerVon.ValueLock = False
            uctNummerBis.ValueLock = False
            bbiNummerReset.Enabled = True
            uccIncrementLNr.ValueLock = True
            uccIncrementLNr.ValueChecked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen skin to the whole application. The ribbon header height is recalculated
    ''' because it depends on the active look and feel.
    ''' </summary>
    Private Sub cbeSkin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeSkin.SelectedIndexChanged
        Dim c As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim _Skin As String = c.Text
        UserLookAndFeel.Default.SetSkinStyle(_Skin)
        SetHeightOfHeaderRibbon(UserLookAndFeel.Default.ActiveLookAndFeel)

        ' Stores the skin name reported back by the look-and-feel object rather than the combo
        ' text, and saves settings right away.
        My.Settings.midetorSkinMetro = UserLookAndFeel.Default.ActiveSkinName
        My.Settings.Save()
    End Sub

    Private Sub cbeRibbon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeRibbon.SelectedIndexChanged
        Dim c As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim _Ribbon As String = c.Text

        Try
            ' UCase makes the match case-insensitive, e.g. "office2010" selects Office2010. Any
            ' unmatched text, including empty, falls to Office2013.
            Select Case UCase(_Ribbon)
                Case "DEFAULT"
                    rcSettings.RibbonStyle = RibbonControlStyle.Default
                Case "OFFICE2007"
                    rcSettings.RibbonStyle = RibbonControlStyle.Office2007
                Case "OFFICE2010"
                    rcSettings.RibbonStyle = RibbonControlStyle.Office2010
                Case "MACOFFICE"
                    rcSettings.RibbonStyle = RibbonControlStyle.MacOffice
                Case "TABLETOFFICE"
                    rcSettings.RibbonStyle = RibbonControlStyle.TabletOffice
                Case "OFFICEUNIVERSAL"
                    rcSettings.RibbonStyle = RibbonControlStyle.OfficeUniversal
                Case Else
                    rcSettings.RibbonStyle = RibbonControlStyle.Office2013
            End Select

            ' The raw combo text is persisted, so a later reload goes through the same mapping.
            My.Settings.RibbonStyle = c.Text
            My.Settings.Save()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the two map entries of the bsiMaps submenu; clearing the links first keeps repeated
    ''' calls from adding duplicates.
    ''' </summary>
    Private Sub Init_Maps()
        bsiMaps.ItemLinks.Clear()

        Dim item = New BarButtonItem(rcSettings.Manager, "Top 50")
        AddHandler item.ItemClick, AddressOf Maps_Changed
        item.Name = "Top50"
        bsiMaps.AddItem(item)

        item = New BarButtonItem(rcSettings.Manager, "Swiss Map")
        AddHandler item.ItemClick, AddressOf Maps_Changed
        item.Name = "SwissMap"
        bsiMaps.AddItem(item)

        ' Setting value "1" selects the Swiss map; every other value, including empty, selects Top
        ' 50.
        Select Case My.Settings.Map
            Case "1"
                bsiMaps.Caption = "Swiss Map"
                bsiMaps.Name = "SwissMap"
            Case Else
                bsiMaps.Caption = "Top 50"
                bsiMaps.Name = "Top50"
        End Select

        ' The item Name ("Top50" or "SwissMap"), not its caption, is the key kept in Map and used
        ' by VisibleControls.
        Map = bsiMaps.Name
        VisibleControls()
    End Sub

    ''' <summary>
    ''' Shared by both submenu items: copies the clicked item's caption and name onto the submenu,
    ''' then updates the visible controls and reloads the map list for the new choice.
    ''' </summary>
    Private Sub Maps_Changed(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        bsiMaps.Caption = e.Item.Caption
        bsiMaps.Name = e.Item.Name
        Map = e.Item.Name

        VisibleControls()
        RefreshKarten()
    End Sub

    ''' <summary>
    ''' All listed map-type buttons share this handler; the button caption itself becomes the stored
    ''' GMap value, so changing a caption changes what is stored.
    ''' </summary>
    Private Sub bsiKartentyp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles _
        bbiOpenStreetMap.ItemClick, bbiOpenCycleMap.ItemClick, bbiOutdoorMap.ItemClick, bbiBingMap.ItemClick, bbiBingSatelliteMap.ItemClick, bbiBingHybridMap.ItemClick, bbiGoogleMap.ItemClick, bbiGoogleSatelliteMap.ItemClick, bbiGoogleHybridMap.ItemClick, bbiAustriaBaseHybridMap.ItemClick, bbiOpenTopoMap.ItemClick, bbiSwissTopo.ItemClick
        Me.GMap = e.Item.Caption
        bsiGmap.Caption = Me.GMap
    End Sub

    Private Sub sbLogiballDelete_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnKartendruck_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Saves ribbon and toolbar layouts by letting each control write to the path returned by
    ''' WriteToTempFile and reading the text back with the system default encoding.
    ''' </summary>
    Private Sub F_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim ToolbarXML As String = ""
        ToolbarXML = WriteToTempFile("")
        rcSettings.Toolbar.SaveLayoutToXml(ToolbarXML)
        Dim ToolbarLayout As String = My.Computer.FileSystem.ReadAllText(ToolbarXML, System.Text.Encoding.Default)

        Dim RibbonXML As String = ""
        RibbonXML = WriteToTempFile("")
        rcSettings.SaveLayoutToXml(RibbonXML)
        Dim RibbonLayout As String = My.Computer.FileSystem.ReadAllText(RibbonXML, System.Text.Encoding.Default)

        Try
            ' The file is created and its handle released before the StreamWriter opens the same
            ' path.
            If Not File.Exists(LayoutXML) Then
                File.Create(LayoutXML).Dispose()
            End If
            Dim objWriter As New System.IO.StreamWriter(LayoutXML)
            ' Both layouts are wrapped under one LAYOUT root, with RIBBON and TOOLBAR as child
            ' elements holding the saved text.
            objWriter.Write("<?xml version=""1.0"" encoding=""utf-8""?><LAYOUT><RIBBON>" & RibbonLayout & "</RIBBON><TOOLBAR>" & ToolbarLayout & "</TOOLBAR></LAYOUT>")
            objWriter.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Installs navigator integration files. The chosen directory must exist and contain
    ''' LBInterface.dll, which is copied, with the .lib if present, into the application folder.
    ''' Files shipped under the application's LogiballDLL folder are then copied into the UserData,
    ''' PoiIcons and User subfolders.
    ''' </summary>
    Private Sub sbLogiballDLL_Click(sender As Object, e As EventArgs) Handles sbLogiballDLL.Click
        Dim _ErrMssg As String = "Beim Einstellen von Logiball ist ein Fehler aufgetreten. Bitte prüfen Sie den angegebenen Pfad." & vbNewLine & "Verzeichnis existiert nicht: [ {0} ]"

        ' Stops before any copying when the path is empty or is not an existing directory.
        If uctLogiball.Value = "" OrElse Not Directory.Exists(uctLogiball.Value) Then
            ucMssgBox("Es wurde kein Pfad für Logiball angegeben. Bitte setzen Sie zuerst den Pfad für den Logiball Navigator " & vbNewLine & "und wiederholen Sie den Vorgang.", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        Dim dir = ""
        dir = Application.StartupPath.ToString()
        Dim files As String() = {}

        Dim _LogiballDLL As String = Path.Combine(uctLogiball.Value, "LBInterface.dll")
        Dim _LogiballLIB As String = Path.Combine(uctLogiball.Value, "LBInterface.lib")

        If Not File.Exists(_LogiballDLL) Then
            ucMssgBox(String.Format(_ErrMssg, _LogiballDLL), ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        ' Each later step exits with a message when its target subfolder is missing, leaving files
        ' from earlier steps already copied.
        Try
            File.Copy(_LogiballDLL, dir & "\LBInterface.dll", True)
            If File.Exists(_LogiballLIB) Then File.Copy(_LogiballLIB, dir & "\LBInterface.lib", True)

            If Directory.Exists(uctLogiball.Value & "\UserData") Then
                File.Copy(dir & "\LogiballDLL\UserData\DispTransKategorien.lpc", uctLogiball.Value & "\UserData\DispTransKategorien.lpc", True)
            Else
                ucMssgBox("Beim Einstellen von Logiball ist ein Fehler aufgetreten. Bitte prüfen Sie den angegebenen Pfad." & vbNewLine & "Verzeichnis existiert nicht: [" & uctLogiball.Value & "\UserData ]", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            files = Directory.GetFiles(dir & "\LogiballDLL\PoiIcons")

            ' Reduces each full path to its file name, e.g. "C:\App\LogiballDLL\PoiIcons\a.png"
            ' becomes "a.png", so it can be joined to the target folder.
            For i As Integer = 0 To files.Count - 1
                files(i) = files(i).Substring(files(i).LastIndexOf("\") + 1)
            Next

            If Directory.Exists(uctLogiball.Value & "\PoiIcons") Then
                For i As Integer = 0 To files.Count - 1
                    File.Copy(dir & "\LogiballDLL\PoiIcons\" & files(i), uctLogiball.Value & "\PoiIcons\" & files(i), True)
                Next
            Else
                ucMssgBox("Beim Einstellen von Logiball ist ein Fehler aufgetreten. Bitte prüfen Sie den angegebenen Pfad." & vbNewLine & "Verzeichnis existiert nicht: [" & uctLogiball.Value & "\PoiIcons ]", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            If Directory.Exists(uctLogiball.Value & "\User") Then
                File.Copy(dir & "\LogiballDLL\User\settings.xmc", uctLogiball.Value & "\User\settings.xmc", True)

                ' After copying the template settings.xmc, two elements are rewritten: the
                ' start-process path to the application folder with a trailing backslash, and the
                ' location file to startWithThisLocation.txt in the User folder.
                Dim doc As XDocument = XDocument.Load(uctLogiball.Value & "\User\settings.xmc")
                doc...<SETTINGS>...<POI_START_PROCESS_PATH>.Value = Application.StartupPath.ToString() & "\"
                doc...<SETTINGS>...<API_PROCESS_LOCATION_FILE>.Value = uctLogiball.Value & "\User\startWithThisLocation.txt"

                doc.Save(uctLogiball.Value & "\User\settings.xmc")

            Else
                ucMssgBox("Beim Einstellen von Logiball ist ein Fehler aufgetreten. Bitte prüfen Sie den angegebenen Pfad." & vbNewLine & "Verzeichnis existiert nicht: [" & uctLogiball.Value & "\User ]", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            ucMssgBox("Einstellungen erfolgreich vorgenommen.", ucMssgBoxTyp.Info, "", "")
        Catch ex As Exception
            ' Any I/O or XML exception is shown in full via ex.ToString.
            ucMssgBox(ex.ToString, ucMssgBoxTyp.Fehler, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Turning mail sending on makes both addresses required and enables the WB option, report
    ''' template and email sub-page. Turning it off also clears and locks the WB option, so it
    ''' cannot stay checked without sending.
    ''' </summary>
    Private Sub uccSendEmail_ValueChanged() Handles uccSendEmail.ValueChanged
        If uccSendEmail.ValueChecked = True Then
            uctAdresseFrom.ValueRequired = True
            uctAdresseTo.ValueRequired = True
            uccSendEmailWB.ValueLock = False
            cbeRepTemplate.Enabled = True
            xtpEmailSW.PageEnabled = True
        Else
            uctAdresseFrom.ValueRequired = False
            uctAdresseTo.ValueRequired = False
            uccSendEmailWB.ValueChecked = False
            uccSendEmailWB.ValueLock = True
            cbeRepTemplate.Enabled = False
            xtpEmailSW.PageEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the form modally in licence-only mode: every tab page except xtpLicence is hidden.
    ''' </summary>
    Public Sub Lizenz()
        C_DataSet.LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
        For i As Integer = 0 To xtcEinstellungen.TabPages.Count - 1
            xtcEinstellungen.TabPages(i).PageVisible = xtcEinstellungen.TabPages(i).Name = xtpLicence.Name
        Next

        RefreshLizenz()
        EnableButtons(True)

        ' Must be set before ShowDialog, because the Shown handler that reads it runs during
        ' ShowDialog.
        bolLICENCE = True

        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Requests a new licence: collects company data through F_LizenzFirma, generates a new GUID as
    ''' the key, sends it with the company data, and stores the resulting keys and data in
    ''' C_Settings.
    ''' </summary>
    Private Sub bbiLizenz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLizenz.ItemClick
        Dim objLizenz As New C_Licence

        ' With no service name yet, the company fields are seeded from the licence page labels.
        If glServiceName = "" Then
            glServiceName = lcFirma_Name.Text
            glServiceStrasse = lcFirma_Strasse.Text
            glServicePLZ = lcFirma_Strasse.Tag
            glServiceORT = lcFirma_PLZORT.Tag
        End If

        Dim _add As Boolean

        If F_LizenzFirma.Run(glServiceName, glServiceStrasse, glServicePLZ, glServiceORT, glBemerkung) Then

            Dim id As String = ""

            id = Guid.NewGuid.ToString

            Dim _all As String() = {id, glServiceName, glServiceStrasse, glServicePLZ, glServiceORT, glBemerkung}

            Dim fehlermldung As String = ""
            ' If the request fails the method exits, so no setting is written and the key label
            ' keeps its old value.
            If Not C_Licence.LizenzAnfordern(_all, fehlermldung) Then
                If fehlermldung = "001" Or fehlermldung = "002" Then
                    _add = True
                End If
                Exit Sub
            End If

            lcFirma_KEY.Text = id
            Dim crtCustomer As String = glServiceName
            Dim crtStreet As String = glServiceStrasse
            Dim crtPLZ As String = glServicePLZ
            Dim crtCity As String = glServiceORT

            objLizenz.Lizenz_Crypt(lcFirma_KEY.Text, crtCustomer, crtStreet, crtPLZ, crtCity)

            C_Settings.Setting("LIZENZ_KEY") = lcFirma_KEY.Text
            ' APP_KEY is derived from the new key and the company name.
            C_Settings.Setting("APP_KEY") = objLizenz.Lizenz_App_Crypt(lcFirma_KEY.Text, glServiceName)
            ' Single quotes are doubled before storing, e.g. "Bäcker's" is stored as "Bäcker''s".
            ' The crt copies passed to Lizenz_Crypt are stored, not the globals.
            C_Settings.Setting("FIRMA_NAME") = crtCustomer.Replace("'", "''")
            C_Settings.Setting("FIRMA_STRASSE") = crtStreet.Replace("'", "''")
            C_Settings.Setting("FIRMA_PLZ") = crtPLZ.Replace("'", "''")
            C_Settings.Setting("FIRMA_ORT") = crtCity.Replace("'", "''")

            RefreshLizenz()
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Triggers the licence request once after the form appears in licence mode, then resets the
    ''' flag so later showings do not repeat it.
    ''' </summary>
    Private Sub F_Settings_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If bolLICENCE = True Then
            bbiLizenz.PerformClick()
            bolLICENCE = False
        End If
    End Sub

    ''' <summary>
    ''' Tests the entered service address by calling GetData(5) on a client using the
    ''' "BasicHttpBinding_IService1" configuration. Only the exact reply "You entered: 5" shows
    ''' success; any other reply shows nothing.
    ''' </summary>
    Private Sub sbCheckService_Click(sender As Object, e As EventArgs) Handles sbCheckService.Click
        Try
            Dim URI As New Uri(uctLicenceService.Value)
            Dim EndPoint As New System.ServiceModel.EndpointAddress(URI)
            Dim _WebService As New MidetorNGWebService.ServiceClient("BasicHttpBinding_IService1", EndPoint)

            Dim _Antwort = _WebService.GetData(5)
            If _Antwort = "You entered: 5" Then
                ucMssgBox("Verbindung zum Web-Service ist richtig.", ucMssgBoxTyp.Info, "", "")
            End If
        Catch ex As Exception
            ' An invalid URI and a failed call both arrive here and show the address with the
            ' exception message.
            ucMssgBox("Verbindung nicht möglich: [" & uctLicenceService.Value & "]" & Environment.NewLine & ex.Message, ucMssgBoxTyp.Fehler, "", "")
        End Try
    End Sub

    Private Sub cmbKarten_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

#Region "RI"

    ''' <summary>
    ''' Deletes the focused map row unless its NAME is one of four built-in map names; the
    ''' comparison is exact and case-sensitive.
    ''' </summary>
    Private Sub riDelete_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riDelete.ButtonPressed
        If gvMapName.GetFocusedDataRow Is Nothing Then Exit Sub
        Dim dataRow = gvMapName.GetDataRow(gvMapName.FocusedRowHandle)
        Dim _Name As String = dataRow.Item("NAME").ToString


        If _Name <> "ÖK50-Ost" AndAlso
            _Name <> "ÖK50-West" AndAlso
            _Name <> "Top. Karte 1:50000 Th" AndAlso
            _Name <> "Top. Karte 1:50000 Bw" Then
            gvMapName.DeleteRow(gvMapName.FocusedRowHandle)
        End If
    End Sub

#End Region

#Region "GridView Events"

    ''' <summary>
    ''' Makes CHECK act as a single choice: the edited row takes the new value and every other data
    ''' row is set to False. Checking row 2, for example, unchecks rows 0, 1 and 3.
    ''' </summary>
    Private Sub gvMapName_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles gvMapName.CellValueChanging
        If e.Column.FieldName = "CHECK" Then
            With gvMapName
                .SetRowCellValue(e.RowHandle, .Columns("CHECK"), e.Value)
                For i As Integer = 0 To .DataRowCount - 1
                    If e.RowHandle <> i Then .SetRowCellValue(i, .Columns("CHECK"), False)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only acts while bbiBearbeiten is disabled. The new-item row gets columns 0 and 2 editable;
    ''' an existing row gets column 2 locked for the four built-in names and unlocked otherwise.
    ''' Columns are addressed by position, so reordering them changes which columns this affects.
    ''' </summary>
    Private Sub gvMapName_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMapName.FocusedRowChanged
        If Not bbiBearbeiten.Enabled = True Then
            If gvMapName.IsNewItemRow(gvMapName.FocusedRowHandle) Then
                gvMapName.Columns(2).OptionsColumn.AllowEdit = True
                gvMapName.Columns(0).OptionsColumn.AllowEdit = True
            ElseIf gvMapName.GetFocusedDataRow() IsNot Nothing Then
                If gvMapName.FocusedRowHandle >= 0 Then
                    Dim dataRow = gvMapName.GetDataRow(gvMapName.FocusedRowHandle)
                    Dim _Name As String = dataRow.Item("NAME").ToString

                    If _Name = "ÖK50-Ost" OrElse
                        _Name = "ÖK50-West" OrElse
                        _Name = "Top. Karte 1:50000 Th" OrElse
                        _Name = "Top. Karte 1:50000 Bw" Then
                        gvMapName.Columns(2).OptionsColumn.AllowEdit = False
                    Else
                        gvMapName.Columns(2).OptionsColumn.AllowEdit = True
                    End If
                End If
            End If
        End If
    End Sub

#End Region

    Private Sub uctAdresseTo_ValueChanged() Handles uctAdresseTo.ValueChanged
        Dim _aryAdressen As String() = {}

        If uctAdresseTo.Value <> "" Then
            Try
                _aryAdressen = Split(uctAdresseTo.Value, ";")

                For i As Integer = 0 To _aryAdressen.Count - 1
                    Dim email As New System.Net.Mail.MailAddress(_aryAdressen(i))
                Next
            Catch ex As Exception
                ucMssgBox(lcAdresseTo.Text & " ist nicht korrekt." & vbNewLine & vbNewLine & "Fehler:" & vbNewLine & ex.Message, ucMssgBoxTyp.Fehler, "", "")
                uctAdresseTo.Focus()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Validates the sender as a single address through the MailAddress constructor; an empty value
    ''' is not checked.
    ''' </summary>
    Private Sub uctAdresseFrom_ValueChanged() Handles uctAdresseFrom.ValueChanged
        If uctAdresseFrom.Value <> "" Then
            Try
                Dim email As New System.Net.Mail.MailAddress(uctAdresseFrom.Value)
            Catch ex As Exception
                ucMssgBox(lcAdresseFrom.Text & " ist nicht korrekt." & vbNewLine & vbNewLine & "Fehler:" & vbNewLine & ex.Message, ucMssgBoxTyp.Fehler, "", "")
                uctAdresseFrom.Focus()
            End Try
        End If
    End Sub

    Private Sub uccRibbonButton_ValueChanged() Handles uccRibbonButton.ValueChanged
        ' Maps the check box Boolean onto the DevExpress three-state DefaultBoolean.
        rcSettings.ShowExpandCollapseButton = If(uccRibbonButton.ValueChecked, DefaultBoolean.True, DefaultBoolean.False)
    End Sub

#Region "Tooltips"
    ''' <summary>
    ''' Each delete handler in this region does nothing when no data row is focused, e.g. on the
    ''' new-item row.
    ''' </summary>
    Private Sub riDelField_Click(sender As Object, e As EventArgs) Handles riDelField.Click
        If gvTooltip.GetFocusedDataRow Is Nothing Then Exit Sub

        gvTooltip.DeleteRow(gvTooltip.FocusedRowHandle)
    End Sub

    Private Sub ribeDelGmapLabel_Click(sender As Object, e As EventArgs) Handles ribeDelGmapLabel.Click
        If gvMapLabel.GetFocusedDataRow Is Nothing Then Exit Sub

        gvMapLabel.DeleteRow(gvMapLabel.FocusedRowHandle)
    End Sub

    Private Sub riLogiballDel_Click(sender As Object, e As EventArgs) Handles riLogiballDel.Click
        If gvLogibalExp.GetFocusedDataRow Is Nothing Then Exit Sub

        gvLogibalExp.DeleteRow(gvLogibalExp.FocusedRowHandle)

    End Sub

#End Region

End Class
