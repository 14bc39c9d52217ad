''' <summary>
''' Text field with a caption. Text is the same as Value.
''' </summary>
Public Class ucText
    Inherits ucEditBase

    Private WithEvents tb As New TextBox

    Public Sub New()
        SetEditor(tb)
    End Sub

    ''' <summary>Shown instead of each character ("*" for passwords; "" shows the text).</summary>
    Public Property valuePasswordChar As String
        Get
            Return If(tb.PasswordChar = ChrW(0), "", tb.PasswordChar.ToString)
        End Get
        Set(value As String)
            tb.PasswordChar = If(value = "", ChrW(0), value(0))
        End Set
    End Property

    ''' <summary>
    ''' Inside a ValueChanged handler: drops the change the user just committed; Value goes back
    ''' to what it was before.
    ''' </summary>
    Public Sub ValueCancel()
        Value = Previous
    End Sub

    Public Overrides Property Text As String
        Get
            Return If(tb Is Nothing, "", Value)
        End Get
        Set(value As String)
            If tb IsNot Nothing Then Me.Value = value
        End Set
    End Property
End Class
