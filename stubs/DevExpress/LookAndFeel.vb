' Stand-in for DevExpress.LookAndFeel (not served here): skin names kept as plain values.
Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Implements Skins.ISkinProvider
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel()
        Public Property SkinName As String = "DevExpress Style" Implements Skins.ISkinProvider.SkinName
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return If(UseDefaultLookAndFeel AndAlso Me IsNot [Default], [Default].SkinName, SkinName)
            End Get
        End Property
        Public ReadOnly Property ActiveLookAndFeel As UserLookAndFeel
            Get
                Return If(UseDefaultLookAndFeel, [Default], Me)
            End Get
        End Property
        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName : UseDefaultLookAndFeel = False : Style = LookAndFeelStyle.Skin
        End Sub
    End Class

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class LookAndFeelHelper
        ''' <summary>
        ''' Empty in this stub; in DevExpress it tells controls that use the default look and feel
        ''' to update.
        ''' </summary>
        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class
End Namespace
