' Builds and edits word-processing documents through the Open XML SDK. A document is created from
' a template or from scratch by DocumentNew, or opened by DocumentOpen, then filled, and finally
' written and closed by DocumentSave. Content goes either straight into the body as paragraphs and
' page breaks, or through one current table. TableNew starts that table and records the font size
' cells fall back to; the Cell* functions build cells, the Set* functions decorate and return the
' same cells, TableAddRow wraps them in a row, and TableSave, TableSaveAsHeader or
' TableSaveAsFooter attach the table. Pictures live in image parts referenced by relationship id,
' so a picture's cell must end up in the part that owns its image. VariableUpdate rewrites
' document variables and field results across settings, headers, footers and body.
Imports System.IO
Imports System.Drawing
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Public Class C_Docx
    ''' <summary>
    ''' The open package. DocumentNew and DocumentOpen set it together with the two fields below,
    ''' and every other member reaches the parts through them. Replacing it through ObjDocument does
    ''' not refresh mainDocumentPart or documentBody.
    ''' </summary>
    Dim document As WordprocessingDocument
    Dim mainDocumentPart As MainDocumentPart
    ''' <summary>
    ''' Target of LineNew, PageBreak, TableSave and StyleWrite1. DocumentNew first creates a
    ''' detached Body and, when a template is used, replaces it with the template's own body;
    ''' DocumentOpen takes the document element's last child.
    ''' </summary>
    Dim documentBody As Body
    ''' <summary>
    ''' The table under construction. TableNew replaces it; TableAddRow, TableMargin and
    ''' TableLastRowHeight change it; the TableSave variants attach it to body, header or footer.
    ''' </summary>
    Dim Actualtable As Table
    ''' <summary>
    ''' Point size recorded by TableNew. CellText uses it for any sText whose FontSize is 0, and
    ''' CreateTableSeiteVon uses it for its runs, in both cases doubled into half-points. Cells
    ''' built before the first TableNew get size 0.
    ''' </summary>
    Dim _TableFontSize As Integer
    ''' <summary>
    ''' True once DocumentNewFooter or DocumentNewHeader has reset that part for the current
    ''' document, so later tables and footer pictures append to the same part instead of starting it
    ''' over. DocumentNew and DocumentOpen clear both flags.
    ''' </summary>
    Dim bolDocumentNewFooter As Boolean
    Dim bolDocumentNewHeader As Boolean
    Dim PictureCount As UInteger ' each picture's drawing id must be unique in the document

    ''' <summary>
    ''' One formatted piece of cell text, consumed by CellText. FontSize 0 means the current table
    ''' size. BorderSize is in points and is multiplied by 8 for the border width. An Underline
    ''' other than None is dropped when Text is blank.
    ''' </summary>
    Public Class sText
        Public Property Bold As Boolean = False
        Public Property Text As String = ""
        Public Property Underline As UnderlineValues = UnderlineValues.None
        Public Property FontSize As Integer = 0
        Public Property BorderTyp As BorderValues = BorderValues.None
        Public Property BorderSize As Integer = 0
        Public Property Superscript As Boolean = False
        Public Property Italic As Boolean = False
    End Class

    ''' <summary>
    ''' Exposes the package so callers can reach parts this class does not wrap.
    ''' </summary>
    Public Property ObjDocument As WordprocessingDocument
        Get
            Return document
        End Get
        Set(value As WordprocessingDocument)
            document = value
        End Set
    End Property

    ''' <summary>
    ''' The six CellLeft/Right/Center and Bold shortcuts each pass a single sText to CellText, which
    ''' gives vertical centering and the table's font size. An empty strText gives a cell holding
    ''' one non-breaking space.
    ''' </summary>
    Public Function CellLeft(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Left, New sText() {New sText With {.Bold = False, .Text = strText}})
    End Function

    Public Function CellRight(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Right, New sText() {New sText With {.Bold = False, .Text = strText}})
    End Function

    Public Function CellCenter(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Center, New sText() {New sText With {.Bold = False, .Text = strText}})
    End Function

    Public Function CellLeftBold(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Left, New sText() {New sText With {.Bold = True, .Text = strText}})
    End Function

    Public Function CellRightBold(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Right, New sText() {New sText With {.Bold = True, .Text = strText}})
    End Function

    Public Function CellCenterBold(ByVal strText As String) As TableCell
        Return CellText(JustificationValues.Center, New sText() {New sText With {.Bold = True, .Text = strText}})
    End Function

    ''' <summary>
    ''' Rewrites the size of every run in the cell's direct paragraphs to FontSize points; for
    ''' example, 12 becomes 24 half-points. Each run must carry RunProperties with a FontSize, as
    ''' CellText creates them. The paragraph-mark size that CellText puts in ParagraphProperties is
    ''' left as it was. The same cell is returned for chaining.
    ''' </summary>
    Public Function SetFontSize(FontSize As Integer, tc As TableCell) As TableCell
        Dim objtablecell As TableCell = tc
        With objtablecell
            Dim cp As TableCellProperties
            Dim p As Paragraph

            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "Paragraph"
                        p = CType(.ChildElements(i), Paragraph)
                        For j As Integer = 0 To p.ChildElements.Count - 1
                            Select Case p.ChildElements(j).GetType().Name
                                Case "Run"
                                    Dim r As Run = CType(p.ChildElements(j), Run)
                                    r.RunProperties.FontSize.Val = FontSize * 2
                            End Select
                        Next
                End Select
            Next

        End With
        Return objtablecell
    End Function
    ''' <summary>
    ''' Adds italic to every run of the cell's direct paragraphs, with the same RunProperties
    ''' precondition as SetFontSize. Paragraphs inside nested tables are not visited.
    ''' </summary>
    Public Function SetFontItalic(tc As TableCell) As TableCell
        Dim objtablecell As TableCell = tc
        With objtablecell
            Dim cp As TableCellProperties
            Dim p As Paragraph

            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "Paragraph"
                        p = CType(.ChildElements(i), Paragraph)
                        For j As Integer = 0 To p.ChildElements.Count - 1
                            Select Case p.ChildElements(j).GetType().Name
                                Case "Run"
                                    Dim r As Run = CType(p.ChildElements(j), Run)
                                    r.RunProperties.Italic = New Italic
                            End Select
                        Next
                End Select
            Next

        End With
        Return objtablecell
    End Function

    ''' <summary>
    ''' Gives every run of the cell's direct paragraphs a single underline, replacing any underline
    ''' style the run had.
    ''' </summary>
    Public Function SetFontUnderline(tc As TableCell) As TableCell
        Dim objtablecell As TableCell = tc
        With objtablecell
            Dim cp As TableCellProperties
            Dim p As Paragraph

            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "Paragraph"
                        p = CType(.ChildElements(i), Paragraph)
                        For j As Integer = 0 To p.ChildElements.Count - 1
                            Select Case p.ChildElements(j).GetType().Name
                                Case "Run"
                                    Dim r As Run = CType(p.ChildElements(j), Run)
                                    Dim u As New Underline
                                    u.Val = UnderlineValues.Single
                                    r.RunProperties.Underline = u
                            End Select
                        Next
                End Select
            Next

        End With
        Return objtablecell
    End Function

    ''' <summary>
    ''' Cells built from sText pieces are vertically centered unless the longer overload is used.
    ''' </summary>
    Public Function CellText(ByVal _Aligment As JustificationValues, ByVal ParamArray strText() As sText) As TableCell
        Return CellText(_Aligment, TableVerticalAlignmentValues.Center, strText)
    End Function

    ''' <summary>
    ''' Each sText becomes one run per line-feed segment. Runs collect in the current paragraph,
    ''' whose justification and paragraph-mark size come from the piece that opened it. A piece
    ''' containing a line feed closes a paragraph after each of its segments. For example, the
    ''' pieces "x" and "y"&amp;vbLf&amp;"z" give two paragraphs: one with "x" and "y", and one with
    ''' "z". The cell always starts with TableCellProperties holding a vertical alignment, which the
    ''' Set* helpers look up by type.
    ''' </summary>
    Public Function CellText(ByVal _Aligment As JustificationValues, ByVal _VerticalAlignment As TableVerticalAlignmentValues, ByVal ParamArray strText() As sText) As TableCell
        Dim tc As New TableCell

        tc.Append(
            New TableCellProperties(
                New TableCellVerticalAlignment() With {.Val = _VerticalAlignment}
            )
        )

        ' Bei der Erstellung der Zelle auch immer einen Paragraph erzeugen
        Dim p As New Paragraph
        Dim pp As New ParagraphProperties
        Dim FirstParagraphci As Boolean = False 'Flag, ob der erste Absatz in dieser Zelle erzeugt wurde

        For i As Integer = 0 To UBound(strText)

            Dim s As String = strText(i).Text

            Dim bold As Boolean = strText(i).Bold
            ' A blank or whitespace-only piece becomes one non-breaking space, so the run still
            ' occupies a line. Its underline is cleared first, so the stored sText object is
            ' changed for the caller too.
            If Trim(s) = "" Then
                If strText(i).Underline <> UnderlineValues.None Then
                    strText(i).Underline = UnderlineValues.None   'Unterstreichen wird gestrichen, bei einem Text mit ""
                End If
                s = ChrW(160)
            End If

            ' Only the exact text "m3/f" is replaced, with a superscript three; a longer text
            ' containing it is left unchanged.
            If s = "m3/f" Then
                s = "m³/f"
            End If

            ' Splitting is on vbLf only, so from a CrLf pair the vbCr stays at the end of each
            ' segment's text.
            Dim sUmbruch() As String = Split(s, vbLf)
            For i2 As Integer = 0 To UBound(sUmbruch)
                ' Size in half-points. For example, with FontSize 0 and a table size of 9 this
                ' gives 18; with FontSize 11 it gives 22 regardless of the table.
                Dim fontsizetmp As Integer = IIf(strText(i).FontSize = 0, _TableFontSize, strText(i).FontSize) * 2
                ' A new paragraph is opened only when none is pending. Its mark gets the same size
                ' as the run, which keeps empty-looking lines at that height.
                If FirstParagraphci = False Then
                    p = New Paragraph
                    pp = New ParagraphProperties
                    pp.Append(
                        New Justification With {.Val = _Aligment}
                        )
                    pp.Append(
                            New RunProperties(
                                New FontSize() With {.Val = fontsizetmp}
                            )
                        )
                    p.Append(pp)
                    FirstParagraphci = True
                End If


                Dim runProp As New RunProperties
                'EXTRA BEHANDLUNG DER UNTERSTREICHUNG
                If Not strText(i).Underline = UnderlineValues.None Then
                    runProp.Underline = New Underline() With {.Val = strText(i).Underline}
                End If
                'KURSIV
                If strText(i).Italic Then
                    runProp.Italic = New Italic() With {.Val = True}
                End If
                runProp.FontSize = (
                                New FontSize() With {.Val = fontsizetmp}
                            )

                If bold = True Then
                    runProp.Bold = New Bold
                Else
                    runProp.Append()
                End If
                If strText(i).Superscript Then
                    runProp.Append(
                        New VerticalTextAlignment() With {.Val = VerticalPositionValues.Superscript}
                    )
                End If
                'BORDER
                If Not strText(i).BorderTyp = BorderValues.None Then
                    Dim border As New Border() With {.Val = strText(i).BorderTyp}
                    ' For an Integer, comparing with Nothing is comparing with 0, so a width is
                    ' written only for a non-zero size. For example, 2 points becomes 16 eighths
                    ' of a point.
                    If Not strText(i).BorderSize = Nothing Then
                        border.Size = 8 * strText(i).BorderSize
                    End If
                    runProp.Border = border

                End If
                Dim r As New Run
                ' Control characters 2, 3 and 4 are removed because XML 1.0 does not allow them in
                ' text content. Space preservation keeps leading and trailing blanks in the stored
                ' text.
                r.Append(
                        runProp,
                        New Text(sUmbruch(i2).Replace(Chr(2), "").Replace(Chr(3), "").Replace(Chr(4), "")) With {.Space = SpaceProcessingModeValues.Preserve}
                    )
                ' runProp is the same object already placed in r, so setting RunFonts after the
                ' Append still takes effect. A segment that is exactly ChrW(229) is drawn in the
                ' Symbol font.
                If sUmbruch(i2) = ChrW(229) Then
                    runProp.RunFonts = New RunFonts() With {.HighAnsi = "Symbol", .Ascii = "Symbol"}
                End If
                p.Append(
                    r
                    )

                ' When the piece had a line feed, each segment's paragraph goes into the cell at
                ' once and the flag is cleared, so the next segment or piece starts a fresh
                ' paragraph.
                If UBound(sUmbruch) > 0 Then
                    tc.Append(p)
                    FirstParagraphci = False
                End If
            Next

        Next

        ' A paragraph still open at the end is attached here. If strText is empty the loop never
        ' runs, and the cell holds only its properties with no paragraph.
        If FirstParagraphci = True Then
            tc.Append(p)
        End If
        Return tc
    End Function


    ''' <summary>
    ''' Dispatches one element. A paragraph is handled directly; a table is walked row by row and
    ''' cell by cell, recursing into tables nested in cells. Any other element type, such as section
    ''' properties or a content control, is skipped.
    ''' </summary>
    Private Sub VariableUpdate_o(ByVal o As Object, ByVal VarName As String, ByVal Value As String)
        Select Case o.GetType().Name
            Case "Paragraph"
                VariableUpdate_p(o, VarName, Value)
            Case "Table"
                Dim t As Table = o
                For Each r As TableRow In t.Elements(Of TableRow)()
                    'Wir muessen auch alle Felder in den ganzen Zeilen ersetzen
                    For Each c As TableCell In r.Elements(Of TableCell)()
                        'Bei normalem Text
                        For Each p As Paragraph In c.Elements(Of Paragraph)()
                            VariableUpdate_p(p, VarName, Value)
                        Next
                        'Bei eingebetteter Tabelle, jede Zeil durchlaufen....
                        For Each t2 As Table In c.Elements(Of Table)()
                            VariableUpdate_o(t2, VarName, Value)
                        Next
                    Next
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Matches a variable in two forms. For a plain run the candidate text is the whole paragraph's
    ''' InnerText, so the paragraph matches when its full text equals VarName (case-insensitive), or
    ''' when it contains DOCVARIABLE together with VarName surrounded by spaces; then every
    ''' non-blank Text of that run becomes Value. For a SimpleField the candidate is its
    ''' instruction, and the non-blank Text in its runs, the displayed result, becomes Value.
    ''' </summary>
    Private Sub VariableUpdate_p(ByVal p As Paragraph, ByVal VarName As String, ByVal Value As String)
        Dim sVar As String
        With p
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "Run"
                        Dim r As Run = CType(.ChildElements(i), Run)
                        sVar = r.Parent.InnerText
                        ' The surrounding spaces prevent partial-name matches. With VarName "Nr",
                        ' the instruction "DOCVARIABLE NrAlt \* MERGEFORMAT" does not match, but
                        ' "DOCVARIABLE Nr \* MERGEFORMAT" does.
                        If InStr(sVar.ToUpper, "DOCVARIABLE") Then
                            If InStr(sVar.ToUpper, " " + VarName.ToUpper + " ") Then
                                sVar = VarName
                            End If
                        End If
                        If (sVar.ToUpper = VarName.ToUpper) Then
                            Dim t As DocumentFormat.OpenXml.Wordprocessing.Text
                            For ii As Integer = 0 To r.ChildElements.Count - 1
                                Select Case r.ChildElements(ii).GetType().Name
                                    Case "Text"
                                        t = r.ChildElements(ii)

                                        ' Blank Text elements are kept, so only visible text is
                                        ' overwritten and space-only pieces survive.
                                        If Not t.Text.Trim() = "" Then
                                            t.Text = Value
                                        End If
                                End Select

                            Next
                        End If
                    Case "SimpleField"
                        Dim SF As SimpleField = .ChildElements(i)
                        ' An instruction without the word DOCVARIABLE matches only if it equals
                        ' VarName as a whole.
                        sVar = SF.Instruction.Value.ToUpper
                        If InStr(sVar.ToUpper, "DOCVARIABLE") Then
                            If InStr(sVar.ToUpper, " " + VarName.ToUpper + " ") Then
                                sVar = VarName
                            End If
                        End If
                        If (sVar.ToUpper = VarName.ToUpper) Then
                            For ii As Integer = 0 To SF.ChildElements.Count - 1
                                Select Case SF.ChildElements(ii).GetType().Name
                                    Case "Run"
                                        Dim r As Run = CType(SF.ChildElements(ii), Run)
                                        Dim rcn As Integer = r.ChildElements.Count - 1
                                        For rn As Integer = 0 To rcn
                                            Select Case r.ChildElements(rn).GetType().Name
                                                Case "Text"
                                                    Dim t As DocumentFormat.OpenXml.Wordprocessing.Text = CType(r.ChildElements(rn), DocumentFormat.OpenXml.Wordprocessing.Text)
                                                    If Not t.Text.Trim() = "" Then
                                                        t.Text = Value
                                                    End If
                                            End Select
                                        Next
                                End Select
                            Next

                        End If
                End Select
            Next
        End With
    End Sub


    ''' <summary>
    ''' Updates VarName (case-insensitive) wherever it can appear: first the stored docVar value in
    ''' the settings part, then field results in every header, every footer and the top-level body
    ''' elements. It needs a DocumentSettingsPart, which DocumentNew creates for documents without a
    ''' template. A variable missing from the settings is not added there; only matching visible
    ''' text changes.
    ''' </summary>
    Public Sub VariableUpdate(ByVal VarName As String, ByVal Value As String)

        With document.MainDocumentPart

            With .DocumentSettingsPart.Settings
                For i As Integer = 0 To .ChildElements.Count - 1
                    Select Case .ChildElements(i).GetType().Name
                        Case "DocumentVariables"
                            Dim dv As DocumentVariables = .ChildElements(i)
                            For i2 As Integer = 0 To dv.ChildElements.Count - 1
                                Select Case dv.ChildElements(i2).GetType().Name
                                    Case "DocumentVariable"
                                        Dim db As DocumentVariable = dv.ChildElements(i2)
                                        ' Only docVar elements are compared. Every entry whose
                                        ' name matches gets Value, so duplicates are all updated.
                                        If db.LocalName = "docVar" Then
                                            If db.Name.ToString().ToUpper() = VarName.ToUpper() Then
                                                db.Val.Value = Value
                                            End If
                                        End If
                                End Select
                            Next
                    End Select
                Next
            End With

            ' Each child of each header and footer goes through the same dispatcher as the body,
            ' so tables saved with TableSaveAsHeader or TableSaveAsFooter are searched too.
            For j As Integer = 0 To .HeaderParts.Count - 1
                For i As Integer = 0 To .HeaderParts(j).Header.ChildElements.Count - 1
                    VariableUpdate_o(.HeaderParts(j).Header.ChildElements(i), VarName, Value)
                Next
            Next
            For j As Integer = 0 To .FooterParts.Count - 1
                For i As Integer = 0 To .FooterParts(j).Footer.ChildElements.Count - 1
                    VariableUpdate_o(.FooterParts(j).Footer.ChildElements(i), VarName, Value)
                Next
            Next
            For i As Integer = 0 To .Document.Body.Count - 1
                VariableUpdate_o(.Document.Body(i), VarName, Value)
            Next

        End With

    End Sub

    ''' <summary>
    ''' The six Line* shortcuts each append one body paragraph through LineNew. Justify uses
    ''' JustificationValues.Both, which aligns lines to both margins.
    ''' </summary>
    Public Sub LineLeft(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Left, FontSize, False, strText)
    End Sub

    Public Sub LineLeftBold(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Left, FontSize, True, strText)
    End Sub

    Public Sub LineCenter(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Center, FontSize, False, strText)
    End Sub

    Public Sub LineCenterBold(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Center, FontSize, True, strText)
    End Sub

    Public Sub LineJustify(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Both, FontSize, False, strText)
    End Sub

    Public Sub LineJustifyBold(ByVal FontSize As Integer, ByVal strText As String)
        LineNew(JustificationValues.Both, FontSize, True, strText)
    End Sub

    ''' <summary>
    ''' FontSize is in points and stored as half-points; for example, 11 becomes 22. Unlike
    ''' CellText, the text is neither split on line feeds nor marked to preserve spaces. The
    ''' paragraph goes straight to the end of documentBody.
    ''' </summary>
    Private Sub LineNew(ByVal Aligment As JustificationValues, ByVal FontSize As Integer, ByVal Bold As Boolean, ByVal strText As String)
        If Trim(strText) = "" Then
            strText = ChrW(160)
        End If
        Dim runProp As New RunProperties
        If Bold = True Then
            ' Bold is appended before FontSize because run properties follow a fixed schema order
            ' in which b precedes sz.
            runProp.Append(New Bold)
        Else
            runProp.Append()
        End If
        Dim paraProp As New ParagraphProperties
        paraProp.Append(
             New Justification() With {.Val = Aligment}
        )
        runProp.Append(
                   New FontSize() With {.Val = FontSize * 2}
        )
        Dim r As New Run
        r.Append(runProp)
        r.Append(
             New Text(strText)
         )
        Dim p As New Paragraph
        p.Append(paraProp)
        p.Append(r)
        documentBody.Append(
            p
            )

    End Sub

    ''' <summary>
    ''' Writes and closes the package in one step; afterwards document is disposed, and DocumentNew
    ''' or DocumentOpen is needed again. Returns True when there is no document, so having nothing
    ''' to save is not a failure. On an exception, the message is handed back and False is returned,
    ''' but the package is still closed and disposed.
    ''' </summary>
    Public Function DocumentSave(ByRef pErrMessageByRef As String) As Boolean
        Dim b As Boolean = False
        pErrMessageByRef = ""
        If IsNothing(document) Then
            b = True
        Else
            Try
                ' The body's section properties must be its last child; content was appended after them.
                Dim sectPr = document.MainDocumentPart.Document.Body.Elements(Of SectionProperties).LastOrDefault
                If sectPr IsNot Nothing Then sectPr.Remove() : document.MainDocumentPart.Document.Body.Append(sectPr)
                document.MainDocumentPart.Document.Save()
                b = True
            Catch ex As Exception
                pErrMessageByRef = ex.Message
            End Try
            document.Close()
            document.Dispose()
        End If

        Return b
    End Function

    ''' <summary>
    ''' Starts a fresh document at pFileName, deleting any file already there. With a template, the
    ''' template is copied and opened for editing, and a macro-enabled template is switched to the
    ''' plain document type. Otherwise a new package gets the DefaultStyle style, an empty body, an
    ''' A4 portrait section and an empty settings part. Errors come back through pErrMessageByRef
    ''' with False; a failure partway can leave the copied or created file behind.
    ''' </summary>
    Public Function DocumentNew(ByVal pWordTemplate As String, ByVal pFileName As String, ByRef pErrMessageByRef As String) As Boolean
        bolDocumentNewFooter = False
        bolDocumentNewHeader = False
        Try
            If File.Exists(pFileName) Then
                My.Computer.FileSystem.DeleteFile(pFileName)
            End If
            ' Created up front so the template-less branch can attach it. The template branch
            ' replaces it with the body already inside the copied file.
            documentBody = New Body
            If pWordTemplate <> "" Then
                File.Copy(pWordTemplate, pFileName) ' Mono: My.Computer.FileSystem.CopyFile with UIOption fails
                ' If its readonly, make is not readonly.
                Dim FileInf As New System.IO.FileInfo(pFileName)
                If FileInf.IsReadOnly = True Then
                    ' A copy of a read-only template is itself read-only, and opening it for
                    ' editing would fail, so the flag is cleared first.
                    FileInf.IsReadOnly = 0
                    FileInf.Refresh()
                End If
                document = WordprocessingDocument.Open(pFileName, True)
                If document.DocumentType = WordprocessingDocumentType.MacroEnabledTemplate Then
                    document.ChangeDocumentType(WordprocessingDocumentType.Document)
                End If
                mainDocumentPart = document.MainDocumentPart
                documentBody = mainDocumentPart.Document.Body
            Else
                document = WordprocessingDocument.Create(pFileName, WordprocessingDocumentType.Document)
                mainDocumentPart = document.AddMainDocumentPart()
                mainDocumentPart.Document = New Document
                StyleCreate("Arial")
                ' The body is appended after StyleCreate and becomes the Document's only child.
                mainDocumentPart.Document.Append(documentBody)

                Dim docPageSize As PageSize = New PageSize()
                docPageSize.Orient = PageOrientationValues.Portrait
                ' Page size in twips: 11906 × 16838 is 21.0 × 29.7 cm (11906 / 566.9 ≈ 21.0). No
                ' PageMargin is written, so CellTextPicture skips its page-width limit for these
                ' documents.
                docPageSize.Height = 16838
                docPageSize.Width = 11906
                Dim secProp As SectionProperties = New SectionProperties()
                secProp.Append(docPageSize)

                ' The section is added before any content, so every later Append lands after it;
                ' DocumentSave moves it back to the end of the body.
                document.MainDocumentPart.Document.Body.Append(secProp)

                ' VariableUpdate reads Settings without checking for it, so a template-less
                ' document needs this part even when it is empty.
                document.MainDocumentPart.AddNewPart(Of DocumentSettingsPart)
                document.MainDocumentPart.DocumentSettingsPart.Settings = New Settings
            End If

            pErrMessageByRef = ""
            Return True

        Catch ex As Exception
            pErrMessageByRef = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens an existing file for editing in place, clearing its read-only flag first. documentBody
    ''' is the Document element's last child, where the body sits in a word-processing document. A
    ''' failure, including an unexpected last child, returns False with the message.
    ''' </summary>
    Public Function DocumentOpen(ByVal FileName As String, ByRef Message As String) As Boolean
        bolDocumentNewFooter = False
        bolDocumentNewHeader = False
        Try

            ' If its readonly, make is not readonly.
            Dim FileInf As New System.IO.FileInfo(FileName)
            If FileInf.IsReadOnly = True Then
                FileInf.IsReadOnly = 0
                FileInf.Refresh()
            End If

            document = WordprocessingDocument.Open(FileName, True)
            mainDocumentPart = document.MainDocumentPart
            documentBody = mainDocumentPart.Document.ChildElements(mainDocumentPart.Document.ChildElements.Count - 1)
            Message = ""
            Return True
        Catch ex As Exception
            Message = ex.Message()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates a new style definitions part holding only DefaultStyle, a custom default paragraph
    ''' style. It sets no space after paragraphs, line value 240 (a single line under the default
    ''' auto rule), and FontName for ASCII and high-ANSI text. It is called only for template-less
    ''' documents.
    ''' </summary>
    Private Sub StyleCreate(ByVal FontName As String)
        With mainDocumentPart
            Dim style As New Style()
            style.Type = StyleValues.Paragraph
            style.StyleId = "DefaultStyle"
            style.CustomStyle = OnOffValue.FromBoolean(True)
            style.Default = OnOffValue.FromBoolean(True)
            With style

                .StyleParagraphProperties = New StyleParagraphProperties
                With .StyleParagraphProperties
                    .SpacingBetweenLines = New SpacingBetweenLines() With {.After = New StringValue With {.Value = "0"}, .Line = New StringValue With {.Value = "240"}}
                End With
                .Append(
                    New StyleRunProperties(
                        New RunFonts With {.Ascii = FontName, .HighAnsi = FontName}
                    )
                )
            End With

            Dim styleDefinitionsPart As StyleDefinitionsPart = document.MainDocumentPart.StyleDefinitionsPart

            styleDefinitionsPart = mainDocumentPart.AddNewPart(Of StyleDefinitionsPart)
            Dim root As New Styles
            ' Saving an empty Styles root into the part loads styleDefinitionsPart.Styles, so the
            ' style can be appended to it.
            root.Save(styleDefinitionsPart)
            styleDefinitionsPart.Styles.Append(style)
        End With
    End Sub


    ''' <summary>
    ''' Changes the font of DefaultStyle only when it is the first element of the style part, as
    ''' StyleCreate leaves it. In a template whose first style has another id, nothing changes.
    ''' </summary>
    Public Sub StyleFont(ByVal FontName As String)
        With mainDocumentPart
            If .StyleDefinitionsPart.Styles.Count > 0 Then
                Dim s As Style = CType(.StyleDefinitionsPart.Styles.ElementAtOrDefault(0), Style)
                If s.StyleId = "DefaultStyle" Then
                    s.StyleRunProperties.RunFonts.Ascii = FontName
                    s.StyleRunProperties.RunFonts.HighAnsi = FontName
                End If
            End If
        End With
    End Sub

    Public Sub TableNew(ByVal FontSize As Integer, ByVal border_weight As Integer, ByVal table_width As Integer)
        TableNew(FontSize, border_weight, table_width, False)
    End Sub

    ''' <summary>
    ''' Starts a new current table and sets the fallback font size for cells. For table_width, -1
    ''' means zero width with autofit layout, 0 means zero width with the default layout, and any
    ''' other value is a percentage of the available width. Fixed layout is applied only to
    ''' percentage widths, and only when TableLayoutValuesFixed is True. With border_weight 0 all
    ''' six borders are None; otherwise they are single lines.
    ''' </summary>
    Public Sub TableNew(ByVal FontSize As Integer, ByVal border_weight As Integer, ByVal table_width As Integer, ByVal TableLayoutValuesFixed As Boolean)
        Dim tblProp As TableProperties
        tblProp = New TableProperties()
        Dim tblWidth As TableWidth = New TableWidth

        Dim tblBorders As TableBorders = New TableBorders
        _TableFontSize = FontSize

        If table_width = -1 Then
            tblWidth.Type = TableWidthUnitValues.Dxa
            tblWidth.Width = 0
            Dim la As New TableLayout With {.Type = TableLayoutValues.Autofit}
            tblProp.TableLayout = la
        ElseIf table_width = 0 Then
            tblWidth.Type = TableWidthUnitValues.Dxa
            tblWidth.Width = 0
        Else
            ' Percentage widths are stored in fiftieths of a percent; for example, 80 becomes 4000
            ' and 100 becomes 5000.
            tblWidth.Width = ((5000 * table_width) / 100)
            tblWidth.Type = TableWidthUnitValues.Pct
            If TableLayoutValuesFixed Then
                Dim la As New TableLayout With {.Type = TableLayoutValues.Fixed}
                tblProp.TableLayout = la
            End If

        End If
        Dim TopBorder As TopBorder = New TopBorder
        If border_weight = 0 Then
            TopBorder.Val = BorderValues.None
        Else
            TopBorder.Val = BorderValues.Single
        End If
        ' Border sizes are in eighths of a point; for example, weight 2 gives 10, which is 1.25
        ' pt. With weight 0 the size is 0 and the value None.
        TopBorder.Size = border_weight * 5
        tblBorders.Append(TopBorder)

        Dim BottomBorder As BottomBorder = New BottomBorder
        If border_weight = 0 Then
            BottomBorder.Val = BorderValues.None
        Else
            BottomBorder.Val = BorderValues.Single
        End If
        BottomBorder.Size = border_weight * 5

        Dim LeftBorder As LeftBorder = New LeftBorder
        If border_weight = 0 Then
            LeftBorder.Val = BorderValues.None
        Else
            LeftBorder.Val = BorderValues.Single
        End If
        LeftBorder.Size = border_weight * 5
        ' Borders are appended in the schema's sequence (top, left, bottom, right, inside
        ' horizontal, inside vertical). That is why the bottom border is built earlier but added
        ' after the left one.
        tblBorders.Append(LeftBorder)
        tblBorders.Append(BottomBorder)

        Dim RightBorder As RightBorder = New RightBorder
        If border_weight = 0 Then
            RightBorder.Val = BorderValues.None
        Else
            RightBorder.Val = BorderValues.Single
        End If
        RightBorder.Size = border_weight * 5
        tblBorders.Append(RightBorder)

        Dim InsideHorizontalBorder As InsideHorizontalBorder = New InsideHorizontalBorder
        If border_weight = 0 Then
            InsideHorizontalBorder.Val = BorderValues.None
        Else
            InsideHorizontalBorder.Val = BorderValues.Single
        End If
        InsideHorizontalBorder.Size = border_weight * 5
        tblBorders.Append(InsideHorizontalBorder)

        Dim InsideVerticalBorder As InsideVerticalBorder = New InsideVerticalBorder
        If border_weight = 0 Then
            InsideVerticalBorder.Val = BorderValues.None
        Else
            InsideVerticalBorder.Val = BorderValues.Single
        End If
        InsideVerticalBorder.Size = border_weight * 5
        tblBorders.Append(InsideVerticalBorder)

        tblProp.TableWidth = tblWidth
        tblProp.TableBorders = tblBorders
        ' Default cell padding is none at top and bottom and 68 twips (about 0.12 cm) at left and
        ' right. TableMargin can replace this whole block later.
        tblProp.TableCellMarginDefault = New TableCellMarginDefault()
        With tblProp.TableCellMarginDefault
            .TopMargin = New TopMargin()
            .TopMargin.Type = TableWidthUnitValues.Dxa
            .TopMargin.Width = "0"
            .BottomMargin = New BottomMargin()
            .BottomMargin.Type = TableWidthUnitValues.Dxa
            .BottomMargin.Width = "0"
            .TableCellLeftMargin = New TableCellLeftMargin With {
              .Type = New EnumValue(Of TableWidthValues)(TableWidthValues.Dxa),
              .Width = 68
            }
            .TableCellRightMargin = New TableCellRightMargin With {
              .Type = New EnumValue(Of TableWidthValues)(TableWidthValues.Dxa),
              .Width = 68
            }
        End With
        Actualtable = New Table()
        Actualtable.Append(tblProp, New TableGrid()) ' tblGrid must follow tblPr; left empty, the columns come from the cells

    End Sub

    ''' <summary>
    ''' The table is attached by reference, so rows added afterwards with TableAddRow still appear
    ''' in it until TableNew starts another table.
    ''' </summary>
    Public Sub TableSave()
        documentBody.Append(Actualtable)

    End Sub
    ''' <summary>
    ''' Gives the document one default header with no content. When no header part exists, one is
    ''' added, and each body-level section gets a default headerReference to it, placed first as the
    ''' section schema requires. Existing header parts are kept with their links. In both cases the
    ''' first header part's content is replaced by an empty Header.
    ''' </summary>
    Private Sub DocumentNewHeader()
        bolDocumentNewHeader = True
        If mainDocumentPart.HeaderParts.FirstOrDefault Is Nothing Then
            'Remove old header
            mainDocumentPart.DeleteParts(mainDocumentPart.HeaderParts)
            'Add new header
            Dim rIdOfHeader = mainDocumentPart.GetIdOfPart(mainDocumentPart.AddNewPart(Of HeaderPart))

            'Update section

            For Each sectionProperties In mainDocumentPart.Document.Body.Elements(Of SectionProperties)
                sectionProperties.RemoveAllChildren(Of HeaderReference)()
                Dim newHeaderRef As New HeaderReference With {.Id = rIdOfHeader, .Type = HeaderFooterValues.Default}
                sectionProperties.PrependChild(newHeaderRef)
            Next
        End If

        Dim header As New Header
        header.Save(mainDocumentPart.HeaderParts.FirstOrDefault)
    End Sub

    ''' <summary>
    ''' The first call for a document empties the header; later calls stack further tables beneath
    ''' it in the same part.
    ''' </summary>
    Public Sub TableSaveAsHeader()
        If Not bolDocumentNewHeader Then
            DocumentNewHeader()
        End If
        mainDocumentPart.HeaderParts(0).Header.Append(Actualtable)

    End Sub
    Public Sub TableSaveAsFooter()
        If Not bolDocumentNewFooter Then
            DocumentNewFooter()
        End If
        mainDocumentPart.FooterParts(0).Footer.Append(Actualtable)

    End Sub

    ''' <summary>
    ''' Unlike the header, this always deletes every existing footer part and adds a single new one.
    ''' In each body-level section the footer references are replaced by one default reference,
    ''' placed first. An empty Footer is then written into the new part.
    ''' </summary>
    Private Sub DocumentNewFooter()
        bolDocumentNewFooter = True
        mainDocumentPart.DeleteParts(mainDocumentPart.FooterParts)
        Dim rIdOfHeader = mainDocumentPart.GetIdOfPart(mainDocumentPart.AddNewPart(Of FooterPart))
        Dim footer As New Footer
        ' Update section
        For Each sectionProps In mainDocumentPart.Document.Body.Elements(Of SectionProperties)()
            sectionProps.RemoveAllChildren(Of FooterReference)()
            Dim footerRef As New FooterReference With {.Id = rIdOfHeader, .Type = HeaderFooterValues.Default}
            sectionProps.PrependChild(footerRef)
        Next
        footer.Save(mainDocumentPart.FooterParts.FirstOrDefault)
    End Sub

    ''' <summary>
    ''' Plain row: no bold, no repeated header row, no keep-with-next. The created row is discarded.
    ''' </summary>
    Public Sub TableAddRow(ByVal ParamArray pa() As OpenXmlElement)
        TableAddRow(False, False, False, pa)
    End Sub

    ''' <summary>
    ''' Wraps the given cells in a row, appends it to the current table and returns it. Every row
    ''' gets CantSplit, which keeps it on one page (TableRowRemoveSplit undoes this); TableHeader
    ''' repeats the row at the top of each page. KeepNext ties each cell paragraph to the next one,
    ''' and Bold adds bold to each run. Only paragraphs that are direct children of the passed
    ''' elements change, and their runs need RunProperties, as CellText provides.
    ''' </summary>
    Public Function TableAddRow(ByVal Bold As Boolean, ByVal TableHeader As Boolean, ByVal KeepNext As Boolean, ByVal ParamArray pa() As OpenXmlElement) As TableRow
        Dim tr As New TableRow
        tr.Append(New TableRowProperties(New CantSplit()))
        If TableHeader Then
            tr.TableRowProperties.Append(New TableHeader)
        End If
        If KeepNext Or Bold Then
            For i As Integer = 0 To UBound(pa) 'Absätze
                Dim o As OpenXmlElement = pa(i)
                For j As Integer = 0 To o.ChildElements.Count - 1
                    Select Case o.ChildElements(j).GetType().Name
                        Case "Paragraph"
                            Dim p As Paragraph = CType(o.ChildElements(j), Paragraph)
                            If KeepNext Then
                                If p.ParagraphProperties Is Nothing Then p.ParagraphProperties = New ParagraphProperties
                                p.ParagraphProperties.KeepNext = New KeepNext
                            End If
                            For ii As Integer = 0 To p.ChildElements.Count - 1
                                Select Case p.ChildElements(ii).GetType().Name
                                    Case "Run"
                                        If Bold Then
                                            CType(p.ChildElements(ii), Run).RunProperties.Bold = New Bold
                                        End If
                                End Select
                            Next
                    End Select
                Next
            Next
        End If
        ' Cells go in after the formatting pass, and TableRowProperties stays the row's first
        ' child as the schema requires.
        tr.Append(pa)
        Actualtable.Append(tr)
        Return tr
    End Function
    ''' <summary>
    ''' The loop runs from the end, so removing a child does not shift the indices still to be
    ''' visited; every CantSplit is removed.
    ''' </summary>
    Public Sub TableRowRemoveSplit(ByRef tr As TableRow)
        For i As Integer = tr.TableRowProperties.ChildElements.Count - 1 To 0 Step -1
            With tr.TableRowProperties.ChildElements(i)

                Select Case tr.TableRowProperties.ChildElements(i).GetType().Name
                    Case "CantSplit"
                        tr.TableRowProperties.ChildElements(i).Remove()
                End Select
            End With
        Next

    End Sub

    Public Sub TableLastRowHeight(ByVal HeightofRowInCm As Double)
        ' Sets an exact height in twips on the row properties of the last element of the current
        ' table, which is the row added most recently. Example: 0.5 cm -> 283.
        Dim HeighRule As New TableRowHeight With {.HeightType = HeightRuleValues.Exact, .Val = dxa(HeightofRowInCm)}
        ' Call this only after a row exists: before that, the last child is the TableGrid and the
        ' cast fails. TableRowProperties is present because TableAddRow always creates it.
        CType(Actualtable.LastChild, TableRow).TableRowProperties.Append(HeighRule)
    End Sub

    ''' <summary>
    ''' Places diagonal text behind the page content by appending, to every existing header part, a
    ''' Watermarks-gallery content control holding a VML text-path shape. Headers must exist first,
    ''' for example through TableSaveAsHeader; with no header part nothing is added. Opacity goes
    ''' unchanged into the fill's opacity attribute.
    ''' </summary>
    Public Sub WaterMarkAdd(ByVal strText As String, ByVal Opacity As String)
        For Each hp In Me.document.MainDocumentPart.HeaderParts

            Dim sdTB As New SdtBlock
            '<w:sdt>
            Dim sdtpr As New SdtProperties
            Dim sdtID As New SdtId With {.Val = 87908844}
            Dim sdtCPO As New SdtContentDocPartObject
            Dim docPG As New DocPartGallery With {.Val = "Watermarks"}
            Dim docPU As New DocPartUnique()

            sdtCPO.Append(docPG)
            sdtCPO.Append(docPU)

            sdtpr.Append(sdtID)
            sdtpr.Append(sdtCPO)

            Dim sdtContentBlock As New SdtContentBlock
            Dim p As New Paragraph With {.RsidParagraphAddition = "00656E18", .RsidRunAdditionDefault = "00656E18"}
            Dim pp As New ParagraphProperties
            Dim paraStyleId = New ParagraphStyleId With {.Val = "Header"}
            pp.Append(paraStyleId)
            ' Two half-points make the anchor paragraph's mark 1 pt, so it adds almost no height
            ' to the header.
            Dim fs As New FontSize With {.Val = 2}
            Dim rp As New RunProperties
            rp.FontSize = fs
            pp.Append(rp)
            Dim r As New Run
            Dim rpr As New RunProperties
            Dim nop As New NoProof
            Dim lan As New Languages With {.EastAsia = "zh-TW"}
            rpr.Append(nop)
            rpr.Append(lan)
            Dim pict As New Picture
            ' The shape type with its formulas, path, text path and handle describes a text-path
            ' shape; the shape below uses it through its Type reference #_x0000_t136.
            Dim shapetype As New DocumentFormat.OpenXml.Vml.Shapetype With {.Id = "_x0000_t136", .CoordinateSize = "21600,21600", .OptionalNumber = 136, .Adjustment = "10800", .EdgePath = "m@7,l@8,m@5,21600l@6,21600e"}
            Dim pfor As New DocumentFormat.OpenXml.Vml.Formulas
            Dim forluma1 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "sum #0 0 10800"}
            Dim forluma2 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "prod #0 2 1"}
            Dim forluma3 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "sum 21600 0 @1"}
            Dim forluma4 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "sum 0 0 @2"}
            Dim forluma5 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "sum 21600 0 @3"}
            Dim forluma6 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "if @0 @3 0"}
            Dim forluma7 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "if @0 21600 @1"}
            Dim forluma8 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "if @0 0 @2"}
            Dim forluma9 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "if @0 @4 21600"}
            Dim formclass1 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "mid @5 @6"}
            Dim fromclass2 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "mid @8 @5"}
            Dim formclass3 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "mid @7 @8"}
            Dim formclass4 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "mid @6 @7"}
            Dim formclass5 As New DocumentFormat.OpenXml.Vml.Formula With {.Equation = "sum @6 0 @5"}
            pfor.Append(forluma1)
            pfor.Append(forluma2)
            pfor.Append(forluma3)
            pfor.Append(forluma4)
            pfor.Append(forluma5)
            pfor.Append(forluma6)
            pfor.Append(forluma7)
            pfor.Append(forluma8)
            pfor.Append(forluma9)
            pfor.Append(formclass1)
            pfor.Append(fromclass2)
            pfor.Append(formclass3)
            pfor.Append(formclass4)
            pfor.Append(formclass5)
            Dim vpath As New DocumentFormat.OpenXml.Vml.Path With {.AllowTextPath = True, .ConnectionPointType = DocumentFormat.OpenXml.Vml.Office.ConnectValues.Custom, .ConnectionPoints = "@9,0;@10,10800;@11,21600;@12,10800", .ConnectAngles = "270,180,90,0"}
            Dim vTextPath = New DocumentFormat.OpenXml.Vml.TextPath With {.On = True, .FitShape = True}
            Dim shapeHandles = New DocumentFormat.OpenXml.Vml.ShapeHandles
            Dim shapeHandle = New DocumentFormat.OpenXml.Vml.ShapeHandle With {.Position = "#0,bottomRight", .XRange = "6629,14971"}
            shapeHandles.Append(shapeHandle)
            Dim olc = New DocumentFormat.OpenXml.Vml.Office.Lock With {.Extension = DocumentFormat.OpenXml.Vml.ExtensionHandlingBehaviorValues.Edit, .TextLock = True, .ShapeType = True}
            shapetype.Append(pfor)
            shapetype.Append(vpath)
            shapetype.Append(vTextPath)
            shapetype.Append(shapeHandles)
            shapetype.Append(olc)
            ' The style fixes the shape at 527.85 × 131.95 pt, rotated 315 degrees and centered on
            ' the margin box, with a negative z-index so it sits behind the text. FitShape on the
            ' shape type stretches the 1 pt text to fill it.
            Dim shape As New DocumentFormat.OpenXml.Vml.Shape With {.Id = "PowerPlusWaterMarkObject357476642", .Style = "position:absolute;left:0;text-align:left;margin-left:0;margin-top:0;width:527.85pt;height:131.95pt;rotation:315;z-index:-251656192;mso-position-horizontal:center;mso-position-horizontal-relative:margin;mso-position-vertical:center;mso-position-vertical-relative:margin", .OptionalString = "_x0000_s2049", .AllowInCell = False, .FillColor = "silver", .Stroked = False, .Type = "#_x0000_t136"}
            Dim fillXL As New DocumentFormat.OpenXml.Vml.Fill With {.Opacity = Opacity}
            Dim vTextPath2 As New DocumentFormat.OpenXml.Vml.TextPath With {.Style = "font-family:""Calibri"";font-size:1pt", .String = strText}
            Dim tw As New DocumentFormat.OpenXml.Vml.Wordprocessing.TextWrap With {.AnchorX = DocumentFormat.OpenXml.Vml.Wordprocessing.HorizontalAnchorValues.Margin, .AnchorY = DocumentFormat.OpenXml.Vml.Wordprocessing.VerticalAnchorValues.Margin}
            shape.Append(fillXL)
            shape.Append(vTextPath2)
            shape.Append(tw)
            pict.Append(shapetype)
            pict.Append(shape)
            r.Append(rpr)
            r.Append(pict)

            p.Append(pp)
            p.Append(r)

            sdtContentBlock.Append(p)
            sdTB.Append(sdtpr)
            sdTB.Append(sdtContentBlock)

            hp.Header.Append(sdTB)
        Next
    End Sub
    ''' <summary>
    ''' Die Hintergrundfarbe einer Zelle ändern
    ''' </summary>
    ''' <param name="ColorName">Die Farbe</param>
    ''' <returns>Fertige Zelle</returns>
    Public Function SetColor(ByVal ColorName As String, tc As TableCell) As TableCell
        ' Only "Grey" (fill E8E8E8) and "Olive" (fill CAFF70) set a colour; any other name still
        ' writes a clear shading with no fill. The shading goes into the cell's
        ' TableCellProperties, found by type, and replaces any earlier one.
        Dim objtablecell As TableCell = tc
        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)
                        Dim sh As New Shading
                        sh.Val = ShadingPatternValues.Clear
                        sh.Color = "auto"
                        Select Case ColorName
                            Case "Grey"
                                sh.Fill = "E8E8E8"
                            Case "Olive"
                                sh.Fill = "CAFF70"
                        End Select
                        cp.Shading = sh
                End Select
            Next
        End With
        Return objtablecell
    End Function


    ''' <summary>
    ''' Zellenverbund beginnend definieren 
    ''' </summary>
    ''' <param name="tc">Tabellenzelle</param>
    ''' <returns></returns>
    Public Function SetVerticalMergeStart(tc As TableCell) As TableCell

        ' Marks the top cell of a vertical merge. The cells below it in the same column take
        ' SetVerticalMergeCupled.
        Dim objtablecell As TableCell = tc
        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)

                        cp.VerticalMerge = (
                            New VerticalMerge() With {.Val = MergedCellValues.Restart}
                        )
                End Select
            Next
        End With
        Return objtablecell

    End Function
    ''' <summary>
    ''' Zellenverbund fortsetzen
    ''' </summary>
    ''' <param name="tc">Tabellenzelle</param>
    ''' <returns></returns>
    Public Function SetVerticalMergeCupled(tc As TableCell) As TableCell
        ' A VerticalMerge without Val continues the merge started above. An empty paragraph is
        ' appended in every case, so the cell holds at least the one paragraph a table cell
        ' requires.
        Dim objtablecell As TableCell = tc
        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)

                        cp.VerticalMerge = (
                            New VerticalMerge()
                        )
                End Select
            Next
            Dim p As New Paragraph()
            .Append(p)

        End With
        Return objtablecell

    End Function

    ''' <summary>
    ''' Den Text senkrecht ändern
    ''' </summary>
    ''' <param name="tc">Vorhandene Zelle</param>
    ''' <returns></returns>
    Public Function SetVertical(tc As TableCell) As TableCell
        ' Text in the cell runs bottom to top and left to right, turning it by 90 degrees to read
        ' upward.
        Dim objtablecell As TableCell = tc

        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)
                        cp.TextDirection = (
                            New TextDirection() With {.Val = TextDirectionValues.BottomToTopLeftToRight}
                        )
                End Select
            Next

        End With
        Return objtablecell

    End Function

    ''' <summary>
    ''' Der Tabellenrand neu definieren.
    ''' </summary>
    ''' <param name="TopBottomLeftRight">Zeichen 1= Oben, 2= Bottom, 3=links, 4=rechts; 0=keinern Rand, 1= Netter punktierter rand etc.</param>
    ''' <param name="tc">Vorhandene Tabellezelle</param>
    ''' <returns></returns>
    Public Function SetBorders(ByVal TopBottomLeftRight As String, tc As TableCell) As TableCell
        ' Border width defaults to 1, which is one eighth of a point.
        Return SetBorders(TopBottomLeftRight, 1, tc)
    End Function
    ''' <summary>
    ''' Der Tabellenrand neu definieren.
    ''' </summary>
    ''' <param name="TopBottomLeftRight">Zeichen 1= Oben, 2= Bottom, 3=links, 4=rechts; 0=keinern Rand, 1= Netter punktierter rand etc.</param>
    ''' <param name="tc">Vorhandene Tabellezelle</param>
    ''' <returns></returns>
    Public Function SetBorders(ByVal TopBottomLeftRight As String, ByVal Size As Integer, tc As TableCell) As TableCell
        ' Each of the first four characters picks a side: 1 top, 2 bottom, 3 left, 4 right. Digit
        ' 1 means dashed, 2 dashed with small gaps, 3 single, and anything else none; a missing
        ' character also counts as none. For example, "3030" gives single top and left borders.
        ' Size is in eighths of a point. The cell's whole TableCellBorders block is replaced.
        Dim objtablecell As TableCell = tc

        With objtablecell
            Dim cp As TableCellProperties

            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)
                        Dim tb = New TopBorder
                        Select Case Mid(TopBottomLeftRight, 1, 1)

                            Case "1"
                                tb.Val = BorderValues.Dashed
                            Case "2"
                                tb.Val = BorderValues.DashSmallGap
                            Case "3"
                                tb.Val = BorderValues.Single
                            Case Else
                                tb.Val = BorderValues.None
                        End Select
                        tb.Size = Size

                        Dim bb = New BottomBorder
                        Select Case Mid(TopBottomLeftRight, 2, 1)
                            Case "1"
                                bb.Val = BorderValues.Dashed
                            Case "2"
                                bb.Val = BorderValues.DashSmallGap
                            Case "3"
                                bb.Val = BorderValues.Single
                            Case Else
                                bb.Val = BorderValues.None
                        End Select
                        bb.Size = Size

                        Dim lb = New LeftBorder
                        Select Case Mid(TopBottomLeftRight, 3, 1)
                            Case "1"
                                lb.Val = BorderValues.Dashed
                            Case "2"
                                lb.Val = BorderValues.DashSmallGap
                            Case "3"
                                lb.Val = BorderValues.Single
                            Case Else
                                lb.Val = BorderValues.None
                        End Select
                        lb.Size = Size

                        Dim rb = New RightBorder
                        Select Case Mid(TopBottomLeftRight, 4, 1)
                            Case "1"
                                rb.Val = BorderValues.Dashed
                            Case "2"
                                rb.Val = BorderValues.DashSmallGap
                            Case "3"
                                rb.Val = BorderValues.Single
                            Case Else
                                rb.Val = BorderValues.None
                        End Select
                        rb.Size = Size

                        ' Appended top, left, bottom, right to follow the cell-border schema
                        ' order, not the order of the argument string.
                        Dim Borders = New TableCellBorders
                        Borders.Append(tb)
                        Borders.Append(lb)
                        Borders.Append(bb)
                        Borders.Append(rb)

                        cp.TableCellBorders = Borders
                End Select
            Next
        End With
        Return objtablecell

    End Function


    ''' <summary>
    ''' Die Anzahl der Zellen verbinden zu einer grossen.
    ''' </summary>
    ''' <param name="Merge">Anzahl der Zellen</param>
    ''' <param name="tc">Vorhandene Tabellezelle</param>
    ''' <returns></returns>
    Public Function SetMerge(ByVal Merge As Integer, ByVal tc As TableCell) As TableCell
        ' GridSpan makes the cell cover Merge grid columns; for example, 3 takes the width of
        ' three. The row should therefore hold that many fewer cells than an unmerged row.
        Dim objtablecell As TableCell = tc

        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)
                        Dim gs = New GridSpan With {.Val = Merge}
                        cp.GridSpan = gs
                End Select
            Next
        End With
        Return objtablecell


    End Function
    ''' <summary>
    ''' den Inhalt der Zelle in die obere Zelle hinsetzen
    ''' </summary>
    ''' <param name="tc">Tabellenzelle</param>
    ''' <returns></returns>
    Public Function SetVerticalAlignmentTop(tc As TableCell) As TableCell

        ' Changes the TableCellVerticalAlignment that the cell builders in this class always
        ' create, rather than adding a new one.
        Dim objtablecell As TableCell = tc

        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = .ChildElements(i)
                        cp.TableCellVerticalAlignment.Val = TableVerticalAlignmentValues.Top
                End Select
            Next


        End With
        Return objtablecell

    End Function
    ''' <summary>
    ''' Eine Seite hinzufügen
    ''' </summary>
    Public Sub PageBreak()
        ' A page break in its own paragraph at the end of the body; content appended afterwards
        ' starts on the new page.
        With documentBody
            .Append(New Paragraph(
                        New Run(
                            New Break With {.Type = BreakValues.Page}
                        )
                     )
            )
        End With
    End Sub
    ''' <summary>
    ''' Zelle in der Tabelle die Breite festsetzen.
    ''' </summary>
    ''' <param name="Percent">Prozente</param>
    ''' <param name="tc">Vorhandene Zelle</param>
    ''' <returns></returns>
    Public Function SetWidth(ByVal Percent As Decimal, tc As TableCell) As TableCell
        ' Percent becomes fiftieths of a percent, rounded by Convert.ToInt32 to the nearest even
        ' value on a tie. For example, 25 becomes 1250, and 33.33 becomes 1666.5, which rounds to
        ' 1666.
        Dim objtablecell As TableCell = tc

        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = CType(tc.ChildElements(i), TableCellProperties)
                        Dim cellWidth As New TableCellWidth() With {.Width = Convert.ToInt32((5000 * Percent / 100)), .Type = TableWidthUnitValues.Pct}
                        cp.TableCellWidth = (
                            cellWidth
                        )
                End Select
            Next


        End With
        Return objtablecell

    End Function

    ''' <summary>
    ''' Sets landscape and swaps width and height of every upright PageSize in body-level sections.
    ''' Example: 11906 x 16838 -&gt; 16838 x 11906.
    ''' </summary>
    Public Sub Landscape()
        Dim body As Body
        With document.MainDocumentPart.Document
            body = .Body
            For i As Integer = 0 To body.ChildElements.Count - 1
                Select Case body.ChildElements(i).GetType().Name
                    Case "SectionProperties"
                        Dim sp As SectionProperties = CType(body.ChildElements(i), SectionProperties)
                        For ip As Integer = 0 To sp.ChildElements.Count - 1
                            Select Case sp.ChildElements(ip).GetType().Name
                                Case "PageSize"
                                    Dim p As PageSize = sp.ChildElements(ip)
                                    p.Orient = PageOrientationValues.Landscape
                                    Dim h As Long = p.Height
                                    ' Swapping only when height exceeds width keeps an already
                                    ' wide page from turning back; Orient is set either way.
                                    If h > p.Width.Value Then p.Height = p.Width : p.Width = h
                            End Select

                        Next

                End Select
            Next

        End With


    End Sub
    ''' <summary>
    ''' Sets portrait and swaps width and height of every PageSize in body-level sections that is
    ''' wider than high.
    ''' </summary>
    Public Sub Portrait()
        Dim body As Body
        With document.MainDocumentPart.Document
            body = .Body
            For i As Integer = 0 To body.ChildElements.Count - 1
                Select Case body.ChildElements(i).GetType().Name
                    Case "SectionProperties"
                        Dim sp As SectionProperties = CType(body.ChildElements(i), SectionProperties)
                        For ip As Integer = 0 To sp.ChildElements.Count - 1
                            Select Case sp.ChildElements(ip).GetType().Name
                                Case "PageSize"
                                    Dim p As PageSize = sp.ChildElements(ip)
                                    p.Orient = PageOrientationValues.Portrait
                                    Dim h As Long = p.Height
                                    ' Mirror of Landscape: only a page wider than high has its
                                    ' sides swapped.
                                    If h < p.Width.Value Then p.Height = p.Width : p.Width = h
                            End Select

                        Next

                End Select
            Next

        End With
    End Sub

    ''' <summary>
    ''' Replaces the current table's default cell margins with a new block. A negative value leaves
    ''' that side out, and any earlier setting for it is lost with the replaced block. For example,
    ''' 0.2 cm becomes 113 twips.
    ''' </summary>
    Public Sub TableMargin(ByVal TopInCm As Double, ByVal BottomInCm As Double, ByVal LeftInCm As Double, ByVal RightInCm As Double)
        Dim tm = New TableCellMarginDefault()
        If LeftInCm >= 0 Then
            tm.TableCellLeftMargin = New TableCellLeftMargin With {
              .Type = New EnumValue(Of TableWidthValues)(TableWidthValues.Dxa),
              .Width = dxa(LeftInCm)
            }
        End If
        If RightInCm >= 0 Then
            tm.TableCellRightMargin = New TableCellRightMargin With {
              .Type = New EnumValue(Of TableWidthValues)(TableWidthValues.Dxa),
              .Width = dxa(RightInCm)
            }
        End If

        If TopInCm >= 0 Then
            Dim tmt = New TopMargin()
            tmt.Type = TableWidthUnitValues.Dxa
            tmt.Width = dxa(TopInCm)

            tm.TopMargin = tmt
        End If

        If BottomInCm >= 0 Then
            Dim tmb = New BottomMargin()
            tmb.Type = TableWidthUnitValues.Dxa
            tmb.Width = dxa(BottomInCm)
            tm.BottomMargin = tmb
        End If

        For i As Integer = 0 To Actualtable.ChildElements.Count - 1
            Select Case Actualtable.ChildElements(i).GetType().Name
                Case "TableProperties"
                    Dim tp = CType(Actualtable.ChildElements(i), TableProperties)
                    tp.TableCellMarginDefault = tm
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Converts centimetres to twips (20 per point, 72 points per inch, 2.54 cm per inch), rounded
    ''' by CInt. For example, 1 cm becomes 567 and 2.5 cm becomes 1417.
    ''' </summary>
    Private Shared Function dxa(ByVal widthInCm As Double) As Integer
        Return CInt(widthInCm * 20 * 72 / 2.54)
    End Function

    ''' <summary>
    ''' Tabellenzeile mit seite von .. anzeigen.
    ''' </summary>
    ''' <param name="_Aligment">Ausricht</param>
    ''' <param name="_Bold">dick gedruckt</param>
    ''' <returns></returns>
    Public Function CreateTableSeiteVon(ByVal _Aligment As JustificationValues, _
                                              ByVal _Bold As Boolean) As TableCell

        ' Builds a cell reading "Seite <PAGE> von <NUMPAGES>" from literal runs and two simple
        ' fields. The "1" inside each field is the stored result shown until the fields are
        ' updated. Non-breaking spaces separate the words because these Text elements do not
        ' preserve ordinary leading or trailing spaces. The size is 0 before any TableNew.
        Dim tc As New TableCell

        tc.Append(
            New TableCellProperties(
                New TableCellVerticalAlignment() With {.Val = TableVerticalAlignmentValues.Center}
            )
        )

        ' Bei der Erstellung der Zelle auch immer einen Paragraph erzeugen
        Dim p As New Paragraph
        Dim pp As New ParagraphProperties
        pp.Append(
            New Justification() With {.Val = _Aligment}
            )
        p.Append(pp)

        p.Append(FieldRun("Seite" & ChrW(160)))
        Dim sf As SimpleField = New SimpleField() With {.Instruction = "PAGE \* MERGEFORMAT"}
        sf.Append(FieldRun("1"))
        p.Append(sf)
        p.Append(FieldRun(ChrW(160) + "von" + ChrW(160)))
        sf = New SimpleField() With {.Instruction = "NUMPAGES \* MERGEFORMAT"}
        sf.Append(FieldRun("1"))

        p.Append(sf)
        For i As Integer = 0 To p.ChildElements.Count - 1
            ' Every run, and the first run of each field, gets the table size in half-points and
            ' bold if requested. FieldRun always supplies the RunProperties this needs.
            Dim SFSZ As New FontSize With {.Val = _TableFontSize * 2}

            Select Case p.ChildElements(i).GetType().Name

                Case "Run"
                    Dim rp As Run = CType(p.ChildElements(i), Run)
                    rp.RunProperties.FontSize = SFSZ
                    If _Bold Then
                        rp.RunProperties.Bold = New Bold
                    End If
                Case "SimpleField"
                    Dim pageField As SimpleField = CType(p.ChildElements(i), SimpleField)
                    Dim r As Run = CType(pageField.ChildElements(0), Run)
                    r.RunProperties.FontSize = SFSZ
                    If _Bold Then
                        r.RunProperties.Bold = New Bold
                    End If
            End Select

        Next


        tc.Append(p)


        Return tc
    End Function

    ''' <summary>
    ''' NoProof keeps the text out of proofing. The RunProperties created here are what
    ''' CreateTableSeiteVon later fills with size and bold.
    ''' </summary>
    Private Shared Function FieldRun(ByVal text As String) As Run
        Dim r As New Run()
        Dim rpr As New RunProperties

        rpr.Append(New NoProof())

        r.Append(rpr)

        Dim t As New Text(text)

        r.Append(t)
        Return r
    End Function

    ''' <summary>
    ''' Gives parastyleid to every top-level body paragraph that has no style yet. Styled paragraphs
    ''' and paragraphs inside tables are untouched, and the id is not checked against the style
    ''' part.
    ''' </summary>
    Public Sub StyleWrite1(ByVal parastyleid As String)


        For i As Integer = 0 To documentBody.ChildElements.Count - 1

            Select Case documentBody.ChildElements(i).GetType().Name
                Case "Paragraph"
                    Dim p As Paragraph = CType(documentBody.ChildElements(i), Paragraph)
                    If p.ParagraphProperties Is Nothing Then p.ParagraphProperties = New ParagraphProperties
                    Dim pp As ParagraphProperties = p.ParagraphProperties
                    If pp.ParagraphStyleId Is Nothing Then
                        pp.ParagraphStyleId = New ParagraphStyleId With {
                            .Val = parastyleid
                        }

                    End If


            End Select

        Next
    End Sub

    ''' <summary>
    ''' Füge ein Bild ein.
    ''' </summary>
    ''' <param name="FileData">Dateiinhalt</param>
    ''' <param name="ImageType">Bildtyp jpg</param>
    ''' <returns>Tabellenzelle erstellt oder PanelCenterZelle wenn Fehler aufertrat.</returns>
    Public Function CellTextPictureFooter(FileData As Byte(), ImageType As ImagePartType) As TableCell
        ' The image part is attached to the footer part, so its relationship id resolves only
        ' inside that footer; the returned cell must go into a table saved with TableSaveAsFooter.
        ' The first call for a document creates the footer, and a later DocumentNewFooter would
        ' delete this image's part. The size is the image's natural size, with no page or maximum
        ' limit.
        If Not bolDocumentNewFooter Then
            DocumentNewFooter()
        End If
        Dim imagePart As ImagePart = mainDocumentPart.FooterParts.ElementAt(0).Footer.FooterPart.AddImagePart(ImageType)
        imagePart.FeedData(New MemoryStream(FileData, 0, FileData.Length))
        Dim img As Image = Image.FromStream(New MemoryStream(FileData, 0, FileData.Length))
        If img.HorizontalResolution = 0 Then CType(img, Bitmap).SetResolution(96, 96) ' libgdiplus reports 0 dpi for a JPEG without resolution: the usual 96
        ' EMUs are inches × 914400. For example, a 960-pixel-wide image at 96 dpi is 10 inches,
        ' which is 9144000 EMU.
        Dim width As Integer = CInt((CSng(img.Width) / img.HorizontalResolution) * 914400)
        Dim lenght As Integer = CInt((CSng(img.Height) / img.VerticalResolution) * 914400)
        img = Nothing
        Return CellTextPicture1(
                                FileData,
                                mainDocumentPart.FooterParts.ElementAt(0).Footer.FooterPart.GetIdOfPart(imagePart),
                                width,
                                lenght)

    End Function

    ''' <summary>
    ''' Füge ein Bild ein.
    ''' </summary>
    ''' <param name="FileData">Dateiinhalt</param>
    ''' <param name="ImageType">Bildtyp jpg</param>
    ''' <returns>Tabellenzelle erstellt oder PanelCenterZelle wenn Fehler aufertrat.</returns>
    Public Function CellTextPicture(FileData As Byte(), ImageType As ImagePartType) As TableCell
        ' Passing 0 for both maxima leaves only the page-width limit.
        Return CellTextPicture(FileData, ImageType, 0, 0)
    End Function

    ''' <summary>
    ''' Füge ein Bild ein.
    ''' </summary>
    ''' <param name="FileData">Dateiinhalt</param>
    ''' <param name="ImageType">Bildtyp jpg</param>
    ''' <param name="maxWidth">MaximalBreite</param>
    ''' <param name="maxLenght">MaximalLängen</param>
    ''' <returns>Tabellenzelle erstellt oder PanelCenterZelle wenn Fehler aufertrat.</returns>
    Public Function CellTextPicture(FileData As Byte(), ImageType As ImagePartType, maxWidth As Integer, maxLenght As Integer) As TableCell
        ' An array with fewer than two bytes (UBound ≤ 0, including an empty array) gives a
        ' placeholder cell holding a non-breaking space instead of a picture.
        If UBound(FileData) <= 0 Then Return Me.CellCenter("")


        Dim img As Image = Image.FromStream(New MemoryStream(FileData, 0, FileData.Length))
        If img.HorizontalResolution = 0 Then CType(img, Bitmap).SetResolution(96, 96) ' libgdiplus reports 0 dpi for a JPEG without resolution: the usual 96
        Dim width As Integer = CInt((CSng(img.Width) / img.HorizontalResolution) * 914400)
        Dim lenght As Integer = CInt((CSng(img.Height) / img.VerticalResolution) * 914400)
        img = Nothing
        '__Bildbreite und Höhe prüfen, dass es nicht grösser kommt als die Seite__________________________________________________________

        Dim PageWidth As Double = 0
        ' Page width and left plus right margins in twips, read from body-level section
        ' properties. With several sections, the last one's values win.
        Dim PageMargin As Double = 0
        With document.MainDocumentPart.Document.Body
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "SectionProperties"
                        Dim sp = CType(.ChildElements(i), SectionProperties)
                        For i2 As Integer = 0 To sp.ChildElements.Count - 1
                            Select Case sp.ChildElements(i2).GetType().Name
                                Case "PageSize"
                                    Dim ps = CType(sp.ChildElements(i2), PageSize)
                                    PageWidth = ps.Width
                                Case "PageMargin"
                                    Dim pm = CType(sp.ChildElements(i2), PageMargin)
                                    PageMargin = CDbl(pm.Left.Value) + CDbl(pm.Right.Value)
                            End Select
                        Next
                End Select
            Next

        End With
        ' This applies only when both a page width and margins were found. Twips become EMUs via ×
        ' 914400 / 1440 = 635. For example, A4 width 11906 minus margins 1417 + 1417 leaves 9072
        ' twips, which is 5760720 EMU, so a 9144000 EMU image is scaled by 0.63 on both sides.
        If (PageWidth <> 0) And (PageMargin <> 0) Then
            '___ Seitenbreite übrigbleibend
            PageWidth = (PageWidth - PageMargin) * 914400 / 72 / 20

            If width > PageWidth Then
                lenght = CInt(lenght * PageWidth / width)
                width = CInt(PageWidth)
            End If
        End If
        ' maxWidth and maxLenght are in hundredths of an inch, compared with width / 914400 × 100.
        ' For example, 300 caps a side at 3 inches (2743200 EMU) and scales the other side by the
        ' same ratio. The length cap runs after the width cap, so both can apply.
        If (maxWidth <> 0 AndAlso maxWidth < (width / 914400 * 100)) Then
            lenght = CInt(lenght / CDbl(width) * maxWidth * 914400 / 100)
            width = CInt(maxWidth * 914400L / 100)
        End If
        If (maxLenght <> 0 AndAlso maxLenght < (lenght / 914400 * 100)) Then
            width = CInt(width / CDbl(lenght) * maxLenght * 914400 / 100)
            lenght = CInt(maxLenght * 914400L / 100)
        End If

        ' The image part belongs to the main document part, so the returned cell works in the
        ' body, or in tables placed there, where that relationship id resolves.
        Dim imagePart As ImagePart = mainDocumentPart.AddImagePart(ImageType)
        imagePart.FeedData(New MemoryStream(FileData, 0, FileData.Length))


        Return CellTextPicture1(FileData,
                               mainDocumentPart.GetIdOfPart(imagePart),
                               width,
                               lenght
                              )

    End Function

    ''' <summary>
    ''' Füge ein Bild ein. !!nur eins!!
    ''' </summary>
    ''' <param name="Scale">Bildskalierung von 100 = 100% bis 5 = 5% </param>
    ''' <param name="FileData">Datei item</param>
    ''' <param name="ImageType">Bildtyp jpg</param>
    ''' <returns>Tabellenzelle erstellt oder PanelCenterZelle wenn Fehler aufertrat.</returns>
    Public Function CellTextPicture(Scale As Integer, FileData As Byte(), ImageType As ImagePartType) As TableCell
        ' Scale is a percentage of the natural size, with no page check; for example, 50 halves
        ' both sides. The same under-two-bytes placeholder rule applies.
        If Not UBound(FileData) > 0 Then Return Me.CellCenter("")
        Dim img As Image = Image.FromStream(New MemoryStream(FileData, 0, FileData.Length))
        If img.HorizontalResolution = 0 Then CType(img, Bitmap).SetResolution(96, 96) ' libgdiplus reports 0 dpi for a JPEG without resolution: the usual 96
        Dim width As Integer = CInt((CSng(img.Width) / img.HorizontalResolution) * 914400)
        Dim lenght As Integer = CInt((CSng(img.Height) / img.VerticalResolution) * 914400)
        img = Nothing
        width = CInt(width * Scale / 100)
        lenght = CInt(lenght * Scale / 100)

        Dim imagePart As ImagePart = mainDocumentPart.AddImagePart(ImageType)
        imagePart.FeedData(New MemoryStream(FileData, 0, FileData.Length))

        Return CellTextPicture1(FileData,
                                mainDocumentPart.GetIdOfPart(imagePart),
                                width,
                                lenght)
    End Function

    ''' <summary>
    ''' Wraps an image already stored as a part in an inline DrawingML picture, centered in a new
    ''' vertically centered cell. width and height are EMUs used for both the inline extent and the
    ''' shape transform, so the picture shows at exactly that size. NoChangeAspect locks the aspect
    ''' ratio for resizing in the editor. FileData is not read here.
    ''' </summary>
    Private Function CellTextPicture1(FileData As Byte(), relationshipId As String, ByVal width As Integer, ByVal height As Integer) As TableCell
        Dim tc As New TableCell()
        tc.Append(New TableCellProperties(
                    New TableCellVerticalAlignment() With {.Val = TableVerticalAlignmentValues.Center}
                    ))
        ' Starts at 1 and is never reset, so drawing ids stay unique across every picture this
        ' instance creates, even across several documents.
        PictureCount += 1UI
        Dim runProperties As New RunProperties(
                    New FontSize() With {.Val = _TableFontSize}
                                               )

        '-------------------------------------------

        Dim element As DocumentFormat.OpenXml.Wordprocessing.Drawing = New DocumentFormat.OpenXml.Wordprocessing.Drawing(
            New DocumentFormat.OpenXml.Drawing.Wordprocessing.Inline(
                New DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent() With {.Cx = width, .Cy = height},
                New DocumentFormat.OpenXml.Drawing.Wordprocessing.EffectExtent() With _
                            {
                                .LeftEdge = 0L,
                                 .TopEdge = 0L,
                                 .RightEdge = 0L,
                                 .BottomEdge = 0L
                            },
                New DocumentFormat.OpenXml.Drawing.Wordprocessing.DocProperties() With
                            {
                                .Id = PictureCount,
                                 .Name = "Picture1"
                            },
                    New DocumentFormat.OpenXml.Drawing.Wordprocessing.NonVisualGraphicFrameDrawingProperties(
                        New DocumentFormat.OpenXml.Drawing.GraphicFrameLocks() With
                                       {.NoChangeAspect = True}),
                            New DocumentFormat.OpenXml.Drawing.Graphic(
                                New DocumentFormat.OpenXml.Drawing.GraphicData(
                                    New DocumentFormat.OpenXml.Drawing.Pictures.Picture(
                                            New DocumentFormat.OpenXml.Drawing.Pictures.NonVisualPictureProperties(
                                                    New DocumentFormat.OpenXml.Drawing.Pictures.NonVisualDrawingProperties() With {.Id = 0UI, .Name = "Koala.jpg"},
                                                    New DocumentFormat.OpenXml.Drawing.Pictures.NonVisualPictureDrawingProperties()
                                                ),
                                            New DocumentFormat.OpenXml.Drawing.Pictures.BlipFill(
                                                    New DocumentFormat.OpenXml.Drawing.Blip(
                                                        New DocumentFormat.OpenXml.Drawing.BlipExtensionList(
                                                            New DocumentFormat.OpenXml.Drawing.BlipExtension() With {.Uri = "{28A0092B-C50C-407E-A947-70E740481C1C}"}
                                                        )
                                                    ) With {.Embed = relationshipId, .CompressionState = DocumentFormat.OpenXml.Drawing.BlipCompressionValues.Print},
                                                    New DocumentFormat.OpenXml.Drawing.Stretch(
                                                        New DocumentFormat.OpenXml.Drawing.FillRectangle()
                                                    )
                                                ),
                                            New DocumentFormat.OpenXml.Drawing.Pictures.ShapeProperties(
                                                    New DocumentFormat.OpenXml.Drawing.Transform2D(
                                                        New DocumentFormat.OpenXml.Drawing.Offset() With {.X = 0L, .Y = 0L},
                                                        New DocumentFormat.OpenXml.Drawing.Extents() With {.Cx = width, .Cy = height}
                                                    ),
                                                    New DocumentFormat.OpenXml.Drawing.PresetGeometry(
                                                    New DocumentFormat.OpenXml.Drawing.AdjustValueList()
                                                        ) With {.Preset = DocumentFormat.OpenXml.Drawing.ShapeTypeValues.Rectangle}
                                                )
                                        )
                                ) With
                                    {.Uri = "http://schemas.openxmlformats.org/drawingml/2006/picture"}
                            )
                ) With _
                   {
                        .DistanceFromTop = 0,
                        .DistanceFromBottom = 0,
                        .DistanceFromLeft = 0,
                        .DistanceFromRight = 0
                   }
            )

        Dim p As New Paragraph()

        Dim pp As New ParagraphProperties()
        pp.Append(
            New Justification() With {.Val = JustificationValues.Center}
        )
        p.Append(pp)

        Dim r As New Run(element)
        r.PrependChild(runProperties)

        p.Append(r)
        '-------------------------------------------

        tc.Append(p)

        Return tc
    End Function

    ''' <summary>
    ''' Fixed cell width in twips via dxa; for example, 3 cm becomes 1701. Like SetWidth, it
    ''' replaces any earlier width on the cell.
    ''' </summary>
    Public Function SetWidthCm(ByVal WithInCm As Double, tc As TableCell) As TableCell
        Dim objtablecell As TableCell = tc

        With objtablecell
            Dim cp As TableCellProperties
            For i As Integer = 0 To .ChildElements.Count - 1
                Select Case .ChildElements(i).GetType().Name
                    Case "TableCellProperties"
                        cp = CType(tc.ChildElements(i), TableCellProperties)
                        Dim cellWidth As New TableCellWidth() With {.Width = dxa(WithInCm), .Type = TableWidthUnitValues.Dxa}
                        cp.TableCellWidth = (
                            cellWidth
                        )
                End Select
            Next

        End With
        Return objtablecell

    End Function
End Class
