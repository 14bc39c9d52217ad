Imports System.Globalization
Imports System.Threading

Public Class ListViewComparerTests
    ''' <summary>
    ''' Copies the items to an array and sorts them there with ListViewComparer on column 0. The
    ''' direction comes from lv.Sorting, as the descending case shows.
    ''' </summary>
    Private Shared Function Sorted(order As SortOrder, ParamArray texts() As String) As String
        Dim lv As New ListView With {.View = View.Details}
        lv.Columns.Add("c")
        For Each t In texts : lv.Items.Add(t) : Next
        lv.Sorting = order
        Dim items = lv.Items.Cast(Of ListViewItem).ToArray
        Array.Sort(items, New ListViewComparer With {.SortColumn = 0})
        Return String.Join(" ", items.Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub OrdersDatesNumbersThenText()
        Dim old = Thread.CurrentThread.CurrentCulture
        ' The invariant culture fixes parsing, so 1/5/2024 is read month first and 12/31/2023
        ' sorts first.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            Assert.Equal("12/31/2023 1/5/2024 2/1/2024", Sorted(SortOrder.Ascending, "1/5/2024", "2/1/2024", "12/31/2023"))
            ' Numbers compare by value, not as text: 9, then 10, then 100.
            Assert.Equal("9 10 100", Sorted(SortOrder.Ascending, "100", "9", "10"))
            Assert.Equal("100 10 9", Sorted(SortOrder.Descending, "100", "9", "10"))
            ' Text compares without regard to case.
            Assert.Equal("a B c", Sorted(SortOrder.Ascending, "c", "B", "a"))
            ' Numbers sort before text.
            Assert.Equal("9 10 x", Sorted(SortOrder.Ascending, "x", "9", "10"))
            ' Under de-DE short decimals such as 1,5 also parse as dates (1 May); dates there also parse as grouped numbers.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            ' As numbers 1,12 is below 1,5, so the decimal reading must win over the date reading.
            Assert.Equal("1,12 1,5", Sorted(SortOrder.Ascending, "1,5", "1,12"))
            ' 15 March comes before 1 April, so here the date reading must win over the
            ' grouped-number reading.
            Assert.Equal("15.03.2024 01.04.2024", Sorted(SortOrder.Ascending, "01.04.2024", "15.03.2024"))
        Finally
            Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub
End Class
