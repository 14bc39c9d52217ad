' Event handlers of the transport-order form. When the focused grid row changes, the edit fields
' are loaded from that row's DataRow, using the shared DataSet ds to turn IDs into display names.
' The Kubatur and Rest quantity fields keep each other consistent against an available amount
' built from the disposition's REST_KUBATUR. Reports are found as .repx templates under the local
' application data Templates folder and shown in a popup menu. Every print path first has C_Report
' write repDispTrans.xml for the current LieferscheinNr. ID_DISP and LieferscheinNr, set on row
' change, feed the quantity, print and caption code below.
Imports System.Xml
Imports System.IO
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports PelviRio
Imports IxreTro

Partial Public Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' A negative handle means no data row has focus. In that case every field, ID_DISP and
    ''' LieferscheinNr are reset, and the optional free-text fields are set up as for a row without
    ''' a disposition. EnableButtons(True) runs in both branches.
    ''' </summary>
    Private Sub gvTransport_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvTransport.FocusedRowChanged
        If gvTransport.FocusedRowHandle < 0 Then
            uctLieferschein.Value = ""
            uctLieferschein.Tag = ""
            ucdAbfuhrdatum.Value = ""
            uctBahnhof.Value = ""
            uctWaggon.Value = ""
            ucnKubatur.Value = ""
            ucnRest.Value = ""
            ucnStuck.Value = ""
            ucnMengeWerk.Value = ""
            uchEinhWerk.ValueID = ""
            uchEinhWerk.Value = ""
            uctBemerkung.Value = ""
            uctKennzeichen.Value = ""
            uctProtokoll.Value = ""
            uchSagewerk.ValueID = ""
            uchSagewerk.Value = ""
            uchVertragSW.ValueID = ""
            uchVertragSW.Value = ""
            uchWaldlager.Value = ""
            uchWaldlager.ValueID = ""
            uctKaufNr.Value = ""
            uctListe.Value = ""
            uctBMLieferant.Value = ""
            uctLagerPlatz.Value = ""
            ID_DISP = ""
            LieferscheinNr = ""
            bciFertig.Checked = False
            bciSync.Checked = False
            SetEmptyLieferschein("")
            uchWaldlager_ValueChanged()
        Else
            ' Both quantity captions show the unit stored in the row's EINHEIT column.
            lcEinheitKub.Text = gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("EINHEIT").ToString()
            lcEinheitRest.Text = gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("EINHEIT").ToString()

            With gvTransport.GetDataRow(gvTransport.FocusedRowHandle)
                ID_DISP = .Item("ID_DISPOSITION").ToString
                LieferscheinNr = .Item("TRANS_LIEFERSCHEIN_NR").ToString
                ' Tag keeps the last accepted delivery note number, so
                ' uctLieferschein_ValueChanged can put it back when the user declines a manual
                ' change.
                uctLieferschein.Value = .Item("TRANS_LIEFERSCHEIN_NR")
                uctLieferschein.Tag = uctLieferschein.Value
                ucdAbfuhrdatum.Value = Format(.Item("TRANS_ABFUHRDATUM"), "dd.MM.yyyy")
                uctBahnhof.Value = .Item("TRANS_BAHNHOF").ToString
                uctWaggon.Value = .Item("TRANS_WAGGON_NR").ToString
                uctBemerkung.Value = .Item("TRANS_BEMERKUNG").ToString
                uctKennzeichen.Value = .Item("TRANS_LKWNR").ToString
                uctProtokoll.Value = .Item("TRANS_NR_PROT").ToString
                uchSagewerk.ValueID = .Item("TRANS_ID_ADR_SW").ToString
                ' Prefixing "0" turns an empty or DBNull ID into "0", which CInt reads as 0. For
                ' example, "12" becomes "012", which is 12. The same pattern is used for every ID
                ' lookup here.
                uchSagewerk.Value = C_DataSet.ID_Value("ADR_SW", "SWNAME", CInt("0" & .Item("TRANS_ID_ADR_SW").ToString), ds)
                uchVertragSW.ValueID = .Item("TRANS_ID_VERTRAG_SW").ToString
                uchVertragSW.Value = C_DataSet.ID_Value("VERTRAG_SW", "VERTRAGNAME", CInt("0" & .Item("TRANS_ID_VERTRAG_SW").ToString), ds)
                uchWaldlager.ValueID = .Item("TRANS_ID_WALDLAGER").ToString
                uchWaldlager.Value = C_DataSet.ID_Value("WALDLAGER", "LAGERPLATZ", CInt("0" & .Item("TRANS_ID_WALDLAGER").ToString), ds)
                uctKaufNr.Value = .Item("TRANS_FREITEXT1").ToString
                uctListe.Value = .Item("TRANS_FREITEXT2").ToString
                uctBMLieferant.Value = .Item("TRANS_FREITEXT3").ToString
                uctLagerPlatz.Value = .Item("TRANS_FREITEXT4").ToString

                ' With bolMultiLine set, the quantity and Werkmaß fields are not taken from the
                ' row and keep their current contents.
                If Not bolMultiLine Then
                    ucnKubatur.Value = .Item("TRANS_KUBATUR").ToString
                    ucnRest.Value = .Item("TRANS_REST_KUBATUR").ToString
                    ucnStuck.Value = .Item("TRANS_STUCK").ToString
                    ' An empty Werkmaß stays empty instead of being formatted. Any other value is
                    ' shown with two decimals.
                    ucnMengeWerk.Value = If(.Item("TRANS_MENGE_WERKMASS").ToString = "", "", Format(.Item("TRANS_MENGE_WERKMASS"), "0.00"))
                    uchEinhWerk.ValueID = .Item("TRANS_ID_T_EINHEIT_WERKMASS").ToString
                    uchEinhWerk.Value = C_DataSet.ID_Value("T_EINHEIT", "KURZ", CInt("0" & .Item("TRANS_ID_T_EINHEIT_WERKMASS").ToString), ds)
                End If

                ' Called after ID_DISP is set, because the visibility of the optional fields
                ' depends on whether this row has a disposition.
                SetEmptyLieferschein(ID_DISP)

                ' Fertig 
                bciFertig.Checked = CBool(.Item("TRANS_FERTIG"))
                bciSync.Checked = CBool(.Item("TRANS_SYNC"))

                ' Called in both branches, so whatever depends on the storage location follows the
                ' value just loaded or cleared.
                uchWaldlager_ValueChanged()
            End With
        End If

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Each of the four free-text fields is shown and required only when its setting is "1" and the
    ''' row has no disposition (ID "0" or empty). Its layout caption is shown or hidden with it. For
    ''' example, KaufNrPflicht "1" with ID_Disposition "17" hides uctKaufNr and makes it optional.
    ''' </summary>
    Private Sub SetEmptyLieferschein(ID_Disposition As Object)
        Dim bolEmptyLS As Boolean = (ID_Disposition = "0" Or ID_Disposition = "")
        uctKaufNr.Visible = (My.Settings.KaufNrPflicht = "1" And bolEmptyLS)
        uctKaufNr.ValueRequired = (My.Settings.KaufNrPflicht = "1" And bolEmptyLS)
        lcKaufNr.Visible = (My.Settings.KaufNrPflicht = "1" And bolEmptyLS)
        uctListe.Visible = (My.Settings.ListePflicht = "1" And bolEmptyLS)
        uctListe.ValueRequired = (My.Settings.ListePflicht = "1" And bolEmptyLS)
        lcListe.Visible = (My.Settings.ListePflicht = "1" And bolEmptyLS)
        uctBMLieferant.Visible = (My.Settings.BMLiNamePflicht = "1" And bolEmptyLS)
        uctBMLieferant.ValueRequired = (My.Settings.BMLiNamePflicht = "1" And bolEmptyLS)
        lcBMLieferant.Visible = (My.Settings.BMLiNamePflicht = "1" And bolEmptyLS)
        uctLagerPlatz.Visible = (My.Settings.LagerplatzPflicht = "1" And bolEmptyLS)
        uctLagerPlatz.ValueRequired = (My.Settings.LagerplatzPflicht = "1" And bolEmptyLS)
        lcLagerPlatz.Visible = (My.Settings.LagerplatzPflicht = "1" And bolEmptyLS)

    End Sub

    Private Sub ucnKubatur_Leave(sender As Object, e As EventArgs) Handles ucnKubatur.Leave
    End Sub

    ''' <summary>
    ''' Without recalculation mode, Rest is always derived from Kubatur. In recalculation mode, Rest
    ''' edits drive Kubatur through ucnRest_ValueChanged, so Kubatur only fills Rest when Kubatur
    ''' has a value and Rest is still empty.
    ''' </summary>
    Private Sub ucnKubatur_ValueChanged() Handles ucnKubatur.ValueChanged
        If Not bolRecalculMenge Then
            CalcRestmenge()
        Else
            If bolRecalculMenge AndAlso ucnKubatur.Value <> "" AndAlso ucnRest.Value = "" Then
                CalcRestmenge()
            End If
        End If
        ' The plausibility limit depends on the focused row's unit: fm 35, rm 40, srm 90, unless
        ' the matching setting is non-empty. With no focused row the unit is taken as "Fm", and
        ' any other unit keeps 35. For example, unit "RM" with an empty ME_RM and Kubatur 45 gives
        ' 45 > 40, so the user is asked to confirm.
        Dim intPrüfwertME As Integer = 35
        'check maximum for vehicle
        Dim strFahrzeug As String = "Fm"
        If gvTransport.FocusedRowHandle >= 0 Then strFahrzeug = gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("EINHEIT").ToString
        Select Case strFahrzeug.ToLower
            Case "fm"
                intPrüfwertME = IIf(My.Settings.ME_FM = "", 35, My.Settings.ME_FM)
            Case "rm"
                intPrüfwertME = IIf(My.Settings.ME_RM = "", 40, My.Settings.ME_RM)
            Case "srm"
                intPrüfwertME = IIf(My.Settings.ME_SRM = "", 90, My.Settings.ME_SRM)
        End Select

        If c_format.to_decimal(ucnKubatur.Value) > intPrüfwertME Then
            ' Answering No only puts focus back on the field. The entered amount is kept.
            If C_MssgBox.ucMssgBox("Die Abfuhrmenge ist größer als " & intPrüfwertME & " " & strFahrzeug & ". Ist das korrekt?", C_MssgBox.ucMssgBoxTyp.Sicher, "", "") = vbNo Then
                ucnKubatur.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Rest is the available amount minus Kubatur, never below zero. For example, available 30 with
    ''' Kubatur 12.5 gives "17.50", and Kubatur 35 gives "0.00".
    ''' </summary>
    Private Sub CalcRestmenge()

        Dim dMenge As Decimal = GetRestMenge()

        If dMenge - c_format.to_decimal(ucnKubatur.Value) < 0 Then
            ucnRest.Value = Format(0, "0.00")
            Exit Sub
        End If

        ucnRest.Value = Format(Convert.ToDouble(dMenge) - c_format.to_decimal(ucnKubatur.Value), "0.00")
    End Sub

    ''' <summary>
    ''' Kubatur is the available amount minus Rest. It is set to 0 when nothing is available or when
    ''' Rest already covers it all. For example, available 30 with Rest 10 gives 20, and Rest 30
    ''' gives 0.
    ''' </summary>
    Private Sub CalcKubaturmenge()
        Dim dMenge As Decimal = GetRestMenge()

        If dMenge <= 0 Then
            ucnKubatur.Value = 0
            Exit Sub
        End If

        If dMenge - c_format.to_decimal(ucnRest.Value) <= 0 Then
            ucnKubatur.Value = 0
            Exit Sub
        End If

        ucnKubatur.Value = dMenge - c_format.to_decimal(ucnRest.Value)
    End Sub

    ''' <summary>
    ''' The available amount is the disposition's REST_KUBATUR for ID_DISP. When an existing row is
    ''' being edited (bbiNeu.Tag is not "NEW"), that row's stored TRANS_KUBATUR is added, so its own
    ''' quantity counts as available again. For example, REST_KUBATUR 20 with a stored row quantity
    ''' of 8 gives 28, while a new record gives 20.
    ''' </summary>
    Private Function GetRestMenge() As Decimal
        Dim dMengeNow As Decimal = 0
        If bbiNeu.Tag <> "NEW" AndAlso gvTransport.Columns("TRANS_GUID") IsNot Nothing AndAlso gvTransport.FocusedRowHandle >= 0 Then
            Dim strGUID As String = gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("TRANS_GUID")
            If Not IsDBNull(gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("TRANS_KUBATUR")) Then dMengeNow = gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("TRANS_KUBATUR")
        End If
        Dim DmengeDB As Decimal = 0
        ' An empty ID_DISP becomes "0", so the filter reads ID=0. If no row matches, the available
        ' amount stays 0.
        Dim addRows() As DataRow = ds.Tables("DISPOSITION").Select("ID=" & CInt("0" & ID_DISP))
        If addRows.Length > 0 Then
            ' A non-numeric REST_KUBATUR, such as DBNull, counts as 0.
            DmengeDB = IIf(IsNumeric(addRows(0)("REST_KUBATUR")), addRows(0)("REST_KUBATUR"), 0)
        End If
        If bbiNeu.Tag <> "NEW" Then
            DmengeDB = DmengeDB + dMengeNow
        End If
        Return DmengeDB
    End Function

    Private Sub ucnRest_ValueChanged() Handles ucnRest.ValueChanged
        If bolRecalculMenge Then
            CalcKubaturmenge()
        End If
    End Sub

    ''' <summary>
    ''' An empty number is rejected and focus returns to the field. A non-empty change must be
    ''' confirmed. Yes stores the new value in Tag, and No cancels the edit and restores the number
    ''' kept in Tag.
    ''' </summary>
    Private Sub uctLieferschein_ValueChanged() Handles uctLieferschein.ValueChanged
        If uctLieferschein.Value = "" Then
            C_MssgBox.ucMssgBox("Ungültige Daten.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            uctLieferschein.Focus()
        Else
            If C_MssgBox.ucMssgBox("Wollen Sie tatsächlich die Lieferscheinummer manuell ändern?", C_MssgBox.ucMssgBoxTyp.Sicher, "", "") = vbYes Then
                uctLieferschein.Tag = uctLieferschein.Value
            Else
                uctLieferschein.ValueCancel()
                uctLieferschein.Value = uctLieferschein.Tag
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the row is blocked unless bbiClose is enabled. Otherwise FocusedRowChanged would
    ''' reload the fields and replace values being edited.
    ''' </summary>
    Private Sub gvTransport_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvTransport.BeforeLeaveRow
        ' Prüfen ob momentan Editiermodus oder nicht
        ' True  = Bearbeitung Speichern+ OK   bzw. False = abfragen OK
        e.Allow = bbiClose.Enabled
    End Sub


    Private Sub F_AuftragTransp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the form's position and the layout of gcTransport.
        C_Position.SaveFormDX(Me, {gcTransport})
    End Sub

    ''' <summary>
    ''' Links are removed from the last index down, so the indexes still to be removed do not shift.
    ''' The Templates folder is created if it is missing, so GetFiles always has a directory to
    ''' read.
    ''' </summary>
    Private Sub ModifyReportsList()
        'Remove all reports
        For i As Integer = pmReport.ItemLinks.Count - 1 To 0 Step -1
            pmReport.ItemLinks.Remove(pmReport.ItemLinks(i))
        Next
        If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates") Then
            System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates")
        End If
        Dim info As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates")
        Dim reports As FileInfo() = info.GetFiles("*.repx")
        AddReports(pmReport, reports)
    End Sub

    ''' <summary>
    ''' Adds one menu button per template file, then a fixed "Ausdruck" entry at the end. All of
    ''' them share bbiRepDruck_ItemClick, which tells them apart by Name and Caption.
    ''' </summary>
    Private Sub AddReports(ByVal pmReport As DevExpress.XtraBars.PopupMenu, ByVal reports As FileInfo())
        For Each report As FileInfo In reports
            ' The caption is the file name without ".repx" (5 characters). "Lieferschein.repx"
            ' becomes "Lieferschein", and the item is named "bbiR_Lieferschein".
            ' Mono's FileInfo.ToString gives the full path where .NET's (from GetFiles) gives the name: Name is that on both.
            Dim barReport As DevExpress.XtraBars.BarItem = New DevExpress.XtraBars.BarButtonItem(rcLieferschein.Manager, report.Name.Substring(0, report.Name.Length - 5))
            barReport.Name = "bbiR_" & barReport.Caption

            barReport.ImageIndex = 76
            barReport.LargeImageIndex = 78

            pmReport.ItemLinks.Add(barReport)
            AddHandler barReport.ItemClick, AddressOf bbiRepDruck_ItemClick
        Next
        ' "Ausdruck" uses R_DispTrans with its own layout instead of a .repx file. Its name
        ' "bbiR_Ausdruck" is what bbiRepDruck_ItemClick checks for.
        Dim barReport1 As DevExpress.XtraBars.BarItem = New DevExpress.XtraBars.BarButtonItem(rcLieferschein.Manager, "Ausdruck")
        barReport1.Name = "bbiR_" & barReport1.Caption
        barReport1.ImageIndex = 76

        pmReport.ItemLinks.Add(barReport1)
        AddHandler barReport1.ItemClick, AddressOf bbiRepDruck_ItemClick
    End Sub

    ''' <summary>
    ''' Needs a delivery note number. CreateReportXML writes the report data. If it returns False,
    ''' nothing is shown, but the menu is still rebuilt. A template item's caption maps back to its
    ''' file: caption "Lieferschein" loads Templates\Lieferschein.repx. The layout is loaded before
    ''' the XML data is filled in.
    ''' </summary>
    Private Sub bbiRepDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRepDruck.ItemClick
        If LieferscheinNr <> "" Then
            If C_Report.CreateReportXML(LieferscheinNr) Then
                Dim RV As New F_R_PrintRibb
                If e.Item.Name = "bbiR_Ausdruck" Then
                    RV.PrintReport(New R_DispTrans(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates\repDispTrans.xml"))
                Else
                    Dim strRepFullName As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates\" & e.Item.Caption & ".repx"
                    Dim strRepData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates\repDispTrans.xml"

                    Dim rep As New R_DispTrans(strRepData)
                    rep.LoadLayout(strRepFullName)
                    rep.FillXmlData(strRepData)
                    RV.PrintReport(rep)
                End If
                ' The print form is shown modally and disposed once it closes.
                RV.ShowDialog()
                RV.Dispose()
            End If
            ' Druckmenü aufbauen, neu laden
            ModifyReportsList()
        End If
    End Sub

    Private Sub F_AuftragTransp_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Opens the document form for the focused row's delivery note number and GUID. Afterwards ds
    ''' is replaced by a fresh load of Data_DispTrans.xml from the startup folder, so later lookups
    ''' read that file's current content.
    ''' </summary>
    Private Sub bbiCamera_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCamera.ItemClick
        If gvTransport.FocusedRowHandle >= 0 Then
            Dim frmPic As New F_TransDoc
            frmPic.Run(uctLieferschein.Value, gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("TRANS_GUID").ToString)
            frmPic.Dispose()
            ds = New System.Data.DataSet
            C_DataSet.LoadDs(Application.StartupPath.ToString + "\Data_DispTrans.xml", ds)
        End If
    End Sub

    ''' <summary>
    ''' Below 600 pixels of form height, the ribbon is collapsed to leave room for the grid and
    ''' fields.
    ''' </summary>
    Private Sub F_AuftragTransp_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Size.Height < 600 Then
            rcLieferschein.Minimized = True
        Else
            rcLieferschein.Minimized = False
        End If
    End Sub


    Private Sub ucnKubatur_MouseClick(sender As Object, e As MouseEventArgs) Handles ucnKubatur.MouseClick
    End Sub

    Private Sub ucnKubatur_GotFocus(sender As Object, e As EventArgs) Handles ucnKubatur.GotFocus
    End Sub

    Private Sub ucnKubatur_Click(sender As Object, e As EventArgs) Handles ucnKubatur.Click
    End Sub

    Private Sub ucnKubatur_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ucnKubatur.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Prints directly without the menu. The layout used is the .repx in Templates whose full path
    ''' equals RepTemplatePrint. If no such file is there, R_DispTrans is built from the data file
    ''' alone. ReportPrintTool.PrintDialog opens the printer dialog for that report.
    ''' </summary>
    Private Sub bbiPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrint.ItemClick

        If LieferscheinNr <> "" Then
            Dim info As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates")
            Dim strRepLayout As String = ""
            If info.Exists Then
                Dim files As FileInfo() = info.GetFiles("*.repx")
                For i = 0 To files.Count - 1
                    If files(i).FullName = My.Settings.RepTemplatePrint Then
                        strRepLayout = files(i).FullName
                        Exit For
                    End If
                Next
            End If
            If C_Report.CreateReportXML(LieferscheinNr) Then
                Dim strRepData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates\repDispTrans.xml"
                Dim rep As New R_DispTrans(strRepData)
                If strRepLayout <> "" Then
                    rep.LoadLayout(strRepLayout)
                    rep.FillXmlData(strRepData)
                End If
                Dim tl As New ReportPrintTool(rep, False)
                tl.PrintDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a caption for the current disposition from LISTE, LOS and POLTERNUMMER, skipping
    ''' empty parts, then appends the quantity and remaining quantity. For example, LISTE "7", empty
    ''' LOS, POLTERNUMMER "12", KUBATUR 50 and REST_KUBATUR 12 give "Liste: 7 , Polter Nr: 12   (
    ''' Menge: 50 , Restmenge: 12 )". The result is empty when ID_DISP is empty or "0", or when no
    ''' disposition row matches.
    ''' </summary>
    Private Function GetPolterInfoCaption() As String
        Dim result As String = ""
        Dim fertigCaption As String = ""
        If Not (ID_DISP = "" Or ID_DISP = "0") Then
            If ds.Tables.Contains("DISPOSITION") Then
                For j = 0 To ds.Tables("DISPOSITION").Rows.Count - 1
                    ' The row's ID is compared with the string ID_DISP through Visual Basic's
                    ' implicit conversion. The first match ends the search.
                    If ds.Tables("DISPOSITION").Rows(j)("ID") = ID_DISP Then
                        Dim lstFertigInfos As New List(Of String)
                        If C_Help.GetRowValue(ds.Tables("DISPOSITION").Rows(j), "LISTE") <> "" Then lstFertigInfos.Add("Liste: " & C_Help.GetRowValue(ds.Tables("DISPOSITION").Rows(j), "LISTE"))
                        If C_Help.GetRowValue(ds.Tables("DISPOSITION").Rows(j), "LOS") <> "" Then lstFertigInfos.Add("Los: " & C_Help.GetRowValue(ds.Tables("DISPOSITION").Rows(j), "LOS"))
                        If C_Help.GetRowValue(ds.Tables("DISPOSITION").Rows(j), "POLTERNUMMER") <> "" Then lstFertigInfos.Add("Polter Nr: " & C_Help.GetRowValue(ds.Tables("DISPOSITION").Rows(j), "POLTERNUMMER"))
                        fertigCaption = String.Join(" , ", lstFertigInfos.ToArray())

                        Dim dAbfuhrMenge As Decimal = 0 ' menge bereits abgefahren
                        Dim dRestMenge As Decimal = 0   ' Rest von disposition

                        If ds.Tables.Contains("AUFTRAG_TRANSPORT") Then
                            Dim tblAT As DataTable = ds.Tables("AUFTRAG_TRANSPORT")
                            For i As Integer = tblAT.Rows.Count - 1 To 0 Step -1
                                Dim row As DataRow = tblAT.Rows(i)
                                If row.Item("ID_DISPOSITION").ToString = ds.Tables("DISPOSITION").Rows(j)("ID").ToString Then
                                    dAbfuhrMenge = dAbfuhrMenge + IIf(IsNumeric(row.Item("KUBATUR")), row.Item("KUBATUR"), 0)
                                End If
                            Next
                        End If

                        dRestMenge = ds.Tables("DISPOSITION").Rows(j)("REST_KUBATUR")

                        fertigCaption = fertigCaption & "   ( Menge: " & ds.Tables("DISPOSITION").Rows(j)("KUBATUR").ToString & " , Restmenge: " & dRestMenge & " )"

                        result = fertigCaption
                        Exit For
                    End If
                Next

            End If
        End If

        Return result

    End Function

    ''' <summary>
    ''' SaveFormDX runs here and also in F_AuftragTransp_FormClosing.
    ''' </summary>
    Private Sub F_AuftragTransp_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        C_Position.SaveFormDX(Me, {gcTransport})
    End Sub

    Private Sub lcSagewerk_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Works only while saving is enabled and the field is not locked. The lookup list comes from
    ''' Waldlager_Help and opens at the form's position, with the current ID preselected. On OK the
    ''' chosen ID and its storage-location name are written back. Enter is then sent to the focused
    ''' uchWaldlager, as if the user had confirmed the entry.
    ''' </summary>
    Private Sub lcWaldlager_DoubleClick(sender As Object, e As EventArgs) Handles lcWaldlager.Click
        If bbiSpeichern.Enabled Then
            If Not uchWaldlager.ValueLock Then
                uchWaldlager.Focus()
                Dim HelpForm As New IxreTro.GridHelp
                HelpForm.ValueMultiselect = False
                HelpForm.ValueCaptionbOK = "Ok"
                HelpForm.ValueCaptionbCancel = "Abbrechen"

                Dim tblHelp As New DataTable
                ' An empty ID is passed as 0, so the lookup starts with nothing preselected.
                Dim SelID As Object = IIf(uchWaldlager.ValueID = "", 0, uchWaldlager.ValueID)
                Waldlager_Help(SelID, tblHelp)

                If tblHelp.Rows.Count > 0 Then
                    If HelpForm.Run("DE", lcWaldlager.Text, SelID, tblHelp, "", Left, Top, 200, 800, 0, 0, 140) Then

                        uchWaldlager.ValueID = HelpForm.ValueID
                        uchWaldlager.Value = C_DataSet.ID_Value("WALDLAGER", "LAGERPLATZ", CInt("0" & HelpForm.ValueID), ds)

                        SendKeys.Send("{ENTER}")
                    End If
                End If
            End If
        End If
    End Sub

End Class
