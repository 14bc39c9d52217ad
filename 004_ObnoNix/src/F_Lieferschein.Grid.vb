' Rebuilds the grid from the DISPOSITION table in myDataSet and keeps the user's column
' arrangement across the rebuild. The current layout is captured first, because the grid is
' rebound and PopulateColumns recreates every column. The source rows are copied into a new table
' with a leading AUSWAHL check column, with coordinates converted to Decimal and with attachment
' flags looked up in DISPOSITION_DOKUMENTE and POLTER_DOKUMENTE. Captions are then set, unlisted
' columns are hidden, the row with PID equal to SelID is focused, and the saved widths, positions
' and layout are reapplied.
Imports System.Device.Location
Imports System.IO
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports IxreTro
Imports ObnoNix.C_Global
Imports ObnoNix.C_WaldLa
Imports ObnoNix.LBInterface

Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements ILBNavigator

    ''' <summary>
    ''' SelID is compared against the PID column after rebinding. Zero skips refocusing.
    ''' </summary>
    Private Sub RefreshGrid(SelID As Integer)

        Dim ObjListTemp As DataTable = New DataTable
        Dim ObjList As DataTable = New DataTable
        ObjListTemp.Clear()

        Dim LieferscheinSettings As New List(Of ColSettings)
        Dim oStream As Stream = Nothing
        ' On the first call the view has no columns, so nothing is captured and the restore step
        ' near the end is skipped.
        If gvLieferschein.Columns.Count > 0 Then
            For i As Integer = 0 To gvLieferschein.Columns.Count - 1

                ' Only columns that are shown are recorded. Any column absent from this list is
                ' hidden again when the layout is reapplied.
                If gvLieferschein.Columns(i).Visible AndAlso gvLieferschein.Columns(i).VisibleIndex >= 0 Then
                    Dim A_Settings As New ColSettings(gvLieferschein.Columns(i).FieldName,
                                                gvLieferschein.Columns(i).VisibleIndex,
                                                gvLieferschein.Columns(i).Width)

                    LieferscheinSettings.Add(A_Settings)
                End If

            Next

            ' The stream is rewound so that RestoreLayoutFromStream later reads it from the
            ' beginning.
            oStream = New MemoryStream()
            gvLieferschein.SaveLayoutToStream(oStream)
            oStream.Seek(0, System.IO.SeekOrigin.Begin)


        End If

        ' The editor is built on every call but is attached only when the new table has rows.
        Dim chkAuswahl As New RepositoryItemCheckEdit()
        ' set them to checkstyle 
        chkAuswahl.CheckStyle = CheckStyles.Style15
        chkAuswahl.PictureUnchecked = C_Layout.ResizeImage(icCheckBox.Images("unchecked"))
        chkAuswahl.PictureChecked = C_Layout.ResizeImage(icCheckBox.Images("checked"))


        ' Without a DISPOSITION table nothing is rebound, yet the caption and layout steps below
        ' still run on the existing columns.
        If myDataSet.Tables.Contains("DISPOSITION") Then ' Read lieferschein 

            ' AUSWAHL is added before the copied columns, so PopulateColumns makes it the first
            ' grid column.
            ObjList.Columns.Add("AUSWAHL", GetType(Boolean))

            ObjListTemp = myDataSet.Tables("DISPOSITION")

            For x = 0 To ObjListTemp.Columns.Count - 1

                ' Every column whose name contains KOORDINATE is typed Decimal here, including the
                ' WALDLAGER coordinate columns handled in the row loop.
                If ObjListTemp.Columns(x).ColumnName.Contains("KOORDINATE") Then
                    ObjList.Columns.Add(ObjListTemp.Columns(x).ColumnName, GetType(Decimal))
                Else
                    ObjList.Columns.Add(ObjListTemp.Columns(x).ColumnName, ObjListTemp.Columns(x).DataType)
                End If

            Next

            ' ImportRow appends in source order, so ObjList.Rows(i) always corresponds to
            ' ObjListTemp.Rows(i). The source must contain KOORDINATE_X and KOORDINATE_Y.
            For i = 0 To ObjListTemp.Rows.Count - 1
                ObjList.ImportRow(ObjListTemp.Rows(i))
                ' A dot is swapped for a comma before CDec, which parses with the current culture.
                ' For example, "47.5" becomes "47,5" and yields 47.5 only where the comma is the
                ' decimal separator.
                If ObjListTemp.Rows(i)("KOORDINATE_X").ToString <> "" Then
                    ObjList.Rows(i)("KOORDINATE_X") = CDec(Replace(ObjListTemp.Rows(i)("KOORDINATE_X"), ".", ","))
                End If

                If ObjListTemp.Rows(i)("KOORDINATE_Y").ToString <> "" Then
                    ObjList.Rows(i)("KOORDINATE_Y") = CDec(Replace(ObjListTemp.Rows(i)("KOORDINATE_Y"), ".", ","))
                End If
                ' The forest store's coordinates are Decimal too, so they are read the same way.
                For Each strCol In {"WALDLAGER_KOORDINATE_X", "WALDLAGER_KOORDINATE_Y"}
                    If ObjListTemp.Columns.Contains(strCol) AndAlso ObjListTemp.Rows(i)(strCol).ToString <> "" Then ObjList.Rows(i)(strCol) = CDec(Replace(ObjListTemp.Rows(i)(strCol), ".", ","))
                Next
                ' Zero converts to False, so every row starts unchecked.
                ObjList.Rows(i)("AUSWAHL") = 0
            Next

            ' The flag columns are added after the import and set to False for every row. The
            ' ANHANG text columns stay DBNull unless a document is found.
            ObjList.Columns.Add("IST_ANHANG", GetType(Boolean))
            ObjList.Columns.Add("ANHANG")

            ObjList.Columns.Add("IST_ANHANG_POL", GetType(Boolean))
            ObjList.Columns.Add("ANHANG_POL")

            For i = 0 To ObjList.Rows.Count - 1
                ObjList.Rows(i)("IST_ANHANG") = False
                ObjList.Rows(i)("IST_ANHANG_POL") = False

            Next

            If myDataSet.Tables.Contains("DISPOSITION_DOKUMENTE") Then
                Dim dtDOC As DataTable = myDataSet.Tables("DISPOSITION_DOKUMENTE")

                For i = 0 To ObjList.Rows.Count - 1
                    ' Document rows are matched on the row's ID through a DataTable.Select filter
                    ' string. Any match sets the flag and puts an empty string in ANHANG.
                    Dim IstDOC = From row In dtDOC.Select("ID_DISPOSITION =" & ObjList.Rows(i)("ID").ToString) Select row

                    If IstDOC.Count > 0 Then
                        ObjList.Rows(i)("IST_ANHANG") = True
                        ObjList.Rows(i)("ANHANG") = ""
                    End If

                Next

                dtDOC = Nothing
            End If


            If myDataSet.Tables.Contains("POLTER_DOKUMENTE") Then
                Dim dtDOC As DataTable = myDataSet.Tables("POLTER_DOKUMENTE")

                For i = 0 To ObjList.Rows.Count - 1
                    ' The second lookup matches documents by the row's PID against ID_POLTER, not
                    ' by ID.
                    Dim IstDOC = From row In dtDOC.Select("ID_POLTER =" & ObjList.Rows(i)("PID").ToString) Select row

                    If IstDOC.Count > 0 Then
                        ObjList.Rows(i)("IST_ANHANG_POL") = True
                        ObjList.Rows(i)("ANHANG_POL") = ""
                    End If

                Next

                dtDOC = Nothing
            End If


            gcLieferschein.DataSource = ObjList

            ' PopulateColumns rebuilds the columns from ObjList and drops their previous order and
            ' widths, which is why those were saved beforehand.
            gvLieferschein.PopulateColumns()

        End If

        With gvLieferschein

            For i As Integer = 0 To .Columns.Count - 1

                ' Fields named in these cases keep their visibility and get a caption from
                ' C_Help.GetColumnName. Every other field is hidden and cannot be moved.
                Select Case .Columns(i).FieldName
                    Case "AUSWAHL"
                        ' The check column shows only an image and a tooltip in its header, with
                        ' no text.
                        .Columns(i).Caption = Nothing
                        .Columns(i).ToolTip = "Zeige Polter in Karte"
                        .Columns(i).ImageAlignment = StringAlignment.Center
                        .Columns(i).Image = sicRibbon.ImageSource.Images(20)

                    Case "ANHANG", "PID", "DATUM", "DATUM_ANDERUNG", "POLTERNUMMER", "LISTE", "LOS", "HA",
                        "HS", "BEMERKUNG", "KOORDINATE_X", "KOORDINATE_Y", "AUFTRAG", "KUBATUR", "REST_KUBATUR",
                        "ORT", "LANGE", "STK", "EINHEIT", "GKL", "LAGERPLATZ", "STKL", "VON", "U_VON", "BAHNHOF",
                        "ADR_SW", "ADR_SW_EMAIL", "ADR_WALD", "V_SWNAME", "PPBEMERKUNG", "ADR_U_VONANSPRECHPARTNER",
                        "ADR_U_VONTELEFON", "V_SW_ADRANSPRECHPARTNER", "V_SW_ADRTELEFON", "URGENT", "DISP_FAHRER",
                        "ZE_ZERTIFIZIERUNGSART", "BM_ZE_ZERTIFIZIERUNGSART", "ZERTIFIZIERUNG", "GESPRITZT", "BMNAME", "BM_KAUFNR",
                        "LI_NAME", "BM_LI_NAME", "LI_TEL", "LI_ANSPRECH", "BM_LI_ANSPRECH", "BEREITSTELLUNGSMELDUNG",
                        "LI_REVIER", "BM_LI_REVIER", "ZK_FRIST", "BM_ZK_FRIST", "BM_BEMERKUNG", "BIS", "ADR_WALDEMAIL",
                        "ANHANG_POL"
                        .Columns(i).Caption = C_Help.GetColumnName(.Columns(i).FieldName)

                    Case "FARBE", "DIREKTION", "ADR_WALDANSPRECHPARTNER", "ADR_WALDTELEFON",
                        "BM_ABRECHNUNGSART", "BM_EIGENTUMSART", "BM_DATUM_EINSCHLAG", "BM_LI_COSEPAR",
                        "BM_LI_MAIL", "BM_LI_SUBLIEFERANT", "BM_LI_UEBERGABENR", "BM_LI_ANMELDEDAT",
                        "BM_KA_NAME", "BM_KA_STRASSE", "BM_KA_LAND", "BA_KA_PLZ", "BM_KA_ORT",
                        "BM_KA_COSEPAR", "BM_KA_VERTRAGSNR", "BM_KA_UEBERGABEDAT", "BM_ZE_NAME",
                        "BM_ZE_STRASSE", "BM_ZE_LAND", "BM_ZE_PLZ", "BM_ZE_ORT", "BM_ZE_STEUERNUMMER", "BM_ZE_STEUERSATZ",
                        "BM_ZE_BANK", "BM_ZE_KONTO", "BM_ZE_BLZ", "BM_ZE_ZERTIFIZIERUNGSNR", "BM_ZE_VERWENDUNGSZWECK",
                        "BM_ZK_SPEDITEUR", "BM_ZK_COSEPAR", "BM_ZK_TEL", "BM_ZK_VORFALL", "BM_ERSTELLUNGSDATUM",
                        "BM_HIEBSNUMMER", "BM_IBAN", "BM_ZE_SAPNUMMER", "BM_FRACHT_PREIS", "BM_ZE_BETRIEB", "BM_ZE_UID", "BM_LI_PROVISION_NR", "BM_LI_PROVISION_PREIS", "WALDORT"
                        .Columns(i).Caption = C_Help.GetColumnName(.Columns(i).FieldName)


                    Case "WALDLAGER_PNR", "WALDLAGER_LAGERPLATZ", "WALDLAGER_KOORDINATE_X", "WALDLAGER_KOORDINATE_Y"
                        .Columns(i).Caption = C_Help.GetColumnName(.Columns(i).FieldName)


                    Case Else

                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                End Select


            Next

        End With

        gvLieferschein.ClearGrouping()

        ' ForceInitialize makes the rows available before LocateByDisplayText searches them.
        gcLieferschein.ForceInitialize()

        gvLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False


        If SelID <> 0 Then

            ' iRowFound is still 0 when it is passed in, so the search starts at the first row and
            ' compares the PID display text with SelID. A miss returns Integer.MinValue.
            Dim iRowFound As Integer = gvLieferschein.LocateByDisplayText(iRowFound, gvLieferschein.Columns("PID"), SelID)

            If iRowFound <> Integer.MinValue Then
                gvLieferschein.FocusedRowHandle = iRowFound

            End If
        End If

        ' This block depends on AUSWAHL, ANHANG and ANHANG_POL existing, which holds after a
        ' rebind from DISPOSITION.
        If ObjList.Rows.Count <> 0 Then

            If gvLieferschein.Columns.Count > 0 Then

                ' The check editor shows the image-based check boxes, and the two attachment
                ' columns accept edits.
                gvLieferschein.Columns("AUSWAHL").ColumnEdit = chkAuswahl
                gvLieferschein.Columns("ANHANG").OptionsColumn.AllowEdit = True
                gvLieferschein.Columns("ANHANG_POL").OptionsColumn.AllowEdit = True

            End If
        End If



        ' Saved positions and widths are reapplied by field name. A column not in the snapshot,
        ' such as one that was hidden or is newly added, gets VisibleIndex -1 and stays hidden.
        If LieferscheinSettings.Count > 0 Then

            For i As Integer = 0 To gvLieferschein.Columns.Count - 1

                Dim ColName = gvLieferschein.Columns(i).FieldName

                Dim ColSetting = LieferscheinSettings.Where(Function(c) c.ColName = ColName).FirstOrDefault

                If Not ColSetting Is Nothing Then

                    With gvLieferschein.Columns(i)
                        .VisibleIndex = ColSetting.ColIndex
                        .Width = ColSetting.ColWidth
                    End With

                Else
                    gvLieferschein.Columns(i).VisibleIndex = -1

                End If


            Next

            If oStream IsNot Nothing Then

                ' The full saved layout is restored after the per-column settings and can override
                ' them. The stream is rewound again afterwards.
                gvLieferschein.RestoreLayoutFromStream(oStream)
                oStream.Seek(0, System.IO.SeekOrigin.Begin)

            End If

        End If


        ' The buttons are re-enabled once the grid has been rebuilt.
        EnableButtons(True)

    End Sub

End Class
