' Writes .xlsx workbooks with the Open XML SDK in two modes that share the path and sheet fields.
' In export mode AddSheet creates the file or adds a sheet to it, a RunExport overload turns a
' list, grid or DataTable into header and data rows buffered in _arrRow, AddRow can add more rows,
' and SaveSheet appends the buffer to the last worksheet, so each sheet needs RunExport and then
' SaveSheet. In edit mode FileOpen opens a copy of a template or an existing file and keeps it
' open, the style methods append formats and return their indexes, FileCell writes cells, and
' FileClose saves and closes the package.
Imports DocumentFormat.OpenXml		'nechat zobrazit validnim
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class C_ExcelWriter

    ''' <summary>
    ''' Path of the workbook; set by the constructor and replaced by FileOpen, then used by
    ''' AddSheet, SaveSheet, FileOpen and ShowFile.
    ''' </summary>
    Private _filename As String
    ''' <summary>
    ''' False until the first AddSheet call or FileOpen; it decides whether AddSheet builds a new
    ''' package or reopens the existing file to add another sheet.
    ''' </summary>
    Private _ExistsFirstSheet As Boolean
    ''' <summary>
    ''' Buffer of Row objects for the sheet being exported. ExportDataTable and AddRow fill it, and
    ''' AddSheet and SaveSheet empty it. Its count plus one is the row index given to the next
    ''' buffered header row or AddRow row.
    ''' </summary>
    Private _arrRow As ArrayList = New ArrayList()

    ''' <summary>
    ''' Package kept open between FileOpen and FileClose; the edit-mode methods read its stylesheet
    ''' and workbook through it, so FileOpen must run before them.
    ''' </summary>
    Private spreadSheet As SpreadsheetDocument
    ''' <summary>
    ''' Last worksheet part of the package opened by FileOpen; FileCell, ColumnWidth, RowBorders and
    ''' Protect all write into this sheet.
    ''' </summary>
    Private worksheetPart As WorksheetPart
    ''' <summary>
    ''' Shared string part of the opened package, found or created by FileOpen; the styled FileCell
    ''' overload adds text items to it and FileClose saves it.
    ''' </summary>
    Private shareStringPart As SharedStringTablePart


    ''' <summary>
    ''' Only stores the path; no file is touched until AddSheet or FileOpen runs.
    ''' </summary>
    Sub New(ByVal filename As String)
        _filename = filename
        _ExistsFirstSheet = False
    End Sub

    Public Sub SetSheet(ByVal SheetName As String)
        For i = 0 To spreadSheet.WorkbookPart.WorksheetParts.Count - 1
        Next
    End Sub

    Public Sub AddSheet(ByVal SheetName As String)
        ' Each sheet starts with an empty row buffer, so rows that were buffered but not yet
        ' written by SaveSheet are dropped here.
        _arrRow = New ArrayList()
        ' The name loses double quotes, slashes become underscores, and Left cuts it to 31
        ' characters while leaving shorter names unchanged.
        SheetName = SheetName.Replace("""", "")
        SheetName = SheetName.Replace("/", "_")
        SheetName = Left(SheetName, 31)
        ' The first call builds the package from nothing; later calls reopen the same file and add
        ' a sheet to it.
        If _ExistsFirstSheet = False Then 'a prvni sheet
            _ExistsFirstSheet = True
            Using document = SpreadsheetDocument.Create(_filename, SpreadsheetDocumentType.Workbook)
                Dim workbookpart = document.AddWorkbookPart()


                'vytvoreni sharedstringpart (neni treba,jen z duvodu aby nativni  knihovna nenadavala...
                Dim sharedStringPart As SharedStringTablePart = workbookpart.AddNewPart(Of SharedStringTablePart)()
                ' The shared string table is written as raw XML with no items; the styled FileCell
                ' overload later appends items to such a table.
                AddPartXml(sharedStringPart, "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> " &
                    "<sst xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""> " &
                    "</sst>")


                'other style

                Dim xml As String
                Dim stylesPart As DocumentFormat.OpenXml.Packaging.WorkbookStylesPart
                Dim newWorksheetPart As WorksheetPart
                Dim sId As String

                Dim xdoc As XDocument = New XDocument(
                                    New XDeclaration("1.0", "UTF-8", "yes")
                                    )
                Dim style As XElement = New XElement(XName.Get("styleSheet", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                style.Add(New XAttribute(XName.Get("xmlns"), "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))

                Dim numFmt As XElement

                Dim numFmts As XElement = New XElement(XName.Get("numFmts", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))

                numFmts.Add(New XAttribute(XName.Get("count"), "8"))
                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "1"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "#,##0.00\ ""EUR"";\-#,##0.00\ ""EUR"""))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "2"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "[$-F800]dddd\,\ mmmm\ dd\,\ yyyy"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "3"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "[$-407]dd/mm/yyyy"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "4"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "0"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "5"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "0.0"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "6"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "0.00"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "7"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "0.000"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId"), "8"))
                numFmt.Add(New XAttribute(XName.Get("formatCode"), "0.0000"))
                numFmts.Add(numFmt)

                style.Add(numFmts)

                Dim fonts As XElement = New XElement(XName.Get("fonts", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                fonts.Add(New XAttribute(XName.Get("count"), "1"))
                fonts.Add(New XElement(XName.Get("font", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                style.Add(fonts)

                Dim fills As XElement = New XElement(XName.Get("fills", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                fills.Add(New XAttribute(XName.Get("count"), "1"))
                fills.Add(New XElement(XName.Get("fill", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                style.Add(fills)

                Dim borders As XElement = New XElement(XName.Get("borders", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                borders.Add(New XAttribute(XName.Get("count"), "1"))
                borders.Add(New XElement(XName.Get("border", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                style.Add(borders)

                Dim cellXfs As XElement = New XElement(XName.Get("cellXfs", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                cellXfs.Add(New XAttribute(XName.Get("count"), "8"))


                cellXfs.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))

                Dim xf As XElement = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "1"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '1

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "2"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '2
                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "3"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '3

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "4"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '4
                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "5"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '5
                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "6"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '6
                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "7"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '7
                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                xf.Add(New XAttribute(XName.Get("numFmtId"), "8"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat"), "1"))
                xf.Add(New XAttribute(XName.Get("fontId"), "0"))
                xf.Add(New XAttribute(XName.Get("fillId"), "0"))
                xf.Add(New XAttribute(XName.Get("borderId"), "0"))
                xf.Add(New XAttribute(XName.Get("xfId"), "0"))
                cellXfs.Add(xf) '8

                style.Add(cellXfs)


                xdoc.Add(style)
                xml = xdoc.ToString


                ' The relationship id is the number of parts already on the workbook part plus
                ' one, so with only the shared string part present it is rId2. The stylesheet
                ' returned by CreateStylesheet is saved into the part at once.
                stylesPart = workbookpart.AddNewPart(Of WorkbookStylesPart)("rId" + (workbookpart.Parts.Count() + 1).ToString)
                stylesPart.Stylesheet = CreateStylesheet()
                stylesPart.Stylesheet.Save()

                'vlastni sheet
                newWorksheetPart = workbookpart.AddNewPart(Of WorksheetPart)()
                ' The relationship id of the new worksheet part is what the raw workbook XML below
                ' puts in r:id, so the sheet entry resolves to this part.
                sId = workbookpart.GetIdOfPart(newWorksheetPart)


                ' The workbook lists only this first sheet, with sheetId 1. The name is escaped
                ' for the XML.
                AddPartXml(workbookpart, String.Format("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> " &
                                                       "<workbook  " &
                                                       " xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""  " &
                                                       " xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""> " &
                                                       " <sheets> <sheet name=""{1}"" sheetId=""1"" r:id=""{0}"" /> </sheets> " &
                                                       "</workbook>", sId, Security.SecurityElement.Escape(SheetName)))


                ' The worksheet starts with an empty sheetData element, which SaveSheet later
                ' finds and fills.
                AddPartXml(newWorksheetPart, "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> " &
                    "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" ><sheetData/> " &
                    "</worksheet>")

                document.Close()
            End Using

        Else
            'dalsi sheet
            Using spreadSheet As SpreadsheetDocument = SpreadsheetDocument.Open(_filename, True)
                ' Get the workbookpart and create a new worksheetpart
                Dim workbookPart As WorkbookPart = spreadSheet.WorkbookPart
                ' Later sheets are built through the typed object model instead of raw XML, again
                ' with an empty SheetData for SaveSheet to fill.
                Dim worksheetPart As WorksheetPart = workbookPart.AddNewPart(Of WorksheetPart)()
                worksheetPart.Worksheet = New Worksheet(New SheetData())

                ' Determine the new sheet id and create the new sheet.
                Dim sheets As Sheets = workbookPart.Workbook.GetFirstChild(Of Sheets)()
                Dim relationshipId As String = workbookPart.GetIdOfPart(worksheetPart)

                Dim sheetId As UInteger = 1
                If sheets.Elements(Of Sheet).Count() > 0 Then
                    ' The new sheetId is one above the highest existing one, so gaps are not
                    ' reused: with sheetIds 1 and 3 present the new sheet gets 4. An empty sheets
                    ' list keeps 1.
                    sheetId = sheets.Elements(Of Sheet)().Select(Function(s) s.SheetId.Value).Max() + 1
                End If

                Dim sheet As Sheet = New Sheet()
                sheet.Id = relationshipId
                sheet.SheetId = sheetId
                ' This is a typed attribute value, so the object model escapes it when the
                ' workbook XML is written; the raw string in the first branch escapes it by hand.
                sheet.Name = SheetName
                ' The entry is appended, and disposing the document at End Using writes the
                ' changed workbook back to the file.
                sheets.Append(sheet)

            End Using

        End If

    End Sub
    ''' <summary>
    ''' Writes the string as UTF-8 bytes into the part's stream, and GetBytes adds no byte order
    ''' mark. Each call here is made on a part that was just added, so no earlier content is in the
    ''' stream.
    ''' </summary>
    Private Sub AddPartXml(part As OpenXmlPart, xml As String)
        Using stream As Stream = part.GetStream()
            Dim buffer As Byte() = (New UTF8Encoding()).GetBytes(xml)
            stream.Write(buffer, 0, buffer.Length)
        End Using
    End Sub

    ''' <summary>
    ''' zapis arraylist do excelu
    ''' </summary>
    ''' <param name="Message"></param>
    ''' <param name="SheetName"></param>
    ''' <param name="Col1"></param>
    ''' <param name="Col2"></param>
    ''' <param name="Col3"></param>
    ''' <param name="al"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RunExport(ByRef Message As String, SheetName As String, Col1 As String, Col2 As String, Col3 As String, ByRef al As ArrayList) As Boolean
        ' The empty format and header lists let the DataTable overload derive both. Each column
        ' here is String, so each gets format "" and is written as inline text, and the headers
        ' become the three given column names. Equal column names make Columns.Add throw.
        Dim format As ArrayList = New ArrayList()
        Dim colHeader As ArrayList = New ArrayList()

        Using dt As New DataTable()
            dt.Columns.Add(Col1, Type.GetType("System.String"))
            dt.Columns.Add(Col2, Type.GetType("System.String"))
            dt.Columns.Add(Col3, Type.GetType("System.String"))
            ' Each element of al must be indexable from 0 to 2, such as an array of three values;
            ' a shorter element throws here, before any sheet is added.
            For rr = 0 To al.Count - 1
                Dim drow As DataRow = dt.NewRow
                drow(0) = al(rr)(0)
                drow(1) = al(rr)(1)
                drow(2) = al(rr)(2)
                dt.Rows.Add(drow)
            Next

            Return RunExport(Message, SheetName, dt, colHeader, format)
        End Using

    End Function
    ''' <summary>
    ''' zapis datagridview do excelu - to same jako runexport
    ''' </summary>
    ''' <param name="Message"></param>
    ''' <param name="sheetName"></param>
    ''' <param name="dgv">datagridview</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RunExport(ByRef Message As String, sheetName As String, ByRef dgv As DataGridView) As Boolean
        ' The grid must be bound through a BindingSource whose DataSource is a DataTable; any
        ' other binding makes the CType calls throw.
        Dim colHeader As ArrayList = New ArrayList()
        Dim format As ArrayList = New ArrayList()
        Dim dt As New DataTable()
        For c = 0 To dgv.Columns.Count - 1
            With CType(CType(dgv.DataSource, BindingSource).DataSource, DataTable)
                ' Only grid columns bound to a column of the source table are exported, in grid
                ' order. Each brings its data type, header text and display format, so a format
                ' such as N2 is turned into 0.00 by the DataTable overload.
                If .Columns.Contains(dgv.Columns(c).DataPropertyName) Then
                    Dim dataColumn As DataColumn = .Columns(dgv.Columns(c).DataPropertyName)
                    dt.Columns.Add(dataColumn.ColumnName, dataColumn.DataType) ' set the datatype also
                    colHeader.Add(dgv.Columns(c).HeaderText)
                    format.Add(dgv.Columns(c).DefaultCellStyle.Format)
                End If
            End With
        Next
        ' Rows are taken in grid order and their values read from the bound DataRowView of each
        ' row, so the sheet shows the table data in the order the grid displays.
        For r = 0 To dgv.Rows.Count - 1
            ' The empty row for adding new rows has no bound item and is not exported.
            If dgv.Rows(r).IsNewRow Then Continue For
            Dim drow As DataRow = dt.NewRow
            For c = 0 To dt.Columns.Count - 1
                drow(dt.Columns(c).ColumnName) = CType(dgv.Rows(r).DataBoundItem, DataRowView)(dt.Columns(c).ColumnName)
            Next
            dt.Rows.Add(drow)
        Next
        Return RunExport(Message, sheetName, dt, colHeader, format)
    End Function
    ''' <summary>
    ''' zapis datatable do excelu - to same jako runexport
    ''' </summary>
    ''' <param name="Message"></param>
    ''' <param name="sheetName"></param>
    ''' <param name="_datatable">datatable</param>
    ''' <param name="colHeader">popis sloupcu</param>
    ''' <param name="format">format sloupcu</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RunExport(ByRef Message As String, ByVal sheetName As String, ByVal _datatable As DataTable, ByVal colHeader As ArrayList, ByVal format As ArrayList) As Boolean


        ' The result stays True unless AddSheet or ExportDataTable throws, in which case the
        ' exception text is placed in Message.
        Dim retB As Boolean = True
        Dim dt = _datatable

        'nastavim format
        If format.Count = 0 Then
            ' With no formats given, one is derived for each column from its data type. The format
            ' and colHeader lists are the caller's objects and are filled in place.
            For i As Integer = 0 To dt.Columns.Count - 1
                Select Case dt.Columns(i).DataType.Name
                    Case "Decimal"
                        'datovy typ,dam mu prvni radek datatable,abych zjistil jestli jsou mozny desetinna cisla
                        Dim isWhole As Boolean
                        ' Decimal columns whose name starts with ID always count as whole. The
                        ' others are whole only when no non-null value has a fractional part, so
                        ' values 3 and 4.5 give 0.00 while 3 and 4 give 0.
                        If Mid(dt.Columns(i).ColumnName, 1, 2) <> "ID" Then
                            ' Take(1) stops the scan at the first fractional value, and DBNull
                            ' rows count as whole.
                            isWhole = (From row As DataRow In _datatable.Rows Where If(Not IsDBNull(row(i)), System.Math.Truncate(row(i)) <> row(i), False)).Take(1).Count = 0
                        Else
                            isWhole = True
                        End If
                        If isWhole Then
                            'cele cislo subtypy
                            format.Add("0")
                        Else
                            format.Add("0.00")
                        End If
                    Case "Int64", "Int32", "Int16"
                        'cele cislo subtypy
                        format.Add("0")
                    Case "Double"
                        format.Add("0.00")
                    Case "DateTime"
                        format.Add("dd.mm.yyyy")
                    ' Strings and all other types get an empty format, which ExcelCell writes as
                    ' inline text.
                    Case Else
                        format.Add("")
                End Select
            Next
        Else
            'doplneni formatu
            For i As Integer = 0 To dt.Columns.Count - 1
                ' Given formats are normalised case-insensitively to the six codes ExcelCell
                ' knows. N0 to N3 map to 0 to 0.000, d and dd.mm.yyyy map to the date format, and
                ' anything else, such as C2 or N4, becomes text. Missing trailing entries are
                ' added as empty.
                If i > format.Count - 1 Then
                    format.Add("")
                Else
                    Select Case UCase(format(i))
                        Case "", "0", "0.0", "0.00", "0.000", "0.0000"
                            'ok
                        Case UCase("dd.mm.yyyy")
                            format(i) = "dd.mm.yyyy"
                        Case UCase("n0")
                            format(i) = "0"
                        Case UCase("n1")
                            format(i) = "0.0"
                        Case UCase("n2")
                            format(i) = "0.00"
                        Case UCase("n3")
                            format(i) = "0.000"
                        Case UCase("d")
                            format(i) = "dd.mm.yyyy"
                        Case Else
                            format(i) = ""
                    End Select
                End If
            Next
        End If
        'opravim delku headeru
        If colHeader.Count = 0 Then
            ' Missing headers default to the column names. A shorter header list is padded with
            ' empty strings so ExportDataTable finds one entry per column, and extra entries in a
            ' longer list are ignored.
            For i As Integer = 0 To dt.Columns.Count - 1
                colHeader.Add(dt.Columns(i).ColumnName)
            Next
        Else
            For i As Integer = 0 To dt.Columns.Count - 1
                If i > colHeader.Count - 1 Then colHeader.Add("")
            Next
        End If
        dt = Nothing
        Try
            ' The rows are only buffered here; the caller must run SaveSheet to write them into
            ' the new sheet.
            AddSheet(sheetName) 'kazda datatable zpacovavana zvlast je sheet
            ExportDataTable(_datatable, colHeader, format)
        Catch ex As Exception
            Message = ex.Message
            retB = False
        End Try
        Return retB
    End Function

    ''' <summary>
    '''  zapis datatable do pole row
    ''' </summary>
    ''' <param name="table"></param>
    ''' <param name="colHeader"></param>
    ''' <param name="format"></param>
    Private Sub ExportDataTable(ByRef table As DataTable, ByVal colHeader As ArrayList, ByVal format As ArrayList)
        Dim row As DataRow
        'zapis hlavicky
        Dim workrow As Row = New Row()
        ' The header row index is the buffer count plus one, which is 1 after AddSheet has emptied
        ' the buffer.
        workrow.RowIndex = (_arrRow.Count + 1)

        For i As Integer = 0 To table.Columns.Count - 1
            Dim t As New Text()
            Dim iline As New InlineString()
            Dim cell As New Cell()
            cell.DataType = CellValues.InlineString
            ' Header cells get full references such as A1 and B1. IndexOf of the column returns i,
            ' so the letter comes from i + 1.
            cell.CellReference = Me.getColumnName(table.Columns.IndexOf(table.Columns(i)) + 1) & CStr(_arrRow.Count + 1)
            t.Text = colHeader(i).ToString
            iline.AppendChild(t)
            cell.AppendChild(iline)
            workrow.AppendChild(cell)
        Next
        _arrRow.Add(workrow)
        'vlastni data

        For r As Integer = 0 To table.Rows.Count - 1
            row = table.Rows(r)
            ' Data rows get neither a RowIndex nor cell references, so their position comes only
            ' from their order in sheetData after SaveSheet appends them.
            workrow = New Row()
            ' The format list needs an entry for every column, which RunExport ensures before
            ' calling.
            For i As Integer = 0 To row.Table.Columns.Count - 1
                'prevedu datum
                workrow.AppendChild(ExcelCell(row(i), format(i)))
            Next
            _arrRow.Add(workrow)
        Next
    End Sub

    ''' <summary>
    ''' Buffers one row after the rows already held, placing the cells from column A in argument
    ''' order and replacing any CellReference they already had. After a header and two data rows the
    ''' count is 3, so the new row gets index 4 and references A4, B4 and so on.
    ''' </summary>
    Public Sub AddRow(ParamArray Cell() As Cell)
        Dim workrow As Row = New Row()
        workrow.RowIndex = (_arrRow.Count + 1)

        For i As Int32 = 0 To UBound(Cell)
            Cell(i).CellReference = getColumnName(i + 1) & CStr(_arrRow.Count + 1)
            workrow.AppendChild(Cell(i))
        Next
        _arrRow.Add(workrow)
    End Sub
    ''' <summary>
    ''' ulozeni obsahu arraylistu
    ''' </summary>
    Public Sub SaveSheet()

        'zapisu vysledky
        Using document = SpreadsheetDocument.Open(_filename, True)
            ' the WorkbookPart contains one SheetDataPart per sheet. Get the last one.
            Dim workbookPart As WorkbookPart = document.WorkbookPart

            ' Rows go into the worksheet part that WorkbookPart lists last, taken as the sheet
            ' added by the latest AddSheet. The file must already exist from an AddSheet call.
            Dim sheetPart As WorksheetPart = workbookPart.WorksheetParts.Last()
            Dim sheetData As SheetData = sheetPart.Worksheet.GetFirstChild(Of SheetData)()
            'zapis jiz vytovorenych row
            For i As Int32 = 0 To _arrRow.Count - 1
                ' Buffered rows are appended after anything already in sheetData, and the document
                ' is written back when the Using block disposes it.
                sheetData.AppendChild(CType(_arrRow(i), Row))
            Next
        End Using

        ' The buffer is emptied so a later SaveSheet cannot append the same rows twice.
        _arrRow = New ArrayList()
    End Sub
    'na vstupu specificka sablona a vystupni soubor
    ''' <summary>
    ''' otevreni pro editaci sablona,pokud template="" tak vezme existujici soubor
    ''' </summary>
    ''' <param name="Template"></param>
    ''' <param name="filename"></param>
    Public Sub FileOpen(ByVal Template As String, ByVal filename As String)
        ' The new path replaces the one given to the constructor for every later call.
        _filename = filename

        'pokud je template,tak pracnu pomoci templatu (stranka,zahlavi,...)

        If Template = "" Then
            ' With no template the existing file at filename is edited, after its read-only flag
            ' is cleared so it can be opened for writing.
            Dim info As System.IO.FileInfo = New System.IO.FileInfo(filename)
            If info.IsReadOnly = True Then
                info.IsReadOnly = False
                info.Refresh()
            End If
        Else
            'kopirovani templatu
            If File.Exists(filename) Then
                ' The output is deleted first because File.Copy without the overwrite argument
                ' throws when the target exists.
                My.Computer.FileSystem.DeleteFile(filename)
            End If

            ' When the template does not exist, the target has already been deleted and nothing is
            ' copied, so the Open call below throws.
            If File.Exists(Template) Then
                'rychlejsi kopie
                File.Copy(Template, filename) ' Mono: My.Computer.FileSystem.CopyFile with UIOption fails
                ' A read-only flag on the copy is cleared in the same way as above.
                Dim info As System.IO.FileInfo = New System.IO.FileInfo(filename)
                If info.IsReadOnly = True Then
                    info.IsReadOnly = False
                    info.Refresh()
                End If

            End If
        End If

        ' The package stays open in spreadSheet until FileClose, and all edit-mode methods work on
        ' it.
        spreadSheet = SpreadsheetDocument.Open(_filename, True)

        Dim workbookPart As WorkbookPart = spreadSheet.WorkbookPart
        ' Only the last worksheet of the workbook is edited; FileCell, ColumnWidth, RowBorders and
        ' Protect cannot reach any other sheet.
        worksheetPart = workbookPart.WorksheetParts.Last()

        ' An existing shared string part is reused, so indexes already stored in template cells
        ' stay valid; otherwise a new part is added and given an empty table below.
        If spreadSheet.WorkbookPart.GetPartsOfType(Of SharedStringTablePart).Count > 0 Then
            shareStringPart = spreadSheet.WorkbookPart.GetPartsOfType(Of SharedStringTablePart).First
        Else
            shareStringPart = spreadSheet.WorkbookPart.AddNewPart(Of SharedStringTablePart)()
        End If


        ' Marks the file as having a first sheet, so AddSheet would add a sheet instead of
        ' building a new file.
        _ExistsFirstSheet = True
        If shareStringPart.SharedStringTable Is Nothing Then
            shareStringPart.SharedStringTable = New SharedStringTable()
        End If
    End Sub

    'nastaveni zarovnani pred zapsanim cell
    Public Function FileStyleAlignment(FormatID As UInt32Value, cellAligment As Alignment) As UInt32Value  'prvni je id 1 ne zero
        ' Copies the cellXfs entry at FormatID, adds the given alignment, appends the copy and
        ' returns its index; with eight formats present the new one gets index 8. FormatID must
        ' name an existing entry, since ElementAtOrDefault gives Nothing otherwise and Clone then
        ' throws.
        Dim stylesheet As Stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        ' Get the cell format of the initial datetime cell
        Dim cFormat As CellFormat = DirectCast(stylesheet.CellFormats.ElementAtOrDefault(FormatID.Value), CellFormat).Clone()
        cFormat.Alignment = cellAligment
        cFormat.ApplyAlignment = True

        ' Append the cell format
        stylesheet.CellFormats.Append(cFormat)
        ' Get the index of the cell fromat
        Dim style = UInt32Value.FromUInt32(CType(stylesheet.CellFormats.ChildElements.Count - 1, UInt32))
        ' The count attribute is kept equal to the number of entries after each append.
        stylesheet.CellFormats.Count = CUInt(stylesheet.CellFormats.ChildElements.Count)

        ' Saving the stylesheet writes the change into the styles part at once.
        stylesheet.Save()
        Return style
    End Function

    Public Sub ColumnWidth(colName As String, ColumnWidthmm As Decimal)
        ' The letters become a 1-based column index, assuming upper case and at most two letters:
        ' C gives 3 and AB gives 1 * 26 + 2 = 28.
        Dim index As Int32 = Asc(Mid(colName, 1, 1)) - 64
        If Len(colName) = 2 Then index = index * 26 + Asc(Mid(colName, 2, 1)) - 64
        ' The given number is stored as the column width without any conversion.
        Dim col As Column = New Column With {
            .Min = index,
            .Max = index,
            .Width = Convert.ToDouble(ColumnWidthmm),
            .CustomWidth = True
            }
        ' The worksheet must already have a cols element, as a template can supply; without one
        ' GetFirstChild returns Nothing and Append throws.
        Dim sColumn As Columns = worksheetPart.Worksheet.GetFirstChild(Of Columns)()
        sColumn.Append(col)
    End Sub
    'nastaveni orámování
    Public Sub RowBorders(rowIndex As Int32, TopBottomLeftRight As String)
        '1 nastaveni druh Border

        Dim row As Row
        ' Finds or inserts the row, builds a border from TopBottomLeftRight and styles cells A to
        ' D with a cell format holding it.
        Dim sheetData As SheetData = worksheetPart.Worksheet.GetFirstChild(Of SheetData)()
        ' An existing row with this index is reused. Otherwise a new row goes before the first row
        ' with a higher index, or at the end, so rows stay in order.
        If sheetData.Elements(Of Row).Where(Function(r) r.RowIndex.Value = rowIndex).Count <> 0 Then
            row = sheetData.Elements(Of Row).Where(Function(r) r.RowIndex.Value = rowIndex).First()
        Else
            row = New Row()
            row.RowIndex = rowIndex
            sheetData.InsertBefore(row, sheetData.Elements(Of Row).FirstOrDefault(Function(r) r.RowIndex.Value > rowIndex))
        End If

        'nastaveni druhu orámování Borders
        Dim oborder As New Border
        ' Each of the four characters sets one side, in the order top, bottom, left, right. 1
        ' gives a thin line, 2 gives a double line, and any other or missing character leaves that
        ' side empty, so "1020" gives a thin top and a double left border.
        Select Case Mid(TopBottomLeftRight, 1, 1)
            Case "1" : oborder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Thin}
            Case "2" : oborder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Double}
        End Select
        Select Case Mid(TopBottomLeftRight, 2, 1)
            Case "1" : oborder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Thin}
            Case "2" : oborder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Double}
        End Select
        Select Case Mid(TopBottomLeftRight, 3, 1)
            Case "1" : oborder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Thin}
            Case "2" : oborder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Double}
        End Select
        Select Case Mid(TopBottomLeftRight, 4, 1)
            Case "1" : oborder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Thin}
            Case "2" : oborder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Double}
        End Select

        Dim st As New Stylesheet
        st = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
        If st.Borders.Contains(oborder) = False Then
            st.Borders.Append(oborder)
        End If
        ' The border's position in the borders list becomes the BorderId of the new cell format.
        Dim i As Int32 = st.Borders.ChildElements.ToList.IndexOf(oborder)
        ' StyleIndex is a cellXfs index: a cell format with this border is appended for it.
        st.CellFormats.Append(New CellFormat With {.BorderId = CUInt(i), .ApplyBorder = True})
        ' i now holds the index of the cell format just appended, which becomes the StyleIndex of
        ' the cells.
        i = st.CellFormats.ChildElements.Count - 1

        'pripojim ho do row radek
        Dim columnNames As New ListValue(Of StringValue)()
        Dim cellX As Cell = New Cell()
        cellX.CellReference = "A" & rowIndex
        cellX.StyleIndex = i
        ' Cells A to D are found or created in place, so existing cells are not doubled.
        For Each c As String In {"A", "B", "C", "D"}
            ' Each of the four cells takes the new format in full, so any number format or font
            ' from its previous style is replaced.
            InsertCellInWorksheet(c & rowIndex, worksheetPart).StyleIndex = CUInt(i)
        Next
    End Sub
    'nastaveni stylu pro patricnou cell,vraci index StyleId
    Public Function FileStyle(ByVal FormatID As UInt32Value, ByVal strFormat As String, ByVal TopBottomLeftRight As String) As UInt32Value    'prvni je id 1 ne zero
        'https://msdn.microsoft.com/en-us/library/ms532145(v=office.14).aspx
        Dim stylesheet As New Stylesheet
        stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
        Dim cFormat As New CellFormat
        'vychozi formatovani
        Dim cFormatOrg As CellFormat = CType(stylesheet.CellFormats.ElementAt(FormatID.Value), CellFormat)

        ' The new cell format starts from the entry at FormatID, copying its font and, when set,
        ' its number format and border.
        cFormat.FontId = cFormatOrg.FontId
        cFormat.ApplyFont = True

        If IsNothing(cFormatOrg.NumberFormatId) = False Then cFormat.NumberFormatId = cFormatOrg.NumberFormatId : cFormat.ApplyNumberFormat = True
        If IsNothing(cFormatOrg.BorderId) = False Then cFormat.BorderId = cFormatOrg.BorderId : cFormat.ApplyBorder = True
        cFormatOrg = Nothing
        'zadali jsme specialni format
        If InStr(strFormat, "0") <> 0 Then
            Dim idNumFmt As Int32 = 0
            If IsNothing(stylesheet.NumberingFormats) Then
                stylesheet.NumberingFormats = New NumberingFormats()
            Else
                ' The new number format id follows the custom formats already present; custom ids
                ' start at 164, since lower ones are Excel's built-in formats.
                idNumFmt = stylesheet.NumberingFormats.ChildElements.Count
            End If

            Dim nformatOK As NumberingFormat = New NumberingFormat() With {
                .FormatCode = strFormat,
                .NumberFormatId = UInt32Value.FromUInt32(CType(164 + idNumFmt, UInt32))
            }
            stylesheet.NumberingFormats.Append(nformatOK)
            ' The count becomes the number of entries after the append; with two custom formats
            ' present the new one gets id 166 and the count becomes 3.
            stylesheet.NumberingFormats.Count = idNumFmt + 1
            cFormat.NumberFormatId = UInt32Value.FromUInt32(CType(164 + idNumFmt, UInt32))
            cFormat.ApplyNumberFormat = True
        End If

        'nastaveni orámování Borders
        If TopBottomLeftRight <> "" Then
            ' A non-empty border code replaces the base border with one built by the same
            ' per-character rule as RowBorders; an empty code keeps the base border.
            Dim oborder As New Border
            Select Case Mid(TopBottomLeftRight, 1, 1)
                Case "1" : oborder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Thin}
                Case "2" : oborder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Double}
            End Select
            Select Case Mid(TopBottomLeftRight, 2, 1)
                Case "1" : oborder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Thin}
                Case "2" : oborder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Double}
            End Select
            Select Case Mid(TopBottomLeftRight, 3, 1)
                Case "1" : oborder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Thin}
                Case "2" : oborder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Double}
            End Select
            Select Case Mid(TopBottomLeftRight, 4, 1)
                Case "1" : oborder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Thin}
                Case "2" : oborder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Double}
            End Select
            Dim idBorder As Int32 = 0
            ' The new border goes at the end of the list, so its id is the entry count before the
            ' append.
            idBorder = stylesheet.Borders.ChildElements.Count

            stylesheet.Borders.Append(oborder)
            stylesheet.Borders.Count = idBorder + 1
            cFormat.BorderId = UInt32Value.FromUInt32(CType(idBorder, UInt32))
            cFormat.ApplyBorder = True

        End If


        ' The cell format is appended and its index is returned, ready to pass as StyleCell to
        ' FileCell.
        stylesheet.CellFormats.Append(cFormat)
        ' Get the index of the cell fromat
        Dim style = UInt32Value.FromUInt32(CType(stylesheet.CellFormats.ChildElements.Count - 1, UInt32))
        stylesheet.CellFormats.Count = CUInt(stylesheet.CellFormats.ChildElements.Count)

        stylesheet.Save()
        Return style
    End Function
    'nastaveni stylu pro patricnou cell,vraci index StyleId,navrat je cisla,tj.vse v tomto pripade fontname,fontsize,bolt
    Public Function FileStyle(ByVal fontName As String, ByVal fontSize As Double, ByVal isBold As Boolean) As UInt32Value    'prvni je id 1 ne zero
        ' Same as the four-argument overload, without italics.
        Return FileStyle(fontName, fontSize, isBold, False)
    End Function
    'nastaveni stylu pro patricnou cell,vraci index StyleId,navrat je cisla,tj.vse v tomto pripade fontname,fontsize,bold,italic
    Public Function FileStyle(ByVal fontName As String, ByVal fontSize As Double, ByVal isBold As Boolean, ByVal isItalic As Boolean) As UInt32Value    'prvni je id 1 ne zero
        Dim stylesheet As New Stylesheet
        stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
        Dim font As Font
        font = New Font(
            New FontSize() With {
               .Val = fontSize},
            New FontName() With {
                .Val = fontName}
            )
        If isBold = True Then font.Bold = New Bold()
        If isItalic = True Then font.Italic = New Italic()

        ' Each call appends a new font and a cell format that sets only that font; with three
        ' fonts present the new font gets id 3.
        stylesheet.Fonts.Append(font)
        stylesheet.Fonts.Count = CUInt(stylesheet.Fonts.ChildElements.Count)
        Dim cFormat As New CellFormat
        cFormat.FontId = stylesheet.Fonts.ChildElements.Count - 1
        cFormat.ApplyFont = True
        stylesheet.CellFormats.Append(cFormat)

        ' Get the index of the cell fromat
        Dim style As UInt32Value = stylesheet.CellFormats.ChildElements.Count - 1
        ' The count attribute follows the entry count, as in the other style methods.
        stylesheet.CellFormats.Count = CUInt(stylesheet.CellFormats.ChildElements.Count)

        stylesheet.Save()

        Return style

    End Function
    Public Sub FileClose()
        ' The shared string table and the worksheet, the parts FileCell changes, are saved before
        ' Close; each style method has already saved the stylesheet.
        shareStringPart.SharedStringTable.Save()
        worksheetPart.Worksheet.Save()
        Dim wbp As Workbook = spreadSheet.WorkbookPart.Workbook
        ' When the workbook has calculation properties, such as from a template, they are set to
        ' force a full recalculation on load, so formulas see the values written by FileCell.
        If Not IsNothing(wbp.CalculationProperties) Then
            wbp.CalculationProperties.ForceFullCalculation = True
            wbp.CalculationProperties.FullCalculationOnLoad = True
        End If
        wbp = Nothing
        ' After Close the fields still refer to the closed document, so FileOpen must run again
        ' before any further edits.
        spreadSheet.Close()
    End Sub
    ''' <summary>
    '''  vlozim prdelku do vystupniho soboru
    ''' </summary>
    ''' <param name="CellReference">reference cell Yx napriklad C3</param>
    ''' <param name="text">obsah</param>
    ''' <remarks></remarks>
    Public Sub FileCell(ByVal CellReference As String, ByVal text As String)
        'vlozi prdelku
        If text = "" Then Exit Sub
        ' The cell is found or created at the reference and keeps any style index it already has;
        ' empty text returns before this, so no cell is created for it.
        Dim cell1 As Cell = InsertCellInWorksheet(CellReference, worksheetPart)
        ' The cell's style decides how the text is stored, and a cell without a StyleIndex uses
        ' format 0.
        Dim sFormatCell As CellFormat = CType(spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet.CellFormats.ElementAt(If(IsNothing(cell1.StyleIndex), 0, cell1.StyleIndex.Value)), CellFormat)
        ' When that format applies a number format, the text goes in as a plain value with no data
        ' type, which SpreadsheetML reads as a number.
        If IsNothing(sFormatCell.ApplyNumberFormat) = False AndAlso sFormatCell.ApplyNumberFormat.Value Then
            'cell - set value separately
            If InStr(text, ".") <> 0 AndAlso InStrRev(text, ".") <> 0 AndAlso InStr(text, ".") <> InStrRev(text, ".") Then
                ' Text with at least two dots is read as day.month.year. Exactly three parts that
                ' form a valid date become the date's serial number; any other part count or an
                ' invalid date leaves the text empty, giving an empty value.
                Dim [aS]() As String = Split(text, ".")
                text = ""
                If UBound([aS]) = 2 Then
                    Try
                        text = New Date([aS](2), [aS](1), [aS](0)).ToOADate.ToString
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' set the value of cell
            text = text.Replace(",", ".")

            ' The value keeps the dot as decimal point because commas were turned into dots above,
            ' so 3,5 is stored as 3.5.
            cell1.CellValue = New CellValue(text)
        Else

            ' IsNumeric follows the current culture. Numeric text is stored as a number with its
            ' comma turned into a dot; other text is stored directly in the cell as a string value
            ' rather than in the shared string table.
            If IsNumeric(text) Then
                cell1.DataType = CellValues.Number
                cell1.CellValue = New CellValue(text.Replace(",", "."))
            Else
                cell1.DataType = CellValues.String
                cell1.CellValue = New CellValue(text)

            End If

        End If
    End Sub
    ''' <summary>
    ''' zápis buňky
    ''' </summary>
    ''' <param name="CellReference"></param>
    ''' <param name="StyleCell"></param>
    ''' <param name="text"></param>
    Public Sub FileCell(ByVal CellReference As String, ByVal StyleCell As UInt32Value, ByVal text As String)
        ' Unlike the other overload, the cell is created and styled even for empty text, which
        ' writes no value.
        Dim cell1 As Cell = InsertCellInWorksheet(CellReference, worksheetPart)
        'nesmi to být prázdné
        If text = "" Then

        ElseIf (IsNothing((CType(spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet.CellFormats.ElementAt(StyleCell.Value), CellFormat)).NumberFormatId)) Then
            'test if text exists,jeslti se to opakuje tak vraccim stejne cislo
            Dim existsText As Boolean = False
            ' Styles without a NumberFormatId store text in the shared string table. An equal item
            ' is reused, otherwise the text is appended, and either way indexExists ends at the
            ' item's position: with three items and no match it ends at 3, the new item's index.
            Dim indexExists As Int32 = 0
            For Each itemExists As SharedStringItem In shareStringPart.SharedStringTable.Elements(Of SharedStringItem)()
                If itemExists.InnerText = text Then
                    existsText = True : Exit For
                End If
                indexExists += 1
            Next
            If existsText = False Then
                shareStringPart.SharedStringTable.AppendChild(New SharedStringItem(New Text(text)))

            End If

            cell1.CellValue = New CellValue(indexExists.ToString)
            cell1.DataType = New EnumValue(Of CellValues)(CellValues.SharedString)
        Else
            ' A style with a number format stores the text as a number, with commas turned into
            ' dots.
            cell1.DataType = CellValues.Number
            cell1.CellValue = New CellValue(text.Replace(",", "."))
        End If
        ' The style index is set last, in every branch including empty text.
        cell1.StyleIndex = StyleCell
    End Sub

    ' Given a cell name, parses the specified cell to get the column name.
    Private Function InsertCellInWorksheet(cellReference As String, worksheetPart As WorksheetPart) As Cell
        Dim rowIndex1 As UInt32   'recordset id 2 char
        Dim columnName1 As String   'recordset id 1 char
        ' Get the column name and row index for the cell.
        Dim rgx As Regex = New Regex("\d+")
        ' The first run of digits is the row and the first run of letters is the column, so C12
        ' gives row 12 and column C; a reference with no digits makes Parse throw.
        rowIndex1 = UInt32.Parse(rgx.Match(cellReference).Value)
        rgx = New Regex("[A-Za-z]+")
        columnName1 = rgx.Match(cellReference).Value

        Dim worksheet As Worksheet = worksheetPart.Worksheet
        Dim sheetData As SheetData = worksheet.GetFirstChild(Of SheetData)()
        Dim row As Row
        If sheetData.Elements(Of Row).Where(Function(r) r.RowIndex.Value = rowIndex1).Count <> 0 Then
            row = sheetData.Elements(Of Row).Where(Function(r) r.RowIndex.Value = rowIndex1).First()
        Else
            row = New Row()
            row.RowIndex = rowIndex1
            ' A missing row goes before the first row with a higher index.
            sheetData.InsertBefore(row, sheetData.Elements(Of Row).FirstOrDefault(Function(r) r.RowIndex.Value > rowIndex1))
        End If


        ' Check if the worksheet contains a cell with the specified column name.
        If row.Elements(Of Cell).Where(Function(c) c.CellReference.Value = columnName1 & rowIndex1.ToString).Count > 0 Then
            ' An existing cell is returned as it is, keeping its value and style for the caller to
            ' overwrite.
            Return row.Elements(Of Cell).Where(Function(c) c.CellReference.Value = cellReference).First()
        Else
            ' The cell does not exist, insert a new one.
            Dim refCell As Cell = Nothing
            For Each cell As Cell In row.Elements(Of Cell)()
                ' A new cell goes before the first cell whose reference compares greater, ignoring
                ' case; padding makes B1 come before AA1.
                If String.Compare(cell.CellReference.Value.PadLeft(9), cellReference.PadLeft(9), True) > 0 Then refCell = cell : Exit For
            Next
            Dim newCell As Cell = New Cell()
            newCell.CellReference = cellReference
            ' When no cell compares greater, refCell stays Nothing and the new cell is added at
            ' the end of the row.
            row.InsertBefore(newCell, refCell)
            ' The worksheet is saved after each inserted cell, writing the part in its current
            ' state.
            worksheet.Save()
            Return newCell
        End If
    End Function

    ''' <summary>
    ''' spusti aplikaci
    ''' </summary>
    Public Sub ShowFile()
        ' Passes the workbook path to Process.Start; nothing here waits for the started process.
        System.Diagnostics.Process.Start(_filename)
    End Sub
    'prevedu index na pismeno
    ''' <summary>
    ''' prevedeni indexu na column name
    ''' </summary>
    ''' <param name="columnIndex"></param>
    ''' <returns></returns>
    Private Function getColumnName(ByVal columnIndex As Int32) As String
        ' Converts a 1-based index to letters, building from the last letter. For 28, modulo 1
        ' gives B and dividend 1, then modulo 0 gives A and dividend 0, so the result is AB. An
        ' index of 0 or less gives an empty string.
        Dim dividend As Int32 = columnIndex
        Dim columnName As String = String.Empty
        Dim modulo As Int32
        While dividend > 0
            modulo = (dividend - 1) Mod 26
            columnName = Convert.ToChar(65 + modulo).ToString() & columnName
            ' dividend - modulo is always one more than a multiple of 26, so rounding with CInt
            ' gives the exact quotient: 27 / 26 rounds to 1.
            dividend = CInt(((dividend - modulo) / 26))
        End While
        getColumnName = columnName
    End Function
    'za hodnotu 10 vraci 10
    ''' <summary>
    ''' vytvoreni excelove cell formatování
    ''' </summary>
    ''' <param name="value">value</param>
    ''' <param name="format">format v excelu</param>
    ''' <returns></returns>
    Public Function ExcelCell(value As Object, format As String) As Cell
        ' Builds a cell for a buffered row without a CellReference. The format string picks a
        ' fixed StyleIndex, so these numbers must follow the order of the workbook's cellXfs list.
        ' A DBNull value gives a cell without a value element.
        Dim xCell As New Cell
        Dim xCellValue As New CellValue
        Select Case format
            'cislo bez desetinnych mist
            Case "0"
                'pokud je null tak null
                xCell.DataType = CellValues.Number
                ' Whole numbers use StyleIndex 2.
                xCell.StyleIndex = 2
                If Not IsDBNull(value) Then
                    Dim iX As Int32
                    ' The current culture's decimal separator is read from how 0 formats with one
                    ' decimal, and the value text is rewritten to use that separator so CInt can
                    ' parse it.
                    Dim decimalOtherSeparator As String = Mid(Strings.Format(0, "0.0"), 2, 1)
                    Select Case decimalOtherSeparator
                        Case "." : value = value.ToString.Replace(",", ".")
                        Case "," : value = value.ToString.Replace(".", ",")
                    End Select
                    Try
                        ' CInt rounds halves to the nearest even number, so 2.5 gives 2 and 3.5
                        ' gives 4. A value that cannot be converted leaves the cell without a
                        ' value.
                        iX = CInt(value)
                        xCellValue.Text = iX
                    Catch ex As Exception
                    End Try

                End If
                If xCellValue.Text <> "" Then xCell.AppendChild(xCellValue)

            Case "0.0", "0.00", "0.000", "0.0000"
                xCell.DataType = CellValues.Number
                Select Case format
                    Case "0.0" : xCell.StyleIndex = 3
                    Case "0.00" : xCell.StyleIndex = 4
                    Case "0.000" : xCell.StyleIndex = 5
                    Case "0.0000" : xCell.StyleIndex = 6
                End Select
                Dim dx As Double
                ' The value is parsed in the current culture, formatted to the chosen decimals and
                ' written with a dot, so 1234.5 under 0.00 becomes 1234.50.
                If Not IsDBNull(value) Then If Double.TryParse(value.ToString, dx) Then xCellValue.Text = Replace(Strings.Format(dx, format), ",", ".")
                If xCellValue.Text <> "" Then xCell.AppendChild(xCellValue)
            Case "dd.mm.yyyy"   'datum,v timto pripade vkladam dvojku
                ' Dates use StyleIndex 1 and are stored as serial numbers.
                xCell.StyleIndex = 1
                xCell.DataType = CellValues.Number
                ' Only DateTime values are written; a date string or any other type gives a cell
                ' with no value.
                If Not IsDBNull(value) AndAlso value.GetType.Name = "DateTime" Then
                    ' This one fixed date is treated as a placeholder for no date and left empty.
                    If CDate(value).Day = 1 And CDate(value).Month = 1 And CDate(value).Year = 1901 Then
                        'prazdna hodnota,datum????
                    Else
                        ' The time of day is dropped, so the serial number is whole.
                        xCellValue.Text = CDate(value).Date.ToOADate
                    End If
                Else

                End If
                If xCellValue.Text <> "" Then xCell.AppendChild(xCellValue)
            Case Else
                ' Every other format writes the value's text as an inline string. DBNull gives an
                ' inline-string cell that holds only an empty value element.
                xCell.DataType = CellValues.InlineString
                If IsDBNull(value) Then
                    xCell.AppendChild(xCellValue)
                Else
                    xCell.AppendChild(New InlineString(New Text(CStr(value))))
                End If

        End Select
        Return xCell
    End Function


    'ochrana listu
    Public Sub Protect(ByVal password As String)

        'https://www.codeproject.com/tips/702491/protecting-the-worksheet-in-excel-using-openxml-sd
        Dim strPass As String = GetSheetPassword(password)


        ' The protection element carries the hash from GetSheetPassword, not the password itself.
        ' It goes after SheetData in the sheet opened by FileOpen and reaches the file when
        ' FileClose saves the worksheet.
        Dim protection As SheetProtection = New SheetProtection With {
            .Sheet = True,
            .Objects = True,
            .Scenarios = True,
            .SelectLockedCells = True,
            .SelectUnlockedCells = True,
            .Password = strPass
        }

        'insert sheet password under sheetData.
        worksheetPart.Worksheet.InsertAfter(protection, worksheetPart.Worksheet.Descendants(Of SheetData).LastOrDefault)
    End Sub
    Private Function GetSheetPassword(ByVal password As String) As String
        ' Builds a 15-bit hash. Characters are taken from last to first, and each step rotates the
        ' value one bit left within 15 bits and then XORs in the character code. A final rotation,
        ' an XOR with a fixed constant and an XOR with the length finish it, and the result is
        ' upper-case hexadecimal.
        Dim chStatic As Int32 = 0

        Dim passwordLength = password.Length

        If passwordLength = 0 Then
            ' An empty password gives "0".
            Return chStatic.ToString("X")
        End If

        For index As Int32 = (passwordLength - 1) To 0 Step -1
            ' Bit 14 moves to bit 0 while the other bits shift up, masked to 15 bits.
            chStatic = (((chStatic >> 14) And &H1) Or ((chStatic << 1) And &H7FFF))
            ' Asc gives the character's code in the system's ANSI code page.
            chStatic = (chStatic Xor Asc(password(index)))
        Next

        chStatic = (((chStatic >> 14) And &H1) Or ((chStatic << 1) And &H7FFF))
        chStatic = (chStatic Xor &HCE4B)
        chStatic = (chStatic Xor passwordLength)

        ' For the password a, the loop yields 0x61, the final rotation gives 0xC2, the constant
        ' XOR gives 0xCE89 and the length XOR gives 0xCE88, returned as CE88.
        Return chStatic.ToString("X")
    End Function

End Class
