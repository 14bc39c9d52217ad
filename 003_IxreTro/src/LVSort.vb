''' <summary>
''' Sort marks in a ListView's column headers: the sorted column's caption ends with ▲ (ascending)
''' or ▼ (descending), written into the text so it needs no Win32 header messages.
''' </summary>
Public Class LVSort
    ''' <summary>Marks newSortColumn by ListView.Sorting and records it as the previously sorted column.</summary>
    Public Shared Sub SetSortIcons(ByVal lv As ListView, ByRef previouslySortedColumn As Integer, ByVal newSortColumn As Integer)
        For Each col As ColumnHeader In lv.Columns
            col.Text = col.Text.TrimEnd("▲"c, "▼"c).TrimEnd()
        Next
        If lv.Sorting <> SortOrder.None Then
            lv.Columns(newSortColumn).Text &= If(lv.Sorting = SortOrder.Ascending, " ▲", " ▼")
        End If
        previouslySortedColumn = newSortColumn
    End Sub
End Class
