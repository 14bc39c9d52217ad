<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DetailPolter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DetailPolter))
        Me.rcDetail = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcPolter = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBack = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiForward = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMain = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgMove = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.prgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcDetail = New DevExpress.XtraEditors.GroupControl()
        Me.uctZertifizierung = New IxreTro.ucText()
        Me.uccGespritzt = New IxreTro.ucCheckbox()
        Me.uctUVon = New IxreTro.ucText()
        Me.uctVertrag = New IxreTro.ucText()
        Me.uctBahnhof = New IxreTro.ucText()
        Me.uctSTKL = New IxreTro.ucText()
        Me.uctGKL = New IxreTro.ucText()
        Me.ucnKubRest = New IxreTro.ucNumber()
        Me.ucnSTK = New IxreTro.ucNumber()
        Me.uccUrgent = New IxreTro.ucCheckbox()
        Me.uctTelefon = New IxreTro.ucText()
        Me.uctWaldbesizer = New IxreTro.ucText()
        Me.ucnLange = New IxreTro.ucNumber()
        Me.uctHS = New IxreTro.ucText()
        Me.uctHA = New IxreTro.ucText()
        Me.ucnKub = New IxreTro.ucNumber()
        Me.uctAuftrag = New IxreTro.ucText()
        Me.uctLos = New IxreTro.ucText()
        Me.uctListe = New IxreTro.ucText()
        Me.uctPolter = New IxreTro.ucText()
        Me.uctOrt = New IxreTro.ucText()
        Me.ucdDatum = New IxreTro.ucDate()
        Me.uctSagewerk = New IxreTro.ucText()
        Me.uctKoordY = New IxreTro.ucText()
        Me.uctKoordX = New IxreTro.ucText()
        Me.uctPID = New IxreTro.ucText()
        Me.ucrBemerkung = New IxreTro.ucRTF()
        CType(Me.rcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcPolter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcDetail
        '
        Me.rcDetail.ApplicationIcon = CType(resources.GetObject("rcDetail.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcDetail.Controller = Me.bdcPolter
        Me.rcDetail.ExpandCollapseItem.Id = 0
        Me.rcDetail.Images = Me.sicRibbon
        Me.rcDetail.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcDetail.ExpandCollapseItem, Me.bbiClose, Me.bbiNeu, Me.bbiBack, Me.bbiForward})
        Me.rcDetail.LargeImages = Me.sicRibbon
        Me.rcDetail.Location = New System.Drawing.Point(0, 0)
        Me.rcDetail.MaxItemId = 5
        Me.rcDetail.Name = "rcDetail"
        Me.rcDetail.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMain})
        Me.rcDetail.Size = New System.Drawing.Size(1014, 166)
        Me.rcDetail.StatusBar = Me.RibbonStatusBar
        '
        'bdcPolter
        '
        Me.bdcPolter.AppearancesRibbon.FormCaption.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bdcPolter.AppearancesRibbon.FormCaption.Options.UseFont = True
        Me.bdcPolter.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcPolter.AppearancesRibbon.Item.Options.UseFont = True
        Me.bdcPolter.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcPolter.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.bdcPolter.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.bdcPolter.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.bdcPolter.AppearancesRibbon.PageHeader.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcPolter.AppearancesRibbon.PageHeader.Options.UseFont = True
        Me.bdcPolter.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.bdcPolter.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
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
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 1
        Me.bbiClose.ImageIndex = 12
        Me.bbiClose.LargeImageIndex = 14
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu"
        Me.bbiNeu.Id = 2
        Me.bbiNeu.ImageIndex = 0
        Me.bbiNeu.LargeImageIndex = 2
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBack
        '
        Me.bbiBack.Caption = "Zurück"
        Me.bbiBack.Id = 3
        Me.bbiBack.ImageIndex = 57
        Me.bbiBack.LargeImageIndex = 59
        Me.bbiBack.Name = "bbiBack"
        Me.bbiBack.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiForward
        '
        Me.bbiForward.Caption = "Vorwärts"
        Me.bbiForward.Id = 4
        Me.bbiForward.ImageIndex = 60
        Me.bbiForward.LargeImageIndex = 62
        Me.bbiForward.Name = "bbiForward"
        Me.bbiForward.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'rpMain
        '
        Me.rpMain.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgMove, Me.prgClose})
        Me.rpMain.Name = "rpMain"
        Me.rpMain.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.ShowCaptionButton = False
        Me.rpgAktionen.Text = "Lieferschein"
        '
        'rpgMove
        '
        Me.rpgMove.ItemLinks.Add(Me.bbiBack)
        Me.rpgMove.ItemLinks.Add(Me.bbiForward)
        Me.rpgMove.Name = "rpgMove"
        Me.rpgMove.ShowCaptionButton = False
        Me.rpgMove.Text = "Polterauswahl"
        '
        'prgClose
        '
        Me.prgClose.ItemLinks.Add(Me.bbiClose)
        Me.prgClose.Name = "prgClose"
        Me.prgClose.ShowCaptionButton = False
        Me.prgClose.Text = "Beenden"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 685)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcDetail
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1014, 34)
        '
        'gcDetail
        '
        Me.gcDetail.Controls.Add(Me.ucrBemerkung)
        Me.gcDetail.Controls.Add(Me.uctZertifizierung)
        Me.gcDetail.Controls.Add(Me.uccGespritzt)
        Me.gcDetail.Controls.Add(Me.uctUVon)
        Me.gcDetail.Controls.Add(Me.uctVertrag)
        Me.gcDetail.Controls.Add(Me.uctBahnhof)
        Me.gcDetail.Controls.Add(Me.uctSTKL)
        Me.gcDetail.Controls.Add(Me.uctGKL)
        Me.gcDetail.Controls.Add(Me.ucnKubRest)
        Me.gcDetail.Controls.Add(Me.ucnSTK)
        Me.gcDetail.Controls.Add(Me.uccUrgent)
        Me.gcDetail.Controls.Add(Me.uctTelefon)
        Me.gcDetail.Controls.Add(Me.uctWaldbesizer)
        Me.gcDetail.Controls.Add(Me.ucnLange)
        Me.gcDetail.Controls.Add(Me.uctHS)
        Me.gcDetail.Controls.Add(Me.uctHA)
        Me.gcDetail.Controls.Add(Me.ucnKub)
        Me.gcDetail.Controls.Add(Me.uctAuftrag)
        Me.gcDetail.Controls.Add(Me.uctLos)
        Me.gcDetail.Controls.Add(Me.uctListe)
        Me.gcDetail.Controls.Add(Me.uctPolter)
        Me.gcDetail.Controls.Add(Me.uctOrt)
        Me.gcDetail.Controls.Add(Me.ucdDatum)
        Me.gcDetail.Controls.Add(Me.uctSagewerk)
        Me.gcDetail.Controls.Add(Me.uctKoordY)
        Me.gcDetail.Controls.Add(Me.uctKoordX)
        Me.gcDetail.Controls.Add(Me.uctPID)
        Me.gcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDetail.Location = New System.Drawing.Point(0, 166)
        Me.gcDetail.Name = "gcDetail"
        Me.gcDetail.ShowCaption = False
        Me.gcDetail.Size = New System.Drawing.Size(1014, 519)
        Me.gcDetail.TabIndex = 4
        Me.gcDetail.Text = "GroupControl1"
        Me.gcDetail.UseDisabledStatePainter = False
        '
        'uctZertifizierung
        '
        Me.uctZertifizierung.Location = New System.Drawing.Point(515, 330)
        Me.uctZertifizierung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctZertifizierung.Name = "uctZertifizierung"
        Me.uctZertifizierung.Size = New System.Drawing.Size(483, 40)
        Me.uctZertifizierung.TabIndex = 35
        Me.uctZertifizierung.ValueCaption = "Zertifizierung"
        Me.uctZertifizierung.ValueMaxLenght = 0
        Me.uctZertifizierung.ValueSizeLong = True
        Me.uctZertifizierung.ValueZoom = 140
        '
        'uccGespritzt
        '
        Me.uccGespritzt.Location = New System.Drawing.Point(5, 330)
        Me.uccGespritzt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGespritzt.Name = "uccGespritzt"
        Me.uccGespritzt.Size = New System.Drawing.Size(252, 40)
        Me.uccGespritzt.TabIndex = 34
        Me.uccGespritzt.ValueCaption = "Gespritzt"
        Me.uccGespritzt.ValueLongVisible = False
        Me.uccGespritzt.ValueZoom = 140
        '
        'uctUVon
        '
        Me.uctUVon.Location = New System.Drawing.Point(515, 250)
        Me.uctUVon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctUVon.Name = "uctUVon"
        Me.uctUVon.Size = New System.Drawing.Size(483, 40)
        Me.uctUVon.TabIndex = 33
        Me.uctUVon.ValueCaption = "ÜbernahmeVon"
        Me.uctUVon.ValueMaxLenght = 0
        Me.uctUVon.ValueSizeLong = True
        Me.uctUVon.ValueZoom = 140
        '
        'uctVertrag
        '
        Me.uctVertrag.Location = New System.Drawing.Point(515, 210)
        Me.uctVertrag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctVertrag.Name = "uctVertrag"
        Me.uctVertrag.Size = New System.Drawing.Size(483, 40)
        Me.uctVertrag.TabIndex = 32
        Me.uctVertrag.ValueCaption = "VertragSäge"
        Me.uctVertrag.ValueMaxLenght = 0
        Me.uctVertrag.ValueSizeLong = True
        Me.uctVertrag.ValueZoom = 140
        '
        'uctBahnhof
        '
        Me.uctBahnhof.Location = New System.Drawing.Point(515, 130)
        Me.uctBahnhof.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctBahnhof.Name = "uctBahnhof"
        Me.uctBahnhof.Size = New System.Drawing.Size(483, 40)
        Me.uctBahnhof.TabIndex = 31
        Me.uctBahnhof.ValueCaption = "Bahnhof"
        Me.uctBahnhof.ValueMaxLenght = 0
        Me.uctBahnhof.ValueSizeLong = True
        Me.uctBahnhof.ValueZoom = 140
        '
        'uctSTKL
        '
        Me.uctSTKL.Location = New System.Drawing.Point(260, 210)
        Me.uctSTKL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSTKL.Name = "uctSTKL"
        Me.uctSTKL.Size = New System.Drawing.Size(252, 40)
        Me.uctSTKL.TabIndex = 30
        Me.uctSTKL.ValueCaption = "STKL"
        Me.uctSTKL.ValueMaxLenght = 0
        Me.uctSTKL.ValueZoom = 140
        '
        'uctGKL
        '
        Me.uctGKL.Location = New System.Drawing.Point(260, 170)
        Me.uctGKL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctGKL.Name = "uctGKL"
        Me.uctGKL.Size = New System.Drawing.Size(252, 40)
        Me.uctGKL.TabIndex = 29
        Me.uctGKL.ValueCaption = "GKL"
        Me.uctGKL.ValueMaxLenght = 0
        Me.uctGKL.ValueZoom = 140
        '
        'ucnKubRest
        '
        Me.ucnKubRest.Location = New System.Drawing.Point(260, 250)
        Me.ucnKubRest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnKubRest.Name = "ucnKubRest"
        Me.ucnKubRest.Size = New System.Drawing.Size(252, 40)
        Me.ucnKubRest.TabIndex = 28
        Me.ucnKubRest.ValueCaption = "Rest Menge"
        Me.ucnKubRest.ValueDecimal = 2
        Me.ucnKubRest.ValueZoom = 140
        '
        'ucnSTK
        '
        Me.ucnSTK.Location = New System.Drawing.Point(260, 50)
        Me.ucnSTK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnSTK.Name = "ucnSTK"
        Me.ucnSTK.Size = New System.Drawing.Size(252, 40)
        Me.ucnSTK.TabIndex = 27
        Me.ucnSTK.ValueCaption = "Stück"
        Me.ucnSTK.ValueZoom = 140
        '
        'uccUrgent
        '
        Me.uccUrgent.Location = New System.Drawing.Point(5, 370)
        Me.uccUrgent.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUrgent.Name = "uccUrgent"
        Me.uccUrgent.Size = New System.Drawing.Size(252, 40)
        Me.uccUrgent.TabIndex = 24
        Me.uccUrgent.ValueCaption = "Dringend"
        Me.uccUrgent.ValueLongVisible = False
        Me.uccUrgent.ValueZoom = 140
        '
        'uctTelefon
        '
        Me.uctTelefon.Location = New System.Drawing.Point(515, 370)
        Me.uctTelefon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctTelefon.Name = "uctTelefon"
        Me.uctTelefon.Size = New System.Drawing.Size(483, 40)
        Me.uctTelefon.TabIndex = 23
        Me.uctTelefon.ValueCaption = "Telefon"
        Me.uctTelefon.ValueMaxLenght = 0
        Me.uctTelefon.ValueSizeLong = True
        Me.uctTelefon.ValueZoom = 140
        '
        'uctWaldbesizer
        '
        Me.uctWaldbesizer.Location = New System.Drawing.Point(515, 290)
        Me.uctWaldbesizer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctWaldbesizer.Name = "uctWaldbesizer"
        Me.uctWaldbesizer.Size = New System.Drawing.Size(483, 40)
        Me.uctWaldbesizer.TabIndex = 22
        Me.uctWaldbesizer.ValueCaption = "Waldbesizer"
        Me.uctWaldbesizer.ValueMaxLenght = 0
        Me.uctWaldbesizer.ValueSizeLong = True
        Me.uctWaldbesizer.ValueZoom = 140
        '
        'ucnLange
        '
        Me.ucnLange.Location = New System.Drawing.Point(260, 10)
        Me.ucnLange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnLange.Name = "ucnLange"
        Me.ucnLange.Size = New System.Drawing.Size(252, 40)
        Me.ucnLange.TabIndex = 20
        Me.ucnLange.ValueCaption = "Länge"
        Me.ucnLange.ValueDecimal = 1
        Me.ucnLange.ValueZoom = 140
        '
        'uctHS
        '
        Me.uctHS.Location = New System.Drawing.Point(260, 130)
        Me.uctHS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctHS.Name = "uctHS"
        Me.uctHS.Size = New System.Drawing.Size(252, 40)
        Me.uctHS.TabIndex = 19
        Me.uctHS.ValueCaption = "HS"
        Me.uctHS.ValueMaxLenght = 0
        Me.uctHS.ValueZoom = 140
        '
        'uctHA
        '
        Me.uctHA.Location = New System.Drawing.Point(260, 90)
        Me.uctHA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctHA.Name = "uctHA"
        Me.uctHA.Size = New System.Drawing.Size(252, 40)
        Me.uctHA.TabIndex = 18
        Me.uctHA.ValueCaption = "HA"
        Me.uctHA.ValueMaxLenght = 0
        Me.uctHA.ValueZoom = 140
        '
        'ucnKub
        '
        Me.ucnKub.Location = New System.Drawing.Point(5, 250)
        Me.ucnKub.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnKub.Name = "ucnKub"
        Me.ucnKub.Size = New System.Drawing.Size(252, 40)
        Me.ucnKub.TabIndex = 17
        Me.ucnKub.ValueCaption = "Pol. Menge"
        Me.ucnKub.ValueDecimal = 2
        Me.ucnKub.ValueZoom = 140
        '
        'uctAuftrag
        '
        Me.uctAuftrag.Location = New System.Drawing.Point(5, 170)
        Me.uctAuftrag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctAuftrag.Name = "uctAuftrag"
        Me.uctAuftrag.Size = New System.Drawing.Size(252, 40)
        Me.uctAuftrag.TabIndex = 16
        Me.uctAuftrag.ValueCaption = "Auftrag"
        Me.uctAuftrag.ValueEnabled = False
        Me.uctAuftrag.ValueMaxLenght = 0
        Me.uctAuftrag.ValueRequired = True
        Me.uctAuftrag.ValueZoom = 140
        '
        'uctLos
        '
        Me.uctLos.Location = New System.Drawing.Point(5, 130)
        Me.uctLos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctLos.Name = "uctLos"
        Me.uctLos.Size = New System.Drawing.Size(252, 40)
        Me.uctLos.TabIndex = 15
        Me.uctLos.ValueCaption = "Los"
        Me.uctLos.ValueEnabled = False
        Me.uctLos.ValueMaxLenght = 0
        Me.uctLos.ValueRequired = True
        Me.uctLos.ValueZoom = 140
        '
        'uctListe
        '
        Me.uctListe.Location = New System.Drawing.Point(5, 90)
        Me.uctListe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctListe.Name = "uctListe"
        Me.uctListe.Size = New System.Drawing.Size(252, 40)
        Me.uctListe.TabIndex = 14
        Me.uctListe.ValueCaption = "Liste"
        Me.uctListe.ValueEnabled = False
        Me.uctListe.ValueMaxLenght = 0
        Me.uctListe.ValueRequired = True
        Me.uctListe.ValueZoom = 140
        '
        'uctPolter
        '
        Me.uctPolter.Location = New System.Drawing.Point(5, 50)
        Me.uctPolter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctPolter.Name = "uctPolter"
        Me.uctPolter.Size = New System.Drawing.Size(252, 40)
        Me.uctPolter.TabIndex = 13
        Me.uctPolter.ValueCaption = "Polter Nr."
        Me.uctPolter.ValueEnabled = False
        Me.uctPolter.ValueMaxLenght = 0
        Me.uctPolter.ValueRequired = True
        Me.uctPolter.ValueZoom = 140
        '
        'uctOrt
        '
        Me.uctOrt.Location = New System.Drawing.Point(515, 90)
        Me.uctOrt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctOrt.Name = "uctOrt"
        Me.uctOrt.Size = New System.Drawing.Size(483, 40)
        Me.uctOrt.TabIndex = 6
        Me.uctOrt.ValueCaption = "Ort"
        Me.uctOrt.ValueEnabled = False
        Me.uctOrt.ValueMaxLenght = 0
        Me.uctOrt.ValueSizeLong = True
        Me.uctOrt.ValueZoom = 140
        '
        'ucdDatum
        '
        Me.ucdDatum.Location = New System.Drawing.Point(5, 210)
        Me.ucdDatum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdDatum.Name = "ucdDatum"
        Me.ucdDatum.Size = New System.Drawing.Size(252, 40)
        Me.ucdDatum.TabIndex = 2
        Me.ucdDatum.Value = ""
        Me.ucdDatum.ValueCaption = "Datum"
        Me.ucdDatum.ValueZoom = 140
        '
        'uctSagewerk
        '
        Me.uctSagewerk.Location = New System.Drawing.Point(515, 170)
        Me.uctSagewerk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSagewerk.Name = "uctSagewerk"
        Me.uctSagewerk.Size = New System.Drawing.Size(483, 40)
        Me.uctSagewerk.TabIndex = 5
        Me.uctSagewerk.ValueCaption = "Sägewerk"
        Me.uctSagewerk.ValueMaxLenght = 0
        Me.uctSagewerk.ValueSizeLong = True
        Me.uctSagewerk.ValueZoom = 140
        '
        'uctKoordY
        '
        Me.uctKoordY.Location = New System.Drawing.Point(515, 50)
        Me.uctKoordY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctKoordY.Name = "uctKoordY"
        Me.uctKoordY.Size = New System.Drawing.Size(483, 40)
        Me.uctKoordY.TabIndex = 4
        Me.uctKoordY.ValueCaption = "Koordinate Y"
        Me.uctKoordY.ValueMaxLenght = 0
        Me.uctKoordY.ValueSizeLong = True
        Me.uctKoordY.ValueZoom = 140
        '
        'uctKoordX
        '
        Me.uctKoordX.Location = New System.Drawing.Point(515, 10)
        Me.uctKoordX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctKoordX.Name = "uctKoordX"
        Me.uctKoordX.Size = New System.Drawing.Size(483, 40)
        Me.uctKoordX.TabIndex = 3
        Me.uctKoordX.ValueCaption = "Koordinate X"
        Me.uctKoordX.ValueMaxLenght = 0
        Me.uctKoordX.ValueSizeLong = True
        Me.uctKoordX.ValueZoom = 140
        '
        'uctPID
        '
        Me.uctPID.Location = New System.Drawing.Point(5, 10)
        Me.uctPID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctPID.Name = "uctPID"
        Me.uctPID.Size = New System.Drawing.Size(252, 40)
        Me.uctPID.TabIndex = 1
        Me.uctPID.ValueCaption = "PID"
        Me.uctPID.ValueEnabled = False
        Me.uctPID.ValueMaxLenght = 0
        Me.uctPID.ValueRequired = True
        Me.uctPID.ValueZoom = 140
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 415)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(995, 100)
        Me.ucrBemerkung.TabIndex = 36
        Me.ucrBemerkung.ValueCaption = "Bemerkung"
        Me.ucrBemerkung.ValueZoom = 140
        '
        'F_DetailPolter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1014, 719)
        Me.Controls.Add(Me.gcDetail)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcDetail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "F_DetailPolter"
        Me.Ribbon = Me.rcDetail
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Aktuelle Polter"
        CType(Me.rcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcPolter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetail.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcDetail As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMain As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bdcPolter As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents sicRibbon As DevExpress.Utils.SharedImageCollection
    Friend WithEvents prgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcDetail As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctOrt As IxreTro.ucText
    Friend WithEvents ucdDatum As IxreTro.ucDate
    Friend WithEvents uctSagewerk As IxreTro.ucText
    Friend WithEvents uctKoordY As IxreTro.ucText
    Friend WithEvents uctKoordX As IxreTro.ucText
    Friend WithEvents uctPID As IxreTro.ucText
    Friend WithEvents uctPolter As IxreTro.ucText
    Friend WithEvents uctListe As IxreTro.ucText
    Friend WithEvents uctLos As IxreTro.ucText
    Friend WithEvents uctAuftrag As IxreTro.ucText
    Friend WithEvents ucnKub As IxreTro.ucNumber
    Friend WithEvents uctHA As IxreTro.ucText
    Friend WithEvents uctHS As IxreTro.ucText
    Friend WithEvents ucnLange As IxreTro.ucNumber
    Friend WithEvents uctWaldbesizer As IxreTro.ucText
    Friend WithEvents uctTelefon As IxreTro.ucText
    Friend WithEvents uccUrgent As IxreTro.ucCheckbox
    Friend WithEvents ucnSTK As IxreTro.ucNumber
    Friend WithEvents ucnKubRest As IxreTro.ucNumber
    Friend WithEvents uctSTKL As IxreTro.ucText
    Friend WithEvents uctGKL As IxreTro.ucText
    Friend WithEvents uctUVon As IxreTro.ucText
    Friend WithEvents uctVertrag As IxreTro.ucText
    Friend WithEvents uctBahnhof As IxreTro.ucText
    Friend WithEvents bbiBack As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiForward As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgMove As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uccGespritzt As IxreTro.ucCheckbox
    Friend WithEvents uctZertifizierung As IxreTro.ucText
    Friend WithEvents ucrBemerkung As IxreTro.ucRTF
End Class
