Partial Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AuftragTransp))
        Me.rcLieferschein = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcLiefershein = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAusdruck = New DevExpress.XtraBars.BarButtonItem()
        Me.pmReport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiRepDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewFoto = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCamera = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bciFertig = New DevExpress.XtraBars.BarCheckItem()
        Me.bciSync = New DevExpress.XtraBars.BarCheckItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemToggleSwitch1 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcTransport = New DevExpress.XtraGrid.GridControl()
        Me.gvTransport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcTransp = New DevExpress.XtraEditors.GroupControl()
        Me.uchEinhWerk = New IxreTro.ucHelp()
        Me.lcMengeWerk = New DevExpress.XtraEditors.LabelControl()
        Me.ucnMengeWerk = New IxreTro.ucNumber()
        Me.lcEinheitRest = New DevExpress.XtraEditors.LabelControl()
        Me.lcEinheitKub = New DevExpress.XtraEditors.LabelControl()
        Me.lcKubatur = New DevExpress.XtraEditors.LabelControl()
        Me.lcBemerkung = New DevExpress.XtraEditors.LabelControl()
        Me.lcRest = New DevExpress.XtraEditors.LabelControl()
        Me.lcStuck = New DevExpress.XtraEditors.LabelControl()
        Me.ucnRest = New IxreTro.ucNumber()
        Me.ucnStuck = New IxreTro.ucNumber()
        Me.ucnKubatur = New IxreTro.ucNumber()
        Me.uctBemerkung = New IxreTro.ucText()
        Me.lcWaggon = New DevExpress.XtraEditors.LabelControl()
        Me.lcKennzeichen = New DevExpress.XtraEditors.LabelControl()
        Me.lcProtokoll = New DevExpress.XtraEditors.LabelControl()
        Me.lcBahnhofCaption = New DevExpress.XtraEditors.LabelControl()
        Me.lcAbfuhrdatum = New DevExpress.XtraEditors.LabelControl()
        Me.lcLieferschein = New DevExpress.XtraEditors.LabelControl()
        Me.uchVertragSW = New IxreTro.ucHelp()
        Me.uchSagewerk = New IxreTro.ucHelp()
        Me.uctWaggon = New IxreTro.ucText()
        Me.ucdAbfuhrdatum = New IxreTro.ucDate()
        Me.uctBahnhof = New IxreTro.ucText()
        Me.uctProtokoll = New IxreTro.ucText()
        Me.uctKennzeichen = New IxreTro.ucText()
        Me.uctLieferschein = New IxreTro.ucText()
        Me.gcAll = New DevExpress.XtraEditors.GroupControl()
        Me.gcKopf = New DevExpress.XtraEditors.GroupControl()
        Me.lcWaldlager = New DevExpress.XtraEditors.LabelControl()
        Me.uchWaldlager = New IxreTro.ucHelp()
        Me.lcLagerPlatz = New DevExpress.XtraEditors.LabelControl()
        Me.lcBMLieferant = New DevExpress.XtraEditors.LabelControl()
        Me.lcListe = New DevExpress.XtraEditors.LabelControl()
        Me.lcKaufNr = New DevExpress.XtraEditors.LabelControl()
        Me.uctLagerPlatz = New IxreTro.ucText()
        Me.uctBMLieferant = New IxreTro.ucText()
        Me.uctListe = New IxreTro.ucText()
        Me.lcVertragSW = New DevExpress.XtraEditors.LabelControl()
        Me.lcSagewerk = New DevExpress.XtraEditors.LabelControl()
        Me.uctKaufNr = New IxreTro.ucText()
        Me.beiFertig = New DevExpress.XtraBars.BarEditItem()
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcLiefershein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcTransport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTransport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcTransp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTransp.SuspendLayout()
        CType(Me.gcAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAll.SuspendLayout()
        CType(Me.gcKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKopf.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcLieferschein
        '
        Me.rcLieferschein.ApplicationIcon = CType(resources.GetObject("rcLieferschein.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcLieferschein.Controller = Me.bdcLiefershein
        Me.rcLieferschein.ExpandCollapseItem.Id = 0
        Me.rcLieferschein.Images = Me.sicRibbon
        Me.rcLieferschein.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcLieferschein.ExpandCollapseItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiClose, Me.bbiDruck, Me.bbiLoschen, Me.bbiNeu, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXLSX, Me.bbiExportToHTML, Me.bbiExportToText, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiAusdruck, Me.bbiRepDruck, Me.bbiNewFoto, Me.bbiCamera, Me.bbiPrint, Me.bciFertig, Me.bciSync})
        Me.rcLieferschein.LargeImages = Me.sicRibbon
        Me.rcLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.rcLieferschein.MaxItemId = 17
        Me.rcLieferschein.Name = "rcLieferschein"
        Me.rcLieferschein.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcLieferschein.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemToggleSwitch1})
        Me.rcLieferschein.Size = New System.Drawing.Size(1014, 166)
        Me.rcLieferschein.StatusBar = Me.RibbonStatusBar
        '
        'bdcLiefershein
        '
        Me.bdcLiefershein.AppearancesRibbon.FormCaption.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bdcLiefershein.AppearancesRibbon.FormCaption.Options.UseFont = True
        Me.bdcLiefershein.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcLiefershein.AppearancesRibbon.Item.Options.UseFont = True
        Me.bdcLiefershein.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcLiefershein.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.bdcLiefershein.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.bdcLiefershein.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.bdcLiefershein.AppearancesRibbon.PageHeader.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcLiefershein.AppearancesRibbon.PageHeader.Options.UseFont = True
        Me.bdcLiefershein.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.bdcLiefershein.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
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
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten"
        Me.bbiBearbeiten.Id = 1
        Me.bbiBearbeiten.ImageOptions.ImageIndex = 3
        Me.bbiBearbeiten.ImageOptions.LargeImageIndex = 5
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 2
        Me.bbiSpeichern.ImageOptions.ImageIndex = 9
        Me.bbiSpeichern.ImageOptions.LargeImageIndex = 11
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen"
        Me.bbiAbbrechen.Id = 3
        Me.bbiAbbrechen.ImageOptions.ImageIndex = 6
        Me.bbiAbbrechen.ImageOptions.LargeImageIndex = 8
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 4
        Me.bbiClose.ImageOptions.ImageIndex = 12
        Me.bbiClose.ImageOptions.LargeImageIndex = 14
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Drucken"
        Me.bbiDruck.Id = 5
        Me.bbiDruck.ImageOptions.ImageIndex = 15
        Me.bbiDruck.ImageOptions.LargeImageIndex = 17
        Me.bbiDruck.Name = "bbiDruck"
        Me.bbiDruck.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen"
        Me.bbiLoschen.Id = 6
        Me.bbiLoschen.ImageOptions.ImageIndex = 27
        Me.bbiLoschen.ImageOptions.LargeImageIndex = 29
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Hinzufügen Polter"
        Me.bbiNeu.Id = 7
        Me.bbiNeu.ImageOptions.ImageIndex = 0
        Me.bbiNeu.ImageOptions.LargeImageIndex = 2
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        'bbiAusdruck
        '
        Me.bbiAusdruck.ActAsDropDown = True
        Me.bbiAusdruck.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiAusdruck.Caption = "Ausdruck"
        Me.bbiAusdruck.DropDownControl = Me.pmReport
        Me.bbiAusdruck.Id = 9
        Me.bbiAusdruck.ImageOptions.ImageIndex = 76
        Me.bbiAusdruck.ImageOptions.LargeImageIndex = 78
        Me.bbiAusdruck.Name = "bbiAusdruck"
        '
        'pmReport
        '
        Me.pmReport.ItemLinks.Add(Me.bbiRepDruck)
        Me.pmReport.Name = "pmReport"
        Me.pmReport.Ribbon = Me.rcLieferschein
        '
        'bbiRepDruck
        '
        Me.bbiRepDruck.Caption = "Ausdruck"
        Me.bbiRepDruck.Id = 10
        Me.bbiRepDruck.ImageOptions.ImageIndex = 76
        Me.bbiRepDruck.Name = "bbiRepDruck"
        '
        'bbiNewFoto
        '
        Me.bbiNewFoto.Caption = "Neu"
        Me.bbiNewFoto.Id = 11
        Me.bbiNewFoto.Name = "bbiNewFoto"
        '
        'bbiCamera
        '
        Me.bbiCamera.Caption = "Foto"
        Me.bbiCamera.Id = 12
        Me.bbiCamera.ImageOptions.ImageIndex = 82
        Me.bbiCamera.ImageOptions.LargeImageIndex = 84
        Me.bbiCamera.Name = "bbiCamera"
        '
        'bbiPrint
        '
        Me.bbiPrint.Caption = "Schnelldruck"
        Me.bbiPrint.Id = 13
        Me.bbiPrint.ImageOptions.ImageIndex = 76
        Me.bbiPrint.ImageOptions.LargeImageIndex = 78
        Me.bbiPrint.Name = "bbiPrint"
        '
        'bciFertig
        '
        Me.bciFertig.Caption = "Fertig"
        Me.bciFertig.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciFertig.Id = 15
        Me.bciFertig.Name = "bciFertig"
        '
        'bciSync
        '
        Me.bciSync.Caption = "Sync."
        Me.bciSync.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciSync.Id = 16
        Me.bciSync.Name = "bciSync"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgExport, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.ShowCaptionButton = False
        Me.rpgAktionen.Text = "Lieferschein"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCamera)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFertig)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciSync)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.ShowCaptionButton = False
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen"
        '
        'rpgExport
        '
        Me.rpgExport.AllowTextClipping = False
        Me.rpgExport.ItemLinks.Add(Me.bbiDruck)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruck)
        Me.rpgExport.ItemLinks.Add(Me.bbiPrint)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.ShowCaptionButton = False
        Me.rpgExport.Text = "Druck und Export"
        '
        'rpgClose
        '
        Me.rpgClose.AllowMinimize = False
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.ShowCaptionButton = False
        Me.rpgClose.Text = "Beenden"
        '
        'RepositoryItemToggleSwitch1
        '
        Me.RepositoryItemToggleSwitch1.AutoHeight = False
        Me.RepositoryItemToggleSwitch1.Name = "RepositoryItemToggleSwitch1"
        Me.RepositoryItemToggleSwitch1.OffText = "Off"
        Me.RepositoryItemToggleSwitch1.OnText = "On"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 685)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcLieferschein
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1014, 34)
        '
        'gcTransport
        '
        Me.gcTransport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcTransport.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcTransport.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcTransport.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcTransport.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcTransport.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcTransport.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcTransport.Location = New System.Drawing.Point(5, 320)
        Me.gcTransport.MainView = Me.gvTransport
        Me.gcTransport.MenuManager = Me.rcLieferschein
        Me.gcTransport.Name = "gcTransport"
        Me.gcTransport.Size = New System.Drawing.Size(1001, 195)
        Me.gcTransport.TabIndex = 50
        Me.gcTransport.TabStop = False
        Me.gcTransport.UseEmbeddedNavigator = True
        Me.gcTransport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTransport})
        '
        'gvTransport
        '
        Me.gvTransport.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvTransport.Appearance.GroupRow.Options.UseFont = True
        Me.gvTransport.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvTransport.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvTransport.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvTransport.Appearance.Row.Options.UseFont = True
        Me.gvTransport.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvTransport.GridControl = Me.gcTransport
        Me.gvTransport.Name = "gvTransport"
        Me.gvTransport.OptionsBehavior.Editable = False
        Me.gvTransport.OptionsCustomization.AllowGroup = False
        Me.gvTransport.OptionsView.ColumnAutoWidth = False
        Me.gvTransport.OptionsView.ShowGroupPanel = False
        Me.gvTransport.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'gcTransp
        '
        Me.gcTransp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcTransp.Controls.Add(Me.uchEinhWerk)
        Me.gcTransp.Controls.Add(Me.lcMengeWerk)
        Me.gcTransp.Controls.Add(Me.ucnMengeWerk)
        Me.gcTransp.Controls.Add(Me.lcEinheitRest)
        Me.gcTransp.Controls.Add(Me.lcEinheitKub)
        Me.gcTransp.Controls.Add(Me.lcKubatur)
        Me.gcTransp.Controls.Add(Me.lcBemerkung)
        Me.gcTransp.Controls.Add(Me.lcRest)
        Me.gcTransp.Controls.Add(Me.lcStuck)
        Me.gcTransp.Controls.Add(Me.ucnRest)
        Me.gcTransp.Controls.Add(Me.ucnStuck)
        Me.gcTransp.Controls.Add(Me.ucnKubatur)
        Me.gcTransp.Controls.Add(Me.uctBemerkung)
        Me.gcTransp.Location = New System.Drawing.Point(5, 225)
        Me.gcTransp.Name = "gcTransp"
        Me.gcTransp.ShowCaption = False
        Me.gcTransp.Size = New System.Drawing.Size(1003, 90)
        Me.gcTransp.TabIndex = 1
        Me.gcTransp.Text = "GroupControl1"
        Me.gcTransp.UseDisabledStatePainter = False
        '
        'uchEinhWerk
        '
        Me.uchEinhWerk.Location = New System.Drawing.Point(695, 45)
        Me.uchEinhWerk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinhWerk.Name = "uchEinhWerk"
        Me.uchEinhWerk.Size = New System.Drawing.Size(252, 40)
        Me.uchEinhWerk.TabIndex = 6
        Me.uchEinhWerk.ValueCaption = "Einheit Werkmaß"
        Me.uchEinhWerk.ValueLongVisible = False
        Me.uchEinhWerk.ValueZoom = 140
        '
        'lcMengeWerk
        '
        Me.lcMengeWerk.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcMengeWerk.Appearance.Options.UseFont = True
        Me.lcMengeWerk.Location = New System.Drawing.Point(695, 15)
        Me.lcMengeWerk.Name = "lcMengeWerk"
        Me.lcMengeWerk.Size = New System.Drawing.Size(118, 19)
        Me.lcMengeWerk.TabIndex = 30
        Me.lcMengeWerk.Text = "Menge Werkmaß"
        '
        'ucnMengeWerk
        '
        Me.ucnMengeWerk.Location = New System.Drawing.Point(849, 5)
        Me.ucnMengeWerk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnMengeWerk.Name = "ucnMengeWerk"
        Me.ucnMengeWerk.Size = New System.Drawing.Size(98, 40)
        Me.ucnMengeWerk.TabIndex = 5
        Me.ucnMengeWerk.ValueCaption = "Menge Werkmaß"
        Me.ucnMengeWerk.ValueCaptionVisible = False
        Me.ucnMengeWerk.ValueDecimal = 2
        Me.ucnMengeWerk.ValueLongVisible = False
        Me.ucnMengeWerk.ValueSize = 8
        Me.ucnMengeWerk.ValueWidth = 98
        Me.ucnMengeWerk.ValueZoom = 140
        '
        'lcEinheitRest
        '
        Me.lcEinheitRest.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcEinheitRest.Appearance.Options.UseFont = True
        Me.lcEinheitRest.Location = New System.Drawing.Point(635, 15)
        Me.lcEinheitRest.Name = "lcEinheitRest"
        Me.lcEinheitRest.Size = New System.Drawing.Size(21, 19)
        Me.lcEinheitRest.TabIndex = 28
        Me.lcEinheitRest.Text = "ME"
        '
        'lcEinheitKub
        '
        Me.lcEinheitKub.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcEinheitKub.Appearance.Options.UseFont = True
        Me.lcEinheitKub.Location = New System.Drawing.Point(310, 15)
        Me.lcEinheitKub.Name = "lcEinheitKub"
        Me.lcEinheitKub.Size = New System.Drawing.Size(21, 19)
        Me.lcEinheitKub.TabIndex = 27
        Me.lcEinheitKub.Text = "ME"
        '
        'lcKubatur
        '
        Me.lcKubatur.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcKubatur.Appearance.Options.UseFont = True
        Me.lcKubatur.Location = New System.Drawing.Point(10, 15)
        Me.lcKubatur.Name = "lcKubatur"
        Me.lcKubatur.Size = New System.Drawing.Size(79, 19)
        Me.lcKubatur.TabIndex = 24
        Me.lcKubatur.Text = "Gel. Menge"
        '
        'lcBemerkung
        '
        Me.lcBemerkung.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcBemerkung.Appearance.Options.UseFont = True
        Me.lcBemerkung.Location = New System.Drawing.Point(345, 60)
        Me.lcBemerkung.Name = "lcBemerkung"
        Me.lcBemerkung.Size = New System.Drawing.Size(80, 19)
        Me.lcBemerkung.TabIndex = 23
        Me.lcBemerkung.Text = "Bemerkung"
        '
        'lcRest
        '
        Me.lcRest.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcRest.Appearance.Options.UseFont = True
        Me.lcRest.Location = New System.Drawing.Point(345, 15)
        Me.lcRest.Name = "lcRest"
        Me.lcRest.Size = New System.Drawing.Size(78, 19)
        Me.lcRest.TabIndex = 22
        Me.lcRest.Text = "Restmenge"
        '
        'lcStuck
        '
        Me.lcStuck.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcStuck.Appearance.Options.UseFont = True
        Me.lcStuck.Location = New System.Drawing.Point(10, 55)
        Me.lcStuck.Name = "lcStuck"
        Me.lcStuck.Size = New System.Drawing.Size(72, 19)
        Me.lcStuck.TabIndex = 21
        Me.lcStuck.Text = "Gel. Stück"
        '
        'ucnRest
        '
        Me.ucnRest.Location = New System.Drawing.Point(445, 5)
        Me.ucnRest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnRest.Name = "ucnRest"
        Me.ucnRest.Size = New System.Drawing.Size(180, 40)
        Me.ucnRest.TabIndex = 3
        Me.ucnRest.ValueCaption = "Rest"
        Me.ucnRest.ValueCaptionVisible = False
        Me.ucnRest.ValueDecimal = 2
        Me.ucnRest.ValueLongVisible = False
        Me.ucnRest.ValueRequired = True
        Me.ucnRest.ValueSize = 8
        Me.ucnRest.ValueWidth = 180
        Me.ucnRest.ValueZoom = 140
        '
        'ucnStuck
        '
        Me.ucnStuck.Location = New System.Drawing.Point(125, 45)
        Me.ucnStuck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnStuck.Name = "ucnStuck"
        Me.ucnStuck.Size = New System.Drawing.Size(180, 40)
        Me.ucnStuck.TabIndex = 2
        Me.ucnStuck.ValueCaption = "Gel. Stück"
        Me.ucnStuck.ValueCaptionVisible = False
        Me.ucnStuck.ValueLongVisible = False
        Me.ucnStuck.ValueSize = 5
        Me.ucnStuck.ValueWidth = 180
        Me.ucnStuck.ValueZoom = 140
        '
        'ucnKubatur
        '
        Me.ucnKubatur.Location = New System.Drawing.Point(125, 5)
        Me.ucnKubatur.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnKubatur.Name = "ucnKubatur"
        Me.ucnKubatur.Size = New System.Drawing.Size(180, 40)
        Me.ucnKubatur.TabIndex = 1
        Me.ucnKubatur.ValueCaption = "Gel. Menge"
        Me.ucnKubatur.ValueCaptionVisible = False
        Me.ucnKubatur.ValueDecimal = 2
        Me.ucnKubatur.ValueLongVisible = False
        Me.ucnKubatur.ValueRequired = True
        Me.ucnKubatur.ValueSize = 8
        Me.ucnKubatur.ValueWidth = 180
        Me.ucnKubatur.ValueZoom = 140
        '
        'uctBemerkung
        '
        Me.uctBemerkung.Location = New System.Drawing.Point(445, 45)
        Me.uctBemerkung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctBemerkung.Name = "uctBemerkung"
        Me.uctBemerkung.Size = New System.Drawing.Size(180, 40)
        Me.uctBemerkung.TabIndex = 4
        Me.uctBemerkung.ValueCaption = "Bemerkung"
        Me.uctBemerkung.ValueCaptionVisible = False
        Me.uctBemerkung.ValueLongVisible = False
        Me.uctBemerkung.ValueMaxLenght = 160
        Me.uctBemerkung.ValueSizeLong = True
        Me.uctBemerkung.ValueWidth = 180
        Me.uctBemerkung.ValueZoom = 140
        '
        'lcWaggon
        '
        Me.lcWaggon.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcWaggon.Appearance.Options.UseFont = True
        Me.lcWaggon.Location = New System.Drawing.Point(335, 65)
        Me.lcWaggon.Name = "lcWaggon"
        Me.lcWaggon.Size = New System.Drawing.Size(86, 19)
        Me.lcWaggon.TabIndex = 18
        Me.lcWaggon.Text = "Waggon-Nr."
        '
        'lcKennzeichen
        '
        Me.lcKennzeichen.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcKennzeichen.Appearance.Options.UseFont = True
        Me.lcKennzeichen.Location = New System.Drawing.Point(10, 105)
        Me.lcKennzeichen.Name = "lcKennzeichen"
        Me.lcKennzeichen.Size = New System.Drawing.Size(87, 19)
        Me.lcKennzeichen.TabIndex = 17
        Me.lcKennzeichen.Text = "Kennzeichen"
        '
        'lcProtokoll
        '
        Me.lcProtokoll.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcProtokoll.Appearance.Options.UseFont = True
        Me.lcProtokoll.Location = New System.Drawing.Point(335, 25)
        Me.lcProtokoll.Name = "lcProtokoll"
        Me.lcProtokoll.Size = New System.Drawing.Size(90, 19)
        Me.lcProtokoll.TabIndex = 16
        Me.lcProtokoll.Text = "Protokoll Nr."
        '
        'lcBahnhofCaption
        '
        Me.lcBahnhofCaption.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcBahnhofCaption.Appearance.Options.UseFont = True
        Me.lcBahnhofCaption.Location = New System.Drawing.Point(15, 185)
        Me.lcBahnhofCaption.Name = "lcBahnhofCaption"
        Me.lcBahnhofCaption.Size = New System.Drawing.Size(59, 19)
        Me.lcBahnhofCaption.TabIndex = 15
        Me.lcBahnhofCaption.Text = "Bahnhof"
        '
        'lcAbfuhrdatum
        '
        Me.lcAbfuhrdatum.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcAbfuhrdatum.Appearance.Options.UseFont = True
        Me.lcAbfuhrdatum.Location = New System.Drawing.Point(10, 60)
        Me.lcAbfuhrdatum.Name = "lcAbfuhrdatum"
        Me.lcAbfuhrdatum.Size = New System.Drawing.Size(47, 19)
        Me.lcAbfuhrdatum.TabIndex = 14
        Me.lcAbfuhrdatum.Text = "Datum"
        '
        'lcLieferschein
        '
        Me.lcLieferschein.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferschein.Appearance.Options.UseFont = True
        Me.lcLieferschein.Location = New System.Drawing.Point(10, 20)
        Me.lcLieferschein.Name = "lcLieferschein"
        Me.lcLieferschein.Size = New System.Drawing.Size(83, 19)
        Me.lcLieferschein.TabIndex = 13
        Me.lcLieferschein.Text = "Lieferschein"
        '
        'uchVertragSW
        '
        Me.uchVertragSW.Location = New System.Drawing.Point(445, 130)
        Me.uchVertragSW.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragSW.Name = "uchVertragSW"
        Me.uchVertragSW.Size = New System.Drawing.Size(245, 40)
        Me.uchVertragSW.TabIndex = 9
        Me.uchVertragSW.ValueCaption = "Vertrag SW"
        Me.uchVertragSW.ValueCaptionVisible = False
        Me.uchVertragSW.ValueLongVisible = False
        Me.uchVertragSW.ValueSizeLong = True
        Me.uchVertragSW.ValueWidth = 245
        Me.uchVertragSW.ValueZoom = 140
        '
        'uchSagewerk
        '
        Me.uchSagewerk.Location = New System.Drawing.Point(445, 90)
        Me.uchSagewerk.Margin = New System.Windows.Forms.Padding(0)
        Me.uchSagewerk.Name = "uchSagewerk"
        Me.uchSagewerk.Size = New System.Drawing.Size(245, 40)
        Me.uchSagewerk.TabIndex = 8
        Me.uchSagewerk.ValueCaption = "Sägewerk"
        Me.uchSagewerk.ValueCaptionVisible = False
        Me.uchSagewerk.ValueLongVisible = False
        Me.uchSagewerk.ValueSizeLong = True
        Me.uchSagewerk.ValueWidth = 245
        Me.uchSagewerk.ValueZoom = 140
        '
        'uctWaggon
        '
        Me.uctWaggon.Location = New System.Drawing.Point(445, 50)
        Me.uctWaggon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctWaggon.Name = "uctWaggon"
        Me.uctWaggon.Size = New System.Drawing.Size(245, 40)
        Me.uctWaggon.TabIndex = 7
        Me.uctWaggon.ValueCaption = "Waggon-Nr."
        Me.uctWaggon.ValueCaptionVisible = False
        Me.uctWaggon.ValueEnabled = False
        Me.uctWaggon.ValueLongVisible = False
        Me.uctWaggon.ValueMaxLenght = 20
        Me.uctWaggon.ValueSizeLong = True
        Me.uctWaggon.ValueWidth = 245
        Me.uctWaggon.ValueZoom = 140
        '
        'ucdAbfuhrdatum
        '
        Me.ucdAbfuhrdatum.Location = New System.Drawing.Point(125, 50)
        Me.ucdAbfuhrdatum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdAbfuhrdatum.Name = "ucdAbfuhrdatum"
        Me.ucdAbfuhrdatum.Size = New System.Drawing.Size(180, 40)
        Me.ucdAbfuhrdatum.TabIndex = 2
        Me.ucdAbfuhrdatum.Value = ""
        Me.ucdAbfuhrdatum.ValueCaption = "Datum"
        Me.ucdAbfuhrdatum.ValueCaptionVisible = False
        Me.ucdAbfuhrdatum.ValueLongVisible = False
        Me.ucdAbfuhrdatum.ValueWidth = 180
        Me.ucdAbfuhrdatum.ValueZoom = 140
        '
        'uctBahnhof
        '
        Me.uctBahnhof.Location = New System.Drawing.Point(125, 170)
        Me.uctBahnhof.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctBahnhof.Name = "uctBahnhof"
        Me.uctBahnhof.Size = New System.Drawing.Size(180, 40)
        Me.uctBahnhof.TabIndex = 5
        Me.uctBahnhof.ValueCaption = "Bahnhof"
        Me.uctBahnhof.ValueCaptionVisible = False
        Me.uctBahnhof.ValueLongVisible = False
        Me.uctBahnhof.ValueMaxLenght = 50
        Me.uctBahnhof.ValueSizeLong = True
        Me.uctBahnhof.ValueWidth = 180
        Me.uctBahnhof.ValueZoom = 140
        '
        'uctProtokoll
        '
        Me.uctProtokoll.Location = New System.Drawing.Point(445, 10)
        Me.uctProtokoll.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctProtokoll.Name = "uctProtokoll"
        Me.uctProtokoll.Size = New System.Drawing.Size(245, 40)
        Me.uctProtokoll.TabIndex = 6
        Me.uctProtokoll.ValueCaption = "Protokoll Nr."
        Me.uctProtokoll.ValueCaptionVisible = False
        Me.uctProtokoll.ValueLongVisible = False
        Me.uctProtokoll.ValueMaxLenght = 20
        Me.uctProtokoll.ValueSizeLong = True
        Me.uctProtokoll.ValueWidth = 245
        Me.uctProtokoll.ValueZoom = 140
        '
        'uctKennzeichen
        '
        Me.uctKennzeichen.Location = New System.Drawing.Point(125, 90)
        Me.uctKennzeichen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctKennzeichen.Name = "uctKennzeichen"
        Me.uctKennzeichen.Size = New System.Drawing.Size(180, 40)
        Me.uctKennzeichen.TabIndex = 3
        Me.uctKennzeichen.ValueCaption = "Kennzeichen"
        Me.uctKennzeichen.ValueCaptionVisible = False
        Me.uctKennzeichen.ValueLongVisible = False
        Me.uctKennzeichen.ValueMaxLenght = 20
        Me.uctKennzeichen.ValueSizeLong = True
        Me.uctKennzeichen.ValueWidth = 180
        Me.uctKennzeichen.ValueZoom = 140
        '
        'uctLieferschein
        '
        Me.uctLieferschein.Location = New System.Drawing.Point(125, 10)
        Me.uctLieferschein.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctLieferschein.Name = "uctLieferschein"
        Me.uctLieferschein.Size = New System.Drawing.Size(180, 40)
        Me.uctLieferschein.TabIndex = 1
        Me.uctLieferschein.ValueCaption = "Lieferschein"
        Me.uctLieferschein.ValueCaptionVisible = False
        Me.uctLieferschein.ValueEnabled = False
        Me.uctLieferschein.ValueLongVisible = False
        Me.uctLieferschein.ValueMaxLenght = 20
        Me.uctLieferschein.ValueRequired = True
        Me.uctLieferschein.ValueSizeLong = True
        Me.uctLieferschein.ValueWidth = 180
        Me.uctLieferschein.ValueZoom = 140
        '
        'gcAll
        '
        Me.gcAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcAll.Controls.Add(Me.gcKopf)
        Me.gcAll.Controls.Add(Me.gcTransport)
        Me.gcAll.Controls.Add(Me.gcTransp)
        Me.gcAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAll.Location = New System.Drawing.Point(0, 166)
        Me.gcAll.Name = "gcAll"
        Me.gcAll.ShowCaption = False
        Me.gcAll.Size = New System.Drawing.Size(1014, 519)
        Me.gcAll.TabIndex = 6
        Me.gcAll.Text = "GroupControl1"
        '
        'gcKopf
        '
        Me.gcKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcKopf.Controls.Add(Me.lcWaldlager)
        Me.gcKopf.Controls.Add(Me.uchWaldlager)
        Me.gcKopf.Controls.Add(Me.lcLagerPlatz)
        Me.gcKopf.Controls.Add(Me.lcBMLieferant)
        Me.gcKopf.Controls.Add(Me.lcListe)
        Me.gcKopf.Controls.Add(Me.lcKaufNr)
        Me.gcKopf.Controls.Add(Me.uctLagerPlatz)
        Me.gcKopf.Controls.Add(Me.uctBMLieferant)
        Me.gcKopf.Controls.Add(Me.uctListe)
        Me.gcKopf.Controls.Add(Me.lcVertragSW)
        Me.gcKopf.Controls.Add(Me.lcSagewerk)
        Me.gcKopf.Controls.Add(Me.uctKaufNr)
        Me.gcKopf.Controls.Add(Me.lcLieferschein)
        Me.gcKopf.Controls.Add(Me.uctLieferschein)
        Me.gcKopf.Controls.Add(Me.ucdAbfuhrdatum)
        Me.gcKopf.Controls.Add(Me.lcAbfuhrdatum)
        Me.gcKopf.Controls.Add(Me.lcKennzeichen)
        Me.gcKopf.Controls.Add(Me.uctKennzeichen)
        Me.gcKopf.Controls.Add(Me.uchVertragSW)
        Me.gcKopf.Controls.Add(Me.lcWaggon)
        Me.gcKopf.Controls.Add(Me.uchSagewerk)
        Me.gcKopf.Controls.Add(Me.uctProtokoll)
        Me.gcKopf.Controls.Add(Me.lcBahnhofCaption)
        Me.gcKopf.Controls.Add(Me.lcProtokoll)
        Me.gcKopf.Controls.Add(Me.uctBahnhof)
        Me.gcKopf.Controls.Add(Me.uctWaggon)
        Me.gcKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcKopf.Name = "gcKopf"
        Me.gcKopf.ShowCaption = False
        Me.gcKopf.Size = New System.Drawing.Size(1003, 215)
        Me.gcKopf.TabIndex = 2
        Me.gcKopf.Text = "GroupControl1"
        '
        'lcWaldlager
        '
        Me.lcWaldlager.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Underline)
        Me.lcWaldlager.Appearance.Options.UseFont = True
        Me.lcWaldlager.Location = New System.Drawing.Point(10, 145)
        Me.lcWaldlager.Name = "lcWaldlager"
        Me.lcWaldlager.Size = New System.Drawing.Size(102, 19)
        Me.lcWaldlager.TabIndex = 29
        Me.lcWaldlager.Text = "Ziel Lagerplatz"
        '
        'uchWaldlager
        '
        Me.uchWaldlager.Location = New System.Drawing.Point(125, 130)
        Me.uchWaldlager.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldlager.Name = "uchWaldlager"
        Me.uchWaldlager.Size = New System.Drawing.Size(180, 40)
        Me.uchWaldlager.TabIndex = 4
        Me.uchWaldlager.ValueCaption = "Ziel Lagerplatz"
        Me.uchWaldlager.ValueCaptionVisible = False
        Me.uchWaldlager.ValueLongVisible = False
        Me.uchWaldlager.ValueSizeLong = True
        Me.uchWaldlager.ValueWidth = 180
        Me.uchWaldlager.ValueZoom = 140
        '
        'lcLagerPlatz
        '
        Me.lcLagerPlatz.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLagerPlatz.Appearance.Options.UseFont = True
        Me.lcLagerPlatz.Location = New System.Drawing.Point(720, 145)
        Me.lcLagerPlatz.Name = "lcLagerPlatz"
        Me.lcLagerPlatz.Size = New System.Drawing.Size(72, 19)
        Me.lcLagerPlatz.TabIndex = 27
        Me.lcLagerPlatz.Text = "Lagerplatz"
        Me.lcLagerPlatz.Visible = False
        '
        'lcBMLieferant
        '
        Me.lcBMLieferant.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcBMLieferant.Appearance.Options.UseFont = True
        Me.lcBMLieferant.Location = New System.Drawing.Point(720, 110)
        Me.lcBMLieferant.Name = "lcBMLieferant"
        Me.lcBMLieferant.Size = New System.Drawing.Size(61, 19)
        Me.lcBMLieferant.TabIndex = 26
        Me.lcBMLieferant.Text = "Lieferant"
        Me.lcBMLieferant.Visible = False
        '
        'lcListe
        '
        Me.lcListe.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcListe.Appearance.Options.UseFont = True
        Me.lcListe.Location = New System.Drawing.Point(720, 70)
        Me.lcListe.Name = "lcListe"
        Me.lcListe.Size = New System.Drawing.Size(32, 19)
        Me.lcListe.TabIndex = 25
        Me.lcListe.Text = "Liste"
        Me.lcListe.Visible = False
        '
        'lcKaufNr
        '
        Me.lcKaufNr.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcKaufNr.Appearance.Options.UseFont = True
        Me.lcKaufNr.Location = New System.Drawing.Point(720, 25)
        Me.lcKaufNr.Name = "lcKaufNr"
        Me.lcKaufNr.Size = New System.Drawing.Size(48, 19)
        Me.lcKaufNr.TabIndex = 24
        Me.lcKaufNr.Text = "KaufNr"
        Me.lcKaufNr.Visible = False
        '
        'uctLagerPlatz
        '
        Me.uctLagerPlatz.Location = New System.Drawing.Point(810, 130)
        Me.uctLagerPlatz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLagerPlatz.Name = "uctLagerPlatz"
        Me.uctLagerPlatz.Size = New System.Drawing.Size(180, 40)
        Me.uctLagerPlatz.TabIndex = 13
        Me.uctLagerPlatz.ValueCaption = "Lagerplatz"
        Me.uctLagerPlatz.ValueCaptionVisible = False
        Me.uctLagerPlatz.ValueLongVisible = False
        Me.uctLagerPlatz.ValueMaxLenght = 50
        Me.uctLagerPlatz.ValueWidth = 180
        Me.uctLagerPlatz.ValueZoom = 140
        Me.uctLagerPlatz.Visible = False
        '
        'uctBMLieferant
        '
        Me.uctBMLieferant.Location = New System.Drawing.Point(810, 90)
        Me.uctBMLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBMLieferant.Name = "uctBMLieferant"
        Me.uctBMLieferant.Size = New System.Drawing.Size(180, 40)
        Me.uctBMLieferant.TabIndex = 12
        Me.uctBMLieferant.ValueCaption = "Lieferant"
        Me.uctBMLieferant.ValueCaptionVisible = False
        Me.uctBMLieferant.ValueLongVisible = False
        Me.uctBMLieferant.ValueMaxLenght = 50
        Me.uctBMLieferant.ValueWidth = 180
        Me.uctBMLieferant.ValueZoom = 140
        Me.uctBMLieferant.Visible = False
        '
        'uctListe
        '
        Me.uctListe.Location = New System.Drawing.Point(810, 50)
        Me.uctListe.Margin = New System.Windows.Forms.Padding(0)
        Me.uctListe.Name = "uctListe"
        Me.uctListe.Size = New System.Drawing.Size(180, 40)
        Me.uctListe.TabIndex = 11
        Me.uctListe.ValueCaption = "Liste"
        Me.uctListe.ValueCaptionVisible = False
        Me.uctListe.ValueLongVisible = False
        Me.uctListe.ValueMaxLenght = 15
        Me.uctListe.ValueWidth = 180
        Me.uctListe.ValueZoom = 140
        Me.uctListe.Visible = False
        '
        'lcVertragSW
        '
        Me.lcVertragSW.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Underline)
        Me.lcVertragSW.Appearance.Options.UseFont = True
        Me.lcVertragSW.Location = New System.Drawing.Point(335, 145)
        Me.lcVertragSW.Name = "lcVertragSW"
        Me.lcVertragSW.Size = New System.Drawing.Size(80, 19)
        Me.lcVertragSW.TabIndex = 20
        Me.lcVertragSW.Text = "Vertrag SW"
        '
        'lcSagewerk
        '
        Me.lcSagewerk.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Underline)
        Me.lcSagewerk.Appearance.Options.UseFont = True
        Me.lcSagewerk.Location = New System.Drawing.Point(335, 105)
        Me.lcSagewerk.Name = "lcSagewerk"
        Me.lcSagewerk.Size = New System.Drawing.Size(69, 19)
        Me.lcSagewerk.TabIndex = 19
        Me.lcSagewerk.Text = "Sägewerk"
        '
        'uctKaufNr
        '
        Me.uctKaufNr.Location = New System.Drawing.Point(810, 10)
        Me.uctKaufNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKaufNr.Name = "uctKaufNr"
        Me.uctKaufNr.Size = New System.Drawing.Size(180, 40)
        Me.uctKaufNr.TabIndex = 10
        Me.uctKaufNr.ValueCaption = "KaufNr"
        Me.uctKaufNr.ValueCaptionVisible = False
        Me.uctKaufNr.ValueLongVisible = False
        Me.uctKaufNr.ValueMaxLenght = 50
        Me.uctKaufNr.ValueWidth = 180
        Me.uctKaufNr.ValueZoom = 140
        Me.uctKaufNr.Visible = False
        '
        'beiFertig
        '
        Me.beiFertig.Caption = "Fertig"
        Me.beiFertig.Edit = Me.RepositoryItemToggleSwitch1
        Me.beiFertig.Id = 14
        Me.beiFertig.Name = "beiFertig"
        '
        'F_AuftragTransp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1014, 719)
        Me.Controls.Add(Me.gcAll)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcLieferschein)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "F_AuftragTransp"
        Me.Ribbon = Me.rcLieferschein
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Transport"
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcLiefershein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTransport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTransport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTransp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTransp.ResumeLayout(False)
        Me.gcTransp.PerformLayout()
        CType(Me.gcAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAll.ResumeLayout(False)
        CType(Me.gcKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKopf.ResumeLayout(False)
        Me.gcKopf.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
