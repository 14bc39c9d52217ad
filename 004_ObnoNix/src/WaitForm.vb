''' <summary>Wait form shown through SplashScreenManager while a long job runs.</summary>
Public Class WaitForm
    Inherits DevExpress.XtraWaitForm.WaitForm
    ''' <summary>
    ''' The panel fills the form and shows whatever the overrides below receive.
    ''' </summary>
    Private ppWait As New DevExpress.XtraWaitForm.ProgressPanel

    Public Sub New()
        ppWait.Dock = DockStyle.Fill
        ppWait.Caption = "Bitte warten"
        ppWait.Description = "Laden..."
        Controls.Add(ppWait)
        ClientSize = New Size(260, 66)
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    Public Overrides Sub SetCaption(ByVal caption As String)
        MyBase.SetCaption(caption)
        ' The base call keeps the base form's state in step before the panel text changes.
        ppWait.Caption = caption
    End Sub

    Public Overrides Sub SetDescription(ByVal description As String)
        MyBase.SetDescription(description)
        ppWait.Description = description
    End Sub
End Class
