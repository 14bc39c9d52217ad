' Saves the settings form when its save button is clicked, one tab at a time. The tab that is
' selected decides which controls are copied into My.Settings. Each branch then saves My.Settings,
' calls C_Settings.Settings_speichern and refreshes that tab. After the branch, the first
' EINSTELLUNGEN row of the shared ds is filled from My.Settings, and ds is written to
' Data_DispTrans.xml in the startup folder. The buttons are enabled again at the end. A failed
' check on the e-mail tab returns early, which skips both the XML write and the button reset.
Imports PelviRio
Imports ObnoNix.MIDETOR_Kom
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DirectShowLib
Imports DevExpress.XtraSplashScreen
Imports System.IO
Imports System.IO.Compression
Imports DevExpress.XtraPrinting
Imports Resco.Mail
Imports ObnoNix.MIDETOR_Service1
Imports System.Xml
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Runtime.CompilerServices
Imports DevExpress.UserSkins


Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Runs before any tab branch, because every path that does not return early ends by
        ' writing into ds.Tables("EINSTELLUNGEN") and saving ds.
        C_DataSet.Create_EINSTELUNGEN(ds)

        ' Only the controls on the tab that is currently open are saved; settings that belong to
        ' other tabs keep the values they already had in My.Settings.
        Select Case xtcEinstellungen.SelectedTabPage.Name

            Case xtpService.Name
                With My.Settings
                    ''Service
                    .Service = IIf(uctServicePath.Value = "", "", uctServicePath.Value)
                    .LKWNR = IIf(uctLKW.Value = "", "", uctLKW.Value)
                    .Benutzer = IIf(uctBenutzer.Value = "", "", uctBenutzer.Value)
                    .Passwort = IIf(uctPasswort.Value = "", "", uctPasswort.Value)
                    .Kennung = IIf(uctKennung.Value = "", "", uctKennung.Value)
                    ' Check boxes are kept as the strings "1" and "0", not as Booleans; later code
                    ' compares them against "1".
                    .TouchDevice = IIf(uccTouchDev.ValueChecked = True, "1", "0")
                    .DesktopMode = IIf(uccDesktopMode.ValueChecked = True, "1", "0")
                    ''Fahrer
                    .FahrerLogin = IIf(uccLoginLocal.ValueChecked = True, "1", "0")
                    ''Attachment
                    .Anhang = IIf(ucAttachment.ValueChecked = True, "1", "0")
                    .AnhangPolter = IIf(uccAttachmentPolter.ValueChecked = True, "1", "0")
                    ''Programm-Update
                    .CheckVersion = IIf(uccAutoUpdate.ValueChecked = True, "1", "0")
                    .Login = IIf(uccLogin.ValueChecked = True, "1", "0")
                End With

                Dim valFahrerName As String = ""
                Dim arrFahrerName As New List(Of String)
                Dim localName As String = ""

                ' Moves focus off the data rows so that a cell still being edited is posted to its
                ' DataRow before the rows are read.
                gvFahrerName.FocusInvalidRow()
                For i As Integer = 0 To gvFahrerName.DataRowCount - 1
                    ' Rows with an empty NAME are skipped entirely, whether checked or not.
                    If gvFahrerName.GetDataRow(i)("NAME").ToString = "" Then Continue For
                    ' A DBNull CHECK counts as unchecked; AndAlso stops the Boolean comparison
                    ' from running on DBNull. If several rows are checked, the last one becomes
                    ' the local name and the earlier ones are dropped from the result.
                    If Not IsDBNull(gvFahrerName.GetDataRow(i)("CHECK")) AndAlso gvFahrerName.GetDataRow(i)("CHECK") = True Then
                        localName = gvFahrerName.GetDataRow(i)("NAME").ToString
                        C_SharedData.FahrerLocalName = localName
                    Else
                        ' Duplicates are removed only among unchecked rows, so the first
                        ' occurrence of a name keeps its place in the order.
                        If Not arrFahrerName.Contains(gvFahrerName.GetDataRow(i)("NAME").ToString) Then
                            valFahrerName += IIf(valFahrerName = "", "", "|") & gvFahrerName.GetDataRow(i)("NAME").ToString
                            arrFahrerName.Add(gvFahrerName.GetDataRow(i)("NAME").ToString)
                        End If
                    End If
                Next

                ' The checked name is placed at the front. For example, rows A (checked), B, B, C
                ' give "A|B|C"; with none checked they give "B|C".
                If localName <> "" Then
                    valFahrerName = localName & IIf(valFahrerName = "", "", "|") & valFahrerName
                End If

                My.Settings.FahrerLoginName = valFahrerName
                ' My.Settings is saved before C_Settings.Settings_speichern is called; every tab
                ' branch keeps this order.
                My.Settings.Save()


                C_Settings.Settings_speichern()

                RefershService()

            Case xtpPath.Name

                ' XOL and PDF paths are taken only when the directory exists; otherwise the
                ' previous setting stays. The three map paths below are stored without any check.
                With My.Settings
                    ''XOL Path
                    If Directory.Exists(uctPathXOL.Value) Then .XOLPath = uctPathXOL.Value
                    ''PDF Attachment
                    If Directory.Exists(uctPathPDFAttachment.Value) Then .PathPDF = uctPathPDFAttachment.Value

                    .SwissMap = uctSwissMap.Value
                    .Top50Map = uctTop50.Value
                    .LogiballPfad = uctLogiball.Value
                End With
                My.Settings.Save()

                C_Settings.Settings_speichern()

                RefreshPath()

            Case xtpEmail.Name
                ' The basic e-mail tab is selected before its group is checked, so after a failed
                ' check the page holding the failing group is left open.
                If xtcEmail.SelectedTabPage.Name <> xtpEmailBasic.Name Then
                    xtcEmail.SelectedTabPage = xtpEmailBasic
                End If
                ' A failed required-field check returns from the handler; nothing on this tab is
                ' saved and EnableButtons is not reached.
                If Not C_Layout.RequiredCheckDX("", gcEmail) Then
                    Return
                End If
                If xtcEmail.SelectedTabPage.Name <> xtpEmailSmtp.Name Then
                    xtcEmail.SelectedTabPage = xtpEmailSmtp
                End If
                If Not C_Layout.RequiredCheckDX("", gcEmailSMTP) Then
                    Return
                End If

                ' The host, port and address checks apply only when custom SMTP is switched on;
                ' otherwise the SMTP fields are saved as entered.
                If uccSMTP.ValueChecked = True Then
                    If uctSMTP_Host.Value = "" Or ucnSMTP_Port.Value = "" Then
                        C_MssgBox.ucMssgBox("Smtp-Einstellungen sind ungültig ", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                        Return
                    End If
                    Dim errMessage As String = ""
                    ' errMessage is still "" here, and each validation is checked right after it
                    ' runs. The first invalid address shows its caption with the message and stops
                    ' the save.
                    C_MailChecking.ValidEmailAddress(uctSMTP_FROM.Value, errMessage)
                    If errMessage <> "" Then
                        C_MssgBox.ucMssgBox(uctSMTP_FROM.ValueCaption & "  ist ungültig [" & errMessage & "]", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                        Return
                    End If
                    C_MailChecking.ValidEmailAddress(uctSMTP_User.Value, errMessage)
                    If errMessage <> "" Then
                        C_MssgBox.ucMssgBox(uctSMTP_User.ValueCaption & "  ist ungültig [" & errMessage & "]", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                        Return
                    End If

                End If

                With My.Settings
                    ''Mail From
                    .MailFrom = uctAdresseFrom.Value
                    ''Mail To
                    .MailTo = uctAdresseTo.Value
                    ''Send Mail
                    .MailSend = IIf(uccSendEmail.ValueChecked = True, 1, "")
                    ' Send flags are stored as 1 or "", not "1"/"0"; the EINSTELLUNGEN step
                    ' further down turns "" into 0.
                    .MailSendWB = IIf(uccSendEmailWB.ValueChecked = True, 1, "")
                    ''Subject
                    .MailSubject = recSubject.Text
                    ''Inhalt
                    .MailInhalt = "DISP"
                    ''' Templates
                    .RepTemplate = CType(cbeRepTemplate.SelectedItem, ComboBoxItem).Value

                    .SMTP_Host = uctSMTP_Host.Value
                    .SMTP_Port = ucnSMTP_Port.Value
                    .SMTP_FromMail = uctSMTP_FROM.Value
                    .SMTP_Psw = uctSMTP_Psw.Value
                    .SMTP_User = uctSMTP_User.Value
                    .SMTP_SSL = IIf(uccSMTP_SSL.ValueChecked = True, "1", "0")
                    .SMTP_USE_CUSTOM = IIf(uccSMTP.ValueChecked = True, "1", "0")

                    ' Missing EMAIL, TEMPLATE_PATH and SEND_MAIL columns are added to ADR_SW
                    ' before rows are written, so the assignments below do not fail on an older
                    ' ds.
                    If ds.Tables.Contains("ADR_SW") Then
                        If Not ds.Tables("ADR_SW").Columns.Contains("EMAIL") Then
                            ds.Tables("ADR_SW").Columns.Add("EMAIL", GetType(String))
                        End If
                        If Not ds.Tables("ADR_SW").Columns.Contains("TEMPLATE_PATH") Then
                            ds.Tables("ADR_SW").Columns.Add("TEMPLATE_PATH", GetType(String))
                        End If
                        If Not ds.Tables("ADR_SW").Columns.Contains("SEND_MAIL") Then
                            ds.Tables("ADR_SW").Columns.Add("SEND_MAIL", GetType(String))
                        End If

                        ' Posts any open grid edit so that the TEMPLATE_PATH and SEND_MAIL values
                        ' read below are current.
                        gvSWMail.FocusInvalidRow()
                        With ds.Tables("ADR_SW")
                            For i As Integer = 0 To gvSWMail.DataRowCount - 1
                                ' Rows of ADR_SW are matched to grid rows by ID.
                                Dim var_row = From row1 In .AsEnumerable()
                                              Where row1("ID").ToString = gvSWMail.GetDataRow(i)("ID").ToString
                                              Select row1

                                If var_row IsNot Nothing Then
                                    var_row(0)("TEMPLATE_PATH") = gvSWMail.GetDataRow(i)("TEMPLATE_PATH")
                                    ' SEND_MAIL is "1" only when the row has a template path and
                                    ' its SEND_MAIL cell is True. A DBNull or False cell gives
                                    ' "0", and an empty template path gives 0 whatever the cell
                                    ' holds.
                                    var_row(0)("SEND_MAIL") = If(gvSWMail.GetDataRow(i)("TEMPLATE_PATH").ToString <> "", If(IsDBNull(gvSWMail.GetDataRow(i)("SEND_MAIL")) OrElse Not CBool(gvSWMail.GetDataRow(i)("SEND_MAIL")), "0", "1"), 0)
                                End If
                            Next
                        End With
                    End If

                    ' ds is written here with the updated ADR_SW rows, and again at the end of the
                    ' handler after EINSTELLUNGEN is filled.
                    C_DataSet.SaveDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
                End With

                My.Settings.Save()

                C_Settings.Settings_speichern()

                RefreshMail()

            Case xtpSync.Name
                With My.Settings
                    ' Both automatic sync switches are stored as "1"/"0", and the interval is
                    ' stored as the control gives it.
                    .SyncNLDownload = IIf(uccAutoSync.ValueChecked = True, "1", "0")
                    .SyncNLUpload = IIf(uccAutoSyncLiefer.ValueChecked = True, "1", "0")
                    .SyncNLInterval = ucnAustoSyncInterval.Value
                End With
                My.Settings.Save()
                C_Settings.Settings_speichern()
                RefreshSyncEinstellungen()


            Case xtpLicence.Name
                ' Only the licence service address is saved; no refresh method is called for this
                ' tab.
                My.Settings.Licence_Service = uctLicenceService.Value
                My.Settings.Save()
                C_Settings.Settings_speichern()

            Case xtpMapConfig.Name
                ' The map name list is rebuilt only for Top50. For other maps, Karten keeps its
                ' previous value.
                Select Case Map
                    Case "Top50"
                        With My.Settings

                            Dim valStr As String = ""
                            Dim valMDB As String = ""
                            For i As Integer = 0 To gvMapName.DataRowCount - 1
                                ' The checked row supplies the first entry; if more than one is
                                ' checked, the last wins. Unchecked names are joined with ";" in
                                ' grid order.
                                If gvMapName.GetDataRow(i)("CHECK") = False Then
                                    valStr += IIf(valStr = "", "", ";") & gvMapName.GetDataRow(i)("NAME").ToString
                                Else
                                    valMDB = gvMapName.GetDataRow(i)("NAME").ToString
                                End If
                            Next
                            ' For example, rows X (checked), Y, Z give "X;Y;Z"; with no row
                            ' checked, the result is "Y;Z" with no leading separator.
                            .Karten = valMDB & IIf(valMDB = "", "", ";") & valStr

                        End With
                End Select

                ' The nine SwissMapField settings are read from rows 0 to 8 of the map's own detail
                ' grid (gvDetailTop50 for Top50, else gvDetail), as for the stored data row below, so
                ' that grid needs at least nine rows whenever the map is not Logiball.
                If Map <> "Logiball" Then
                    Dim gvMapDetail As DevExpress.XtraGrid.Views.Grid.GridView = If(Map = "Top50", gvDetailTop50, gvDetail)
                    With My.Settings
                        ''SwissMap
                        .SwissMapField0 = gvMapDetail.GetDataRow(0)(0).ToString
                        .SwissMapField1 = gvMapDetail.GetDataRow(1)(0).ToString
                        .SwissMapField2 = gvMapDetail.GetDataRow(2)(0).ToString
                        .SwissMapField3 = gvMapDetail.GetDataRow(3)(0).ToString
                        .SwissMapField4 = gvMapDetail.GetDataRow(4)(0).ToString
                        .SwissMapField5 = gvMapDetail.GetDataRow(5)(0).ToString
                        .SwissMapField6 = gvMapDetail.GetDataRow(6)(0).ToString
                        .SwissMapField7 = gvMapDetail.GetDataRow(7)(0).ToString
                        .SwissMapField8 = gvMapDetail.GetDataRow(8)(0).ToString
                    End With
                End If


                With My.Settings

                    ' The map name is stored as a code: SwissMap is "1", Top50 is "2", Logiball is
                    ' "3". Any other name also gives "2".
                    Select Case Map
                        Case "Top50"
                            .Map = "2"
                        Case "Logiball"
                            .Map = "3"
                        Case "SwissMap"
                            .Map = "1"
                        Case Else
                            .Map = "2"
                    End Select

                    .GMap = GMap

                    .GPSBaudRate = cbeGPSRate.SelectedItem
                    .GPSPort = cbePort.SelectedItem
                    ' An empty refresh interval is stored as 0.
                    .GPSInterval = IIf(ucnMapRefreshInterval.Value = "", 0, ucnMapRefreshInterval.Value)
                    .GPSTrack = IIf(uccGPSTrack.ValueChecked = True, "1", "0")
                    .GPSTrackInterval = ucnGPSTrackInterval.Value
                    .GPSTrackUploadInterval = ucnGPSTrackUploadInterval.Value
                    ' These flags mix the number 1 with the string "0". GmapRefresh is inverted:
                    ' ticking the "not refresh" box stores 0.
                    .GMapLargeIcon = IIf(uccGMapLargeIcon.ValueChecked = True, 1, "0")
                    .GMapToolTip_Show = IIf(uccGMapTooltipAlways.ValueChecked = True, 1, "0")
                    .GmapRefresh = IIf(uccGMapNotRefresh.ValueChecked = True, 0, 1)
                    .GmapPoiDrag = IIf(uccGMapPOIDrag.ValueChecked = True, 1, "0")

                    Dim valZoom As String = ""
                    ' The stored zoom level is the row's position plus one, not a cell value, so
                    ' the row order defines the levels. For example, checked rows at positions 9
                    ' and 11 give "10;12".
                    For i As Integer = 0 To gvZoom.DataRowCount - 1
                        If gvZoom.GetDataRow(i)("CHECK") = True Then
                            valZoom += IIf(valZoom = "", "", ";") & i + 1
                        End If
                    Next
                    ' With no zoom row checked, "10;12;14" is stored instead of an empty list.
                    .GMapCacheZoom = IIf(valZoom = "", "10;12;14", valZoom)

                    Dim valToolTip As String = ""
                    For i As Integer = 0 To gvTooltip.DataRowCount - 1
                        valToolTip += IIf(valToolTip = "", "", ";") & gvTooltip.GetDataRow(i)("FIELD").ToString
                    Next
                    ' An empty tooltip list falls back to the two coordinate fields. The label and
                    ' export lists below have no fallback and may be stored empty.
                    .GMapToolTip = IIf(valToolTip = "", "KOORDINATE_X;KOORDINATE_Y", valToolTip)

                    Dim valLabel As String = ""
                    gvMapLabel.FocusInvalidRow()
                    For i As Integer = 0 To gvMapLabel.DataRowCount - 1
                        valLabel += IIf(valLabel = "", "", ";") & gvMapLabel.GetDataRow(i)("FIELD").ToString
                    Next
                    .GMapLabel = valLabel

                    'Exportfields
                    Dim valExp As String = ""
                    ' Posts any open edit in the export field grid; the FIELD values are then
                    ' joined with ";" in grid order.
                    gvLogibalExp.FocusInvalidRow()
                    For i As Integer = 0 To gvLogibalExp.DataRowCount - 1
                        valExp += IIf(valExp = "", "", ";") & gvLogibalExp.GetDataRow(i)("FIELD").ToString
                    Next
                    .LogiballExportFields = valExp

                    .Save()

                End With

                C_Settings.Settings_speichern()
                RefreshKarten()

            Case xtpNummernkreis.Name
                With My.Settings
                    ' Nummernkreis takes the check box value directly, unlike the other flags on
                    ' this tab, which are converted to "1"/"0".
                    .Nummernkreis = uccLieferschein.ValueChecked
                    .NummernkreisVon = uctNummerVon.Value
                    .NummernkreisBis = uctNummerBis.Value
                    .Last_Nr = uctLieferNr.Value
                    .NummernkreisIgnor = IIf(uccIncrementLNr.ValueChecked = True, "1", "0")

                    .ME_FM = ucnFM_ME.Value
                    .ME_RM = ucnRM_ME.Value
                    .ME_SRM = ucnSRM_ME.Value

                    .StuckPflicht = IIf(uccStuckRequired.ValueChecked = True, "1", "0")
                    .KaufNrPflicht = IIf(uccKfnrPflicht.ValueChecked = True, "1", "0")
                    .ListePflicht = IIf(uccListePflicht.ValueChecked = True, "1", "0")
                    .BMLiNamePflicht = IIf(uccBmLiNamePflicht.ValueChecked = True, "1", "0")
                    .LagerplatzPflicht = IIf(uccLagerplatzPflicht.ValueChecked = True, "1", "0")
                    .LieferscheinKopfCopy = IIf(uccCopyLieferKopf.ValueChecked = True, "1", "0")
                    .LieferscheinCreateMulti = IIf(uccCreateLieferscheinMulti.ValueChecked = True, "1", "0")
                    .LieferscheinFertig = IIf(uccLieferFertig.ValueChecked = True, "1", "0")
                    .LieferscheinSync = IIf(uccLieferSync.ValueChecked = True, "1", "0")
                    .LieferscheinCalcMenge = IIf(uccMengeCalc.ValueChecked = True, "1", "0")

                    ' An empty caption is replaced by "Bahnhof".
                    .CaptionLieferplatz = IIf(uctLieferplatzCaption.Value = "", "Bahnhof", uctLieferplatzCaption.Value)

                    ''Lieferscheindruck
                    .RepTemplatePrint = CType(cbeRepPrint.SelectedItem, ComboBoxItem).Value
                End With

                My.Settings.Save()
                C_Settings.Settings_speichern()

                RefreshLieferschein()

            Case xtpErweiterungen.Name
                With My.Settings
                    .RibbonExpButton = IIf(uccRibbonButton.ValueChecked, "1", "0")
                    .RibbonStyle = cbeRibbon.EditValue
                    .midetorSkinMetro = cbeSkin.EditValue

                    ''Detailfenster starten beim 'Neu'
                    .StartDetailForm = IIf(uccStartDetail.ValueChecked = True, "1", "0")

                    Dim valSSL As String = ""
                    ' Each checked item contributes its integer Value, joined with ";" in list
                    ' order. For example, two checked items with values 3072 and 12288 give
                    ' "3072;12288".
                    For i As Integer = 0 To ccbSSLTLSProtokol.Properties.Items.Count - 1
                        Dim protocolValue As Integer = ccbSSLTLSProtokol.Properties.Items.Item(i).Value

                        If ccbSSLTLSProtokol.Properties.Items.Item(i).CheckState = CheckState.Checked Then
                            valSSL += IIf(valSSL = "", "", ";") & protocolValue
                        End If
                    Next
                    ' When nothing is checked, "0" is stored rather than an empty string.
                    If valSSL = "" Then valSSL = "0"
                    .NET_SECURITY_PROTOKOL = valSSL

                    .Save()

                End With

                C_Settings.Settings_speichern()

                RefreshAndereEinstellungen()

                ' Runs after the new protocol list has been saved to My.Settings and after the tab
                ' refresh.
                C_Help.SetNetSecurityProtocol()
        End Select

        ' Runs for every tab, so the whole row is refreshed from My.Settings, including values
        ' saved earlier from other tabs. Row 0 is written without a check, so the table must have
        ' at least one row by now.
        With ds.Tables("EINSTELLUNGEN").Rows(0)

            .Item("LWKNR") = My.Settings.LKWNR
            .Item("BENUTZERNAME") = My.Settings.Benutzer
            .Item("PASSWORT") = My.Settings.Passwort
            .Item("KENNUNG") = My.Settings.Kennung
            .Item("SERVICE") = My.Settings.Service

            ' Tests the current control value rather than the stored setting, matching the check
            ' made when the path tab is saved.
            If Directory.Exists(uctPathXOL.Value) Then .Item("XOLPATH") = My.Settings.XOLPath

            .Item("SWISSMAP") = My.Settings.SwissMap

            .Item("LOGIBALLPATH") = My.Settings.LogiballPfad
            .Item("TOP50MAP") = My.Settings.Top50Map
            .Item("TOP50MDB") = My.Settings.Top50MDB


            .Item("MAP") = My.Settings.Map

            ' The nine field columns come straight from the detail grids, whichever tab is being
            ' saved. For SwissMap or Top50, that grid therefore needs rows 0 to 8 even when
            ' another tab was saved.
            If Map = "SwissMap" Then
                For i As Integer = 0 To 8
                    .Item("SWISSMAPFIELD" & i.ToString) = gvDetail.GetDataRow(i)(0).ToString
                Next
            End If

            If Map = "Top50" Then
                For i As Integer = 0 To 8
                    .Item("SWISSMAPFIELD" & i.ToString) = gvDetailTop50.GetDataRow(i)(0).ToString
                Next
            End If


            .Item("MAILFROM") = My.Settings.MailFrom
            .Item("MAILTO") = My.Settings.MailTo
            ' An empty send flag becomes 0; otherwise the stored 1 is copied.
            .Item("MAILSEND") = IIf(My.Settings.MailSend = "", 0, My.Settings.MailSend)
            .Item("MAILINHALT") = My.Settings.MailInhalt
            .Item("MAILSUBJECT") = My.Settings.MailSubject

            .Item("PROXY_USE") = IIf(My.Settings.Proxy_Use = "", 0, My.Settings.Proxy_Use)
            .Item("PROXY_ADRESS") = My.Settings.Proxy_Address
            .Item("PROXY_PORT") = My.Settings.Proxy_Port
            .Item("PROXY_USER") = My.Settings.Proxy_User
            .Item("PROXY_PASS") = My.Settings.Proxy_Pass

            .Item("ANHANG") = My.Settings.Anhang

            .Item("MAILSEND_WB") = IIf(My.Settings.MailSendWB = "", 0, My.Settings.MailSendWB)
            ' ALLOW_UPD, SMTP_SSL and SMTP_USE_CUSTOM are 1 only when the setting is exactly "1";
            ' any other value, including "", gives 0.
            .Item("ALLOW_UPD") = If(My.Settings.LieferscheinFertig <> "1", 0, 1)

            .Item("SMTP_SSL") = If(My.Settings.SMTP_SSL <> "1", 0, 1)
            .Item("SMTP_USE_CUSTOM") = If(My.Settings.SMTP_USE_CUSTOM <> "1", 0, 1)
            .Item("SMTP_FROMMAIL") = My.Settings.SMTP_FromMail
            .Item("SMTP_PORT") = My.Settings.SMTP_Port
            .Item("SMTP_HOST") = My.Settings.SMTP_Host
            .Item("SMTP_PSW") = My.Settings.SMTP_Psw
            .Item("SMTP_USER") = My.Settings.SMTP_User
        End With

        ' Writes ds with the refreshed EINSTELLUNGEN row back to Data_DispTrans.xml; buttons are
        ' then enabled again.
        C_DataSet.SaveDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)

        'Switch center activated 
        EnableButtons(True)

    End Sub

End Class
