' Stand-in for DevExpress.XtraReports (not served here): a report of bands and labels/tables bound to the DataSet read from XmlDataPath,
' written out as text lines (printing system: preview, print, PDF). Layout files (.repx) hold the report's own XML description (SaveLayout).
Imports System.ComponentModel
Imports System.Globalization
Imports System.Xml.Linq
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        CSharp
        VisualBasic
        JScript
    End Enum
End Namespace

Namespace DevExpress.XtraReports.UI
    Public Enum SummaryRunning
        None
        Group
        Report
        Page
    End Enum
    Public Enum SummaryFunc
        Sum
        Avg
        Count
        Max
        Min
    End Enum

    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, "")
        End Sub
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName : Me.DataSource = dataSource : Me.DataMember = dataMember : Me.FormatString = formatString
        End Sub
        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRSummary
        Public Property Running As SummaryRunning
        Public Property Func As SummaryFunc
        Public Property FormatString As String = ""
    End Class

    Public Class XRControlStyle
        Inherits Component
        Public Property Name As String
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property Borders As BorderSide
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment
    End Class

    ''' <summary>A report element; position and size in hundredths of an inch.</summary>
    Public Class XRControl
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Overridable Property Text As String = ""
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property Borders As BorderSide
        Public Property BorderDashStyle As BorderDashStyle
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean = True
        ''' <summary>
        ''' Neither this Dpi nor the report's Dpi is read when this stub renders, so positions and
        ''' sizes are always taken as hundredths of an inch. The real library reads them in the unit
        ''' that Dpi sets, for example 254 for tenths of a millimetre.
        ''' </summary>
        Public Property Dpi As Single = 100
        Public Property LocationF As PointF
        Public Property SizeF As SizeF
        Public ReadOnly Property StylePriority As Object = New DxBag()
        Public ReadOnly Property DataBindings As New List(Of XRBinding)
        Public ReadOnly Property Controls As New List(Of XRControl)
        Public Property LeftF As Single
            Get
                Return LocationF.X
            End Get
            Set(value As Single)
                LocationF = New PointF(value, LocationF.Y)
            End Set
        End Property
        Public Property TopF As Single
            Get
                Return LocationF.Y
            End Get
            Set(value As Single)
                LocationF = New PointF(LocationF.X, value)
            End Set
        End Property
        Public Property WidthF As Single
            Get
                Return SizeF.Width
            End Get
            Set(value As Single)
                SizeF = New SizeF(value, SizeF.Height)
            End Set
        End Property
        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property
        ''' <summary>The children kept in a layout file: band controls, table rows, row cells, detail report bands.</summary>
        Friend Overridable ReadOnly Property Items As IList
            Get
                Return Controls
            End Get
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRLabel
        Inherits XRControl
        Public Property Summary As New XRSummary()
        Public Property AutoWidth As Boolean
    End Class

    Public Class XRPageInfo
        Inherits XRLabel
        Public Property PageInfo As PageInfo = PageInfo.NumberOfTotal
        Public Property Format As String = ""
    End Class

    Public Class XRLine
        Inherits XRControl
        Public Property LineStyle As Drawing2D.DashStyle
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public Property Weight As Double = 1
        Public ReadOnly Property Cells As New List(Of XRTableCell)
        Friend Overrides ReadOnly Property Items As IList
            Get
                Return Cells
            End Get
        End Property
    End Class

    Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As New List(Of XRTableRow)
        Friend Overrides ReadOnly Property Items As IList
            Get
                Return Rows
            End Get
        End Property
    End Class

    Public Class Band
        Inherits XRControl
        Public Property Level As Integer
    End Class
    Public Class DetailBand
        Inherits Band
    End Class
    Public Class TopMarginBand
        Inherits Band
    End Class
    Public Class BottomMarginBand
        Inherits Band
    End Class
    Public Class ReportHeaderBand
        Inherits Band
    End Class
    Public Class ReportFooterBand
        Inherits Band
    End Class
    Public Class PageHeaderBand
        Inherits Band
    End Class
    Public Class PageFooterBand
        Inherits Band
    End Class
    Public Class GroupHeaderBand
        Inherits Band
    End Class
    Public Class GroupFooterBand
        Inherits Band
    End Class

    ''' <summary>A sub report over the rows of its DataMember (a table of the data set, or a relation from the current row).</summary>
    Public Class DetailReportBand
        Inherits Band
        Public Property DataMember As String = ""
        Public Property DataSource As Object
        Public ReadOnly Property Bands As New List(Of Band)
        Friend Overrides ReadOnly Property Items As IList
            Get
                Return Bands
            End Get
        End Property
    End Class

    ''' <summary>The report: its bands are written out for each row of DataMember, with the bindings' values from the data set.</summary>
    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize
        Private Const Hundredths As Single = 0.72F
        Public Property Name As String
        Public Property Font As Font
        Public Property DataMember As String = ""
        Public Property DataSource As Object
        Public Property XmlDataPath As String = ""
        Public Property Version As String
        Public Property ScriptLanguage As ScriptLanguage
        Public Property Landscape As Boolean
        Public Property Margins As New Printing.Margins(100, 100, 100, 100)
        Public Property Dpi As Single = 100
        Public ReadOnly Property Bands As New List(Of Band)
        ''' <summary>
        ''' This stub never applies the styles in StyleSheet, and its controls have no style name to
        ''' point at one. In the real report, a style from the sheet sets the fonts, colors, borders
        ''' and padding of each control that names it.
        ''' </summary>
        Public ReadOnly Property StyleSheet As New List(Of XRControlStyle)
        Public ReadOnly Property PrintingSystem As PrintingSystemBase = New PrintingSystem()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub ExportToPdf(path As String)
            CreateDocument()
            PrintingSystem.ExportToPdf(path)
        End Sub
        Public Sub ExportToPdf(stream As IO.Stream)
            CreateDocument()
            PrintingSystem.ExportToPdf(stream)
        End Sub

        ' ---- rendering ----
        Private _ds As DataSet
        Private ReadOnly _current As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
        Private _groupRows As New List(Of DataRow)
        Private _groupTable As String = ""

        Public Sub CreateDocument()
            Dim ps = PrintingSystem
            ps.Clear()
            ps.Landscape = Landscape
            _ds = LoadData()
            _current.Clear()
            ' Here the bands become lines of text in three lists rather than laid-out pages. This
            ' stub never renders a GroupHeaderBand placed directly in the report and never splits
            ' rows into groups by a field, while the real report prints group headers and breaks
            ' the detail rows into groups.
            For Each b In Pick(Bands, GetType(TopMarginBand), GetType(PageHeaderBand))
                ps.HeaderLines.AddRange(RenderBand(b))
            Next
            For Each b In Pick(Bands, GetType(ReportHeaderBand))
                ps.Lines.AddRange(RenderBand(b))
            Next
            Dim rows = RowsOf(DataMember)
            For Each r In If(rows, New List(Of DataRow) From {Nothing})
                If r IsNot Nothing Then _current(r.Table.TableName) = r
                For Each b In Pick(Bands, GetType(DetailBand))
                    ps.Lines.AddRange(RenderBand(b))
                Next
                For Each d In Bands.OfType(Of DetailReportBand)().OrderBy(Function(x) x.Level)
                    RenderDetailReport(d, ps.Lines)
                Next
            Next
            _groupRows = If(rows, New List(Of DataRow)) : _groupTable = DataMember
            For Each b In Pick(Bands, GetType(GroupFooterBand), GetType(ReportFooterBand))
                ps.Lines.AddRange(RenderBand(b))
            Next
            For Each b In Pick(Bands, GetType(PageFooterBand), GetType(BottomMarginBand))
                ps.FooterLines.AddRange(RenderBand(b))
            Next
        End Sub

        Private Shared Function Pick(bands As IEnumerable(Of Band), ParamArray types As Type()) As IEnumerable(Of Band)
            Return types.SelectMany(Function(t) bands.Where(Function(b) b.GetType() Is t))
        End Function

        ''' <summary>
        ''' Any DataSource other than a DataSet or DataTable, such as a list of objects or a
        ''' BindingSource, gives an empty data set here. The real report binds to any IList,
        ''' IListSource or IEnumerable source.
        ''' </summary>
        Private Function LoadData() As DataSet
            If TypeOf DataSource Is DataSet Then Return CType(DataSource, DataSet)
            Dim ds As New DataSet()
            If TypeOf DataSource Is DataTable Then
                ds.Tables.Add(CType(DataSource, DataTable).Copy())
            ElseIf XmlDataPath <> "" AndAlso IO.File.Exists(XmlDataPath) Then
                ds.ReadXml(XmlDataPath)
            End If
            Return ds
        End Function

        ''' <summary>The rows of "TABLE" or "TABLE.RELATION"; Nothing without a data member.</summary>
        Private Function RowsOf(member As String) As List(Of DataRow)
            If String.IsNullOrEmpty(member) Then Return Nothing
            Dim parts = member.Split("."c)
            If parts.Length > 1 AndAlso _ds.Relations.Contains(parts.Last()) Then
                Dim rel = _ds.Relations(parts.Last())
                Dim parent As DataRow = Nothing
                If _current.TryGetValue(rel.ParentTable.TableName, parent) Then Return parent.GetChildRows(rel).ToList()
                Return New List(Of DataRow)
            End If
            If Not _ds.Tables.Contains(parts(0)) Then Return New List(Of DataRow)
            Return _ds.Tables(parts(0)).Rows.Cast(Of DataRow)().ToList()
        End Function

        Private Sub RenderDetailReport(d As DetailReportBand, lines As List(Of DocLine))
            Dim rows = If(RowsOf(d.DataMember), New List(Of DataRow))
            Dim saveRows = _groupRows, saveTable = _groupTable
            _groupRows = rows : _groupTable = d.DataMember
            For Each b In Pick(d.Bands, GetType(ReportHeaderBand), GetType(GroupHeaderBand))
                lines.AddRange(RenderBand(b))
            Next
            For Each r In rows
                _current(r.Table.TableName) = r
                For Each b In Pick(d.Bands, GetType(DetailBand))
                    lines.AddRange(RenderBand(b))
                Next
                For Each sd In d.Bands.OfType(Of DetailReportBand)().OrderBy(Function(x) x.Level)
                    RenderDetailReport(sd, lines)
                Next
            Next
            For Each b In Pick(d.Bands, GetType(GroupFooterBand), GetType(ReportFooterBand))
                lines.AddRange(RenderBand(b))
            Next
            _groupRows = saveRows : _groupTable = saveTable
        End Sub

        ''' <summary>A band's controls as lines: those at one height share a line, left to right; each table row is a line.</summary>
        Private Function RenderBand(b As Band) As List(Of DocLine)
            Dim result As New List(Of DocLine)
            If Not b.Visible Then Return result
            Dim bodyWidth = PrintingSystem.BodyWidth
            ' Only each control's position, width, text, alignment and bold flag reach the line.
            ' Colors, borders, heights, padding, word wrap, Multiline and AutoWidth are ignored
            ' here, and the real library draws all of them.
            For Each grp In b.Controls.Where(Function(c) c.Visible).GroupBy(Function(c) Math.Round(c.TopF)).OrderBy(Function(g) g.Key)
                Dim line As New DocLine()
                For Each c In grp.OrderBy(Function(x) x.LeftF)
                    If TypeOf c Is XRTable Then
                        Dim t = CType(c, XRTable)
                        For Each row In t.Rows
                            Dim rl As New DocLine()
                            Dim tableWidth = If(t.WidthF > 0, t.WidthF * Hundredths, bodyWidth - t.LeftF * Hundredths)
                            Dim total = row.Cells.Sum(Function(x) If(x.WidthF > 0, 0, x.Weight))
                            Dim fixedW = row.Cells.Sum(Function(x) x.WidthF * Hundredths)
                            Dim x0 = t.LeftF * Hundredths
                            For Each cell In row.Cells
                                Dim w = If(cell.WidthF > 0, cell.WidthF * Hundredths, CSng((tableWidth - fixedW) * cell.Weight / Math.Max(total, 0.0001)))
                                rl.Add(x0, w - 2, TextOf(cell), AlignOf(cell.TextAlignment), cell.Font IsNot Nothing AndAlso cell.Font.Bold)
                                x0 += w
                            Next
                            result.Add(rl)
                        Next
                    Else
                        Dim w = If(c.WidthF > 0, c.WidthF * Hundredths, 0)
                        line.Add(c.LeftF * Hundredths, w, TextOf(c), AlignOf(c.TextAlignment), c.Font IsNot Nothing AndAlso c.Font.Bold)
                    End If
                Next
                If line.Count > 0 Then result.Add(line)
            Next
            Return result
        End Function

        Private Shared Function AlignOf(a As TextAlignment) As Integer
            Dim s = a.ToString()
            Return If(s.EndsWith("Center"), 1, If(s.EndsWith("Right"), 2, 0))
        End Function

        Private Function TextOf(c As XRControl) As String
            If TypeOf c Is XRLine Then Return New String("_"c, Math.Max(10, CInt(c.WidthF / 7)))
            If TypeOf c Is XRPageInfo Then
                Dim p = CType(c, XRPageInfo)
                Select Case p.PageInfo
                    Case PageInfo.DateTime : Return If(p.Format <> "", String.Format(p.Format, Date.Now), Date.Now.ToString())
                    Case PageInfo.Number : Return If(p.Format <> "", String.Format(p.Format, "{#}"), "{#}")
                    Case PageInfo.NumberOfTotal : Return If(p.Format <> "", String.Format(p.Format, "{#}", "{##}"), "{#} / {##}")
                    Case PageInfo.Total : Return "{##}"
                End Select
                Return p.Text
            End If
            ' Only a binding to the Text property is read. In this stub, bindings to any other
            ' property have no effect, whereas the real library applies each binding to its
            ' property.
            Dim bnd = c.DataBindings.FirstOrDefault(Function(x) x.PropertyName = "Text")
            If bnd Is Nothing Then Return If(c.Text, "")
            Dim lbl = TryCast(c, XRLabel)
            ' Group, Report and Page summaries are all totalled over the same rows, those of the
            ' data member being rendered at the time. The real library resets a Page summary on
            ' each page and a Group summary on each group.
            If lbl IsNot Nothing AndAlso lbl.Summary.Running <> SummaryRunning.None Then
                Return Format(Summarize(lbl.Summary, bnd.DataMember), If(lbl.Summary.FormatString <> "", lbl.Summary.FormatString, bnd.FormatString))
            End If
            Return Format(ValueOf(bnd.DataMember, Nothing), bnd.FormatString)
        End Function

        ''' <summary>The value of "TABLE.COLUMN" in the given row, the table's current row, or its first row.</summary>
        Private Function ValueOf(member As String, row As DataRow) As Object
            If String.IsNullOrEmpty(member) Then Return Nothing
            Dim k = member.LastIndexOf("."c)
            Dim tbl = If(k > 0, member.Substring(0, k).Split("."c).Last(), DataMember)
            Dim col = member.Substring(k + 1)
            If _ds.Relations.Contains(tbl) Then tbl = _ds.Relations(tbl).ChildTable.TableName
            If row Is Nothing AndAlso Not _current.TryGetValue(tbl, row) Then
                If Not _ds.Tables.Contains(tbl) OrElse _ds.Tables(tbl).Rows.Count = 0 Then Return Nothing
                row = _ds.Tables(tbl).Rows(0)
            End If
            Return If(row.Table.Columns.Contains(col), row(col), Nothing)
        End Function

        Private Function Summarize(s As XRSummary, member As String) As Object
            Dim values As New List(Of Decimal)
            For Each r In _groupRows
                Dim d As Decimal
                If TryNumber(ValueOf(member, r), d) Then values.Add(d)
            Next
            If s.Func = SummaryFunc.Count Then Return _groupRows.Count
            If values.Count = 0 Then Return 0D
            Select Case s.Func
                Case SummaryFunc.Avg : Return values.Average()
                Case SummaryFunc.Max : Return values.Max()
                Case SummaryFunc.Min : Return values.Min()
            End Select
            Return values.Sum()
        End Function

        Private Shared Function TryNumber(v As Object, ByRef d As Decimal) As Boolean
            If v Is Nothing OrElse IsDBNull(v) Then Return False
            If TypeOf v Is IConvertible AndAlso Not TypeOf v Is String Then
                Try
                    d = Convert.ToDecimal(v) : Return True
                Catch
                    Return False
                End Try
            End If
            Return Decimal.TryParse(v.ToString(), NumberStyles.Number, CultureInfo.CurrentCulture, d) OrElse
                   Decimal.TryParse(v.ToString(), NumberStyles.Number, CultureInfo.InvariantCulture, d)
        End Function

        ''' <summary>Applies "{0:...}" to the value; text from the XML is read as a date or number first, as the format asks.</summary>
        Private Shared Function Format(v As Object, fmt As String) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If String.IsNullOrEmpty(fmt) Then Return v.ToString()
            If TypeOf v Is String Then
                Dim spec = fmt.Substring(fmt.IndexOf(":"c) + 1)
                Dim dt As Date, d As Decimal
                If spec.IndexOfAny("dMyHhms".ToCharArray()) >= 0 Then
                    If Date.TryParse(CStr(v), dt) Then v = dt
                ElseIf TryNumber(v, d) Then
                    v = d
                End If
            End If
            Try
                Return String.Format(fmt, v)
            Catch ex As FormatException
                Return v.ToString()
            End Try
        End Function

        ' ---- layout files ----
        ''' <summary>Writes the report's description: bands with their controls, texts, positions, bindings and summaries.</summary>
        Public Sub SaveLayout(path As String)
            ' Only the attributes written below are saved, so fonts, colors, borders, margins,
            ' styles, the data source and XmlDataPath come back empty after LoadLayout. The real
            ' layout file keeps the whole report and is in a form that this stub's LoadLayout does
            ' not read.
            Dim x As New XElement("XtraReport", New XAttribute("DataMember", DataMember), New XAttribute("Landscape", Landscape),
                                  Bands.Select(Function(b) ToXml(b)))
            x.Save(path)
        End Sub

        Private Shared Function ToXml(c As XRControl) As XElement
            Dim e As New XElement(If(TypeOf c Is Band, "Band", "Control"), New XAttribute("Type", c.GetType().Name), New XAttribute("Name", If(c.Name, "")),
                New XAttribute("Text", If(c.Text, "")), New XAttribute("Location", c.LeftF.ToString(CultureInfo.InvariantCulture) & ";" & c.TopF.ToString(CultureInfo.InvariantCulture)),
                New XAttribute("Size", c.WidthF.ToString(CultureInfo.InvariantCulture) & ";" & c.HeightF.ToString(CultureInfo.InvariantCulture)),
                New XAttribute("TextAlignment", c.TextAlignment))
            If TypeOf c Is XRTableCell Then e.Add(New XAttribute("Weight", CType(c, XRTableCell).Weight.ToString(CultureInfo.InvariantCulture)))
            If TypeOf c Is DetailReportBand Then e.Add(New XAttribute("DataMember", CType(c, DetailReportBand).DataMember), New XAttribute("Level", CType(c, Band).Level))
            If TypeOf c Is XRPageInfo Then e.Add(New XAttribute("PageInfo", CType(c, XRPageInfo).PageInfo), New XAttribute("Format", CType(c, XRPageInfo).Format))
            For Each b In c.DataBindings
                e.Add(New XElement("Binding", New XAttribute("Property", b.PropertyName), New XAttribute("DataMember", b.DataMember), New XAttribute("Format", If(b.FormatString, ""))))
            Next
            Dim lbl = TryCast(c, XRLabel)
            If lbl IsNot Nothing AndAlso lbl.Summary.Running <> SummaryRunning.None Then
                e.Add(New XElement("Summary", New XAttribute("Running", lbl.Summary.Running), New XAttribute("Func", lbl.Summary.Func), New XAttribute("Format", lbl.Summary.FormatString)))
            End If
            For Each child As XRControl In c.Items
                e.Add(ToXml(child))
            Next
            Return e
        End Function

        ''' <summary>Replaces the bands with those of a layout file written by SaveLayout.</summary>
        Public Sub LoadLayout(path As String)
            Dim x = XElement.Load(path)
            If x.@DataMember IsNot Nothing Then DataMember = x.@DataMember
            If x.@Landscape IsNot Nothing Then Landscape = CBool(x.@Landscape)
            Bands.Clear()
            For Each e In x.Elements("Band")
                Bands.Add(CType(FromXml(e), Band))
            Next
        End Sub

        Private Shared Function FromXml(e As XElement) As XRControl
            Dim t = GetType(XtraReport).Assembly.GetType("DevExpress.XtraReports.UI." & e.@Type, True)
            Dim c = CType(Activator.CreateInstance(t), XRControl)
            Dim f = Function(v As String) Single.Parse(v, CultureInfo.InvariantCulture)
            c.Name = e.@Name : c.Text = If(e.@Text, "")
            If e.@Location IsNot Nothing Then c.LocationF = New PointF(f(e.@Location.Split(";"c)(0)), f(e.@Location.Split(";"c)(1)))
            If e.@Size IsNot Nothing Then c.SizeF = New SizeF(f(e.@Size.Split(";"c)(0)), f(e.@Size.Split(";"c)(1)))
            If e.@TextAlignment IsNot Nothing Then c.TextAlignment = CType([Enum].Parse(GetType(TextAlignment), e.@TextAlignment), TextAlignment)
            If e.@Weight IsNot Nothing Then CType(c, XRTableCell).Weight = Double.Parse(e.@Weight, CultureInfo.InvariantCulture)
            If TypeOf c Is DetailReportBand Then CType(c, DetailReportBand).DataMember = If(e.@DataMember, "") : CType(c, Band).Level = CInt(If(e.@Level, "0"))
            If TypeOf c Is XRPageInfo Then
                CType(c, XRPageInfo).PageInfo = CType([Enum].Parse(GetType(PageInfo), e.@PageInfo), PageInfo)
                CType(c, XRPageInfo).Format = If(e.@Format, "")
            End If
            For Each b In e.Elements("Binding")
                c.DataBindings.Add(New XRBinding(b.@Property, Nothing, b.@DataMember, If(b.@Format, "")))
            Next
            Dim s = e.Element("Summary")
            If s IsNot Nothing Then
                CType(c, XRLabel).Summary = New XRSummary With {.Running = CType([Enum].Parse(GetType(SummaryRunning), s.@Running), SummaryRunning),
                    .Func = CType([Enum].Parse(GetType(SummaryFunc), s.@Func), SummaryFunc), .FormatString = If(s.@Format, "")}
            End If
            For Each child In e.Elements().Where(Function(el) el.Name = "Band" OrElse el.Name = "Control")
                c.Items.Add(FromXml(child))
            Next
            Return c
        End Function
    End Class

    ''' <summary>Prints or previews a report.</summary>
    Public Class ReportPrintTool
        Private ReadOnly _report As XtraReport
        Public Sub New(report As XtraReport, createDocument As Boolean)
            _report = report
            If createDocument Then report.CreateDocument()
        End Sub
        Public ReadOnly Property PrintingSystem As PrintingSystemBase
            Get
                Return _report.PrintingSystem
            End Get
        End Property
        Public ReadOnly Property PreviewRibbonForm As New Preview.PrintRibbonPreviewForm()
        Public Function PrintDialog() As Boolean
            _report.CreateDocument()
            Return PrintTools.PrintDialog(_report.PrintingSystem)
        End Function
        Public Sub ShowRibbonPreviewDialog()
            PreviewRibbonForm.DocumentViewer.DocumentSource = _report
            PreviewRibbonForm.ShowDialog()
        End Sub
    End Class
End Namespace
