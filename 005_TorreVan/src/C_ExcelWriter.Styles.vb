Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class C_ExcelWriter

    ''' <summary>
    ''' Stylesheet of a new workbook. Its cellXfs follow the fixed StyleIndex values of ExcelCell:
    ''' 0 default, 1 dd.mm.yyyy, 2 "0", 3 "0.0", 4 "0.00", 5 "0.000", 6 "0.0000"; their number
    ''' formats are custom ones from id 164 on. It holds one font, the two fills Excel requires and
    ''' one empty border, which FileStyle and RowBorders append to.
    ''' </summary>
    Private Function CreateStylesheet() As Stylesheet
        Dim formats() As String = {"dd.mm.yyyy", "0", "0.0", "0.00", "0.000", "0.0000"}
        Dim numFmts As New NumberingFormats With {.Count = CUInt(formats.Length)}
        Dim cellXfs As New CellFormats(New CellFormat With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI}) With {.Count = CUInt(formats.Length + 1)}
        For i As Int32 = 0 To formats.Length - 1
            numFmts.Append(New NumberingFormat With {.NumberFormatId = CUInt(164 + i), .FormatCode = formats(i)})
            cellXfs.Append(New CellFormat With {.NumberFormatId = CUInt(164 + i), .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI, .ApplyNumberFormat = True})
        Next
        Return New Stylesheet(
            numFmts,
            New Fonts(New Font(New FontSize With {.Val = 11}, New FontName With {.Val = "Calibri"})) With {.Count = 1UI},
            New Fills(New Fill(New PatternFill With {.PatternType = PatternValues.None}),
                      New Fill(New PatternFill With {.PatternType = PatternValues.Gray125})) With {.Count = 2UI},
            New Borders(New Border(New LeftBorder, New RightBorder, New TopBorder, New BottomBorder, New DiagonalBorder)) With {.Count = 1UI},
            New CellStyleFormats(New CellFormat With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI}) With {.Count = 1UI},
            cellXfs,
            New CellStyles(New CellStyle With {.Name = "Normal", .FormatId = 0UI, .BuiltinId = 0UI}) With {.Count = 1UI})
    End Function

End Class
