' Stand-in for System.Device.Location (GeoCoordinateWatcher; Mono has no System.Device): a location device that
' reads its positions from the text file named by the environment variable OBNONIX_GPS_FILE, one position a line
' "latitude;longitude[;horizontal accuracy in m]" (decimal point), the lines taken in turn, one a second, the last one
' kept. Without that variable there is no location device (Disabled); with a missing or empty file the device
' reports NoData and no position.
Imports System.Globalization
Imports System.IO
Imports System.Threading

Namespace System.Device.Location

    ''' <summary>
    ''' Runs a timer once Start finds lines, parsing one line per tick. It raises StatusChanged and
    ''' PositionChanged on the creating thread's synchronization context when there is one. A
    ''' reading is reported only if it lies at least MovementThreshold metres from the last reported
    ''' position.
    ''' </summary>
    Public Enum GeoPositionStatus
        Ready
        Initializing
        NoData
        Disabled
    End Enum

    Public Class GeoCoordinate
        Public Shared ReadOnly Unknown As New GeoCoordinate()

        Public Sub New()
            Latitude = Double.NaN
            Longitude = Double.NaN
            HorizontalAccuracy = Double.NaN
        End Sub

        ''' <summary>
        ''' Unlike the public class, whose three-number constructor takes latitude, longitude and
        ''' altitude and rejects a latitude outside -90 to 90, this stub takes horizontal accuracy
        ''' as the third number and checks nothing.
        ''' </summary>
        Public Sub New(latitude As Double, longitude As Double, horizontalAccuracy As Double)
            Me.Latitude = latitude
            Me.Longitude = longitude
            Me.HorizontalAccuracy = horizontalAccuracy
        End Sub

        Public Property Latitude As Double
        Public Property Longitude As Double
        Public Property HorizontalAccuracy As Double

        Public ReadOnly Property IsUnknown As Boolean
            Get
                Return Double.IsNaN(Latitude) OrElse Double.IsNaN(Longitude)
            End Get
        End Property
    End Class

    Public Class GeoPosition(Of T)
        Public Sub New(timestamp As DateTimeOffset, location As T)
            Me.Timestamp = timestamp
            Me.Location = location
        End Sub

        Public Property Timestamp As DateTimeOffset
        Public Property Location As T
    End Class

    Public Class GeoPositionStatusChangedEventArgs
        Inherits EventArgs
        Public Sub New(status As GeoPositionStatus)
            Me.Status = status
        End Sub
        Public ReadOnly Property Status As GeoPositionStatus
    End Class

    Public Class GeoPositionChangedEventArgs(Of T)
        Inherits EventArgs
        Public Sub New(position As GeoPosition(Of T))
            Me.Position = position
        End Sub
        Public ReadOnly Property Position As GeoPosition(Of T)
    End Class

    Public Class GeoCoordinateWatcher
        Implements IDisposable

        Public Const FileVariable As String = "OBNONIX_GPS_FILE"

        Private timer As Timer
        ' Events reach the handlers on the thread that made the watcher (its synchronization context), if it has one.
        Private ReadOnly context As SynchronizationContext = SynchronizationContext.Current
        Private lines As String() = {}
        Private lineIndex As Integer

        Public Event StatusChanged As EventHandler(Of GeoPositionStatusChangedEventArgs)
        Public Event PositionChanged As EventHandler(Of GeoPositionChangedEventArgs(Of GeoCoordinate))

        Public Sub New()
            Status = GeoPositionStatus.Disabled
            Position = New GeoPosition(Of GeoCoordinate)(DateTimeOffset.MinValue, GeoCoordinate.Unknown)
        End Sub

        ''' <summary>Distance in metres a new reading must lie from the last reported one to be reported.</summary>
        Public Property MovementThreshold As Double
        ''' <summary>
        ''' Status and Position can be set from outside in this stub, whereas the public watcher
        ''' exposes both as read-only.
        ''' </summary>
        Public Property Status As GeoPositionStatus
        Public Property Position As GeoPosition(Of GeoCoordinate)

        Public Sub Start()
            Dim file As String = Environment.GetEnvironmentVariable(FileVariable)
            If String.IsNullOrEmpty(file) Then
                SetStatus(GeoPositionStatus.Disabled)
                Exit Sub
            End If
            If IO.File.Exists(file) Then
                lines = IO.File.ReadAllLines(file).Where(Function(l) l.Trim <> "").ToArray
            End If
            lineIndex = 0
            If lines.Length = 0 Then
                SetStatus(GeoPositionStatus.NoData)
                Exit Sub
            End If
            SetStatus(GeoPositionStatus.Initializing)
            timer = New Timer(AddressOf Tick, Nothing, 1000, 1000)
        End Sub

        Public Sub [Stop]()
            If timer IsNot Nothing Then timer.Dispose() : timer = Nothing
            SetStatus(GeoPositionStatus.Disabled)
        End Sub

        Private Sub Tick(state As Object)
            If lineIndex >= lines.Length Then Exit Sub
            Dim f As String() = lines(lineIndex).Split(";"c)
            lineIndex += 1
            Dim lat, lon, acc As Double
            If f.Length < 2 OrElse Not Double.TryParse(f(0), NumberStyles.Float, CultureInfo.InvariantCulture, lat) _
                OrElse Not Double.TryParse(f(1), NumberStyles.Float, CultureInfo.InvariantCulture, lon) Then Exit Sub
            If f.Length < 3 OrElse Not Double.TryParse(f(2), NumberStyles.Float, CultureInfo.InvariantCulture, acc) Then acc = 10
            Dim loc As New GeoCoordinate(lat, lon, acc)
            Dim moved As Boolean = Position.Location.IsUnknown OrElse Distance(Position.Location, loc) >= MovementThreshold
            If Status <> GeoPositionStatus.Ready Then SetStatus(GeoPositionStatus.Ready)
            If moved Then
                Position = New GeoPosition(Of GeoCoordinate)(DateTimeOffset.Now, loc)
                Dim e As New GeoPositionChangedEventArgs(Of GeoCoordinate)(Position)
                Raise(Sub() RaiseEvent PositionChanged(Me, e))
            End If
        End Sub

        Private Sub SetStatus(value As GeoPositionStatus)
            Status = value
            Raise(Sub() RaiseEvent StatusChanged(Me, New GeoPositionStatusChangedEventArgs(value)))
        End Sub

        Private Sub Raise(action As Action)
            If context Is Nothing OrElse SynchronizationContext.Current Is context Then
                action()
            Else
                context.Post(Sub(state) action(), Nothing)
            End If
        End Sub

        ''' <summary>Great-circle distance in metres.</summary>
        Private Shared Function Distance(a As GeoCoordinate, b As GeoCoordinate) As Double
            Dim r As Double = Math.PI / 180
            Dim h As Double = Math.Sin((b.Latitude - a.Latitude) * r / 2) ^ 2 +
                Math.Cos(a.Latitude * r) * Math.Cos(b.Latitude * r) * Math.Sin((b.Longitude - a.Longitude) * r / 2) ^ 2
            Return 2 * 6371000 * Math.Asin(Math.Sqrt(h))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If timer IsNot Nothing Then timer.Dispose() : timer = Nothing
        End Sub
    End Class

End Namespace
