''' <summary>
''' A modal pick list. Run loads a DataTable into a list view: the table's first column is a hidden
''' key and the later columns are shown. It preselects the rows whose keys are in a comma-separated
''' ID string, shows the form, and returns True only when OK closes it with a row selected. The
''' caller then reads the keys, first-column text or second-column text of the selection, each
''' joined by commas. Typing filters rows against a snapshot of the loaded items, Delete reloads
''' them, and header clicks sort. Form size, position and column widths travel as a
''' semicolon-separated layout string: it is applied when the form shows and captured again when it
''' hides.
''' </summary>
Public Class GridHelpGALBEVIK
    Sub New()
        InitializeComponent()
    End Sub
    Public WriteOnly Property ValueCaptionbOK() As String
        Set(ByVal Value As String)
            bOK.Text = Value
        End Set
    End Property
    Public WriteOnly Property ValueCaptionbCancel() As String
        Set(ByVal Value As String)
            bCancel.Text = Value
        End Set
    End Property
    Public WriteOnly Property ValueMultiselect() As Boolean
        Set (value As Boolean)
            ListView1.MultiSelect = Value
        End Set
    End Property

    ''' <summary>
    ''' Keys come from each selected item's Tag, which holds the table's column 0; for example,
    ''' selected Tags 7 and 12 give "7,12", and no selection gives an empty string.
    ''' </summary>
    Public ReadOnly Property ValueID() As String
        Get
            Dim rc As String = ""
            For count As Integer = 0 To ListView1.SelectedItems.Count - 1
                rc = rc & IIf(rc = "", "", ",") & ListView1.SelectedItems(count).Tag
            Next
            Return rc
        End Get
    End Property
    Public ReadOnly Property Value() As String
        Get
            Dim rc As String = ""
            For count As Integer = 0 To ListView1.SelectedItems.Count - 1
                rc = rc & IIf(rc = "", "", ",") & ListView1.SelectedItems(count).Text
            Next
            Return rc
        End Get
    End Property
    ''' <summary>
    ''' Adds the text after the item text, which is the table's third column, and only when the
    ''' first selected item has such a subitem.
    ''' </summary>
    Public ReadOnly Property ValueLong() As String
        Get
            Dim rc As String = ""
            For count As Integer = 0 To ListView1.SelectedItems.Count - 1
                If ListView1.SelectedItems(0).SubItems.Count > 1 Then
                    rc = rc & IIf(rc = "", "", ",") & ListView1.SelectedItems(count).SubItems(1).Text
                End If
            Next
            Return rc
        End Get
    End Property
    Public ReadOnly Property ValueModel() As String
        Get
            Return _ModelValue
        End Get
    End Property
    ''' <summary>
    ''' Builds Width;Height;Left offset;Top offset, then each column width. Offsets are measured
    ''' from PosX/PosY when either is nonzero, and from the master form's corner otherwise. For
    ''' example, a 400x300 form at Left 150, Top 220 with master 100,200 and columns 80 and 200
    ''' gives "400;300;50;20;80;200".
    ''' </summary>
    Private Function Model() As String
        Dim rcx As String
        If (_PosX = 0 And _PosY = 0) Then
            rcx = CStr(Me.Width) & ";" & CStr(Me.Height) & ";" & CStr(Me.Left - _MasterLeft) & ";" & CStr(Me.Top - _MasterTop)
        Else
            rcx = CStr(Me.Width) & ";" & CStr(Me.Height) & ";" & CStr(Me.Left - _PosX) & ";" & CStr(Me.Top - _PosY)
        End If
        For i As Integer = 0 To ListView1.Columns.Count - 1
            rcx = rcx & ";" & CStr(ListView1.Columns(i).Width)
        Next
        Return rcx
    End Function

    Private _ValueID As String
    Private _dt As DataTable
    ''' <summary>
    ''' Items from the first fill after Run. The type-to-filter search draws from this list so that
    ''' rows filtered out can come back.
    ''' </summary>
    Private _originalListViewItems As New List(Of ListViewItem)
    ''' <summary>
    ''' Stays -1 after Run, so the first header click differs from it and starts ascending.
    ''' </summary>
    Private _previouslySortedColumn As Integer
    Private _ModelValue As String
    Private _MasterLeft As Integer
    Private _MasterTop As Integer
    Private _MasterHeight As Integer
    Private _MasterWidth As Integer
    Private _PosX As Integer
    Private _PosY As Integer
    ''' <summary>The language GridHelp.Run is handed.</summary>
    Protected Friend _Language As String = "DE"

    ''' <summary>
    ''' Only adds items and then restores the selection from _ValueID, so callers clear the list
    ''' first.
    ''' </summary>
    Private Sub FillListViewWithOriginalData()
        Dim iValue As String
        Dim item As ListViewItem
        Dim dr As DataRow
        Dim recordOriginalItems As Boolean = False
        ' Only the first fill after Run records the snapshot; refills from Delete or an emptied
        ' search build new items and leave it unchanged.
        If _originalListViewItems.Count <= 0 Then recordOriginalItems = True
        For i As Integer = 0 To _dt.Rows.Count - 1
            item = New ListViewItem
            dr = _dt.Rows(i)
            ' Column 0 is the key and is not shown. A null in column 1 shows "<leer>", and an
            ' empty later value becomes a single space.
            For iCol As Integer = 1 To _dt.Columns.Count - 1
                If IsDBNull(dr(iCol)) Then
                    iValue = IIf(iCol = 1, "<leer>", "")
                Else
                    iValue = CStr(dr(iCol))
                End If
                If iCol = 1 Then
                    item.Text = iValue
                    item.Tag = dr(0).ToString ' der Schlüssel hier rein (unsichtbare Spalte in der ListView)
                Else
                    item.SubItems.Add(IIf(iValue = "", " ", iValue))
                End If
            Next
            ListView1.Items.Add(item)
            If recordOriginalItems Then _originalListViewItems.Add(item)
        Next
        If Not ListView1.Items.Count = 0 Then
            ' select entry within list view
            Dim seli As Boolean = True
            ' Every item whose key is in the comma list is selected, scanning backwards so the
            ' topmost match is scrolled into view last. With no match, the first item is selected
            ' instead.
            Dim _tmpValueArray As String() = Split(_ValueID, ",")
            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
                For ii As Integer = 0 To UBound(_tmpValueArray)
                    If ListView1.Items(i).Tag = _tmpValueArray(ii) Then
                        ListView1.Items(i).Selected = True
                        ListView1.Items(i).EnsureVisible()
                        seli = False
                    End If
                Next
            Next
            If seli Then
                ListView1.Items(0).Selected = True
                ListView1.Items(0).EnsureVisible()
            End If
            ' Focuses the list so typed keys go straight to the filter handler.
            ListView1.Select()
        End If
    End Sub
    Function Run(ByVal Caption As String, ByVal ValueID As String,
                 ByVal dt As DataTable, ByVal ModelValue As String,
        ByVal MasterLeft As Integer, ByVal MasterTop As Integer,
        ByVal MasterHeight As Integer, ByVal MasterWidth As Integer, ByVal PosX As Integer, ByVal PosY As Integer) As Boolean
        ' Resets the filter text, snapshot, sort column and columns from any earlier call before
        ' loading the new table.
        Run = False
        Text = Caption
        _ValueID = ValueID
        _dt = dt
        _ModelValue = ModelValue
        _MasterLeft = MasterLeft
        _MasterTop = MasterTop
        _MasterHeight = MasterHeight
        _MasterWidth = MasterWidth
        _PosX = PosX
        _PosY = PosY
        _previouslySortedColumn = -1
        lFind.Text = ""
        _originalListViewItems.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Clear()

        Dim iCol As Integer
        Dim iName As String
        ' Known column names get fixed German headers and others keep their own name; each
        ' column's key is its table index as text.
        For iCol = 1 To _dt.Columns.Count - 1
            iName = _dt.Columns(iCol).ColumnName
            Select Case iName
                Case "NUMMER" : ListView1.Columns.Add(iCol.ToString, "Schlüssel")
                Case "KURZ", "SHORT" : ListView1.Columns.Add(iCol.ToString, "Kurztext")
                Case "LANG", "LONG_" : ListView1.Columns.Add(iCol.ToString, "Langtext")
                Case Else : ListView1.Columns.Add(iCol.ToString, _dt.Columns(iCol).ColumnName)
            End Select
        Next
        ListView1.Items.Clear()
        ' A table holding only the key column produces no list columns, so no dialog is shown and
        ' Run returns False.
        If Not ListView1.Columns.Count = 0 Then
            FillListViewWithOriginalData()
            If Me.ShowDialog() = DialogResult.OK Then
                '  wenn ok dann prüfen ob eintrag gewählt
                If ListView1.SelectedItems.Count <> 0 Then
                    Run = True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Clearing the search text leaves the current rows in place; the next keystroke filters from
    ''' the snapshot again.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        lFind.Text = ""
        ListViewSort(e.Column)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Delete Then lFind.Text = "" : ListView1.Items.Clear() : FillListViewWithOriginalData()
    End Sub
    ''' <summary>
    ''' A case-insensitive substring test over every subitem, which includes the item's own text;
    ''' for example, "mül" matches "Müller".
    ''' </summary>
    Private Function IsItemValid(item As ListViewItem, value As String) As Boolean
        For Each item2 As ListViewItem.ListViewSubItem In item.SubItems
            Dim x As String = item2.Text
            Dim i As Integer = x.ToUpper.IndexOf(value.ToUpper)
            If i >= 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Backspace (char 8) drops the last search character and any other key is appended. An empty
    ''' search refills from the table; otherwise matching snapshot items are re-added in snapshot
    ''' order. Marking the event handled stops the list view acting on the key itself.
    ''' </summary>
    Private Sub SelectLOV_Fendario(e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(8) Then
            If lFind.Text <> "" Then
                lFind.Text = Mid(lFind.Text, 1, Len(lFind.Text) - 1)
            End If
        Else
            lFind.Text = lFind.Text & e.KeyChar
        End If
        ListView1.Items.Clear()
        If lFind.Text = "" Then
            FillListViewWithOriginalData()
        Else
            Dim newList = From i In _originalListViewItems Where IsItemValid(i, lFind.Text) Select i
            For Each i In newList
                ListView1.Items.Add(i)
            Next
        End If
        If ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
            ListView1.Items(0).EnsureVisible()
            ListView1.Select()
        End If
        e.Handled = True
    End Sub

    Private Sub ListView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView1.KeyPress
        SelectLOV_Fendario(e)
    End Sub

    Private Sub ListView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.LostFocus
    End Sub

    ''' <summary>
    ''' A double-click on a selected row acts like pressing OK.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count <> 0 Then bOK.PerformClick()
    End Sub
    ''' <summary>
    ''' On show, the saved layout is applied; on hide, the current layout is captured into
    ''' _ModelValue unless the reset menu has set it to "DELETE".
    ''' </summary>
    Private Sub GridHelp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' initialisieren
            If _ModelValue <> "" Then
                ' 0 Width
                '   Height
                '   Left
                '   Top
                ' ListView.Columns(i).Width
                Dim ModelArray As String() = Split(_ModelValue, ";")
                Dim iMax As Integer = 3 + ListView1.Columns.Count
                ' Pads the array to four layout fields plus one per column, so a string saved with
                ' fewer columns leaves Nothing entries. These fail IsNumeric and trigger default
                ' sizing.
                ReDim Preserve ModelArray(iMax)
                If IsNumeric(ModelArray(0)) Then Me.Width = CInt(ModelArray(0)) Else _ModelValue = ""
                If IsNumeric(ModelArray(1)) Then Me.Height = CInt(ModelArray(1)) Else _ModelValue = ""
                If (_PosX = 0 And _PosY = 0) Then
                    ' Offsets are added to the same anchor Model subtracted when saving, either
                    ' the master corner or PosX/PosY.
                    If IsNumeric(ModelArray(2)) Then Me.Left = _MasterLeft + ModelArray(2) Else _ModelValue = ""
                    If IsNumeric(ModelArray(3)) Then Me.Top = _MasterTop + ModelArray(3) Else _ModelValue = ""
                Else
                    If IsNumeric(ModelArray(2)) Then Me.Left = _PosX + ModelArray(2) Else _ModelValue = ""
                    If IsNumeric(ModelArray(3)) Then Me.Top = _PosY + ModelArray(3) Else _ModelValue = ""
                End If
                For i As Integer = 0 To ListView1.Columns.Count - 1
                    If IsNumeric(ModelArray(i + 4)) Then
                        ListView1.Columns(i).Width = CInt(ModelArray(i + 4))
                    Else
                        _ModelValue = ""
                    End If
                Next
                ' Any bad field brings in computed defaults, which override the parts already
                ' applied.
                If _ModelValue = "" Then
                    ' default values berechnen
                    defaulPositionSize()
                End If
            Else
                ' default values berechnen
                defaulPositionSize()
            End If
        Else
            ' aufräumen; a reset ("DELETE") stays for the caller
            If _ModelValue <> "DELETE" Then _ModelValue = Model()
        End If
    End Sub
    ''' <summary>
    ''' Each column takes the wider of its content and header autosize widths, and the form width
    ''' becomes their sum. The form is then widened one pixel at a time, at most 100 times, while
    ''' the list's client height is below its height minus the border (4 for 3D, 2 for single, 0 for
    ''' none).
    ''' </summary>
    Private Sub defaulPositionSize()
        ' defaul öffnungs werte ermittel
        Me.Width = MinimumSize.Width
        Me.Height = MinimumSize.Height

        Dim dto As Integer
        Dim it As Integer
        Dim ith As Integer
        For i As Integer = 0 To ListView1.Columns.Count - 1
            Dim col As Integer = 0
            Dim coh As Integer = 0
            ListView1.Columns(i).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            col = ListView1.Columns(i).Width
            ListView1.Columns(i).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            coh = ListView1.Columns(i).Width
            ListView1.Columns(i).Width = IIf(coh > col, coh, col)
            dto = dto + ListView1.Columns(i).Width
        Next i
        Me.Width = dto
        it = 0
        Select Case (ListView1.BorderStyle)
            Case BorderStyle.Fixed3D
                ith = ListView1.Height - 4
            Case BorderStyle.FixedSingle
                ith = ListView1.Height - 2
            Case BorderStyle.None
                ith = ListView1.Height - 0
        End Select
        Do While ListView1.ClientSize.Height < ith And it < 100
            it = it + 1
            Me.Width = Me.Width + 1
        Loop
    End Sub

    ''' <summary>
    ''' Reuses the list's current sorter when it is a ListViewComparer. A column other than
    ''' _previouslySortedColumn starts ascending, and otherwise the order flips.
    ''' </summary>
    Private Sub ListViewSort(ByVal Column As Integer)
        Dim Sorter As ListViewComparer
        Sorter = New ListViewComparer()
        If ListView1.ListViewItemSorter Is Nothing Then

        ElseIf ListView1.ListViewItemSorter.GetType().ToString = Sorter.GetType().ToString Then
            Sorter = ListView1.ListViewItemSorter
        End If

        ' are we sorting the same column
        If Column <> _previouslySortedColumn Then
            ' no, so always start with ascending
            ListView1.Sorting = SortOrder.None
        End If

        ' if already sorted ascending, we'll sort descending and vice-versa
        If ListView1.Sorting = SortOrder.Ascending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        LVSort.SetSortIcons(ListView1, _previouslySortedColumn, Column)

        ' set the comparer's SortColumn so it knows which column to sort
        Sorter.SortColumn = Column

        ' assign the comparer to the listview
        ListView1.ListViewItemSorter = Sorter
    End Sub

    ''' <summary>
    ''' Centres the default-sized form over the master form and marks the layout "DELETE" so hiding
    ''' keeps that marker for the caller. For example, a master at 100,50 sized 800x600 with a
    ''' 400x300 form gives Left 300, Top 200.
    ''' </summary>
    Private Sub SetDefaultSizeAndPositionToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDefaultSizeAndPositionToolStripMenuItem.Click
        defaulPositionSize()
        Me.Left = _MasterLeft + _MasterWidth / 2 - Me.Width / 2
        Me.Top = _MasterTop + _MasterHeight / 2 - Me.Height / 2
        _ModelValue = "DELETE"
    End Sub

    Private Sub SaveFormSizeAndPositionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFormSizeAndPositionToolStripMenuItem.Click
        ' Captures the layout now; this also replaces a "DELETE" marker, so the next hide saves
        ' the layout again.
        _ModelValue = Model()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
    
    End Sub
End Class
