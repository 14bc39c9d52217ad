' Shows a DataTable as a pick list in a DevExpress grid and hands back the key, short text and
' long text of the rows the user chooses. A caller first calls Run with the preselected IDs, the
' table and a saved layout string. It then calls OnShowing when the control appears, which
' restores size and column widths and reselects those IDs. When OnGridDoubleClick fires, or when
' the user confirms, the caller runs GetSelectedValue and reads ValueID, Value, ValueLong and
' ValueModel. A collapsible settings panel mirrors the grid's find-panel options in editors, and
' their handlers write each change straight back to gvHelp.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.Data.Filtering

Public Class ucGridHelp

    ''' <summary>
    ''' Set to True only while InitData copies grid options into the editors, so every change
    ''' handler returns early instead of writing the values back to gvHelp, calling InitValues or
    ''' reapplying the find filter.
    ''' </summary>
    Dim updateValues As Boolean = False
    Private _ValueID As String    'Key-Id aus erster Spalte
    Private _Value As String      'Werte aus zweiten Spalte
    ''' <summary>
    ''' Comma-separated third-column values of the selected rows, filled only when the grid has more
    ''' than two columns.
    ''' </summary>
    Private _ValueLong As String
    ''' <summary>
    ''' Source table bound to the grid by RefreshGrid; column 0 is taken as the key, column 1 as the
    ''' short text and column 2 as the long text.
    ''' </summary>
    Private _dt As DataTable
    ''' <summary>
    ''' Layout string: OnShowing reads it as semicolon-separated numbers, and GetSelectedValue
    ''' replaces it with the current column widths from getModel.
    ''' </summary>
    Private _ModelValue As String
    ''' <summary>
    ''' Raised for a double-click inside a data row or for Enter on a data row, so the host can
    ''' close the list and call GetSelectedValue.
    ''' </summary>
    Public Event OnGridDoubleClick()


    Public WriteOnly Property SkinName As String
        Set(value As String)
            LookAndFeel.SkinName = value
        End Set
    End Property

    ''' <summary>
    ''' The mode is always set to CheckBoxRowSelect, but check boxes and multiple selection apply
    ''' only when the value is True.
    ''' </summary>
    Public WriteOnly Property ValueMultiselect As Boolean
        Set(value As Boolean)
            gvHelp.OptionsSelection.MultiSelect = value
            gvHelp.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End Set
    End Property


    ''' <summary>
    ''' Before GetSelectedValue this holds the IDs passed to Run, which OnShowing uses for
    ''' preselection; afterwards it holds the chosen keys.
    ''' </summary>
    Public ReadOnly Property ValueID As String
        Get
            Return _ValueID

        End Get

    End Property
    Public ReadOnly Property Value As String
        Get
            Return _Value

        End Get

    End Property
    Public ReadOnly Property ValueLong As String
        Get
            Return _ValueLong

        End Get

    End Property
    Public ReadOnly Property ValueModel As String
        Get
            Return _ModelValue
        End Get
    End Property

    ''' <summary>
    ''' Exposes the grid control itself, so the host can change its view or data directly.
    ''' </summary>
    Public ReadOnly Property Grid As GridControl
        Get
            Return gcHelp
        End Get
    End Property
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        nbcSettings.OptionsNavPane.NavPaneState = NavPaneState.Collapsed
        ' If the product name contains "GALBEVIK", the find panel filters with Like and exact parsing
        ' and highlights matches, and the settings panel is hidden so this can't be changed.
        If Application.ProductName.ToUpper.Contains("GALBEVIK") Then
            gvHelp.OptionsFind.Behavior = FindPanelBehavior.Filter
            gvHelp.OptionsFind.Condition = FilterCondition.[Like]
            gvHelp.OptionsFind.ParserKind = FindPanelParserKind.Exact
            gvHelp.OptionsFind.HighlightFindResults = True
            nbcSettings.Visible = False
        End If
        ' Enum items must be loaded into the combo boxes before InitData later sets their
        ' EditValue to the grid's current options.
        InitEditors()
        Loadstring()
    End Sub

    ''' <summary>
    ''' Stores the inputs, rebuilds the columns from pDt, then fills the find-column combo from the
    ''' now visible columns and syncs the settings editors with the grid.
    ''' </summary>
    Public Function Run(pValueID As String, pDt As DataTable, pModelValue As String) As Boolean
        _ValueID = pValueID
        _dt = pDt
        _ModelValue = pModelValue

        RefreshGrid()
        ' GetColumn must run after RefreshGrid, because it lists VisibleColumns, which by then
        ' excludes the hidden key column and any _STANDART columns.
        InitData(GetColumn)

        Return False

    End Function

    ''' <summary>
    ''' Collects values from the underlying DataRow of every selected row handle, comma-joined in
    ''' selection order. Example: with multiselect and rows (7,"A","Alpha") and (9,"B","Beta")
    ''' selected, ValueID becomes "7,9", Value "A,B" and ValueLong "Alpha,Beta". It returns False
    ''' when no data row is selected.
    ''' </summary>
    Public Function GetSelectedValue() As Boolean
        Dim bOK As Boolean = False
        Dim row As Integer

        'Variable löschen
        _ValueID = ""
        _Value = ""
        _ValueLong = ""
        ' Captures the current column widths before the selection is read, so the caller can save
        ' the layout even when nothing is chosen.
        _ModelValue = getModel() 'Model-Grösse

        'gewählte Werte auslesen....
        Dim SelectedIndex() As Integer = gvHelp.GetSelectedRows()

        For i As Integer = 0 To SelectedIndex.Count - 1
            row = SelectedIndex(i)

            ' Negative handles such as group rows are skipped, and they do not count as a valid
            ' selection.
            If row >= 0 Then
                bOK = True
                ' The If adds a comma only between values, so a single row gives a plain value
                ' with no separator.
                _ValueID = _ValueID & If(_ValueID = "", "", ",") & gvHelp.GetDataRow(row)(0).ToString
                _Value = _Value & If(_Value = "", "", ",") & gvHelp.GetDataRow(row)(1).ToString
                If gvHelp.Columns.Count > 2 Then
                    _ValueLong = _ValueLong & If(_ValueLong = "", "", ",") & gvHelp.GetDataRow(row)(2).ToString
                End If
                If gvHelp.OptionsSelection.MultiSelect = False Then
                    'bei einfach Selection - nach ersten Record OK verlassen...
                    Exit For
                End If
            End If
        Next

        'Verlassen...
        Return bOK
    End Function

