''' <summary>
''' Holds one application-wide string that all code shares, starting empty.
''' </summary>
Public Class C_SharedData
    Public Shared Property FahrerLocalName As String = ""
End Class
