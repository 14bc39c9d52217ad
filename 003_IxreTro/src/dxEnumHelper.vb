Imports System.Text.RegularExpressions

''' <summary>
''' Titles of enum values for the find panel's option lists: the value's name in words
''' ("StartsWith" gives "Starts With"), kept once made.
''' </summary>
Public Class dxEnumHelper
    Public Class EnumTitlesKeeper(Of T)
        Private Shared ReadOnly titles As New Dictionary(Of T, String)

        Public Shared Function GetTitle(ByVal value As T) As String
            Dim title As String = Nothing
            If Not titles.TryGetValue(value, title) Then
                title = Regex.Replace(value.ToString, "(?<=[a-z])(?=[A-Z])", " ")
                titles(value) = title
            End If
            Return title
        End Function
    End Class
End Class
