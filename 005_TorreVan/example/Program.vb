' Example of TorreVan: writes TorreVanExample.docx and TorreVanExample.xlsx into the folder given
' as the first argument (default: the current folder).
Module Program
    Function Main(args As String()) As Integer
        ' The output folder is the first argument, otherwise the current folder; the file names
        ' are fixed.
        Dim folder As String = If(args.Length > 0, args(0), ".")
        Dim msg As String = ""

        ' A small picture, drawn here so the example needs no file.
        Dim logo As Byte()
        ' The bitmap, graphics and stream are disposed together, so ToArray copies the PNG bytes
        ' out before the stream is closed.
        Using bmp As New Bitmap(240, 80), g As Graphics = Graphics.FromImage(bmp), ms As New MemoryStream()
            g.Clear(Color.DarkGreen)
            g.FillEllipse(Brushes.Gold, 10, 10, 60, 60)
            g.DrawString("TorreVan", New Font(FontFamily.GenericSansSerif, 20), Brushes.White, 80, 22)
            bmp.Save(ms, Imaging.ImageFormat.Png)
            logo = ms.ToArray()
        End Using

        Dim doc As New C_Docx
        ' Calls that can fail report through msg and return False. The example then prints msg and
        ' exits with code 1.
        If Not doc.DocumentNew("", Path.Combine(folder, "TorreVanExample.docx"), msg) Then Console.WriteLine(msg) : Return 1
        doc.LineCenterBold(16, "Lieferschein 4711")
        doc.LineLeft(10, "Holz ab Waldstraße, Polter 12")
        doc.TableNew(10, 1, 100)
        ' Only the heading row passes the three booleans before its cells; the other rows pass
        ' cells alone.
        doc.TableAddRow(True, True, False, doc.CellLeft("Holzart"), doc.CellLeft("Sorte"), doc.CellRight("Menge m3/f"))
        doc.TableAddRow(doc.CellLeft("Fichte"), doc.CellLeft("B/C"), doc.CellRight("24,50"))
        doc.TableAddRow(doc.CellLeft("Kiefer"), doc.CellLeft("C"), doc.CellRight("11,75"))
        doc.TableSave()
        doc.LineLeft(10, "")
        doc.TableNew(10, 0, 50)
        doc.TableAddRow(doc.CellTextPicture(logo, DocumentFormat.OpenXml.Packaging.ImagePartType.Png))
        doc.TableSave()
        doc.TableNew(9, 0, 100)
        doc.TableAddRow(doc.CellLeftBold("Forstbetrieb Muster"), doc.CellRight(Today.ToString("dd.MM.yyyy")))
        ' This table is built like the body tables; only this save call and TableSaveAsFooter
        ' differ.
        doc.TableSaveAsHeader()
        doc.TableNew(8, 0, 100)
        ' CreateTableSeiteVon supplies the right-justified second cell of the footer row.
        doc.TableAddRow(doc.CellLeft("Lieferschein 4711"), doc.CreateTableSeiteVon(DocumentFormat.OpenXml.Wordprocessing.JustificationValues.Right, False))
        doc.TableSaveAsFooter()
        If Not doc.DocumentSave(msg) Then Console.WriteLine(msg) : Return 1

        Dim dt As New DataTable("Holz")
        dt.Columns.Add("Nr", GetType(Int32))
        dt.Columns.Add("Holzart", GetType(String))
        dt.Columns.Add("Menge", GetType(Decimal))
        dt.Columns.Add("Datum", GetType(DateTime))
        dt.Rows.Add(1, "Fichte", 24.5D, New DateTime(2024, 3, 1))
        dt.Rows.Add(2, "Kiefer", 11.75D, New DateTime(2024, 3, 2))
        ' The third row leaves Menge and Datum as DBNull, so the export also meets empty cells.
        dt.Rows.Add(3, "Buche", DBNull.Value, DBNull.Value)
        Dim xw As New C_ExcelWriter(Path.Combine(folder, "TorreVanExample.xlsx"))
        ' The sheet name contains "&", which must be escaped in XML. SaveSheet comes after
        ' RunExport, and only RunExport's result is checked.
        If Not xw.RunExport(msg, "Holz & Menge", dt, New ArrayList(), New ArrayList()) Then Console.WriteLine(msg) : Return 1
        xw.SaveSheet()
        Console.WriteLine("written: TorreVanExample.docx, TorreVanExample.xlsx")
        Return 0
    End Function
End Module
