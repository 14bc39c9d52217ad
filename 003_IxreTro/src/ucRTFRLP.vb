''' <summary>
''' ucRTF without caption: the body of MessageBoxForm.
''' </summary>
Public Class ucRTFRLP
    Inherits ucRTF

    Public Sub New()
        ValueCaptionVisible = False
    End Sub
End Class
