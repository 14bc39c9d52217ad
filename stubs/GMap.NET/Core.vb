' Stand-in for GMap.NET core types (PointLatLng, RectLatLng, access modes, map manager, geocoding, providers):
' no tiles and no network, only what 004_ObnoNix calls; addresses are found in the places file places.txt.
Namespace GMap.NET

    Public Structure PointLatLng
        Public Shared ReadOnly Empty As New PointLatLng()

        Private hasValue As Boolean
        Private latValue As Double
        Private lngValue As Double

        Public Sub New(lat As Double, lng As Double)
            latValue = lat
            lngValue = lng
            hasValue = True
        End Sub

        Public Property Lat As Double
            Get
                Return latValue
            End Get
            Set(value As Double)
                latValue = value
                hasValue = True
            End Set
        End Property

        Public Property Lng As Double
            Get
                Return lngValue
            End Get
            Set(value As Double)
                lngValue = value
                hasValue = True
            End Set
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Not hasValue
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "{{Lat={0}, Lng={1}}}", Lat, Lng)
        End Function
    End Structure

    ''' <summary>An area given by its top-left corner and its extent in degrees.</summary>
    Public Structure RectLatLng
        Public Shared ReadOnly Empty As New RectLatLng()

        Public Sub New(lat As Double, lng As Double, widthLng As Double, heightLat As Double)
            Me.Lat = lat
            Me.Lng = lng
            Me.WidthLng = widthLng
            Me.HeightLat = heightLat
        End Sub

        Public Property Lat As Double
        Public Property Lng As Double
        Public Property WidthLng As Double
        Public Property HeightLat As Double

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return WidthLng = 0 AndAlso HeightLat = 0
            End Get
        End Property
    End Structure

    Public Enum AccessMode
        ServerOnly
        ServerAndCache
        CacheOnly
    End Enum

    Public Enum MouseWheelZoomType
        MousePositionAndCenter
        MousePositionWithoutCenter
        ViewCenter
    End Enum

    Public Enum GeoCoderStatusCode
        Unknow
        G_GEO_SUCCESS
        G_GEO_UNKNOWN_ADDRESS
        G_GEO_SERVER_ERROR
    End Enum

    Public Interface GeocodingProvider
        Function GetPoint(keywords As String, ByRef status As GeoCoderStatusCode) As PointLatLng?
    End Interface

    ''' <summary>The tile cache. The stand-in loads no tiles, so the cache stays empty.</summary>
    Public Class PureImageCache
        ''' <summary>Deletes cached tiles older than the date (of one map type, or all for Nothing); returns how many.</summary>
        Public Function DeleteOlderThan(dateEnd As DateTime, type As Integer?) As Integer
            ' This always gives 0 because the stub never caches tiles. GMap.NET deletes the
            ' matching tiles and returns their count.
            Return 0
        End Function
    End Class

    Public Class GMaps
        Public Property Mode As AccessMode = AccessMode.ServerAndCache
        Public ReadOnly Property PrimaryCache As New PureImageCache()
    End Class

End Namespace

Namespace GMap.NET.MapProviders

    ''' <summary>A map source, known by its name. The stand-in draws no tiles from it.</summary>
    Public Class GMapProvider
        Public Shared Property UserAgent As String = "GMap.NET"

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Overridable ReadOnly Property Name As String

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class OpenStreetMapProvider
        Inherits GMapProvider
        Implements GeocodingProvider
        Public Shared ReadOnly Instance As New OpenStreetMapProvider()
        Private Sub New()
            MyBase.New("OpenStreetMap")
        End Sub

        ''' <summary>
        ''' Geocoding from the places file beside this library (places.txt, lines "postcode name;latitude;longitude" with
        ''' a decimal point, "#" a comment): the place so named (case ignored), else the first whose name holds the keywords.
        ''' </summary>
        Public Function GetPoint(keywords As String, ByRef status As GeoCoderStatusCode) As PointLatLng? Implements GeocodingProvider.GetPoint
            Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(OpenStreetMapProvider).Assembly.Location), "places.txt")
            If Not IO.File.Exists(file) Then
                status = GeoCoderStatusCode.G_GEO_SERVER_ERROR
                Return Nothing
            End If
            Dim key = keywords.Trim
            Dim places = IO.File.ReadAllLines(file).Where(Function(l) Not l.StartsWith("#") AndAlso l.Split(";"c).Length >= 3).Select(Function(l) l.Split(";"c)).ToList
            ' An exact name match wins over a partial one. Because IndexOf of an empty string is
            ' 0, a blank keyword matches the first place in the file.
            Dim hit = If(places.FirstOrDefault(Function(f) String.Equals(f(0).Trim, key, StringComparison.OrdinalIgnoreCase)),
                         places.FirstOrDefault(Function(f) f(0).IndexOf(key, StringComparison.OrdinalIgnoreCase) >= 0))
            If hit Is Nothing Then
                status = GeoCoderStatusCode.G_GEO_UNKNOWN_ADDRESS
                Return Nothing
            End If
            status = GeoCoderStatusCode.G_GEO_SUCCESS
            Return New PointLatLng(Double.Parse(hit(1), Globalization.CultureInfo.InvariantCulture), Double.Parse(hit(2), Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

    Public Class OpenCycleMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New OpenCycleMapProvider()
        Private Sub New()
            MyBase.New("OpenCycleMap")
        End Sub
    End Class

    Public Class OpenStreet4UMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New OpenStreet4UMapProvider()
        Private Sub New()
            MyBase.New("OpenStreet4UMap")
        End Sub
    End Class

    Public Class BingMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New BingMapProvider()
        Private Sub New()
            MyBase.New("BingMap")
        End Sub
    End Class

    Public Class BingSatelliteMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New BingSatelliteMapProvider()
        Private Sub New()
            MyBase.New("BingSatelliteMap")
        End Sub
    End Class

    Public Class BingHybridMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New BingHybridMapProvider()
        Private Sub New()
            MyBase.New("BingHybridMap")
        End Sub
    End Class

    Public Class GoogleMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New GoogleMapProvider()
        Private Sub New()
            MyBase.New("GoogleMap")
        End Sub
    End Class

    Public Class GoogleSatelliteMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New GoogleSatelliteMapProvider()
        Private Sub New()
            MyBase.New("GoogleSatelliteMap")
        End Sub
    End Class

    Public Class GoogleHybridMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New GoogleHybridMapProvider()
        Private Sub New()
            MyBase.New("GoogleHybridMap")
        End Sub
    End Class

    Public Class GMapProviders
        Public Shared ReadOnly OpenStreetMap As OpenStreetMapProvider = OpenStreetMapProvider.Instance
    End Class

End Namespace