#Region "Grid"


    ''' <summary>
    ''' Rebinds the grid to _dt and sets captions, pinning and visibility per column; the loop
    ''' relies on gvHelp.Columns matching _dt.Columns by index after the binding.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim co As New C_LocStrings
        'Grid aufbauen
        gvHelp.Columns.Clear()

        ' Clearing the column filters and the find text keeps any filter from a previous table
        ' from hiding rows of the new one.
        gvHelp.ClearColumnsFilter()
        gvHelp.FindFilterText = ""
        gcHelp.DataSource = _dt

        With gvHelp
            For i As Integer = 0 To _dt.Columns.Count - 1
                Select Case _dt.Columns(i).ColumnName
                    ' Key, short and long text columns get localized captions and are pinned to
                    ' the left so they stay in view while scrolling sideways.
                    Case "NUMMER"
                        .Columns(i).Caption = co.GetString(_dt.Columns(i).ColumnName)
                        .Columns(i).Fixed = FixedStyle.Left
                    Case "KURZ", "SHORT"
                        .Columns(i).Caption = co.GetString(_dt.Columns(i).ColumnName)
                        .Columns(i).Fixed = FixedStyle.Left
                    Case "LANG", "LONG_", "LONG"
                        .Columns(i).Caption = co.GetString(_dt.Columns(i).ColumnName)
                        .Columns(i).Fixed = FixedStyle.Left
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = co.GetString(_dt.Columns(i).ColumnName)
                    Case "BEMERKUNG"
                        .Columns(i).Caption = co.GetString(_dt.Columns(i).ColumnName)
                    Case Else
                        ' Columns whose name starts with _STANDART are hidden; all other unknown
                        ' columns show their DataTable caption, or their name if that caption is
                        ' empty.
                        If _dt.Columns(i).ColumnName.StartsWith("_STANDART") Then
                            .Columns(i).Visible = False
                        Else
                            .Columns(i).Caption = If(_dt.Columns(i).Caption <> "", _dt.Columns(i).Caption, _dt.Columns(i).ColumnName)
                        End If
                End Select
                ' Grouping is disabled on every column, which keeps data rows at non-negative
                ' handles for selection and Enter handling.
                .Columns(i).OptionsColumn.AllowGroup = DefaultBoolean.False
            Next
            .Columns(0).Visible = False 'key wird nicht angezeigt
            .Columns(0).OptionsColumn.AllowMove = False
            .ClearGrouping()
        End With

        ' A delay of zero applies the find filter on every keystroke instead of after a pause.
        gvHelp.OptionsFind.FindDelay = 0
        gcHelp.ForceInitialize()
        defaulPositionSize()

    End Sub
    ''' <summary>
    ''' Restores the saved size and column widths and reselects the rows whose key display text
    ''' equals one of the comma-separated IDs in _ValueID. Any non-numeric or missing part of the
    ''' layout clears _ModelValue and falls back to the best-fit widths.
    ''' </summary>
    Public Sub OnShowing()


        'Array aufbauen...
        Dim ids() As String = Split(_ValueID, ",")
        Dim bFound As Boolean = False
        Dim bInit As Boolean = False
        Dim row As Integer

        'Grösse
        If _ModelValue <> "" Then
            ' Layout fields: index 0 is width, index 1 is height, and column widths start at index
            ' 4. Example: "800;600;0;0;40;120" on a two-column grid gives a control of 800×600
            ' with columns of 40 and 120.
            Dim ary = Split(_ModelValue, ";")
            'grösse anpassen bei updates (Änderungen)
            ReDim Preserve ary(3 + gvHelp.Columns.Count)

            If IsNumeric(ary(0)) Then
                Me.Width = CInt(ary(0))
            Else
                _ModelValue = ""
            End If
            If IsNumeric(ary(1)) Then
                Me.Height = CInt(ary(1))
            Else
                _ModelValue = ""
            End If

            For i As Integer = 0 To gvHelp.Columns.Count - 1
                If IsNumeric(ary(i + 4)) Then
                    gvHelp.Columns(i).Width = CInt(ary(i + 4))
                Else
                    _ModelValue = ""
                End If
            Next

            ' The fallback resets only the column widths; a width or height that was already
            ' applied from valid fields stays.
            If _ModelValue = "" Then
                defaulPositionSize()
            End If

        Else
            defaulPositionSize()
        End If

        'Suche
        'AfterInitialArray...
        For arcount = 0 To UBound(ids)

            ' Searches the hidden key column from row 0 by its displayed text; Int32.MinValue
            ' means no match.
            Dim located As Integer = gvHelp.LocateByDisplayText(0, gvHelp.Columns(0), ids(arcount))
            If located <> Int32.MinValue Then
                row = located
                ' Existing selections are cleared only when the first ID is found, so if no ID
                ' matches, the grid keeps its earlier selection.
                If bInit = False Then
                    bInit = True
                    'Alle selektierten löschen...
                    For i As Integer = gvHelp.SelectedRowsCount - 1 To 0 Step -1
                        gvHelp.UnselectRow(gvHelp.GetSelectedRows()(i))
                    Next
                End If
                gvHelp.SelectRow(row)
                bFound = True
            End If
        Next
        If bFound Then
            ' The focus goes to the last matched row, which is scrolled into view.
            gvHelp.FocusedRowHandle = row
            gvHelp.MakeRowVisible(row, False)

        End If
        gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False

        gvHelp.Focus()

        Dim foundControls() As Control
        ' Looks for a child control named FindControl at any depth and puts the keyboard focus
        ' into the first one found, so the user can start typing a search at once.
        foundControls = gvHelp.GridControl.Controls.Find("FindControl", True)
        If UBound(foundControls) >= 0 Then
            foundControls(0).Focus()
        End If

    End Sub

    ''' <summary>
    ''' Joins all column widths, including the hidden key column, with semicolons in column order.
    ''' Example: widths 40, 120 and 200 give "40;120;200".
    ''' </summary>
    Public Function getModel() As String
        Dim temp As String = ""
        For i As Integer = 0 To gvHelp.Columns.Count - 1
            temp = temp & If(temp = "", "", ";") & CStr(gvHelp.Columns(i).Width)
        Next
        getModel = temp
    End Function

    Private Sub gvHelp_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvHelp.PopupMenuShowing
        ' Replaces the whole column header menu with one item that resets the columns to their
        ' best-fit widths.
        If e.MenuType = GridMenuType.Column Then
            Dim menu As GridViewColumnMenu = e.Menu
            menu.Items.Clear()
            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Auf ursprüngliche Größe und Stellung zurücksetzen.", Sub() defaulPositionSize()))
        End If
    End Sub
    Private Sub gvHelp_DoubleClick(sender As Object, e As EventArgs) Handles gvHelp.DoubleClick
        Dim view As GridView = CType(sender, GridView)
        'Prüfen, ob eine Zeile ist oder leer ist
        'geklickte Position ermitteln
        Dim p As Point = view.GridControl.PointToClient(MousePosition)
        ' The hit test on the current mouse position keeps double-clicks on headers, the find
        ' panel or empty space from raising the event.
        Dim hi As GridHitInfo = view.CalcHitInfo(p)
        If hi.InRow = False Then
            Exit Sub
        End If
        'Klick aufzeichnen
        RaiseEvent OnGridDoubleClick()

    End Sub
    Private Sub gcHelp_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcHelp.ProcessGridKey
        If e.KeyCode = Keys.Enter Then
            ' Only a data row counts; group rows and an empty grid have negative handles.
            If gvHelp.FocusedRowHandle >= 0 Then
                'Klick aufzeichnen
                RaiseEvent OnGridDoubleClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sizes each column to its best width from the current data; the control's width and height
    ''' are left unchanged.
    ''' </summary>
    Private Sub defaulPositionSize()
        Dim totalWidth As Integer
        For i As Integer = 0 To gvHelp.Columns.Count - 1
            gvHelp.Columns(i).Width = gvHelp.Columns(i).GetBestWidth
            totalWidth += gvHelp.Columns(i).Width
        Next
    End Sub
