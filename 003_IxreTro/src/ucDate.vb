''' <summary>
''' Date field (date picker with a tick box: no tick = no date). Value is "" or "dd.MM.yyyy"; it
''' takes that form, or any date the current culture reads.
''' </summary>
Public Class ucDate
    Inherits ucEditBase

    Private WithEvents dtp As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd.MM.yyyy", .ShowCheckBox = True, .Checked = False}

    Public Sub New()
        SetEditor(dtp)
    End Sub

    Protected Overrides Property EditText As String
        Get
            Return If(dtp.Checked, dtp.Value.ToString("dd.MM.yyyy"), "")
        End Get
        Set(value As String)
            Dim d As Date
            If Date.TryParseExact(value, "dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) OrElse Date.TryParse(value, d) Then
                dtp.Value = d
                dtp.Checked = True
            Else
                dtp.Checked = False
            End If
        End Set
    End Property
End Class
