Imports DevExpress.XtraSplashScreen

Public Class F_Splash
    Inherits DevExpress.XtraSplashScreen.SplashScreen

#Region "Overrides"

    Public Sub New()
        InitializeComponent()
        Me.lcVersion.Text = "Version: " + Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString()
        Me.lcCopyright.Text = "© Copyright 2013 Ixrira GesmbH. Alle Rechte vorbehalten."
        Me.ppLoading.Description = "Laden..."
        Me.ppLoading.Caption = "Bitte warten"
        Dim s As String = ""
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim s3 As String = ""
        Dim oLizenz As New C_Licence
        Dim sFAP As String = ""
        oLizenz.Lizenz(sFAP, s, s1, s2, s3)

        ' Joins the four strings handed to Lizenz, adding each of s1 to s3 with a leading space
        ' only when it is non-empty, e.g. s="A", s1="", s2="B", s3="" gives "A B".
        Me.lcLizenziertInfo.Text = s & IIf(s1 = "", "", " " & s1) &
                    IIf(s2 = "", "", " " & s2) &
                    IIf(s3 = "", "", " " & s3)


    End Sub

    ''' <summary>
    ''' throws event from main wrapped in SplashScreenManager.SendCommand method
    ''' </summary>
    Public Overrides Sub ProcessCommand(ByVal cmd As System.Enum, ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum

#End Region

    Private Sub lcCopyright_Click(sender As Object, e As EventArgs) Handles lcCopyright.Click

    End Sub
End Class
