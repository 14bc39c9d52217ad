''' <summary>
''' GridHelpGALBEVIK as 004 calls it: the language first and the zoom of the list's font last, in
''' percent.
''' </summary>
Public Class GridHelp
    Inherits GridHelpGALBEVIK

    Public Overloads Function Run(ByVal Language As String, ByVal Caption As String, ByVal ValueID As String,
                                  ByVal dt As DataTable, Optional ByVal ModelValue As String = "",
                                  Optional ByVal MasterLeft As Integer = 0, Optional ByVal MasterTop As Integer = 0,
                                  Optional ByVal MasterHeight As Integer = 0, Optional ByVal MasterWidth As Integer = 0,
                                  Optional ByVal PosX As Integer = 0, Optional ByVal PosY As Integer = 0,
                                  Optional ByVal Zoom As Integer = 100) As Boolean
        ' Language is only stored in _Language here; all other arguments except Zoom go unchanged
        ' to the base Run.
        _Language = Language
        ' The zoom scales a base of 8.25 pt, so 140 gives 11.55 pt. A zoom of 0 or below keeps the
        ' list's current font.
        If Zoom > 0 Then ListView1.Font = New Font(ListView1.Font.FontFamily, 8.25F * Zoom / 100)
        Return Run(Caption, ValueID, dt, ModelValue, MasterLeft, MasterTop, MasterHeight, MasterWidth, PosX, PosY)
    End Function
End Class
