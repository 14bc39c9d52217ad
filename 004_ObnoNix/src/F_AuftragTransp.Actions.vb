Imports DevExpress.XtraBars
Imports PelviRio

Partial Public Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Number proposed for a new note. Last_Nr holds the number the next note gets; with the number
    ''' range on it lies between NummernkreisVon and NummernkreisBis.
    ''' </summary>
    Private strNewNr As String = ""

    ''' <summary>
    ''' Prepares a new note without a grid row. It proposes the number, fills date and truck, takes
    ''' unit and owner from the current disposition, and switches to edit mode with bbiNeu.Tag
    ''' "NEW", which makes GetRestMenge add no own amount back.
    ''' </summary>
    Private Sub CreateNewTransport()
        Dim strNr As String = My.Settings.Last_Nr
        If My.Settings.Nummernkreis = "True" Then
            ' Val reads the leading digits, so Last_Nr "" or "5" with NummernkreisVon "100" gives
            ' "100".
            If strNr = "" OrElse Val(strNr) < Val(My.Settings.NummernkreisVon) Then strNr = My.Settings.NummernkreisVon
            ' Example: NummernkreisBis "200" and Last_Nr "201" show the message and leave no
            ' proposal, so strNewNr is "" and saving does not raise Last_Nr.
            If My.Settings.NummernkreisBis <> "" AndAlso Val(strNr) > Val(My.Settings.NummernkreisBis) Then
                C_MssgBox.ucMssgBox("Der Nummernkreis ist ausgeschöpft (bis " & My.Settings.NummernkreisBis & ").", C_MssgBox.ucMssgBoxTyp.Info, "", "")
                strNr = ""
            End If
        ElseIf strNr = "" Then
            ' Without the number range an empty Last_Nr starts at 1, and any other value is
            ' proposed as it is.
            strNr = "1"
        End If
        ' strNewNr is compared with the number actually used when the note is saved.
        strNewNr = strNr
        uctLieferschein.Value = strNr
        uctLieferschein.Tag = strNr
        ucdAbfuhrdatum.Value = Format(Today, "dd.MM.yyyy")
        uctKennzeichen.Value = My.Settings.LKWNR
        Dim rowD As DataRow = DispositionRow(ID_DISP)
        If rowD IsNot Nothing Then
            ID_WEBFIRMA_OWNER = C_Help.GetRowValue(rowD, "ID_WEBFIRMA_OWNER")
            lcEinheitKub.Text = C_Help.GetRowValue(rowD, "EINHEIT")
            lcEinheitRest.Text = lcEinheitKub.Text
        End If
        SetEmptyLieferschein(ID_DISP)
        bbiNeu.Tag = "NEW"
        EnableButtons(False)
    End Sub

    Private Function DispositionRow(ByVal strID As String) As DataRow
        ' The "0" prefix lets an empty ID pass the check and select ID = 0. A non-numeric ID
        ' returns Nothing, as does a missing table.
        If Not ds.Tables.Contains("DISPOSITION") OrElse Not IsNumeric("0" & strID) Then Return Nothing
        ' Only the first matching row is returned, or Nothing when none matches.
        Return ds.Tables("DISPOSITION").Select("ID = " & CInt("0" & strID)).FirstOrDefault
    End Function

    ''' <summary>
    ''' One grid row per disposition ID (comma list), taking the pile's whole rest; number, date and
    ''' truck come from the editors, the other head fields too when LieferscheinKopfCopy is "1".
    ''' </summary>
    Private Sub PrefillGrid(ByVal IDs As String)
        Dim dt As DataTable = gcTransport.DataSource
        For Each strID As String In Split(IDs, ",")
            Dim rowD As DataRow = DispositionRow(Trim(strID))
            ' IDs without a disposition row are skipped silently, and so is every ID when the grid
            ' table has no TRANS_GUID column.
            If rowD Is Nothing OrElse Not dt.Columns.Contains("TRANS_GUID") Then Continue For
            ' ImportRow copies the disposition's values into same-named columns of the grid table.
            ' The TRANS_ columns are then filled below.
            dt.ImportRow(rowD)
            With dt.Rows(dt.Rows.Count - 1)
                .Item("TRANS_GUID") = Guid.NewGuid.ToString
                .Item("ID_DISPOSITION") = rowD("ID")
                ' The whole rest goes into this transport, e.g. REST_KUBATUR 40 gives
                ' TRANS_KUBATUR 40 and TRANS_REST_KUBATUR 0. A non-numeric rest gives 0.
                .Item("TRANS_KUBATUR") = IIf(IsNumeric(rowD("REST_KUBATUR")), rowD("REST_KUBATUR"), 0)
                .Item("TRANS_REST_KUBATUR") = 0
                .Item("TRANS_LIEFERSCHEIN_NR") = uctLieferschein.Value
                .Item("TRANS_ABFUHRDATUM") = IIf(IsDate(ucdAbfuhrdatum.Value), ucdAbfuhrdatum.Value, Today)
                .Item("TRANS_LKWNR") = uctKennzeichen.Value
                If My.Settings.LieferscheinKopfCopy = "1" Then
                    .Item("TRANS_BAHNHOF") = uctBahnhof.Value
                    .Item("TRANS_WAGGON_NR") = uctWaggon.Value
                    .Item("TRANS_NR_PROT") = uctProtokoll.Value
                    .Item("TRANS_ID_ADR_SW") = uchSagewerk.ValueID
                    .Item("TRANS_ID_VERTRAG_SW") = uchVertragSW.ValueID
                    .Item("TRANS_ID_WALDLAGER") = uchWaldlager.ValueID
                End If
                .Item("TRANS_FERTIG") = IIf(bciFertig.Checked, 1, 0)
                .Item("TRANS_SYNC") = IIf(bciSync.Checked, 1, 0)
            End With
            ' With several IDs, the owner of the last found disposition stays in
            ' ID_WEBFIRMA_OWNER.
            ID_WEBFIRMA_OWNER = C_Help.GetRowValue(rowD, "ID_WEBFIRMA_OWNER")
        Next
        gvTransport.MoveLast()
        ' ID_DISP takes the first listed ID even when that one was skipped.
        ID_DISP = Trim(Split(IDs, ",")(0))
        ' The title shows the grid's total volume, e.g. rows of 12.5 and 20 give "(Menge: 32.50)".
        If dt.Rows.Count > 0 Then Me.Text = "Transport             (Menge: " & Format(dt.Compute("SUM(TRANS_KUBATUR)", ""), "0.00") & ")"
    End Sub

    Private Sub AddDisposition(ByVal IDs As String)
        PrefillGrid(IDs)
        ' Moving to the new row shows it in browse mode, so the edit mode is set again.
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
    End Sub

    ''' <summary>Lookup table: ID and name, of the owner's rows where the table has ID_WEBFIRMA_OWNER and web is not 0.</summary>
    Private Sub HelpTable(ByVal strTable As String, ByVal strField As String, ByVal web As Integer, ByVal Values As DataTable)
        ' The two columns are added before the table check, so the caller gets them even when the
        ' table is missing and no rows are added.
        Values.Columns.Add("ID")
        Values.Columns.Add(strField)
        If Not ds.Tables.Contains(strTable) Then Exit Sub
        ' Example: web 7 keeps only rows whose ID_WEBFIRMA_OWNER is "7". Web 0, or a table without
        ' that column, keeps all rows.
        Dim bolOwner As Boolean = web <> 0 AndAlso ds.Tables(strTable).Columns.Contains("ID_WEBFIRMA_OWNER")
        For Each r As DataRow In ds.Tables(strTable).Rows
            If Not bolOwner OrElse r("ID_WEBFIRMA_OWNER").ToString = web.ToString Then Values.Rows.Add(r("ID").ToString, r(strField).ToString)
        Next
    End Sub

    Private Sub ADR_SW_Help(ByVal web As Integer, ByVal ValueID As Object, ByVal Values As DataTable)
        HelpTable("ADR_SW", "SWNAME", web, Values)
    End Sub

    Private Sub Vertrag_SW_Help(ByVal web As Integer, ByVal ValueID As Object, ByVal Values As DataTable)
        HelpTable("VERTRAG_SW", "VERTRAGNAME", web, Values)
    End Sub

    Private Sub Waldlager_Help(ByVal SelID As Object, ByVal tbl As DataTable)
        HelpTable("WALDLAGER", "LAGERPLATZ", 0, tbl)
    End Sub

    Private Shared Function DbValue(ByVal strValue As String) As Object
        ' An empty editor ID is stored as DBNull instead of "" in the ID columns.
        If strValue = "" Then Return DBNull.Value
        Return strValue
    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        If Not ds.Tables.Contains("DISPOSITION") Then Exit Sub
        Dim strIDs As String = ""
        Dim frmHelp As New F_GridHelp
        Dim bolOK As Boolean = frmHelp.Run(strIDs, ds.Tables("DISPOSITION"), bbiNeu.Caption, False, "DISPO")
        frmHelp.Dispose()
        ' Rows are added only when the dialog is confirmed and strIDs is not empty.
        If bolOK AndAlso strIDs <> "" Then
            EnableButtons(False)
            bbiNeu.Tag = "NEW"
            AddDisposition(strIDs)
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' An empty Tag makes GetRestMenge add the focused row's saved amount back to the
        ' disposition's rest while the row is edited.
        bbiNeu.Tag = ""
        EnableButtons(False)
    End Sub

    ''' <summary>
    ''' Writes the note to AUFTRAG_TRANSPORT: number, date, head fields and flags to all its rows, the
    ''' quantities of the focused row from the editors and of new rows from the grid. The pile's
    ''' REST_KUBATUR becomes the rest left after this transport (GetRestMenge adds the own amount back).
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Nothing is written unless the required fields of both layout groups are filled.
        If Not C_Layout.RequiredCheckDX("", gcKopf) OrElse Not C_Layout.RequiredCheckDX("", gcTransp) Then Exit Sub
        C_DataSet.Create_AUFTRAG_TRANSPORT(ds)
        Dim dtAT As DataTable = ds.Tables("AUFTRAG_TRANSPORT")
        Dim rowFocus As DataRow = If(gvTransport.FocusedRowHandle >= 0, gvTransport.GetDataRow(gvTransport.FocusedRowHandle), Nothing)
        Dim lstRows As New List(Of DataRow)(CType(gcTransport.DataSource, DataTable).Rows.Cast(Of DataRow))
        ' A new note of one disposition has no grid row: it is written from the editors.
        If lstRows.Count = 0 Then lstRows.Add(Nothing)
        For Each rowG As DataRow In lstRows
            Dim strGUID As String = If(rowG Is Nothing, Guid.NewGuid.ToString, rowG("TRANS_GUID").ToString)
            ' Single quotes in the GUID are doubled for the Select filter.
            Dim rowAT As DataRow = dtAT.Select("GUID = '" & Replace(strGUID, "'", "''") & "'").FirstOrDefault
            Dim bolNew As Boolean = rowAT Is Nothing
            If bolNew Then
                rowAT = dtAT.NewRow
                rowAT("GUID") = strGUID
                ' The placeholder uses ID_DISP, and the "0" prefix turns an empty ID into 0.
                rowAT("ID_DISPOSITION") = CInt("0" & If(rowG Is Nothing, ID_DISP, rowG("ID_DISPOSITION").ToString))
                dtAT.Rows.Add(rowAT)
            End If
            ' For the placeholder, rowG and rowFocus are both Nothing when no data row is focused,
            ' so its quantities come from the editors.
            Dim bolThis As Boolean = rowG Is rowFocus
            rowAT("LIEFERSCHEIN_NR") = uctLieferschein.Value
            rowAT("ABFUHRDATUM") = IIf(IsDate(ucdAbfuhrdatum.Value), ucdAbfuhrdatum.Value, DBNull.Value)
            rowAT("BAHNHOF") = uctBahnhof.Value
            rowAT("WAGGON_NR") = uctWaggon.Value
            rowAT("LKWNR") = uctKennzeichen.Value
            rowAT("NR_PROT") = uctProtokoll.Value
            rowAT("ID_ADR_SW") = DbValue(uchSagewerk.ValueID)
            rowAT("ID_VERTRAG_SW") = DbValue(uchVertragSW.ValueID)
            rowAT("ID_WALDLAGER") = DbValue(uchWaldlager.ValueID)
            rowAT("FREITEXT1") = uctKaufNr.Value
            rowAT("FREITEXT2") = uctListe.Value
            rowAT("FREITEXT3") = uctBMLieferant.Value
            rowAT("FREITEXT4") = uctLagerPlatz.Value
            ' Without the setting a note counts as finished / to be synchronised (as RefreshGrid reads it).
            rowAT("FERTIG") = IIf(My.Settings.LieferscheinFertig = "1" AndAlso Not bciFertig.Checked, 0, 1)
            ' Example: LieferscheinSync "1" with bciSync unchecked gives 0. Any other setting
            ' value gives 1 regardless of the box.
            rowAT("SYNC") = IIf(My.Settings.LieferscheinSync = "1" AndAlso Not bciSync.Checked, 0, 1)
            ' The focused row in single-line mode takes its quantities from the editors. In
            ' multi-line mode only new rows take quantities, and those come from the grid.
            If bolThis AndAlso Not bolMultiLine Then
                rowAT("KUBATUR") = c_format.to_decimal(ucnKubatur.Value)
                rowAT("REST_KUBATUR") = c_format.to_decimal(ucnRest.Value)
                rowAT("STUCK") = IIf(ucnStuck.Value = "", DBNull.Value, c_format.to_decimal(ucnStuck.Value))
                rowAT("MENGE_WERKMASS") = IIf(ucnMengeWerk.Value = "", DBNull.Value, c_format.to_decimal(ucnMengeWerk.Value))
                rowAT("ID_T_EINHEIT_WERKMASS") = DbValue(uchEinhWerk.ValueID)
                rowAT("BEMERKUNG") = uctBemerkung.Value
            ElseIf bolNew Then
                rowAT("KUBATUR") = rowG("TRANS_KUBATUR")
                rowAT("REST_KUBATUR") = rowG("TRANS_REST_KUBATUR")
            Else
                ' Existing non-focused rows keep their saved quantities and skip the disposition
                ' update below. Their head fields and flags are already written.
                Continue For
            End If
            Dim rowD As DataRow = DispositionRow(rowAT("ID_DISPOSITION").ToString)
            ' The disposition's rest is overwritten with this note's rest, e.g. rest 15 in the
            ' editor sets REST_KUBATUR to 15.
            If rowD IsNot Nothing Then rowD("REST_KUBATUR") = rowAT("REST_KUBATUR")
        Next
        C_DataSet.SaveDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)

        ' The next number goes up, unless a number other than the proposed one was used and NummernkreisIgnor is "1".
        If bolNewLieferschein AndAlso strNewNr <> "" AndAlso (uctLieferschein.Value = strNewNr OrElse My.Settings.NummernkreisIgnor <> "1") Then
            My.Settings.Last_Nr = CStr(CLng(Val(strNewNr)) + 1)
            My.Settings.Save()
            ' Both My.Settings and the XML file receive the new number.
            C_Settings.Settings_speichern()
        End If
        bolNewLieferschein = False
        bolChange = True
        LieferscheinNr = uctLieferschein.Value
        bbiNeu.Tag = ""
        ' Multi-line mode and the new-note tag are cleared before the grid is reloaded.
        bolMultiLine = False
        LockFiedls()
        RefreshGrid()
        EnableButtons(True)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        bolMultiLine = False
        LockFiedls()
        RefreshGrid()
        ' With an empty grid no row focus change is raised, so the handler is called directly to
        ' clear the editors. The handler reads no event argument.
        If gvTransport.DataRowCount = 0 Then gvTransport_FocusedRowChanged(gvTransport, Nothing)
        EnableButtons(True)
    End Sub

    ''' <summary>Deletes the focused entry; its amount goes back to the pile's rest.</summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvTransport.FocusedRowHandle < 0 OrElse Not ds.Tables.Contains("AUFTRAG_TRANSPORT") Then Exit Sub
        If C_MssgBox.ucMssgBox("Wollen Sie den Eintrag wirklich löschen?", C_MssgBox.ucMssgBoxTyp.Sicher, "", "") <> vbYes Then Exit Sub
        Dim strGUID As String = gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("TRANS_GUID").ToString
        ' Select returns an array, so removing rows inside the loop leaves the iteration intact.
        ' Example: rest 10 and a deleted KUBATUR 25 give rest 35.
        For Each rowAT As DataRow In ds.Tables("AUFTRAG_TRANSPORT").Select("GUID = '" & Replace(strGUID, "'", "''") & "'")
            Dim rowD As DataRow = DispositionRow(rowAT("ID_DISPOSITION").ToString)
            If rowD IsNot Nothing Then rowD("REST_KUBATUR") = C_Help.ConvertStringToDecimal(rowD("REST_KUBATUR").ToString) + C_Help.ConvertStringToDecimal(rowAT("KUBATUR").ToString)
            ds.Tables("AUFTRAG_TRANSPORT").Rows.Remove(rowAT)
        Next
        C_DataSet.SaveDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
        bolChange = True
        RefreshGrid()
        EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruck.ItemClick
        C_PrintXtra.DruckPreview(gcTransport, Me.Text, 1)
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        ' Exports are written below a Druck folder next to the program.
        C_PrintXtra.ExportTo(gcTransport, gvTransport, e.Item, Application.StartupPath & "\Druck")
    End Sub

End Class
