Imports System.Collections

''' <summary>
''' Class to compare two items lvItem1 and lvItem2 , generally for a ListView sorting
''' </summary>
Public Class ListViewComparer
	Implements IComparer
	''' <summary>
	''' The column to sort
	''' </summary>
	Private m_sortColumn As Integer

	''' <summary>
	''' Zero-based index used for both the column header and the item's SubItems; the setter
	''' does no range check.
	''' </summary>
	Public Property SortColumn As Integer
		Get
			Return m_sortColumn
		End Get
		Set(value As Integer)
			m_sortColumn = value
		End Set
	End Property

	''' <summary>
	''' Constructor
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Compare the Text property of the sort column of two list view items
	''' </summary>
	''' <param name="objItem1">Left list view item</param>
	''' <param name="objItem2">Right list view item</param>
	Public Function Compare(objItem1 As Object, objItem2 As Object) As Integer Implements IComparer.Compare
		' Convert to list view items
		Dim lvItem1 = DirectCast(objItem1, ListViewItem)
		' Both items must belong to a ListView, since the sort order is read from
		' lvItem1.ListView.
		Dim lvItem2 = DirectCast(objItem2, ListViewItem)

		Dim lvItemTypeTag = String.Empty

		If lvItem1.ListView.Columns.Count - 1 >= SortColumn Then
			If lvItem1.ListView.Columns(SortColumn).Tag IsNot Nothing AndAlso lvItem2.ListView.Columns(SortColumn).Tag IsNot Nothing Then
				If lvItem1.ListView.Columns(SortColumn).Tag.ToString() = lvItem2.ListView.Columns(SortColumn).Tag.ToString() Then
					lvItemTypeTag = lvItem1.ListView.Columns(SortColumn).Tag.ToString()
				End If
			End If
		End If

		Dim str1 As String
		Dim str2 As String
		' Get the sub item values
		If lvItem1.SubItems.Count > SortColumn Then
			str1 = lvItem1.SubItems(SortColumn).Text
		Else
			' A missing sub item counts as empty text, which fails both parses and falls
			' through to the text comparison.
			str1 = String.Empty
		End If

		If lvItem2.SubItems.Count > SortColumn Then
			str2 = lvItem2.SubItems(SortColumn).Text
		Else
			str2 = String.Empty
		End If


		Dim dt1 As DateTime
		Dim dt2 As DateTime
		Dim lng1 As Double
		Dim lng2 As Double

		Dim lvSortOrder = lvItem1.ListView.Sorting


		Dim nSortOrder = 1
		If lvSortOrder = SortOrder.Ascending Then
			nSortOrder = 1
		Else
			' Any order other than Ascending, including None, reverses the result.
			nSortOrder = -1
		End If


		' Compare the two items as date
		If Not (Double.TryParse(str1, Globalization.NumberStyles.Float, Nothing, lng1) AndAlso Double.TryParse(str2, Globalization.NumberStyles.Float, Nothing, lng2)) AndAlso DateTime.TryParse(str1, dt1) Then
			' Both values must parse as dates, using the current culture, and not both as
			' numbers without group separators (de-DE reads "15.03.2024" as a date but "1,5" as a
			' number); otherwise try numbers, then text.
			If DateTime.TryParse(str2, dt2) Then
				Return dt1.CompareTo(dt2) * nSortOrder
			End If
		End If

		' Compare the two items as number
		If Double.TryParse(str1, lng1) Then
			If Double.TryParse(str2, lng2) Then
				Return lng1.CompareTo(lng2) * nSortOrder
			End If
		End If
		' Compare the two items as string
		' String.Compare here is case-sensitive and culture-aware.
		Return [String].Compare(str1, str2) * nSortOrder
	End Function
End Class
