' Shows one disposition row in a modal detail form and lets the user step backward and forward
' through the rows of a grid table. Run stores the data set, PID, grid index and grid table in
' fields. It restores the ribbon and toolbar layouts from an XML file next to the executable,
' fills the editors through RefreshDetail, sets the buttons through EnableButtons, and then blocks
' in ShowDialog. The back and forward handlers move SelDispo, reload the editors and recompute the
' buttons. On closing, the current ribbon and toolbar layouts are written back into the same XML
' file.
Imports DevExpress.XtraBars
Imports System.Xml
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors

Public Class F_DetailPolter
    ''' <summary>
    ''' PID of the row on display; MoveBack and MoveForward overwrite it with the first column of
    ''' the grid row they land on.
    ''' </summary>
    Dim ID As String
    Dim ds As DataSet
    ''' <summary>
    ''' Zero-based index of the current row in dtGrid; the button states and navigation depend on
    ''' it.
    ''' </summary>
    Dim SelDispo As Integer
    Dim dtGrid As DataTable
    Dim LayoutXML As String
    Public Sub Run(_ds As DataSet, _PID As String, _SelDispo As Integer, _dtGrid As DataTable)
        ID = _PID
        ds = _ds
        SelDispo = _SelDispo
        dtGrid = _dtGrid

        C_Help.SetFormProperties(Me, True)

        rcDetail.Toolbar.ItemLinks.Add(bbiNeu)
        rcDetail.Toolbar.ItemLinks.Add(bbiClose)

        ' Run reads this file and FormClosing writes it, so both use the same combined layout
        ' format.
        LayoutXML = Application.StartupPath.ToString & "\MidetorDisp_DetailPolter_Layout.xml"

        ' Any exception while reading or splitting the layout is ignored, and the form keeps its
        ' designer layout.
        Try
            If System.IO.File.Exists(LayoutXML) Then
                Dim xmlstring As String
                Using reader As New System.IO.StreamReader(LayoutXML)
                    xmlstring = reader.ReadToEnd()
                End Using

                ' Takes the text between the first "<RIBBON>" and the last "</RIBBON>". If the
                ' opening tag is at 40 and the closing tag at 100, this is Substring(48, 52). The
                ' toolbar part uses the same arithmetic with the 9-character tag. Each fragment
                ' goes to a temp file because the restore calls below take a path.
                Dim path_ribbon As String = C_Layout.WriteToTempFile(xmlstring.Substring( _
                                                                         xmlstring.IndexOf("<RIBBON>") + 8, _
                                                                         xmlstring.LastIndexOf("</RIBBON>") - _
                                                                         xmlstring.IndexOf("<RIBBON>") - 8))

                Dim path_toolbar As String = C_Layout.WriteToTempFile(xmlstring.Substring( _
                                                                          xmlstring.IndexOf("<TOOLBAR>") + 9, _
                                                                          xmlstring.LastIndexOf("</TOOLBAR>") - _
                                                                          xmlstring.IndexOf("<TOOLBAR>") - 9))

                Me.rcDetail.RestoreLayoutFromXml(path_ribbon)
                Me.rcDetail.Toolbar.RestoreLayoutFromXml(path_toolbar)

                ' The style is applied only when the layout file exists; any setting not listed
                ' here falls back to Office2013.
                Select Case UCase(My.Settings.RibbonStyle)
                    Case Is = "DEFAULT"
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Default
                    Case Is = "OFFICE2007"
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2007
                    Case Is = "OFFICE2010"
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
                    Case Is = "MACOFFICE"
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice
                    Case Is = "TABLETOFFICE"
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.TabletOffice
                    Case Is = "OFFICEUNIVERSAL"
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.OfficeUniversal
                    Case Else
                        Me.rcDetail.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2013
                End Select

                Me.rcDetail.ShowExpandCollapseButton = If(My.Settings.RibbonExpButton = "1", _
                                                      DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
            End If
        Catch ex As Exception

        End Try

        uctBahnhof.ValueCaption = My.Settings.CaptionLieferplatz
        RefreshDetail(ID)
        EnableButtons(True)
        ' ShowDialog blocks, so Run returns only after the form has closed.
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Value is passed only to LockControls; the button states come from SelDispo and dtGrid.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        bbiNeu.Enabled = SelDispo >= 0

        ' Back is disabled on row 0, and on row 1 when row 0 has PID "0", because the Move methods
        ' step over rows whose first column is "0".
        If SelDispo = 0 Then
            bbiBack.Enabled = False
        ElseIf SelDispo = 1 And dtGrid.Rows(0).Item("PID").ToString = "0" Then
            bbiBack.Enabled = False
        Else
            bbiBack.Enabled = True
        End If

        ' Forward is disabled on the last row, or on the second-last row when the last row has PID
        ' "0". With 5 rows, SelDispo 3 and row 4 at PID "0", forward is off.
        If SelDispo = dtGrid.Rows.Count - 1 Then
            bbiForward.Enabled = False
        ElseIf SelDispo = dtGrid.Rows.Count - 2 And dtGrid.Rows(dtGrid.Rows.Count - 1).Item("PID").ToString = "0" Then
            bbiForward.Enabled = False
        Else
            bbiForward.Enabled = True
        End If

        C_Layout.LockControls(Value, gcDetail)
    End Sub
    ''' <summary>
    ''' Scans the rows for the first PID that matches as a string. If DISPOSITION is missing, the
    ''' empty table yields no row and the editors keep their previous values.
    ''' </summary>
    Private Sub RefreshDetail(PID As String)
        Dim dtDisp As New DataTable

        If ds.Tables.Contains("DISPOSITION") Then
            dtDisp = ds.Tables("DISPOSITION")
        End If

        Dim row As DataRow = Nothing

        For i As Integer = 0 To dtDisp.Rows.Count - 1
            If dtDisp.Rows(i).Item("PID").ToString = PID Then
                row = dtDisp.Rows(i)
                Exit For
            End If
        Next i

        If row IsNot Nothing Then
            uctPID.Value = row.Item("PID").ToString
            uctPolter.Value = row.Item("POLTERNUMMER").ToString
            uctListe.Value = row.Item("LISTE").ToString
            uctLos.Value = row.Item("LOS").ToString
            uctAuftrag.Value = row.Item("AUFTRAG").ToString

            ' An empty VON leaves the date editor unchanged, so it can still show the previous
            ' row's date.
            If row.Item("VON").ToString <> "" Then ucdDatum.Value = CDate(row.Item("VON"))
            ucrBemerkung.Value = row.Item("BEMERKUNG").ToString
            ucnKub.Value = row.Item("KUBATUR").ToString
            ucnKubRest.Value = row.Item("REST_KUBATUR").ToString
            uctHA.Value = row.Item("HA").ToString
            uctHS.Value = row.Item("HS").ToString
            ' Dots become commas, so "12.5" is shown as "12,5".
            ucnLange.Value = Replace(row.Item("LANGE").ToString, ".", ",")
            ucnSTK.Value = row.Item("STK").ToString
            uctGKL.Value = row.Item("GKL").ToString
            uctSTKL.Value = row.Item("STKL").ToString
            uctKoordX.Value = row.Item("KOORDINATE_X").ToString
            uctKoordY.Value = row.Item("KOORDINATE_Y").ToString
            uctSagewerk.Value = row.Item("ADR_SW").ToString
            uctOrt.Value = row.Item("ORT").ToString
            uctVertrag.Value = row.Item("V_SWNAME").ToString
            uctBahnhof.Value = row.Item("BAHNHOF").ToString
            uctUVon.Value = row.Item("U_VON").ToString
            uctWaldbesizer.Value = row.Item("ADR_WALD").ToString
            uctZertifizierung.Value = row.Item("ZERTIFIZIERUNG").ToString
            ' The literal text "NULL" is shown as an empty field.
            uctTelefon.Value = IIf(row.Item("ADR_WALDTELEFON").ToString = "NULL", "", row.Item("ADR_WALDTELEFON").ToString)
            ' The boolean columns become 1 or 0 for the check editors.
            uccUrgent.ValueChecked = IIf(row.Item("URGENT"), 1, 0)
            uccGespritzt.ValueChecked = IIf(row.Item("GESPRITZT"), 1, 0)
        End If

    End Sub
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        If SelDispo >= 0 Then
            Dim _ID As String = "0"

            _ID = uctPID.Value

            ' The filter is built by concatenation, so the PID editor's text goes into the
            ' expression as an unquoted value.
            Dim aRow As DataRow() = ds.Tables("DISPOSITION").Select("PID=" & _ID)

            If aRow.Length > 0 Then
                Dim _disp_id As String = aRow(0).Item("ID").ToString
                ' The order form runs for the ID of the matching disposition row and is disposed
                ' after Run returns.
                Dim f As New F_AuftragTransp
                f.Run("", _disp_id)
                f.Dispose()
            End If

            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each layout is saved through an empty temp file: the control writes into it, and the text is
    ''' read back with the system default encoding. Both parts are then wrapped in the LAYOUT,
    ''' RIBBON and TOOLBAR tags that Run splits apart.
    ''' </summary>
    Private Sub F_DetailPolter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim _xtrabars_toolbar As String = ""
        Dim _xtrabars_str_toolbar As String = ""

        _xtrabars_toolbar = C_Layout.WriteToTempFile("")
        Me.rcDetail.Toolbar.SaveLayoutToXml(_xtrabars_toolbar)
        _xtrabars_str_toolbar = My.Computer.FileSystem.ReadAllText(_xtrabars_toolbar, System.Text.Encoding.Default)

        Dim _xtrabars_ribbon As String = ""
        Dim _xtrabars_str_ribbon As String = ""

        _xtrabars_ribbon = C_Layout.WriteToTempFile("")
        Me.rcDetail.SaveLayoutToXml(_xtrabars_ribbon)
        _xtrabars_str_ribbon = My.Computer.FileSystem.ReadAllText(_xtrabars_ribbon, System.Text.Encoding.Default)

        Try
            If Not System.IO.File.Exists(LayoutXML) Then
                System.IO.File.Create(LayoutXML).Dispose()
            End If

            ' The StreamWriter replaces the whole file content; any exception is ignored so
            ' closing goes ahead.
            Dim writer As New System.IO.StreamWriter(LayoutXML)

            writer.Write("<?xml version=""1.0"" encoding=""utf-8""?><LAYOUT><RIBBON>" & _xtrabars_str_ribbon & _
                         "</RIBBON><TOOLBAR>" & _xtrabars_str_toolbar & "</TOOLBAR></LAYOUT>")

            writer.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves one row up, and recurses while the first column is "0". From SelDispo 4 with rows 3
    ''' and 2 at "0", it recurses to row 1 and sets SelDispo to 1.
    ''' </summary>
    Private Sub MoveBack(sel As String)
        If sel > 0 Then
            sel = sel - 1
            ID = dtGrid.Rows(sel).Item(0)

            If ID = "0" Then
                MoveBack(sel)
            Else
                SelDispo = sel
            End If
        ElseIf sel = 0 Then
            SelDispo = sel
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the move sets ID and SelDispo before the editors are reloaded and the
    ''' buttons are recomputed from the new index.
    ''' </summary>
    Private Sub bbiBack_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBack.ItemClick
        MoveBack(SelDispo)
        RefreshDetail(ID)
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Mirrors MoveBack downward and stops at the last row, Rows.Count - 1.
    ''' </summary>
    Private Sub MoveForward(sel As String)
        If sel < dtGrid.Rows.Count - 1 Then
            sel = sel + 1
            ID = dtGrid.Rows(sel).Item(0)

            If ID = "0" Then
                MoveForward(sel)
            Else
                SelDispo = sel
            End If
        ElseIf sel = dtGrid.Rows.Count - 1 Then
            SelDispo = sel
        End If
    End Sub

    Private Sub bbiForward_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiForward.ItemClick
        MoveForward(SelDispo)
        RefreshDetail(ID)
        EnableButtons(True)
    End Sub
End Class
