' Stand-in for GMap.NET.WindowsForms.Markers (GMarkerGoogle): marker icons drawn from the type's name (colour,
' size, dot, pushpin, go/stop/pause, arrow direction).
Imports System.Drawing.Drawing2D

Namespace GMap.NET.WindowsForms.Markers

    Public Enum GMarkerGoogleType
        none = 0
        arrow_e
        arrow_n
        arrow_ne
        arrow_nw
        arrow_s
        arrow_se
        arrow_sw
        arrow_w
        black_dot
        blue
        blue_big
        blue_big_go
        blue_dot
        blue_pushpin
        blue_pushpin_small
        blue_small
        blue_small_go
        gray_small
        green
        green_big
        green_big_go
        green_dot
        green_pushpin
        green_pushpin_small
        green_small
        green_small_go
        lightblue2
        red
        red_big_stop
        small_purple
        small_purpledot
        small_yellow
        small_yellowdot
        vlarge_green_blank
        vlarge_red_blank
        vsmall_green_blank
        vsmall_red_blank
        yellow
        yellow_big_pause
        ''' <summary>The current-position marker: 99 small, 100 large.</summary>
        position_small = 99
        position_large = 100
    End Enum

    Public Class GMarkerGoogle
        Inherits GMapMarker

        Private ReadOnly icon As Bitmap

        Public Sub New(p As PointLatLng, type As GMarkerGoogleType)
            MyBase.New(p)
            Me.Type = type
            icon = GetIcon(type)
            Size = icon.Size
            ' The tip of a pin stands on the point; dots, arrows and the position mark are centred on it.
            If IsPin(type.ToString) Then
                Offset = New Point(-Size.Width \ 2, -Size.Height)
            Else
                Offset = New Point(-Size.Width \ 2, -Size.Height \ 2)
            End If
        End Sub

        Public ReadOnly Property Type As GMarkerGoogleType

        Public Overrides Sub OnRender(g As Graphics)
            g.DrawImage(icon, LocalArea)
        End Sub

        Private Shared Function IsPin(name As String) As Boolean
            Return Not (name.StartsWith("arrow_") OrElse name.EndsWith("dot") OrElse name.StartsWith("position_") OrElse name = "none")
        End Function

        Private Shared Function ColorOf(name As String) As Color
            For Each c In {"lightblue", "blue", "green", "red", "yellow", "purple", "gray", "black"}
                If name.Contains(c) Then
                    Return If(c = "lightblue", Color.LightSkyBlue, Color.FromName(c))
                End If
            Next
            Return Color.OrangeRed
        End Function

        ''' <summary>Draws the icon of a marker type.</summary>
        Public Shared Function GetIcon(type As GMarkerGoogleType) As Bitmap
            Dim name As String = type.ToString
            Dim big As Boolean = name.StartsWith("vlarge") OrElse name.Contains("_big") OrElse name = "position_large"
            Dim small As Boolean = name.StartsWith("vsmall") OrElse name.Contains("small") OrElse name.EndsWith("dot")
            Dim px As Integer = If(big, 40, If(small, 16, 28))
            Dim col As Color = ColorOf(name)
            Dim bmp As New Bitmap(px, px)
            Using g As Graphics = Graphics.FromImage(bmp), fill As New SolidBrush(col), pen As New Pen(Color.Black, 1)
                g.SmoothingMode = SmoothingMode.AntiAlias
                If name.StartsWith("arrow_") Then
                    ' An arrow pointing to the compass direction of the name, drawn black.
                    Dim dir As String = name.Substring(6)
                    Dim angle As Double = Array.IndexOf({"e", "ne", "n", "nw", "w", "sw", "s", "se"}, dir) * 45 * Math.PI / 180
                    Dim c As New PointF(px / 2.0F, px / 2.0F), r As Single = px / 2.0F - 2
                    Dim tip As New PointF(c.X + CSng(Math.Cos(angle) * r), c.Y - CSng(Math.Sin(angle) * r))
                    Dim tail As New PointF(c.X - CSng(Math.Cos(angle) * r), c.Y + CSng(Math.Sin(angle) * r))
                    Using ap As New Pen(Color.Black, 3)
                        ap.CustomEndCap = New AdjustableArrowCap(3, 3)
                        g.DrawLine(ap, tail, tip)
                    End Using
                ElseIf name.StartsWith("position_") Then
                    g.FillEllipse(Brushes.White, 1, 1, px - 3, px - 3)
                    g.DrawEllipse(New Pen(Color.RoyalBlue, 2), 1, 1, px - 3, px - 3)
                    g.FillEllipse(Brushes.RoyalBlue, px \ 3, px \ 3, px \ 3, px \ 3)
                ElseIf name.EndsWith("dot") Then
                    g.FillEllipse(fill, 1, 1, px - 3, px - 3)
                    g.DrawEllipse(pen, 1, 1, px - 3, px - 3)
                Else
                    ' A pin: a round head over a point at the bottom centre.
                    Dim head As Single = px * 0.7F
                    Dim x0 As Single = (px - head) / 2
                    Using path As New GraphicsPath()
                        path.AddArc(x0, 0, head, head, 150, 240)
                        path.AddLine(x0 + head * 0.93F, head * 0.75F, px / 2.0F, px - 1)
                        path.CloseFigure()
                        g.FillPath(fill, path)
                        g.DrawPath(pen, path)
                    End Using
                    Dim mark As Single = head / 3
                    Dim mx As Single = px / 2.0F - mark / 2, my As Single = head / 2 - mark / 2
                    If name.EndsWith("_go") Then
                        g.FillPolygon(Brushes.White, {New PointF(mx, my), New PointF(mx + mark, my + mark / 2), New PointF(mx, my + mark)})
                    ElseIf name.EndsWith("_stop") Then
                        g.FillRectangle(Brushes.White, mx, my, mark, mark)
                    ElseIf name.EndsWith("_pause") Then
                        g.FillRectangle(Brushes.White, mx, my, mark / 3, mark)
                        g.FillRectangle(Brushes.White, mx + mark * 2 / 3, my, mark / 3, mark)
                    ElseIf Not name.EndsWith("_blank") Then
                        g.FillEllipse(Brushes.Black, mx + mark / 4, my + mark / 4, mark / 2, mark / 2)
                    End If
                End If
            End Using
            Return bmp
        End Function
    End Class

End Namespace
