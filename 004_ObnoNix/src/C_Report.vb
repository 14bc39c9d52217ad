' Builds an XML data file for one delivery-note number from a dataset loaded from
' Data_DispTrans.xml, then renders it through R_DispTrans into a PDF and returns that PDF as a
' Base64 string. GetReportToBinary calls CreateReportXML, which prepares the folder and calls
' InitReportXML to write repDispTrans.xml; the report is then built from that file and exported.
' All steps share the folder in strXMLPath and the fixed file name repDispTrans.xml, so each run
' replaces the previous file. Because the old file is deleted before anything is written, its
' existence afterwards is the only success signal the callers check.
Imports System.IO

Public Class C_Report
    ''' <summary>
    ''' Working folder for the generated XML and the temporary PDF. It is fixed once per process
    ''' from the local application data folder and is never changed afterwards.
    ''' </summary>
    Private Shared strXMLPath As String = String.Concat(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "\Disptrans\Templates")

    ''' <summary>
    ''' Returns False when the folder or the old file cannot be handled, or when either required
    ''' table is missing. True only when InitReportXML wrote the file, which it does not when no
    ''' transport matches.
    ''' </summary>
    Public Shared Function CreateReportXML(LieferNr As String) As Boolean
        ' Stays False when the folder step fails, because Exit Function at the catch returns the
        ' default.
        Dim blnReturn As Boolean = False
        Try
            ' The folder must exist before the delete below and before doc.Save in InitReportXML,
            ' which writes into it without creating it.
            If Not IO.Directory.Exists(strXMLPath) Then
                IO.Directory.CreateDirectory(strXMLPath)
            End If
            ' Removing the previous file matters. Without it, a file from an earlier delivery note
            ' would make the File.Exists check below return True even when InitReportXML wrote
            ' nothing for this number.
            If IO.File.Exists(strXMLPath & "\repDispTrans.xml") Then
                IO.File.Delete(strXMLPath & "\repDispTrans.xml")
            End If
        Catch ex As Exception
            ' Any IO error is shown to the user and ends the call with False, before any data is
            ' loaded.
            C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Function
        End Try

        Dim theDs As New DataSet
        ' The dataset is read from the application's own folder, not from strXMLPath.
        Call C_DataSet.LoadDs(Application.StartupPath.ToString & "\Data_DispTrans.xml", theDs)
        ' InitReportXML reads both tables without checking that they exist, so the check has to
        ' happen here.
        If Not theDs Is Nothing AndAlso (theDs.Tables.Contains("DISPOSITION") And theDs.Tables.Contains("AUFTRAG_TRANSPORT")) Then
            Call InitReportXML(strXMLPath & "\repDispTrans.xml", LieferNr, theDs)
            ' Success is judged only by the file's presence, since InitReportXML returns nothing
            ' and exits silently when no transport matches.
            blnReturn = IO.File.Exists(strXMLPath & "\repDispTrans.xml")
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' The document has one header part, built from the first matching transport row and the
    ''' optional company/driver row. After that comes one TRANSPORT element for each row of
    ''' AUFTRAG_TRANSPORT whose LIEFERSCHEIN_NR equals LiefrNr. Each TRANSPORT element is enriched
    ''' from its DISPOSITION row when one exists.
    ''' </summary>
    Private Shared Sub InitReportXML(strPath As String, LiefrNr As String, ds As DataSet)
        ' Single quotes are doubled for the filter expression. For example, O'12 becomes
        ' LIEFERSCHEIN_NR = 'O''12', so the quote cannot end the string literal early.
        Dim rowThe() As DataRow = ds.Tables("AUFTRAG_TRANSPORT").Select("LIEFERSCHEIN_NR = '" & Replace(LiefrNr, "'", "''") & "'")
        ' With no matching transport, no file is saved, and CreateReportXML then returns False.
        If rowThe.Count = 0 Then
            Exit Sub
        End If
        Dim rowWebFirmaFahrer As DataRow = Nothing
        ' Only the first row of WEBFIRMA_FAHRER is used. When the table is absent, all company
        ' fields below are written as empty strings.
        If ds.Tables.Contains("WEBFIRMA_FAHRER") Then
            rowWebFirmaFahrer = ds.Tables("WEBFIRMA_FAHRER").Rows(0)
        End If
        ' The root holds the header elements FAHRER and AUFTRAG_TRANSPORT, and the TRANSPORT
        ' elements are appended after them in the loop.
        Dim doc = New XDocument(New XDeclaration("1.0", "utf-8", Nothing))
        ' Header values come from settings, the first company row and rowThe(0) only. The name
        ' lookups for sawmill, contract and forest store run only when their ID text is non-empty,
        ' because CInt would fail on an empty string.
        doc.Add(New XElement(XName.Get("DISPTRANS", ""),
            New XElement(XName.Get("FAHRER", ""),
                New XElement(XName.Get("LWK_NR", ""), My.Settings.LKWNR),
                New XElement(XName.Get("BENUTZERNAME", ""), My.Settings.Benutzer),
                New XElement(XName.Get("FIRMA_NR", ""), If(rowWebFirmaFahrer IsNot Nothing, rowWebFirmaFahrer("FIRMA_NR").ToString, "")),
                New XElement(XName.Get("FIRMA_NAME", ""), If(rowWebFirmaFahrer IsNot Nothing, rowWebFirmaFahrer("FIRMA").ToString, "")),
                New XElement(XName.Get("FIRMA_STRASSE", ""), If(rowWebFirmaFahrer IsNot Nothing, rowWebFirmaFahrer("STRASSE").ToString, "")),
                New XElement(XName.Get("FIRMA_PLZ", ""), If(rowWebFirmaFahrer IsNot Nothing, rowWebFirmaFahrer("PLZ").ToString, "")),
                New XElement(XName.Get("FIRMA_ORT", ""), If(rowWebFirmaFahrer IsNot Nothing, rowWebFirmaFahrer("ORT").ToString, "")),
                New XElement(XName.Get("FAHRER_LANGNAME", ""), If(rowWebFirmaFahrer IsNot Nothing, If(rowWebFirmaFahrer.Table.Columns.Contains("FAHRER_LANGNAME"), rowWebFirmaFahrer("FAHRER_LANGNAME").ToString, ""), "")),
                New XElement(XName.Get("FAHRER_TEL", ""), If(rowWebFirmaFahrer IsNot Nothing, If(rowWebFirmaFahrer.Table.Columns.Contains("FAHRER_TEL"), rowWebFirmaFahrer("FAHRER_TEL").ToString, ""), "")),
                New XElement(XName.Get("FAHRER_LOCALNAME", ""), C_SharedData.FahrerLocalName)
            ),
            New XElement(XName.Get("AUFTRAG_TRANSPORT", ""),
                New XElement(XName.Get("LIEFERSCHEIN_NR", ""), rowThe(0)("LIEFERSCHEIN_NR").ToString),
                New XElement(XName.Get("ABFUHRDATUM", ""), C_Layout.FormatString(rowThe(0)("ABFUHRDATUM"), "dd.MM.yyy")),
                New XElement(XName.Get("BAHNHOF", ""), rowThe(0)("BAHNHOF").ToString),
                New XElement(XName.Get("WAGGON_NR", ""), rowThe(0)("WAGGON_NR").ToString),
                New XElement(XName.Get("SAEGEWERK", ""), If(rowThe(0)("ID_ADR_SW").ToString = "", "", C_DataSet.ID_Value("ADR_SW", "SWNAME", CInt(rowThe(0)("ID_ADR_SW").ToString), ds))),
                New XElement(XName.Get("VERTRAG_SW", ""), If(rowThe(0)("ID_VERTRAG_SW").ToString = "", "", C_DataSet.ID_Value("VERTRAG_SW", "VERTRAGNAME", CInt(rowThe(0)("ID_VERTRAG_SW").ToString), ds))),
                New XElement(XName.Get("WALDLAGER", ""), If(C_Help.GetRowValue(rowThe(0), "ID_WALDLAGER") = "", "", C_DataSet.ID_Value("WALDLAGER", "LAGERPLATZ", CInt(C_Help.GetRowValue(rowThe(0), "ID_WALDLAGER")), ds)))
            )
        ))
        ' Each pass appends a new TRANSPORT element to the root. Transport elements are added in
        ' row order, so ElementAt(i) always addresses the element created for rowThe(i).
        For i As Integer = 0 To rowThe.Count - 1
            doc.Elements(XName.Get("DISPTRANS", "")).ElementAt(0).Add(New XElement(XName.Get("TRANSPORT", ""), ""))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("ID_DISPOSITION", ""), rowThe(i)("ID_DISPOSITION").ToString))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("PROTOKOLL_NR", ""), rowThe(i)("NR_PROT").ToString))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("LKW_NR", ""), rowThe(i)("LKWNR").ToString))
            ' KUBATUR and REST_KUBATUR pass through C_Layout.FormatString with the pattern 0.00.
            ' The other transport fields are copied as raw text.
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("KUBATUR", ""), C_Layout.FormatString(rowThe(i)("KUBATUR").ToString, "0.00")))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("STUCK", ""), rowThe(i)("STUCK").ToString))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("REST_KUBATUR", ""), C_Layout.FormatString(rowThe(i)("REST_KUBATUR").ToString, "0.00")))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BEMERKUNG", ""), rowThe(i)("BEMERKUNG").ToString))
            ' The coordinates may be missing from the table, so CheckColumns turns an absent
            ' column into an empty element instead of an exception.
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("KOORDINATE_X", ""), CheckColumns(rowThe(i), "KOORDINATE_X")))
            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("KOORDINATE_Y", ""), CheckColumns(rowThe(i), "KOORDINATE_Y")))
            ' The leading 0 keeps the filter valid when ID_DISPOSITION is empty, which gives ID =
            ' 0. For an ID of 17 the filter is ID = 017, which still compares equal to 17.
            Dim theDispo() As DataRow = ds.Tables("DISPOSITION").Select("ID = 0" & rowThe(i)("ID_DISPOSITION").ToString)
            ' Without a matching disposition, the TRANSPORT element keeps only the transport
            ' fields written above.
            If theDispo.Count > 0 Then
                Dim rowD As DataRow = theDispo(0)
                Dim decRest As Decimal = 0
                ' Dispositions are grouped by BM_KAUFNR when that column exists and by BMNAME
                ' otherwise. The same choice is used in the Select below.
                Dim strCurrBN = If(rowD.Table.Columns.Contains("BM_KAUFNR"), rowD("BM_KAUFNR").ToString, rowD("BMNAME").ToString)
                ' An empty group key leaves decRest at 0, so BM_REST_KUBATUR is written as 0.
                If strCurrBN <> "" Then
                    'summarizing the REST_KUBATUR
                    Dim rowSame() As DataRow
                    If rowD.Table.Columns.Contains("BM_KAUFNR") Then
                        rowSame = ds.Tables("DISPOSITION").Select("BM_KAUFNR = '" & Replace(strCurrBN, "'", "''") & "'")
                    Else
                        rowSame = ds.Tables("DISPOSITION").Select("BMNAME = '" & Replace(strCurrBN, "'", "''") & "'")
                    End If
                    ' decRest sums, over every disposition in the group, its REST_KUBATUR minus
                    ' the KUBATUR of all transports on it. For example, disposition A has rest 10
                    ' with transports of 3 and 2, and disposition B has rest 5 with no transports.
                    ' That gives (10-5)+(5-0)=10.
                    For iSame As Integer = 0 To rowSame.Count - 1
                        decRest += rowSame(iSame)("REST_KUBATUR")
                        Dim intIDSame As Integer = CInt(rowSame(iSame)("ID"))
                        ' This looks at the whole AUFTRAG_TRANSPORT table, not only the rows of
                        ' the current delivery note, so transports on other notes also reduce the
                        ' rest.
                        Dim rowATS() As DataRow = ds.Tables("AUFTRAG_TRANSPORT").Select("ID_DISPOSITION = " & rowSame(iSame)("ID"))
                        Dim decKubATS As Decimal = 0
                        For iATS As Integer = 0 To rowATS.Count - 1
                            ' An empty KUBATUR counts as 0, so a transport without a volume does
                            ' not break the sum.
                            decKubATS += IIf(rowATS(iATS)("KUBATUR").ToString = "", 0, rowATS(iATS)("KUBATUR"))
                        Next
                        ' The transport volume is subtracted once per disposition, after its own
                        ' REST_KUBATUR has been added.
                        decRest = decRest - decKubATS
                    Next
                End If

                ' The DISP_ fields are copied by fixed column names. DataRow indexing throws for a
                ' column that is absent, so DISPOSITION must contain every one of these columns.
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_ID", ""), rowD("ID").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_PID", ""), rowD("PID").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_POLTERNUMMER", ""), rowD("POLTERNUMMER").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_LISTE", ""), rowD("LISTE").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_AUFTRAG", ""), rowD("AUFTRAG").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_LOS", ""), rowD("LOS").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_DATUM_VON", ""), rowD("VON").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_POLTER_MENGE", ""), rowD("KUBATUR").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_BAHNHOF", ""), rowD("BAHNHOF").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_SAEGEWERK", ""), rowD("ADR_SW").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_BEMERKUNG", ""), rowD("BEMERKUNG").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_KOORDINATE_X", ""), rowD("KOORDINATE_X").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_KOORDINATE_Y", ""), rowD("KOORDINATE_Y").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_VERTRAGSAEGE", ""), rowD("V_SWNAME").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_REST_MENGE", ""), rowD("REST_KUBATUR").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_ORT", ""), rowD("ORT").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_STK", ""), rowD("STK").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_HA", ""), rowD("HA").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_HS", ""), rowD("HS").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_GKL", ""), rowD("GKL").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_STKL", ""), rowD("STKL").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_LAENGE", ""), rowD("LANGE").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_UBERNAHME_VON", ""), rowD("U_VON").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_ADDRESSE_WB", ""), rowD("ADR_WALD").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_LAGERPLATZ", ""), rowD("LAGERPLATZ").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_BEMERKUNG_POLTER", ""), rowD("PPBEMERKUNG").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_FARBE", ""), rowD("FARBE").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_EINHEIT", ""), rowD("EINHEIT").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_UBERHNAHME_VON_ANSPRECHPARTNER", ""), rowD("ADR_U_VONANSPRECHPARTNER").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_UBERHNAHME_VON_TELEFON", ""), rowD("ADR_U_VONTELEFON").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_WB_ANSPRECHPARTNER", ""), rowD("ADR_WALDANSPRECHPARTNER").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_WB_TELEFON", ""), rowD("ADR_WALDTELEFON").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_V_SW_ANSPRECHPARTNER", ""), rowD("V_SW_ADRANSPRECHPARTNER").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_V_SW_TELEFON", ""), rowD("V_SW_ADRTELEFON").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_DRINGEND", ""), rowD("URGENT").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_GESPRITZT", ""), rowD("GESPRITZT").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_ZERTIFIZIERUNG", ""), rowD("ZERTIFIZIERUNG").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_FAHRER", ""), rowD("DISP_FAHRER").ToString))
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("DISP_WALDORT", ""), rowD("WALDORT").ToString))
                ' Every column whose name starts with BM_ is copied under its own name. A few
                ' unprefixed columns are written under BM_ names instead, so BMNAME appears as
                ' BM_KAUFNR and BEREITSTELLUNGSMELDUNG appears as BM_LI_NAME.
                For j As Integer = 0 To rowD.Table.Columns.Count - 1
                    If rowD.Table.Columns(j).ColumnName.StartsWith("BM_") Then
                        ' The element name is taken directly from the column name, with no
                        ' namespace, so the column names must be valid XML names.
                        doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get(rowD.Table.Columns(j).ColumnName), rowD(rowD.Table.Columns(j).ColumnName).ToString))
                    Else
                        Select Case rowD.Table.Columns(j).ColumnName
                            Case "BMNAME"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_KAUFNR", ""), rowD("BMNAME").ToString))
                            Case "BEREITSTELLUNGSMELDUNG"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_LI_NAME", ""), rowD("BEREITSTELLUNGSMELDUNG").ToString))
                            Case "LI_ANSPRECH"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_LI_ANSPRECH", ""), rowD("LI_ANSPRECH").ToString))
                            Case "LI_TEL"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_LI_TEL", ""), rowD("LI_TEL").ToString))
                            Case "LI_REVIER"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_LI_REVIER", ""), rowD("LI_REVIER").ToString))
                            Case "ZK_FRIST"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_ZK_FRIST", ""), rowD("ZK_FRIST").ToString))
                            Case "ZE_ZERTIFIZIERUNGSART"
                                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_ZE_ZERTIFIZIERUNGSART", ""), rowD("ZE_ZERTIFIZIERUNGSART").ToString))
                        End Select
                    End If
                Next
                ' The group total is appended after all BM_ columns, under its own element name.
                doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Add(New XElement(XName.Get("BM_REST_KUBATUR", ""), decRest))

                'if Dispo is empty, we set the freetext-fields as indexnamename
                If rowD("ID").ToString = "0" Then
                    Try
                        ' Assigning Value through the Elements axis sets the first element with
                        ' that name, so it overwrites the BM_KAUFNR written in the column loop.
                        If My.Settings.KaufNrPflicht = "1" AndAlso rowThe(i).Table.Columns.Contains("FREITEXT1") Then
                            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Elements(XName.Get("BM_KAUFNR", "")).Value = rowThe(i)("FREITEXT1").ToString
                        End If
                        If My.Settings.ListePflicht = "1" AndAlso rowThe(i).Table.Columns.Contains("FREITEXT2") Then
                            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Elements(XName.Get("DISP_LISTE", "")).Value = rowThe(i)("FREITEXT2").ToString
                        End If
                        If My.Settings.BMLiNamePflicht = "1" AndAlso rowThe(i).Table.Columns.Contains("FREITEXT3") Then
                            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Elements(XName.Get("BM_LI_NAME", "")).Value = rowThe(i)("FREITEXT3").ToString
                        End If
                        If My.Settings.LagerplatzPflicht = "1" AndAlso rowThe(i).Table.Columns.Contains("FREITEXT4") Then
                            doc.Elements(XName.Get("DISPTRANS", "")).Elements(XName.Get("TRANSPORT", "")).ElementAt(i).Elements(XName.Get("DISP_LAGERPLATZ", "")).Value = rowThe(i)("FREITEXT4").ToString
                        End If
                    Catch ex As Exception
                    End Try
                End If

            End If
        Next

        ' The save overwrites strPath. It is reached only when at least one transport matched.
        doc.Save(strPath)

    End Sub

    ''' <summary>
    ''' Returns the column's text, or an empty string when the row's table has no such column. This
    ''' lets optional columns be written without a prior schema check.
    ''' </summary>
    Private Shared Function CheckColumns(datasource As DataRow, strCOLUMN_NAME As String) As String
        Dim strReturn As String = ""
        If datasource.Table.Columns.Contains(strCOLUMN_NAME) Then
            strReturn = datasource(strCOLUMN_NAME).ToString
        End If
        Return strReturn
    End Function

    ''' <summary>
    ''' Uses the report template path from the settings. An empty setting skips loading any external
    ''' layout.
    ''' </summary>
    Public Shared Function GetReportToBinary(LieferNr As String, FileName As String) As String
        Return GetReportToBinary(LieferNr, FileName, My.Settings.RepTemplate)
    End Function
    ''' <summary>
    ''' Returns an empty string when the XML could not be created or when no PDF was produced.
    ''' Otherwise it returns the PDF's bytes as Base64.
    ''' </summary>
    Public Shared Function GetReportToBinary(LieferNr As String, FileName As String, strReportTempPath As String) As String
        Dim strBin64 As String = ""
        ' CreateReportXML must run first, because the report below reads the file it writes.
        If Not CreateReportXML(LieferNr) Then
            Return strBin64
        End If

        ' The report receives the freshly written XML path when it is constructed.
        Dim xtrReport As New R_DispTrans(strXMLPath & "\repDispTrans.xml")

        ' A layout file is loaded only when the path is non-empty and the file exists. The XML
        ' data is passed again after LoadLayout, so the report is filled from the current file.
        If strReportTempPath <> "" And IO.File.Exists(strReportTempPath) Then 'load the layoutfile, which is asigned in the configuration of the report-class property
            xtrReport.LoadLayout(strReportTempPath)
            xtrReport.FillXmlData(strXMLPath & "\repDispTrans.xml")
        End If
        ' FileName is appended to the working folder as given, so it must be a plain file name for
        ' the path to stay inside strXMLPath.
        Dim strAbsPath As String = strXMLPath & "\" & FileName
        xtrReport.ExportToPdf(strAbsPath)

        ' If the export produced no file, the method returns the empty string.
        If IO.File.Exists(strAbsPath) Then
            Dim fileBytes As IO.FileStream = New IO.FileStream(strAbsPath, FileMode.Open, IO.FileAccess.Read)
            ' The upper bound is Length - 1, so the array holds exactly Length bytes; the whole
            ' file is then read with a single Read call.
            Dim byPDF(CInt(fileBytes.Length) - 1) As Byte
            fileBytes.Read(byPDF, 0, fileBytes.Length)
            fileBytes.Close()
            ' The Base64 text is computed before the copy and delete, so the result is kept even
            ' if those later steps fail.
            Dim objBin64 As Object = Convert.ToBase64String(byPDF)

            Try
                ' A copy goes to the configured PDF folder, overwriting any file of the same name,
                ' and only when that folder exists.
                If My.Settings.PathPDF <> "" And IO.Directory.Exists(My.Settings.PathPDF) Then
                    IO.File.Copy(strAbsPath, Path.Combine(My.Settings.PathPDF, FileName), True)
                End If
                ' Deleting the temporary PDF happens in the same Try as the copy. If the copy
                ' throws, the temporary file stays in strXMLPath, and the error is ignored.
                IO.File.Delete(strAbsPath)
            Catch ex As Exception
            End Try
            ' The Base64 text is returned whether or not the copy and delete succeeded.
            strBin64 = objBin64.ToString
        End If

        Return strBin64
    End Function

End Class
