Imports GMap.NET
Imports GMap.NET.WindowsForms

''' <summary>
''' A map marker drawn as the given image (the pile's direction arrow), with MarkerText written
''' beside it in the pile's colour.
''' </summary>
Public Class GMapMarkerImage
    Inherits GMapMarker

    Private ReadOnly img As Image
    Private ReadOnly txtColor As Color

    Public Property MarkerText As String = ""

    Public Sub New(p As PointLatLng, image As Image, textColor As Color)
        MyBase.New(p)
        img = image
        txtColor = textColor
        Size = image.Size
        Offset = New System.Drawing.Point(-Size.Width \ 2, -Size.Height \ 2)
    End Sub

    Public Overrides Sub OnRender(g As Graphics)
        g.DrawImage(img, LocalArea)
        If MarkerText <> "" Then
            Using b As New SolidBrush(txtColor)
                g.DrawString(MarkerText, SystemFonts.DefaultFont, b, LocalArea.Right + 2, LocalArea.Top)
            End Using
        End If
    End Sub

End Class
