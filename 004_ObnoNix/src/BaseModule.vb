''' <summary>Base of the modules shown as documents in F_Tiles.</summary>
Public Class BaseModule
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Anzeigetexte der Karteneinstellungen Zoom (ab 1), Markierungspunkt (ab 5) und MarkierungFarbe (ab 1)
    Protected Shared ReadOnly ZoomFaktor As String() = {"1:25 000", "1:50 000", "1:100 000", "1:200 000"}
    Protected Shared ReadOnly Markierung As String() = {"5", "6", "7", "8", "9", "10"}
    Protected Shared ReadOnly Farbe As String() = {"Rot", "Blau", "Grün", "Gelb", "Schwarz"}

    'Die Textfunktionen Left/Right, die sonst von den Eigenschaften Left/Right des Controls verdeckt werden
    Protected Shared Shadows Function Left(ByVal str As String, ByVal length As Integer) As String
        Return Strings.Left(str, length)
    End Function

    Protected Shared Shadows Function Right(ByVal str As String, ByVal length As Integer) As String
        Return Strings.Right(str, length)
    End Function

    'Wird beim Aktivieren des Dokuments mit dessen Tag aufgerufen
    Friend Overridable Sub ShowModule(ByVal item As Object)
    End Sub
End Class
