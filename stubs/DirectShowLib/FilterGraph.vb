' Stand-in for DirectShowLib's filter graph (FilterGraph, CaptureGraphBuilder2, DsROTEntry): a preview graph that
' shows the frames of its capture filter in a video window, a child control of the owner window.
Imports System.Runtime.InteropServices.ComTypes
Imports System.Windows.Forms

Namespace DirectShowLib

    Public Interface IGraphBuilder
        Function AddFilter(pFilter As IBaseFilter, pName As String) As Integer
    End Interface

    Public Interface IFilterGraph2
        Inherits IGraphBuilder
        Function AddSourceFilterForMoniker(pMoniker As IMoniker, pCtx As IBindCtx, lpcwstrFilterName As String, ByRef ppFilter As IBaseFilter) As Integer
    End Interface

    Public Interface IMediaControl
        Function Run() As Integer
        Function Pause() As Integer
        Function StopWhenReady() As Integer
    End Interface

    Public Interface IMediaEventEx
        Function SetNotifyWindow(hwnd As IntPtr, lMsg As Integer, lInstanceData As IntPtr) As Integer
        Function GetEvent(ByRef lEventCode As EventCode, ByRef lParam1 As Integer, ByRef lParam2 As Integer, msTimeout As Integer) As Integer
        Function FreeEventParams(lEvCode As EventCode, lParam1 As Integer, lParam2 As Integer) As Integer
    End Interface

    Public Interface IVideoWindow
        Function put_Owner(hwnd As IntPtr) As Integer
        Function put_WindowStyle(windowStyle As WindowStyle) As Integer
        Function put_Visible(visible As OABool) As Integer
        Function SetWindowPosition(left As Integer, top As Integer, width As Integer, height As Integer) As Integer
        Function NotifyOwnerMessage(hwnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As IntPtr) As Integer
    End Interface

    Public Interface ICaptureGraphBuilder2
        Function SetFiltergraph(pfg As IGraphBuilder) As Integer
        Function RenderStream(pCategory As Guid, pType As Guid, pSource As Object, pIntermediate As IBaseFilter, pSink As IBaseFilter) As Integer
    End Interface

    Public Class FilterGraph
        Implements IFilterGraph2, IMediaControl, IMediaEventEx, IVideoWindow

        Private Const E_ABORT As Integer = &H80004004
        Private Const E_FAIL As Integer = &H80004005
        Private Const VFW_E_NOT_CONNECTED As Integer = &H80040209

        Private ReadOnly filters As New List(Of IBaseFilter)
        ''' <summary>
        ''' At 200 ms per tick the preview refreshes five times a second, not at the device's frame
        ''' rate as a real capture graph would.
        ''' </summary>
        Private WithEvents frameTimer As New Timer() With {.Interval = 200}
        Private window As PictureBox
        Private ownerHandle As IntPtr
        Private visibleValue As Boolean
        Private bounds As Rectangle = New Rectangle(Point.Empty, CaptureFilter.FrameSize)
        Private running As Boolean

        ''' <summary>The capture filter whose video the graph renders (set by RenderStream).</summary>
        Friend Property Source As CaptureFilter

        Public Function AddFilter(pFilter As IBaseFilter, pName As String) As Integer Implements IGraphBuilder.AddFilter
            If pFilter Is Nothing Then Return E_FAIL
            filters.Add(pFilter)
            Return 0
        End Function

        Public Function AddSourceFilterForMoniker(pMoniker As IMoniker, pCtx As IBindCtx, lpcwstrFilterName As String, ByRef ppFilter As IBaseFilter) As Integer Implements IFilterGraph2.AddSourceFilterForMoniker
            Dim f As Object = Nothing
            pMoniker.BindToObject(pCtx, Nothing, GetType(IBaseFilter).GUID, f)
            ppFilter = CType(f, IBaseFilter)
            Return AddFilter(ppFilter, lpcwstrFilterName)
        End Function

        Public Function Run() As Integer Implements IMediaControl.Run
            If Source Is Nothing Then Return VFW_E_NOT_CONNECTED
            running = True
            frameTimer.Start()
            ShowFrame()
            Return 0
        End Function

        ''' <summary>Holds the frame last shown.</summary>
        Public Function Pause() As Integer Implements IMediaControl.Pause
            running = False
            frameTimer.Stop()
            Return 0
        End Function

        Public Function StopWhenReady() As Integer Implements IMediaControl.StopWhenReady
            running = False
            frameTimer.Stop()
            Return 0
        End Function

        Private Sub frameTimer_Tick(sender As Object, e As EventArgs) Handles frameTimer.Tick
            If running Then ShowFrame()
        End Sub

        Private Sub ShowFrame()
            If window Is Nothing OrElse Source Is Nothing Then Exit Sub
            Dim old As Image = window.Image
            window.Image = Source.GetFrame()
            If old IsNot Nothing Then old.Dispose()
        End Sub

        ''' <summary>The graph posts no events: a preview runs until it is stopped.</summary>
        Public Function SetNotifyWindow(hwnd As IntPtr, lMsg As Integer, lInstanceData As IntPtr) As Integer Implements IMediaEventEx.SetNotifyWindow
            Return 0
        End Function

        Public Function GetEvent(ByRef lEventCode As EventCode, ByRef lParam1 As Integer, ByRef lParam2 As Integer, msTimeout As Integer) As Integer Implements IMediaEventEx.GetEvent
            Return E_ABORT
        End Function

        Public Function FreeEventParams(lEvCode As EventCode, lParam1 As Integer, lParam2 As Integer) As Integer Implements IMediaEventEx.FreeEventParams
            Return 0
        End Function

        Public Function put_Owner(hwnd As IntPtr) As Integer Implements IVideoWindow.put_Owner
            If window IsNot Nothing Then
                If window.Parent IsNot Nothing Then window.Parent.Controls.Remove(window)
                If window.Image IsNot Nothing Then window.Image.Dispose()
                window.Dispose()
                window = Nothing
            End If
            ownerHandle = hwnd
            Dim owner As Control = Control.FromHandle(hwnd)
            ' A handle that does not belong to a WinForms control gives no video window in this
            ' stub, and the call still returns 0. DirectShow parents its video window to any
            ' window handle.
            If owner Is Nothing Then Return 0
            window = New PictureBox() With {.SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Black, .Bounds = bounds, .Visible = visibleValue}
            owner.Controls.Add(window)
            window.BringToFront()
            ShowFrame()
            Return 0
        End Function

        Public Function put_WindowStyle(windowStyle As WindowStyle) As Integer Implements IVideoWindow.put_WindowStyle
            ' The style is ignored because the PictureBox is always a child control of the owner.
            Return 0
        End Function

        Public Function put_Visible(visible As OABool) As Integer Implements IVideoWindow.put_Visible
            visibleValue = (visible <> OABool.False)
            If window IsNot Nothing Then window.Visible = visibleValue
            Return 0
        End Function

        Public Function SetWindowPosition(left As Integer, top As Integer, width As Integer, height As Integer) As Integer Implements IVideoWindow.SetWindowPosition
            bounds = New Rectangle(left, top, width, height)
            If window IsNot Nothing Then window.Bounds = bounds
            Return 0
        End Function

        Public Function NotifyOwnerMessage(hwnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As IntPtr) As Integer Implements IVideoWindow.NotifyOwnerMessage
            ' Owner messages are dropped in this stub, while DirectShow forwards them to the video
            ' window.
            Return 0
        End Function
    End Class

    Public Class CaptureGraphBuilder2
        Implements ICaptureGraphBuilder2

        Private graph As FilterGraph

        Public Function SetFiltergraph(pfg As IGraphBuilder) As Integer Implements ICaptureGraphBuilder2.SetFiltergraph
            graph = TryCast(pfg, FilterGraph)
            Return If(graph Is Nothing, &H80004005, 0)
        End Function

        ''' <summary>Connects the capture filter's preview (or capture) video to the graph's video window.</summary>
        Public Function RenderStream(pCategory As Guid, pType As Guid, pSource As Object, pIntermediate As IBaseFilter, pSink As IBaseFilter) As Integer Implements ICaptureGraphBuilder2.RenderStream
            Dim cam As CaptureFilter = TryCast(pSource, CaptureFilter)
            ' pCategory, pIntermediate and pSink are ignored. Preview and capture both just make
            ' cam the graph's source, with no filters inserted between them.
            If graph Is Nothing OrElse cam Is Nothing OrElse pType <> MediaType.Video Then Return &H80004005
            graph.Source = cam
            Return 0
        End Function
    End Class

    ''' <summary>Registers a graph for outside inspection; the stand-in keeps no such table.</summary>
    Public Class DsROTEntry
        Implements IDisposable

        Public Sub New(graph As Object)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
