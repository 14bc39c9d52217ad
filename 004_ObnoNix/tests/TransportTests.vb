Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports DevExpress.XtraGrid
Imports ObnoNix

''' <summary>Transport orders (F_AuftragTransp), the note chooser (F_GridHelp), note photos and files (F_TransDoc).</summary>
Public Class TransportTests
    Implements IDisposable
    ''' <summary>
    ''' Holds the value each listed setting had before the constructor overwrote it, keyed by
    ''' setting name, so Dispose can put it back.
    ''' </summary>
    Private ReadOnly before As New Dictionary(Of String, String)
    ''' <summary>
    ''' The folder where the print test stores its template and where repDispTrans.xml is looked
    ''' for.
    ''' </summary>
    Private Shared Function Templates() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Disptrans", "Templates")
    End Function

    ''' <summary>The settings of the other test classes come back.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes every test instance, so this runs after each test. Every setting the
        ' tests in this class change is in the constructor's list.
        For Each kv In before : S(kv.Key) = kv.Value : Next
    End Sub

    Public Sub New()
        ' the schema ships beside the program
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data_DispTrans.xsd"), Path.Combine(Application.StartupPath, "Data_DispTrans.xsd"), True)
        Host.Start()
        ' start-up step before the licence gate: the program's folders (Druck)
        GetType(C_Settings).Assembly.GetType("ObnoNix.AppMgr").GetMethod("FillDefaultPaths", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing)
        ' Each entry is name=value. With the range 100 to 199 and Last_Nr empty, the first new
        ' note in a test gets number 100 and Last_Nr becomes 101, as the first test asserts.
        For Each kv In {"Nummernkreis=True", "NummernkreisVon=100", "NummernkreisBis=199", "Last_Nr=", "NummernkreisIgnor=0", "LKWNR=LKW 7",
                        "LieferscheinKopfCopy=0", "LieferscheinFertig=0", "LieferscheinSync=0", "LieferscheinCalcMenge=0", "StuckPflicht=0",
                        "KaufNrPflicht=0", "ListePflicht=0", "BMLiNamePflicht=0", "LagerplatzPflicht=0", "ME_FM=", "RepTemplatePrint="}
            ' The old value is read before the overwrite, so Dispose restores the value from
            ' before this test.
            before(kv.Split("="c)(0)) = S(kv.Split("="c)(0))
            S(kv.Split("="c)(0)) = kv.Split("="c)(1)
        Next
        ' The data file is rebuilt from the shipped schema and saved over the old one, so every
        ' test starts with the same piles and lookup rows.
        Dim ds As New DataSet
        ds.ReadXmlSchema(Path.Combine(Application.StartupPath, "Data_DispTrans.xsd"))
        ' There are three piles. ID 10 has PID 4 and 20, ID 11 has PID 9 and 30, and ID 12 has PID
        ' 15 and 8. REST_KUBATUR starts equal to KUBATUR, which is what the Rest asserts count
        ' from. PID also gives POLTERNUMMER, so pile 10 is P4, the text looked for in the printed
        ' output.
        For Each p In {(10, 4, 20D), (11, 9, 30D), (12, 15, 8D)}
            Dim r = ds.Tables("DISPOSITION").NewRow
            r("ID") = p.Item1 : r("PID") = p.Item2 : r("POLTERNUMMER") = "P" & p.Item2 : r("KUBATUR") = p.Item3 : r("REST_KUBATUR") = p.Item3
            r("EINHEIT") = "fm" : r("ID_WEBFIRMA_OWNER") = 5 : r("BMNAME") = "BM" & p.Item2
            ds.Tables("DISPOSITION").Rows.Add(r)
        Next
        ' Lookup rows are given by position: sawmills 3 and 4, contract 7, store 2, and one driver
        ' company with ID 9.
        ds.Tables("ADR_SW").Rows.Add(3, "Säge Nord") : ds.Tables("ADR_SW").Rows.Add(4, "Säge Süd")
        ds.Tables("VERTRAG_SW").Rows.Add(7, "Vertrag A")
        ds.Tables("WALDLAGER").Rows.Add(2, "Lager Ost")
        ds.Tables("WEBFIRMA_FAHRER").Rows.Add("9", "Holz AG", "Weg 1", "3000", "Bern", "Hans Fahrer", "079")
        C_DataSet.SaveDs(C_DataSet.DataFile, ds)
    End Sub

    ''' <summary>Opens F_AuftragTransp.Run(nr, ids); act works on the shown form (then it is closed), other handles the dialogs it opens.</summary>
    Private Shared Function Note(nr As String, ids As String, act As Action(Of Object), Optional other As Func(Of Form, String) = Nothing, Optional culture As String = "") As List(Of String)
        ' Once act has started, any later call for the main form only returns "wait", so act runs
        ' once per Note.
        Dim busy As Boolean
        Return RunUi(Sub()
                         ' The culture is set on the thread that builds the form, so number
                         ' parsing inside the form follows it. Empty leaves the thread's culture
                         ' unchanged.
                         If culture <> "" Then Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
                         Dim f As New F_AuftragTransp
                         f.Run(nr, ids)
                         f.Dispose()
                     End Sub, Function(f)
                                  If TypeOf f Is F_AuftragTransp Then
                                      If busy Then Return "wait"
                                      busy = True
                                      act(f)
                                      ' If act left the form open, bbiClose shuts it. act may
                                      ' already have closed it, for example through bbiAbbrechen
                                      ' or bbiLoschen.
                                      If f.Visible Then Click(f, "bbiClose")
                                      Return "keep"
                                  End If
                                  ' Every other form goes to other; without other the callback
                                  ' returns empty text.
                                  Return If(other Is Nothing, "", other(f))
                              End Function)
    End Function

    Private Shared Function Rows(nr As String) As DataRow()
        ' nr is placed inside quotes as it is, so it must contain no single quote.
        Return Local().Tables("AUFTRAG_TRANSPORT").Select("LIEFERSCHEIN_NR = '" & nr & "'")
    End Function

    Private Shared Function Rest(id As Integer) As Decimal
        ' Only the first match is read, so an ID with no row throws.
        Return Local().Tables("DISPOSITION").Select("ID = " & id)(0)("REST_KUBATUR")
    End Function

    <Fact> Public Sub NewNote_FromOnePile_IsSavedReopenedEditedAndDeleted()
        Dim nr, title As String
        Note("", "10", Sub(f)
                           ' The number is read as proposed, before saving; with the constructor's
                           ' range it is 100.
                           nr = M(f, "uctLieferschein").Value
                           ' Amounts are typed with a comma. Taking 12.50 from pile 10's 20 leaves
                           ' 7.50.
                           M(f, "ucnKubatur").Value = "12,50" : M(f, "ucnRest").Value = "7,50" : M(f, "ucnStuck").Value = "5"
                           M(f, "uchSagewerk").ValueID = "3"
                           Click(f, "bbiSpeichern")
                           title = f.Text
                       End Sub)
        Assert.Equal("100", nr)
        Assert.Contains("12,50", title)
        Dim r = Rows("100").Single
        Assert.Equal({12.5D, 7.5D, 5D}, {r("KUBATUR"), r("REST_KUBATUR"), r("STUCK")})
        Assert.Equal({10, 3}, {r("ID_DISPOSITION"), r("ID_ADR_SW")})
        ' Neither field was filled in the form, so LKWNR comes from the LKWNR setting and
        ' ABFUHRDATUM defaults to today.
        Assert.Equal({"LKW 7", Today.ToString("d")}, {r("LKWNR"), CDate(r("ABFUHRDATUM")).ToString("d")})
        Assert.Equal(7.5D, Rest(10))
        ' Last_Nr holds the next number to give out, not the last one given: it was empty, then
        ' 100 was used, and now it is 101.
        Assert.Equal("101", S("Last_Nr"))
        ' reopened: 12.50 taken, 7.50 left, so 20 are there for this note; 15 leave 5
        Dim shown, left As String
        Note("100", "", Sub(f)
                            shown = M(f, "uchSagewerk").Value
                            ' Editing is switched on before the amount changes. The change handler
                            ' is invoked directly so ucnRest is recalculated before it is read.
                            Click(f, "bbiBearbeiten")
                            M(f, "ucnKubatur").Value = "15"
                            CallM(f, "ucnKubatur_ValueChanged")
                            left = M(f, "ucnRest").Value
                            Click(f, "bbiSpeichern")
                        End Sub)
        Assert.Equal("Säge Nord", shown)
        Assert.Equal("5,00", left)
        Assert.Equal(15D, Rows("100").Single()("KUBATUR"))
        ' The pile's rest becomes what the note shows, 5, rather than 7.5 minus a further 15.
        Assert.Equal(5D, Rest(10))
        ' deleted: the pile gets its amount back
        Note("100", "", Sub(f) Click(f, "bbiLoschen"), Function(o)
                                                           ' The Yes button is found by its caption, not by its
                                                           ' position among btn1 to btn3.
                                                           M(o, {"btn1", "btn2", "btn3"}.First(Function(b) M(o, b).Text = "&Yes")).PerformClick()
                                                           Return "keep"
                                                       End Function)
        Assert.Empty(Rows("100"))
        Assert.Equal(20D, Rest(10))
    End Sub

    <Fact> Public Sub NewNote_FromTwoPiles_AndAPileAdded()
        ' Last_Nr 150 makes this note 150. LieferscheinKopfCopy 1 is on while BAHNHOF, typed once,
        ' is asserted on every row, including the pile added later.
        S("Last_Nr") = "150" : S("LieferscheinKopfCopy") = "1"
        Dim count As Integer
        ' Two piles give one note with two rows. No amount is typed, so each row takes its pile's
        ' whole amount (30 and 8) and both rests drop to 0.
        Note("", "11,12", Sub(f)
                              M(f, "uctBahnhof").Value = "Bhf Nord"
                              Click(f, "bbiSpeichern")
                              count = M(f, "gvTransport").DataRowCount
                          End Sub)
        Assert.Equal(2, count)
        ' Formatting with "0" turns 30.00 into "30" so the comparison ignores scale.
        Assert.Equal({"30", "8"}, Rows("150").Select(Function(r) CDec(r("KUBATUR")).ToString("0")).ToArray)
        Assert.All(Rows("150"), Sub(r) Assert.Equal("Bhf Nord", r("BAHNHOF")))
        Assert.Equal({0D, 0D}, {Rest(11), Rest(12)})
        ' a pile added in the form: chosen in the disposition list, then saved with 6 of its 20
        Note("150", "", Sub(f)
                            ' bbiNeu opens the F_GridHelp chooser. The other callback ticks pile
                            ' 10 in the chooser's data source and confirms.
                            Click(f, "bbiNeu")
                            ' 6 are taken and 14 left of pile 10's 20; the pile's rest must then
                            ' be 14.
                            M(f, "ucnKubatur").Value = "6" : M(f, "ucnRest").Value = "14"
                            Click(f, "bbiSpeichern")
                        End Sub, Function(o)
                                     If TypeOf o Is F_GridHelp Then
                                         Dim dt As DataTable = CType(M(o, "gcHelp"), GridControl).DataSource
                                         dt.Select("ID = 10")(0)("AUSWAHL") = True
                                         Click(o, "bbiOK")
                                     End If
                                     Return "keep"
                                 End Function)
        Assert.Equal(3, Rows("150").Length)
        Assert.Equal("Bhf Nord", Rows("150").Single(Function(r) r("ID_DISPOSITION") = 10)("BAHNHOF"))
        Assert.Equal(14D, Rest(10))
        ' Adding a pile to an existing note uses no new number, so Last_Nr stays at 151 from the
        ' first save.
        Assert.Equal("151", S("Last_Nr"))
    End Sub

    <Fact> Public Sub Saving_WithEmptyRequiredField_IsRefused()
        Dim seen = Note("", "10", Sub(f)
                                      Click(f, "bbiSpeichern")
                                      Click(f, "bbiAbbrechen")
                                  End Sub)
        ' The message must name the empty field "Gel. Menge". Nothing is stored, and the data file
        ' may even lack the AUFTRAG_TRANSPORT table, which the assert allows.
        Assert.Contains(seen, Function(x) x.Contains("Feld ist pflicht") AndAlso x.Contains("Gel. Menge"))
        Assert.False(Local().Tables.Contains("AUFTRAG_TRANSPORT") AndAlso Local().Tables("AUFTRAG_TRANSPORT").Rows.Count > 0)
    End Sub

    <Fact> Public Sub Lookups_SetSawmillContractAndStore()
        Dim v As New List(Of String)
        Note("", "10", Sub(f)
                           For Each l In {"lcSagewerk", "lcVertragSW"}
                               ' OnClick is called through reflection to open each lookup as a
                               ' click would; the other callback then picks the last list entry.
                               CallM(M(f, l), "OnClick", EventArgs.Empty)
                           Next
                           v.AddRange({M(f, "uchSagewerk").ValueID, M(f, "uchSagewerk").Value, M(f, "uchVertragSW").Value})
                           CallM(M(f, "lcWaldlager"), "OnClick", EventArgs.Empty)
                           CallM(f, "uchWaldlager_ValueChanged")
                           ' The expected "" and "True" show that choosing a store clears the
                           ' sawmill ID and sets its ValueLock.
                           v.AddRange({M(f, "uchWaldlager").Value, M(f, "uchSagewerk").ValueID, CStr(M(f, "uchSagewerk").ValueLock)})
                       End Sub, Function(o)
                                    If TypeOf o Is IxreTro.GridHelp Then
                                        Dim lv As ListView = M(o, "ListView1")
                                        lv.Items.Cast(Of ListViewItem).Last.Selected = True
                                        M(o, "bOK").PerformClick()
                                    End If
                                    Return "keep"
                                End Function)
        Assert.Equal({"4", "Säge Süd", "Vertrag A", "Lager Ost", "", "True"}, v.ToArray)
    End Sub

    ''' <summary>Saves note nr from pile 10 with 12.50 (rest 7.50).</summary>
    Private Shared Sub SavedNote()
        ' Fixes the number at 120 for the tests that reopen this note.
        S("Last_Nr") = "120"
        Note("", "10", Sub(f)
                           M(f, "ucnKubatur").Value = "12,50" : M(f, "ucnRest").Value = "7,50"
                           Click(f, "bbiSpeichern")
                       End Sub)
    End Sub

    <Fact> Public Sub Print_WithTemplateNamedWithDash_QuickPrint_PreviewAndExports()
        SavedNote()
        Directory.CreateDirectory(Templates)
        ' A template name with a dash. The menu item is expected as bbiR_Liefer-schein, that is,
        ' bbiR_ plus the file name without extension, dash kept.
        Dim repx = Path.Combine(Templates, "Liefer-schein.repx")
        Call New R_DispTrans().SaveLayout(repx)
        S("RepTemplatePrint") = repx
        Dim pdf = Path.Combine(Path.GetTempPath, "obnonix-note-" & Guid.NewGuid.ToString("N") & ".pdf")
        Dim seen = Note("120", "", Sub(f)
                                       Dim pm As DevExpress.XtraBars.PopupMenu = M(f, "pmReport")
                                       ' The asserts on seen expect a template viewer
                                       ' (F_R_PrintRibb), a PrintRibbonPreviewForm and one further
                                       ' form whose name contains Print. The other callback
                                       ' exports the viewer's document to pdf.
                                       pm.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single(Function(l) l.Item.Name = "bbiR_Liefer-schein").Item.PerformClick()
                                       Click(f, "bbiPrint")
                                       Click(f, "bbiDruck")
                                       ' Each export writes Export.<extension> into the Druck
                                       ' folder under the startup path; "Text" becomes .txt.
                                       For Each x In {"PDF", "XLSX", "HTML", "Text", "MHT", "XLS", "RTF"}
                                           Click(f, "bbiExportTo" & x)
                                       Next
                                   End Sub, Function(o)
                                                If TypeOf o Is F_R_PrintRibb Then CType(o, F_R_PrintRibb).DocumentViewer.PrintingSystem.ExportToPdf(pdf)
                                                Return ""
                                            End Function)
        Assert.Contains(seen, Function(x) x.StartsWith("F_R_PrintRibb"))
        Assert.Contains(seen, Function(x) x.StartsWith("PrintRibbonPreviewForm"))
        Assert.Contains(seen, Function(x) x.Contains("Print") AndAlso Not x.StartsWith("F_R_") AndAlso Not x.StartsWith("PrintRibbon"))
        Dim txt = FileText(pdf)
        Assert.Contains("120", txt)
        Assert.Contains("P4", txt)
        ' repDispTrans.xml in the template folder must hold the note's data after printing, here
        ' the LKWNR.
        Assert.Contains("LKW 7", XDocument.Load(Path.Combine(Templates, "repDispTrans.xml")).ToString)
        For Each x In {"pdf", "xlsx", "html", "txt", "mht", "xls", "rtf"}
            Assert.True(FileText(Path.Combine(Application.StartupPath, "Druck", "Export." & x)).Contains("P4"), x)
        Next
    End Sub

    <Fact> Public Sub ChooseNotes_SetsFertig()
        SavedNote()
        ' With LieferscheinFertig 1, ticking TRANS_FERTIG in the chooser is stored on the note as
        ' FERTIG 1.
        S("LieferscheinFertig") = "1"
        Dim nr As String = ""
        RunUi(Sub() C_Help.ChooseLieferschein(nr, Local(), True),
              Function(o)
                  Dim dt As DataTable = CType(M(o, "gcHelp"), GridControl).DataSource
                  ' Only TRANS_FERTIG is ticked, yet nr comes back as 120, so this tick also
                  ' selects the note.
                  dt.Select("ID = '120'")(0)("TRANS_FERTIG") = True
                  Click(o, "bbiOK")
                  Return "keep"
              End Function)
        Assert.Equal("120", nr)
        Assert.Equal(1, Rows("120").Single()("FERTIG"))
    End Sub

    <Fact> Public Sub NoteFiles_AddedOpenedAndDeleted()
        SavedNote()
        ' Photos left from earlier runs are removed so that Single below finds only the one taken
        ' now.
        Array.ForEach(Directory.GetFiles(Application.StartupPath, "LieferNr_120_*.png"), AddressOf File.Delete)
        Dim img = Path.Combine(Path.GetTempPath, "obnonix-foto-" & Guid.NewGuid.ToString("N") & ".png")
        Using b As New Bitmap(8, 8) : b.Save(img, Imaging.ImageFormat.Png) : End Using
        Dim counts As New List(Of Integer)
        Dim video As Boolean
        Note("120", "", Sub(f) Click(f, "bbiCamera"),
             Function(o)
                 If TypeOf o Is F_TransDoc Then
                     ' a photo of the camera stand-in's picture
                     Click(o, "bbiStart")
                     ' The condition is never true, so WaitFor just runs to its limit and gives
                     ' the preview time to start.
                     WaitFor(Function() False, 1)
                     Dim pe As Control = M(o, "peFoto")
                     video = pe.Controls(0).Bounds = pe.ClientRectangle   ' the preview fills the picture box
                     ' bbiSave takes a photo and bbiAdd adds the PNG through the file dialog
                     ' handled below, which gives 2 rows. bbiLoschen then leaves 1 row, the photo,
                     ' as the final assert shows.
                     Click(o, "bbiSave")
                     Click(o, "bbiAdd")
                     counts.Add(M(o, "gvDoc").DataRowCount)
                     Click(o, "bbiOpen")
                     Click(o, "bbiLoschen")
                     counts.Add(M(o, "gvDoc").DataRowCount)
                     Return ""
                 End If
                 ' the file dialog (Mono's own form): the name typed and opened
                 If o.GetType.Name <> "DialogForm" Then Return ""
                 Dim fd = GetType(FileDialog)
                 ' The dialog belongs to the open F_TransDoc's ofd field. FileDialog's private
                 ' fields supply the name box and the open button.
                 Dim d As FileDialog = M(Application.OpenForms.OfType(Of F_TransDoc).First, "ofd")
                 CType(fd.GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d), ComboBox).Text = img
                 CType(fd.GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d), Button).PerformClick()
                 Return "keep"
             End Function)
        Assert.Equal({2, 1}, counts.ToArray)
        Assert.True(video)
        ' Adding copies the chosen file into GetDefaultPath under its own name. The plain
        ' concatenation means GetDefaultPath ends with a separator. The copy stays after its row
        ' is deleted.
        Assert.True(File.Exists(C_Help.GetDefaultPath & Path.GetFileName(img)))
        File.Delete(C_Help.GetDefaultPath & Path.GetFileName(img)) : File.Delete(img)
        Dim foto = Directory.GetFiles(Application.StartupPath, "LieferNr_120_*.png").Single
        Using b As New Bitmap(foto)
            ' A SteelBlue middle pixel shows that the saved photo is the camera frame. The added
            ' PNG is a new Bitmap, whose pixels are transparent black.
            Assert.Equal(Color.SteelBlue.ToArgb, b.GetPixel(b.Width \ 2, b.Height \ 2).ToArgb)
        End Using
        File.Delete(foto)
        ' LIEFER_NR and DOKUMENT are joined with "|" and split again so both can be compared in
        ' one assert against the single remaining row.
        Assert.Equal({"120", Path.GetFileName(foto)}, Local().Tables("TRANSPORT_DOKUMENTE").Rows.Cast(Of DataRow).Select(Function(r) r("LIEFER_NR") & "|" & r("DOKUMENT")).Single.Split("|"c))
    End Sub

    <Fact> Public Sub Rules_NumberRangeRestWithCommaCultureAndUntickableRows()
        ' the range is used up: a message and no number
        S("Last_Nr") = "200"
        Dim nr As String = "x"
        Dim seen = Note("", "10", Sub(f) nr = M(f, "uctLieferschein").Value)
        Assert.Equal("", nr)
        Assert.Contains(seen, Function(x) x.Contains("ausgeschöpft"))
        ' a number other than the proposed one: Last_Nr stays with NummernkreisIgnor "1", else goes up
        For Each ignor In {"1", "0"}
            S("Last_Nr") = "130" : S("NummernkreisIgnor") = ignor
            Note("", "10", Sub(f)
                               M(f, "uctLieferschein").Value = "A-" & ignor
                               M(f, "ucnKubatur").Value = "1" : M(f, "ucnRest").Value = "1"
                               Click(f, "bbiSpeichern")
                           End Sub)
            Assert.Equal(If(ignor = "1", "130", "131"), S("Last_Nr"))
        Next
        ' de-DE: "12.5" typed is 12.5 in both places of CalcRestmenge
        Dim rest As String
        ' Pile 11 holds 30, so 30 - 12.5 gives 17,50. Under de-DE a plain parse of "12.5" treats
        ' the point as a group separator and reads 125.
        Note("", "11", Sub(f)
                           M(f, "ucnKubatur").Value = "12.5"
                           CallM(f, "ucnKubatur_ValueChanged")
                           rest = M(f, "ucnRest").Value
                       End Sub, culture:="de-DE")
        Assert.Equal("17,50", rest)
        ' a note without a pile: nothing is left for it
        Note("", "", Sub(f)
                         M(f, "ucnKubatur").Value = "3"
                         CallM(f, "ucnKubatur_ValueChanged")
                         rest = M(f, "ucnRest").Value
                     End Sub)
        ' Without a pile nothing is available, so the rest shows 0,00 and not -3.
        Assert.Equal("0,00", rest)
        ' rows with ID 0 are not ticked in the chooser
        Dim dt As New DataTable
        ' ID is a text column, and the first row's ID is "0".
        dt.Columns.Add("ID") : dt.Rows.Add("0") : dt.Rows.Add("10")
        Dim ids As String = ""
        Dim auswahl As Object
        RunUi(Sub() Call New F_GridHelp().Run(ids, dt, "Polter", True, "DISPO"),
              Function(o)
                  Dim gv = M(o, "gvHelp")
                  ' The cell is set to False, then the changing handler is called with True as a
                  ' tick would be. The handler must refuse the tick on ID 0, so AUSWAHL stays
                  ' False.
                  gv.SetRowCellValue(0, gv.Columns("AUSWAHL"), False)
                  CallM(o, "gvHelp_CellValueChanging", gv, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(0, gv.Columns("AUSWAHL"), True))
                  auswahl = gv.GetDataRow(0)("AUSWAHL")
                  Click(o, "bbiOK")
                  Return "keep"
              End Function)
        Assert.False(CBool(auswahl))
        ' Only row 0 was touched, yet ids is "10", so row 10 was already ticked when the chooser
        ' opened.
        Assert.Equal("10", ids)
        ' a stored entry without a quantity: the note still opens, the entry counts 0
        SavedNote()
        Dim ds = Local()
        ' KUBATUR is set to DBNull on the stored row; the title total then counts that entry as 0.
        ds.Tables("AUFTRAG_TRANSPORT").Select("LIEFERSCHEIN_NR = '120'")(0)("KUBATUR") = DBNull.Value
        C_DataSet.SaveDs(C_DataSet.DataFile, ds)
        Dim title As String = ""
        Note("120", "", Sub(f) title = f.Text)
        Assert.Contains("(Menge: 0,00)", title)
        ' no data file: a note chosen with "finished" on still closes the chooser
        File.Delete(C_DataSet.DataFile) : S("LieferscheinFertig") = "1"
        dt.Columns.Add("TRANS_FERTIG", GetType(Boolean))
        RunUi(Sub() Call New F_GridHelp().Run(ids, dt, "Lieferschein", True, "LIEFER"),
              Function(o)
                  Dim gv = M(o, "gvHelp")
                  ' Only the handler is called here, with False for AUSWAHL; no cell value is set
                  ' first.
                  CallM(o, "gvHelp_CellValueChanging", gv, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(0, gv.Columns("AUSWAHL"), False))
                  Click(o, "bbiOK")
                  Return "keep"
              End Function)
        Assert.Equal("10", ids)
    End Sub
End Class
