' Forwards message box requests to IxreTro, so callers supply only text and optional type, title
' and path.
Imports IxreTro

Public Class C_MssgBox
    Public Enum ucMssgBoxTyp
		Fehler = 16
		Info = 64
		Sicher = 4
        OKOnly = 0
    End Enum
    Public Shared Function ucMssgBox(ByVal text As String, Optional ByVal Typ As ucMssgBoxTyp = ucMssgBoxTyp.OKOnly, Optional ByVal Title As String = "", Optional ByVal FilePath As String = "") As MsgBoxResult
        ' Reorders the arguments for the library and adds fixed values for the remaining two.
        Return IxreTro.ucMssgBox.ucMssgBox(text, Title, Typ, "DE", FilePath, 160)
    End Function
End Class
