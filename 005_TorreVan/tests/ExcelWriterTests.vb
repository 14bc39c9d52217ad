''' <summary>
''' Drives C_ExcelWriter in its three ways of writing and reads each resulting xlsx back with the
''' Open XML SDK. New sheets come from a DataTable, a DataGridView or an ArrayList through
''' RunExport, or from AddSheet and AddRow, each closed by SaveSheet. An existing template is filled
''' through FileOpen, FileCell, the FileStyle family and FileClose. The shared helpers turn a row
''' position into its cells, a cell's style index into its custom number format code, and a sheet
''' name into its worksheet part.
''' </summary>
Public Class ExcelWriterTests
    Inherits FileTests

    ''' <summary>
    ''' Rows here are positions among the Row elements, counted from 0, not the sheet's RowIndex.
    ''' </summary>
    Private Shared Function Cells(ws As WorksheetPart, row As Integer) As List(Of S.Cell)
        Return ws.Worksheet.Descendants(Of S.Row).ElementAt(row).Elements(Of S.Cell).ToList()
    End Function

    ''' <summary>The number format code a cell's style index stands for.</summary>
    Private Shared Function Fmt(book As WorkbookPart, c As S.Cell) As String
        Dim st = book.WorkbookStylesPart.Stylesheet
        ' StyleIndex is a position in cellXfs; the format id is then looked up among the custom
        ' formats only, so Single throws for a built-in id.
        Dim id = CType(st.CellFormats.ElementAt(CInt(c.StyleIndex.Value)), S.CellFormat).NumberFormatId.Value
        Return st.NumberingFormats.Elements(Of S.NumberingFormat).Single(Function(n) n.NumberFormatId.Value = id).FormatCode.Value
    End Function

    Private Shared Function Sheet(book As WorkbookPart, name As String) As WorksheetPart
        Return CType(book.GetPartById(book.Workbook.Descendants(Of S.Sheet).Single(Function(s) s.Name.Value = name).Id), WorksheetPart)
    End Function

    <Fact>
    Public Sub ExportsDataTableGridAndArrayList()
        Dim dt As New DataTable()
        For Each c In {"IDLos:Decimal", "Nr:Int32", "Menge:Decimal", "Stueck:Decimal", "Preis:Double", "Datum:DateTime", "Holzart:String"}
            dt.Columns.Add(c.Split(":"c)(0), Type.GetType("System." & c.Split(":"c)(1)))
        Next
        dt.Rows.Add(1.5D, 7, 2.5D, 3D, 9.99, New Date(2024, 3, 1), "Fichte")
        dt.Rows.Add(DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value)
        Dim x As New C_ExcelWriter(F("out.xlsx")), msg As String = ""
        ' The sheet name carries an ampersand, which has to survive XML escaping into the
        ' workbook's sheet list.
        Assert.True(x.RunExport(msg, "Holz & Co", dt, New ArrayList(), New ArrayList()), msg)
        ' Each RunExport fills one sheet and SaveSheet writes it, so three pairs give three sheets
        ' in one file, in call order.
        x.SaveSheet()
        ' A grid not placed on a form has no BindingContext, and without one it does not bind to
        ' the data source or build its columns.
        Dim dgv As New Windows.Forms.DataGridView With {.BindingContext = New Windows.Forms.BindingContext()}
        dgv.DataSource = New Windows.Forms.BindingSource With {.DataSource = dt}
        ' The grid export takes formats and captions from the grid: N3 ends up as 0.000, d as
        ' dd.mm.yyyy, and the caption Sorte replaces Holzart.
        dgv.Columns("Menge").DefaultCellStyle.Format = "N3"
        dgv.Columns("Datum").DefaultCellStyle.Format = "d"
        dgv.Columns("Holzart").HeaderText = "Sorte"
        Assert.True(x.RunExport(msg, "Grid", dgv), msg)
        x.SaveSheet()
        Dim al As New ArrayList From {New String() {"a", "1", "x"}, New String() {"b", "2", "y"}}
        Assert.True(x.RunExport(msg, "Liste", "A", "B", "C", al), msg)
        x.SaveSheet()
        Using xl = SpreadsheetDocument.Open(F("out.xlsx"), False)
            Dim book = xl.WorkbookPart
            Assert.Equal({"Holz & Co", "Grid", "Liste"}, book.Workbook.Descendants(Of S.Sheet).Select(Function(s) s.Name.Value))
            Dim ws = Sheet(book, "Holz & Co")
            Assert.Equal({"IDLos", "Nr", "Menge", "Stueck", "Preis", "Datum", "Holzart"}, Cells(ws, 0).Select(Function(c) c.InnerText))
            Dim r = Cells(ws, 1)
            ' Decimal columns are whole ("0") unless a value has a fraction or the name starts with "ID".
            Assert.Equal({"0", "0", "0.00", "0", "0.00", "dd.mm.yyyy"}, r.Take(6).Select(Function(c) Fmt(book, c)))
            ' Traced values: IDLos 1.5 is written as 2 under format 0 although it has a fraction,
            ' Menge 2.5 as 2.50, and 1 March 2024 as serial 45352 (45292 for 1 January, plus 31
            ' and 29).
            Assert.Equal({"2", "7", "2.50", "3", "9.99", "45352", "Fichte"}, r.Select(Function(c) c.InnerText))
            ' Strings are written inline here, not through the shared string table.
            Assert.Equal(S.CellValues.InlineString, r(6).DataType.Value)
            ' The DBNull row still gets cells, only without values.
            Assert.All(Cells(ws, 2).Take(6), Sub(c) Assert.Null(c.CellValue))
            Dim g = Sheet(book, "Grid")
            Assert.Equal("Sorte", Cells(g, 0)(6).InnerText)
            Assert.Equal({"0.000", "dd.mm.yyyy"}, {Fmt(book, Cells(g, 1)(2)), Fmt(book, Cells(g, 1)(5))})
            ' The three strings before the ArrayList form the header row; each string array
            ' becomes one data row.
            Assert.Equal({"ABC", "a1x", "b2y"}, Enumerable.Range(0, 3).Select(Function(i) String.Concat(Cells(Sheet(book, "Liste"), i).Select(Function(c) c.InnerText))))
            Assert.Empty(Invalid(xl))
        End Using
        ' A sheet that cannot be written returns False with the reason.
        Assert.False(New C_ExcelWriter(F("fehlt/out.xlsx")).RunExport(msg, "X", dt, New ArrayList(), New ArrayList()))
        Assert.NotEqual("", msg)
    End Sub

    <Fact>
    Public Sub FillsTemplateThroughFileCellsAndStyles()
        Using t = SpreadsheetDocument.Create(F("vorlage.xlsx"), DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)
            Dim book = t.AddWorkbookPart()
            ' The second cellXfs entry uses Excel's built-in date format 14, which A1 takes; the
            ' template has no row 2.
            book.AddNewPart(Of WorkbookStylesPart)().Stylesheet = New S.Stylesheet(
                New S.Fonts(New S.Font()), New S.Fills(New S.Fill(), New S.Fill()), New S.Borders(New S.Border()),
                New S.CellFormats(New S.CellFormat(), New S.CellFormat With {.NumberFormatId = 14UI, .ApplyNumberFormat = True}))
            Dim ws = book.AddNewPart(Of WorksheetPart)()
            ws.Worksheet = New S.Worksheet(New S.SheetData(
                New S.Row(New S.Cell With {.CellReference = "A1", .StyleIndex = 1UI}, New S.Cell With {.CellReference = "C1"}) With {.RowIndex = 1UI},
                New S.Row(New S.Cell With {.CellReference = "A3"}) With {.RowIndex = 3UI}))
            book.Workbook = New S.Workbook(New S.Sheets(New S.Sheet With {.Name = "Lieferung", .SheetId = 1UI, .Id = book.GetIdOfPart(ws)}))
        End Using
        Dim x As New C_ExcelWriter("")
        x.FileOpen(F("vorlage.xlsx"), F("out.xlsx"))
        ' The date text in the date-formatted A1 is stored as serial 45650, that is 45292 for 1
        ' January 2024 plus 358 days.
        x.FileCell("A1", "24.12.2024")
        x.FileCell("AA1", "5,5")
        x.FileCell("B1", "Fichte")
        Dim bold = x.FileStyle("Arial", 12, True)
        ' With a style the text goes to the shared string table and the cell holds its index,
        ' while the plain FileCell above puts Fichte into the cell value directly.
        x.FileCell("B2", bold, "Fichte")
        ' FileStyle returns the index of a new cellXfs entry; this one gets a custom format id
        ' from 164 on and a thin top border, as checked below.
        Dim num = x.FileStyle(0UI, "0.000", "1100")
        x.FileCell("A2", num, "12,5")
        ' FileStyleAlignment adds a copy of an existing entry with the alignment on top, keeping
        ' its number format and border.
        Dim centred = x.FileStyleAlignment(num, New S.Alignment With {.Horizontal = S.HorizontalAlignmentValues.Center})
        ' Row 3 held only A3, yet afterwards runs from A3 to D3, so RowBorders fills the row out
        ' to D; B3 gets a double bottom border.
        x.RowBorders(3, "2200")
        x.Protect("a")
        x.FileClose()
        Using xl = SpreadsheetDocument.Open(F("out.xlsx"), False)
            Dim book = xl.WorkbookPart
            Dim ws = book.WorksheetParts.Single().Worksheet
            ' Rows and cells stand in sheet order: B1 before C1, AA1 last, row 2 between 1 and 3.
            Assert.Equal({"A1 B1 C1 AA1", "A2 B2", "A3 B3 C3 D3"}, ws.Descendants(Of S.Row).Select(Function(r) String.Join(" ", r.Elements(Of S.Cell).Select(Function(c) c.CellReference.Value))))
            Dim r1 = Cells(book.WorksheetParts.Single(), 0)
            Assert.Equal({"45650", "Fichte", Nothing, "5.5"}, r1.Select(Function(c) c.CellValue?.Text))
            Assert.Equal("Fichte", book.SharedStringTablePart.SharedStringTable.ElementAt(CInt(Cells(book.WorksheetParts.Single(), 1)(1).CellValue.Text)).InnerText)
            Dim st = book.WorkbookStylesPart.Stylesheet
            Dim a2 = Cells(book.WorksheetParts.Single(), 1)(0)
            Assert.Equal("12.5", a2.CellValue.Text)
            Dim xf = CType(st.CellFormats.ElementAt(CInt(a2.StyleIndex.Value)), S.CellFormat)
            ' Custom number formats take ids from 164 on; lower ones are Excel's built-in formats.
            Assert.True(xf.NumberFormatId.Value >= 164UI)
            Assert.Equal("0.000", st.NumberingFormats.Elements(Of S.NumberingFormat).Single(Function(n) n.NumberFormatId.Value = xf.NumberFormatId.Value).FormatCode.Value)
            Assert.Equal(S.BorderStyleValues.Thin, CType(st.Borders.ElementAt(CInt(xf.BorderId.Value)), S.Border).TopBorder.Style.Value)
            Dim xfc = CType(st.CellFormats.ElementAt(CInt(centred.Value)), S.CellFormat)
            Assert.Equal({xf.NumberFormatId.Value, xf.BorderId.Value}, {xfc.NumberFormatId.Value, xfc.BorderId.Value})
            Assert.Equal(S.HorizontalAlignmentValues.Center, xfc.Alignment.Horizontal.Value)
            Assert.True(CType(st.Fonts.ElementAt(CInt(CType(st.CellFormats.ElementAt(CInt(bold.Value)), S.CellFormat).FontId.Value)), S.Font).Bold IsNot Nothing)
            Dim b3 = CType(st.CellFormats.ElementAt(CInt(Cells(book.WorksheetParts.Single(), 2)(1).StyleIndex.Value)), S.CellFormat)
            Assert.Equal(S.BorderStyleValues.Double, CType(st.Borders.ElementAt(CInt(b3.BorderId.Value)), S.Border).BottomBorder.Style.Value)
            Assert.Equal("CE88", ws.Descendants(Of S.SheetProtection).Single().Password.Value)
            Assert.Empty(Invalid(xl))
        End Using
    End Sub

    <Fact>
    Public Sub AddRowNamesColumnsPastZ()
        Dim x As New C_ExcelWriter(F("out.xlsx"))
        x.AddSheet("Breit")
        ' Cell 26 is Z1, and the names then go on past Z: 27 is AA1 and 28 is AB1.
        x.AddRow(Enumerable.Range(1, 28).Select(Function(i) x.ExcelCell(i, "0")).ToArray())
        x.SaveSheet()
        Using xl = SpreadsheetDocument.Open(F("out.xlsx"), False)
            Dim refs = Cells(xl.WorkbookPart.WorksheetParts.Single(), 0).Select(Function(c) c.CellReference.Value).ToList()
            Assert.Equal({"A1", "Z1", "AA1", "AB1"}, {refs(0), refs(25), refs(26), refs(27)})
        End Using
    End Sub
End Class
