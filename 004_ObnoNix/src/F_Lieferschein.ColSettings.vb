Imports ObnoNix.LBInterface

Partial Public Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements ILBNavigator
    Partial Private Class ColSettings

        ''' <summary>
        ''' Returns _VisIndex, the saved display position.
        ''' </summary>
        Public ReadOnly Property ColIndex As Integer
            Get
                Return _VisIndex
            End Get
        End Property

        ''' <summary>
        ''' Gives the saved column width; like ColIndex it has no setter, so only code inside
        ''' ColSettings can change it.
        ''' </summary>
        Public ReadOnly Property ColWidth As Integer
            Get
                ' Returns the field unchanged, with no range check or default applied, even when
                ' it is zero.
                Return _Width
            End Get
        End Property

    End Class

End Class
