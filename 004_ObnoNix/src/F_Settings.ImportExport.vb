' Handles the import and export buttons of the settings form, along with several grid, editor and
' option-control events. Exporting copies the settings XML, the column-layout XML or a report
' template into a folder the user picks; only the settings copy has its identity and key fields
' blanked. Importing settings merges values from a chosen XML into the live settings file by
' element local name, skipping those same fields, then reloads settings and refreshes each tab.
' Dragging a column name from lbcColumns into recSubject relies on the shared customDragDropTarget
' flag and the cached richEditGraphics. Other handlers write grid edits through at once, or lock
' and require option controls that depend on others.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Linq
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.Office.Utils
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.API.Native
Imports PelviRio

Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Calling SetRowCellValue inside CellValueChanging pushes the editor's pending value into the
    ''' row at once, so the data source holds it before the editor closes.
    ''' </summary>
    Private Sub gvDetailTop50_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvDetailTop50.CellValueChanging
        gvDetailTop50.SetRowCellValue(e.RowHandle, e.Column, e.Value)
    End Sub
    Private Sub gvDetail_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvDetail.CellValueChanging
        gvDetail.SetRowCellValue(e.RowHandle, e.Column, e.Value)
    End Sub
    Private Sub gvZoom_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvZoom.CellValueChanging
        ' Only the CHECK column is written through early; other columns commit the normal way.
        If e.Column.FieldName = "CHECK" Then
            With gvZoom
                .SetRowCellValue(e.RowHandle, .Columns("CHECK"), e.Value)
            End With

        End If
    End Sub
    Private Sub gvTooltip_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvTooltip.CellValueChanging
        gvTooltip.SetRowCellValue(e.RowHandle, e.Column, e.Value)
        ' After the write-through, an Enter keystroke is queued to the active control, the same
        ' key a user presses to end the cell edit.
        System.Windows.Forms.SendKeys.Send("{ENTER}")
    End Sub
    Private Sub gvMapLabel_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMapLabel.CellValueChanging
        gvMapLabel.SetRowCellValue(e.RowHandle, e.Column, e.Value)
        ' Same write-through and Enter keystroke as the tooltip grid.
        System.Windows.Forms.SendKeys.Send("{ENTER}")
    End Sub
    Private Sub gvLogibalExp_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvLogibalExp.CellValueChanging
        gvLogibalExp.SetRowCellValue(e.RowHandle, e.Column, e.Value)
        ' Same write-through and Enter keystroke as the tooltip grid.
        System.Windows.Forms.SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' The live settings file itself is never changed here; all blanking happens on the exported
    ''' copy.
    ''' </summary>
    Private Sub sbExportSettings_Click(sender As System.Object, e As System.EventArgs) Handles sbExportSettings.Click
        'Einstellungen speichern unter / exportieren event handler

        Dim strDispTransSettings As String = C_Settings.strSettingPath()

        ' prüfung der Einstellung xml file
        If Not IO.File.Exists(strDispTransSettings) Then
            ' Stops before any dialog when the live file is missing, so there is nothing to copy.
            C_MssgBox.ucMssgBox("Pfad zu DispTransSettings.xml existiert nicht oder er ist falsch definiert." & vbNewLine & "Pfad: " & strDispTransSettings, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If
        Dim fbd As New FolderBrowserDialog

        fbd.Description = "Bitte wählen Sie das Verzeichnis in dem sie die Einstellungen xml-Datei speichern wollen."
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The name is fixed, so a second export to the same folder replaces the earlier copy.
            Dim destFile = System.IO.Path.Combine(fbd.SelectedPath, "DispTransSettings_Kopie.xml")
            Dim file As New System.IO.FileInfo(strDispTransSettings)

            'Kopie der Einstellungen
            Try
                ' Overwrite is allowed; if the copy fails, a message is shown and no XML is
                ' edited.
                file.CopyTo(destFile, True)
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try
            ' löschung der app key and lizenz key vom XML file
            Dim xml As XDocument = XDocument.Load(destFile)
            ' Document.Elements yields the root only when it is named DispTransSettings; with any
            ' other root name the sequence is empty and the clearing below changes nothing.
            Dim elements As IEnumerable(Of XElement) = xml.Elements(XName.Get("DispTransSettings"))

            ' The Value setter on an element sequence sets only the first matching child and does
            ' nothing when there is none, so a missing field is simply skipped.
            elements.Elements(XName.Get("Last_Nr")).Value = ""
            elements.Elements(XName.Get("Passwort")).Value = ""
            elements.Elements(XName.Get("Benutzer")).Value = ""
            elements.Elements(XName.Get("LKWNR")).Value = ""
            elements.Elements(XName.Get("FIRMA_ORT")).Value = ""
            elements.Elements(XName.Get("FIRMA_PLZ")).Value = ""
            elements.Elements(XName.Get("FIRMA_STRASSE")).Value = ""
            elements.Elements(XName.Get("FIRMA_NAME")).Value = ""
            elements.Elements(XName.Get("APP_KEY")).Value = ""
            elements.Elements(XName.Get("LIZENZ_KEY")).Value = ""
            ' The copy is saved back over itself; the success message follows only after this
            ' save.
            xml.Save(destFile)
            'messagebox info export
            C_MssgBox.ucMssgBox("Export Einstellungen xml-Datei war erfolgreich." & vbNewLine & "Pfad: " & destFile, C_MssgBox.ucMssgBoxTyp.Info, "", "")

        End If
    End Sub

    ''' <summary>
    ''' Merges a chosen settings file into the live one: the live file keeps its own element set,
    ''' and only values of elements it already has are replaced.
    ''' </summary>
    Private Sub sbImportSettings_Click(sender As System.Object, e As System.EventArgs) Handles sbImportSettings.Click
        'Einstellungen laden

        Dim opf As New OpenFileDialog
        opf.Filter = "Xml Einstellungen (*.xml)|*.xml"
        opf.Title = "Bitte wählen Sie Einstellungen xml-Datei."

        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strFileToImport As String = opf.FileName 'Importdatei
            Dim strFileToExport As String = C_Settings.strSettingPath() 'Exportdatei / Zieldatei

            ' Only the chosen file's load is wrapped in Try; a parse error there shows a message
            ' and ends the import before anything is changed.
            Dim xmlToExport As XDocument = XDocument.Load(strFileToExport) ' Exportdatei / Zieldatei
            Dim xmlToImport As XDocument  'Importdatei
            Try
                xmlToImport = XDocument.Load(strFileToImport)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Ungültige Einstellungen xml-Datei.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try

            Dim elementsExport As IEnumerable(Of XElement) = xmlToExport.Elements(XName.Get("DispTransSettings"))
            Dim elementsImport As IEnumerable(Of XElement) = xmlToImport.Elements(XName.Get("DispTransSettings"))

            If elementsImport Is Nothing Then
                C_MssgBox.ucMssgBox("Ungültige Einstellungen xml-Datei.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            ' A chosen file whose root is not DispTransSettings, or whose root has no child
            ' elements, gives zero elements here and is rejected.
            If elementsImport.Elements.Count = 0 Then
                C_MssgBox.ucMssgBox("Ungültige Einstellungen xml-Datei.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            'Durchlaufe aller Werte / Einstellungen in der Importdatei
            For c = 0 To elementsImport.Elements.Count - 1
                ' The local name, ignoring any namespace, is the key for finding the matching
                ' element in the live file.
                Dim strLocalName As String = elementsImport.Elements.ElementAt(c).Name.LocalName
                Select Case strLocalName


                    ' These are the same ten fields blanked on export, so an import never
                    ' overwrites them and the live file keeps its own values.
                    Case "Last_Nr",
                        "Passwort",
                        "Benutzer",
                        "LKWNR", "FIRMA_ORT", "FIRMA_PLZ", "FIRMA_STRASSE", "FIRMA_NAME", "APP_KEY", "LIZENZ_KEY"
                        Continue For
                    Case Else

                'mit "LocalName" in der Exportdatei Vergleichen
                Dim current As XElement = xmlToExport.Element("DispTransSettings").Elements.Where(Function(el) el.Name.LocalName = strLocalName).FirstOrDefault

                ' An imported element with no live counterpart is dropped, and live elements
                ' absent from the import keep their values. For example, import <Foo>1</Foo>
                ' against live <Foo>0</Foo> gives 1, while an imported <Bar> with no live <Bar> is
                ' ignored.
                If current IsNot Nothing Then
                            'Wenn gefunden, dann Value von Import Datei übernehmen und in die Exportdatei/ Zieldatei schreiben
                            current.Value = elementsImport.Elements.ElementAt(c).Value
                End If
                End Select
            Next

            ''XML im Zieldatei aktualisieren
            xmlToExport.Save(strFileToExport)
            ' The file is saved first, so the message and the reload below work on the merged
            ' content.
            C_MssgBox.ucMssgBox("Import Einstellungen xml-Datei war erfolgreich.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            'Neu laden Einstellungen
            C_Settings.Settings_laden()
            ' The skin and the tab refresh calls come after Settings_laden, so they run once the
            ' merged settings have been loaded.
            My.Settings.Save()

            ' The skin stored in My.Settings is reapplied at once, without a restart.
            UserLookAndFeel.Default.SetSkinStyle(My.Settings.midetorSkinMetro)
            RefershService()
            RefreshPath()
            RefreshLieferschein()
            RefreshMail()
            RefreshKarten()
            RefreshLizenz()
            RefreshSyncEinstellungen()
            RefreshAndereEinstellungen()
        End If

    End Sub

    ''' <summary>
    ''' A drag of the sender starts on a left-button move only once richEditGraphics exists, which
    ''' recSubject_DragOver creates on its first pass.
    ''' </summary>
    Private Sub lbcColumns_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbcColumns.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) AndAlso (Me.richEditGraphics IsNot Nothing) Then
            lbcColumns.DoDragDrop(sender, DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' Nothing can be dragged when the list is empty or bbiSpeichern is disabled.
    ''' </summary>
    Private Sub lbcColumns_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbcColumns.MouseDown
        If lbcColumns.Items.Count = 0 Or bbiSpeichern.Enabled = False Then
            Exit Sub
        End If
        ' The flag is True only while DoDragDrop runs, because that call returns only when the
        ' drag ends; the recSubject drag handlers check it, so only drags started here insert or
        ' move the caret.
        customDragDropTarget = True
        Dim column As String
        Dim index As Integer = CType(sender, ListBoxControl).IndexFromPoint(New Point(e.X, e.Y))
        If index <> -1 Then
            column = CType(Me.lbcColumns.Items(index), String)
            lbcColumns.SelectedIndex = index
        Else
            ' A press outside any item still starts a drag, but with an empty string and no
            ' selection.
            column = ""
            lbcColumns.SelectedIndex = -1
        End If
        Me.DoDragDrop(column, DragDropEffects.Copy)
        customDragDropTarget = False
    End Sub

    ''' <summary>
    ''' Inserts the dragged name at the caret, which DragOver has already moved to the point under
    ''' the mouse.
    ''' </summary>
    Private Sub recSubject_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles recSubject.DragDrop
        If Me.customDragDropTarget = True Then
            Dim obj As String = CType(e.Data.GetData(System.Windows.Forms.DataFormats.StringFormat), String)
            recSubject.Document.InsertText(recSubject.Document.CaretPosition, obj)
        End If
    End Sub

    ''' <summary>
    ''' Any string data is accepted as a copy; whether it is inserted is decided by
    ''' customDragDropTarget in DragDrop.
    ''' </summary>
    Private Sub recSubject_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles recSubject.DragEnter
        If (e.Data.GetDataPresent(System.Windows.Forms.DataFormats.StringFormat)) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub recSubject_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles recSubject.DragOver
        If Me.customDragDropTarget = True Then
            Dim point As Point = recSubject.PointToClient(MousePosition)
            ' The hit test works in document units, so client pixels are converted first, and the
            ' caret bounds are converted back to pixels for drawing.
            point = Units.PixelsToDocuments(point, recSubject.DpiX, recSubject.DpiY)
            Dim position As DocumentPosition = recSubject.GetPositionFromPoint(point)
            ' With the pointer outside any text position, the caret stays where it was and no
            ' marker is drawn.
            If position Is Nothing Then
                Return
            End If
            Dim rectangle As Rectangle = Units.DocumentsToPixels(recSubject.GetBoundsFromPosition(position), recSubject.DpiX, recSubject.DpiY)
            recSubject.Document.CaretPosition = position
            If Me.richEditGraphics Is Nothing Then
                Me.richEditGraphics = recSubject.CreateGraphics()
            End If
            ' The caret bounds are narrowed to a 2-pixel bar, which is drawn as the insertion
            ' marker.
            rectangle.Width = 2
            ' Refresh repaints the editor and erases the previous bar before the new one is drawn
            ' with the graphics object cached across events.
            recSubject.Refresh()
            Me.richEditGraphics.FillRectangle(Brushes.Blue, rectangle)
            recSubject.ScrollToCaret()
        End If
    End Sub

    ''' <summary>
    ''' Enter and Tab are swallowed, so the subject stays on one line with no tab characters.
    ''' </summary>
    Private Sub recSubject_KeyDown(sender As Object, e As KeyEventArgs) Handles recSubject.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Tab Then
            e.Handled = True
        Else
            ' Past 150 characters only keys that delete, move the caret or use Ctrl go through.
            If recSubject.Text.Length > 150 AndAlso e.KeyCode <> Keys.Back AndAlso e.KeyCode <> Keys.Delete AndAlso Not e.Control AndAlso (e.KeyCode < Keys.PageUp OrElse e.KeyCode > Keys.Down) Then
                ' Worked limit: at 150 characters, typing "a" still goes through and makes 151; at
                ' 151 it is suppressed, while Left (inside PageUp..Down, the eight navigation
                ' keys) and Back still work.
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

#Region "Disptrans_position.xml Tab 'Ansicht - Spalteneinstellung' in 'Einstellungen'"
    ''' <summary>
    ''' Copies DispTrans_position.xml from the program folder to the chosen folder under the same
    ''' name, overwriting any file there.
    ''' </summary>
    Private Sub sbExportPosition_Click(sender As Object, e As System.EventArgs) Handles sbExportPosition.Click
        Dim SourceFile As String = System.IO.Path.Combine(Application.StartupPath.ToString(), "DispTrans_position.xml")
        If Not System.IO.File.Exists(SourceFile) Then
            C_MssgBox.ucMssgBox("Datei [" & SourceFile & "] nicht gefunden.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If
        Dim fbd As New FolderBrowserDialog
        fbd.Description = "Bitte wählen Sie das Verzeichnis in dem sie die Spalteneinstellung speichern wollen."
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file As New System.IO.FileInfo(SourceFile)
            Dim destFile = System.IO.Path.Combine(fbd.SelectedPath, file.Name)
            Try
                file.CopyTo(destFile, True)
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try

            C_MssgBox.ucMssgBox("Export Spalteneinstellung war erfolgreich." & vbNewLine & "Pfad: " & destFile, C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If
    End Sub

    Private Sub sbImportPosition_Click(sender As Object, e As System.EventArgs) Handles sbImportPosition.Click
        Dim opf As New OpenFileDialog
        opf.Filter = "DispTrans_position (*.xml)|*.xml"
        opf.Title = "Bitte wählen Sie Spalteneinstellung Datei."

        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim blnLieferschein As Boolean = False
            ' Open forms are matched by Name; finding F_Lieferschein changes where the import is
            ' written.
            For i = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(i).Name = "F_Lieferschein" Then
                    blnLieferschein = True
                    Exit For
                End If
            Next
            Dim DestFile As String = ""
            If blnLieferschein = True Then
                ' While that form is open, the import goes to DispTrans_positionTemp.xml instead,
                ' and the message below says it takes effect after a restart.
                DestFile = System.IO.Path.Combine(Application.StartupPath.ToString(), "DispTrans_positionTemp.xml")
            Else
                DestFile = System.IO.Path.Combine(Application.StartupPath.ToString(), "DispTrans_position.xml")
            End If
            Dim intput As String = opf.FileName
            Dim file As New System.IO.FileInfo(intput)

            'Kopie der Einstellungen
            Try
                ' The chosen file is copied as is, with overwrite and no check of its XML content.
                file.CopyTo(DestFile, True)
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try

            If blnLieferschein = True Then
                C_MssgBox.ucMssgBox("Die importierten Spalteneinstellungen werden nach einem Neustart von Disptrans übernommen.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            Else
                'messagebox info import
                C_MssgBox.ucMssgBox("Import Spalteneinstellung war erfolgreich.", C_MssgBox.ucMssgBoxTyp.Info, "", "")
            End If
        End If
    End Sub
#End Region

#Region "Ausdrucksvorlage"
    Private Sub sbExportRepTemplate_Click(sender As Object, e As System.EventArgs) Handles sbExportRepTemplate.Click
        If cmbExportRepTemplate.SelectedIndex < 0 Then
            C_MssgBox.ucMssgBox("Keine Ausdrucksvorlage ausgewählt.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        ' Each combo item's Value holds the full path of the template file.
        Dim SourceFile As String = CType(CType(cmbExportRepTemplate.SelectedItem, ComboBoxItem).Value, String)
        If Not System.IO.File.Exists(SourceFile) Then
            C_MssgBox.ucMssgBox("Datei [" & SourceFile & "] nicht gefunden.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If
        Dim fbd As New FolderBrowserDialog
        fbd.Description = "Bitte wählen Sie das Verzeichnis in dem sie die Ausdrucksvorlage speichern wollen."
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file As New System.IO.FileInfo(SourceFile)
            Dim destFile = System.IO.Path.Combine(fbd.SelectedPath, file.Name)
            Try
                file.CopyTo(destFile, True)
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End Try

            C_MssgBox.ucMssgBox("Export Ausdrucksvorlage war erfolgreich." & vbNewLine & "Pfad: " & destFile, C_MssgBox.ucMssgBoxTyp.Info, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Copies a chosen .repx file into the Disptrans\Templates folder under the local application
    ''' data folder.
    ''' </summary>
    Private Sub sbImpRepTemplate_Click(sender As Object, e As System.EventArgs) Handles sbImpRepTemplate.Click
        Dim opf As New OpenFileDialog
        opf.Filter = "Ausdrucksvorlage (*.repx)|*.repx"
        opf.Title = "Bitte wählen Sie Ausdrucksvorlage Datei."

        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim input As String = opf.FileName
            Dim outputPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Disptrans\Templates"
            'templates Ordner erstellen wenn es nicht existiert 
            If Not System.IO.Directory.Exists(outputPath) Then
                ' Any error while creating the folder is ignored here; it would then surface from
                ' CopyTo below and be shown there.
                Try
                    System.IO.Directory.CreateDirectory(outputPath)
                Catch ex As Exception
                End Try
            End If

            Dim file As New System.IO.FileInfo(input)

            Dim destFile = System.IO.Path.Combine(outputPath, file.Name)
            ' Picking a file that already sits in the templates folder gives the same path on both
            ' sides, so the copy is refused.
            If input = destFile Then
                C_MssgBox.ucMssgBox("Diese Datei kann nicht kopiert werden." & vbNewLine & "Dateien sind die gleichen.", C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            ' OrElse asks only when the target exists; a No answer keeps the existing template and
            ' skips the copy and refresh.
            If Not System.IO.File.Exists(destFile) OrElse C_MssgBox.ucMssgBox("Dateiname [" & destFile & "] existiert bereits. Überschreiben?", C_MssgBox.ucMssgBoxTyp.Sicher, "", "") = MsgBoxResult.Yes Then
                Try
                    file.CopyTo(destFile, True)
                Catch ex As Exception
                    C_MssgBox.ucMssgBox(ex.Message, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
                    Exit Sub
                End Try

                'messagebox info import
                C_MssgBox.ucMssgBox("Import Ausdrucksvorlage war erfolgreich.", C_MssgBox.ucMssgBoxTyp.Info, "", "")

                ' Refreshing lets the newly imported template show up in that tab.
                RefreshAndereEinstellungen()
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' SEND_MAIL cannot be turned on for a row whose TEMPLATE_PATH is empty; it is set back to
    ''' False. When a template exists, the True value is left to commit normally, while all other
    ''' columns are written through at once.
    ''' </summary>
    Private Sub gvSWMail_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvSWMail.CellValueChanging
        With gvSWMail
            If e.Column.FieldName = "SEND_MAIL" AndAlso e.Value = True Then
                If .GetRowCellValue(e.RowHandle, "TEMPLATE_PATH").ToString = "" Then
                    .SetRowCellValue(e.RowHandle, e.Column, False)
                End If
            Else
                .SetRowCellValue(e.RowHandle, e.Column, e.Value)
            End If
        End With
    End Sub
    ''' <summary>
    ''' The same rule runs again after commit, so a True that reached the row for a template-less
    ''' row is reset to False.
    ''' </summary>
    Private Sub gvSWMail_CellValueChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvSWMail.CellValueChanged
        With gvSWMail
            If e.Column.FieldName = "SEND_MAIL" AndAlso e.Value = True Then
                If .GetRowCellValue(e.RowHandle, "TEMPLATE_PATH").ToString = "" Then
                    .SetRowCellValue(e.RowHandle, e.Column, False)
                End If
            End If
        End With
    End Sub


#Region "Generelle Map Cache"
    ''' <summary>
    ''' All export work is done by C_Maps.ExportDB.
    ''' </summary>
    Private Sub sbExportMapCache_Click(sender As System.Object, e As System.EventArgs) Handles sbExportMapCache.Click
        Dim db_map As New C_Maps
        db_map.ExportDB()
    End Sub

    ''' <summary>
    ''' All import work is done by C_Maps.ImportDB.
    ''' </summary>
    Private Sub sbImportMapCache_Click(sender As System.Object, e As System.EventArgs) Handles sbImportMapCache.Click
        Dim db_map As New C_Maps
        db_map.ImportDB()
    End Sub
#End Region


    ''' <summary>
    ''' CHECK works like a single choice across the rows. For example, with 4 rows, checking row 2
    ''' keeps row 2 True and sets rows 0, 1 and 3 to False. Unchecking a row also leaves every row
    ''' False. Row handles of data rows run 0 to DataRowCount-1, so they match the loop index.
    ''' </summary>
    Private Sub gvFahrerName_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvFahrerName.CellValueChanging
        If e.Column.FieldName <> "NAME" Then
            If e.Column.FieldName = "CHECK" Then
                With gvFahrerName
                    For i As Integer = 0 To .DataRowCount - 1
                        .SetRowCellValue(e.RowHandle, .Columns("CHECK"), e.Value)
                        If e.RowHandle <> i Then

                            .SetRowCellValue(i, .Columns("CHECK"), False)
                        End If

                    Next
                End With
            End If
        End If
    End Sub

    Private Sub gvFahrerName_CellValueChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvFahrerName.CellValueChanged


    End Sub

    ''' <summary>
    ''' Deletes only when the focused row is a data row, so nothing happens with no focus or a
    ''' non-data row.
    ''' </summary>
    Private Sub riDelName_Click(sender As Object, e As EventArgs) Handles riDelName.Click
        If gvFahrerName.GetFocusedDataRow IsNot Nothing Then
            gvFahrerName.DeleteRow(gvFahrerName.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Turning auto sync off also unchecks and locks the delivery-note sync; turning it on only
    ''' unlocks it and leaves it unchecked.
    ''' </summary>
    Private Sub uccAutoSync_ValueChanged() Handles uccAutoSync.ValueChanged
        'Lieferschein Zeit
        If uccAutoSync.ValueChecked = False Then uccAutoSyncLiefer.ValueChecked = False
        uccAutoSyncLiefer.ValueLock = (uccAutoSync.ValueChecked = False)
    End Sub

    ''' <summary>
    ''' Turning multi-creation on forces copying of the delivery header on; turning it off leaves
    ''' that option as it is.
    ''' </summary>
    Private Sub UccCreateLieferscheinMulti_ValueChanged() Handles uccCreateLieferscheinMulti.ValueChanged
        If uccCreateLieferscheinMulti.ValueChecked = True Then
            uccCopyLieferKopf.ValueChecked = True
        End If
    End Sub

    ''' <summary>
    ''' With SMTP off, all six SMTP fields are locked; with it on, they unlock, and all of them
    ''' except the SSL option become required.
    ''' </summary>
    Private Sub uccSMTP_ValueChanged() Handles uccSMTP.ValueChanged
        uccSMTP_SSL.ValueLock = (uccSMTP.ValueChecked = False)
        uctSMTP_Host.ValueLock = (uccSMTP.ValueChecked = False)
        uctSMTP_FROM.ValueLock = (uccSMTP.ValueChecked = False)
        uctSMTP_User.ValueLock = (uccSMTP.ValueChecked = False)
        uctSMTP_Psw.ValueLock = (uccSMTP.ValueChecked = False)
        ucnSMTP_Port.ValueLock = (uccSMTP.ValueChecked = False)

        uctSMTP_Host.ValueRequired = (uccSMTP.ValueChecked = True)
        uctSMTP_FROM.ValueRequired = (uccSMTP.ValueChecked = True)
        uctSMTP_User.ValueRequired = (uccSMTP.ValueChecked = True)
        uctSMTP_Psw.ValueRequired = (uccSMTP.ValueChecked = True)
        ucnSMTP_Port.ValueRequired = (uccSMTP.ValueChecked = True)
    End Sub

End Class
