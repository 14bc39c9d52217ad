' Stand-in for DirectShowLib (DirectShow capture graphs): one video input device, "Stand-in Camera", whose preview
' shows a plain frame (a solid colour with the current time) in a child window of the owner control.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes
Imports System.Windows.Forms

Namespace DirectShowLib

    Public NotInheritable Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As New Guid("860bb310-5d01-11d0-bd3b-00a0c911ce86")
    End Class

    Public NotInheritable Class PinCategory
        Public Shared ReadOnly Capture As New Guid("fb6c4281-0353-11d1-905f-0000c0cc16ba")
        Public Shared ReadOnly Preview As New Guid("fb6c4282-0353-11d1-905f-0000c0cc16ba")
    End Class

    Public NotInheritable Class MediaType
        Public Shared ReadOnly Video As New Guid("73646976-0000-0010-8000-00aa00389b71")
    End Class

    <Flags>
    Public Enum WindowStyle
        Child = &H40000000
        ClipChildren = &H2000000
        ClipSiblings = &H4000000
    End Enum

    Public Enum OABool
        [False] = 0
        [True] = -1
    End Enum

    Public Enum EventCode
        Complete = 1
        UserAbort = 2
        ErrorAbort = 3
    End Enum

    Public NotInheritable Class DsError
        Public Shared Sub ThrowExceptionForHR(hr As Integer)
            If hr < 0 Then Marshal.ThrowExceptionForHR(hr)
        End Sub
    End Class

    Public Interface IBaseFilter
    End Interface

    Public Interface IPin
        Function EnumMediaTypes(ByRef ppEnum As IEnumMediaTypes) As Integer
    End Interface

    Public Class AMMediaType
        Public majorType As Guid
        Public formatPtr As IntPtr
    End Class

    Public Interface IEnumMediaTypes
        Function [Next](cMediaTypes As Integer, ppMediaTypes As AMMediaType(), pcFetched As IntPtr) As Integer
    End Interface

    <StructLayout(LayoutKind.Sequential)>
    Public Structure BitmapInfoHeader
        Public Size As Integer
        Public Width As Integer
        Public Height As Integer
        Public Planes As Short
        Public BitCount As Short
        Public Compression As Integer
        Public ImageSize As Integer
        Public XPelsPerMeter As Integer
        Public YPelsPerMeter As Integer
        Public ClrUsed As Integer
        Public ClrImportant As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Class VideoInfoHeader
        Public SrcRect As Rectangle
        Public TargetRect As Rectangle
        Public BitRate As Integer
        Public BitErrorRate As Integer
        Public AvgTimePerFrame As Long
        Public BmiHeader As BitmapInfoHeader
    End Class

    ''' <summary>The camera: its frame is a solid colour with the time of the frame.</summary>
    Public Class CaptureFilter
        Implements IBaseFilter, IPin

        Public Shared ReadOnly FrameSize As New Size(640, 480)

        Public Function GetFrame() As Bitmap
            Dim bmp As New Bitmap(FrameSize.Width, FrameSize.Height)
            Using g As Graphics = Graphics.FromImage(bmp), f As New Font(FontFamily.GenericSansSerif, 28)
                g.Clear(Color.SteelBlue)
                ' GetFrame has no counterpart in DirectShowLib. Each call draws a new 640 by 480
                ' bitmap, and the caller must dispose it.
                g.DrawString(DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss"), f, Brushes.White, 20, FrameSize.Height - 70)
            End Using
            Return bmp
        End Function

        ''' <summary>The stand-in offers no format list: the enumerator returns none.</summary>
        Public Function EnumMediaTypes(ByRef ppEnum As IEnumMediaTypes) As Integer Implements IPin.EnumMediaTypes
            ppEnum = New MediaTypeEnum()
            Return 0
        End Function

        Private Class MediaTypeEnum
            Implements IEnumMediaTypes
            Public Function [Next](cMediaTypes As Integer, ppMediaTypes() As AMMediaType, pcFetched As IntPtr) As Integer Implements IEnumMediaTypes.Next
                Return 1
            End Function
        End Class
    End Class

    Public NotInheritable Class DsFindPin
        ''' <summary>
        ''' This stub ignores category and index and returns the filter itself as its only pin.
        ''' DirectShowLib returns the pin of that category at that index, or Nothing.
        ''' </summary>
        Public Shared Function ByCategory(filter As IBaseFilter, category As Guid, index As Integer) As IPin
            Return TryCast(filter, IPin)
        End Function
    End Class

    ''' <summary>A capture device; Mon binds to its filter.</summary>
    Public Class DsDevice
        Private Shared ReadOnly cameras As DsDevice() = {New DsDevice("Stand-in Camera")}

        Private Sub New(name As String)
            Me.Name = name
            Me.Mon = New DeviceMoniker(name)
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Mon As IMoniker

        Public Shared Function GetDevicesOfCat(category As Guid) As DsDevice()
            ' Every category except video input gives an empty array, and video input always gives
            ' the single built-in camera. DirectShowLib enumerates the devices installed on the
            ' system.
            If category = FilterCategory.VideoInputDevice Then Return cameras.ToArray
            Return New DsDevice() {}
        End Function
    End Class

    ''' <summary>The moniker of a device: BindToObject gives its capture filter; the rest of IMoniker is not used.</summary>
    Friend Class DeviceMoniker
        Implements IMoniker

        Private ReadOnly name As String

        Public Sub New(name As String)
            Me.name = name
        End Sub

        ''' <summary>
        ''' riidResult is ignored, and each bind creates a new CaptureFilter, whatever interface was
        ''' asked for.
        ''' </summary>
        Public Sub BindToObject(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef riidResult As Guid, ByRef ppvResult As Object) Implements IMoniker.BindToObject
            ppvResult = New CaptureFilter()
        End Sub

        Public Sub GetDisplayName(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef ppszDisplayName As String) Implements IMoniker.GetDisplayName
            ppszDisplayName = name
        End Sub

        Public Sub GetClassID(ByRef pClassID As Guid) Implements IMoniker.GetClassID
            pClassID = Guid.Empty
        End Sub
        Public Function IsDirty() As Integer Implements IMoniker.IsDirty
            Return 1
        End Function
        Public Sub Load(pStm As IStream) Implements IMoniker.Load
            Throw New NotImplementedException()
        End Sub
        Public Sub Save(pStm As IStream, fClearDirty As Boolean) Implements IMoniker.Save
            Throw New NotImplementedException()
        End Sub
        Public Sub GetSizeMax(ByRef pcbSize As Long) Implements IMoniker.GetSizeMax
            Throw New NotImplementedException()
        End Sub
        Public Sub BindToStorage(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef riid As Guid, ByRef ppvObj As Object) Implements IMoniker.BindToStorage
            Throw New NotImplementedException()
        End Sub
        Public Sub Reduce(pbc As IBindCtx, dwReduceHowFar As Integer, ByRef ppmkToLeft As IMoniker, ByRef ppmkReduced As IMoniker) Implements IMoniker.Reduce
            ppmkReduced = Me
        End Sub
        Public Sub ComposeWith(pmkRight As IMoniker, fOnlyIfNotGeneric As Boolean, ByRef ppmkComposite As IMoniker) Implements IMoniker.ComposeWith
            Throw New NotImplementedException()
        End Sub
        Public Sub [Enum](fForward As Boolean, ByRef ppenumMoniker As IEnumMoniker) Implements IMoniker.Enum
            ppenumMoniker = Nothing
        End Sub
        Public Function IsEqual(pmkOtherMoniker As IMoniker) As Integer Implements IMoniker.IsEqual
            Return If(pmkOtherMoniker Is Me, 0, 1)
        End Function
        Public Sub Hash(ByRef pdwHash As Integer) Implements IMoniker.Hash
            pdwHash = name.GetHashCode
        End Sub
        Public Function IsRunning(pbc As IBindCtx, pmkToLeft As IMoniker, pmkNewlyRunning As IMoniker) As Integer Implements IMoniker.IsRunning
            Return 1
        End Function
        Public Sub GetTimeOfLastChange(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef pFileTime As ComTypes.FILETIME) Implements IMoniker.GetTimeOfLastChange
            Throw New NotImplementedException()
        End Sub
        Public Sub Inverse(ByRef ppmk As IMoniker) Implements IMoniker.Inverse
            Throw New NotImplementedException()
        End Sub
        Public Sub CommonPrefixWith(pmkOther As IMoniker, ByRef ppmkPrefix As IMoniker) Implements IMoniker.CommonPrefixWith
            Throw New NotImplementedException()
        End Sub
        Public Sub RelativePathTo(pmkOther As IMoniker, ByRef ppmkRelPath As IMoniker) Implements IMoniker.RelativePathTo
            Throw New NotImplementedException()
        End Sub
        Public Sub ParseDisplayName(pbc As IBindCtx, pmkToLeft As IMoniker, pszDisplayName As String, ByRef pchEaten As Integer, ByRef ppmkOut As IMoniker) Implements IMoniker.ParseDisplayName
            Throw New NotImplementedException()
        End Sub
        Public Function IsSystemMoniker(ByRef pdwMksys As Integer) As Integer Implements IMoniker.IsSystemMoniker
            pdwMksys = 0
            Return 1
        End Function
    End Class

    Public Interface ICreateDevEnum
        Function CreateClassEnumerator(clsidDeviceClass As Guid, ByRef ppEnumMoniker As IEnumMoniker, dwFlags As Integer) As Integer
    End Interface

    ''' <summary>Enumerates the devices of a category; S_FALSE (1) and no enumerator for an empty category.</summary>
    Public Class CreateDevEnum
        Implements ICreateDevEnum

        Public Function CreateClassEnumerator(clsidDeviceClass As Guid, ByRef ppEnumMoniker As IEnumMoniker, dwFlags As Integer) As Integer Implements ICreateDevEnum.CreateClassEnumerator
            Dim devs As DsDevice() = DsDevice.GetDevicesOfCat(clsidDeviceClass)
            If devs.Length = 0 Then
                ppEnumMoniker = Nothing
                Return 1
            End If
            ppEnumMoniker = New MonikerEnum(devs.Select(Function(d) d.Mon).ToArray, 0)
            Return 0
        End Function

        Private Class MonikerEnum
            Implements IEnumMoniker
            Private ReadOnly items As IMoniker()
            Private pos As Integer
            Public Sub New(items As IMoniker(), pos As Integer)
                Me.items = items
                Me.pos = pos
            End Sub
            Public Function [Next](celt As Integer, rgelt() As IMoniker, pceltFetched As IntPtr) As Integer Implements IEnumMoniker.Next
                Dim n As Integer = 0
                Do While n < celt AndAlso pos < items.Length
                    rgelt(n) = items(pos)
                    n += 1 : pos += 1
                Loop
                If pceltFetched <> IntPtr.Zero Then Marshal.WriteInt32(pceltFetched, n)
                Return If(n = celt, 0, 1)
            End Function
            Public Function Skip(celt As Integer) As Integer Implements IEnumMoniker.Skip
                pos += celt
                Return If(pos <= items.Length, 0, 1)
            End Function
            Public Sub Reset() Implements IEnumMoniker.Reset
                pos = 0
            End Sub
            Public Sub Clone(ByRef ppenum As IEnumMoniker) Implements IEnumMoniker.Clone
                ppenum = New MonikerEnum(items, pos)
            End Sub
        End Class
    End Class

End Namespace
