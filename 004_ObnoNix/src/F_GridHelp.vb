' Shows a DataTable as a pick list in a modal ribbon dialog and hands back the chosen row IDs. Run
' passes the caller's table through RefreshGrid into a grid source that starts with a Boolean
' AUSWAHL column. It then applies the layout for "DISPO", "LIEFER" or any other type and blocks in
' ShowDialog. The OK button, double-click and the mark-all/mark-none buttons all act on that
' AUSWAHL column or on the focused row. OK writes comma-separated IDs into the shared ID field and
' sets bolHelp before closing. For "LIEFER" with the finished setting on, OK also writes
' TRANS_FERTIG back to Data_DispTrans.xml, and closing saves the grid layout for "DISPO" and
' "LIEFER".
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Menu

Public Class F_GridHelp
  ''' <summary>
  ''' In/out result. It starts as the caller's value, so closing without OK returns that value
  ''' unchanged; OK overwrites it with the selected IDs, e.g. "17,42".
  ''' </summary>
  Private ID As String = ""
  ''' <summary>
  ''' The caller's original table. bbiOK reads IDs from it by row position, which relies on the grid
  ''' source having been imported from it row for row in the same order.
  ''' </summary>
  Private dt As DataTable
  Private MultiSel As Boolean
  ''' <summary>
  ''' Return value of Run. Only bbiOK sets it True, so closing the dialog any other way yields
  ''' False.
  ''' </summary>
  Private bolHelp As Boolean = False
  Private LayoutXML As String
  Private Typ As String
  ''' <summary>
  ''' True when rows can be checked (multi-select or "DISPO"). Run uses it as the final word on
  ''' whether AUSWAHL is shown and placed first.
  ''' </summary>
  Private CheckBox As Boolean = False

  ''' <summary>
  ''' _ID is ByRef so the selected IDs flow back after the dialog closes. RefreshGrid runs first so
  ''' the grid columns exist before any layout loading or column hiding touches them.
  ''' </summary>
  Public Function Run(ByRef _ID As String, ByVal _dt As DataTable, _caption As String, _multiSel As Boolean, _Typ As String) As Boolean
    ID = _ID
    dt = _dt
    MultiSel = _multiSel
    Typ = _Typ
    If MultiSel = True Or Typ = "DISPO" Then CheckBox = True
    Call RefreshGrid()
    Call EnableButtons(True)
    If Typ = "DISPO" Then
      Me.WindowState = FormWindowState.Maximized

      ' Renaming the grid lets LoadFormDX restore a layout saved under these names. If none exists
      ' for this form, the layout stored for F_Lieferschein is tried instead.
      gcHelp.Name = "gcLieferschein"
      gvHelp.Name = "gvLieferschein"
      If Not LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHelp}) Then
        LoadFormDX(Me, "F_Lieferschein", New DevExpress.XtraGrid.GridControl() {gcHelp})
      End If
    ElseIf Typ = "LIEFER" Then
      ' Form and grid get their own names so the delivery-note layout is saved and loaded
      ' separately. Without a saved layout, only five summary columns stay visible.
      Me.Name = "F_HelpLieferschein"
      gcHelp.Name = "gcTranspLiefer"
      gvHelp.Name = "gvTranspLiefer"
      If Not LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHelp}) Then
        Dim col As String
        'Nur die Anzeigefelder bleiben sichtbar, alle anderen werden ausgeblendet
        For index = 0 To gvHelp.Columns.Count - 1
          col = gvHelp.Columns(index).FieldName
          If col = "TRANS_LIEFERSCHEIN_NR" _
            Or col = "TRANS_LKWNR" _
            Or col = "TRANS_ABFUHRDATUM" _
            Or col = "TRANS_SUM_KUBATUR" _
            Or col = "TRANS_SUM_STUCK" Then
          Else
            gvHelp.Columns(index).Visible = False
          End If
        Next
        gvHelp.BestFitColumns()
      End If
    Else
      ' Generic case: a visible column is hidden when every row is empty. DBNull also prints as
      ' "", so a column holding only nulls disappears too. The grid column index doubles as the
      ' DataRow index, which relies on grid columns being in the source table's column order.
      For index = 0 To gvHelp.Columns.Count - 1
        Dim flag As Boolean = False
        If gvHelp.Columns(index).Visible = True Then
          For i = 0 To gvHelp.DataRowCount - 1
            If Not (gvHelp.GetDataRow(i)(index).ToString = "") Then
              flag = True
              Exit For
            End If
          Next
          gvHelp.Columns(index).Visible = flag
        End If
      Next
      For i = 0 To gvHelp.Columns.Count - 1
        gvHelp.Columns(i).BestFit()
      Next
    End If
    'Ribbonstil anpassen
    Select Case UCase(My.Settings.RibbonStyle)
      Case "DEFAULT"
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Default
      Case "OFFICE2007"
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2007
      Case "OFFICE2010"
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
      Case "MACOFFICE"
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice
      Case "TABLETOFFICE"
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.TabletOffice
      Case "OFFICEUNIVERSAL"
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.OfficeUniversal
      Case Else
        Me.rcGridHelp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2013
    End Select
    'Expand Collaps Button
    Me.rcGridHelp.ShowExpandCollapseButton = If(My.Settings.RibbonExpButton = "1", DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)

    'CheckBox nur anzeigen wenn auswahl möglich ist
    gvHelp.Columns("AUSWAHL").Visible = CheckBox
    ' The visibility assignment just above replaces the one made in RefreshGrid. As a result, only
    ' multi-select or "DISPO" lists show the checkbox, and it is pinned to the first position.
    If CheckBox Then    'nur wenn auswahl möglich ist den Index setzen
      gvHelp.Columns("AUSWAHL").VisibleIndex = 0
    End If
    'Fertig für Lieferschein 
    If Typ = "LIEFER" Then
      ' The finished column appears only for multi-select delivery notes with LieferscheinFertig
      ' set to "1", and is placed right after AUSWAHL.
      gvHelp.Columns("TRANS_FERTIG").Visible = MultiSel And My.Settings.LieferscheinFertig = "1"
      If gvHelp.Columns("TRANS_FERTIG").Visible Then gvHelp.Columns("TRANS_FERTIG").VisibleIndex = 1
    End If

    Me.Text = _caption
    ' Blocks until the form closes; by then bbiOK has stored ID and bolHelp if OK was used.
    Call Me.ShowDialog()
    _ID = ID
    Return Me.bolHelp
  End Function

  ''' <summary>
  ''' Builds a fresh table with Boolean AUSWAHL as the first column, followed by copies of the
  ''' source columns. It fills the table row by row, then sets captions, editors and visibility. The
  ''' local dt shadows the field, so Me.dt is the source and dt is the copy.
  ''' </summary>
  Private Sub RefreshGrid()
    Dim dt As New DataTable
    Dim rep = New RepositoryItemCheckEdit With {.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined,
              .PictureUnchecked = ResizeImage(icCheckBox.Images("unchecked")),
              .PictureChecked = ResizeImage(icCheckBox.Images("checked"))
        }
    Dim repFertig = New RepositoryItemCheckEdit With {.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined,
             .PictureUnchecked = ResizeImage(icCheckBox.Images("unchecked")),
             .PictureChecked = ResizeImage(icCheckBox.Images("checked"))
       }
    dt.Columns.Add("AUSWAHL", GetType(Boolean))
    'Add Columns
    For index = 0 To Me.dt.Columns.Count - 1
      dt.Columns.Add(Me.dt.Columns(index).ColumnName, Me.dt.Columns(index).DataType)
    Next
    'Add Rows
    For row = 0 To Me.dt.Rows.Count - 1
      dt.ImportRow(Me.dt.Rows(row))
      ' With sync on and multi-select, the initial check follows the source's TRANS_SYNC value, so
      ' the source must have that column. Otherwise every row starts checked in multi-select and
      ' unchecked in single-select. Indexing dt.Rows(row) works because the copy started empty and
      ' gains one row per import.
      If My.Settings.LieferscheinSync = "1" And MultiSel Then
        dt.Rows(row)("AUSWAHL") = If(Me.dt.Rows(row)("TRANS_SYNC"), 1, 0)
      Else
        dt.Rows(row)("AUSWAHL") = IIf(MultiSel, 1, 0)
      End If

    Next
    Me.gcHelp.DataSource = dt

    With gvHelp
      For index = 0 To .Columns.Count - 1
        ' Known fields get a display caption from GetColumnName. Any other field is hidden and
        ' locked in place, so unexpected source columns stay out of view by default.
        Select Case .Columns(index).FieldName
          Case "AUSWAHL"
            .Columns(index).Caption = Nothing
            .Columns(index).ToolTip = "Zeige Polter in Karte"
            .Columns(index).ImageAlignment = StringAlignment.Center
            .Columns(index).Image = sicRibbon.ImageSource.Images(20)
          Case "TRANS_FERTIG"
            .Columns(index).Caption = "Fertig"
            .Columns(index).ColumnEdit = repFertig
          Case "ANHANG", "PID", "POLTERNUMMER", "LISTE", "LOS", _
            "HA", "HS", "BEMERKUNG", "KOORDINATE_X", "KOORDINATE_Y", _
            "AUFTRAG", "KUBATUR", "REST_KUBATUR", "ORT", "LANGE", "STK", "EINHEIT",
            "GKL", "LAGERPLATZ", "STKL",
            "VON", "U_VON", "BAHNHOF", "ADR_SW", "ADR_SW_EMAIL", "ADR_WALD", "V_SWNAME",
             "PPBEMERKUNG", "ADR_U_VONANSPRECHPARTNER", "ADR_U_VONTELEFON", "V_SW_ADRANSPRECHPARTNER",
             "V_SW_ADRTELEFON",
             "URGENT",
             "DISP_FAHRER", "ZE_ZERTIFIZIERUNGSART", "BM_ZE_ZERTIFIZIERUNGSART", "ZERTIFIZIERUNG", "GESPRITZT",
            "BMNAME", "BM_KAUFNR",
             "LI_NAME", "BM_LI_NAME", "LI_TEL", "LI_ANSPRECH", "BM_LI_ANSPRECH", "BEREITSTELLUNGSMELDUNG", "LI_REVIER", "BM_LI_REVIER", "ZK_FRIST", "BM_ZK_FRIST", "BM_BEMERKUNG",
            "BIS", "ADR_WALDEMAIL" _
            , "LIEFERSCHEIN_NR", "ABFUHRDATUM", "WAGGON_NR", "FARBE" _
            , "DIREKTION" _
            , "ADR_WALDANSPRECHPARTNER", "ADR_WALDTELEFON" _
            , "BM_ABRECHNUNGSART" _
            , "BM_EIGENTUMSART" _
            , "BM_DATUM_EINSCHLAG", "BM_LI_COSEPAR", "BM_LI_MAIL", "BM_LI_SUBLIEFERANT", "BM_LI_UEBERGABENR", "BM_LI_ANMELDEDAT", _
            "BM_KA_NAME", "BM_KA_STRASSE", "BM_KA_LAND", "BA_KA_PLZ", "BM_KA_ORT", "BM_KA_COSEPAR", "BM_KA_VERTRAGSNR", "BM_KA_UEBERGABEDAT", _
            "BM_ZE_NAME", "BM_ZE_STRASSE", "BM_ZE_LAND", "BM_ZE_PLZ", "BM_ZE_ORT", "BM_ZE_STEUERNUMMER", "BM_ZE_STEUERSATZ", _
            "BM_ZE_BANK", "BM_ZE_KONTO", "BM_ZE_BLZ", "BM_ZE_ZERTIFIZIERUNGSNR", "BM_ZE_VERWENDUNGSZWECK", _
            "BM_ZK_SPEDITEUR", "BM_ZK_COSEPAR", "BM_ZK_TEL", "BM_ZK_VORFALL", _
            "BM_ERSTELLUNGSDATUM", "BM_HIEBSNUMMER", "BM_IBAN", "BM_ZE_SAPNUMMER", "BM_FRACHT_PREIS", "BM_ZE_BETRIEB", "BM_ZE_UID", _
            "BM_LI_PROVISION_NR", "BM_LI_PROVISION_PREIS", "WALDORT"
            .Columns(index).Caption = GetColumnName(.Columns(index).FieldName)
          Case "TRANS_LIEFERSCHEIN_NR", "TRANS_SUM_KUBATUR", "TRANS_SUM_STUCK", "TRANS_ABFUHRDATUM", _
               "TRANS_WAGGON_NR", "TRANS_BAHNHOF", "TRANS_BEMERKUNG", "TRANS_ADR_SW", "TRANS_VERTRAG_SW", "TRANS_LKWNR", "TRANS_NR_PROT"
            .Columns(index).Caption = GetColumnName(.Columns(index).FieldName)
          Case Else
            .Columns(index).Visible = False
            .Columns(index).OptionsColumn.AllowMove = False
        End Select
      Next
      .ClearGrouping()
      gcHelp.ForceInitialize()
      .OptionsSelection.EnableAppearanceFocusedCell = False 'Zeile wird bei Focus nicht markiert
    End With
    ' The custom checkbox editor is attached to AUSWAHL only when there is at least one row.
    If dt.Rows.Count <> 0 Then
      gvHelp.Columns("AUSWAHL").ColumnEdit = rep   'RepositoryItemCheckEdit
    End If
    'Auswahlfeld ausblenden wenn nicht Multisel und Lieferschein
    If Typ = "LIEFER" And Not MultiSel Then 'Markierung ausblenden wenn kein Multiselect und Lieferanfrage
      gvHelp.Columns("AUSWAHL").Visible = False
      gvHelp.Columns("AUSWAHL").OptionsColumn.ShowInCustomizationForm = False
    Else
      gvHelp.Columns("AUSWAHL").Visible = True
    End If
    Call EnableButtons(True)
  End Sub

  ''' <summary>
  ''' Shows the bsiAuswahl item only in multi-select. It also makes AUSWAHL and TRANS_FERTIG the
  ''' only editable columns, so every other cell is read-only.
  ''' </summary>
  Private Sub EnableButtons(value As Boolean)
    bsiAuswahl.Visibility = IIf(MultiSel, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
    For i = 0 To gvHelp.Columns.Count - 1
      Select Case gvHelp.Columns(i).FieldName
        Case "AUSWAHL", "TRANS_FERTIG"
          gvHelp.Columns(i).OptionsColumn.AllowEdit = True
        Case Else
          gvHelp.Columns(i).OptionsColumn.AllowEdit = False
      End Select
    Next

  End Sub

  Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
    Me.Close()
  End Sub

  ''' <summary>
  ''' Collects the result. When AUSWAHL is visible, the IDs of checked rows are joined with commas
  ''' in table order; for example, rows 0 and 2 with IDs 17 and 42 give "17,42". A single-select
  ''' list with nothing checked falls back to the focused row. When AUSWAHL is hidden, only the
  ''' focused row counts.
  ''' </summary>
  Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
    Dim dtHelp As DataTable = CType(gcHelp.DataSource, DataTable)
    ID = ""
    'Wenn die Auswahl Sichtbar ist waren Mehrfachauswahlen möglich
    If gvHelp.Columns("AUSWAHL").Visible Then
      For row = 0 To dtHelp.Rows.Count - 1
        If CType(dtHelp.Rows(row)("AUSWAHL"), Boolean) Then
          ' dtHelp and dt share row positions, so the ID is read from the source table at the same
          ' index.
          ID += IIf(ID = "", "", ",") & dt.Rows(row)("ID").ToString
        End If
      Next
      'Wenn keine Multi Auswahl möglich ist diese OK wie Doppelklick behandeln
      If ID = "" And Not MultiSel Then
        If gvHelp.FocusedRowHandle >= 0 Then 'sonst kann man auf keinen fall aus der Maske kommen
          ID = gvHelp.GetDataRow(gvHelp.FocusedRowHandle)("ID").ToString
        End If
      End If
      'Lieferschein Fertig
      If Typ = "LIEFER" And My.Settings.LieferscheinFertig = "1" Then
        Call UpdateFertigLieferschein(ID, dtHelp)
      End If
    Else
      'Wenn die Auswahl nicht sichtbar ist, ist es reine singel choice
      If gvHelp.FocusedRowHandle >= 0 Then 'sonst kann man auf keinen fall aus der Maske kommen
        ID = gvHelp.GetDataRow(gvHelp.FocusedRowHandle)("ID").ToString
      End If
    End If

    ' Closes with success when an ID was found, or in multi-select even with nothing checked. A
    ' single-select with no usable row leaves the dialog open.
    If ID <> "" Then
      bolHelp = True
      bbiClose.PerformClick()
    Else
      'keine markierung vorgenommen und Mehrfachauswahl war möglich, dann schließen weil beendet werden soll
      If ID = "" AndAlso MultiSel Then
        bolHelp = True
        bbiClose.PerformClick()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Rows with ID "0" or an empty ID are skipped, matching the guard in gvHelp_CellValueChanging.
  ''' The loop index is used as a row handle, so it covers rows in their current view order.
  ''' </summary>
  Private Sub bbiAlleMarkieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleMarkieren.ItemClick
    'Ausgehend von der letzten Zeile sind die ersten beiden Zeilen Summenzeilen
    For i As Integer = 0 To gvHelp.DataRowCount - 1
      With gvHelp
        If .GetDataRow(i)("ID").ToString <> "0" AndAlso .GetDataRow(i)("ID").ToString <> "" Then
          .SetRowCellValue(i, .Columns("AUSWAHL"), 1)
        End If
      End With
    Next
  End Sub

  Private Sub bbiKeineMarkieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKeineMarkieren.ItemClick
    For i As Integer = 0 To gvHelp.DataRowCount - 1
      With gvHelp
        .SetRowCellValue(i, .Columns("AUSWAHL"), 0)
      End With
    Next
  End Sub

  Private Sub gvHelp_CellValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvHelp.CellValueChanging
    ' Rows without a real ID ("0" or empty) are forced back to unchecked. In multi-select the new
    ' value is written at once. In single-select all rows are cleared first, so at most one row
    ' stays checked.
    If e.Column.FieldName = "AUSWAHL" Then
      If gvHelp.GetDataRow(e.RowHandle)("ID").ToString = "0" Or gvHelp.GetDataRow(e.RowHandle)("ID").ToString = "" Then
        gvHelp.SetRowCellValue(e.RowHandle, gvHelp.Columns("AUSWAHL"), 0)
        Exit Sub
      End If
      With Me.gvHelp
        If MultiSel Then
          .SetRowCellValue(e.RowHandle, .Columns("AUSWAHL"), e.Value)
        Else
          For i = 0 To gvHelp.DataRowCount - 1
            gvHelp.SetRowCellValue(i, gvHelp.Columns("AUSWAHL"), 0)
          Next
          .SetRowCellValue(e.RowHandle, .Columns("AUSWAHL"), e.Value)
        End If

      End With
    ElseIf e.Column.FieldName = "TRANS_FERTIG" Then
      ' Commits the finished flag immediately so bbiOK and UpdateFertigLieferschein see it in the
      ' table.
      gvHelp.SetRowCellValue(e.RowHandle, gvHelp.Columns("TRANS_FERTIG"), e.Value)
    End If
  End Sub

  Private Sub gvHelp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvHelp.DoubleClick
    'Wenn -1 zurück gegeben wird wurde auf keine Zeile geklickt. 
    If gvHelp.FocusedRowHandle >= 0 Then 'sonst kann man auf keinen fall aus der Maske kommen
      'Wird der Doppelkick im single Choice Modus ausgeführt so ist die aktuell markierte Zeile zu markieren.
      If gvHelp.Columns("AUSWAHL").Visible And Not MultiSel Then
        For i = 0 To gvHelp.DataRowCount - 1
          gvHelp.SetRowCellValue(i, gvHelp.Columns("AUSWAHL"), 0)
        Next
        gvHelp.SetRowCellValue(gvHelp.FocusedRowHandle, gvHelp.Columns("AUSWAHL"), 1)
      End If
      bbiOK.PerformClick()
    End If

  End Sub

  Private Sub gvHelp_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvHelp.FocusedRowChanged
    Dim i = gvHelp.FocusedRowHandle
  End Sub

  Private Sub gvHelp_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHelp.PopupMenuShowing
    If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then
      Dim Menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
      ' Walks backwards so removing an item doesn't shift items not yet visited. It drops the Find
      ' and group-box entries from the column header menu.
      For i As Integer = Menu.Items.Count - 1 To 0 Step -1
        Dim item As DevExpress.Utils.Menu.DXMenuItem = Menu.Items(i)
        If Object.Equals(item.Tag, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnFind) _
          OrElse Object.Equals(item.Tag, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnGroupBox) Then
          Menu.Items.Remove(item)
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Mit Hilfe des ID Strings alle markierten Datensätze selektieren und bei allen mit den gleichen Lieferschein Nr 
  ''' In der TRANS_DISPO tabelle die Value von TRANS_FERTIG einsetzen. Dies setzt auch bei Root Attribut FERTIG das gleich.
  ''' </summary>
  Private Sub UpdateFertigLieferschein(ID As String, dtG As DataTable)
    ' For each trimmed ID in the list, finds the matching grid rows. It then sets FERTIG to 1 or 0
    ' on every AUFTRAG_TRANSPORT row with the same delivery note number. For example, "5, 9"
    ' updates the notes belonging to IDs 5 and 9.
    If ID <> "" Then
      Dim ds As New DataSet
      Call LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
      Dim dtA As DataTable = ds.Tables("AUFTRAG_TRANSPORT")
      If Not dtA Is Nothing Then
        Dim Selection() As DataRow
        Dim ID_split() As String = Split(ID, ",")
        Dim counts As Integer
        Dim ti As Integer
        For index = 0 To ID_split.Count - 1
          For row = 0 To dtG.Rows.Count - 1
            If dtG.Rows(row)("ID").ToString = Trim(ID_split(index)) Then
              ' Single quotes are doubled so the number forms a valid string literal in the Select
              ' filter expression.
              Selection = dtA.Select("LIEFERSCHEIN_NR='" & dtG.Rows(row)("TRANS_LIEFERSCHEIN_NR").ToString.Replace("'", "''") & "'")
              counts = Selection.Count - 1
              For ti = 0 To counts
                Selection(ti)("FERTIG") = If(dtG.Rows(row)("TRANS_FERTIG"), 1, 0) 'True = 1, False = 0
              Next
            End If
          Next
        Next
      End If
      ' The file is saved even when the table is missing; the ?. operator simply skips
      ' AcceptChanges in that case.
      ds.Tables("AUFTRAG_TRANSPORT")?.AcceptChanges()
      Call SaveDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
    End If
  End Sub

  Private Sub F_GridHelp_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Only the two types that loaded a layout in Run persist it, under the form and grid names
    ' given there.
    If Typ = "DISPO" Then
      SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHelp})
    ElseIf Typ = "LIEFER" Then
      SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHelp})
    End If
  End Sub
End Class
