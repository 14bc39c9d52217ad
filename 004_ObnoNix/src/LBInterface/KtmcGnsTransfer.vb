' Declares the managed vocabulary for an external navigation program: the ILBNavigator callbacks
' through which events reach application code, the raw callback delegates, and integer enums for
' message codes, command results and command options. The delegates pass message codes as plain
' Integers, so the enum values must stay exactly as numbered here. Several enums give only their
' first member an explicit value and let the rest count up from it.
Namespace LBInterface

    ''' <summary>
    ''' Implementers receive one method call per navigator event, and only the last five methods
    ''' take a payload, either an Integer, a typed structure or a string.
    ''' </summary>
    Public Interface ILBNavigator
        Sub ConnectReceived()
        Sub DisconnectReceived()
        Sub CalculatingRouteReceived()
        Sub RouteCalculatedReceived()
        Sub NavigationStartedReceived()
        Sub NavigationPausedReceived()
        Sub NavigationResumedReceived()
        Sub NavigationEndedReceived()
        Sub ViaReachedReceived()
        Sub DestinationReachedReceived()
        Sub MinimizedReceived()
        Sub RestoredReceived()
        Sub RequestWindowStateReceived(ByVal state As Integer)
        Sub GpsDataReceived(ByVal gpsData As LBI_GpsData)
        Sub NavigationStateReceived(ByVal navigationState As LBI_NavigationState)
        Sub VersionReceived(ByVal str As String)
        Sub AddressReceived(ByVal str As String)
    End Interface

    ''' <summary>
    ''' data is an unmanaged pointer that has to be marshaled into a managed value before use; any
    ''' instance of this delegate that is handed to native code must stay referenced so the garbage
    ''' collector does not reclaim it.
    ''' </summary>
    Public Delegate Sub LBI_DataCallback(ByVal message As Integer, ByVal data As IntPtr)

    Public Delegate Sub LBI_MessageCallback(ByVal param1 As Integer, ByVal param2 As Integer, ByVal param3 As Integer, ByVal param4 As Integer)

    Public Enum LBI_MESSAGE As Integer

        LBM_NO_MESSAGE = 1000
        LBM_INTERFACE_STARTED = 1001
        LBM_INTERFACE_ENDED = 1002
        LBM_CALCULATING_ROUTE = 1003
        LBM_ROUTE_CALCULATED = 1004
        LBM_NAVIGATION_STARTED = 1005
        LBM_NAVIGATION_PAUSED = 1006
        LBM_NAVIGATION_RESUMED = 1007
        LBM_NAVIGATION_ENDED = 1008
        LBM_VIA_REACHED = 1009
        LBM_DESTINATION_REACHED = 1010
        LBM_MINIMIZED = 1011
        LBM_RESTORED = 1012
        LBM_GPS_DATA = 1013
        LBM_NAVIGATION_STATE = 1014
        LBM_NAVIGATION_VERSION = 1015
        LBM_SPEAKING_STARTED = 1016
        LBM_REQUEST_WINDOW_STATE = 1017
        LBM_REQUEST_ADDRESS = 1018
    End Enum

    ''' <summary>
    ''' Negative values are errors; LBI_OK is implicitly 1 and LBI_CONNECTED 2, so a test of result
    ''' &lt; 0 separates the errors from LBI_FALSE (0) and the two positive states.
    ''' </summary>
    Public Enum LBI_RESULT As Integer

        LBI_ERROR_ZIP_OR_CITY_MISSING = -8
        LBI_ERROR_COUNTRY_MISSING = -7
        LBI_ERROR_TOO_MANY_STATIONS = -6

        LBI_ERROR_NOT_CONNECTED = -5
        LBI_ERROR_NOT_IMPLEMENTED = -4
        LBI_ERROR_LAUNCH_NAVIGATOR = -3
        LBI_ERROR_COMMAND_NOT_BUILT = -2
        LBI_ERROR_PATH_NOT_FOUND = -1

        LBI_FALSE = 0
        LBI_OK
        LBI_CONNECTED
    End Enum

    ''' <summary>
    ''' Members after the first count up by one, so KMGPS_QUAL_RED is 3, KMGPS_QUAL_GREEN 5 and
    ''' KMGPS_QUAL_SIMULATING 6.
    ''' </summary>
    Public Enum LBI_GPS_QUALITY As Integer

        KMGPS_QUAL_UNKNOWN = 0
        KMGPS_QUAL_NOCOM
        KMGPS_QUAL_NODATA
        KMGPS_QUAL_RED
        KMGPS_QUAL_YELLOW
        KMGPS_QUAL_GREEN
        KMGPS_QUAL_SIMULATING
    End Enum

    Public Enum LBI_INTERVAL As Integer

        LBI_INTERVAL_NONE = -1
        LBI_INTERVAL_ONCE = 0

    End Enum

    Public Enum LBI_STATION_ATTRIBUTE As Integer

        LBSA_NORMAL = 0
        LBSA_SILENT_0 ' "Silent during destination approach"
    End Enum

    Public Enum LBI_WINDOW_STATE As Integer

        LBI_MINIMIZE = 0 ' Fenster minimieren.
        LBI_MAXIMIZE ' Fenster maximieren.
        LBI_FOREGROUND ' Fenster in den Vordergrund bringen.
    End Enum

    Public Enum LBI_DAYNIGHT_DESIGN As Integer

        LBI_DAYNIGHT_AUTO = 0
        LBI_DAYNIGHT_DAY
        LBI_DAYNIGHT_NIGHT
    End Enum

    Public Enum LBI_PROJECTION As Integer

        LBI_WGS84 = 0
        LBI_UTM
        LBI_GK_AUTO
    End Enum

    Public Enum LBI_AUDIO_VOLUME As Integer

        LBI_AUDIO_VOLUME_MUTE = 0
        LBI_AUDIO_VOLUME_1
        LBI_AUDIO_VOLUME_2
        LBI_AUDIO_VOLUME_3
        LBI_AUDIO_VOLUME_4
        LBI_AUDIO_VOLUME_5
    End Enum

    ''' <summary>
    ''' Values 0 to 3 pick a file format, while 1048576 (bit 20) and 2097152 (bit 21) lie above that
    ''' range as flags that can be combined with a format, so KTMC_TXTFILE_VERKEHRSINFO Or
    ''' KTMC_TXTFILE_UNICODE gives 1048577; Friend limits the enum to this assembly.
    ''' </summary>
    Friend Enum KTMC_FILE_FORMAT As Integer

        KTMC_XMLFILE_TSYSTEMS = 0
        KTMC_TXTFILE_VERKEHRSINFO = 1
        KTMC_DATFILE_KLICKTEL = 2
        KTMC_BINARY_GNS = 3

        KTMC_TXTFILE_UNICODE = 1048576
        KTMC_TXTFILE_FORCE_TIME_NOW = 2097152
    End Enum

End Namespace
