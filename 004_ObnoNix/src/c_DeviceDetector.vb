Imports System.Runtime.InteropServices

''' <summary>Display scaling of the primary screen (physical to logical height).</summary>
Public Class c_DeviceDetector
    ''' <summary>
    ''' GetDeviceCaps indexes: VERTRES gives the logical height and DESKTOPVERTRES the physical
    ''' height in pixels.
    ''' </summary>
    Private Const DESKTOPVERTRES As Integer = 117
    Private Const VERTRES As Integer = 10

    <DllImport("gdi32.dll")>
    Private Shared Function GetDeviceCaps(hdc As IntPtr, nIndex As Integer) As Integer
    End Function

    Public Shared Function getScalingFactor() As Single
        Try
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Dim hdc As IntPtr = g.GetHdc()
                Dim logical As Integer = GetDeviceCaps(hdc, VERTRES)
                Dim physical As Integer = GetDeviceCaps(hdc, DESKTOPVERTRES)
                ' The handle is released before the Graphics object is used again or disposed.
                g.ReleaseHdc(hdc)
                ' For example, physical 2160 over logical 1440 gives 1.5. If either value is 0, 96
                ' DPI counts as 1.0, so 144 DPI also gives 1.5.
                If logical > 0 AndAlso physical > 0 Then Return CSng(physical / logical)
                Return g.DpiY / 96.0F
            End Using
        Catch ex As Exception
            ' Without gdi32 (Mono on Linux) the screen DPI gives the factor.
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return g.DpiY / 96.0F
            End Using
        End Try
    End Function
End Class
