''' <summary>
''' Shows the stored documents of one record in a DevExpress grid and opens the one the user picks.
''' The records come from an XML file next to the executable. Run stores the record ID and the
''' document type before filling the grid. The type "POLTER" reads POLTER_DOKUMENTE keyed by
''' ID_POLTER; any other type reads DISPOSITION_DOKUMENTE keyed by ID_DISPOSITION. Opening rereads
''' the file, writes the row's DOKUMENT_FILE bytes into the print directory under the grid's NAME
''' and starts that file through the shell. GetPathInFolder keeps each written or extracted path
''' inside that directory.
''' </summary>
Public Class F_DispDokumenten
    Dim ID As String
    Dim DOC_Type As String = ""
    ''' <summary>
    ''' The file is reread by each refresh and each open, so both see its contents as they are at
    ''' that moment.
    ''' </summary>
    Dim strPath As String = Application.StartupPath.ToString & "\Data_DispTrans.xml"

    ''' <summary>
    ''' Both fields must be set before RefreshGrid, because its filter uses them; ShowDialog then
    ''' blocks until the form is closed.
    ''' </summary>
    Public Sub Run(ByVal _ID As String, ByVal _strDocTyp As String)
        ID = _ID
        DOC_Type = _strDocTyp
        C_Help.SetFormProperties(Me, True)
        RefreshGrid()
        Me.ShowDialog()
    End Sub

    Private Sub RefreshGrid()
        ' The open handler later reads the ID column from the focused row, so the hidden ID column
        ' must stay in this table.
        Dim tb As New DataTable
        tb.Columns.Add("ID")
        tb.Columns.Add("ID_KOPF")
        tb.Columns.Add("NAME")

        Dim ds = New DataSet
        ' This read has no Try here, so an unreadable or missing file throws out to Run's caller.
        ds.ReadXml(strPath)
        If DOC_Type = "POLTER" Then
            If ds.Tables.Contains("POLTER_DOKUMENTE") Then
                ' The ID is appended to the filter unquoted, so an ID of "17" gives "ID_POLTER
                ' =17"; if the table is missing or nothing matches, the grid stays empty.
                Dim SOURSE_POL() As DataRow = ds.Tables.Item("POLTER_DOKUMENTE").Select("ID_POLTER =" & ID)
                For i As Integer = 0 To SOURSE_POL.Count - 1
                    tb.Rows.Add(SOURSE_POL(i).Item("ID"), SOURSE_POL(i).Item("ID_POLTER"), SOURSE_POL(i).Item("DOKUMENT"))
                Next i
            End If
        Else
            If ds.Tables.Contains("DISPOSITION_DOKUMENTE") Then
                Dim SOURSE_POL() As DataRow = ds.Tables.Item("DISPOSITION_DOKUMENTE").Select("ID_DISPOSITION =" & ID)
                For i As Integer = 0 To SOURSE_POL.Count - 1
                    tb.Rows.Add(SOURSE_POL(i).Item("ID"), SOURSE_POL(i).Item("ID_DISPOSITION"), SOURSE_POL(i).Item("DOKUMENT"))
                Next i
            End If
        End If
        gcDoc.DataSource = tb

        With Me.gvDoc
            ' Only NAME is captioned and sized to its content; every other column is hidden.
            ' Reaching any other column also switches off column moving.
            For y As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(y).FieldName
                    Case "NAME"
                        .Columns.Item(y).Caption = "Name"
                        .Columns.Item(y).Width = .Columns.Item(y).GetBestWidth
                    Case Else
                        .OptionsCustomization.AllowColumnMoving = False
                        .Columns.Item(y).Visible = False
                End Select
            Next y
        End With
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpen.ItemClick
        ' A negative handle means no data row has focus, and then nothing happens.
        If gvDoc.FocusedRowHandle >= 0 Then
            Dim strKeyDoc As String = gvDoc.GetDataRow(gvDoc.FocusedRowHandle).Item("ID").ToString

            Dim ds = New DataSet
            ds.ReadXml(strPath)
            If DOC_Type = "POLTER" Then
                If ds.Tables.Contains("POLTER_DOKUMENTE") Then
                    ' The document is looked up again by its ID in the freshly read file; if no
                    ' row matches, the click does nothing.
                    Dim SOURCE_POL() As DataRow = ds.Tables.Item("POLTER_DOKUMENTE").Select("ID =" & strKeyDoc)
                    If SOURCE_POL.Count > 0 Then
                        Try
                            ' A row without stored bytes ends the click with no message.
                            If SOURCE_POL(0).IsNull("DOKUMENT_FILE") Then
                                Exit Sub
                            End If
                            If System.IO.Directory.Exists(C_Help.GetDruckDirectory) = False Then
                                C_MssgBox.ucMssgBox("Verzeichnis existiert nicht [" & C_Help.GetDruckDirectory & "]", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                                Exit Sub
                            End If
                            ' An invalid NAME makes GetPathInFolder throw, and the Catch below
                            ' shows that as an error. WriteAllBytes replaces any file of the same
                            ' name.
                            Dim strFilename As String = GetPathInFolder(C_Help.GetDruckDirectory, Me.gvDoc.GetDataRow(Me.gvDoc.FocusedRowHandle).Item("NAME").ToString)
                            Dim dokByte As Byte() = SOURCE_POL(0).Item("DOKUMENT_FILE")
                            System.IO.File.WriteAllBytes(strFilename, dokByte)

                            If IO.File.Exists(strFilename) Then
                                If strFilename.ToLower.EndsWith(".zip") Then
                                    Dim strPathToZip As String = C_Help.GetDruckDirectory
                                    ' The Finally closes the archive even when extraction throws.
                                    Dim ZipArchive As New Resco.IO.Zip.ZipArchive(strFilename, Resco.IO.Zip.ZipArchiveMode.OpenExisting, IO.FileShare.None)
                                    Dim strFileToStart As String
                                    Try
                                        ' Only the first entry is used. Its name is checked the
                                        ' same way as NAME, so an entry such as "..\a.pdf" raises
                                        ' the error.
                                        strFileToStart = GetPathInFolder(strPathToZip, ZipArchive.GetAllEntries.Item(0))
                                        ZipArchive.Extract(ZipArchive.GetAllEntries.Item(0), strPathToZip, Nothing)
                                    Finally
                                        ZipArchive.Close()
                                    End Try

                                    ' If the extracted file is not found, the zip file itself is
                                    ' opened instead.
                                    If IO.File.Exists(strFileToStart) Then
                                        Process.Start(C_Shell.OpenInfo(strFileToStart))
                                    Else
                                        Process.Start(C_Shell.OpenInfo(strFilename))
                                    End If
                                Else
                                    Process.Start(C_Shell.OpenInfo(strFilename))
                                End If
                            End If

                        Catch ex As Exception
                            C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                        End Try
                    End If
                End If
            Else
                If ds.Tables.Contains("DISPOSITION_DOKUMENTE") Then
                    ' This branch takes the same steps but has no zip handling and no check that
                    ' the written file exists.
                    Dim SOURCE_POL() As DataRow = ds.Tables.Item("DISPOSITION_DOKUMENTE").Select("ID =" & strKeyDoc)
                    If SOURCE_POL.Count > 0 Then
                        Try
                            If SOURCE_POL(0).IsNull("DOKUMENT_FILE") Then
                                Exit Sub
                            End If
                            If System.IO.Directory.Exists(C_Help.GetDruckDirectory) = False Then
                                C_MssgBox.ucMssgBox("Verzeichnis existiert nicht [" & C_Help.GetDruckDirectory & "]", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                                Exit Sub
                            End If

                            Dim strFilename As String = GetPathInFolder(C_Help.GetDruckDirectory, Me.gvDoc.GetDataRow(Me.gvDoc.FocusedRowHandle).Item("NAME").ToString)
                            Dim dokByte As Byte() = SOURCE_POL(0).Item("DOKUMENT_FILE")
                            System.IO.File.WriteAllBytes(strFilename, dokByte)
                            Process.Start(C_Shell.OpenInfo(strFilename))
                        Catch ex As Exception
                            C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                        End Try
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: with folder "C:\Druck", "a.pdf" gives "C:\Druck\a.pdf", while "..\a.pdf" resolves
    ''' to "C:\a.pdf" and throws. An empty folder means the current directory. Trimming and then
    ''' adding one separator stops "C:\DruckAlt\x" from passing as being inside "C:\Druck". The
    ''' comparison ignores case.
    ''' </summary>
    Private Function GetPathInFolder(ByVal strFolder As String, ByVal strName As String) As String
        Dim strBase As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(strFolder), ".", strFolder))
        Dim strFull As String = IO.Path.GetFullPath(IO.Path.Combine(strBase, strName))
        Dim strPrefix As String = strBase.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        If Not strFull.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) Then
            Throw New IO.IOException("Ungültiger Dateiname [" & strName & "]")
        End If
        Return strFull
    End Function

    Private Sub gvDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvDoc.DoubleClick
        ' A double-click goes through the same open logic as the toolbar button.
        Me.bbiOpen.PerformClick()
    End Sub
End Class
