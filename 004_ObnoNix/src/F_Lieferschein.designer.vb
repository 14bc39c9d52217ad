Partial Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Lieferschein))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim TrackBarLabel1 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel2 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel3 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel4 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel5 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel6 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel7 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel8 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel9 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel10 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel11 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel12 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel13 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel14 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel15 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel16 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel17 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Me.rcLieferschein = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcLieferschein = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSync = New DevExpress.XtraBars.BarButtonItem()
        Me.pmSyncMenu = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiPolterDocSync = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTop50 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSwissMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGoogleEarth = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGmap = New DevExpress.XtraBars.BarCheckItem()
        Me.bsiMapMenu = New DevExpress.XtraBars.BarSubItem()
        Me.bbiAlleMarkieren = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKeineMarkieren = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPolterZoom = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStartPolter = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLogiball = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLogiballImport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEinstellungen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiInfo = New DevExpress.XtraBars.BarStaticItem()
        Me.rgbiSkins = New DevExpress.XtraBars.SkinRibbonGalleryBarItem()
        Me.bbiGpsShow = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiAddCache = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClearCache = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiKartentyp = New DevExpress.XtraBars.BarSubItem()
        Me.bbiOpenStreetMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiOpenCycleMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBingMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBingSatelliteMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBingHybridMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGoogleMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGoogleSatelliteMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGoogleHybridMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAustriaBaseHybridMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiOpenTopoMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiOutdoorMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSwissTopo = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDETop50 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiATTop50 = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiAccessMode = New DevExpress.XtraBars.BarSubItem()
        Me.bbiServer = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiServerCache = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCache = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGPSCenter = New DevExpress.XtraBars.BarCheckItem()
        Me.beiSignal = New DevExpress.XtraBars.BarEditItem()
        Me.ripbSignal = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.bciFullView = New DevExpress.XtraBars.BarCheckItem()
        Me.rpMain = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSync = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgMaps = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgGmap = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgGps = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgLogiball = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEinstellungen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpTools = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAppearance = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.riSignalGPS = New DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar()
        Me.rsbLieferschein = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcLieferschein = New DevExpress.XtraGrid.GridControl()
        Me.gvLieferschein = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.riBe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ribePolterDoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.icCheckBox = New DevExpress.Utils.ImageCollection(Me.components)
        Me.gddSkins = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.scc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.peSearch = New DevExpress.XtraEditors.PictureEdit()
        Me.fpSearch = New DevExpress.Utils.FlyoutPanel()
        Me.fpcSearch = New DevExpress.Utils.FlyoutPanelControl()
        Me.sbSerach = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.uctSerach = New IxreTro.ucText()
        Me.gmcMap = New GMap.NET.WindowsForms.GMapControl()
        Me.peZoomOut = New DevExpress.XtraEditors.PictureEdit()
        Me.peZommIn = New DevExpress.XtraEditors.PictureEdit()
        Me.tbcZoom = New DevExpress.XtraEditors.TrackBarControl()
        Me.pmMapType = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.tmGPSRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.bbiAddPolter = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmSyncMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripbSignal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riSignalGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riBe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribePolterDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gddSkins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scc.SuspendLayout()
        CType(Me.peSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fpSearch.SuspendLayout()
        CType(Me.fpcSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fpcSearch.SuspendLayout()
        CType(Me.peZoomOut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peZommIn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbcZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbcZoom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmMapType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcLieferschein
        '
        Me.rcLieferschein.ApplicationIcon = CType(resources.GetObject("rcLieferschein.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcLieferschein.Controller = Me.bdcLieferschein
        Me.rcLieferschein.ExpandCollapseItem.Id = 0
        Me.rcLieferschein.Images = Me.sicRibbon
        Me.rcLieferschein.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcLieferschein.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSync, Me.bbiTop50, Me.bbiSwissMap, Me.bbiGoogleEarth, Me.bbiGmap, Me.bsiMapMenu, Me.bbiAlleMarkieren, Me.bbiKeineMarkieren, Me.bbiPolterZoom, Me.bbiDruck, Me.bbiLogiball, Me.bbiLogiballImport, Me.bbiEinstellungen, Me.bbiClose, Me.bbiStartPolter, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXLSX, Me.bbiExportToHTML, Me.bbiExportToText, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bsiInfo, Me.rgbiSkins, Me.bbiGpsShow, Me.bbiAddCache, Me.bbiClearCache, Me.bsiKartentyp, Me.bsiAccessMode, Me.bbiGPSCenter, Me.bbiCache, Me.bbiServerCache, Me.bbiServer, Me.bbiOpenStreetMap, Me.bbiOpenCycleMap, Me.bbiBingMap, Me.bbiBingSatelliteMap, Me.bbiBingHybridMap, Me.bbiGoogleMap, Me.bbiGoogleSatelliteMap, Me.bbiGoogleHybridMap, Me.beiSignal, Me.bbiAustriaBaseHybridMap, Me.bbiOpenTopoMap, Me.bciFullView, Me.bbiOutdoorMap, Me.bbiSwissTopo, Me.bbiDETop50, Me.bbiATTop50, Me.bbiPolterDocSync, Me.bbiAddPolter})
        Me.rcLieferschein.LargeImages = Me.sicRibbon
        Me.rcLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.rcLieferschein.MaxItemId = 49
        Me.rcLieferschein.Name = "rcLieferschein"
        Me.rcLieferschein.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMain, Me.rpExport, Me.rpTools})
        Me.rcLieferschein.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ripbSignal, Me.riSignalGPS})
        Me.rcLieferschein.Size = New System.Drawing.Size(1356, 166)
        Me.rcLieferschein.StatusBar = Me.rsbLieferschein
        '
        'bdcLieferschein
        '
        Me.bdcLieferschein.AppearancesRibbon.FormCaption.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bdcLieferschein.AppearancesRibbon.FormCaption.Options.UseFont = True
        Me.bdcLieferschein.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcLieferschein.AppearancesRibbon.Item.Options.UseFont = True
        Me.bdcLieferschein.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcLieferschein.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.bdcLieferschein.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.bdcLieferschein.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.bdcLieferschein.AppearancesRibbon.PageHeader.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcLieferschein.AppearancesRibbon.PageHeader.Options.UseFont = True
        Me.bdcLieferschein.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.bdcLieferschein.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'sicRibbon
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
        Me.sicRibbon.ImageSource.Images.SetKeyName(51, "dialog-ok.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(52, "dialog-ok.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(53, "dialog-ok.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(54, "ok-button16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(55, "ok-button24.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(56, "ok-button32.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(57, "go-previous.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(58, "go-previous.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(59, "go-previous.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(60, "go-next.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(61, "go-next.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(62, "go-next.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(63, "Export.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(64, "Export_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(65, "ExportToExcel_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(66, "ExportToHTML_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(67, "ExportToIMG_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(68, "ExportToMHT_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(69, "ExportToPDF_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(70, "ExportToRTF_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(71, "ExportToTXT_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(72, "ExportToXML_16x16.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(73, "Export.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(74, "Export.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(75, "Export.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(76, "print.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(77, "print.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(78, "print.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(79, "Modelle.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(80, "Modelle.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(81, "Modelle.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(82, "Photo.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(83, "Photo.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(84, "Photo.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(85, "Alle_Polter_anzeigen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(86, "Alle_Polter_anzeigen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(87, "Kartenbereich_leeren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(88, "Kartenbereich_leeren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(89, "Kartenbereich_speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(90, "Kartenbereich_speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(91, "Position_ubernehmen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(92, "Position_ubernehmen.png")
        Me.sicRibbon.ParentControl = Me
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu"
        Me.bbiNeu.Id = 1
        Me.bbiNeu.ImageOptions.ImageIndex = 0
        Me.bbiNeu.ImageOptions.LargeImageIndex = 2
        Me.bbiNeu.Name = "bbiNeu"
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten"
        Me.bbiBearbeiten.Id = 2
        Me.bbiBearbeiten.ImageOptions.ImageIndex = 3
        Me.bbiBearbeiten.ImageOptions.LargeImageIndex = 5
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'bbiSync
        '
        Me.bbiSync.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiSync.Caption = "Synchronisieren"
        Me.bbiSync.DropDownControl = Me.pmSyncMenu
        Me.bbiSync.Id = 3
        Me.bbiSync.ImageOptions.ImageIndex = 42
        Me.bbiSync.ImageOptions.LargeImageIndex = 44
        Me.bbiSync.Name = "bbiSync"
        '
        'pmSyncMenu
        '
        Me.pmSyncMenu.ItemLinks.Add(Me.bbiPolterDocSync)
        Me.pmSyncMenu.Name = "pmSyncMenu"
        Me.pmSyncMenu.Ribbon = Me.rcLieferschein
        '
        'bbiPolterDocSync
        '
        Me.bbiPolterDocSync.Caption = "Polter Anhang herunterladen"
        Me.bbiPolterDocSync.Id = 47
        Me.bbiPolterDocSync.ImageOptions.ImageIndex = 42
        Me.bbiPolterDocSync.ImageOptions.LargeImageIndex = 44
        Me.bbiPolterDocSync.Name = "bbiPolterDocSync"
        '
        'bbiTop50
        '
        Me.bbiTop50.Caption = "Top 50"
        Me.bbiTop50.Id = 4
        Me.bbiTop50.ImageOptions.ImageIndex = 39
        Me.bbiTop50.ImageOptions.LargeImageIndex = 41
        Me.bbiTop50.Name = "bbiTop50"
        '
        'bbiSwissMap
        '
        Me.bbiSwissMap.Caption = "Swiss Map"
        Me.bbiSwissMap.Id = 5
        Me.bbiSwissMap.ImageOptions.ImageIndex = 38
        Me.bbiSwissMap.ImageOptions.LargeImageIndex = 38
        Me.bbiSwissMap.Name = "bbiSwissMap"
        '
        'bbiGoogleEarth
        '
        Me.bbiGoogleEarth.Caption = "Google Earth"
        Me.bbiGoogleEarth.Id = 6
        Me.bbiGoogleEarth.ImageOptions.ImageIndex = 48
        Me.bbiGoogleEarth.ImageOptions.LargeImageIndex = 50
        Me.bbiGoogleEarth.Name = "bbiGoogleEarth"
        '
        'bbiGmap
        '
        Me.bbiGmap.Caption = "Andere Karten"
        Me.bbiGmap.Id = 7
        Me.bbiGmap.ImageOptions.ImageIndex = 18
        Me.bbiGmap.ImageOptions.LargeImageIndex = 20
        Me.bbiGmap.Name = "bbiGmap"
        Me.bbiGmap.Tag = False
        '
        'bsiMapMenu
        '
        Me.bsiMapMenu.Caption = "Auswahl Polter"
        Me.bsiMapMenu.Id = 8
        Me.bsiMapMenu.ImageOptions.ImageIndex = 51
        Me.bsiMapMenu.ImageOptions.LargeImageIndex = 53
        Me.bsiMapMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAlleMarkieren), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiKeineMarkieren), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPolterZoom), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiStartPolter)})
        Me.bsiMapMenu.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bsiMapMenu.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.bsiMapMenu.Name = "bsiMapMenu"
        Me.bsiMapMenu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAlleMarkieren
        '
        Me.bbiAlleMarkieren.Caption = "Alle Markieren"
        Me.bbiAlleMarkieren.Id = 9
        Me.bbiAlleMarkieren.Name = "bbiAlleMarkieren"
        '
        'bbiKeineMarkieren
        '
        Me.bbiKeineMarkieren.Caption = "Keine Markieren"
        Me.bbiKeineMarkieren.Id = 10
        Me.bbiKeineMarkieren.Name = "bbiKeineMarkieren"
        '
        'bbiPolterZoom
        '
        Me.bbiPolterZoom.Caption = "Zoom Polter"
        Me.bbiPolterZoom.Id = 11
        Me.bbiPolterZoom.Name = "bbiPolterZoom"
        '
        'bbiStartPolter
        '
        Me.bbiStartPolter.Caption = "Als Startpunkt"
        Me.bbiStartPolter.Id = 17
        Me.bbiStartPolter.Name = "bbiStartPolter"
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Drucken"
        Me.bbiDruck.Id = 12
        Me.bbiDruck.ImageOptions.ImageIndex = 15
        Me.bbiDruck.ImageOptions.LargeImageIndex = 17
        Me.bbiDruck.Name = "bbiDruck"
        '
        'bbiLogiball
        '
        Me.bbiLogiball.Caption = "Logiball"
        Me.bbiLogiball.Id = 13
        Me.bbiLogiball.ImageOptions.ImageIndex = 30
        Me.bbiLogiball.ImageOptions.LargeImageIndex = 32
        Me.bbiLogiball.Name = "bbiLogiball"
        '
        'bbiLogiballImport
        '
        Me.bbiLogiballImport.Caption = "Logiball Navigation"
        Me.bbiLogiballImport.Id = 14
        Me.bbiLogiballImport.ImageOptions.ImageIndex = 33
        Me.bbiLogiballImport.ImageOptions.LargeImageIndex = 35
        Me.bbiLogiballImport.Name = "bbiLogiballImport"
        '
        'bbiEinstellungen
        '
        Me.bbiEinstellungen.Caption = "Einstellungen"
        Me.bbiEinstellungen.Id = 15
        Me.bbiEinstellungen.ImageOptions.ImageIndex = 45
        Me.bbiEinstellungen.ImageOptions.LargeImageIndex = 47
        Me.bbiEinstellungen.Name = "bbiEinstellungen"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 16
        Me.bbiClose.ImageOptions.ImageIndex = 12
        Me.bbiClose.ImageOptions.LargeImageIndex = 14
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiExport
        '
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.Caption = "Export"
        Me.bbiExport.DropDownControl = Me.pmExport
        Me.bbiExport.Id = 7
        Me.bbiExport.ImageOptions.ImageIndex = 73
        Me.bbiExport.ImageOptions.LargeImageIndex = 75
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcLieferschein
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export To PDF"
        Me.bbiExportToPDF.Id = 10
        Me.bbiExportToPDF.ImageOptions.ImageIndex = 69
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export To XLSX"
        Me.bbiExportToXLSX.Id = 11
        Me.bbiExportToXLSX.ImageOptions.ImageIndex = 65
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export To HTML"
        Me.bbiExportToHTML.Id = 12
        Me.bbiExportToHTML.ImageOptions.ImageIndex = 66
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export To Text"
        Me.bbiExportToText.Id = 13
        Me.bbiExportToText.ImageOptions.ImageIndex = 71
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export To MHT"
        Me.bbiExportToMHT.Id = 14
        Me.bbiExportToMHT.ImageOptions.ImageIndex = 68
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export To XLS"
        Me.bbiExportToXLS.Id = 15
        Me.bbiExportToXLS.ImageOptions.ImageIndex = 65
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export To RTF"
        Me.bbiExportToRTF.Id = 16
        Me.bbiExportToRTF.ImageOptions.ImageIndex = 70
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bsiInfo
        '
        Me.bsiInfo.Caption = "Lizenz"
        Me.bsiInfo.Id = 19
        Me.bsiInfo.Name = "bsiInfo"
        '
        'rgbiSkins
        '
        Me.rgbiSkins.Caption = "Skins"
        Me.rgbiSkins.Id = 20
        Me.rgbiSkins.Name = "rgbiSkins"
        '
        'bbiGpsShow
        '
        Me.bbiGpsShow.Caption = "Position anzeigen"
        Me.bbiGpsShow.Id = 21
        Me.bbiGpsShow.ImageOptions.ImageIndex = 85
        Me.bbiGpsShow.ImageOptions.LargeImageIndex = 86
        Me.bbiGpsShow.Name = "bbiGpsShow"
        Me.bbiGpsShow.Tag = False
        '
        'bbiAddCache
        '
        Me.bbiAddCache.Caption = "Kartenbereich speichern"
        Me.bbiAddCache.Id = 23
        Me.bbiAddCache.ImageOptions.ImageIndex = 89
        Me.bbiAddCache.ImageOptions.LargeImageIndex = 90
        Me.bbiAddCache.Name = "bbiAddCache"
        Me.bbiAddCache.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiClearCache
        '
        Me.bbiClearCache.Caption = "Kartenbereich leeren"
        Me.bbiClearCache.Id = 24
        Me.bbiClearCache.ImageOptions.ImageIndex = 87
        Me.bbiClearCache.ImageOptions.LargeImageIndex = 88
        Me.bbiClearCache.Name = "bbiClearCache"
        Me.bbiClearCache.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bsiKartentyp
        '
        Me.bsiKartentyp.Caption = "Kartentyp"
        Me.bsiKartentyp.Id = 25
        Me.bsiKartentyp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenStreetMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenCycleMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBingMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBingSatelliteMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBingHybridMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGoogleMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGoogleSatelliteMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGoogleHybridMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAustriaBaseHybridMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenTopoMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOutdoorMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSwissTopo), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDETop50), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiATTop50)})
        Me.bsiKartentyp.Name = "bsiKartentyp"
        '
        'bbiOpenStreetMap
        '
        Me.bbiOpenStreetMap.Caption = "OpenStreetMap"
        Me.bbiOpenStreetMap.Id = 30
        Me.bbiOpenStreetMap.Name = "bbiOpenStreetMap"
        '
        'bbiOpenCycleMap
        '
        Me.bbiOpenCycleMap.Caption = "OpenCycleMap"
        Me.bbiOpenCycleMap.Id = 31
        Me.bbiOpenCycleMap.Name = "bbiOpenCycleMap"
        '
        'bbiBingMap
        '
        Me.bbiBingMap.Caption = "BingMap"
        Me.bbiBingMap.Id = 32
        Me.bbiBingMap.Name = "bbiBingMap"
        '
        'bbiBingSatelliteMap
        '
        Me.bbiBingSatelliteMap.Caption = "BingSatelliteMap"
        Me.bbiBingSatelliteMap.Id = 33
        Me.bbiBingSatelliteMap.Name = "bbiBingSatelliteMap"
        '
        'bbiBingHybridMap
        '
        Me.bbiBingHybridMap.Caption = "BingHybridMap"
        Me.bbiBingHybridMap.Id = 34
        Me.bbiBingHybridMap.Name = "bbiBingHybridMap"
        '
        'bbiGoogleMap
        '
        Me.bbiGoogleMap.Caption = "GoogleMap"
        Me.bbiGoogleMap.Id = 35
        Me.bbiGoogleMap.Name = "bbiGoogleMap"
        '
        'bbiGoogleSatelliteMap
        '
        Me.bbiGoogleSatelliteMap.Caption = "GoogleSatelliteMap"
        Me.bbiGoogleSatelliteMap.Id = 36
        Me.bbiGoogleSatelliteMap.Name = "bbiGoogleSatelliteMap"
        '
        'bbiGoogleHybridMap
        '
        Me.bbiGoogleHybridMap.Caption = "GoogleHybridMap"
        Me.bbiGoogleHybridMap.Id = 37
        Me.bbiGoogleHybridMap.Name = "bbiGoogleHybridMap"
        '
        'bbiAustriaBaseHybridMap
        '
        Me.bbiAustriaBaseHybridMap.Caption = "AustriaBaseMap"
        Me.bbiAustriaBaseHybridMap.Id = 37
        Me.bbiAustriaBaseHybridMap.Name = "bbiAustriaBaseHybridMap"
        '
        'bbiOpenTopoMap
        '
        Me.bbiOpenTopoMap.Caption = "OpenTopoMap"
        Me.bbiOpenTopoMap.Id = 38
        Me.bbiOpenTopoMap.Name = "bbiOpenTopoMap"
        '
        'bbiOutdoorMap
        '
        Me.bbiOutdoorMap.Caption = "OutdoorMap"
        Me.bbiOutdoorMap.Id = 44
        Me.bbiOutdoorMap.Name = "bbiOutdoorMap"
        '
        'bbiSwissTopo
        '
        Me.bbiSwissTopo.Caption = "SwissTopoMap"
        Me.bbiSwissTopo.Id = 46
        Me.bbiSwissTopo.Name = "bbiSwissTopo"
        '
        'bbiDETop50
        '
        Me.bbiDETop50.Caption = "Top 50 Germany"
        Me.bbiDETop50.Id = 48
        Me.bbiDETop50.Name = "bbiDETop50"
        '
        'bbiATTop50
        '
        Me.bbiATTop50.Caption = "Top 50 Austria"
        Me.bbiATTop50.Id = 47
        Me.bbiATTop50.Name = "bbiATTop50"
        '
        'bsiAccessMode
        '
        Me.bsiAccessMode.Caption = "Karteneinstellungen"
        Me.bsiAccessMode.Id = 26
        Me.bsiAccessMode.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiServer), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiServerCache), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCache)})
        Me.bsiAccessMode.Name = "bsiAccessMode"
        '
        'bbiServer
        '
        Me.bbiServer.Caption = "Server"
        Me.bbiServer.Id = 30
        Me.bbiServer.Name = "bbiServer"
        Me.bbiServer.Tag = "SERVER"
        '
        'bbiServerCache
        '
        Me.bbiServerCache.Caption = "Server&Offline"
        Me.bbiServerCache.Id = 29
        Me.bbiServerCache.Name = "bbiServerCache"
        Me.bbiServerCache.Tag = "SERVERCACHE"
        '
        'bbiCache
        '
        Me.bbiCache.Caption = "Offline"
        Me.bbiCache.Id = 28
        Me.bbiCache.Name = "bbiCache"
        Me.bbiCache.Tag = "CACHE"
        '
        'bbiGPSCenter
        '
        Me.bbiGPSCenter.Caption = "GPS Position"
        Me.bbiGPSCenter.Id = 27
        Me.bbiGPSCenter.ImageOptions.ImageIndex = 91
        Me.bbiGPSCenter.ImageOptions.LargeImageIndex = 92
        Me.bbiGPSCenter.Name = "bbiGPSCenter"
        '
        'beiSignal
        '
        Me.beiSignal.Caption = "GPS Empfang"
        Me.beiSignal.Edit = Me.ripbSignal
        Me.beiSignal.Id = 31
        Me.beiSignal.Name = "beiSignal"
        '
        'ripbSignal
        '
        Me.ripbSignal.Name = "ripbSignal"
        '
        'bciFullView
        '
        Me.bciFullView.Caption = "Karte Vollbild"
        Me.bciFullView.Id = 43
        Me.bciFullView.ImageOptions.Image = CType(resources.GetObject("bciFullView.ImageOptions.Image"), System.Drawing.Image)
        Me.bciFullView.ImageOptions.LargeImage = CType(resources.GetObject("bciFullView.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bciFullView.Name = "bciFullView"
        '
        'rpMain
        '
        Me.rpMain.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSync, Me.rpgMaps, Me.rpgGmap, Me.rpgGps, Me.rpgLogiball, Me.rpgEinstellungen, Me.rpgClose})
        Me.rpMain.Name = "rpMain"
        Me.rpMain.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAddPolter)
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
        'rpgGmap
        '
        Me.rpgGmap.ItemLinks.Add(Me.bciFullView, True)
        Me.rpgGmap.ItemLinks.Add(Me.bbiAddCache)
        Me.rpgGmap.ItemLinks.Add(Me.bbiClearCache)
        Me.rpgGmap.ItemLinks.Add(Me.bsiKartentyp, True)
        Me.rpgGmap.ItemLinks.Add(Me.bsiAccessMode)
        Me.rpgGmap.Name = "rpgGmap"
        Me.rpgGmap.ShowCaptionButton = False
        Me.rpgGmap.Text = "Karteneinstellungen"
        '
        'rpgGps
        '
        Me.rpgGps.AllowMinimize = False
        Me.rpgGps.ItemLinks.Add(Me.bbiGpsShow)
        Me.rpgGps.ItemLinks.Add(Me.bbiGPSCenter)
        Me.rpgGps.ItemLinks.Add(Me.beiSignal)
        Me.rpgGps.Name = "rpgGps"
        Me.rpgGps.ShowCaptionButton = False
        Me.rpgGps.Text = "GPS"
        '
        'rpgLogiball
        '
        Me.rpgLogiball.AllowMinimize = False
        Me.rpgLogiball.AllowTextClipping = False
        Me.rpgLogiball.ItemLinks.Add(Me.bbiLogiball)
        Me.rpgLogiball.ItemLinks.Add(Me.bbiLogiballImport)
        Me.rpgLogiball.Name = "rpgLogiball"
        Me.rpgLogiball.ShowCaptionButton = False
        Me.rpgLogiball.Text = "Logiball POI"
        '
        'rpgEinstellungen
        '
        Me.rpgEinstellungen.AllowMinimize = False
        Me.rpgEinstellungen.ItemLinks.Add(Me.bbiEinstellungen)
        Me.rpgEinstellungen.Name = "rpgEinstellungen"
        Me.rpgEinstellungen.ShowCaptionButton = False
        Me.rpgEinstellungen.Text = "Einstellungen"
        '
        'rpgClose
        '
        Me.rpgClose.AllowMinimize = False
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.ShowCaptionButton = False
        Me.rpgClose.Text = "Beenden"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Export"
        '
        'rpgExport
        '
        Me.rpgExport.ItemLinks.Add(Me.bbiDruck)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.ShowCaptionButton = False
        Me.rpgExport.Text = "Druck und Export"
        '
        'rpTools
        '
        Me.rpTools.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAppearance})
        Me.rpTools.Name = "rpTools"
        Me.rpTools.Text = "Tools"
        '
        'rpgAppearance
        '
        Me.rpgAppearance.ItemLinks.Add(Me.rgbiSkins)
        Me.rpgAppearance.Name = "rpgAppearance"
        Me.rpgAppearance.Text = "Appearance"
        '
        'riSignalGPS
        '
        Me.riSignalGPS.Name = "riSignalGPS"
        '
        'rsbLieferschein
        '
        Me.rsbLieferschein.ItemLinks.Add(Me.bsiInfo)
        Me.rsbLieferschein.Location = New System.Drawing.Point(0, 685)
        Me.rsbLieferschein.Name = "rsbLieferschein"
        Me.rsbLieferschein.Ribbon = Me.rcLieferschein
        Me.rsbLieferschein.Size = New System.Drawing.Size(1356, 34)
        '
        'gcLieferschein
        '
        Me.gcLieferschein.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcLieferschein.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.RelationName = "Level1"
        Me.gcLieferschein.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.gcLieferschein.MainView = Me.gvLieferschein
        Me.gcLieferschein.Name = "gcLieferschein"
        Me.gcLieferschein.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riBe, Me.ribePolterDoc})
        Me.gcLieferschein.Size = New System.Drawing.Size(534, 519)
        Me.gcLieferschein.TabIndex = 5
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
        Me.gvLieferschein.OptionsFind.AlwaysVisible = True
        Me.gvLieferschein.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLieferschein.OptionsView.ColumnAutoWidth = False
        Me.gvLieferschein.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.gvLieferschein.OptionsView.ShowFooter = True
        Me.gvLieferschein.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.gvLieferschein.OptionsView.ShowGroupPanel = False
        Me.gvLieferschein.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'riBe
        '
        Me.riBe.AllowFocused = False
        Me.riBe.AppearanceFocused.Image = CType(resources.GetObject("riBe.AppearanceFocused.Image"), System.Drawing.Image)
        Me.riBe.AppearanceFocused.Options.UseImage = True
        Me.riBe.AutoHeight = False
        EditorButtonImageOptions1.EnableTransparency = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.riBe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(EditorButtonImageOptions1, DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, CType(Nothing, DevExpress.Utils.SuperToolTip))})
        Me.riBe.Name = "riBe"
        Me.riBe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ribePolterDoc
        '
        Me.ribePolterDoc.AllowFocused = False
        Me.ribePolterDoc.AppearanceFocused.Image = CType(resources.GetObject("ribePolterDoc.AppearanceFocused.Image"), System.Drawing.Image)
        Me.ribePolterDoc.AppearanceFocused.Options.UseImage = True
        Me.ribePolterDoc.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.ribePolterDoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(EditorButtonImageOptions2, DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, CType(Nothing, DevExpress.Utils.SuperToolTip))})
        Me.ribePolterDoc.Name = "ribePolterDoc"
        Me.ribePolterDoc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'icCheckBox
        '
        Me.icCheckBox.ImageSize = New System.Drawing.Size(225, 225)
        Me.icCheckBox.ImageStream = CType(resources.GetObject("icCheckBox.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icCheckBox.Images.SetKeyName(0, "checked")
        Me.icCheckBox.Images.SetKeyName(1, "unchecked")
        Me.icCheckBox.Images.SetKeyName(2, "internet.png")
        '
        'gddSkins
        '
        Me.gddSkins.Manager = Nothing
        Me.gddSkins.Name = "gddSkins"
        '
        'scc
        '
        Me.scc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scc.Location = New System.Drawing.Point(0, 166)
        Me.scc.Name = "scc"
        Me.scc.Panel1.Controls.Add(Me.gcLieferschein)
        Me.scc.Panel1.MinSize = 400
        Me.scc.Panel1.Text = "Panel1"
        Me.scc.Panel2.Controls.Add(Me.peSearch)
        Me.scc.Panel2.Controls.Add(Me.fpSearch)
        Me.scc.Panel2.Controls.Add(Me.peZoomOut)
        Me.scc.Panel2.Controls.Add(Me.peZommIn)
        Me.scc.Panel2.Controls.Add(Me.tbcZoom)
        Me.scc.Panel2.Controls.Add(Me.gmcMap)
        Me.scc.Panel2.Text = "Panel2"
        Me.scc.Size = New System.Drawing.Size(1356, 519)
        Me.scc.SplitterPosition = 534
        Me.scc.TabIndex = 23
        Me.scc.Text = "SplitContainerControl1"
        '
        'peSearch
        '
        Me.peSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.peSearch.EditValue = resources.GetObject("peSearch.EditValue")
        Me.peSearch.Location = New System.Drawing.Point(7, 5)
        Me.peSearch.MenuManager = Me.rcLieferschein
        Me.peSearch.Name = "peSearch"
        Me.peSearch.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peSearch.Properties.Appearance.Options.UseBackColor = True
        Me.peSearch.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peSearch.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.peSearch.Size = New System.Drawing.Size(38, 34)
        Me.peSearch.TabIndex = 33
        '
        'fpSearch
        '
        Me.fpSearch.Controls.Add(Me.fpcSearch)
        Me.fpSearch.Location = New System.Drawing.Point(191, 14)
        Me.fpSearch.MinimumSize = New System.Drawing.Size(295, 97)
        Me.fpSearch.Name = "fpSearch"
        Me.fpSearch.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Top
        Me.fpSearch.Options.CloseOnOuterClick = True
        Me.fpSearch.OwnerControl = Me.gmcMap
        Me.fpSearch.Size = New System.Drawing.Size(329, 97)
        Me.fpSearch.TabIndex = 26
        '
        'fpcSearch
        '
        Me.fpcSearch.Controls.Add(Me.sbSerach)
        Me.fpcSearch.Controls.Add(Me.LabelControl1)
        Me.fpcSearch.Controls.Add(Me.uctSerach)
        Me.fpcSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpcSearch.FlyoutPanel = Me.fpSearch
        Me.fpcSearch.Location = New System.Drawing.Point(0, 0)
        Me.fpcSearch.Name = "fpcSearch"
        Me.fpcSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpcSearch.Size = New System.Drawing.Size(329, 97)
        Me.fpcSearch.TabIndex = 0
        '
        'sbSerach
        '
        Me.sbSerach.Appearance.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.sbSerach.Appearance.Options.UseFont = True
        Me.sbSerach.Cursor = System.Windows.Forms.Cursors.Default
        Me.sbSerach.ImageOptions.Image = CType(resources.GetObject("sbSerach.ImageOptions.Image"), System.Drawing.Image)
        Me.sbSerach.Location = New System.Drawing.Point(275, 45)
        Me.sbSerach.Name = "sbSerach"
        Me.sbSerach.Size = New System.Drawing.Size(45, 35)
        Me.sbSerach.TabIndex = 2
        Me.sbSerach.ToolTip = "Suchen"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.25!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 20)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(246, 19)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Suchen (Ort oder Straße oder PLZ)"
        '
        'uctSerach
        '
        Me.uctSerach.Location = New System.Drawing.Point(15, 45)
        Me.uctSerach.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSerach.Name = "uctSerach"
        Me.uctSerach.Size = New System.Drawing.Size(250, 35)
        Me.uctSerach.TabIndex = 0
        Me.uctSerach.ValueCaptionVisible = False
        Me.uctSerach.ValueLongVisible = False
        Me.uctSerach.ValueMaxLenght = 0
        Me.uctSerach.ValueWidth = 250
        Me.uctSerach.ValueZoom = 130
        '
        'gmcMap
        '
        Me.gmcMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gmcMap.Bearing = 0.0!
        Me.gmcMap.CanDragMap = True
        Me.gmcMap.EmptyTileColor = System.Drawing.Color.Navy
        Me.gmcMap.GrayScaleMode = False
        Me.gmcMap.HelperLineOption = Global.GMap.NET.WindowsForms.HelperLineOptions.DontShow
        Me.gmcMap.LevelsKeepInMemmory = 5
        Me.gmcMap.Location = New System.Drawing.Point(2, 0)
        Me.gmcMap.MarkersEnabled = True
        Me.gmcMap.MaxZoom = 2
        Me.gmcMap.MinZoom = 2
        Me.gmcMap.MouseWheelZoomEnabled = True
        Me.gmcMap.MouseWheelZoomType = Global.GMap.NET.MouseWheelZoomType.MousePositionAndCenter
        Me.gmcMap.Name = "gmcMap"
        Me.gmcMap.NegativeMode = False
        Me.gmcMap.PolygonsEnabled = True
        Me.gmcMap.RetryLoadTile = 0
        Me.gmcMap.RoutesEnabled = True
        Me.gmcMap.ScaleMode = Global.GMap.NET.WindowsForms.ScaleModes.[Integer]
        Me.gmcMap.SelectedAreaFillColor = System.Drawing.Color.FromArgb(33, 65, 105, 225)
        Me.gmcMap.ShowTileGridLines = False
        Me.gmcMap.Size = New System.Drawing.Size(729, 516)
        Me.gmcMap.TabIndex = 4
        Me.gmcMap.Zoom = 0R
        '
        'peZoomOut
        '
        Me.peZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.peZoomOut.EditValue = resources.GetObject("peZoomOut.EditValue")
        Me.peZoomOut.Location = New System.Drawing.Point(737, 464)
        Me.peZoomOut.Name = "peZoomOut"
        Me.peZoomOut.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peZoomOut.Properties.Appearance.Options.UseBackColor = True
        Me.peZoomOut.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peZoomOut.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.peZoomOut.Size = New System.Drawing.Size(79, 50)
        Me.peZoomOut.TabIndex = 32
        '
        'peZommIn
        '
        Me.peZommIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.peZommIn.EditValue = resources.GetObject("peZommIn.EditValue")
        Me.peZommIn.Location = New System.Drawing.Point(737, 0)
        Me.peZommIn.Name = "peZommIn"
        Me.peZommIn.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peZommIn.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.peZommIn.Properties.Appearance.Options.UseBackColor = True
        Me.peZommIn.Properties.Appearance.Options.UseFont = True
        Me.peZommIn.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peZommIn.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.peZommIn.Size = New System.Drawing.Size(79, 48)
        Me.peZommIn.TabIndex = 31
        '
        'tbcZoom
        '
        Me.tbcZoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcZoom.EditValue = 11
        Me.tbcZoom.Location = New System.Drawing.Point(736, 52)
        Me.tbcZoom.Margin = New System.Windows.Forms.Padding(4)
        Me.tbcZoom.Name = "tbcZoom"
        Me.tbcZoom.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcZoom.Properties.Appearance.Options.UseFont = True
        Me.tbcZoom.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcZoom.Properties.AppearanceDisabled.Options.UseFont = True
        Me.tbcZoom.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcZoom.Properties.AppearanceFocused.Options.UseFont = True
        Me.tbcZoom.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcZoom.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.tbcZoom.Properties.LabelAppearance.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcZoom.Properties.LabelAppearance.Options.UseFont = True
        Me.tbcZoom.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.tbcZoom.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        TrackBarLabel1.Label = "1"
        TrackBarLabel1.Value = 1
        TrackBarLabel2.Label = "2"
        TrackBarLabel2.Value = 2
        TrackBarLabel3.Label = "3"
        TrackBarLabel3.Value = 3
        TrackBarLabel4.Label = "4"
        TrackBarLabel4.Value = 4
        TrackBarLabel5.Label = "5"
        TrackBarLabel5.Value = 5
        TrackBarLabel6.Label = "6"
        TrackBarLabel6.Value = 6
        TrackBarLabel7.Label = "7"
        TrackBarLabel7.Value = 7
        TrackBarLabel8.Label = "8"
        TrackBarLabel8.Value = 8
        TrackBarLabel9.Label = "9"
        TrackBarLabel9.Value = 9
        TrackBarLabel10.Label = "10"
        TrackBarLabel10.Value = 10
        TrackBarLabel11.Label = "11"
        TrackBarLabel11.Value = 11
        TrackBarLabel12.Label = "12"
        TrackBarLabel12.Value = 12
        TrackBarLabel13.Label = "13"
        TrackBarLabel13.Value = 13
        TrackBarLabel14.Label = "14"
        TrackBarLabel14.Value = 14
        TrackBarLabel15.Label = "15"
        TrackBarLabel15.Value = 15
        TrackBarLabel16.Label = "16"
        TrackBarLabel16.Value = 16
        TrackBarLabel17.Label = "17"
        TrackBarLabel17.Value = 17
        Me.tbcZoom.Properties.Labels.AddRange(New DevExpress.XtraEditors.Repository.TrackBarLabel() {TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel8, TrackBarLabel9, TrackBarLabel10, TrackBarLabel11, TrackBarLabel12, TrackBarLabel13, TrackBarLabel14, TrackBarLabel15, TrackBarLabel16, TrackBarLabel17})
        Me.tbcZoom.Properties.Maximum = 17
        Me.tbcZoom.Properties.Minimum = 1
        Me.tbcZoom.Properties.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbcZoom.Properties.ShowLabels = True
        Me.tbcZoom.Size = New System.Drawing.Size(77, 405)
        Me.tbcZoom.TabIndex = 29
        Me.tbcZoom.Value = 11
        '
        'pmMapType
        '
        Me.pmMapType.Name = "pmMapType"
        Me.pmMapType.Ribbon = Me.rcLieferschein
        '
        'bbiAddPolter
        '
        Me.bbiAddPolter.Caption = "Hinzufügen"
        Me.bbiAddPolter.Id = 48
        Me.bbiAddPolter.ImageOptions.ImageIndex = 0
        Me.bbiAddPolter.ImageOptions.LargeImageIndex = 2
        Me.bbiAddPolter.Name = "bbiAddPolter"
        '
        'F_Lieferschein
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1356, 719)
        Me.Controls.Add(Me.scc)
        Me.Controls.Add(Me.rsbLieferschein)
        Me.Controls.Add(Me.rcLieferschein)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1366, 720)
        Me.Name = "F_Lieferschein"
        Me.Ribbon = Me.rcLieferschein
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.rsbLieferschein
        Me.Text = "Disposition"
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmSyncMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripbSignal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riSignalGPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riBe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribePolterDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gddSkins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scc.ResumeLayout(False)
        CType(Me.peSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fpSearch.ResumeLayout(False)
        CType(Me.fpcSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fpcSearch.ResumeLayout(False)
        Me.fpcSearch.PerformLayout()
        CType(Me.peZoomOut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peZommIn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbcZoom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbcZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmMapType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rpMain As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rsbLieferschein As DevExpress.XtraBars.Ribbon.RibbonStatusBar

    Friend WithEvents riBe As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents icCheckBox As DevExpress.Utils.ImageCollection
    Friend WithEvents ribePolterDoc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEinstellungen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEinstellungen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents rpTools As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAppearance As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSync As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rgbiSkins As DevExpress.XtraBars.SkinRibbonGalleryBarItem
    Friend WithEvents pmSyncMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiPolterDocSync As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTop50 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSwissMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGoogleEarth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGmap As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bsiMapMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiGpsShow As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlleMarkieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeineMarkieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPolterZoom As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiAddCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClearCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgMaps As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgGmap As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgGps As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgLogiball As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiKartentyp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAustriaBaseHybridMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenTopoMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSync As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiGPSCenter As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bsiAccessMode As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServerCache As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenStreetMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpenCycleMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBingMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBingSatelliteMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBingHybridMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGoogleMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGoogleSatelliteMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGoogleHybridMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beiSignal As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ripbSignal As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents riSignalGPS As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents bbiOutdoorMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSwissTopo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciFullView As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiDETop50 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiATTop50 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rcLieferschein As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bdcLieferschein As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents sicRibbon As DevExpress.Utils.SharedImageCollection
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogiball As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogiballImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStartPolter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmMapType As DevExpress.XtraBars.PopupMenu
    Friend WithEvents gmcMap As GMap.NET.WindowsForms.GMapControl
    Friend WithEvents fpSearch As DevExpress.Utils.FlyoutPanel
    Friend WithEvents fpcSearch As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents sbSerach As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctSerach As IxreTro.ucText
    Friend WithEvents peSearch As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peZoomOut As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peZommIn As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents tbcZoom As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents tmGPSRefresh As Timer
    Friend WithEvents bbiAddPolter As DevExpress.XtraBars.BarButtonItem
End Class
