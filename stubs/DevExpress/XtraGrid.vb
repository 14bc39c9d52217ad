' Stand-in for DevExpress.XtraGrid (not served here): a GridControl hosting a DataGridView over the bound rows.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Friend ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersWidth = 24, .BackgroundColor = SystemColors.Window}
        Friend ReadOnly FindBox As New TextBox With {.Name = "FindControl", .Dock = DockStyle.Top, .Visible = False}
        Private _dataSource As Object
        Private _mainView As BaseView
        Private _initialized As Boolean
        Public Event ProcessGridKey As KeyEventHandler
        Public ReadOnly Property ViewCollection As New ViewCollection(Me)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        ''' <summary>
        ''' The nodes and relation names stored here are never read in this stub, so no detail views
        ''' are ever shown. Only MainView is displayed. The real LevelTree drives master-detail
        ''' views for related tables.
        ''' </summary>
        Public ReadOnly Property LevelTree As New GridLevelNode()
        Public ReadOnly Property EmbeddedNavigator As Object = New DxBag()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Property ShowOnlyPredefinedDetails As Boolean
        Public Property UseEmbeddedNavigator As Boolean
        Public Property UseDisabledStatePainter As Boolean = True
        Public Property MenuManager As Object
        Public Property DataMember As String

        Public Sub New()
            Controls.Add(Grid) : Controls.Add(FindBox)
            AddHandler Grid.KeyDown, Sub(s, e) RaiseEvent ProcessGridKey(Me, e)
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If MainView IsNot Nothing Then MainView.Bind()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.Bind()
                End If
            End Set
        End Property

        ''' <summary>Binds the main view the first time; after that setting DataSource or MainView binds it, and a call
        ''' while its rows are painted (a RowStyle handler) leaves them be.</summary>
        Public Sub ForceInitialize()
            If MainView Is Nothing OrElse _initialized Then Return
            _initialized = True
            MainView.Bind()
        End Sub

        ''' <summary>
        ''' BeginInit does nothing in this stub. The real GridControl.BeginInit holds back layout
        ''' and data updates until EndInit. Here the view only gets bound when EndInit calls
        ''' ForceInitialize.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ForceInitialize()
        End Sub
    End Class

    Public Class ViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Private ReadOnly _grid As GridControl
        Friend Sub New(grid As GridControl)
            _grid = grid
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseView)
            MyBase.InsertItem(index, item)
            item.GridControl = _grid
        End Sub
        Public Sub AddRange(views() As BaseView)
            For Each v In views
                Add(v)
            Next
        End Sub
    End Class

    Public Class GridLevelNode
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
        Public Property RelationName As String
    End Class

    Public Class GridLevelNodeCollection
        Inherits List(Of GridLevelNode)
        Public Overloads Sub AddRange(nodes() As GridLevelNode)
            MyBase.AddRange(nodes)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumn
        Inherits Component
        Private _caption As String
        Private _visible As Boolean = True
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Public Property View As GridView
        Public Property Name As String
        Public Property Image As Image
        Public Property ImageAlignment As StringAlignment
        Public Property FieldName As String = ""
        Public Property Fixed As FixedStyle
        Public Property ColumnEdit As RepositoryItem
        Public Property ToolTip As String
        Public Property UnboundType As Data.UnboundColumnType
        ''' <summary>
        ''' Setting SortOrder directly only stores the value in this stub; only SortBy sorts the
        ''' rows. In the real GridColumn, assigning SortOrder sorts the view by that column.
        ''' </summary>
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property Tag As Object
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property AppearanceCell As New AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New AppearanceObject()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property OptionsFilter As Object = New DxBag()
        Public ReadOnly Property ImageOptions As Object = New DxBag()
        Public ReadOnly Property Summary As Object = New DxBag()

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : View?.Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value : View?.Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : View?.Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Dim c = View?.GridColumnOf(Me)
                Return If(c Is Nothing, _width, c.Width)
            End Get
            Set(value As Integer)
                _width = Math.Max(value, 1)
                Dim c = View?.GridColumnOf(Me)
                If c IsNot Nothing Then c.Width = _width
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(String.IsNullOrEmpty(_caption), FieldName, _caption)
        End Function

        Public Function GetBestWidth() As Integer
            Dim f = If(View?.GridControl?.Font, Control.DefaultFont)
            Dim w = TextRenderer.MeasureText(GetCaption(), f).Width
            If View IsNot Nothing Then
                For i = 0 To Math.Min(View.DataRowCount, 500) - 1
                    w = Math.Max(w, TextRenderer.MeasureText(View.GetRowCellDisplayText(i, Me), f).Width)
                Next
            End If
            Return w + 16
        End Function

        Public Sub BestFit()
            Width = GetBestWidth()
        End Sub
    End Class

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Private ReadOnly _view As GridView
        Friend Sub New(view As GridView)
            _view = view
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property
        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Sub AddRange(columns() As GridColumn)
            For Each c In columns
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = _view
            MyBase.InsertItem(index, item)
            _view.Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _view.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _view.Changed()
        End Sub
    End Class

    Public Class GridColumnReadOnlyCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of GridColumn)
        Public Sub New(list As IList(Of GridColumn))
            MyBase.New(list)
        End Sub
    End Class

    Public Enum FixedStyle
        None
        Left
        Right
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _grid As GridControl
        Public Property Name As String
        Public Property ViewCaption As String
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public ReadOnly Property Appearance As Object = New DxBag()
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid Is value Then Return
                _grid = value
                If value IsNot Nothing Then Attach(value)
            End Set
        End Property

        Protected MustOverride Sub Attach(grid As GridControl)
        Friend MustOverride Sub Bind()
        Public MustOverride Sub SaveLayoutToStream(stream As Stream)
        Public MustOverride Sub RestoreLayoutFromStream(stream As Stream)

        Protected Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Protected Sub OnDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Protected Sub OnKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Public Sub Focus()
            _grid?.Grid.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Bind()
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, allow As Boolean)
            Me.RowHandle = rowHandle : Me.Allow = allow
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean
    End Class
    Public Delegate Sub RowAllowEventHandler(sender As Object, e As RowAllowEventArgs)

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Property RowHandle As Integer
        Public Property Column As GridColumn
        Public Property Cell As Object
        Public Property Graphics As Graphics
        Public Property Bounds As Rectangle
        Public Property Handled As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class

    Public Enum ScrollVisibility
        Never
        Always
        [Auto]
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class GridView
        Inherits BaseView
        Private _view As DataView
        Private _focused As Integer = GridControl.InvalidRowHandle
        Private _syncing As Boolean
        Private _editOld As Object
        Private _filter As String = ""
        Private _findText As String = ""
        Private ReadOnly _selected As New HashSet(Of Object)
        Private ReadOnly _gridCols As New Dictionary(Of GridColumn, DataGridViewColumn)
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsFind As New GridOptionsFind()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsMenu As Object = New DxBag()
        Public ReadOnly Property OptionsNavigation As Object = New DxBag()
        Public ReadOnly Property OptionsPrint As Object = New DxBag()
        Public ReadOnly Property OptionsFilter As Object = New DxBag()
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property HorzScrollStep As Integer
        Public Property PreviewFieldName As String
        Public Property RowHeight As Integer = -1
        Public Property FocusedColumn As GridColumn
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event BeforeLeaveRow As RowAllowEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event ColumnFilterChanged As EventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub


        Private ReadOnly Property Dgv As DataGridView
            Get
                Return GridControl?.Grid
            End Get
        End Property

        Protected Overrides Sub Attach(grid As GridControl)
            Dim g = grid.Grid
            AddHandler g.CurrentCellChanged, Sub()
                                                 If _syncing OrElse g.CurrentCell Is Nothing Then Return
                                                 FocusedColumn = Columns.FirstOrDefault(Function(c) _gridCols.ContainsKey(c) AndAlso _gridCols(c) Is g.CurrentCell.OwningColumn)
                                                 SetFocused(HandleOf(g.CurrentCell.RowIndex), True)
                                             End Sub
            AddHandler g.RowValidating, Sub(s, e)
                                            If _syncing Then Return
                                            Dim a As New RowAllowEventArgs(HandleOf(e.RowIndex), True)
                                            RaiseEvent BeforeLeaveRow(Me, a)
                                            e.Cancel = Not a.Allow
                                        End Sub
            AddHandler g.CellBeginEdit, Sub(s, e)
                                            Dim c As New CancelEventArgs()
                                            Dim col = ColumnOf(e.ColumnIndex)
                                            If col IsNot Nothing Then FocusedColumn = col
                                            If col IsNot Nothing AndAlso (Not OptionsBehavior.Editable OrElse Not col.OptionsColumn.AllowEdit OrElse col.OptionsColumn.ReadOnly) Then c.Cancel = True
                                            Dim item = GetRowCellEdit(HandleOf(e.RowIndex), col)
                                            If item IsNot Nothing AndAlso item.ReadOnly OrElse CellButtonEdit(e.RowIndex, e.ColumnIndex) IsNot Nothing Then c.Cancel = True
                                            If Not c.Cancel Then RaiseEvent ShowingEditor(Me, c)
                                            e.Cancel = c.Cancel
                                            _editOld = g.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                                        End Sub
            AddHandler g.CurrentCellDirtyStateChanged, Sub()
                                                           If g.IsCurrentCellDirty AndAlso Not TypeOf g.CurrentCell Is DataGridViewCheckBoxCell Then RaiseChanging(g.CurrentCell)
                                                       End Sub
            AddHandler g.CellValueChanged, Sub(s, e)
                                               If _syncing OrElse e.RowIndex < 0 OrElse Equals(_editOld, g.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then Return
                                               _editOld = g.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                                               Dim col = ColumnOf(e.ColumnIndex)
                                               If col IsNot Nothing Then RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(HandleOf(e.RowIndex), col, GetRowCellValue(HandleOf(e.RowIndex), col)))
                                           End Sub
            AddHandler g.DataError, Sub(s, e) e.ThrowException = False
            AddHandler g.CellDoubleClick, Sub(s, e)
                                              Dim item = GetRowCellEdit(HandleOf(e.RowIndex), ColumnOf(e.ColumnIndex))
                                              If e.RowIndex >= 0 AndAlso item IsNot Nothing Then item.OnDoubleClick(Me)
                                          End Sub
            AddHandler g.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler g.Click, Sub(s, e) OnClick(e)
            AddHandler g.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler g.CellContentClick, Sub(s, e)
                                               If e.RowIndex >= 0 AndAlso TypeOf g.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewCheckBoxCell AndAlso Not g.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then
                                                   RaiseChanging(g.Rows(e.RowIndex).Cells(e.ColumnIndex))
                                                   g.CommitEdit(DataGridViewDataErrorContexts.Commit)
                                               End If
                                               Dim item = TryCast(GetRowCellEdit(HandleOf(e.RowIndex), ColumnOf(e.ColumnIndex)), RepositoryItemButtonEdit)
                                               If e.RowIndex >= 0 AndAlso item IsNot Nothing Then item.OnButtonClick(Me)
                                           End Sub
            AddHandler g.RowPrePaint, Sub(s, e)
                                          Dim a As New RowStyleEventArgs(HandleOf(e.RowIndex))
                                          RaiseEvent RowStyle(Me, a)
                                          Dim st = g.Rows(e.RowIndex).DefaultCellStyle
                                          st.BackColor = a.Appearance.BackColor : st.ForeColor = a.Appearance.ForeColor
                                          If a.Appearance.Font IsNot Nothing Then st.Font = a.Appearance.Font
                                      End Sub
            AddHandler g.CellFormatting, Sub(s, e)
                                             If e.RowIndex < 0 Then Return
                                             Dim a As New RowCellStyleEventArgs(HandleOf(e.RowIndex), ColumnOf(e.ColumnIndex))
                                             RaiseEvent RowCellStyle(Me, a)
                                             If Not a.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = a.Appearance.BackColor
                                             If Not a.Appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.Appearance.ForeColor
                                         End Sub
            AddHandler g.ColumnHeaderMouseClick, Sub(s, e)
                                                     If e.Button = MouseButtons.Right Then ShowMenu(GridMenuType.Column, ColumnOf(e.ColumnIndex), g.PointToClient(Control.MousePosition))
                                                 End Sub
            AddHandler g.CellMouseClick, Sub(s, e)
                                             If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then ShowMenu(GridMenuType.Row, ColumnOf(e.ColumnIndex), g.PointToClient(Control.MousePosition))
                                             If e.Button <> MouseButtons.Left OrElse e.ColumnIndex < 0 Then Return
                                             Dim item = CellButtonEdit(e.RowIndex, e.ColumnIndex)
                                             Dim sz = g.Rows(e.RowIndex).Cells(e.ColumnIndex).Size
                                             If item IsNot Nothing AndAlso ButtonBounds(New Rectangle(Point.Empty, sz)).Contains(e.Location) Then item.OnButtonClick(Me)
                                         End Sub
            AddHandler g.CellPainting, Sub(s, e)
                                           If e.ColumnIndex < 0 Then Return
                                           Dim item = CellButtonEdit(e.RowIndex, e.ColumnIndex)
                                           If item Is Nothing Then Return
                                           e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                                           Dim b = ButtonBounds(e.CellBounds)
                                           ControlPaint.DrawButton(e.Graphics, b, ButtonState.Normal)
                                           Dim img = item.Buttons.Select(Function(x) x.ImageOptions?.Image).LastOrDefault(Function(x) x IsNot Nothing)
                                           b.Inflate(-3, -3)
                                           If img IsNot Nothing Then e.Graphics.DrawImage(img, b) Else TextRenderer.DrawText(e.Graphics, "...", g.Font, b, Color.Black)
                                           e.Handled = True
                                       End Sub
            AddHandler g.SelectionChanged, Sub()
                                               If _syncing Then Return
                                               _selected.Clear()
                                               For Each r As DataGridViewRow In g.SelectedRows
                                                   If r.Index >= 0 AndAlso r.DataBoundItem IsNot Nothing Then _selected.Add(r.DataBoundItem)
                                               Next
                                           End Sub
            ' The find condition is reapplied on every keystroke in the box, and FindDelay and
            ' FindMode are never read. The real find panel in its default mode waits FindDelay
            ' milliseconds before filtering.
            AddHandler grid.FindBox.TextChanged, Sub() ApplyFindFilter(grid.FindBox.Text)
            Bind()
        End Sub

        ''' <summary>The button editor that CustomRowCellEdit gives a text cell, when its text is not edited: the cell shows its button.</summary>
        Private Function CellButtonEdit(gridRow As Integer, gridColumn As Integer) As RepositoryItemButtonEdit
            If gridRow < 0 OrElse TypeOf Dgv.Rows(gridRow).Cells(gridColumn) Is DataGridViewButtonCell Then Return Nothing
            Dim item = TryCast(GetRowCellEdit(HandleOf(gridRow), ColumnOf(gridColumn)), RepositoryItemButtonEdit)
            Return If(item IsNot Nothing AndAlso item.TextEditStyle <> XtraEditors.Controls.TextEditStyles.Standard, item, Nothing)
        End Function

        Private Shared Function ButtonBounds(cell As Rectangle) As Rectangle
            Dim w = Math.Min(cell.Height, cell.Width)
            Return New Rectangle(cell.Right - w, cell.Top, w - 1, cell.Height - 1)
        End Function

        Private Sub RaiseChanging(cell As DataGridViewCell)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(HandleOf(cell.RowIndex), ColumnOf(cell.ColumnIndex), cell.EditedFormattedValue))
        End Sub

        Friend Overrides Sub Bind()
            If GridControl Is Nothing Then Return
            Dim src = GridControl.DataSource
            If TypeOf src Is DataSet AndAlso GridControl.DataMember <> "" Then src = DirectCast(src, DataSet).Tables(GridControl.DataMember)
            If TypeOf src Is DataSet AndAlso DirectCast(src, DataSet).Tables.Count > 0 Then src = DirectCast(src, DataSet).Tables(0)
            If TypeOf src Is BindingSource Then src = DirectCast(src, BindingSource).List
            Dim table = If(TryCast(src, DataTable), TryCast(src, DataView)?.Table)
            Dim newView As DataView = Nothing
            If table IsNot Nothing Then
                newView = New DataView(table) With {.Sort = If(TryCast(src, DataView)?.Sort, "")}
                If TypeOf src Is DataView Then newView.RowFilter = DirectCast(src, DataView).RowFilter
            End If
            If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf OnListChanged
            _view = newView
            _selected.Clear()
            If _view IsNot Nothing Then
                AddHandler _view.ListChanged, AddressOf OnListChanged
                If Columns.Count = 0 Then PopulateColumns() Else ApplyFilter()
            End If
            Changed()
            SetFocused(If(DataRowCount > 0, 0, GridControl.InvalidRowHandle))
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted Then Return
            If _focused >= DataRowCount Then SetFocused(If(DataRowCount > 0, DataRowCount - 1, GridControl.InvalidRowHandle))
            If _focused = GridControl.InvalidRowHandle AndAlso DataRowCount > 0 Then SetFocused(0)
        End Sub

        Friend Sub Changed()
            Dim g = Dgv
            If g Is Nothing OrElse _syncing Then Return
            _syncing = True
            Try
                ' no editor while the columns change: Mono commits an open one into the cell the current cell moves to
                If g.IsCurrentCellInEditMode Then g.EndEdit()
                g.EditMode = DataGridViewEditMode.EditProgrammatically
                If g.DataSource IsNot _view Then g.DataSource = Nothing : g.Columns.Clear() : _gridCols.Clear()
                Dim shown = Columns.Where(Function(c) c.Visible AndAlso c.VisibleIndex >= 0 OrElse c.Visible AndAlso Columns.All(Function(x) x.VisibleIndex < 0)).
                    OrderBy(Function(c) If(c.VisibleIndex < 0, 1000 + Columns.IndexOf(c), c.VisibleIndex)).ToList()
                ' a bound view has a focused column: the first shown one until the user moves on
                If Not shown.Contains(FocusedColumn) Then FocusedColumn = shown.FirstOrDefault()
                For Each c In _gridCols.Keys.ToList()
                    If Not shown.Contains(c) Then g.Columns.Remove(_gridCols(c)) : _gridCols.Remove(c)
                Next
                For i = 0 To shown.Count - 1
                    Dim c = shown(i)
                    Dim dc As DataGridViewColumn = Nothing
                    If Not _gridCols.TryGetValue(c, dc) Then
                        Dim t = If(_view IsNot Nothing AndAlso _view.Table.Columns.Contains(c.FieldName), _view.Table.Columns(c.FieldName).DataType, GetType(String))
                        If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit OrElse t Is GetType(Boolean) Then
                            dc = New DataGridViewCheckBoxColumn()
                        ElseIf TypeOf c.ColumnEdit Is RepositoryItemButtonEdit Then
                            dc = New DataGridViewButtonColumn() With {.UseColumnTextForButtonValue = False}
                        ElseIf t Is GetType(Byte()) OrElse TypeOf c.ColumnEdit Is RepositoryItemPictureEdit Then
                            dc = New DataGridViewImageColumn() With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                        Else
                            dc = New DataGridViewTextBoxColumn()
                        End If
                        dc.DataPropertyName = c.FieldName
                        ' Every column sorts when its header is clicked. OptionsColumn.AllowSort
                        ' and OptionsCustomization.AllowSort are ignored, whereas in the real grid
                        ' either can switch sorting off for the column.
                        dc.SortMode = DataGridViewColumnSortMode.Automatic
                        dc.Width = c.Width
                        g.Columns.Add(dc)
                        _gridCols(c) = dc
                    End If
                    dc.DisplayIndex = i
                    dc.HeaderText = If(c.OptionsColumn.ShowCaption, c.GetCaption(), "")
                    dc.ToolTipText = c.ToolTip
                    dc.ReadOnly = Not OptionsBehavior.Editable OrElse Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly
                    ' Only FixedStyle.Left has an effect: a column is frozen when it and all shown
                    ' columns before it are fixed left. FixedStyle.Right columns scroll normally
                    ' here, while the real grid pins them to the right edge.
                    dc.Frozen = shown.Take(i + 1).All(Function(x) x.Fixed = FixedStyle.Left)
                    If c.DisplayFormat.FormatString <> "" Then dc.DefaultCellStyle.Format = c.DisplayFormat.FormatString
                Next
                If g.DataSource IsNot _view Then g.DataSource = _view
                g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                g.MultiSelect = OptionsSelection.MultiSelect
                g.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
                g.RowHeadersVisible = OptionsView.ShowIndicator
                ' Top and Bottom both turn on the DataGridView's own add row, which always sits
                ' below the last row. The real NewItemRowPosition.Top puts the new item row above
                ' the data.
                g.AllowUserToAddRows = _view IsNot Nothing AndAlso OptionsBehavior.Editable AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None
                g.ReadOnly = Not OptionsBehavior.Editable
                g.EditMode = If(OptionsBehavior.Editable, DataGridViewEditMode.EditOnEnter, DataGridViewEditMode.EditProgrammatically)
                g.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
                If RowHeight > 0 Then g.RowTemplate.Height = RowHeight
                GridControl.FindBox.Visible = OptionsFind.AllowFindPanel AndAlso (OptionsFind.AlwaysVisible OrElse _findPanel)
            Finally
                _syncing = False
            End Try
        End Sub

        Friend Function GridColumnOf(c As GridColumn) As DataGridViewColumn
            Dim dc As DataGridViewColumn = Nothing
            _gridCols.TryGetValue(c, dc)
            Return dc
        End Function

        Private Function ColumnOf(gridIndex As Integer) As GridColumn
            If gridIndex < 0 OrElse Dgv Is Nothing OrElse gridIndex >= Dgv.Columns.Count Then Return Nothing
            Dim dc = Dgv.Columns(gridIndex)
            Return _gridCols.FirstOrDefault(Function(p) p.Value Is dc).Key
        End Function

        Private Function HandleOf(gridRow As Integer) As Integer
            If gridRow < 0 Then Return GridControl.InvalidRowHandle
            If gridRow >= DataRowCount Then Return GridControl.NewItemRowHandle
            Return gridRow
        End Function

        Private Sub SetFocused(handle As Integer, Optional fromGrid As Boolean = False)
            If handle = _focused Then Return
            Dim prev = _focused
            _focused = handle
            If Not fromGrid AndAlso Not _syncing AndAlso Dgv IsNot Nothing AndAlso handle >= 0 AndAlso handle < Dgv.Rows.Count AndAlso Dgv.Columns.Count > 0 Then
                Dim cell = Dgv.Rows(handle).Cells.Cast(Of DataGridViewCell).FirstOrDefault(Function(x) x.Visible)
                If cell IsNot Nothing AndAlso Dgv.CurrentCell IsNot cell Then
                    _syncing = True
                    Try
                        Dgv.CurrentCell = cell
                    Catch ex As InvalidOperationException
                    Finally
                        _syncing = False
                    End Try
                    If OptionsSelection.MultiSelect Then SyncSelection()
                End If
            End If
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, handle))
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                If value >= DataRowCount Then value = DataRowCount - 1
                If value < 0 AndAlso value <> GridControl.NewItemRowHandle Then value = GridControl.InvalidRowHandle
                SetFocused(value)
            End Set
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return If(_view Is Nothing, 0, _view.Count)
            End Get
        End Property

        ''' <summary>
        ''' This equals DataRowCount because the stub has no group rows. The real RowCount also
        ''' counts group rows, so the two can differ there.
        ''' </summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return DataRowCount
            End Get
        End Property

        Public ReadOnly Property VisibleColumns As GridColumnReadOnlyCollection
            Get
                Return New GridColumnReadOnlyCollection(Columns.Where(Function(c) c.Visible).OrderBy(Function(c) If(c.VisibleIndex < 0, 1000 + Columns.IndexOf(c), c.VisibleIndex)).ToList())
            End Get
        End Property

        Public Function IsNewItemRow(rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle
        End Function

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < DataRowCount
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            Return If(IsValidRowHandle(rowHandle), _view(rowHandle), Nothing)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return If(IsValidRowHandle(rowHandle), _view(rowHandle).Row, Nothing)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Private Function FieldOf(column As Object) As String
            Return If(TypeOf column Is GridColumn, DirectCast(column, GridColumn).FieldName, CStr(column))
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As Object) As Object
            Dim r = GetDataRow(rowHandle)
            Dim f = FieldOf(column)
            If r Is Nothing OrElse Not r.Table.Columns.Contains(f) Then Return Nothing
            Return r(f)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As Object) As String
            Dim v = GetRowCellValue(rowHandle, column)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Dim c = If(TryCast(column, GridColumn), Columns(CStr(column)))
            If c IsNot Nothing AndAlso c.DisplayFormat.FormatString <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(c.DisplayFormat.FormatString, Nothing)
            Return v.ToString()
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As Object, value As Object)
            Dim r = GetDataRow(rowHandle)
            Dim f = FieldOf(column)
            If r Is Nothing OrElse Not r.Table.Columns.Contains(f) Then Return
            If value Is Nothing Then value = DBNull.Value
            If Equals(r(f), value) OrElse r(f).ToString() = value.ToString() AndAlso r(f).GetType() Is value.GetType() Then Return
            _syncing = True
            Try
                r(f) = value
            Finally
                _syncing = False
            End Try
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, If(TryCast(column, GridColumn), Columns(f)), r(f)))
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            If IsValidRowHandle(rowHandle) Then _view(rowHandle).Delete()
        End Sub

        Private Function IndexOfRow(r As DataRow) As Integer
            For i = 0 To DataRowCount - 1
                If _view(i).Row Is r Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function GetRowCellEdit(rowHandle As Integer, column As GridColumn) As RepositoryItem
            If column Is Nothing Then Return Nothing
            Dim a As New CustomRowCellEditEventArgs(rowHandle, column, If(column.ColumnEdit, New RepositoryItem()))
            RaiseEvent CustomRowCellEdit(Me, a)
            Return a.RepositoryItem
        End Function

        Public Sub MoveLast()
            FocusedRowHandle = DataRowCount - 1
        End Sub
        Public Sub MoveNext()
            If _focused < DataRowCount - 1 Then FocusedRowHandle = _focused + 1
        End Sub
        Public Sub FocusInvalidRow()
            SetFocused(GridControl.InvalidRowHandle)
        End Sub

        ''' <summary>
        ''' The invalidate argument is ignored in this stub; the method only scrolls the row to the
        ''' top. The real overload repaints the row when invalidate is true.
        ''' </summary>
        Public Sub MakeRowVisible(rowHandle As Integer, Optional invalidate As Boolean = False)
            If Dgv IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < Dgv.Rows.Count Then
                Try
                    Dgv.FirstDisplayedScrollingRowIndex = rowHandle
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub

        ' marks the grid for repainting only: a paint raises RowStyle, whose handlers may call this again
        Public Sub RefreshData()
            ' Unlike the real RefreshData, which rereads rows from the data source, nothing is
            ' reloaded here. Rows only change through the DataView's own notifications.
            Dgv?.Invalidate()
        End Sub

        Public Sub PopulateColumns()
            Dim keep = Columns.ToList()
            Columns.Clear()
            If _view Is Nothing Then Return
            For Each dc As DataColumn In _view.Table.Columns
                Dim c As New GridColumn With {.FieldName = dc.ColumnName, .Name = "col" & dc.ColumnName, .Caption = If(dc.Caption <> dc.ColumnName, dc.Caption, Nothing)}
                c.VisibleIndex = Columns.Count
                Columns.Add(c)
            Next
            ApplyFilter()
        End Sub

        Public Sub BestFitColumns()
            For Each c In Columns.Where(Function(x) x.Visible)
                c.BestFit()
            Next
        End Sub

        ''' <summary>
        ''' Empty in this stub, since it never groups rows. The real ClearGrouping ungroups every
        ''' grouped column.
        ''' </summary>
        Public Sub ClearGrouping()
        End Sub
