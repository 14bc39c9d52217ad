Partial Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(7, 19)
        Me.LabelControl12.TabIndex = 21
        Me.LabelControl12.Text = "s"
        '
        'ucnAustoSyncInterval
        '
        Me.ucnAustoSyncInterval.Location = New System.Drawing.Point(160, 90)
        Me.ucnAustoSyncInterval.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAustoSyncInterval.Name = "ucnAustoSyncInterval"
        Me.ucnAustoSyncInterval.Size = New System.Drawing.Size(180, 40)
        Me.ucnAustoSyncInterval.TabIndex = 20
        Me.ucnAustoSyncInterval.ValueCaption = "Aufzeichnungsintervall"
        Me.ucnAustoSyncInterval.ValueCaptionVisible = False
        Me.ucnAustoSyncInterval.ValueLongVisible = False
        Me.ucnAustoSyncInterval.ValueWidth = 180
        Me.ucnAustoSyncInterval.ValueZoom = 140
        '
        'uccAutoSync
        '
        Me.uccAutoSync.Location = New System.Drawing.Point(10, 10)
        Me.uccAutoSync.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAutoSync.Name = "uccAutoSync"
        Me.uccAutoSync.Size = New System.Drawing.Size(476, 40)
        Me.uccAutoSync.TabIndex = 19
        Me.uccAutoSync.ValueCaption = "AutoSync. aktiv"
        Me.uccAutoSync.ValueZoom = 140
        '
        'xtpMapConfig
        '
        Me.xtpMapConfig.Controls.Add(Me.xtcKarte)
        Me.xtpMapConfig.Name = "xtpMapConfig"
        Me.xtpMapConfig.Size = New System.Drawing.Size(806, 505)
        Me.xtpMapConfig.Text = "Karten"
        '
        'xtcKarte
        '
        Me.xtcKarte.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.xtcKarte.AppearancePage.Header.Options.UseFont = True
        Me.xtcKarte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcKarte.Location = New System.Drawing.Point(0, 0)
        Me.xtcKarte.Name = "xtcKarte"
        Me.xtcKarte.SelectedTabPage = Me.xtpTop50
        Me.xtcKarte.Size = New System.Drawing.Size(806, 505)
        Me.xtcKarte.TabIndex = 36
        Me.xtcKarte.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpTop50, Me.xtpSwiss, Me.xtpGmap, Me.xtpGPS, Me.xtpLogiball})
        '
        'xtpTop50
        '
        Me.xtpTop50.Controls.Add(Me.gcTop50)
        Me.xtpTop50.Name = "xtpTop50"
        Me.xtpTop50.Size = New System.Drawing.Size(804, 470)
        Me.xtpTop50.Text = "Top 50        "
        '
        'gcTop50
        '
        Me.gcTop50.Controls.Add(Me.gcDetailTop50)
        Me.gcTop50.Controls.Add(Me.gcMapName)
        Me.gcTop50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTop50.Location = New System.Drawing.Point(0, 0)
        Me.gcTop50.Name = "gcTop50"
        Me.gcTop50.ShowCaption = False
        Me.gcTop50.Size = New System.Drawing.Size(804, 470)
        Me.gcTop50.TabIndex = 0
        Me.gcTop50.Text = "GroupControl1"
        '
        'gcDetailTop50
        '
        Me.gcDetailTop50.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcDetailTop50.Location = New System.Drawing.Point(455, 15)
        Me.gcDetailTop50.MainView = Me.gvDetailTop50
        Me.gcDetailTop50.Name = "gcDetailTop50"
        Me.gcDetailTop50.Size = New System.Drawing.Size(350, 365)
        Me.gcDetailTop50.TabIndex = 36
        Me.gcDetailTop50.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDetailTop50})
        '
        'gvDetailTop50
        '
        Me.gvDetailTop50.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvDetailTop50.Appearance.Row.Options.UseFont = True
        Me.gvDetailTop50.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvDetailTop50.Appearance.ViewCaption.Options.UseFont = True
        Me.gvDetailTop50.GridControl = Me.gcDetailTop50
        Me.gvDetailTop50.Name = "gvDetailTop50"
        Me.gvDetailTop50.OptionsPrint.PrintFilterInfo = True
        Me.gvDetailTop50.OptionsView.ColumnAutoWidth = False
        Me.gvDetailTop50.OptionsView.ShowColumnHeaders = False
        Me.gvDetailTop50.OptionsView.ShowGroupPanel = False
        Me.gvDetailTop50.OptionsView.ShowIndicator = False
        Me.gvDetailTop50.OptionsView.ShowViewCaption = True
        Me.gvDetailTop50.ViewCaption = "Anzeige auf Karte"
        '
        'gcMapName
        '
        Me.gcMapName.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcMapName.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcMapName.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcMapName.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcMapName.Location = New System.Drawing.Point(10, 15)
        Me.gcMapName.MainView = Me.gvMapName
        Me.gcMapName.Name = "gcMapName"
        Me.gcMapName.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riDelete, Me.riValue, Me.riSum})
        Me.gcMapName.Size = New System.Drawing.Size(435, 365)
        Me.gcMapName.TabIndex = 35
        Me.gcMapName.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMapName})
        '
        'gvMapName
        '
        Me.gvMapName.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvMapName.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvMapName.Appearance.Row.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.5!)
        Me.gvMapName.Appearance.Row.Options.UseFont = True
        Me.gvMapName.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvMapName.Appearance.ViewCaption.Options.UseFont = True
        Me.gvMapName.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.COL_CHECK, Me.COL_NAME})
        Me.gvMapName.GridControl = Me.gcMapName
        Me.gvMapName.Name = "gvMapName"
        Me.gvMapName.OptionsCustomization.AllowColumnMoving = False
        Me.gvMapName.OptionsNavigation.AutoFocusNewRow = True
        Me.gvMapName.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvMapName.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvMapName.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvMapName.OptionsView.ShowGroupPanel = False
        Me.gvMapName.OptionsView.ShowViewCaption = True
        Me.gvMapName.ViewCaption = "Top50 Karte"
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = " "
        Me.GridColumn20.ColumnEdit = Me.riDelete
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.ShowCaption = False
        Me.GridColumn20.OptionsColumn.TabStop = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 0
        Me.GridColumn20.Width = 77
        '
        'riDelete
        '
        Me.riDelete.AutoHeight = False
        Me.riDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.riDelete.Name = "riDelete"
        Me.riDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'COL_CHECK
        '
        Me.COL_CHECK.Caption = "ID"
        Me.COL_CHECK.FieldName = "CHECK"
        Me.COL_CHECK.Name = "COL_CHECK"
        Me.COL_CHECK.UnboundType = DevExpress.Data.UnboundColumnType.[Object]
        Me.COL_CHECK.Visible = True
        Me.COL_CHECK.VisibleIndex = 1
        Me.COL_CHECK.Width = 81
        '
        'COL_NAME
        '
        Me.COL_NAME.Caption = "Name"
        Me.COL_NAME.FieldName = "NAME"
        Me.COL_NAME.Name = "COL_NAME"
        Me.COL_NAME.Visible = True
        Me.COL_NAME.VisibleIndex = 2
        Me.COL_NAME.Width = 286
        '
        'riValue
        '
        Me.riValue.AutoHeight = False
        Me.riValue.DisplayFormat.FormatString = "##0"
        Me.riValue.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riValue.EditFormat.FormatString = "##0"
        Me.riValue.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riValue.Mask.EditMask = "##0"
        Me.riValue.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.riValue.Name = "riValue"
        Me.riValue.ValidateOnEnterKey = True
        '
        'riSum
        '
        Me.riSum.AutoHeight = False
        Me.riSum.DisplayFormat.FormatString = "n2"
        Me.riSum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riSum.EditFormat.FormatString = "n2"
        Me.riSum.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riSum.Mask.EditMask = "n2"
        Me.riSum.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.riSum.Name = "riSum"
        Me.riSum.ValidateOnEnterKey = True
        '
        'xtpSwiss
        '
        Me.xtpSwiss.Controls.Add(Me.gcSwiss)
        Me.xtpSwiss.Name = "xtpSwiss"
        Me.xtpSwiss.Size = New System.Drawing.Size(804, 470)
        Me.xtpSwiss.Text = "Swiss Map       "
        '
        'gcSwiss
        '
        Me.gcSwiss.Controls.Add(Me.gcDetail)
        Me.gcSwiss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSwiss.Location = New System.Drawing.Point(0, 0)
        Me.gcSwiss.Name = "gcSwiss"
        Me.gcSwiss.ShowCaption = False
        Me.gcSwiss.Size = New System.Drawing.Size(804, 470)
        Me.gcSwiss.TabIndex = 0
        Me.gcSwiss.Text = "GroupControl1"
        '
        'gcDetail
        '
        Me.gcDetail.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcDetail.Location = New System.Drawing.Point(10, 10)
        Me.gcDetail.MainView = Me.gvDetail
        Me.gcDetail.Name = "gcDetail"
        Me.gcDetail.Size = New System.Drawing.Size(541, 370)
        Me.gcDetail.TabIndex = 31
        Me.gcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDetail})
        '
        'gvDetail
        '
        Me.gvDetail.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvDetail.Appearance.Row.Options.UseFont = True
        Me.gvDetail.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvDetail.Appearance.ViewCaption.Options.UseFont = True
        Me.gvDetail.GridControl = Me.gcDetail
        Me.gvDetail.Name = "gvDetail"
        Me.gvDetail.OptionsPrint.PrintFilterInfo = True
        Me.gvDetail.OptionsView.ColumnAutoWidth = False
        Me.gvDetail.OptionsView.ShowColumnHeaders = False
        Me.gvDetail.OptionsView.ShowGroupPanel = False
        Me.gvDetail.OptionsView.ShowIndicator = False
        Me.gvDetail.OptionsView.ShowViewCaption = True
        Me.gvDetail.ViewCaption = "Anzeige auf Karte"
        '
        'xtpGmap
        '
        Me.xtpGmap.Controls.Add(Me.gcGmap)
        Me.xtpGmap.Name = "xtpGmap"
        Me.xtpGmap.Size = New System.Drawing.Size(804, 470)
        Me.xtpGmap.Text = "GMap         "
        '
        'gcGmap
        '
        Me.gcGmap.Controls.Add(Me.LabelControl6)
        Me.gcGmap.Controls.Add(Me.uccGMapPOIDrag)
        Me.gcGmap.Controls.Add(Me.lcMapNotRefresh)
        Me.gcGmap.Controls.Add(Me.uccGMapNotRefresh)
        Me.gcGmap.Controls.Add(Me.gcMapLabel)
        Me.gcGmap.Controls.Add(Me.lcTooltipAlways)
        Me.gcGmap.Controls.Add(Me.uccGMapTooltipAlways)
        Me.gcGmap.Controls.Add(Me.sbImportMapCache)
        Me.gcGmap.Controls.Add(Me.sbExportMapCache)
        Me.gcGmap.Controls.Add(Me.lcGMapLargeIcon)
        Me.gcGmap.Controls.Add(Me.uccGMapLargeIcon)
        Me.gcGmap.Controls.Add(Me.gcRefreshIntervall)
        Me.gcGmap.Controls.Add(Me.gcTooltip)
        Me.gcGmap.Controls.Add(Me.gcZoom)
        Me.gcGmap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGmap.Location = New System.Drawing.Point(0, 0)
        Me.gcGmap.Name = "gcGmap"
        Me.gcGmap.ShowCaption = False
        Me.gcGmap.Size = New System.Drawing.Size(804, 470)
        Me.gcGmap.TabIndex = 0
        Me.gcGmap.Text = "GroupControl1"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(585, 265)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(129, 38)
        Me.LabelControl6.TabIndex = 49
        Me.LabelControl6.Text = "Polter verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erlauben"
        '
        'uccGMapPOIDrag
        '
        Me.uccGMapPOIDrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccGMapPOIDrag.Location = New System.Drawing.Point(760, 270)
        Me.uccGMapPOIDrag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccGMapPOIDrag.Name = "uccGMapPOIDrag"
        Me.uccGMapPOIDrag.Size = New System.Drawing.Size(40, 40)
        Me.uccGMapPOIDrag.TabIndex = 48
        Me.uccGMapPOIDrag.ValueAlignRight = True
        Me.uccGMapPOIDrag.ValueCaption = "GMapLargeIcon"
        Me.uccGMapPOIDrag.ValueLongVisible = False
        Me.uccGMapPOIDrag.ValueNoCaption = True
        Me.uccGMapPOIDrag.ValueZoom = 140
        '
        'lcMapNotRefresh
        '
        Me.lcMapNotRefresh.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcMapNotRefresh.Appearance.Options.UseFont = True
        Me.lcMapNotRefresh.Location = New System.Drawing.Point(585, 190)
        Me.lcMapNotRefresh.Name = "lcMapNotRefresh"
        Me.lcMapNotRefresh.Size = New System.Drawing.Size(163, 57)
        Me.lcMapNotRefresh.TabIndex = 47
        Me.lcMapNotRefresh.Text = "Karte nicht verschieben " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bei interaktion " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit T" &
    "abelle oder Karte"
        '
        'uccGMapNotRefresh
        '
        Me.uccGMapNotRefresh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccGMapNotRefresh.Location = New System.Drawing.Point(760, 200)
        Me.uccGMapNotRefresh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccGMapNotRefresh.Name = "uccGMapNotRefresh"
        Me.uccGMapNotRefresh.Size = New System.Drawing.Size(40, 40)
        Me.uccGMapNotRefresh.TabIndex = 46
        Me.uccGMapNotRefresh.ValueAlignRight = True
        Me.uccGMapNotRefresh.ValueCaption = "GMapLargeIcon"
        Me.uccGMapNotRefresh.ValueLongVisible = False
        Me.uccGMapNotRefresh.ValueNoCaption = True
        Me.uccGMapNotRefresh.ValueZoom = 140
        '
        'gcMapLabel
        '
        Me.gcMapLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcMapLabel.Location = New System.Drawing.Point(295, 265)
        Me.gcMapLabel.MainView = Me.gvMapLabel
        Me.gcMapLabel.Name = "gcMapLabel"
        Me.gcMapLabel.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ribeDelGmapLabel, Me.rilueGmapLabelCol})
        Me.gcMapLabel.Size = New System.Drawing.Size(280, 205)
        Me.gcMapLabel.TabIndex = 45
        Me.gcMapLabel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMapLabel})
        '
        'gvMapLabel
        '
        Me.gvMapLabel.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvMapLabel.Appearance.Row.Options.UseFont = True
        Me.gvMapLabel.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvMapLabel.Appearance.ViewCaption.Options.UseFont = True
        Me.gvMapLabel.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLabelDel, Me.colLabelField, Me.colLabelName})
        Me.gvMapLabel.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvMapLabel.GridControl = Me.gcMapLabel
        Me.gvMapLabel.Name = "gvMapLabel"
        Me.gvMapLabel.OptionsCustomization.AllowColumnMoving = False
        Me.gvMapLabel.OptionsCustomization.AllowFilter = False
        Me.gvMapLabel.OptionsCustomization.AllowGroup = False
        Me.gvMapLabel.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvMapLabel.OptionsCustomization.AllowSort = False
        Me.gvMapLabel.OptionsMenu.EnableColumnMenu = False
        Me.gvMapLabel.OptionsNavigation.AutoFocusNewRow = True
        Me.gvMapLabel.OptionsPrint.PrintFilterInfo = True
        Me.gvMapLabel.OptionsView.ColumnAutoWidth = False
        Me.gvMapLabel.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvMapLabel.OptionsView.ShowColumnHeaders = False
        Me.gvMapLabel.OptionsView.ShowGroupPanel = False
        Me.gvMapLabel.OptionsView.ShowIndicator = False
        Me.gvMapLabel.OptionsView.ShowViewCaption = True
        Me.gvMapLabel.ViewCaption = "Anzeige auf Karte"
        '
        'colLabelDel
        '
        Me.colLabelDel.Caption = "Loschen"
        Me.colLabelDel.ColumnEdit = Me.ribeDelGmapLabel
        Me.colLabelDel.Name = "colLabelDel"
        Me.colLabelDel.OptionsColumn.ShowCaption = False
        Me.colLabelDel.Visible = True
        Me.colLabelDel.VisibleIndex = 0
        '
        'ribeDelGmapLabel
        '
        Me.ribeDelGmapLabel.AutoHeight = False
        Me.ribeDelGmapLabel.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.ribeDelGmapLabel.Name = "ribeDelGmapLabel"
        Me.ribeDelGmapLabel.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colLabelField
        '
        Me.colLabelField.Caption = "FIELD"
        Me.colLabelField.FieldName = "FIELD"
        Me.colLabelField.Name = "colLabelField"
        '
        'colLabelName
        '
        Me.colLabelName.Caption = "Name"
        Me.colLabelName.ColumnEdit = Me.rilueGmapLabelCol
        Me.colLabelName.FieldName = "FIELD"
        Me.colLabelName.Name = "colLabelName"
        Me.colLabelName.Visible = True
        Me.colLabelName.VisibleIndex = 1
        '
        'rilueGmapLabelCol
        '
        Me.rilueGmapLabelCol.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.rilueGmapLabelCol.Appearance.Options.UseFont = True
        Me.rilueGmapLabelCol.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.rilueGmapLabelCol.AppearanceDropDown.Options.UseFont = True
        Me.rilueGmapLabelCol.AutoHeight = False
        Me.rilueGmapLabelCol.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rilueGmapLabelCol.DisplayMember = "NAME"
        Me.rilueGmapLabelCol.Name = "rilueGmapLabelCol"
        Me.rilueGmapLabelCol.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.rilueGmapLabelCol.ValidateOnEnterKey = True
        Me.rilueGmapLabelCol.ValueMember = "FIELD"
        '
        'lcTooltipAlways
        '
        Me.lcTooltipAlways.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcTooltipAlways.Appearance.Options.UseFont = True
        Me.lcTooltipAlways.Location = New System.Drawing.Point(585, 155)
        Me.lcTooltipAlways.Name = "lcTooltipAlways"
        Me.lcTooltipAlways.Size = New System.Drawing.Size(107, 19)
        Me.lcTooltipAlways.TabIndex = 44
        Me.lcTooltipAlways.Text = "Tooltips zeigen"
        '
        'uccGMapTooltipAlways
        '
        Me.uccGMapTooltipAlways.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccGMapTooltipAlways.Location = New System.Drawing.Point(760, 140)
        Me.uccGMapTooltipAlways.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccGMapTooltipAlways.Name = "uccGMapTooltipAlways"
        Me.uccGMapTooltipAlways.Size = New System.Drawing.Size(40, 40)
        Me.uccGMapTooltipAlways.TabIndex = 43
        Me.uccGMapTooltipAlways.ValueAlignRight = True
        Me.uccGMapTooltipAlways.ValueCaption = "GMapLargeIcon"
        Me.uccGMapTooltipAlways.ValueLongVisible = False
        Me.uccGMapTooltipAlways.ValueNoCaption = True
        Me.uccGMapTooltipAlways.ValueZoom = 140
        '
        'sbImportMapCache
        '
        Me.sbImportMapCache.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbImportMapCache.Appearance.Options.UseFont = True
        Me.sbImportMapCache.Location = New System.Drawing.Point(610, 410)
        Me.sbImportMapCache.Name = "sbImportMapCache"
        Me.sbImportMapCache.Size = New System.Drawing.Size(200, 60)
        Me.sbImportMapCache.TabIndex = 42
        Me.sbImportMapCache.Text = "Karte importieren"
        '
        'sbExportMapCache
        '
        Me.sbExportMapCache.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbExportMapCache.Appearance.Options.UseFont = True
        Me.sbExportMapCache.Location = New System.Drawing.Point(610, 345)
        Me.sbExportMapCache.Name = "sbExportMapCache"
        Me.sbExportMapCache.Size = New System.Drawing.Size(200, 60)
        Me.sbExportMapCache.TabIndex = 41
        Me.sbExportMapCache.Text = "Karte exportieren"
        '
        'lcGMapLargeIcon
        '
        Me.lcGMapLargeIcon.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcGMapLargeIcon.Appearance.Options.UseFont = True
        Me.lcGMapLargeIcon.Location = New System.Drawing.Point(585, 105)
        Me.lcGMapLargeIcon.Name = "lcGMapLargeIcon"
        Me.lcGMapLargeIcon.Size = New System.Drawing.Size(107, 19)
        Me.lcGMapLargeIcon.TabIndex = 40
        Me.lcGMapLargeIcon.Text = "große Symbole"
        '
        'uccGMapLargeIcon
        '
        Me.uccGMapLargeIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccGMapLargeIcon.Location = New System.Drawing.Point(760, 90)
        Me.uccGMapLargeIcon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccGMapLargeIcon.Name = "uccGMapLargeIcon"
        Me.uccGMapLargeIcon.Size = New System.Drawing.Size(40, 40)
        Me.uccGMapLargeIcon.TabIndex = 39
        Me.uccGMapLargeIcon.ValueAlignRight = True
        Me.uccGMapLargeIcon.ValueCaption = "GMapLargeIcon"
        Me.uccGMapLargeIcon.ValueLongVisible = False
        Me.uccGMapLargeIcon.ValueNoCaption = True
        Me.uccGMapLargeIcon.ValueZoom = 140
        '
        'gcRefreshIntervall
        '
        Me.gcRefreshIntervall.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.gcRefreshIntervall.AppearanceCaption.Options.UseFont = True
        Me.gcRefreshIntervall.Controls.Add(Me.ucnMapRefreshInterval)
        Me.gcRefreshIntervall.Controls.Add(Me.lcRefreshInterval3)
        Me.gcRefreshIntervall.Controls.Add(Me.lcRefreshInterval2)
        Me.gcRefreshIntervall.Location = New System.Drawing.Point(580, 10)
        Me.gcRefreshIntervall.Name = "gcRefreshIntervall"
        Me.gcRefreshIntervall.Size = New System.Drawing.Size(230, 75)
        Me.gcRefreshIntervall.TabIndex = 38
        Me.gcRefreshIntervall.Text = "Aktualisierungsintervall"
        '
        'ucnMapRefreshInterval
        '
        Me.ucnMapRefreshInterval.Location = New System.Drawing.Point(120, 30)
        Me.ucnMapRefreshInterval.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMapRefreshInterval.Name = "ucnMapRefreshInterval"
        Me.ucnMapRefreshInterval.Size = New System.Drawing.Size(85, 40)
        Me.ucnMapRefreshInterval.TabIndex = 34
        Me.ucnMapRefreshInterval.ValueCaptionVisible = False
        Me.ucnMapRefreshInterval.ValueLongVisible = False
        Me.ucnMapRefreshInterval.ValueSize = 3
        Me.ucnMapRefreshInterval.ValueWidth = 85
        Me.ucnMapRefreshInterval.ValueZoom = 140
        '
        'lcRefreshInterval3
        '
        Me.lcRefreshInterval3.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcRefreshInterval3.Appearance.Options.UseFont = True
        Me.lcRefreshInterval3.Location = New System.Drawing.Point(215, 45)
        Me.lcRefreshInterval3.Name = "lcRefreshInterval3"
        Me.lcRefreshInterval3.Size = New System.Drawing.Size(7, 19)
        Me.lcRefreshInterval3.TabIndex = 37
        Me.lcRefreshInterval3.Text = "s"
        Me.lcRefreshInterval3.ToolTip = "Sekunden"
        '
        'lcRefreshInterval2
        '
        Me.lcRefreshInterval2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcRefreshInterval2.Appearance.Options.UseFont = True
        Me.lcRefreshInterval2.Location = New System.Drawing.Point(10, 45)
        Me.lcRefreshInterval2.Name = "lcRefreshInterval2"
        Me.lcRefreshInterval2.Size = New System.Drawing.Size(90, 19)
        Me.lcRefreshInterval2.TabIndex = 36
        Me.lcRefreshInterval2.Text = "GPS Position"
        '
        'gcTooltip
        '
        Me.gcTooltip.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcTooltip.Location = New System.Drawing.Point(295, 10)
        Me.gcTooltip.MainView = Me.gvTooltip
        Me.gcTooltip.Name = "gcTooltip"
        Me.gcTooltip.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riDelField, Me.riField})
        Me.gcTooltip.Size = New System.Drawing.Size(280, 245)
        Me.gcTooltip.TabIndex = 33
        Me.gcTooltip.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTooltip})
        '
        'gvTooltip
        '
        Me.gvTooltip.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvTooltip.Appearance.Row.Options.UseFont = True
        Me.gvTooltip.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvTooltip.Appearance.ViewCaption.Options.UseFont = True
        Me.gvTooltip.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDel, Me.colField, Me.colName})
        Me.gvTooltip.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvTooltip.GridControl = Me.gcTooltip
        Me.gvTooltip.Name = "gvTooltip"
        Me.gvTooltip.OptionsCustomization.AllowColumnMoving = False
        Me.gvTooltip.OptionsCustomization.AllowFilter = False
        Me.gvTooltip.OptionsCustomization.AllowGroup = False
        Me.gvTooltip.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvTooltip.OptionsCustomization.AllowSort = False
        Me.gvTooltip.OptionsMenu.EnableColumnMenu = False
        Me.gvTooltip.OptionsNavigation.AutoFocusNewRow = True
        Me.gvTooltip.OptionsPrint.PrintFilterInfo = True
        Me.gvTooltip.OptionsView.ColumnAutoWidth = False
        Me.gvTooltip.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvTooltip.OptionsView.ShowColumnHeaders = False
        Me.gvTooltip.OptionsView.ShowGroupPanel = False
        Me.gvTooltip.OptionsView.ShowIndicator = False
        Me.gvTooltip.OptionsView.ShowViewCaption = True
        Me.gvTooltip.ViewCaption = "Anzeige auf Tooltip"
        '
        'colDel
        '
        Me.colDel.Caption = "Loschen"
        Me.colDel.ColumnEdit = Me.riDelField
        Me.colDel.Name = "colDel"
        Me.colDel.OptionsColumn.ShowCaption = False
        Me.colDel.Visible = True
        Me.colDel.VisibleIndex = 0
        '
        'riDelField
        '
        Me.riDelField.AutoHeight = False
        Me.riDelField.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.riDelField.Name = "riDelField"
        Me.riDelField.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colField
        '
        Me.colField.Caption = "FIELD"
        Me.colField.FieldName = "FIELD"
        Me.colField.Name = "colField"
        '
        'colName
        '
        Me.colName.Caption = "Name"
        Me.colName.ColumnEdit = Me.riField
        Me.colName.FieldName = "FIELD"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        '
        'riField
        '
        Me.riField.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.riField.Appearance.Options.UseFont = True
        Me.riField.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.riField.AppearanceDropDown.Options.UseFont = True
        Me.riField.AutoHeight = False
        Me.riField.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riField.DisplayMember = "NAME"
        Me.riField.Name = "riField"
        Me.riField.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.riField.ValidateOnEnterKey = True
        Me.riField.ValueMember = "FIELD"
        '
        'gcZoom
        '
        Me.gcZoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcZoom.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcZoom.Location = New System.Drawing.Point(10, 10)
        Me.gcZoom.MainView = Me.gvZoom
        Me.gcZoom.Name = "gcZoom"
        Me.gcZoom.Size = New System.Drawing.Size(280, 451)
        Me.gcZoom.TabIndex = 32
        Me.gcZoom.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvZoom})
        '
        'gvZoom
        '
        Me.gvZoom.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvZoom.Appearance.Row.Options.UseFont = True
        Me.gvZoom.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvZoom.Appearance.ViewCaption.Options.UseFont = True
        Me.gvZoom.GridControl = Me.gcZoom
        Me.gvZoom.Name = "gvZoom"
        Me.gvZoom.OptionsCustomization.AllowColumnMoving = False
        Me.gvZoom.OptionsCustomization.AllowFilter = False
        Me.gvZoom.OptionsCustomization.AllowGroup = False
        Me.gvZoom.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvZoom.OptionsCustomization.AllowSort = False
        Me.gvZoom.OptionsMenu.EnableColumnMenu = False
        Me.gvZoom.OptionsPrint.PrintFilterInfo = True
        Me.gvZoom.OptionsView.ColumnAutoWidth = False
        Me.gvZoom.OptionsView.ShowColumnHeaders = False
        Me.gvZoom.OptionsView.ShowGroupPanel = False
        Me.gvZoom.OptionsView.ShowIndicator = False
        Me.gvZoom.OptionsView.ShowViewCaption = True
        Me.gvZoom.ViewCaption = "Offline Zoomlevel"
        '
        'xtpGPS
        '
        Me.xtpGPS.Controls.Add(Me.gcGPS)
        Me.xtpGPS.Name = "xtpGPS"
        Me.xtpGPS.Size = New System.Drawing.Size(804, 470)
        Me.xtpGPS.Text = "GPS          "
        '
        'gcGPS
        '
        Me.gcGPS.AutoSize = True
        Me.gcGPS.Controls.Add(Me.gcTrackGPS)
        Me.gcGPS.Controls.Add(Me.uccHasSensor)
        Me.gcGPS.Controls.Add(Me.cbeGPSRate)
        Me.gcGPS.Controls.Add(Me.LabelControl1)
        Me.gcGPS.Controls.Add(Me.cbePort)
        Me.gcGPS.Controls.Add(Me.lcGPSPort)
        Me.gcGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGPS.Location = New System.Drawing.Point(0, 0)
        Me.gcGPS.Name = "gcGPS"
        Me.gcGPS.ShowCaption = False
        Me.gcGPS.Size = New System.Drawing.Size(804, 470)
        Me.gcGPS.TabIndex = 0
        Me.gcGPS.Text = "GroupControl1"
        '
        'gcTrackGPS
        '
        Me.gcTrackGPS.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.gcTrackGPS.AppearanceCaption.Options.UseFont = True
        Me.gcTrackGPS.Controls.Add(Me.lcGPSTrackUploadInterval)
        Me.gcTrackGPS.Controls.Add(Me.lcGPSTrackInterval)
        Me.gcTrackGPS.Controls.Add(Me.LabelControl10)
        Me.gcTrackGPS.Controls.Add(Me.LabelControl9)
        Me.gcTrackGPS.Controls.Add(Me.ucnGPSTrackUploadInterval)
        Me.gcTrackGPS.Controls.Add(Me.ucnGPSTrackInterval)
        Me.gcTrackGPS.Controls.Add(Me.uccGPSTrack)
        Me.gcTrackGPS.Location = New System.Drawing.Point(5, 175)
        Me.gcTrackGPS.Name = "gcTrackGPS"
        Me.gcTrackGPS.Size = New System.Drawing.Size(495, 160)
        Me.gcTrackGPS.TabIndex = 27
        Me.gcTrackGPS.Text = "Tracking"
        '
        'lcGPSTrackUploadInterval
        '
        Me.lcGPSTrackUploadInterval.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcGPSTrackUploadInterval.Appearance.Options.UseFont = True
        Me.lcGPSTrackUploadInterval.Location = New System.Drawing.Point(10, 135)
        Me.lcGPSTrackUploadInterval.Name = "lcGPSTrackUploadInterval"
        Me.lcGPSTrackUploadInterval.Size = New System.Drawing.Size(108, 19)
        Me.lcGPSTrackUploadInterval.TabIndex = 19
        Me.lcGPSTrackUploadInterval.Text = "Sendenintervall"
        '
        'lcGPSTrackInterval
        '
        Me.lcGPSTrackInterval.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcGPSTrackInterval.Appearance.Options.UseFont = True
        Me.lcGPSTrackInterval.Location = New System.Drawing.Point(10, 90)
        Me.lcGPSTrackInterval.Name = "lcGPSTrackInterval"
        Me.lcGPSTrackInterval.Size = New System.Drawing.Size(123, 19)
        Me.lcGPSTrackInterval.TabIndex = 18
        Me.lcGPSTrackInterval.Text = "Aufzeich.Intervall"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(360, 130)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(7, 19)
        Me.LabelControl10.TabIndex = 17
        Me.LabelControl10.Text = "s"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(360, 90)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(7, 19)
        Me.LabelControl9.TabIndex = 16
        Me.LabelControl9.Text = "s"
        '
        'ucnGPSTrackUploadInterval
        '
        Me.ucnGPSTrackUploadInterval.Location = New System.Drawing.Point(165, 115)
        Me.ucnGPSTrackUploadInterval.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGPSTrackUploadInterval.Name = "ucnGPSTrackUploadInterval"
        Me.ucnGPSTrackUploadInterval.Size = New System.Drawing.Size(180, 40)
        Me.ucnGPSTrackUploadInterval.TabIndex = 15
        Me.ucnGPSTrackUploadInterval.ValueCaption = "Sendenintervall"
        Me.ucnGPSTrackUploadInterval.ValueCaptionVisible = False
        Me.ucnGPSTrackUploadInterval.ValueLongVisible = False
        Me.ucnGPSTrackUploadInterval.ValueWidth = 180
        Me.ucnGPSTrackUploadInterval.ValueZoom = 140
        '
        'ucnGPSTrackInterval
        '
        Me.ucnGPSTrackInterval.Location = New System.Drawing.Point(165, 75)
        Me.ucnGPSTrackInterval.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGPSTrackInterval.Name = "ucnGPSTrackInterval"
        Me.ucnGPSTrackInterval.Size = New System.Drawing.Size(180, 40)
        Me.ucnGPSTrackInterval.TabIndex = 14
        Me.ucnGPSTrackInterval.ValueCaption = "Aufzeichnungsintervall"
        Me.ucnGPSTrackInterval.ValueCaptionVisible = False
        Me.ucnGPSTrackInterval.ValueLongVisible = False
        Me.ucnGPSTrackInterval.ValueWidth = 180
        Me.ucnGPSTrackInterval.ValueZoom = 140
        '
        'uccGPSTrack
        '
        Me.uccGPSTrack.Location = New System.Drawing.Point(10, 35)
        Me.uccGPSTrack.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGPSTrack.Name = "uccGPSTrack"
        Me.uccGPSTrack.Size = New System.Drawing.Size(476, 40)
        Me.uccGPSTrack.TabIndex = 13
        Me.uccGPSTrack.ValueCaption = "Tracking aktiv"
        Me.uccGPSTrack.ValueZoom = 140
        '
        'uccHasSensor
        '
        Me.uccHasSensor.Location = New System.Drawing.Point(15, 15)
        Me.uccHasSensor.Margin = New System.Windows.Forms.Padding(0)
        Me.uccHasSensor.Name = "uccHasSensor"
        Me.uccHasSensor.Size = New System.Drawing.Size(476, 40)
        Me.uccHasSensor.TabIndex = 12
        Me.uccHasSensor.TabStop = False
        Me.uccHasSensor.ValueCaption = "GPS-Sensor"
        Me.uccHasSensor.ValueLock = True
        Me.uccHasSensor.ValueZoom = 140
        '
        'cbeGPSRate
        '
        Me.cbeGPSRate.Location = New System.Drawing.Point(165, 130)
        Me.cbeGPSRate.MenuManager = Me.rcSettings
        Me.cbeGPSRate.Name = "cbeGPSRate"
        Me.cbeGPSRate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.cbeGPSRate.Properties.Appearance.Options.UseFont = True
        Me.cbeGPSRate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeGPSRate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbeGPSRate.Properties.AutoHeight = False
        Me.cbeGPSRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cbeGPSRate.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbeGPSRate.Size = New System.Drawing.Size(185, 40)
        Me.cbeGPSRate.TabIndex = 11
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 145)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 19)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Baud Rate"
        '
        'cbePort
        '
        Me.cbePort.Location = New System.Drawing.Point(165, 90)
        Me.cbePort.MenuManager = Me.rcSettings
        Me.cbePort.Name = "cbePort"
        Me.cbePort.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.cbePort.Properties.Appearance.Options.UseFont = True
        Me.cbePort.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbePort.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbePort.Properties.AutoHeight = False
        Me.cbePort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cbePort.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbePort.Size = New System.Drawing.Size(185, 40)
        Me.cbePort.TabIndex = 9
        '
        'lcGPSPort
        '
        Me.lcGPSPort.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcGPSPort.Appearance.Options.UseFont = True
        Me.lcGPSPort.Location = New System.Drawing.Point(15, 100)
        Me.lcGPSPort.Name = "lcGPSPort"
        Me.lcGPSPort.Size = New System.Drawing.Size(29, 19)
        Me.lcGPSPort.TabIndex = 8
        Me.lcGPSPort.Text = "Port"
        '
        'xtpLogiball
        '
        Me.xtpLogiball.Controls.Add(Me.gcLogiball)
        Me.xtpLogiball.Name = "xtpLogiball"
        Me.xtpLogiball.Size = New System.Drawing.Size(804, 470)
        Me.xtpLogiball.Text = "Logiball"
        '
        'gcLogiball
        '
        Me.gcLogiball.Controls.Add(Me.lbLogiballInfo)
        Me.gcLogiball.Controls.Add(Me.gcLogibalExp)
        Me.gcLogiball.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLogiball.Location = New System.Drawing.Point(0, 0)
        Me.gcLogiball.Name = "gcLogiball"
        Me.gcLogiball.ShowCaption = False
        Me.gcLogiball.Size = New System.Drawing.Size(804, 470)
        Me.gcLogiball.TabIndex = 0
        Me.gcLogiball.Text = "GroupControl1"
        '
        'lbLogiballInfo
        '
        Me.lbLogiballInfo.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbLogiballInfo.Appearance.Options.UseFont = True
        Me.lbLogiballInfo.Location = New System.Drawing.Point(450, 50)
        Me.lbLogiballInfo.Name = "lbLogiballInfo"
        Me.lbLogiballInfo.Size = New System.Drawing.Size(302, 19)
        Me.lbLogiballInfo.TabIndex = 35
        Me.lbLogiballInfo.Text = "Erster Eintrag wird als POI Text verwendet"
        '
        'gcLogibalExp
        '
        Me.gcLogibalExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcLogibalExp.Location = New System.Drawing.Point(10, 10)
        Me.gcLogibalExp.MainView = Me.gvLogibalExp
        Me.gcLogibalExp.Name = "gcLogibalExp"
        Me.gcLogibalExp.Size = New System.Drawing.Size(430, 465)
        Me.gcLogibalExp.TabIndex = 34
        Me.gcLogibalExp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLogibalExp})
        '
        'gvLogibalExp
        '
        Me.gvLogibalExp.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvLogibalExp.Appearance.Row.Options.UseFont = True
        Me.gvLogibalExp.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvLogibalExp.Appearance.ViewCaption.Options.UseFont = True
        Me.gvLogibalExp.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLogiballDel, Me.colLogiballField, Me.colLogiballName})
        Me.gvLogibalExp.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLogibalExp.GridControl = Me.gcLogibalExp
        Me.gvLogibalExp.Name = "gvLogibalExp"
        Me.gvLogibalExp.OptionsCustomization.AllowColumnMoving = False
        Me.gvLogibalExp.OptionsCustomization.AllowFilter = False
        Me.gvLogibalExp.OptionsCustomization.AllowGroup = False
        Me.gvLogibalExp.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvLogibalExp.OptionsCustomization.AllowSort = False
        Me.gvLogibalExp.OptionsMenu.EnableColumnMenu = False
        Me.gvLogibalExp.OptionsNavigation.AutoFocusNewRow = True
        Me.gvLogibalExp.OptionsPrint.PrintFilterInfo = True
        Me.gvLogibalExp.OptionsView.ColumnAutoWidth = False
        Me.gvLogibalExp.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvLogibalExp.OptionsView.ShowColumnHeaders = False
        Me.gvLogibalExp.OptionsView.ShowGroupPanel = False
        Me.gvLogibalExp.OptionsView.ShowIndicator = False
        Me.gvLogibalExp.OptionsView.ShowViewCaption = True
        Me.gvLogibalExp.ViewCaption = "Exportierte Felder"
        '
        'colLogiballDel
        '
        Me.colLogiballDel.Caption = "Loschen"

    End Sub

End Class
