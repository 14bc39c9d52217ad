''' <summary>
''' Exercises C_Docx end to end: each test builds a document through its calls, saves it with
''' DocumentSave and reopens the written file with the Open XML SDK. It then checks paragraphs,
''' tables, parts and relationships and runs the schema validator on the result. NewDoc starts a
''' blank document aimed at out.docx in the test's own folder, and Save reopens that same path
''' read-only. Each Save result must therefore be disposed before the document is saved again.
''' </summary>
Public Class DocxTests
    Inherits FileTests

    ''' <summary>
    ''' DocumentSave reports failure through its Boolean result and fills msg with the reason, which
    ''' the assertion then shows; the returned package holds the file open, so callers wrap it in
    ''' Using.
    ''' </summary>
    Private Function Save(d As C_Docx) As WordprocessingDocument
        Dim msg As String = ""
        Assert.True(d.DocumentSave(msg), msg)
        Return WordprocessingDocument.Open(F("out.docx"), False)
    End Function

    Private Function NewDoc() As C_Docx
        Dim d As New C_Docx, msg As String = ""
        ' An empty template path starts a blank document; the second path is where DocumentSave
        ' writes, the out.docx that Save reopens.
        Assert.True(d.DocumentNew("", F("out.docx"), msg), msg)
        Return d
    End Function

    <Fact>
    Public Sub NewDocumentWithParagraphsAndTables()
        Dim d = NewDoc()
        d.LineCenterBold(14, "Lieferschein")
        d.TableNew(10, 1, 100)
        d.TableAddRow(True, True, False, d.CellLeft("Holzart"), d.CellRight("Menge"))
        d.TableAddRow(d.CellLeft("Fichte"), d.CellRight("12,5"))
        ' The stored height is 283 twips, which matches 0.5 cm: 0.5 / 2.54 × 1440 ≈ 283.46, cut to
        ' a whole number.
        d.TableLastRowHeight(0.5)
        d.TableSave()
        d.PageBreak()
        d.LineJustify(10, "Ende")
        ' Called after the content, yet every top-level paragraph ends up with this style, so it
        ' reaches paragraphs already written.
        d.StyleWrite1("DefaultStyle")
        Using wd = Save(d)
            Dim body = wd.MainDocumentPart.Document.Body
            Assert.Single(wd.MainDocumentPart.Document.Elements(Of W.Body))
            Assert.IsType(Of W.SectionProperties)(body.LastChild)
            ' Elements takes only direct children of the body, so paragraphs inside the table
            ' cells are not in this list.
            Assert.Equal({"Lieferschein", "", "Ende"}, body.Elements(Of W.Paragraph).Select(Function(p) p.InnerText))
            Assert.All(body.Elements(Of W.Paragraph), Sub(p) Assert.Equal("DefaultStyle", p.ParagraphProperties.ParagraphStyleId.Val.Value))
            Dim rows = body.Descendants(Of W.TableRow).ToList()
            Assert.Equal({"HolzartMenge", "Fichte12,5"}, rows.Select(Function(r) r.InnerText))
            Assert.NotNull(rows(0).TableRowProperties.GetFirstChild(Of W.TableHeader))
            Assert.Equal(283UI, rows(1).TableRowProperties.GetFirstChild(Of W.TableRowHeight).Val.Value)
            Assert.Empty(Invalid(wd))
        End Using
    End Sub

    <Fact>
    Public Sub DocumentFromTemplateFillsDocVariables()
        ' One variable sits in a simple field and the other in a complex field (begin, code,
        ' separate, result and end runs); both are also listed in the settings part.
        Using t = WordprocessingDocument.Create(F("vorlage.docx"), DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            t.AddMainDocumentPart().Document = New W.Document(New W.Body(
                New W.Paragraph(New W.SimpleField(New W.Run(New W.Text("x"))) With {.Instruction = " DOCVARIABLE Kunde \* MERGEFORMAT "}),
                New W.Paragraph(New W.Run(New W.FieldChar With {.FieldCharType = W.FieldCharValues.Begin}), New W.Run(New W.FieldCode(" DOCVARIABLE Ort ")),
                                New W.Run(New W.FieldChar With {.FieldCharType = W.FieldCharValues.Separate}), New W.Run(New W.Text("y")),
                                New W.Run(New W.FieldChar With {.FieldCharType = W.FieldCharValues.End})),
                New W.SectionProperties(New W.PageSize With {.Width = 11906UI, .Height = 16838UI})))
            t.MainDocumentPart.AddNewPart(Of DocumentSettingsPart)().Settings = New W.Settings(New W.DocumentVariables(
                New W.DocumentVariable With {.Name = "Kunde", .Val = "-"}, New W.DocumentVariable With {.Name = "Ort", .Val = "-"}))
        End Using
        Dim d As New C_Docx, msg As String = ""
        Assert.True(d.DocumentNew(F("vorlage.docx"), F("out.docx"), msg), msg)
        d.VariableUpdate("Kunde", "Müller")
        ' The lower-case name still reaches the variable Ort, as the expected text shows, so names
        ' match without regard to case.
        d.VariableUpdate("ort", "Wald")
        d.LineLeft(10, "Nachtrag")
        Using wd = Save(d)
            Dim body = wd.MainDocumentPart.Document.Body
            Assert.Single(wd.MainDocumentPart.Document.Elements(Of W.Body))
            ' The simple field is replaced by the bare value, while the complex field keeps its
            ' code run, whose text InnerText includes, and only its result changes from y to Wald.
            Assert.Equal({"Müller", " DOCVARIABLE Ort Wald", "Nachtrag"}, body.Elements(Of W.Paragraph).Select(Function(p) p.InnerText))
            Assert.IsType(Of W.SectionProperties)(body.LastChild)
            Assert.Equal({"Müller", "Wald"}, wd.MainDocumentPart.DocumentSettingsPart.Settings.Descendants(Of W.DocumentVariable).Select(Function(v) v.Val.Value))
            Assert.Empty(Invalid(wd))
        End Using
        ' A missing template comes back as False with a message instead of an exception.
        Assert.False(New C_Docx().DocumentNew(F("fehlt.docx"), F("out2.docx"), msg))
        Assert.NotEqual("", msg)
    End Sub

    <Fact>
    Public Sub PicturesInBodyAndFooter()
        Dim d = NewDoc()
        d.TableNew(10, 0, 100)
        d.TableAddRow(d.CellTextPicture(Png(200, 100), ImagePartType.Png, 100, 0), d.CellTextPicture(50, Png(200, 100), ImagePartType.Png))
        d.TableSave()
        d.TableNew(8, 0, 100)
        d.TableAddRow(d.CellTextPictureFooter(Png(96, 48), ImagePartType.Png))
        d.TableSaveAsFooter()
        Using wd = Save(d)
            Dim main = wd.MainDocumentPart
            Dim body = main.Document.Body
            ' 200 px at 96 dpi are 1905000 EMU: maxWidth 100 caps them at one inch, Scale 50 halves them.
            Assert.Equal({914400L, 952500L}, body.Descendants(Of DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent).Select(Function(e) e.Cx.Value))
            ' Heights follow the widths: 100 px is 952500 EMU, the one-inch cap scales it by
            ' 914400 / 1905000 to 457200, and Scale 50 halves it to 476250.
            Assert.Equal({457200L, 476250L}, body.Descendants(Of DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent).Select(Function(e) e.Cy.Value))
            Assert.All(body.Descendants(Of DocumentFormat.OpenXml.Drawing.Blip), Sub(b) Assert.IsType(Of ImagePart)(main.GetPartById(b.Embed)))
            Dim footer = main.FooterParts.Single()
            ' Relationship ids belong to one part, so the footer picture's image must be a part of
            ' the footer itself.
            Assert.IsType(Of ImagePart)(footer.GetPartById(footer.Footer.Descendants(Of DocumentFormat.OpenXml.Drawing.Blip).Single().Embed))
            Assert.Empty(Invalid(wd))
        End Using
    End Sub

    <Fact>
    Public Sub PicturesFromJpegWithoutResolutionAt96Dpi()
        Dim jpg As Byte()
        Using bmp As New System.Drawing.Bitmap(96, 48), ms As New MemoryStream()
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg) ' Mono writes no resolution into it
            jpg = ms.ToArray()
        End Using
        Dim d = NewDoc()
        d.TableNew(10, 0, 100)
        d.TableAddRow(d.CellTextPicture(jpg, ImagePartType.Jpeg), d.CellTextPicture(jpg, ImagePartType.Jpeg, 50, 0), d.CellTextPicture(50, jpg, ImagePartType.Jpeg))
        d.TableSave()
        d.TableNew(8, 0, 100)
        d.TableAddRow(d.CellTextPictureFooter(jpg, ImagePartType.Jpeg))
        d.TableSaveAsFooter()
        Using wd = Save(d)
            ' With no resolution in the file the picture counts as 96 dpi, so 96 px is one inch
            ' (914400 EMU); the 50 cap and Scale 50 both give half an inch.
            Assert.Equal({914400L, 457200L, 457200L}, wd.MainDocumentPart.Document.Body.Descendants(Of DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent).Select(Function(e) e.Cx.Value))
            Assert.Equal(457200L, wd.MainDocumentPart.FooterParts.Single().Footer.Descendants(Of DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent).Single().Cy.Value)
        End Using
    End Sub

    <Fact>
    Public Sub WatermarkInHeader()
        Dim d = NewDoc()
        d.TableNew(8, 0, 100)
        d.TableAddRow(d.CellLeft("Kopf"), d.CreateTableSeiteVon(W.JustificationValues.Right, True))
        d.TableSaveAsHeader()
        d.WaterMarkAdd("ENTWURF", "0.5")
        Using wd = Save(d)
            Dim main = wd.MainDocumentPart
            Dim ref = main.Document.Body.Elements(Of W.SectionProperties).Single().GetFirstChild(Of W.HeaderReference)
            Dim header = CType(main.GetPartById(ref.Id), HeaderPart).Header
            ' The page text carries non-breaking spaces, ChrW(160), which are turned into plain
            ' spaces before comparing.
            Assert.Equal("KopfSeite 1 von 1", header.Elements(Of W.Table).Single().InnerText.Replace(ChrW(160), " "))
            ' The watermark lives in the same header as a block content control beside the table,
            ' and its last VML text path carries the text.
            Assert.Equal("ENTWURF", header.Elements(Of W.SdtBlock).Single().Descendants(Of DocumentFormat.OpenXml.Vml.TextPath).Last().String.Value)
            Assert.Empty(Invalid(wd))
        End Using
    End Sub

    <Fact>
    Public Sub LandscapeAndBackToPortrait()
        Dim d = NewDoc()
        d.Landscape()
        ' A second call must leave the page as it is: width and height are swapped only once, to
        ' 16838 by 11906 twips.
        d.Landscape()
        Using wd = Save(d)
            Dim ps = wd.MainDocumentPart.Document.Body.Descendants(Of W.PageSize).Single()
            Assert.Equal({16838UI, 11906UI}, {ps.Width.Value, ps.Height.Value})
            Assert.Equal(W.PageOrientationValues.Landscape, ps.Orient.Value)
        End Using
        Dim msg As String = ""
        Assert.True(d.DocumentOpen(F("out.docx"), msg), msg)
        d.Portrait()
        d.Portrait()
        Using wd = Save(d)
            Dim ps = wd.MainDocumentPart.Document.Body.Descendants(Of W.PageSize).Single()
            Assert.Equal({11906UI, 16838UI}, {ps.Width.Value, ps.Height.Value})
            Assert.Equal(W.PageOrientationValues.Portrait, ps.Orient.Value)
        End Using
    End Sub

    <Fact>
    Public Sub CellTextPiecesAndCellModifiers()
        Dim d = NewDoc()
        d.TableNew(9, 2, 80, True)
        d.TableMargin(0, 0, 0.2, -1)
        Dim cell = d.CellText(W.JustificationValues.Left,
            New C_Docx.sText With {.Text = "A", .Bold = True, .Italic = True, .Underline = W.UnderlineValues.Double, .BorderTyp = W.BorderValues.Single, .BorderSize = 1, .Superscript = True},
            New C_Docx.sText With {.Text = "x" & vbLf & "y", .FontSize = 12},
            New C_Docx.sText With {.Text = "m3/f"},
            New C_Docx.sText With {.Text = " ", .Underline = W.UnderlineValues.Single})
        ' Each Set helper takes a cell and returns it changed, so they nest; TableAddRow returns
        ' the row for later changes.
        Dim r1 = d.TableAddRow(False, False, True, d.SetVerticalMergeStart(d.SetColor("Grey", d.SetWidth(30, cell))), d.SetMerge(2, d.SetBorders("3300", d.CellCenter("b"))))
        ' Both rows are added the same way and only the second keeps CantSplit, so this call
        ' removes it from the first.
        d.TableRowRemoveSplit(r1)
        d.TableAddRow(False, False, True, d.SetVerticalMergeCupled(d.SetVertical(d.SetWidthCm(2, d.CellLeft("")))), d.SetVerticalAlignmentTop(d.SetFontUnderline(d.SetFontItalic(d.SetFontSize(8, d.CellRight("c"))))), d.CellLeft("d"))
        d.TableSave()
        Using wd = Save(d)
            Dim tc = wd.MainDocumentPart.Document.Body.Descendants(Of W.TableCell).First()
            ' Pieces without a line feed share a paragraph; each line of a piece with line feeds closes one.
            Assert.Equal({"Ax", "y", "m³/f" & ChrW(160)}, tc.Elements(Of W.Paragraph).Select(Function(p) p.InnerText))
            ' The space piece comes out as a non-breaking space and m3 as m³; the last run has no
            ' underline although that piece asked for one.
            Assert.Null(tc.Descendants(Of W.Run).Last().RunProperties.Underline)
            ' FontSize 12 is stored as 24 because Word font sizes are counted in half-points.
            Assert.Equal(24, CInt(tc.Descendants(Of W.Run).ElementAt(1).RunProperties.FontSize.Val.Value))
            Dim rows = wd.MainDocumentPart.Document.Body.Descendants(Of W.TableRow).ToList()
            Assert.Null(rows(0).TableRowProperties.GetFirstChild(Of W.CantSplit))
            Assert.NotNull(rows(1).TableRowProperties.GetFirstChild(Of W.CantSplit))
            Assert.Empty(Invalid(wd))
        End Using
    End Sub
End Class