#Region "Selection"
        Public Sub SelectRow(rowHandle As Integer)
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return
            If Not OptionsSelection.MultiSelect Then FocusedRowHandle = rowHandle : Return
            _selected.Add(r)
            SyncSelection()
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            Dim r = GetRow(rowHandle)
            If r IsNot Nothing AndAlso _selected.Remove(r) Then SyncSelection()
        End Sub

        Private Sub SyncSelection()
            If Dgv Is Nothing Then Return
            _syncing = True
            Try
                For Each row As DataGridViewRow In Dgv.Rows
                    row.Selected = row.DataBoundItem IsNot Nothing AndAlso _selected.Contains(row.DataBoundItem)
                Next
            Finally
                _syncing = False
            End Try
        End Sub

        Public Function GetSelectedRows() As Integer()
            If Not OptionsSelection.MultiSelect Then Return If(_focused >= 0, {_focused}, New Integer() {})
            Dim l As New List(Of Integer)
            For i = 0 To DataRowCount - 1
                If _selected.Contains(_view(i)) Then l.Add(i)
            Next
            Return l.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

#End Region

#Region "Filter"
        Private _findPanel As Boolean

        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                ApplyFilter()
            End Set
        End Property

        Public Property FindFilterText As String
            Get
                Return _findText
            End Get
            Set(value As String)
                ApplyFindFilter(value)
            End Set
        End Property

        Public Sub ClearColumnsFilter()
            ActiveFilterString = ""
        End Sub

        Public Sub ApplyFindFilter(text As String)
            _findText = If(text, "")
            If GridControl IsNot Nothing AndAlso GridControl.FindBox.Text <> _findText Then GridControl.FindBox.Text = _findText
            If OptionsFind.Behavior = XtraEditors.FindPanelBehavior.Search Then
                ApplyFilter()
                Dim cond = FindCondition()
                If cond <> "" AndAlso _view IsNot Nothing Then
                    Dim hit = _view.Table.Select(cond).FirstOrDefault()
                    If hit IsNot Nothing Then FocusedRowHandle = IndexOfRow(hit)
                End If
            Else
                ApplyFilter()
            End If
        End Sub

        Public Sub ShowFindPanel()
            _findPanel = True : Changed()
        End Sub

        Public Sub HideFindPanel()
            _findPanel = False
            If OptionsFind.ClearFindOnClose Then ApplyFindFilter("")
            Changed()
        End Sub

        Private Function FindCondition() As String
            If _findText.Trim() = "" OrElse _view Is Nothing Then Return ""
            Dim fields = If(OptionsFind.FindFilterColumns = "*" OrElse OptionsFind.FindFilterColumns = "", VisibleColumns.Select(Function(c) c.FieldName), OptionsFind.FindFilterColumns.Split(";"c).AsEnumerable()).
                Where(Function(f) _view.Table.Columns.Contains(f)).ToList()
            If fields.Count = 0 Then Return ""
            Dim words = If(OptionsFind.ParserKind = Data.Filtering.FindPanelParserKind.Exact, {_findText.Trim()}, _findText.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
            Dim parts = words.Select(Function(w)
                                         Dim v = w.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                                         Dim pattern = If(OptionsFind.Condition = Data.Filtering.FilterCondition.StartsWith, v & "%", If(OptionsFind.Condition = Data.Filtering.FilterCondition.Equals, v,
                                             If(OptionsFind.Condition = Data.Filtering.FilterCondition.Like, w.Replace("'", "''"), "%" & v & "%")))
                                         Return "(" & String.Join(" OR ", fields.Select(Function(f) "Convert([" & f.Replace("]", "\]") & "], 'System.String') LIKE '" & pattern & "'")) & ")"
                                     End Function)
            Return String.Join(If(OptionsFind.ParserKind = Data.Filtering.FindPanelParserKind.And, " AND ", " OR "), parts)
        End Function

        Private Sub ApplyFilter()
            If _view Is Nothing Then Return
            Dim parts As New List(Of String)
            If _filter <> "" Then parts.Add("(" & _filter & ")")
            If OptionsFind.Behavior <> XtraEditors.FindPanelBehavior.Search Then
                Dim f = FindCondition()
                If f <> "" Then parts.Add("(" & f & ")")
            End If
            Dim rf = String.Join(" AND ", parts)
            If _view.RowFilter <> rf Then
                _view.RowFilter = rf
                RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
            End If
        End Sub
#End Region

        Public Function LocateByDisplayText(startRowHandle As Integer, column As GridColumn, text As String) As Integer
            For i = Math.Max(startRowHandle, 0) To DataRowCount - 1
                If GetRowCellDisplayText(i, column) = text Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim hi As New GridHitInfo()
            If Dgv Is Nothing Then Return hi
            Dim p = Dgv.PointToClient(GridControl.PointToScreen(pt))
            Dim ht = Dgv.HitTest(p.X, p.Y)
            hi.Column = ColumnOf(ht.ColumnIndex)
            Select Case ht.Type
                Case DataGridViewHitTestType.Cell
                    hi.RowHandle = HandleOf(ht.RowIndex) : hi.HitTest = GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader
                    hi.RowHandle = HandleOf(ht.RowIndex) : hi.HitTest = GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    hi.HitTest = GridHitTest.Column
                Case Else
                    hi.HitTest = GridHitTest.EmptyRow
            End Select
            Return hi
        End Function

        Private Sub ShowMenu(type As GridMenuType, column As GridColumn, pt As Point)
            Dim menu As GridViewMenu = If(type = GridMenuType.Column, New GridViewColumnMenu(Me, column), New GridViewMenu(Me))
            Dim e As New PopupMenuShowingEventArgs(type, menu, pt, CalcHitInfo(GridControl.PointToClient(Control.MousePosition)))
            RaiseEvent PopupMenuShowing(Me, e)
            If e.Allow AndAlso menu.Items.Count > 0 Then menu.ToStrip().Show(Dgv, pt)
        End Sub

        Friend Sub SortBy(column As GridColumn, order As Data.ColumnSortOrder)
            If _view Is Nothing Then Return
            column.SortOrder = order
            _view.Sort = If(order = Data.ColumnSortOrder.None, "", "[" & column.FieldName & "]" & If(order = Data.ColumnSortOrder.Descending, " DESC", ""))
        End Sub

#Region "Layout and export"
        ''' <summary>
        ''' Only each column's field name, width, visibility and visible index are written, as a
        ''' small XML element tree. The real layout also stores sorting, filtering, grouping and
        ''' view options in its own format. That real format cannot be read back by
        ''' RestoreLayoutFromStream here, which looks only for Column elements with these
        ''' attributes.
        ''' </summary>
        Public Overrides Sub SaveLayoutToStream(stream As Stream)
            Dim x As New XElement("Layout", Columns.Select(Function(c) New XElement("Column", New XAttribute("Field", c.FieldName), New XAttribute("Width", c.Width),
                                                                                 New XAttribute("Visible", c.Visible), New XAttribute("Index", c.VisibleIndex))))
            x.Save(stream)
        End Sub

        Public Sub RestoreLayoutFromXml(path As String)
            Using s As New FileStream(path, FileMode.Open, FileAccess.Read)
                RestoreLayoutFromStream(s)
            End Using
        End Sub

        Public Overrides Sub RestoreLayoutFromStream(stream As Stream)
            For Each e In XElement.Load(stream).Elements("Column")
                Dim c = Columns(e.@Field)
                If c Is Nothing Then Continue For
                c.VisibleIndex = CInt(e.@Index) : c.Width = CInt(e.@Width) : c.Visible = CBool(e.@Visible)
            Next
            Changed()
        End Sub

        Friend Function ExportRows() As List(Of String())
            Dim cols = VisibleColumns
            Dim rows As New List(Of String()) From {cols.Select(Function(c) c.GetCaption()).ToArray()}
            For i = 0 To DataRowCount - 1
                Dim h = i
                rows.Add(cols.Select(Function(c) GetRowCellDisplayText(h, c)).ToArray())
            Next
            Return rows
        End Function

        Public Sub ExportToText(path As String)
            File.WriteAllLines(path, ExportRows().Select(Function(r) String.Join(vbTab, r)))
        End Sub

        Public Sub ExportToHtml(path As String)
            File.WriteAllText(path, HtmlTable(), Text.Encoding.UTF8)
        End Sub

        Private Function HtmlTable() As String
            Dim rows = ExportRows()
            Dim enc = Function(s As String) Net.WebUtility.HtmlEncode(s)
            Return "<html><head><meta charset=""utf-8""><title>" & enc(ViewCaption) & "</title></head><body><table border=""1"" cellspacing=""0"">" &
                "<tr>" & String.Concat(rows(0).Select(Function(h) "<th>" & enc(h) & "</th>")) & "</tr>" &
                String.Concat(rows.Skip(1).Select(Function(r) "<tr>" & String.Concat(r.Select(Function(v) "<td>" & enc(v) & "</td>")) & "</tr>")) & "</table></body></html>"
        End Function

        Public Sub ExportToMht(path As String)
            Dim body = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(HtmlTable()), Base64FormattingOptions.InsertLineBreaks)
            File.WriteAllText(path, "MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/related; boundary=""----=_NextPart_000""" & vbCrLf & vbCrLf &
                "------=_NextPart_000" & vbCrLf & "Content-Type: text/html; charset=""utf-8""" & vbCrLf & "Content-Transfer-Encoding: base64" & vbCrLf &
                "Content-Location: file:///Export.htm" & vbCrLf & vbCrLf & body & vbCrLf & "------=_NextPart_000--" & vbCrLf)
        End Sub

        Public Sub ExportToRtf(path As String)
            Dim enc = Function(s As String) String.Concat(s.Select(Function(ch) If(ch = "\"c OrElse ch = "{"c OrElse ch = "}"c, "\" & ch, If(AscW(ch) > 127, "\u" & AscW(ch).ToString() & "?", ch.ToString()))))
            Dim rows = ExportRows()
            Dim n = Math.Max(rows(0).Length, 1)
            Dim def = String.Concat(Enumerable.Range(1, n).Select(Function(i) "\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs\cellx" & (i * 9000 \ n).ToString()))
            File.WriteAllText(path, "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs18 " &
                String.Concat(rows.Select(Function(r, k) "\trowd" & def & " " & String.Concat(r.Select(Function(v) If(k = 0, "\b ", "") & enc(v) & If(k = 0, "\b0", "") & "\cell ")) & "\row ")) & "}", Text.Encoding.ASCII)
        End Sub

        Public Sub ExportToXls(path As String)
            WriteWorkbook(New NPOI.HSSF.UserModel.HSSFWorkbook(), path)
        End Sub

        Public Sub ExportToXlsx(path As String)
            WriteWorkbook(New NPOI.XSSF.UserModel.XSSFWorkbook(), path)
        End Sub

        Private Sub WriteWorkbook(book As NPOI.SS.UserModel.IWorkbook, path As String)
            Dim sheet = book.CreateSheet(If(String.IsNullOrEmpty(ViewCaption), "Sheet1", ViewCaption))
            Dim cols = VisibleColumns
            Dim head = sheet.CreateRow(0)
            For j = 0 To cols.Count - 1
                head.CreateCell(j).SetCellValue(cols(j).GetCaption())
            Next
            For i = 0 To DataRowCount - 1
                Dim row = sheet.CreateRow(i + 1)
                For j = 0 To cols.Count - 1
                    Dim v = GetRowCellValue(i, cols(j))
                    Dim cell = row.CreateCell(j)
                    If TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer OrElse TypeOf v Is Single OrElse TypeOf v Is Long OrElse TypeOf v Is Short Then
                        cell.SetCellValue(Convert.ToDouble(v))
                    ElseIf TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    Else
                        cell.SetCellValue(GetRowCellDisplayText(i, cols(j)))
                    End If
                Next
            Next
            Using s As New FileStream(path, FileMode.Create)
                book.Write(s)
            End Using
        End Sub
#End Region
    End Class

    Public Class GridOptionsFind
        Public Property AllowFindPanel As Boolean = True
        Public Property AlwaysVisible As Boolean
        Public Property Behavior As XtraEditors.FindPanelBehavior = XtraEditors.FindPanelBehavior.Default
        Public Property Condition As Data.Filtering.FilterCondition = Data.Filtering.FilterCondition.Default
        Public Property ParserKind As Data.Filtering.FindPanelParserKind = Data.Filtering.FindPanelParserKind.Default
        Public Property FindMode As XtraEditors.FindMode = XtraEditors.FindMode.Default
        Public Property HighlightFindResults As Boolean = True
        Public Property FindDelay As Integer = 1000
        Public Property ClearFindOnClose As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowClearButton As Boolean = True
        Public Property ShowFindButton As Boolean = True
        Public Property ShowSearchNavButtons As Boolean = True
        Public Property SearchInPreview As Boolean
        Public Property FindFilterColumns As String = "*"
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    ''' <summary>
    ''' Only ColumnAutoWidth, ShowColumnHeaders, ShowIndicator and NewItemRowPosition are read by
    ''' Changed. ShowAutoFilterRow, ShowFooter, ShowGroupPanel, ShowPreview and the rest are kept
    ''' but change nothing on screen, unlike the real options.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowPreview As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowViewCaption As Boolean
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property GroupFooterShowMode As GroupFooterShowMode
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        ''' <summary>
        ''' ReadOnly is never read in this stub; only Editable decides whether cells can be edited.
        ''' In the real grid, setting OptionsBehavior.ReadOnly alone blocks changes to cell values.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
    End Class

    ''' <summary>
    ''' Only AllowColumnMoving takes effect, mapped to AllowUserToOrderColumns. AllowFilter,
    ''' AllowGroup, AllowQuickHideColumns and AllowSort are ignored, whereas in the real grid each
    ''' switches its feature off when false.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    Public Enum GridMenuType
        User
        Summary
        Column
        Group
        Row
    End Enum

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, item As RepositoryItem)
            Me.RowHandle = rowHandle : Me.Column = column : RepositoryItem = item
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As RepositoryItem
    End Class
    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class
    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn)
            Me.RowHandle = rowHandle : Me.Column = column
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(menuType As GridMenuType, menu As GridViewMenu, point As Point, hitInfo As GridHitInfo)
            Me.MenuType = menuType : Me.Menu = menu : Me.Point = point : Me.HitInfo = hitInfo
        End Sub
        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As GridViewMenu
        Public ReadOnly Property Point As Point
        Public ReadOnly Property HitInfo As GridHitInfo
        Public Property Allow As Boolean = True
    End Class
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Class GridHitInfo
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property HitTest As GridHitTest = GridHitTest.None
        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator OrElse HitTest = GridHitTest.Row
            End Get
        End Property
    End Class

    Public Enum GridHitTest
        None
        Row
        RowCell
        RowIndicator
        Column
        EmptyRow
    End Enum

    Public Class GridCellInfo
        Public Property RowHandle As Integer
        Public Property Column As GridColumn
        Public ReadOnly Property ViewInfo As New XtraEditors.ViewInfo.BaseEditViewInfo()
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Menu
    Public Class GridViewMenu
        Inherits DXPopupMenu
        Public Sub New(view As GridView)
            Me.View = view
        End Sub
        Public ReadOnly Property View As GridView
    End Class

    Public Class GridViewColumnMenu
        Inherits GridViewMenu
        Public Sub New(view As GridView, column As GridColumn)
            MyBase.New(view)
            Me.Column = column
            If column Is Nothing Then Return
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnSortAscending), Sub() view.SortBy(column, Data.ColumnSortOrder.Ascending)) With {.Tag = GridStringId.MenuColumnSortAscending})
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnSortDescending), Sub() view.SortBy(column, Data.ColumnSortOrder.Descending)) With {.Tag = GridStringId.MenuColumnSortDescending})
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnClearSorting), Sub() view.SortBy(column, Data.ColumnSortOrder.None)) With {.Tag = GridStringId.MenuColumnClearSorting})
            ' The Group By Box item has an empty action in this stub. In the real column menu it
            ' shows or hides the group panel.
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnGroupBox), Sub()
                                                                                      End Sub) With {.Tag = GridStringId.MenuColumnGroupBox})
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnRemoveColumn), Sub() column.Visible = False) With {.Tag = GridStringId.MenuColumnRemoveColumn})
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnBestFit), Sub() column.BestFit()) With {.Tag = GridStringId.MenuColumnBestFit})
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnBestFitAllColumns), Sub() view.BestFitColumns()) With {.Tag = GridStringId.MenuColumnBestFitAllColumns})
            Items.Add(New DXMenuItem(GridLocalizer.GetText(GridStringId.MenuColumnFind), Sub() view.ShowFindPanel()) With {.Tag = GridStringId.MenuColumnFind})
        End Sub
        Public ReadOnly Property Column As GridColumn
    End Class

    Public Class GridViewFooterMenu
        Inherits GridViewMenu
        Public Sub New(view As GridView)
            MyBase.New(view)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Localization
    Public Enum GridStringId
        MenuColumnSortAscending
        MenuColumnSortDescending
        MenuColumnClearSorting
        MenuColumnGroup
        MenuColumnUnGroup
        MenuColumnGroupBox
        MenuColumnGroupByExpander
        MenuColumnGroupBoxCustomization
        MenuColumnColumnCustomization
        MenuColumnRemoveColumn
        MenuColumnBestFit
        MenuColumnBestFitAllColumns
        MenuColumnFind
        MenuColumnFilterEditor
    End Enum

    Public Class GridLocalizer
        Private Shared ReadOnly Texts As New Dictionary(Of GridStringId, String) From {
            {GridStringId.MenuColumnSortAscending, "Sort Ascending"}, {GridStringId.MenuColumnSortDescending, "Sort Descending"},
            {GridStringId.MenuColumnClearSorting, "Clear Sorting"}, {GridStringId.MenuColumnGroupBox, "Group By Box"},
            {GridStringId.MenuColumnRemoveColumn, "Hide This Column"}, {GridStringId.MenuColumnBestFit, "Best Fit"},
            {GridStringId.MenuColumnBestFitAllColumns, "Best Fit (all columns)"}, {GridStringId.MenuColumnFind, "Find Panel"}}
        ''' <summary>
        ''' Only eight ids have English texts here. Any other id, such as MenuColumnGroup, comes
        ''' back as its enum name, for example "MenuColumnGroup". The real GridLocalizer has a text
        ''' for every id.
        ''' </summary>
        Public Shared Function GetText(id As GridStringId) As String
            Dim s As String = Nothing
            Return If(Texts.TryGetValue(id, s), s, id.ToString())
        End Function
    End Class
End Namespace
