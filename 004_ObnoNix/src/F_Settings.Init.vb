' Loads the settings form's editors from the stored application settings and switches the form
' between viewing and editing. Each Refresh routine copies My.Settings values, mostly "1"/"0" flag
' strings, into the editors. They also fill lists from the installed skins, the report template
' folder and the SecurityProtocolType enum, and build a grid table of per-row mail options from
' the ADR_SW table of ds. EnableButtons takes a view-mode flag: True enables only the edit and
' close commands and locks everything else, and False reverses this. Every list is cleared before
' it is filled, so the routines can be called again without duplicating entries.
Imports PelviRio
Imports IxreTro
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars


Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "INIT"

#Region "Setting"
    Private Sub RefreshAndereEinstellungen()

        '' SKIN
        cbeSkin.Properties.Items.Clear()

        ' Offers every skin registered with the default skin manager, then preselects the active
        ' skin by its name.
        For Each s As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
            cbeSkin.Properties.Items.Add(s.SkinName)
        Next
        cbeSkin.EditValue = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName

        '' Ribbon Style
        cbeRibbon.Properties.Items.Clear()
        cbeRibbon.Properties.Items.Add("Default")
        cbeRibbon.Properties.Items.Add("Office2007")
        cbeRibbon.Properties.Items.Add("Office2010")
        cbeRibbon.Properties.Items.Add("Office2013")
        cbeRibbon.Properties.Items.Add("MacOffice")
        cbeRibbon.Properties.Items.Add("TabletOffice")
        cbeRibbon.Properties.Items.Add("OfficeUniversal")
        ' An empty stored style leaves the current selection unchanged.
        If My.Settings.RibbonStyle <> "" Then cbeRibbon.SelectedItem = My.Settings.RibbonStyle

        ''Ribbon Button
        uccRibbonButton.ValueChecked = If(My.Settings.RibbonExpButton <> "1", 0, 1)

        ''Startprogramm Fahrstätten-Details / Ressourcen
        uccStartDetail.ValueChecked = IIf(My.Settings.StartDetailForm = "" Or My.Settings.StartDetailForm = "0", False, True)

        ''Standard Vorlage für PDF-Export
        cmbExportRepTemplate.Properties.Items.Clear()
        ' Export templates are the *.repx files in Disptrans\Templates under the user's local
        ' application data folder. If that folder is missing, the list stays empty.
        Dim direc As New System.IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates")
        If direc.Exists = True Then
            Dim files As System.IO.FileInfo() = direc.GetFiles("*.repx")
            For i As Integer = 0 To files.Count - 1
                ' The display text cuts the last five characters, the ".repx" extension, from the
                ' file name, so "Rechnung.repx" shows "Rechnung". The item value keeps the full
                ' path.
                Dim itm As New Controls.ImageComboBoxItem(files(i).ToString.Substring(0, files(i).ToString.Length - 5), files(i).FullName)
                cmbExportRepTemplate.Properties.Items.Add(itm)
            Next i
        End If
        ''SSL/TLS Protokol
        ccbSSLTLSProtokol.Properties.Items.Clear()

        Dim f As List(Of System.Net.SecurityProtocolType) = [Enum].GetValues(GetType(System.Net.SecurityProtocolType)).Cast(Of System.Net.SecurityProtocolType)().ToList()
        ' Drops the zero enum value, so only explicit protocols can be checked.
        Dim listItems As List(Of System.Net.SecurityProtocolType) = f.Select(Function(p) p).Where(Function(a) a <> 0).ToList()

        ' The setting is a semicolon-separated list of numeric protocol values. For example,
        ' "3072;12288" checks Tls12 and Tls13. Empty parts, such as the one after a trailing ";",
        ' are skipped by the test below.
        Dim configValues As String() = Split(My.Settings.NET_SECURITY_PROTOKOL, ";")
        Dim cli As Controls.CheckedListBoxItem
        For n = 0 To listItems.Count - 1
            Dim isValue As Integer = listItems(n)
            Dim vorhanden As Boolean = False
            For i As Integer = 0 To configValues.Count - 1
                If configValues(i) <> "" AndAlso isValue = configValues(i) Then
                    vorhanden = True
                    Exit For
                End If
            Next
            ' The item value is the protocol's integer and its caption is the enum name. The check
            ' state reflects whether that integer was found in the stored list.
            cli = New DevExpress.XtraEditors.Controls.CheckedListBoxItem(isValue, listItems(n).ToString, If(vorhanden = False, CheckState.Unchecked, CheckState.Checked))
            ccbSSLTLSProtokol.Properties.Items.Add(cli)
        Next

    End Sub

    ''' <summary>
    ''' value True means view mode: only Bearbeiten and Close are enabled. False means edit mode,
    ''' where groups, editors and grids accept input and Save/Cancel become available.
    ''' </summary>
    Private Sub EnableButtons(ByVal value As Boolean)
        'Gruppen
        C_Layout.EnabledGroupBoxDX(Not value, gcService)
        C_Layout.EnabledGroupBoxDX(Not value, gcPath)
        C_Layout.EnabledGroupBoxDX(Not value, gcEmail)
        C_Layout.EnabledGroupBoxDX(Not value, gcLieferschein)
        C_Layout.EnabledGroupBoxDX(Not value, gcLicence)
        C_Layout.EnabledGroupBoxDX(Not value, gcAppearance)
        C_Layout.EnabledGroupBoxDX(Not value, gcGmap)
        C_Layout.EnabledGroupBoxDX(Not value, gcErweiterungen)
        C_Layout.EnabledGroupBoxDX(Not value, gcSyncControls)
        C_Layout.EnabledGroupBoxDX(Not value, gcEmailSMTP)

        'Buttons
        bbiBearbeiten.Enabled = value
        bbiAbbrechen.Enabled = Not value
        bbiSpeichern.Enabled = Not value
        bbiClose.Enabled = value
        bbiNummerReset.Enabled = Not value
        bsiMaps.Enabled = Not value
        bsiGmap.Enabled = Not value

        sbLogiball.Enabled = Not value
        sbPathXOL.Enabled = Not value
        sbSwissMap.Enabled = Not value
        sbTop50.Enabled = Not value

        ' Column indexes are guarded by the count because the map grid may not have its columns
        ' yet.
        If gvMapName.Columns.Count > 1 Then gvMapName.Columns(1).OptionsColumn.AllowEdit = Not value
        If gvMapName.Columns.Count > 2 Then gvMapName.Columns(2).OptionsColumn.AllowEdit = Not value

        gvSWMail.OptionsBehavior.Editable = Not value

        'Ribbon-Seiten
        rpgNummernkreis.Visible = IIf(xtcEinstellungen.SelectedTabPage.Name = xtpNummernkreis.Name, True, False)
        rpgMaps.Visible = IIf(xtcEinstellungen.SelectedTabPage.Name = xtpMapConfig.Name, True, False)
        rpgLicence.Visible = IIf(xtcEinstellungen.SelectedTabPage.Name = xtpLicence.Name, True, False)

        'Elemente
        cbeGPSRate.Enabled = Not value
        cbePort.Enabled = Not value
        cbeSkin.Enabled = Not value
        cbeRibbon.Enabled = Not value

        cbeRepTemplate.Enabled = Not value
        cbeRepPrint.Enabled = Not value
        recSubject.Enabled = Not value

        cmbExportRepTemplate.Enabled = Not value
        ccbSSLTLSProtokol.Enabled = Not value


        ' Map decides which detail grid's first column follows the edit state. Any other Map value
        ' leaves both grids untouched.
        Select Case Map
            Case "Top50"
                gvDetailTop50.Columns(0).OptionsColumn.AllowEdit = Not value
            Case "SwissMap"
                gvDetail.Columns(0).OptionsColumn.AllowEdit = Not value
        End Select
        If gvZoom.Columns.Count > 0 Then gvZoom.Columns(0).OptionsColumn.AllowEdit = Not value

        gvTooltip.OptionsBehavior.Editable = Not value
        gvLogibalExp.OptionsBehavior.Editable = Not value
        gvFahrerName.OptionsBehavior.Editable = Not value

        ' On returning to view mode, focus moves to the selected tab page. For the licence tab it
        ' moves to the licence service field instead.
        If value = True Then
            Select Case xtcEinstellungen.SelectedTabPage.Name
                Case xtpService.Name
                    xtpService.Focus()
                Case xtpPath.Name
                    xtpPath.Focus()
                Case xtpEmail.Name
                    xtpEmail.Focus()
                Case xtpSync.Name
                    xtpSync.Focus()
                Case xtpNummernkreis.Name
                    xtpNummernkreis.Focus()
                Case xtpMapConfig.Name
                    xtpMapConfig.Focus()
                Case xtpLicence.Name
                    uctLicenceService.Focus()
            End Select
        End If

        ' Locks or unlocks only the group controls of the selected tab. Map configuration is not
        ' handled here, and the number range tab uses gcLieferschein.
        If bbiBearbeiten.Enabled = value Then
            Select Case xtcEinstellungen.SelectedTabPage.Name
                Case xtpService.Name
                    C_Layout.LockControls(value, gcNetLogistik, gcService)
                Case xtpPath.Name
                    C_Layout.LockControls(value, gcPath)
                Case xtpNummernkreis.Name
                    C_Layout.LockControls(value, gcLieferschein)
                Case xtpEmail.Name
                    C_Layout.LockControls(value, gcEmail)
                Case xtpLicence.Name
                    C_Layout.LockControls(value, gcLicence)
                Case xtpSync.Name
                    C_Layout.LockControls(value, gcSyncControls)

            End Select
        End If
    End Sub

