''' <summary>
''' Lookup field: ValueID is the picked key, Value the text shown for it (both set by the caller,
''' which opens the lookup itself). ValueManual lets the user type the text instead. The pick counts
''' as the user's change: Enter (or leaving) after a new ValueID raises ValueChanged.
''' </summary>
Public Class ucHelp
    Inherits ucEditBase

    Private WithEvents tb As New TextBox
    Private _manual As Boolean

    Public Sub New()
        SetEditor(tb)
    End Sub

    Public Property ValueID As String = ""

    Public Property ValueManual As Boolean
        Get
            Return _manual
        End Get
        Set(value As Boolean)
            _manual = value
            ApplyState()
        End Set
    End Property

    Protected Overrides Function CommitKey() As String
        Return If(_manual, EditText, ValueID)
    End Function

    ''' <summary>The shown text of a picked key is set by code after ValueID: the pick stays open.</summary>
    Protected Overrides Sub ValueSetByCode()
        If _manual Then MarkCommitted()
    End Sub

    Protected Overrides Sub ApplyState()
        MyBase.ApplyState()
        tb.ReadOnly = ValueLock OrElse Not _manual
    End Sub
End Class
