Imports System.Text.RegularExpressions

''' <summary>
''' Number field: takes only digits and, with ValueDecimal, one decimal separator; a committed
''' entry is shown with ValueDecimal places. Value is the number as text ("" = empty).
''' </summary>
Public Class ucNumber
    Inherits ucEditBase

    Private WithEvents tb As New TextBox With {.TextAlign = HorizontalAlignment.Right}
    Private _decimal, _size As Integer

    Public Sub New()
        SetEditor(tb)
    End Sub

    ''' <summary>Decimal places (0 = whole numbers).</summary>
    Public Property ValueDecimal As Integer
        Get
            Return _decimal
        End Get
        Set(value As Integer)
            _decimal = value
        End Set
    End Property

    ''' <summary>Most digits before the decimal separator (0 = no limit).</summary>
    Public Property ValueSize As Integer
        Get
            Return _size
        End Get
        Set(value As Integer)
            _size = value
        End Set
    End Property

    Private Sub tb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb.KeyPress
        If Char.IsControl(e.KeyChar) Then Return
        Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim pattern = "^\d" & If(_size > 0, "{0," & _size & "}", "*") &
                      If(_decimal > 0, "(" & Regex.Escape(sep) & "\d{0," & _decimal & "})?", "") & "$"
        Dim t = tb.Text.Remove(tb.SelectionStart, tb.SelectionLength).Insert(tb.SelectionStart, e.KeyChar)
        e.Handled = Not Regex.IsMatch(t, pattern)
    End Sub

    Protected Overrides Sub BeforeCommit()
        If tb.Text <> "" AndAlso IsNumeric(tb.Text) Then
            tb.Text = Format(CDec(tb.Text), "0" & If(_decimal > 0, "." & StrDup(_decimal, "0"), ""))
        End If
    End Sub
End Class