#End Region


#Region "Lizenz"
    ''' <summary>
    ''' Passes the licence label texts and lizenznummer to C_Licence.Lizenz. Whatever lizenznummer
    ''' holds afterwards is kept in the street label's Tag.
    ''' </summary>
    Private Sub RefreshLizenz()
        Dim clik As New C_Licence
        Dim lizenznummer As String = ""

        clik.Lizenz(lcFirma_KEY.Text, lcFirma_Name.Text, lcFirma_Strasse.Text, lizenznummer, lcFirma_PLZORT.Text)
        ' The unprefixed place text is stored before the number is prepended, so printing can
        ' still read it.
        lcFirma_Strasse.Tag = lizenznummer

        '' für den Druck
        lcFirma_PLZORT.Tag = lcFirma_PLZORT.Text
        ' With number "A123" and place "8000 Zürich", the label becomes "A123 8000 Zürich". An
        ' empty place gives just "A123", with no trailing space.
        If lizenznummer <> "" Then
            lcFirma_PLZORT.Text = lizenznummer & IIf(lcFirma_PLZORT.Text = "", "", " ") & lcFirma_PLZORT.Text
        End If
        '' END

        uctLicenceService.Value = My.Settings.Licence_Service
    End Sub
#End Region

#Region "Service"
    ''' <summary>
    ''' Flags are stored as strings. Only "1" turns a checkbox on, except Anhang, where anything
    ''' other than "" or "0" counts as on.
    ''' </summary>
    Private Sub RefershService()
        With My.Settings
            uctLKW.Value = .LKWNR
            uctBenutzer.Value = .Benutzer
            uctPasswort.Value = .Passwort
            uctKennung.Value = .Kennung
            uccTouchDev.ValueChecked = IIf(.TouchDevice = "1", True, False)
            uccDesktopMode.ValueChecked = IIf(.DesktopMode = "1", True, False)

            ucAttachment.ValueChecked = IIf((.Anhang = "" Or .Anhang = "0"), False, True)
            uccAttachmentPolter.ValueChecked = IIf(.AnhangPolter = "1", True, False)

            ' CheckVersion maps to 1 or 0 rather than a Boolean.
            uccAutoUpdate.ValueChecked = If(My.Settings.CheckVersion = "1", 1, 0)

            uccLoginLocal.ValueChecked = IIf(.FahrerLogin = "1", True, False)
            uccLogin.ValueChecked = IIf(.Login = "1", True, False)
            ' Runs only after both login flags have been set from the settings.
            FillLoginNameDataSurce()

            ' An empty service setting shows a built-in default service address instead.
            If .Service = "" Then
                uctServicePath.Value = " http://dispatch-service.example/MidetorNetServiceWCF/Service.svc "
            Else
                uctServicePath.Value = .Service
            End If

        End With
    End Sub
