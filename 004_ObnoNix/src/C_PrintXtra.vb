Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports System.IO
Public Class C_PrintXtra
    ''' <summary>
    ''' Builds a print preview of one grid. The grid is wrapped in a PrintableComponentLink inside a
    ''' CompositeLink that has its own PrintingSystem. A header and footer are added, the pages are
    ''' generated, and the result is shown in a ribbon preview dialog.
    ''' </summary>
    Public Shared Sub DruckPreview(ByVal gc As GridControl, ByVal Caption As String, ByVal Orientation As Integer)
        Dim CompLink As New CompositeLink()
        ' The composite link needs a PrintingSystem before CreateDocument can build pages into it.
        CompLink.PrintingSystem = New PrintingSystem()

        Dim Link1 As New PrintableComponentLink()
        Link1.Component = gc
        CompLink.Links.Add(Link1)

        ' Only the value 1 selects landscape; 0, 2 or any other number gives portrait.
        If Orientation = 1 Then CompLink.Landscape = True Else CompLink.Landscape = False

        ' The header and footer text follows the UI culture name. Any name containing "de" (such
        ' as "de-DE") gets the German texts. Otherwise a name containing "en" gets the English
        ' ones, and every other culture falls through to the French set.
        Dim currentCulture As String = System.Threading.Thread.CurrentThread.CurrentUICulture.ToString()
        With CType(CompLink.PageHeaderFooter, PageHeaderFooter)
            If currentCulture.Contains("de") Then
                ' Each array fills the left, centre and right sections in that order. The caption
                ' is therefore centred, and the bracketed print-date and page-number texts sit on
                ' the right.
                .Header.Content.AddRange(New String() {"", Caption, "[Druckdatum]"})
                .Footer.Content.AddRange(New String() {"", "", "[Seite # von #]"})
            ElseIf currentCulture.Contains("en") Then
                .Header.Content.AddRange(New String() {"", Caption, "[Date Printed]"})
                .Footer.Content.AddRange(New String() {"", "", "[Page # of Pages #]"})
            Else
                .Header.Content.AddRange(New String() {"", Caption, "[Date d'impression]"})
                .Footer.Content.AddRange(New String() {"", "", "[# de #]"})
            End If
            .Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Bold)
            .Header.LineAlignment = BrickAlignment.Center
        End With

        ' The document must be created before the print tool shows it; otherwise the preview has
        ' no pages to display.
        CompLink.CreateDocument()
        Dim tool = New DevExpress.XtraPrinting.Links.LinkPrintTool(CompLink)
        tool.PreviewRibbonForm.AllowFormGlass = DevExpress.Utils.DefaultBoolean.True
        tool.PreviewRibbonForm.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        tool.PreviewRibbonForm.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        tool.PreviewRibbonForm.RibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        tool.ShowRibbonPreviewDialog(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    End Sub

    ''' <summary>
    ''' Exports the grid to a file named Export in strPath, with the format and extension chosen by
    ''' the clicked bar item's name. It then tries to open the file using the start info from
    ''' C_Shell.OpenInfo.
    ''' </summary>
    Public Shared Sub ExportTo(gc As GridControl, gv As GridView, bbiItem As DevExpress.XtraBars.BarItem, strPath As String)
        Dim strOut As String = ""


        ' Strips one trailing backslash so the "\Export..." suffix doesn't double it. For example,
        ' "C:\Out\" becomes "C:\Out", and the HTML file goes to "C:\Out\Export.html".
        If strPath <> "" And Strings.Right(strPath, 1) = "\" Then
            strPath = Strings.Left(strPath, Len(strPath) - 1)
        End If

        ' An empty or missing folder ends here with an error box, before the cursor changes or
        ' anything is written.
        If Directory.Exists(strPath) = False Then
            C_MssgBox.ucMssgBox(String.Format("Pfad:{0}'{1}'{0}existiert nicht.", vbCrLf, strPath), C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        Dim holdCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Turning AutoWidth off keeps the columns at their own widths in the export; the setting
        ' stays on the view after the call returns.
        gv.OptionsPrint.AutoWidth = False
        ' An item name not listed here leaves strOut empty, so nothing is exported or opened. An
        ' existing Export file of the same type is overwritten.
        Select Case bbiItem.Name
            Case "bbiExportToHTML"
                strOut = strPath + "\Export.html"
                gv.ExportToHtml(strOut)
            Case "bbiExportToMHT"
                strOut = strPath + "\Export.mht"
                gv.ExportToMht(strOut)
            Case "bbiExportToPDF"
                'setup print system of columns visible.
                Dim ps As PrintingSystemBase = New PrintingSystemBase()
                ' The PDF branch prints the GridControl through its own landscape link with
                ' 20-unit left and right margins, instead of calling an export method on the view.
                Dim plc As PrintableComponentLinkBase = New PrintableComponentLinkBase(ps) With {.Component = gc}
                plc.Landscape = True
                plc.Margins.Left = 20
                plc.Margins.Right = 20
                plc.CreateDocument()

                strOut = strPath + "\Export.pdf"
                plc.PrintingSystemBase.ExportToPdf(strOut)
                plc.Dispose()
                ps.Dispose()
            Case "bbiExportToRTF"
                strOut = strPath + "\Export.rtf"
                gv.ExportToRtf(strOut)
            Case "bbiExportToText"
                strOut = strPath + "\Export.txt"
                gv.ExportToText(strOut)
            Case "bbiExportToXLS"
                strOut = strPath + "\Export.xls"
                gv.ExportToXls(strOut)
            Case "bbiExportToXLSX"
                strOut = strPath + "\Export.xlsx"
                gv.ExportToXlsx(strOut)
        End Select
        System.Windows.Forms.Cursor.Current = holdCursor

        ' Opening is only tried when a branch set strOut. A failure to start the file is shown as
        ' the full exception text.
        If strOut <> "" Then
            Try
                Using pr As New System.Diagnostics.Process
                    pr.StartInfo = C_Shell.OpenInfo(strOut)
                    pr.StartInfo.Verb = "Open"
                    pr.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    pr.Start()
                End Using
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.ToString, C_MssgBox.ucMssgBoxTyp.Fehler, "", "")
            End Try
        End If

    End Sub


End Class
