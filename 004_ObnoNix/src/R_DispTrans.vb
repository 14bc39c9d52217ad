Public Class R_DispTrans

    Sub New(ByVal strPath As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Must follow InitializeComponent, which overwrites XmlDataPath with the designer path.
        Me.XmlDataPath = strPath

    End Sub


    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Public Sub FillXmlData(ByVal strPath As String)

        Me.XmlDataPath = strPath

    End Sub

End Class
