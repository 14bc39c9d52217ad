''' <summary>
''' Opening a document with the program registered for its type. Mono's shell execute runs only
''' executable files, so elsewhere than on Windows the document goes to xdg-open.
''' </summary>
Public Class C_Shell

    Public Shared Function OpenInfo(ByVal strFile As String) As ProcessStartInfo
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then Return New ProcessStartInfo(strFile)
        Return New ProcessStartInfo("xdg-open", """" & IO.Path.GetFullPath(strFile).Replace("\", "/") & """") With {.UseShellExecute = False}
    End Function

End Class
