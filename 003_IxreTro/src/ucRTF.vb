''' <summary>
''' Text area of several lines with a caption; Value is its text.
''' </summary>
Public Class ucRTF
    Inherits ucEditBase

    Private WithEvents rtb As New RichTextBox

    Public Sub New()
        SetEditor(rtb)
    End Sub
End Class