#End Region

#Region "Display Settings"


    ''' <summary>
    ''' Builds the find-column choices: "*" for all columns, then for each visible column every run
    ''' from that column to the last, with captions and field names joined by semicolons. Example:
    ''' columns A, B and C give "*", A, A;B, A;B;C, B, B;C and C, so n columns give 1 + n(n+1)/2
    ''' items.
    ''' </summary>
    Private Function GetColumn() As List(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem)
        Dim col As GridColumnReadOnlyCollection = gvHelp.VisibleColumns
        Dim FindFilterColumnsData As New List(Of ImageComboBoxItem)
        FindFilterColumnsData.Add(New ImageComboBoxItem("*", "*"))
        For i As Integer = 0 To col.Count - 1
            Dim Bezeichnung As String = col(i).GetCaption
            Dim FindFilterValue As String = col(i).FieldName
            For icounter = i To col.Count - 1
                If icounter <> i Then
                    Bezeichnung = Bezeichnung & String.Format(";{0}", col(icounter).GetCaption)
                    FindFilterValue = FindFilterValue & String.Format(";{0}", col(icounter).FieldName)
                End If
                FindFilterColumnsData.Add(New ImageComboBoxItem(Bezeichnung, FindFilterValue, -1))
            Next
        Next
        Return FindFilterColumnsData
    End Function
    ''' <summary>
    ''' Enables only the editors that matter for the current options. The close button applies only
    ''' when the panel is not always visible; the clear and find buttons only outside Search
    ''' behavior; the navigation buttons only in Search behavior.
    ''' </summary>
    Private Sub InitValues()
        Dim v As Boolean = gvHelp.OptionsFind.Behavior = FindPanelBehavior.Search
        ceAlwaysVisible.Enabled = gvHelp.OptionsFind.AllowFindPanel
        ' With the find panel turned off, "always visible" is also unchecked and the panel is
        ' hidden; otherwise the panel is shown.
        If Not gvHelp.OptionsFind.AllowFindPanel Then
            ceAlwaysVisible.Checked = False
            gvHelp.HideFindPanel()
        Else
            gvHelp.ShowFindPanel()
        End If
        ceShowCloseButton.Enabled = Not gvHelp.OptionsFind.AlwaysVisible
        ceShowClearButton.Enabled = Not v
        ceShowFindButton.Enabled = Not v
        ceShowNavButtons.Enabled = v
    End Sub
    Private Sub InitEditors()
        ' Fills each combo with one item per enum value, titled through
        ' dxEnumHelper.EnumTitlesKeeper, with the enum value itself as the item value.
        For Each item As FindMode In [Enum].GetValues(GetType(FindMode))
            icbFindMode.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FindMode).GetTitle(item), item, -1))
        Next
        For Each item As FindPanelBehavior In [Enum].GetValues(GetType(FindPanelBehavior))
            icbFindPanelBehavior.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FindPanelBehavior).GetTitle(item), item, -1))
        Next
        For Each item As FindPanelParserKind In [Enum].GetValues(GetType(FindPanelParserKind))
            icbParserKind.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FindPanelParserKind).GetTitle(item), item, -1))
        Next
        For Each item As FilterCondition In [Enum].GetValues(GetType(FilterCondition))
            icbFilterCondition.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FilterCondition).GetTitle(item), item, -1))
        Next
    End Sub


    ''' <summary>
    ''' Replaces the captions of the settings panel with strings from C_LocStrings, passing each key
    ''' together with the caption the control has already.
    ''' </summary>
    Private Sub Loadstring()
        Dim lc As New C_LocStrings

        nvgSettings.Caption = lc.GetString("GridFindPanelSettings", nvgSettings.Caption)
        lciFindPanelBehavior.Text = lc.GetString("FindPanelBehavior", lciFindPanelBehavior.Text)
        lciParserKind.Text = lc.GetString("ParserKind", lciParserKind.Text)
        lciFilterCondition.Text = lc.GetString("FilterCondition", lciFilterCondition.Text)

        lgOptions.Text = lc.GetString("Options", lgOptions.Text)
        ceAllowFindFilter.Text = lc.GetString("AllowFindFilter", ceAllowFindFilter.Text)
        ceAlwaysVisible.Text = lc.GetString("AlwaysVisible", ceAlwaysVisible.Text)
        ceClearFind.Text = lc.GetString("ClearFind", ceClearFind.Text)
        ceHighlightFindResults.Text = lc.GetString("HighlightFindResults", ceHighlightFindResults.Text)
        ceSearchInPreview.Text = lc.GetString("SearchInPreview", ceSearchInPreview.Text)
        lgVisibility.Text = lc.GetString("Visibility", lgVisibility.Text)
        ceShowCloseButton.Text = lc.GetString("ShowCloseButton", ceShowCloseButton.Text)
        ceShowClearButton.Text = lc.GetString("ShowClearButton", ceShowClearButton.Text)
        ceShowFindButton.Text = lc.GetString("ShowFindButton", ceShowFindButton.Text)
        ceShowNavButtons.Text = lc.GetString("ShowNavButtons", ceShowNavButtons.Text)
        lgFind.Text = lc.GetString("Find", lgFind.Text)
        lciFindDelay.Text = lc.GetString("FindDelay", lciFindDelay.Text)
        lciFindFilterColumns.Text = lc.GetString("FindFilterColumns", lciFindFilterColumns.Text)
        lciFindMode.Text = lc.GetString("FindMode", lciFindMode.Text)

    End Sub

    ''' <summary>
    ''' Loads the given column choices and then copies every find option from gvHelp into its
    ''' editor. updateValues stays True meanwhile, so the editors' change events do not write back,
    ''' then InitValues sets which editors are enabled.
    ''' </summary>
    Public Sub InitData(findFilterColumns As List(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem))
        cbFindFilterColumns.Properties.Items.Clear()
        cbFindFilterColumns.Properties.Items.AddRange(findFilterColumns)
        updateValues = True
        icbFindPanelBehavior.EditValue = gvHelp.OptionsFind.Behavior
        ceAllowFindFilter.Checked = gvHelp.OptionsFind.AllowFindPanel
        ceAlwaysVisible.Checked = gvHelp.OptionsFind.AlwaysVisible
        ceClearFind.Checked = gvHelp.OptionsFind.ClearFindOnClose
        ceHighlightFindResults.Checked = gvHelp.OptionsFind.HighlightFindResults
        ceShowCloseButton.Checked = gvHelp.OptionsFind.ShowCloseButton
        seFindDelay.Value = gvHelp.OptionsFind.FindDelay
        cbFindFilterColumns.EditValue = gvHelp.OptionsFind.FindFilterColumns
        icbFindMode.EditValue = gvHelp.OptionsFind.FindMode
        ceShowClearButton.Checked = gvHelp.OptionsFind.ShowClearButton
        ceShowFindButton.Checked = gvHelp.OptionsFind.ShowFindButton
        ceShowNavButtons.Checked = gvHelp.OptionsFind.ShowSearchNavButtons
        ceSearchInPreview.Checked = gvHelp.OptionsFind.SearchInPreview
        icbParserKind.EditValue = gvHelp.OptionsFind.ParserKind
        icbFilterCondition.EditValue = gvHelp.OptionsFind.Condition
        updateValues = False
        InitValues()
    End Sub

    Private Sub ceAllowFindFilter_CheckedChanged(sender As Object, e As System.EventArgs) Handles ceAllowFindFilter.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        ' Each handler returns early during InitData, when the grid is missing, or when the sender
        ' is not the expected editor type.
        If updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing Then
            Return
        End If
        gvHelp.OptionsFind.AllowFindPanel = edit.Checked
        InitValues()
    End Sub

    Private Sub ceAlwaysVisible_CheckedChanged(sender As Object, e As EventArgs) Handles ceAlwaysVisible.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.AlwaysVisible = edit.Checked
        InitValues()
    End Sub

    Private Sub ceClearFind_CheckedChanged(sender As Object, e As EventArgs) Handles ceClearFind.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.ClearFindOnClose = edit.Checked
    End Sub

    Private Sub ceHighlightFindResults_CheckedChanged(sender As Object, e As EventArgs) Handles ceHighlightFindResults.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.HighlightFindResults = edit.Checked
    End Sub

    Private Sub ceShowCloseButton_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowCloseButton.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.ShowCloseButton = edit.Checked
    End Sub

    Private Sub seFindDelay_EditValueChanged(sender As Object, e As EventArgs) Handles seFindDelay.EditValueChanged
        Dim edit As SpinEdit = TryCast(sender, SpinEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        ' The spin value is converted to Int32 because FindDelay is an integer number of
        ' milliseconds.
        gvHelp.OptionsFind.FindDelay = Convert.ToInt32(edit.Value)
    End Sub

    Private Sub cbFindFilterColumns_EditValueChanged(sender As Object, e As EventArgs) Handles cbFindFilterColumns.EditValueChanged
        Dim edit As BaseEdit = TryCast(sender, BaseEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        ' Formatting EditValue turns a null value into an empty string; otherwise it stores the
        ' selected field-name list such as "A;B".
        gvHelp.OptionsFind.FindFilterColumns = String.Format("{0}", edit.EditValue)
        RefreshFindFilter()
    End Sub

    ''' <summary>
    ''' Clearing and then reapplying the same find text makes the grid run the search again under
    ''' the changed options.
    ''' </summary>
    Private Sub RefreshFindFilter()
        Dim findText As String = gvHelp.FindFilterText
        gvHelp.ApplyFindFilter(String.Empty)
        gvHelp.ApplyFindFilter(findText)
    End Sub

    Private Sub icbFindMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icbFindMode.SelectedIndexChanged
        Dim edit As BaseEdit = TryCast(sender, BaseEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.FindMode = DirectCast(edit.EditValue, FindMode)
    End Sub

    Private Sub ceShowClearButton_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowClearButton.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.ShowClearButton = edit.Checked
    End Sub

    Private Sub ceShowFindButton_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowFindButton.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.ShowFindButton = edit.Checked
    End Sub

    Private Sub ceShowNavButtons_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowNavButtons.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.ShowSearchNavButtons = edit.Checked
    End Sub

    Private Sub ceSearchInPreview_CheckedChanged(sender As Object, e As EventArgs) Handles ceSearchInPreview.CheckedChanged
        Dim edit As CheckEdit = TryCast(sender, CheckEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        ' Turning on search in the preview also shows the preview section, so hits found there can
        ' be seen.
        gvHelp.OptionsView.ShowPreview = edit.Checked
        gvHelp.OptionsFind.SearchInPreview = edit.Checked

    End Sub

    Private Sub icbFindPanelBehavior_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icbFindPanelBehavior.SelectedIndexChanged
        Dim edit As BaseEdit = TryCast(sender, BaseEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        ' InitValues follows because the Search and Filter behaviors enable different button
        ' editors.
        gvHelp.OptionsFind.Behavior = DirectCast(edit.EditValue, FindPanelBehavior)
        InitValues()
    End Sub

    Private Sub icbParserKind_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icbParserKind.SelectedIndexChanged
        Dim edit As BaseEdit = TryCast(sender, BaseEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        gvHelp.OptionsFind.ParserKind = DirectCast(edit.EditValue, FindPanelParserKind)
        RefreshFindFilter()
    End Sub

    Private Sub icbFilterCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icbFilterCondition.SelectedIndexChanged
        Dim edit As BaseEdit = TryCast(sender, BaseEdit)
        If (updateValues OrElse gvHelp Is Nothing OrElse edit Is Nothing) Then
            Return
        End If
        ' Changing the match condition reapplies the find filter, so rows already filtered with
        ' the old condition are updated.
        gvHelp.OptionsFind.Condition = DirectCast(edit.EditValue, FilterCondition)
        RefreshFindFilter()
    End Sub

#End Region
End Class