#End Region

#Region "Mail"
    Private Sub RefreshMail()
        With My.Settings
            uctAdresseFrom.Value = .MailFrom
            uctAdresseTo.Value = .MailTo

            uccSendEmail.ValueChecked = IIf(.MailSend = "1", True, False)
            uccSendEmailWB.ValueChecked = IIf(.MailSendWB = "1", True, False)

            recSubject.Text = .MailSubject

            ' Called after MailSend is applied so that dependent controls follow the loaded value.
            ' The SMTP handler below does the same for the custom-SMTP flag.
            uccSendEmail_ValueChanged()

            uctSMTP_Host.Value = .SMTP_Host
            uctSMTP_FROM.Value = .SMTP_FromMail
            uctSMTP_Psw.Value = .SMTP_Psw
            uctSMTP_User.Value = .SMTP_User
            ucnSMTP_Port.Value = .SMTP_Port
            uccSMTP_SSL.ValueChecked = IIf(.SMTP_SSL = "1", True, False)
            uccSMTP.ValueChecked = IIf(.SMTP_USE_CUSTOM = "1", True, False)
            uccSMTP_ValueChanged()
        End With

        ' Selects the stored mail template path, or falls back to the "Ausdruck" entry.
        Fill_ReportTemplateList(cbeRepTemplate, My.Settings.RepTemplate)


        lbcColumns.Items.Clear()

        ' Only the dictionary values are listed, not the keys.
        Dim kv As Dictionary(Of String, String) = C_Help.GetPlaceholder_Fields
        For Each k As String In kv.Keys
            lbcColumns.Items.Add(kv(k))
        Next

        FillReportDataSurce()


        ' The table gets a fixed set of columns, so the grid shows EMAIL, TEMPLATE_PATH and
        ' SEND_MAIL even when ADR_SW lacks them.
        Dim dt As New DataTable
        dt.Clear()

        dt.Columns.Add("ID")
        dt.Columns.Add("SWNAME", GetType(String))
        dt.Columns.Add("EMAIL", GetType(String))
        dt.Columns.Add("TEMPLATE_PATH", GetType(String))
        dt.Columns.Add("SEND_MAIL", GetType(Boolean))


        ' Without an ADR_SW table, the grid is bound to the empty table.
        If ds.Tables.Contains("ADR_SW") = True Then
            With ds.Tables("ADR_SW")
                For i As Integer = 0 To .Rows.Count - 1
                    With .Rows(i)
                        ' Each row starts with blank text and False. Values are then copied only
                        ' from the columns that ADR_SW actually has.
                        Dim newRow As DataRow = dt.Rows.Add({.Item("ID").ToString, .Item("SWNAME").ToString, "", "", False})

                        If ds.Tables("ADR_SW").Columns.Contains("EMAIL") = True Then
                            newRow("EMAIL") = .Item("EMAIL").ToString
                        End If

                        If ds.Tables("ADR_SW").Columns.Contains("TEMPLATE_PATH") = True Then
                            newRow("TEMPLATE_PATH") = .Item("TEMPLATE_PATH").ToString
                        End If

                        If ds.Tables("ADR_SW").Columns.Contains("SEND_MAIL") = True Then
                            ' An empty SEND_MAIL becomes 0, which is stored as False. Any other
                            ' value goes through CBool.
                            newRow("SEND_MAIL") = If(.Item("SEND_MAIL").ToString = "", 0, CBool(.Item("SEND_MAIL")))
                        End If

                    End With
                Next
            End With
        End If

        gcSWMail.DataSource = dt

        '' Checkbox
        Dim ch As New RepositoryItemCheckEdit()
        ' From ImageList2, image 0 is used for checked and image 1 for unchecked.
        ch.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        ch.Images = ImageList2
        ch.ImageIndexChecked = 0
        ch.ImageIndexUnchecked = 1

        ' The check editor is assigned after binding, because the SEND_MAIL grid column exists
        ' only once the table is set as the data source.
        gvSWMail.Columns("SEND_MAIL").ColumnEdit = ch

    End Sub

    ''' <summary>
    ''' Index 0 is a fixed "Ausdruck" entry with an empty value, followed by the *.repx files under
    ''' local application data. The first item whose value equals settingValue is selected, so an
    ''' empty or unknown setting stays on "Ausdruck".
    ''' </summary>
    Private Sub Fill_ReportTemplateList(ByVal cbe As ImageComboBoxEdit, settingValue As String)

        cbe.Properties.Items.Clear()
        Dim itm0 As New Controls.ImageComboBoxItem("Ausdruck", "")
        cbe.Properties.Items.Add(itm0)


        Dim direc As New System.IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates")
        If direc.Exists = True Then
            Dim files As System.IO.FileInfo() = direc.GetFiles("*.repx")
            For i As Integer = 0 To files.Count - 1
                ' The trailing five characters (".repx") are removed for display, and the full
                ' path is kept as the value.
                Dim itm As New Controls.ImageComboBoxItem(files(i).ToString.Substring(0, files(i).ToString.Length - 5), files(i).FullName)
                cbe.Properties.Items.Add(itm)
            Next i
        End If

        cbe.SelectedIndex = 0

        For i As Integer = 0 To cbe.Properties.Items.Count - 1
            ' The comparison uses each item's value, which is the template's full path, not its
            ' display text.
            If CType(cbe.Properties.Items(i), Controls.ComboBoxItem).Value = settingValue Then
                cbe.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub


#End Region


#Region "Path"
    ''' <summary>
    ''' Copies the five stored paths into their editors without any checks.
    ''' </summary>
    Private Sub RefreshPath()
        With My.Settings
            uctPathXOL.Value = .XOLPath
            uctTop50.Value = .Top50Map
            uctLogiball.Value = .LogiballPfad
            uctSwissMap.Value = .SwissMap
            uctPathPDFAttachment.Value = .PathPDF

        End With
    End Sub
#End Region

#End Region

End Class
