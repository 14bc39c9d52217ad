<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucLieferscheinDX
    Inherits BaseModule

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucLieferscheinDX))
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pccGmap = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.gmcGMap = New Global.GMap.NET.WindowsForms.GMapControl()
        Me.rcLieferschein = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcLiefer = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLEinstellungen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSync = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTop50 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGoogleEarth = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSwissMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLogiball = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLogiballImport = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiVersion = New DevExpress.XtraBars.BarStaticItem()
        Me.bbiGmap = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiMapMenu = New DevExpress.XtraBars.BarSubItem()
        Me.bbiAlleMarkieren = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKeineMarkieren = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPolterZoom = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSync = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgMaps = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgLogiball = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEinstellungen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.gcLieferschein = New DevExpress.XtraGrid.GridControl()
        Me.gvLieferschein = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pccGmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pccGmap.SuspendLayout()
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcLiefer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Controls.Add(Me.pccGmap)
        Me.LayoutControl1.Controls.Add(Me.rcLieferschein)
        Me.LayoutControl1.Controls.Add(Me.gcLieferschein)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1090, 614)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'GridControl1
        '
        GridLevelNode1.RelationName = "Level1"
        Me.GridControl1.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.GridControl1.Location = New System.Drawing.Point(12, 582)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(1066, 20)
        Me.GridControl1.TabIndex = 21
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.GridView1.Appearance.GroupRow.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.GridView1.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'pccGmap
        '
        Me.pccGmap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pccGmap.AutoSize = True
        Me.pccGmap.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pccGmap.CloseOnLostFocus = False
        Me.pccGmap.CloseOnOuterMouseClick = False
        Me.pccGmap.Controls.Add(Me.gmcGMap)
        Me.pccGmap.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.pccGmap.Location = New System.Drawing.Point(525, 200)
        Me.pccGmap.Name = "pccGmap"
        Me.pccGmap.Ribbon = Me.rcLieferschein
        Me.pccGmap.Size = New System.Drawing.Size(555, 405)
        Me.pccGmap.TabIndex = 19
        Me.pccGmap.Visible = False
        '
        'gmcGMap
        '
        Me.gmcGMap.AutoScroll = True
        Me.gmcGMap.Bearing = 0!
        Me.gmcGMap.CanDragMap = True
        Me.gmcGMap.Cursor = System.Windows.Forms.Cursors.Default
        Me.gmcGMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gmcGMap.EmptyTileColor = System.Drawing.Color.Navy
        Me.gmcGMap.GrayScaleMode = False
        Me.gmcGMap.LevelsKeepInMemmory = 5
        Me.gmcGMap.Location = New System.Drawing.Point(0, 0)
        Me.gmcGMap.MarkersEnabled = True
        Me.gmcGMap.MaxZoom = 2
        Me.gmcGMap.MinZoom = 2
        Me.gmcGMap.MouseWheelZoomType = Global.GMap.NET.MouseWheelZoomType.MousePositionAndCenter
        Me.gmcGMap.Name = "gmcGMap"
        Me.gmcGMap.NegativeMode = False
        Me.gmcGMap.PolygonsEnabled = True
        Me.gmcGMap.RetryLoadTile = 0
        Me.gmcGMap.RoutesEnabled = True
        Me.gmcGMap.SelectedAreaFillColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.gmcGMap.ShowTileGridLines = False
        Me.gmcGMap.Size = New System.Drawing.Size(555, 405)
        Me.gmcGMap.TabIndex = 3
        Me.gmcGMap.Zoom = 0R
        '
        'rcLieferschein
        '
        Me.rcLieferschein.ApplicationIcon = CType(resources.GetObject("rcLieferschein.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcLieferschein.Controller = Me.badcLiefer
        Me.rcLieferschein.Dock = System.Windows.Forms.DockStyle.None
        Me.rcLieferschein.ExpandCollapseItem.Id = 0
        Me.rcLieferschein.Images = Me.sicRibbon
        Me.rcLieferschein.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcLieferschein.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiLEinstellungen, Me.bbiDruck, Me.bbiSync, Me.bbiTop50, Me.bbiGoogleEarth, Me.bbiSwissMap, Me.bbiLogiball, Me.bbiLogiballImport, Me.bsiVersion, Me.bbiGmap, Me.bsiMapMenu, Me.bbiAlleMarkieren, Me.bbiKeineMarkieren, Me.bbiPolterZoom})
        Me.rcLieferschein.LargeImages = Me.sicRibbon
        Me.rcLieferschein.Location = New System.Drawing.Point(12, 12)
        Me.rcLieferschein.MaxItemId = 23
        Me.rcLieferschein.Name = "rcLieferschein"
        Me.rcLieferschein.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcLieferschein.Size = New System.Drawing.Size(1066, 179)
        Me.rcLieferschein.Toolbar.ItemLinks.Add(Me.bsiVersion)
        Me.rcLieferschein.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        '
        'badcLiefer
        '
        Me.badcLiefer.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.badcLiefer.AppearancesRibbon.Item.Options.UseFont = True
        Me.badcLiefer.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.badcLiefer.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.badcLiefer.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.badcLiefer.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.badcLiefer.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.badcLiefer.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'sicRibbon
        '
        '
        'sicRibbon.ImageSource
        '
        Me.sicRibbon.ImageSource.ImageStream = CType(resources.GetObject("sicRibbon.ImageSource.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.sicRibbon.ImageSource.Images.SetKeyName(0, "New.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(1, "New.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(2, "New.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(3, "edit.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(4, "edit.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(5, "edit.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(6, "Abbrechen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(7, "Abbrechen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(8, "Abbrechen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(9, "Speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(10, "Speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(11, "Speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(12, "Maske_Schließen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(13, "Maske_Schließen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(14, "Maske_Schließen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(15, "print-preview.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(16, "print-preview.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(17, "print-preview.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(18, "internet.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(19, "internet.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(20, "internet.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(21, "map.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(22, "map.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(23, "map.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(24, "Delete.ico")
        Me.sicRibbon.ImageSource.Images.SetKeyName(25, "Loschen.JPG")
        Me.sicRibbon.ImageSource.Images.SetKeyName(26, "Loschen.GIF")
        Me.sicRibbon.ImageSource.Images.SetKeyName(27, "delete.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(28, "delete.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(29, "delete.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(30, "Logiball.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(31, "Logiball.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(32, "Logiball.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(33, "Logiball-Navigation.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(34, "Logiball-Navigation.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(35, "Logiball-Navigation.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(36, "SwissMap.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(37, "SwissMap.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(38, "SwissMap.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(39, "TOP50.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(40, "TOP50.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(41, "TOP50.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(42, "Synchronisieren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(43, "Synchronisieren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(44, "Synchronisieren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(45, "Einstellungen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(46, "Einstellungen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(47, "Einstellungen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(48, "Google Earth.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(49, "Google Earth.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(50, "Google-Earth.png")
        Me.sicRibbon.ParentControl = Me
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu"
        Me.bbiNeu.Id = 1
        Me.bbiNeu.ImageIndex = 0
        Me.bbiNeu.LargeImageIndex = 2
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten"
        Me.bbiBearbeiten.Id = 2
        Me.bbiBearbeiten.ImageIndex = 3
        Me.bbiBearbeiten.LargeImageIndex = 5
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLEinstellungen
        '
        Me.bbiLEinstellungen.Caption = "Einstellungen"
        Me.bbiLEinstellungen.Id = 3
        Me.bbiLEinstellungen.ImageIndex = 45
        Me.bbiLEinstellungen.LargeImageIndex = 47
        Me.bbiLEinstellungen.Name = "bbiLEinstellungen"
        Me.bbiLEinstellungen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Drucken"
        Me.bbiDruck.Id = 4
        Me.bbiDruck.ImageIndex = 15
        Me.bbiDruck.LargeImageIndex = 17
        Me.bbiDruck.Name = "bbiDruck"
        Me.bbiDruck.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSync
        '
        Me.bbiSync.Caption = "Synchronisieren"
        Me.bbiSync.Id = 6
        Me.bbiSync.ImageIndex = 42
        Me.bbiSync.LargeImageIndex = 44
        Me.bbiSync.Name = "bbiSync"
        Me.bbiSync.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiTop50
        '
        Me.bbiTop50.Caption = "Top 50"
        Me.bbiTop50.Id = 7
        Me.bbiTop50.ImageIndex = 39
        Me.bbiTop50.LargeImageIndex = 41
        Me.bbiTop50.Name = "bbiTop50"
        Me.bbiTop50.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiGoogleEarth
        '
        Me.bbiGoogleEarth.Caption = "Google Earth"
        Me.bbiGoogleEarth.Id = 8
        Me.bbiGoogleEarth.ImageIndex = 48
        Me.bbiGoogleEarth.LargeImageIndex = 50
        Me.bbiGoogleEarth.Name = "bbiGoogleEarth"
        Me.bbiGoogleEarth.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSwissMap
        '
        Me.bbiSwissMap.Caption = "Swiss Map"
        Me.bbiSwissMap.Id = 12
        Me.bbiSwissMap.ImageIndex = 36
        Me.bbiSwissMap.LargeImageIndex = 38
        Me.bbiSwissMap.Name = "bbiSwissMap"
        Me.bbiSwissMap.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLogiball
        '
        Me.bbiLogiball.Caption = "Logiball"
        Me.bbiLogiball.Id = 13
        Me.bbiLogiball.ImageIndex = 30
        Me.bbiLogiball.LargeImageIndex = 32
        Me.bbiLogiball.Name = "bbiLogiball"
        Me.bbiLogiball.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLogiballImport
        '
        Me.bbiLogiballImport.Caption = "Logiball Navigation"
        Me.bbiLogiballImport.Id = 14
        Me.bbiLogiballImport.ImageIndex = 33
        Me.bbiLogiballImport.LargeImageIndex = 35
        Me.bbiLogiballImport.Name = "bbiLogiballImport"
        Me.bbiLogiballImport.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bsiVersion
        '
        Me.bsiVersion.Caption = "Aktuelle Version :"
        Me.bsiVersion.Id = 15
        Me.bsiVersion.Name = "bsiVersion"
        Me.bsiVersion.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'bbiGmap
        '
        Me.bbiGmap.Caption = "Andere Karten"
        Me.bbiGmap.Id = 17
        Me.bbiGmap.ImageIndex = 18
        Me.bbiGmap.LargeImageIndex = 20
        Me.bbiGmap.Name = "bbiGmap"
        Me.bbiGmap.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bsiMapMenu
        '
        Me.bsiMapMenu.Caption = "Auswahl Polter"
        Me.bsiMapMenu.Enabled = False
        Me.bsiMapMenu.Id = 18
        Me.bsiMapMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAlleMarkieren), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiKeineMarkieren), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPolterZoom)})
        Me.bsiMapMenu.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bsiMapMenu.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.bsiMapMenu.Name = "bsiMapMenu"
        Me.bsiMapMenu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAlleMarkieren
        '
        Me.bbiAlleMarkieren.Caption = "Alle Markieren"
        Me.bbiAlleMarkieren.Id = 19
        Me.bbiAlleMarkieren.Name = "bbiAlleMarkieren"
        '
        'bbiKeineMarkieren
        '
        Me.bbiKeineMarkieren.Caption = "Keine Markieren"
        Me.bbiKeineMarkieren.Id = 20
        Me.bbiKeineMarkieren.Name = "bbiKeineMarkieren"
        '
        'bbiPolterZoom
        '
        Me.bbiPolterZoom.Caption = "Zoom Polter"
        Me.bbiPolterZoom.Id = 21
        Me.bbiPolterZoom.Name = "bbiPolterZoom"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Appearance.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.rpMainMenu.Appearance.Options.UseFont = True
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSync, Me.rpgMaps, Me.rpgExport, Me.rpgLogiball, Me.rpgEinstellungen})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.AllowTextClipping = False
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.ShowCaptionButton = False
        Me.rpgAktionen.Text = "Lieferschein"
        '
        'rpgSync
        '
        Me.rpgSync.ItemLinks.Add(Me.bbiSync)
        Me.rpgSync.Name = "rpgSync"
        Me.rpgSync.ShowCaptionButton = False
        Me.rpgSync.Text = "Synchronisieren"
        '
        'rpgMaps
        '
        Me.rpgMaps.ItemLinks.Add(Me.bbiTop50)
        Me.rpgMaps.ItemLinks.Add(Me.bbiSwissMap)
        Me.rpgMaps.ItemLinks.Add(Me.bbiGoogleEarth)
        Me.rpgMaps.ItemLinks.Add(Me.bbiGmap)
        Me.rpgMaps.ItemLinks.Add(Me.bsiMapMenu)
        Me.rpgMaps.Name = "rpgMaps"
        Me.rpgMaps.ShowCaptionButton = False
        Me.rpgMaps.Text = "Karten"
        '
        'rpgExport
        '
        Me.rpgExport.AllowTextClipping = False
        Me.rpgExport.ItemLinks.Add(Me.bbiDruck)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.ShowCaptionButton = False
        Me.rpgExport.Text = "Druck und Export"
        '
        'rpgLogiball
        '
        Me.rpgLogiball.ItemLinks.Add(Me.bbiLogiball)
        Me.rpgLogiball.ItemLinks.Add(Me.bbiLogiballImport)
        Me.rpgLogiball.Name = "rpgLogiball"
        Me.rpgLogiball.ShowCaptionButton = False
        Me.rpgLogiball.Text = "Logiball POI"
        '
        'rpgEinstellungen
        '
        Me.rpgEinstellungen.ItemLinks.Add(Me.bbiLEinstellungen)
        Me.rpgEinstellungen.Name = "rpgEinstellungen"
        Me.rpgEinstellungen.ShowCaptionButton = False
        Me.rpgEinstellungen.Text = "Einstellungen"
        '
        'gcLieferschein
        '
        GridLevelNode2.RelationName = "Level1"
        Me.gcLieferschein.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.gcLieferschein.Location = New System.Drawing.Point(12, 197)
        Me.gcLieferschein.MainView = Me.gvLieferschein
        Me.gcLieferschein.Name = "gcLieferschein"
        Me.gcLieferschein.Size = New System.Drawing.Size(1066, 381)
        Me.gcLieferschein.TabIndex = 4
        Me.gcLieferschein.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLieferschein})
        '
        'gvLieferschein
        '
        Me.gvLieferschein.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvLieferschein.Appearance.GroupRow.Options.UseFont = True
        Me.gvLieferschein.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvLieferschein.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvLieferschein.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvLieferschein.Appearance.Row.Options.UseFont = True
        Me.gvLieferschein.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLieferschein.GridControl = Me.gcLieferschein
        Me.gvLieferschein.Name = "gvLieferschein"
        Me.gvLieferschein.OptionsCustomization.AllowGroup = False
        Me.gvLieferschein.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvLieferschein.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLieferschein.OptionsView.ColumnAutoWidth = False
        Me.gvLieferschein.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.gvLieferschein.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.gvLieferschein.OptionsView.ShowGroupPanel = False
        Me.gvLieferschein.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1090, 614)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gcLieferschein
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 185)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(1070, 385)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.rcLieferschein
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 185)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(104, 185)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(1070, 185)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GridControl1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 570)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(1070, 24)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "checked")
        Me.ImageList2.Images.SetKeyName(1, "unchecked")
        Me.ImageList2.Images.SetKeyName(2, "internet.png")
        '
        'ucLieferscheinDX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ucLieferscheinDX"
        Me.Size = New System.Drawing.Size(1090, 614)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.LayoutControl1.PerformLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pccGmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pccGmap.ResumeLayout(False)
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcLiefer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rcLieferschein As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLEinstellungen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents badcLiefer As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents bbiSync As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSync As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiTop50 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGoogleEarth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgMaps As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgLogiball As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSwissMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogiball As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogiballImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiVersion As DevExpress.XtraBars.BarStaticItem
    Public WithEvents gcLieferschein As DevExpress.XtraGrid.GridControl
    Public WithEvents gvLieferschein As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sicRibbon As DevExpress.Utils.SharedImageCollection
    Friend WithEvents rpgEinstellungen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiGmap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pccGmap As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents gmcGMap As Global.GMap.NET.WindowsForms.GMapControl
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents bsiMapMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAlleMarkieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeineMarkieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPolterZoom As DevExpress.XtraBars.BarButtonItem
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Public WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
End Class
