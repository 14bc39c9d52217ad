' Stand-in for GMap.NET.WindowsForms (GMapControl, overlays, markers, prefetcher): the map is a plain background in
' Web-Mercator geometry on which the markers, their icons and tooltips are drawn; no tiles, no network.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms
Imports GMap.NET.MapProviders

Namespace GMap.NET.WindowsForms

    Public Enum HelperLineOptions
        DontShow
        ShowAlways
        ShowOnModifierKey
    End Enum

    Public Enum ScaleModes
        [Integer]
        Fractional
    End Enum

    Public Enum MarkerTooltipMode
        OnMouseOver
        Never
        Always
    End Enum

    Public Class GMapOverlay
        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(id As String)
            Me.Id = id
            AddHandler Markers.CollectionChanged, AddressOf Markers_CollectionChanged
        End Sub

        Public Property Id As String
        Public Property IsVisibile As Boolean = True
        Public ReadOnly Property Markers As New ObservableCollection(Of GMapMarker)
        Public Property Control As GMapControl

        Public Sub Clear()
            Markers.Clear()
        End Sub

        Private Sub Markers_CollectionChanged(sender As Object, e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
            If e.NewItems IsNot Nothing Then
                For Each m As GMapMarker In e.NewItems
                    m.Overlay = Me
                Next
            End If
            If Control IsNot Nothing Then Control.Invalidate()
        End Sub
    End Class

    ''' <summary>A point on the map drawn as an image; Offset moves the image against its local position.</summary>
    Public Class GMapMarker
        Private positionValue As PointLatLng

        Public Sub New(pos As PointLatLng)
            positionValue = pos
        End Sub

        Public Property Position As PointLatLng
            Get
                Return positionValue
            End Get
            Set(value As PointLatLng)
                positionValue = value
                If Overlay IsNot Nothing AndAlso Overlay.Control IsNot Nothing Then Overlay.Control.Invalidate()
            End Set
        End Property

        Public Property Overlay As GMapOverlay
        Public Property Tag As Object
        Public Property ToolTipText As String = ""
        Public Property ToolTipMode As MarkerTooltipMode = MarkerTooltipMode.OnMouseOver
        Public Property IsVisible As Boolean = True
        Public Property IsHitTestVisible As Boolean = True
        Public Property Offset As Point
        Public Property Size As Size = New Size(16, 16)
        ''' <summary>The pixel of Position in the control, set before each drawing.</summary>
        Public Property LocalPosition As Point

        Public ReadOnly Property LocalArea As Rectangle
            Get
                Return New Rectangle(LocalPosition.X + Offset.X, LocalPosition.Y + Offset.Y, Size.Width, Size.Height)
            End Get
        End Property

        Public Overridable Sub OnRender(g As Graphics)
            g.FillEllipse(Brushes.Red, LocalArea)
        End Sub
    End Class

    ''' <summary>
    ''' The map control: Position is the centre, Zoom the level (world width 256·2^Zoom pixels). The mouse wheel zooms,
    ''' the right button, or the left one off the markers, drags the map; Alt with the left button selects an area
    ''' (SelectedArea).
    ''' </summary>
    Public Class GMapControl
        Inherits UserControl

        Private positionValue As New PointLatLng(0, 0)
        Private zoomValue As Double
        Private ReadOnly tip As New ToolTip()
        Private hotMarker As GMapMarker
        Private dragStart As Point?
        Private dragCenter As PointLatLng
        Private dragged As Boolean
        Private selectStart As PointLatLng?

        Public Event OnMarkerClick(item As GMapMarker, e As MouseEventArgs)
        Public Event OnMarkerEnter(item As GMapMarker)
        Public Event OnMarkerLeave(item As GMapMarker)
        Public Event OnMapZoomChanged()
        Public Event OnPositionChanged(point As PointLatLng)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.FromArgb(238, 236, 228)
            AddHandler Overlays.CollectionChanged, AddressOf Overlays_CollectionChanged
        End Sub

        Public ReadOnly Property Overlays As New ObservableCollection(Of GMapOverlay)
        Public ReadOnly Property Manager As New GMaps()
        Public Property MapProvider As GMapProvider = GoogleMapProvider.Instance
        Public Property Bearing As Single
        Public Property CanDragMap As Boolean = True
        Public Property EmptyTileColor As Color = Color.Navy
        Public Property GrayScaleMode As Boolean
        Public Property NegativeMode As Boolean
        Public Property HelperLineOption As HelperLineOptions
        Public Property LevelsKeepInMemmory As Integer = 5
        Public Property MarkersEnabled As Boolean = True
        Public Property PolygonsEnabled As Boolean = True
        Public Property RoutesEnabled As Boolean = True
        Public Property MouseWheelZoomEnabled As Boolean = True
        Public Property MouseWheelZoomType As MouseWheelZoomType
        Public Property RetryLoadTile As Integer
        Public Property ScaleMode As ScaleModes
        Public Property SelectedAreaFillColor As Color = Color.FromArgb(33, 65, 105, 225)
        Public Property ShowTileGridLines As Boolean
        Public Property MinZoom As Integer = 2
        Public Property MaxZoom As Integer = 2
        Public Property SelectedArea As RectLatLng

        Public Property Position As PointLatLng
            Get
                Return positionValue
            End Get
            Set(value As PointLatLng)
                positionValue = value
                Invalidate()
                RaiseEvent OnPositionChanged(value)
            End Set
        End Property

        Public Property Zoom As Double
            Get
                Return zoomValue
            End Get
            Set(value As Double)
                If MaxZoom >= MinZoom Then value = Math.Max(MinZoom, Math.Min(MaxZoom, value))
                If value <> zoomValue Then
                    zoomValue = value
                    Invalidate()
                    RaiseEvent OnMapZoomChanged()
                End If
            End Set
        End Property

#Region "Projection"
        Private ReadOnly Property WorldSize As Double
            Get
                Return 256.0 * Math.Pow(2, zoomValue)
            End Get
        End Property

        Private Function ToWorld(p As PointLatLng) As PointF
            Dim lat As Double = Math.Max(-85.05112878, Math.Min(85.05112878, p.Lat))
            Dim s As Double = Math.Sin(lat * Math.PI / 180)
            Dim x As Double = (p.Lng + 180) / 360
            Dim y As Double = 0.5 - Math.Log((1 + s) / (1 - s)) / (4 * Math.PI)
            Return New PointF(CSng(x * WorldSize), CSng(y * WorldSize))
        End Function

        Private Function FromWorld(x As Double, y As Double) As PointLatLng
            Dim lng As Double = x / WorldSize * 360 - 180
            Dim n As Double = Math.PI - 2 * Math.PI * y / WorldSize
            Return New PointLatLng(180 / Math.PI * Math.Atan(Math.Sinh(n)), lng)
        End Function

        Public Function FromLatLngToLocal(p As PointLatLng) As Point
            Dim w As PointF = ToWorld(p)
            Dim c As PointF = ToWorld(positionValue)
            Return New Point(CInt(w.X - c.X + Width / 2), CInt(w.Y - c.Y + Height / 2))
        End Function

        Public Function FromLocalToLatLng(x As Integer, y As Integer) As PointLatLng
            Dim c As PointF = ToWorld(positionValue)
            Return FromWorld(c.X + x - Width / 2, c.Y + y - Height / 2)
        End Function
#End Region

        ''' <summary>Centres on the markers of the overlay and takes the largest zoom that shows them all.</summary>
        Public Function ZoomAndCenterMarkers(overlayId As String) As Boolean
            Dim pts = Overlays.Where(Function(o) overlayId Is Nothing OrElse o.Id = overlayId) _
                .SelectMany(Function(o) o.Markers).Where(Function(m) m.IsVisible).Select(Function(m) m.Position).ToList
            If pts.Count = 0 Then Return False
            Dim top As Double = pts.Max(Function(p) p.Lat), bottom As Double = pts.Min(Function(p) p.Lat)
            Dim left As Double = pts.Min(Function(p) p.Lng), right As Double = pts.Max(Function(p) p.Lng)
            Position = New PointLatLng((top + bottom) / 2, (left + right) / 2)
            Dim z As Integer = MaxZoom
            Do While z > MinZoom
                zoomValue = z
                Dim a As PointF = ToWorld(New PointLatLng(top, left)), b As PointF = ToWorld(New PointLatLng(bottom, right))
                If b.X - a.X <= Width AndAlso b.Y - a.Y <= Height Then Exit Do
                z -= 1
            Loop
            zoomValue = -1
            Zoom = z
            Return True
        End Function

        ''' <summary>Finds the place through the map's geocoding provider (the places file) and centres on it when found.</summary>
        Public Function SetPositionByKeywords(keys As String) As GeoCoderStatusCode
            Dim status As GeoCoderStatusCode = GeoCoderStatusCode.Unknow
            Dim gp As GeocodingProvider = TryCast(MapProvider, GeocodingProvider)
            If gp Is Nothing Then gp = GMapProviders.OpenStreetMap
            Dim p As PointLatLng? = gp.GetPoint(keys, status)
            If p.HasValue AndAlso status = GeoCoderStatusCode.G_GEO_SUCCESS Then Position = p.Value
            Return status
        End Function

        Public Sub ReloadMap()
            Invalidate()
        End Sub

        Private Sub Overlays_CollectionChanged(sender As Object, e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
            If e.NewItems IsNot Nothing Then
                For Each o As GMapOverlay In e.NewItems
                    o.Control = Me
                Next
            End If
            Invalidate()
        End Sub

        Private Iterator Function VisibleMarkers() As IEnumerable(Of GMapMarker)
            If Not MarkersEnabled Then Return
            For Each o In Overlays.ToList
                If Not o.IsVisibile Then Continue For
                For Each m In o.Markers.ToList
                    If m.IsVisible Then Yield m
                Next
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            If Not SelectedArea.IsEmpty Then
                Dim a As Point = FromLatLngToLocal(New PointLatLng(SelectedArea.Lat, SelectedArea.Lng))
                Dim b As Point = FromLatLngToLocal(New PointLatLng(SelectedArea.Lat - SelectedArea.HeightLat, SelectedArea.Lng + SelectedArea.WidthLng))
                Using br As New SolidBrush(SelectedAreaFillColor)
                    g.FillRectangle(br, Rectangle.FromLTRB(a.X, a.Y, b.X, b.Y))
                End Using
            End If
            Dim markers = VisibleMarkers().ToList
            For Each m In markers
                m.LocalPosition = FromLatLngToLocal(m.Position)
                m.OnRender(g)
            Next
            For Each m In markers
                If m.ToolTipText <> "" AndAlso (m.ToolTipMode = MarkerTooltipMode.Always OrElse (m.ToolTipMode = MarkerTooltipMode.OnMouseOver AndAlso m Is hotMarker)) Then
                    DrawToolTip(g, m)
                End If
            Next
            Using f As New Font(Font.FontFamily, 8)
                g.DrawString(String.Format("{0} · Zoom {1} · {2:0.0000} / {3:0.0000}", MapProvider, zoomValue, positionValue.Lat, positionValue.Lng),
                             f, Brushes.DimGray, 4, Height - 16)
            End Using
        End Sub

        Private Sub DrawToolTip(g As Graphics, m As GMapMarker)
            Dim sz As SizeF = g.MeasureString(m.ToolTipText, Font)
            Dim r As New RectangleF(m.LocalPosition.X + 12, m.LocalPosition.Y - sz.Height - 4, sz.Width + 8, sz.Height + 6)
            g.FillRectangle(Brushes.WhiteSmoke, r)
            g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
            g.DrawString(m.ToolTipText, Font, Brushes.Navy, r.X + 4, r.Y + 3)
        End Sub

        Private Function MarkerAt(p As Point) As GMapMarker
            Return VisibleMarkers().Where(Function(m) m.IsHitTestVisible AndAlso m.LocalArea.Contains(p)).LastOrDefault
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso (ModifierKeys And Keys.Alt) = Keys.Alt Then
                selectStart = FromLocalToLatLng(e.X, e.Y)
            ElseIf CanDragMap AndAlso (e.Button = MouseButtons.Right OrElse (e.Button = MouseButtons.Left AndAlso MarkerAt(e.Location) Is Nothing)) Then
                dragStart = e.Location
                dragCenter = positionValue
                dragged = False
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If dragStart.HasValue Then
                dragged = dragged OrElse Math.Abs(e.X - dragStart.Value.X) + Math.Abs(e.Y - dragStart.Value.Y) > 3
                Dim c As PointF = ToWorld(dragCenter)
                Position = FromWorld(c.X - (e.X - dragStart.Value.X), c.Y - (e.Y - dragStart.Value.Y))
            ElseIf selectStart.HasValue Then
                Dim p As PointLatLng = FromLocalToLatLng(e.X, e.Y)
                Dim s As PointLatLng = selectStart.Value
                SelectedArea = New RectLatLng(Math.Max(s.Lat, p.Lat), Math.Min(s.Lng, p.Lng), Math.Abs(p.Lng - s.Lng), Math.Abs(p.Lat - s.Lat))
                Invalidate()
            Else
                Dim m As GMapMarker = MarkerAt(e.Location)
                If m IsNot hotMarker Then
                    If hotMarker IsNot Nothing Then RaiseEvent OnMarkerLeave(hotMarker)
                    hotMarker = m
                    If m IsNot Nothing Then RaiseEvent OnMarkerEnter(m)
                    Cursor = If(m Is Nothing, Cursors.Default, Cursors.Hand)
                    Invalidate()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragStart = Nothing
            selectStart = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            Dim m As GMapMarker = If(dragged, Nothing, MarkerAt(e.Location))
            If m IsNot Nothing Then RaiseEvent OnMarkerClick(m, e)
            dragged = False
            MyBase.OnMouseClick(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If MouseWheelZoomEnabled Then
                Dim p As PointLatLng = FromLocalToLatLng(e.X, e.Y)
                Zoom = zoomValue + Math.Sign(e.Delta)
                If MouseWheelZoomType <> MouseWheelZoomType.ViewCenter Then Position = p
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub
    End Class

    ''' <summary>Loads the tiles of an area into the cache. The stand-in draws no tiles, so there is nothing to load.</summary>
    Public Class TilePrefetcher
        Public Sub New(complete As Boolean)
        End Sub

        Public Property Overlay As GMapOverlay
        Public Property Shuffle As Boolean
        Public Property Owner As Form
        Public Property ShowCompleteMessage As Boolean

        Public Sub Start(area As RectLatLng, zoom As Integer, provider As GMapProvider, sleep As Integer, retry As Integer)
            If ShowCompleteMessage Then
                MessageBox.Show(Owner, "0 tiles loaded (zoom " & zoom & "): this map draws no tiles.", "GMap.NET", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub
    End Class

End Namespace
