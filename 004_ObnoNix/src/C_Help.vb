Imports System.IO
Imports System.Net
Imports System.Globalization

''' <summary>
''' Helpers of the forms. Inherits C_Layout, so C_Help.ResizeImage(image) is C_Layout's and the
''' unqualified calls find both overloads through the project import of C_Help.
''' </summary>
Public Class C_Help
    Inherits C_Layout

    'Data_DispTrans.xml: fehlende Tabellen und Spalten aus Data_DispTrans.xsd ergänzen
    Public Shared Sub Reinstall_DispTransDataStructure()
        ' Nothing below depends on what LoadDs leaves in ds for a missing file: bolChanged starts
        ' True in that case, so the file gets written at the end even when no table or row was
        ' added.
        Dim ds As New DataSet
        C_DataSet.LoadDs(C_DataSet.DataFile, ds)
        Dim bolChanged As Boolean = Not File.Exists(C_DataSet.DataFile)
        ' Each schema table except POLTER_DOKUMENTE is passed to EnsureTable, and any True result
        ' marks the data set for saving; the file is written only once, after the loop.
        For Each dt As DataTable In C_DataSet.SchemaDs.Tables
            'POLTER_DOKUMENTE entsteht erst beim ersten Herunterladen der Polter-Anhänge
            If dt.TableName <> "POLTER_DOKUMENTE" AndAlso C_DataSet.EnsureTable(ds, dt.TableName, dt) Then bolChanged = True
        Next
        ' An EINSTELLUNGEN table without rows gets its default row here, so later reads of the
        ' settings row find one.
        If ds.Tables("EINSTELLUNGEN").Rows.Count = 0 Then
            C_DataSet.Create_EINSTELUNGEN(ds)
            bolChanged = True
        End If
        If bolChanged Then C_DataSet.SaveDs(C_DataSet.DataFile, ds)
    End Sub

    'NET_SECURITY_PROTOKOL: Werte von SecurityProtocolType durch ";" getrennt, "0" = Systemstandard
    Public Shared Sub SetNetSecurityProtocol()
        ' Each numeric part of the setting is ORed into one flag value, and other parts are
        ' skipped. For example, "192;768;3072" gives 192 Or 768 Or 3072 = 4032 (Tls, Tls11 and
        ' Tls12), while an empty setting leaves 0.
        Dim intProt As Integer = 0
        For Each s As String In Split(My.Settings.NET_SECURITY_PROTOKOL, ";")
            If IsNumeric(s) Then intProt = intProt Or CInt(s)
        Next
        Try
            ' The assignment throws for a combination the runtime does not accept; the message
            ' shows the raw setting, and the protocol stays as it was.
            ServicePointManager.SecurityProtocol = CType(intProt, SecurityProtocolType)
        Catch ex As Exception
            C_MssgBox.ucMssgBox("SSL/TLS Protokoll wird nicht unterstützt [" & My.Settings.NET_SECURITY_PROTOKOL & "]" & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler)
        End Try
    End Sub

    ''' <summary>
    ''' Window size: DesktopMode "1" gives the working area less FormWidthMinus/FormHeightMinus,
    ''' centred; otherwise the window is maximized. bolRibbon applies RibbonStyle and
    ''' RibbonExpButton to the form's ribbon.
    ''' </summary>
    Public Shared Sub SetFormProperties(ByVal f As Form, ByVal bolRibbon As Boolean)
        If My.Settings.DesktopMode = "1" Then
            Dim wa As Rectangle = Screen.PrimaryScreen.WorkingArea
            f.WindowState = FormWindowState.Normal
            f.StartPosition = FormStartPosition.Manual
            ' Val turns a non-numeric setting into 0. For example, a 1920x1040 working area with
            ' 100/80 gives a 1820x960 window at left+50, top+40 (integer division).
            f.Size = New Size(wa.Width - CInt(Val(My.Settings.FormWidthMinus)), wa.Height - CInt(Val(My.Settings.FormHeightMinus)))
            f.Location = New Point(wa.Left + (wa.Width - f.Width) \ 2, wa.Top + (wa.Height - f.Height) \ 2)
        Else
            f.WindowState = FormWindowState.Maximized
        End If
        If bolRibbon Then
            ' Only ribbons placed directly in f.Controls are found; a ribbon nested in another
            ' container is not.
            For Each rc As DevExpress.XtraBars.Ribbon.RibbonControl In f.Controls.OfType(Of DevExpress.XtraBars.Ribbon.RibbonControl)()
                Dim style As DevExpress.XtraBars.Ribbon.RibbonControlStyle
                ' The style is matched ignoring case; an unknown name leaves the ribbon's current
                ' style unchanged.
                If [Enum].TryParse(My.Settings.RibbonStyle, True, style) Then rc.RibbonStyle = style
                rc.ShowExpandCollapseButton = If(My.Settings.RibbonExpButton = "1", DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
            Next
        End If
    End Sub

    'Platzhalter für den Betreff der Mail (Schlüssel = Feld, Wert = Platzhalter)
    Public Shared Function GetPlaceholder_Fields() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"LIEFERSCHEIN_NR", "[LieferNr]"}, {"FAHRER", "[Fahrer]"}}
    End Function

    'Spaltenüberschrift eines Feldes; unbekannte Felder behalten ihren Namen
    Public Shared Function GetColumnName(ByVal strField As String) As String
        ' Both station fields take their caption from the setting before the dictionary is asked,
        ' so an entry for them in ColumnNames would never be used.
        Select Case strField
            Case "BAHNHOF", "TRANS_BAHNHOF" : Return My.Settings.CaptionLieferplatz
        End Select
        Dim strName As String = ""
        If ColumnNames.TryGetValue(strField, strName) Then Return strName
        Return strField
    End Function

    ''' <summary>
    ''' Keys must be distinct, or the shared initializer throws on first use of the class; values
    ''' may repeat (STK and TRANS_SUM_STUCK both show "Stück"). Lookups are case-sensitive.
    ''' </summary>
    Private Shared ReadOnly ColumnNames As New Dictionary(Of String, String) From {
        {"PID", "PID"}, {"POLTERNUMMER", "PolterNr"}, {"LISTE", "Liste"}, {"LOS", "Los"}, {"HA", "HA"}, {"HS", "HS"},
        {"BEMERKUNG", "BemerkungDispo"}, {"KOORDINATE_X", "X-Koord"}, {"KOORDINATE_Y", "Y-Koord"}, {"AUFTRAG", "Auftrag"},
        {"KUBATUR", "PolMenge"}, {"REST_KUBATUR", "Restmenge"}, {"ORT", "Ort"}, {"LANGE", "Länge"}, {"STK", "Stück"},
        {"EINHEIT", "Einh."}, {"GKL", "GKL"}, {"LAGERPLATZ", "Lagerplatz"}, {"STKL", "STKL"}, {"VON", "DatVon"}, {"BIS", "DatBis"},
        {"U_VON", "ÜbernahmeVon"}, {"ADR_SW", "Sägewerk"}, {"ADR_WALD", "AdresseWB"}, {"V_SWNAME", "VertragSäge"},
        {"PPBEMERKUNG", "BemerkungPolter"}, {"ADR_U_VONANSPRECHPARTNER", "ÜbernhameVonAnsprech"},
        {"ADR_U_VONTELEFON", "ÜbernahmeVonTelefon"}, {"V_SW_ADRANSPRECHPARTNER", "V_SW_Ansprechpartner"},
        {"V_SW_ADRTELEFON", "V_SW_SägewerkTelefon"}, {"URGENT", "Dringend"}, {"ANHANG", "Anhang"}, {"ANHANG_POL", "Anhang Polter"},
        {"TRANS_LIEFERSCHEIN_NR", "Lieferschein Nr"}, {"TRANS_LKWNR", "LKW"}, {"TRANS_ABFUHRDATUM", "Abfuhrdatum"},
        {"TRANS_SUM_KUBATUR", "Menge"}, {"TRANS_SUM_STUCK", "Stück"}, {"TRANS_WAGGON_NR", "Waggon Nr"},
        {"TRANS_BEMERKUNG", "Bemerkung"}, {"TRANS_ADR_SW", "Sägewerk"}, {"TRANS_VERTRAG_SW", "VertragSäge"}, {"TRANS_NR_PROT", "Protokoll Nr"}}

    Public Shared Function CheckInternetConnection() As Boolean
        ' This reports only that some network interface is up, not that the licence service or any
        ' other server can be reached.
        Return NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    End Function

    Public Shared Function GetDruckDirectory() As String
        Return Path.Combine(Application.StartupPath, "Druck")
    End Function

    Public Shared Function GetDefaultPath() As String
        ' The trailing backslash lets callers append a file name directly.
        Return Application.StartupPath & "\"
    End Function

    'Wert der Spalte als Text, "" wenn die Spalte fehlt
    Public Shared Function GetRowValue(ByVal dr As DataRow, ByVal strColumn As String) As String
        ' A missing row or column gives "", and a DBNull value also turns into "" through
        ' ToString, so callers never see Nothing.
        If dr Is Nothing OrElse Not dr.Table.Columns.Contains(strColumn) Then Return ""
        Return dr(strColumn).ToString
    End Function

    'Zahl mit "," oder "." als Dezimaltrennzeichen, sonst 0
    Public Shared Function ConvertStringToDecimal(ByVal strValue As String) As Decimal
        Dim decRet As Decimal = 0
        ' Every comma becomes a point before parsing with the invariant culture, so "2,5" and
        ' "2.5" both give 2.5. "1.234,5" becomes "1.234.5", fails, and yields 0, as does an
        ' unparsable or empty value.
        Decimal.TryParse(Trim(strValue).Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, decRet)
        Return decRet
    End Function

    'Farbe aus Name ("Red") oder HTML-Code ("#FF0000"), sonst Schwarz
    Public Shared Function GetColorByName(ByVal strName As String) As Color
        ' Names are tried first; an unknown name produces a color whose IsKnownColor is False, so
        ' the HTML parser gets the same text next.
        Dim c As Color = Color.FromName(Trim(strName))
        If c.IsKnownColor Then Return c
        Try
            Return ColorTranslator.FromHtml(Trim(strName))
        Catch ex As Exception
            Return Color.Black
        End Try
    End Function

    Public Overloads Shared Function ResizeImage(ByVal img As Image, ByVal sz As Size, ByVal bolKeepRatio As Boolean) As Image
        Dim w As Integer = sz.Width, h As Integer = sz.Height
        If bolKeepRatio Then
            ' The smaller scale factor keeps the whole image inside sz. For example, 400x200 into
            ' 100x100 gives r = min(0.25, 0.5) = 0.25, so the result is 100x50. Math.Max stops a
            ' side from rounding to 0, which Bitmap would reject.
            Dim r As Double = Math.Min(sz.Width / img.Width, sz.Height / img.Height)
            w = Math.Max(1, CInt(img.Width * r)) : h = Math.Max(1, CInt(img.Height * r))
        End If
        ' The result is a new bitmap that the caller must dispose; img itself is left untouched.
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, w, h)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Lists the delivery notes of AUFTRAG_TRANSPORT (one row per LIEFERSCHEIN_NR, ID = the number)
    ''' in F_GridHelp "LIEFER". strNr gets the chosen number(s), comma separated.
    ''' </summary>
    Public Shared Function ChooseLieferschein(ByRef strNr As String, ByVal ds As DataSet, ByVal bolMulti As Boolean) As Boolean
        If Not ds.Tables.Contains("AUFTRAG_TRANSPORT") OrElse ds.Tables("AUFTRAG_TRANSPORT").Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine Lieferscheine vorhanden.", C_MssgBox.ucMssgBoxTyp.Info)
            Return False
        End If
        ' The column names match keys of ColumnNames; the first nine columns are strings, filled
        ' in this order by Rows.Add below.
        Dim dt As New DataTable("LIEFER")
        dt.Columns.Add("ID")
        For Each c As String In {"TRANS_LIEFERSCHEIN_NR", "TRANS_LKWNR", "TRANS_WAGGON_NR", "TRANS_BAHNHOF", "TRANS_BEMERKUNG", "TRANS_ADR_SW", "TRANS_VERTRAG_SW", "TRANS_NR_PROT"}
            dt.Columns.Add(c)
        Next
        dt.Columns.Add("TRANS_ABFUHRDATUM", GetType(Date))
        dt.Columns.Add("TRANS_SUM_KUBATUR", GetType(Decimal))
        dt.Columns.Add("TRANS_SUM_STUCK", GetType(Decimal))
        dt.Columns.Add("TRANS_FERTIG", GetType(Boolean))
        dt.Columns.Add("TRANS_SYNC", GetType(Boolean))
        ' Transport rows are grouped by delivery note number, and the group's first row supplies
        ' the header fields. For example, three rows for "17" with KUBATUR "2,5", "3" and "" give
        ' TRANS_SUM_KUBATUR 5.5.
        For Each grp In ds.Tables("AUFTRAG_TRANSPORT").Rows.Cast(Of DataRow).GroupBy(Function(r) r("LIEFERSCHEIN_NR").ToString)
            Dim r0 As DataRow = grp.First
            ' The "0" prefix keeps an empty ID from reaching ID_Value as "", so "" becomes "0" and
            ' "12" becomes "012".
            Dim nr As DataRow = dt.Rows.Add(grp.Key, grp.Key, GetRowValue(r0, "LKWNR"), GetRowValue(r0, "WAGGON_NR"), GetRowValue(r0, "BAHNHOF"), GetRowValue(r0, "BEMERKUNG"),
                C_DataSet.ID_Value("ADR_SW", "SWNAME", "0" & GetRowValue(r0, "ID_ADR_SW"), ds), C_DataSet.ID_Value("VERTRAG_SW", "VERTRAGNAME", "0" & GetRowValue(r0, "ID_VERTRAG_SW"), ds), GetRowValue(r0, "NR_PROT"))
            ' A date that does not parse leaves the column DBNull instead of throwing.
            If IsDate(GetRowValue(r0, "ABFUHRDATUM")) Then nr("TRANS_ABFUHRDATUM") = CDate(r0("ABFUHRDATUM"))
            nr("TRANS_SUM_KUBATUR") = grp.Sum(Function(r) ConvertStringToDecimal(GetRowValue(r, "KUBATUR")))
            nr("TRANS_SUM_STUCK") = grp.Sum(Function(r) ConvertStringToDecimal(GetRowValue(r, "STUCK")))
            ' Only the texts "1" and "True" count as set; anything else, including "", gives
            ' False.
            nr("TRANS_FERTIG") = {"1", "True"}.Contains(GetRowValue(r0, "FERTIG"))
            nr("TRANS_SYNC") = {"1", "True"}.Contains(GetRowValue(r0, "SYNC"))
        Next
        Dim f As New F_GridHelp
        ' strNr goes through to the dialog ByRef, so the caller sees the chosen numbers only
        ' through it, while the return value tells whether a choice was made.
        Dim bolRet As Boolean = f.Run(strNr, dt, "Lieferschein auswählen", bolMulti, "LIEFER")
        f.Dispose()
        Return bolRet
    End Function
End Class
