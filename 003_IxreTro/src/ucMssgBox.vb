''' <summary>
''' MessageBoxHelper as 004 calls it: IxreTro.ucMssgBox.ucMssgBox(...) with ucMssgBox.ucMssgBoxTyp.
''' </summary>
Public Class ucMssgBox
    Inherits MessageBoxHelper

    ''' <summary>
    ''' Passes every argument unchanged to the inherited Show, so callers using the ucMssgBox name
    ''' get the same box and the same result.
    ''' </summary>
    Public Shared Function ucMssgBox(ByVal text As String, ByVal caption As String, ByVal typ As ucMssgBoxTyp,
                                     ByVal language As String, ByVal filePath As String, ByVal zoom As Integer,
                                     Optional ByVal longText As String = "") As MsgBoxResult
        Return Show(text, caption, typ, language, filePath, zoom, longText)
    End Function
End Class
