' Rebuilds the transport grid for the current delivery note from an XML data file beside the
' executable. It copies each DISPOSITION row that a matching AUFTRAG_TRANSPORT row points to into
' a table shaped by GetGridStructure, then writes the transport values into TRANS_ columns on that
' copy. The table is bound to gcTransport, each column gets a caption, a number format and a
' visibility, and the summed transported volume goes into the form title. RefreshGrid uses the
' class fields ds, LieferscheinNr and ID_WEBFIRMA_OWNER. LieferscheinNr must be set before the
' call, and ds and ID_WEBFIRMA_OWNER are replaced by it.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports TorreVan
Imports DevExpress.XtraEditors

Partial Public Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each call rebuilds the grid from the file on disk. Nothing from an earlier load survives,
    ''' because ds and the bound table are both created anew.
    ''' </summary>
    Private Sub RefreshGrid()
        ds = New DataSet
        C_DataSet.LoadDs(Application.StartupPath.ToString & "\" & "Data_DispTrans.xml", ds)
        ' These empty tables are the fallback when the file has no DISPOSITION table. The inner
        ' scan then finds no rows, so no grid rows are produced even if transport rows match.
        Dim dtDISPOSITION As DataTable = New DataTable
        Dim dtDISPOSITIONTransp As DataTable = New DataTable
        If ds.Tables.Contains("DISPOSITION") Then
            dtDISPOSITION = ds.Tables("DISPOSITION")
            ' The returned table must hold ID_HELP, ID_DISPOSITION and every TRANS_ column
            ' assigned below. Otherwise those assignments throw, because ImportRow copies only
            ' columns the target already has.
            dtDISPOSITIONTransp = GetGridStructure(dtDISPOSITION)
        End If
        If Not ds.Tables.Contains("AUFTRAG_TRANSPORT") Then C_DataSet.Create_AUFTRAG_TRANSPORT(ds)

        Dim dtAUFTRAG_TRANSPORT As DataTable = ds.Tables("AUFTRAG_TRANSPORT")
        For ii = 0 To dtAUFTRAG_TRANSPORT.Rows.Count - 1
            Dim rAUFTRAG_TRANSPORT As DataRow = dtAUFTRAG_TRANSPORT.Rows(ii)
            ' Only transport rows whose LIEFERSCHEIN_NR equals the form's LieferscheinNr
            ' contribute rows to the grid.
            If rAUFTRAG_TRANSPORT("LIEFERSCHEIN_NR") = LieferscheinNr Then
                ' Every disposition row is checked against each matching transport row. If two
                ' transport rows reference the same disposition ID, the grid shows two copies of
                ' that disposition, each carrying its own transport values.
                For aa = 0 To dtDISPOSITION.Rows.Count - 1
                    If rAUFTRAG_TRANSPORT("ID_DISPOSITION") = dtDISPOSITION.Rows(aa)("ID") Then
                        ' This is overwritten on every match, so after the loop it holds the owner
                        ' of the last matching disposition row.
                        ID_WEBFIRMA_OWNER = dtDISPOSITION.Rows(aa)("ID_WEBFIRMA_OWNER").ToString
                        ' ImportRow appends the copied row at the end, which is why every
                        ' following assignment addresses the row at index Count - 1.
                        dtDISPOSITIONTransp.ImportRow(dtDISPOSITION.Rows(aa))
                        ' This records the transport row's position in AUFTRAG_TRANSPORT. For
                        ' example, a match on the third transport row stores 2, so a grid row can
                        ' be traced back to its source row.
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("ID_HELP") = ii
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("ID_DISPOSITION") = rAUFTRAG_TRANSPORT("ID_DISPOSITION")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_KUBATUR") = rAUFTRAG_TRANSPORT("KUBATUR")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_REST_KUBATUR") = rAUFTRAG_TRANSPORT("REST_KUBATUR")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_STUCK") = rAUFTRAG_TRANSPORT("STUCK")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_GUID") = rAUFTRAG_TRANSPORT("GUID")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_ABFUHRDATUM") = rAUFTRAG_TRANSPORT("ABFUHRDATUM")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_WAGGON_NR") = rAUFTRAG_TRANSPORT("WAGGON_NR")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_LIEFERSCHEIN_NR") = rAUFTRAG_TRANSPORT("LIEFERSCHEIN_NR")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_BAHNHOF") = rAUFTRAG_TRANSPORT("BAHNHOF")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_BEMERKUNG") = rAUFTRAG_TRANSPORT("BEMERKUNG")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_ID_ADR_SW") = rAUFTRAG_TRANSPORT("ID_ADR_SW")
                        ' ID_WALDLAGER is optional in the file. When the column is absent, an
                        ' empty string is stored instead of throwing.
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_ID_WALDLAGER") = If(rAUFTRAG_TRANSPORT.Table.Columns.Contains("ID_WALDLAGER"), rAUFTRAG_TRANSPORT("ID_WALDLAGER"), "")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_ID_VERTRAG_SW") = rAUFTRAG_TRANSPORT("ID_VERTRAG_SW")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_NR_PROT") = rAUFTRAG_TRANSPORT("NR_PROT")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_MENGE_WERKMASS") = rAUFTRAG_TRANSPORT("MENGE_WERKMASS")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_ID_T_EINHEIT_WERKMASS") = rAUFTRAG_TRANSPORT("ID_T_EINHEIT_WERKMASS")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_LKWNR") = rAUFTRAG_TRANSPORT("LKWNR")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_FREITEXT1") = rAUFTRAG_TRANSPORT("FREITEXT1")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_FREITEXT2") = rAUFTRAG_TRANSPORT("FREITEXT2")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_FREITEXT3") = rAUFTRAG_TRANSPORT("FREITEXT3")
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_FREITEXT4") = rAUFTRAG_TRANSPORT("FREITEXT4")
                        ' FERTIG defaults to 1 both when the column is missing and when the value
                        ' is DBNull. Otherwise the stored value is copied unchanged.
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_FERTIG") = If(rAUFTRAG_TRANSPORT.Table.Columns.Contains("FERTIG"), If(IsDBNull(rAUFTRAG_TRANSPORT("FERTIG")), 1, rAUFTRAG_TRANSPORT("FERTIG")), 1)
                        ' SYNC follows the same defaulting as FERTIG: a missing column or DBNull
                        ' gives 1.
                        dtDISPOSITIONTransp.Rows(dtDISPOSITIONTransp.Rows.Count - 1)("TRANS_SYNC") = If(rAUFTRAG_TRANSPORT.Table.Columns.Contains("SYNC"), If(IsDBNull(rAUFTRAG_TRANSPORT("SYNC")), 1, rAUFTRAG_TRANSPORT("SYNC")), 1)
                    End If
                Next
            End If
        Next
        ' The column loop below works on whatever columns the view holds after this binding.
        gcTransport.DataSource = dtDISPOSITIONTransp
        With gvTransport
            For i = 0 To .Columns.Count - 1
                ' TRANS_ columns carry the transport values. Named ones take their captions from
                ' the form's layout labels, and the volume columns get two decimals.
                If .Columns(i).FieldName.StartsWith("TRANS_") Then
                    Select Case .Columns(i).FieldName
                        Case "TRANS_KUBATUR"
                            .Columns(i).Caption = "Transp. " & lcKubatur.Text
                            C_Layout.gvColumnFormat(.Columns(i), "0.00")
                        Case "TRANS_REST_KUBATUR"
                            .Columns(i).Caption = "Transp ." & lcRest.Text
                            C_Layout.gvColumnFormat(.Columns(i), "0.00")
                        Case "TRANS_ABFUHRDATUM"
                            .Columns(i).Caption = lcAbfuhrdatum.Text
                        Case "TRANS_STUCK"
                            .Columns(i).Caption = "Transp ." & lcStuck.Text
                        Case "TRANS_LIEFERSCHEIN_NR"
                            .Columns(i).Caption = lcLieferschein.Text
                        Case "TRANS_BAHNHOF"
                            .Columns(i).Caption = lcBahnhofCaption.Text
                        Case "TRANS_BEMERKUNG"
                            .Columns(i).Caption = lcBemerkung.Text
                        Case "TRANS_NR_PROT"
                            .Columns(i).Caption = lcProtokoll.Text
                        Case "TRANS_MENGE_WERKMASS"
                            .Columns(i).Caption = lcMengeWerk.Text
                        Case "TRANS_LKWNR"
                            .Columns(i).Caption = lcKennzeichen.Text
                        Case "TRANS_WAGGON_NR"
                            .Columns(i).Caption = lcWaggon.Text
                        ' Unlisted TRANS_ columns are hidden, for example TRANS_GUID, TRANS_FERTIG
                        ' and TRANS_SYNC.
                        Case Else
                            .Columns(i).Visible = False
                    End Select
                Else
                    ' Non-TRANS_ columns come from the copied disposition row and receive fixed
                    ' captions.
                    Select Case .Columns(i).FieldName
                        Case "REST_KUBATUR"
                            .Columns(i).Caption = "Polter Restmenge "
                            C_Layout.gvColumnFormat(.Columns(i), "0.00")
                            ' The disposition's remaining volume is formatted but hidden. Only the
                            ' transport's TRANS_REST_KUBATUR is shown.
                            .Columns(i).Visible = False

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
                            C_Layout.gvColumnFormat(.Columns(i), "0.00")

                        Case "ORT"
                            .Columns(i).Caption = "Ort"
                        Case "LANGE"
                            .Columns(i).Caption = "Länge"
                            C_Layout.gvColumnFormat(.Columns(i), "0")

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
                            ' This caption comes from application settings, so it can differ
                            ' between installations.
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
                        Case "BMNAME"
                            .Columns(i).Caption = "BM Nr."
                        Case "LI_TEL"
                            .Columns(i).Caption = "BM Telefon Nr."
                        Case "LI_ANSPRECH"
                            .Columns(i).Caption = "BM Ansprechp."
                        Case "ZK_FRIST"
                            .Columns(i).Caption = "BM Abfuhrfrist"
                        Case "BM_BEMERKUNG"
                            .Columns(i).Caption = "BM Bemerkung"
                        Case "BIS"
                            .Columns(i).Caption = "DatBis"
                        ' Anything not listed is hidden, including the helper columns ID_HELP and
                        ' ID_DISPOSITION.
                        Case Else
                            .Columns(i).Visible = False
                    End Select
                End If
            Next
        End With

        ' Focus is first cleared and then moved to the last row, so the newest transport entry is
        ' the one focused.
        gvTransport.FocusInvalidRow()
        gvTransport.MoveLast()
        Dim decSum As Decimal
        ' The total covers the rows the view currently holds, addressed by data-row handles 0 to
        ' DataRowCount - 1. For example, rows with 12.5 and 7.25 give 19.75.
        For ii = 0 To gvTransport.DataRowCount - 1
            ' An empty or DBNull TRANS_KUBATUR turns into "" and adds nothing to the total.
            Dim sKubatur As String = gvTransport.GetDataRow(ii)("TRANS_KUBATUR").ToString
            ' CDbl yields a Double, which is widened into the Decimal total on each addition.
            If sKubatur <> "" Then decSum += CDbl(sKubatur)
        Next
        ' The total is shown with two decimals. A grid with no rows shows 0.00.
        Me.Text = "Transport             (Menge: " & Format(decSum, "0.00") & ")"
    End Sub
End Class
