' Stand-in for DevExpress.XtraEditors.ViewInfo and DXErrorProvider (not served here): cell error marks kept as plain values.
Namespace DevExpress.XtraEditors.ViewInfo
    ''' <summary>
    ''' CalcViewInfo does nothing here, unlike DevExpress, which computes editor layout in it; these
    ''' properties only hold what is set on them.
    ''' </summary>
    Public Class BaseEditViewInfo
        Public Property ErrorIconText As String
        Public Property ShowErrorIcon As Boolean
        Public Property FillBackground As Boolean
        Public Property ErrorIcon As Image
        Public Sub CalcViewInfo(g As Graphics)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Enum ErrorType
        None
        [Default]
        Information
        Warning
        Critical
        User1
        User2
        User3
        User4
        User5
        User6
        User7
        User8
        User9
    End Enum

    Public Class DXErrorProvider
        Inherits ErrorProvider
        Public Shared Function GetErrorIconInternal(type As ErrorType) As Image
            Select Case type
                Case ErrorType.None : Return Nothing
                Case ErrorType.Information : Return SystemIcons.Information.ToBitmap()
                Case ErrorType.Warning : Return SystemIcons.Warning.ToBitmap()
            End Select
            Return SystemIcons.Error.ToBitmap()
        End Function
    End Class
End Namespace
