<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TransDoc
Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_TransDoc))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.rcLieferschein = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcLiefershein = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRepDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewFoto = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCamera = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStart = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStop = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStartDefault = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgFoto = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgAttachment = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.pmReport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.gcAll = New DevExpress.XtraEditors.GroupControl()
        Me.lcCamera = New DevExpress.XtraEditors.LabelControl()
        Me.cbeCamera = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gcDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.peFoto = New DevExpress.XtraEditors.PictureEdit()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcLiefershein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAll.SuspendLayout()
        CType(Me.cbeCamera.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peFoto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcLieferschein
        '
        Me.rcLieferschein.ApplicationIcon = CType(resources.GetObject("rcLieferschein.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcLieferschein.Controller = Me.bdcLiefershein
        Me.rcLieferschein.ExpandCollapseItem.Id = 0
        Me.rcLieferschein.Images = Me.sicRibbon
        Me.rcLieferschein.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcLieferschein.ExpandCollapseItem, Me.bbiAbbrechen, Me.bbiClose, Me.bbiDruck, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXLSX, Me.bbiExportToHTML, Me.bbiExportToText, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiRepDruck, Me.bbiNewFoto, Me.bbiCamera, Me.bbiStart, Me.bbiStop, Me.bbiSave, Me.bbiAdd, Me.bbiOpen, Me.bbiLoschen, Me.bbiStartDefault})
        Me.rcLieferschein.LargeImages = Me.sicRibbon
        Me.rcLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.rcLieferschein.MaxItemId = 22
        Me.rcLieferschein.Name = "rcLieferschein"
        Me.rcLieferschein.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcLieferschein.Size = New System.Drawing.Size(866, 166)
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
        Me.sicRibbon.ImageSource.Images.SetKeyName(86, "Kartenbereich_leeren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(87, "Kartenbereich_speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(88, "Position_ubernehmen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(89, "Alle_Polter_anzeigen.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(90, "Kartenbereich_leeren.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(91, "Kartenbereich_speichern.png")
        Me.sicRibbon.ImageSource.Images.SetKeyName(92, "Position_ubernehmen.png")
        Me.sicRibbon.ParentControl = Me
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen"
        Me.bbiAbbrechen.Id = 3
        Me.bbiAbbrechen.ImageIndex = 6
        Me.bbiAbbrechen.LargeImageIndex = 8
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 4
        Me.bbiClose.ImageIndex = 12
        Me.bbiClose.LargeImageIndex = 14
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Drucken"
        Me.bbiDruck.Id = 5
        Me.bbiDruck.ImageIndex = 15
        Me.bbiDruck.LargeImageIndex = 17
        Me.bbiDruck.Name = "bbiDruck"
        Me.bbiDruck.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiExport
        '
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.Caption = "Export"
        Me.bbiExport.DropDownControl = Me.pmExport
        Me.bbiExport.Id = 7
        Me.bbiExport.ImageIndex = 73
        Me.bbiExport.LargeImageIndex = 75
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
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcLieferschein
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export To PDF"
        Me.bbiExportToPDF.Id = 10
        Me.bbiExportToPDF.ImageIndex = 69
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export To XLSX"
        Me.bbiExportToXLSX.Id = 11
        Me.bbiExportToXLSX.ImageIndex = 65
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export To HTML"
        Me.bbiExportToHTML.Id = 12
        Me.bbiExportToHTML.ImageIndex = 66
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export To Text"
        Me.bbiExportToText.Id = 13
        Me.bbiExportToText.ImageIndex = 71
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export To MHT"
        Me.bbiExportToMHT.Id = 14
        Me.bbiExportToMHT.ImageIndex = 68
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export To XLS"
        Me.bbiExportToXLS.Id = 15
        Me.bbiExportToXLS.ImageIndex = 65
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export To RTF"
        Me.bbiExportToRTF.Id = 16
        Me.bbiExportToRTF.ImageIndex = 70
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiRepDruck
        '
        Me.bbiRepDruck.Caption = "Ausdruck"
        Me.bbiRepDruck.Id = 10
        Me.bbiRepDruck.ImageIndex = 76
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
        Me.bbiCamera.Name = "bbiCamera"
        '
        'bbiStart
        '
        Me.bbiStart.Caption = "Neu"
        Me.bbiStart.Id = 13
        Me.bbiStart.ImageIndex = 0
        Me.bbiStart.LargeImageIndex = 2
        Me.bbiStart.Name = "bbiStart"
        '
        'bbiStop
        '
        Me.bbiStop.Caption = "Abbrechen"
        Me.bbiStop.Id = 14
        Me.bbiStop.ImageIndex = 6
        Me.bbiStop.LargeImageIndex = 8
        Me.bbiStop.Name = "bbiStop"
        '
        'bbiSave
        '
        Me.bbiSave.Caption = "Speichern"
        Me.bbiSave.Id = 15
        Me.bbiSave.ImageIndex = 9
        Me.bbiSave.LargeImageIndex = 11
        Me.bbiSave.Name = "bbiSave"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Anhängen"
        Me.bbiAdd.Glyph = CType(resources.GetObject("bbiAdd.Glyph"), System.Drawing.Image)
        Me.bbiAdd.Id = 16
        Me.bbiAdd.ImageIndex = 82
        Me.bbiAdd.LargeGlyph = CType(resources.GetObject("bbiAdd.LargeGlyph"), System.Drawing.Image)
        Me.bbiAdd.LargeImageIndex = 84
        Me.bbiAdd.Name = "bbiAdd"
        '
        'bbiOpen
        '
        Me.bbiOpen.Caption = "Bearbeiten"
        Me.bbiOpen.Id = 17
        Me.bbiOpen.ImageIndex = 3
        Me.bbiOpen.LargeImageIndex = 5
        Me.bbiOpen.Name = "bbiOpen"
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen"
        Me.bbiLoschen.Id = 18
        Me.bbiLoschen.ImageIndex = 27
        Me.bbiLoschen.LargeImageIndex = 29
        Me.bbiLoschen.Name = "bbiLoschen"
        '
        'bbiStartDefault
        '
        Me.bbiStartDefault.Caption = "Start2"
        Me.bbiStartDefault.Id = 21
        Me.bbiStartDefault.Name = "bbiStartDefault"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgFoto, Me.rpgAttachment, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü"
        '
        'rpgFoto
        '
        Me.rpgFoto.ItemLinks.Add(Me.bbiStart)
        Me.rpgFoto.ItemLinks.Add(Me.bbiSave)
        Me.rpgFoto.ItemLinks.Add(Me.bbiStop)
        Me.rpgFoto.ItemLinks.Add(Me.bbiStartDefault)
        Me.rpgFoto.Name = "rpgFoto"
        Me.rpgFoto.ShowCaptionButton = False
        Me.rpgFoto.Text = "Foto"
        '
        'rpgAttachment
        '
        Me.rpgAttachment.ItemLinks.Add(Me.bbiAdd)
        Me.rpgAttachment.ItemLinks.Add(Me.bbiOpen)
        Me.rpgAttachment.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAttachment.Name = "rpgAttachment"
        Me.rpgAttachment.Text = "Anhänge"
        '
        'rpgClose
        '
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.ShowCaptionButton = False
        Me.rpgClose.Text = "Beenden"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 659)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcLieferschein
        Me.RibbonStatusBar.Size = New System.Drawing.Size(866, 34)
        '
        'pmReport
        '
        Me.pmReport.ItemLinks.Add(Me.bbiRepDruck)
        Me.pmReport.Name = "pmReport"
        Me.pmReport.Ribbon = Me.rcLieferschein
        '
        'gcAll
        '
        Me.gcAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcAll.Controls.Add(Me.lcCamera)
        Me.gcAll.Controls.Add(Me.cbeCamera)
        Me.gcAll.Controls.Add(Me.gcDoc)
        Me.gcAll.Controls.Add(Me.peFoto)
        Me.gcAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAll.Location = New System.Drawing.Point(0, 166)
        Me.gcAll.Name = "gcAll"
        Me.gcAll.ShowCaption = False
        Me.gcAll.Size = New System.Drawing.Size(866, 493)
        Me.gcAll.TabIndex = 6
        Me.gcAll.Text = "GroupControl1"
        '
        'lcCamera
        '
        Me.lcCamera.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcCamera.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lcCamera.Appearance.Options.UseFont = True
        Me.lcCamera.Location = New System.Drawing.Point(10, 15)
        Me.lcCamera.Name = "lcCamera"
        Me.lcCamera.Size = New System.Drawing.Size(70, 23)
        Me.lcCamera.TabIndex = 54
        Me.lcCamera.Text = "Kamera "
        '
        'cbeCamera
        '
        Me.cbeCamera.Location = New System.Drawing.Point(90, 10)
        Me.cbeCamera.MenuManager = Me.rcLieferschein
        Me.cbeCamera.Name = "cbeCamera"
        Me.cbeCamera.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.cbeCamera.Properties.Appearance.Options.UseFont = True
        Me.cbeCamera.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.cbeCamera.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbeCamera.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.cbeCamera.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cbeCamera.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 50, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.cbeCamera.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbeCamera.Size = New System.Drawing.Size(390, 28)
        Me.cbeCamera.TabIndex = 53
        '
        'gcDoc
        '
        Me.gcDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcDoc.Location = New System.Drawing.Point(485, 10)
        Me.gcDoc.MainView = Me.gvDoc
        Me.gcDoc.Name = "gcDoc"
        Me.gcDoc.Size = New System.Drawing.Size(375, 475)
        Me.gcDoc.TabIndex = 52
        Me.gcDoc.TabStop = False
        Me.gcDoc.UseEmbeddedNavigator = True
        Me.gcDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDoc})
        '
        'gvDoc
        '
        Me.gvDoc.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvDoc.Appearance.GroupRow.Options.UseFont = True
        Me.gvDoc.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvDoc.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvDoc.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvDoc.Appearance.Row.Options.UseFont = True
        Me.gvDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvDoc.GridControl = Me.gcDoc
        Me.gvDoc.Name = "gvDoc"
        Me.gvDoc.OptionsBehavior.Editable = False
        Me.gvDoc.OptionsCustomization.AllowColumnMoving = False
        Me.gvDoc.OptionsCustomization.AllowGroup = False
        Me.gvDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvDoc.OptionsMenu.EnableColumnMenu = False
        Me.gvDoc.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvDoc.OptionsView.ColumnAutoWidth = False
        Me.gvDoc.OptionsView.ShowGroupPanel = False
        Me.gvDoc.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'peFoto
        '
        Me.peFoto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.peFoto.Location = New System.Drawing.Point(5, 55)
        Me.peFoto.MenuManager = Me.rcLieferschein
        Me.peFoto.Name = "peFoto"
        Me.peFoto.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peFoto.Properties.Appearance.Options.UseBackColor = True
        Me.peFoto.Properties.ZoomAccelerationFactor = 1.0R
        Me.peFoto.Size = New System.Drawing.Size(475, 430)
        Me.peFoto.TabIndex = 0
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'F_TransDoc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(866, 693)
        Me.Controls.Add(Me.gcAll)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcLieferschein)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(876, 694)
        Me.Name = "F_TransDoc"
        Me.Ribbon = Me.rcLieferschein
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Transport Dokumenten"
        CType(Me.rcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcLiefershein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAll.ResumeLayout(False)
        Me.gcAll.PerformLayout()
        CType(Me.cbeCamera.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peFoto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcLieferschein As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgFoto As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sicRibbon As DevExpress.Utils.SharedImageCollection
    Friend WithEvents bdcLiefershein As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents gcAll As DevExpress.XtraEditors.GroupControl
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiRepDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNewFoto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCamera As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAttachment As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents peFoto As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents gcDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbeCamera As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents bbiStartDefault As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lcCamera As DevExpress.XtraEditors.LabelControl
End Class
