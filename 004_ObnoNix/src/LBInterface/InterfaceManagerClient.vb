Imports System.Runtime.InteropServices

Namespace LBInterface

    ''' <summary>
    ''' Position as the navigator reports it (LBM_GPS_DATA): WGS84 in millionths of a degree.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure LBI_GpsData
        ''' <summary>
        ''' Degrees times 1,000,000. For example, a longitude of 16.5° arrives as 16500000 and
        ''' becomes 16.5 after dividing by 1e6.
        ''' </summary>
        Public Longitude As Integer
        Public Latitude As Integer
        Public Speed As Integer
        Public Course As Integer
        ''' <summary>
        ''' Sequential layout copies the fields in declaration order, so this order and the field
        ''' types must match the native structure read by PtrToStructure.
        ''' </summary>
        Public Quality As LBI_GPS_QUALITY
    End Structure

    ''' <summary>
    ''' Route progress as the navigator reports it (LBM_NAVIGATION_STATE): metres and seconds.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure LBI_NavigationState
        ''' <summary>
        ''' The field order must match the native structure for the same reason as in LBI_GpsData.
        ''' </summary>
        Public DistanceToDestination As Integer
        Public TimeToDestination As Integer
        Public DistanceToNextVia As Integer
        Public TimeToNextVia As Integer
    End Structure

    ''' <summary>
    ''' Talks to the Logiball navigator through its interface library LBInterface.dll (copied beside
    ''' the program by the settings) and hands the navigator's messages to the ILBNavigator.
    ''' </summary>
    Public Class InterfaceManagerClient

        ''' <summary>
        ''' Every entry point lives in the same library, which is loaded at the first call into it.
        ''' </summary>
        <DllImport("LBInterface.dll")> Private Shared Function LBI_Init(callback As LBI_DataCallback) As Integer
        End Function
        <DllImport("LBInterface.dll")> Private Shared Function LBI_LaunchNavigator() As Integer
        End Function
        <DllImport("LBInterface.dll")> Private Shared Function LBI_Connect() As Integer
        End Function
        <DllImport("LBInterface.dll")> Private Shared Sub LBI_Disconnect()
        End Sub
        ''' <summary>
        ''' stations is marshalled as an array of X/Y integer pairs. Its length and the attribute
        ''' count are passed separately, because the native side gets no array length.
        ''' </summary>
        <DllImport("LBInterface.dll")> Private Shared Function LBI_NavigateToN(stations As Point(), count As Integer, projection As Integer, emergency As Integer, startGuidance As Integer, attributes As Integer(), attributeCount As Integer) As Integer
        End Function

        Private ReadOnly navigator As ILBNavigator
        ' Held here so the delegate the library calls back is not collected.
        Private ReadOnly callback As LBI_DataCallback
        ''' <summary>
        ''' Set after the first Init whatever LBI_Init returns, so LBI_Init is not called again.
        ''' </summary>
        Private bolInit As Boolean

        ''' <summary>
        ''' False until LBM_INTERFACE_STARTED arrives in OnMessage, and set back to False by
        ''' LBM_INTERFACE_ENDED. A SendConnect result alone does not change it.
        ''' </summary>
        Public ReadOnly Property IsConnectConfirmed As Boolean

        Public Sub New(nav As ILBNavigator)
            navigator = nav
            ' One delegate, created once, is both stored and registered, so the pointer handed to
            ' the library stays valid as long as this object lives.
            callback = AddressOf OnMessage
        End Sub

        ' The library is loaded at the first call, so a program without it runs until it is used.
        Private Sub Init()
            If Not bolInit Then
                LBI_Init(callback)
                bolInit = True
            End If
        End Sub

        Public Sub LaunchNavigator()
            Init()
            ' The library's return value is ignored here.
            LBI_LaunchNavigator()
        End Sub

        Public Function SendConnect() As LBI_RESULT
            Init()
            ' Returns only the immediate result code; the confirmation comes later as a callback.
            Return CType(LBI_Connect(), LBI_RESULT)
        End Function

        Public Sub PostDisconnect()
            Init()
            LBI_Disconnect()
        End Sub

        Public Function SendNavigateToN(stations As Point(), projection As LBI_PROJECTION, emergency As Boolean, startGuidance As Boolean, attributes As Integer()) As LBI_RESULT
            Init()
            ' Nothing becomes an empty array, so Length gives 0 and the native call still gets a
            ' valid array.
            If stations Is Nothing Then stations = {}
            If attributes Is Nothing Then attributes = {}
            ' Booleans are sent as 1 or 0; for example, emergency True and startGuidance False
            ' pass 1 and 0.
            Return CType(LBI_NavigateToN(stations, stations.Length, projection, If(emergency, 1, 0), If(startGuidance, 1, 0), attributes, attributes.Length), LBI_RESULT)
        End Function

        Private Sub OnMessage(message As Integer, data As IntPtr)
            ' Messages not listed here are ignored. The data pointer is read only for the types
            ' that carry a payload.
            Select Case CType(message, LBI_MESSAGE)
                Case LBI_MESSAGE.LBM_INTERFACE_STARTED : _IsConnectConfirmed = True : navigator.ConnectReceived()
                Case LBI_MESSAGE.LBM_INTERFACE_ENDED : _IsConnectConfirmed = False : navigator.DisconnectReceived()
                Case LBI_MESSAGE.LBM_CALCULATING_ROUTE : navigator.CalculatingRouteReceived()
                Case LBI_MESSAGE.LBM_ROUTE_CALCULATED : navigator.RouteCalculatedReceived()
                Case LBI_MESSAGE.LBM_NAVIGATION_STARTED : navigator.NavigationStartedReceived()
                Case LBI_MESSAGE.LBM_NAVIGATION_PAUSED : navigator.NavigationPausedReceived()
                Case LBI_MESSAGE.LBM_NAVIGATION_RESUMED : navigator.NavigationResumedReceived()
                Case LBI_MESSAGE.LBM_NAVIGATION_ENDED : navigator.NavigationEndedReceived()
                Case LBI_MESSAGE.LBM_VIA_REACHED : navigator.ViaReachedReceived()
                Case LBI_MESSAGE.LBM_DESTINATION_REACHED : navigator.DestinationReachedReceived()
                Case LBI_MESSAGE.LBM_MINIMIZED : navigator.MinimizedReceived()
                Case LBI_MESSAGE.LBM_RESTORED : navigator.RestoredReceived()
                ' PtrToStructure copies the native data into a managed value, so the navigator can
                ' keep it after the callback returns.
                Case LBI_MESSAGE.LBM_GPS_DATA : navigator.GpsDataReceived(Marshal.PtrToStructure(Of LBI_GpsData)(data))
                Case LBI_MESSAGE.LBM_NAVIGATION_STATE : navigator.NavigationStateReceived(Marshal.PtrToStructure(Of LBI_NavigationState)(data))
                Case LBI_MESSAGE.LBM_NAVIGATION_VERSION : navigator.VersionReceived(Marshal.PtrToStringAnsi(data))
                ' The payload here is a single 32-bit integer.
                Case LBI_MESSAGE.LBM_REQUEST_WINDOW_STATE : navigator.RequestWindowStateReceived(Marshal.ReadInt32(data))
                Case LBI_MESSAGE.LBM_REQUEST_ADDRESS : navigator.AddressReceived(Marshal.PtrToStringAnsi(data))
            End Select
        End Sub

    End Class

End Namespace
