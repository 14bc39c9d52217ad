Partial Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Settings))
        Me.rilueLogiballExport = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.rcSettings = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcSettings = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNummerReset = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiMaps = New DevExpress.XtraBars.BarSubItem()
        Me.bsiGmap = New DevExpress.XtraBars.BarSubItem()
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
        Me.bbiLizenz = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgNummernkreis = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgLicence = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgMaps = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.prgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.xtcEinstellungen = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpService = New DevExpress.XtraTab.XtraTabPage()
        Me.gcService = New DevExpress.XtraEditors.GroupControl()
        Me.lcCheckUpdates = New DevExpress.XtraEditors.LabelControl()
        Me.uccAutoUpdate = New IxreTro.ucCheckbox()
        Me.gcFahrer = New DevExpress.XtraEditors.GroupControl()
        Me.uctLKW = New IxreTro.ucText()
        Me.gcFahrerName = New DevExpress.XtraGrid.GridControl()
        Me.gvFahrerName = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFNameDel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riDelName = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colFNameCheck = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riFahrerName = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.uccLoginLocal = New IxreTro.ucCheckbox()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.uccAttachmentPolter = New IxreTro.ucCheckbox()
        Me.uccDesktopMode = New IxreTro.ucCheckbox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ucAttachment = New IxreTro.ucCheckbox()
        Me.lcServicePath = New DevExpress.XtraEditors.LabelControl()
        Me.gcNetLogistik = New DevExpress.XtraEditors.GroupControl()
        Me.uccLogin = New IxreTro.ucCheckbox()
        Me.uctBenutzer = New IxreTro.ucText()
        Me.uctPasswort = New IxreTro.ucText()
        Me.uccTouchDev = New IxreTro.ucCheckbox()
        Me.uctKennung = New IxreTro.ucText()
        Me.uctServicePath = New IxreTro.ucText()
        Me.xtpPath = New DevExpress.XtraTab.XtraTabPage()
        Me.gcPath = New DevExpress.XtraEditors.GroupControl()
        Me.sbPathPdf = New DevExpress.XtraEditors.SimpleButton()
        Me.lcPathPDFAttachment = New DevExpress.XtraEditors.LabelControl()
        Me.uctPathPDFAttachment = New IxreTro.ucText()
        Me.sbTop50 = New DevExpress.XtraEditors.SimpleButton()
        Me.sbSwissMap = New DevExpress.XtraEditors.SimpleButton()
        Me.sbLogiball = New DevExpress.XtraEditors.SimpleButton()
        Me.sbPathXOL = New DevExpress.XtraEditors.SimpleButton()
        Me.lcTop50 = New DevExpress.XtraEditors.LabelControl()
        Me.lcSwissMap = New DevExpress.XtraEditors.LabelControl()
        Me.lcLogiball = New DevExpress.XtraEditors.LabelControl()
        Me.uctSwissMap = New IxreTro.ucText()
        Me.uctTop50 = New IxreTro.ucText()
        Me.uctLogiball = New IxreTro.ucText()
        Me.lcPathXOL = New DevExpress.XtraEditors.LabelControl()
        Me.uctPathXOL = New IxreTro.ucText()
        Me.xtpEmail = New DevExpress.XtraTab.XtraTabPage()
        Me.xtcEmail = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpEmailBasic = New DevExpress.XtraTab.XtraTabPage()
        Me.gcEmail = New DevExpress.XtraEditors.GroupControl()
        Me.lcFilefParam = New DevExpress.XtraEditors.LabelControl()
        Me.lcEmailSubject = New DevExpress.XtraEditors.LabelControl()
        Me.recSubject = New DevExpress.XtraRichEdit.RichEditControl()
        Me.lbcColumns = New DevExpress.XtraEditors.ListBoxControl()
        Me.lcSendEmailWB = New DevExpress.XtraEditors.LabelControl()
        Me.uccSendEmailWB = New IxreTro.ucCheckbox()
        Me.cbeRepTemplate = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.lcRepTemplate = New DevExpress.XtraEditors.LabelControl()
        Me.lcAdresseTo = New DevExpress.XtraEditors.LabelControl()
        Me.uctAdresseTo = New IxreTro.ucText()
        Me.lcSendEmail = New DevExpress.XtraEditors.LabelControl()
        Me.uccSendEmail = New IxreTro.ucCheckbox()
        Me.lcAdresseFrom = New DevExpress.XtraEditors.LabelControl()
        Me.uctAdresseFrom = New IxreTro.ucText()
        Me.xtpEmailSmtp = New DevExpress.XtraTab.XtraTabPage()
        Me.gcEmailSMTP = New DevExpress.XtraEditors.GroupControl()
        Me.uctSMTP_Psw = New IxreTro.ucText()
        Me.uctSMTP_User = New IxreTro.ucText()
        Me.uccSMTP_SSL = New IxreTro.ucCheckbox()
        Me.ucnSMTP_Port = New IxreTro.ucNumber()
        Me.uctSMTP_FROM = New IxreTro.ucText()
        Me.uctSMTP_Host = New IxreTro.ucText()
        Me.uccSMTP = New IxreTro.ucCheckbox()
        Me.xtpEmailSW = New DevExpress.XtraTab.XtraTabPage()
        Me.gcSW = New DevExpress.XtraEditors.GroupControl()
        Me.gcSWMail = New DevExpress.XtraGrid.GridControl()
        Me.gvSWMail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSWName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRepTemplate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lueRepTemplate = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colCheck = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.xtpSync = New DevExpress.XtraTab.XtraTabPage()
        Me.gcSyncControls = New DevExpress.XtraEditors.GroupControl()
        Me.uccAutoSyncLiefer = New IxreTro.ucCheckbox()
        Me.lcAustoSyncInterval = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnAustoSyncInterval = New IxreTro.ucNumber()
        Me.uccAutoSync = New IxreTro.ucCheckbox()
        Me.xtpMapConfig = New DevExpress.XtraTab.XtraTabPage()
        Me.xtcKarte = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpTop50 = New DevExpress.XtraTab.XtraTabPage()
        Me.gcTop50 = New DevExpress.XtraEditors.GroupControl()
        Me.gcDetailTop50 = New DevExpress.XtraGrid.GridControl()
        Me.gvDetailTop50 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcMapName = New DevExpress.XtraGrid.GridControl()
        Me.gvMapName = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.COL_CHECK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.COL_NAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riValue = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.riSum = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.xtpSwiss = New DevExpress.XtraTab.XtraTabPage()
        Me.gcSwiss = New DevExpress.XtraEditors.GroupControl()
        Me.gcDetail = New DevExpress.XtraGrid.GridControl()
        Me.gvDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpGmap = New DevExpress.XtraTab.XtraTabPage()
        Me.gcGmap = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.uccGMapPOIDrag = New IxreTro.ucCheckbox()
        Me.lcMapNotRefresh = New DevExpress.XtraEditors.LabelControl()
        Me.uccGMapNotRefresh = New IxreTro.ucCheckbox()
        Me.gcMapLabel = New DevExpress.XtraGrid.GridControl()
        Me.gvMapLabel = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colLabelDel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeDelGmapLabel = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colLabelField = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLabelName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rilueGmapLabelCol = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.lcTooltipAlways = New DevExpress.XtraEditors.LabelControl()
        Me.uccGMapTooltipAlways = New IxreTro.ucCheckbox()
        Me.sbImportMapCache = New DevExpress.XtraEditors.SimpleButton()
        Me.sbExportMapCache = New DevExpress.XtraEditors.SimpleButton()
        Me.lcGMapLargeIcon = New DevExpress.XtraEditors.LabelControl()
        Me.uccGMapLargeIcon = New IxreTro.ucCheckbox()
        Me.gcRefreshIntervall = New DevExpress.XtraEditors.GroupControl()
        Me.ucnMapRefreshInterval = New IxreTro.ucNumber()
        Me.lcRefreshInterval3 = New DevExpress.XtraEditors.LabelControl()
        Me.lcRefreshInterval2 = New DevExpress.XtraEditors.LabelControl()
        Me.gcTooltip = New DevExpress.XtraGrid.GridControl()
        Me.gvTooltip = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colDel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riDelField = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colField = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riField = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.gcZoom = New DevExpress.XtraGrid.GridControl()
        Me.gvZoom = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpGPS = New DevExpress.XtraTab.XtraTabPage()
        Me.gcGPS = New DevExpress.XtraEditors.GroupControl()
        Me.gcTrackGPS = New DevExpress.XtraEditors.GroupControl()
        Me.lcGPSTrackUploadInterval = New DevExpress.XtraEditors.LabelControl()
        Me.lcGPSTrackInterval = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnGPSTrackUploadInterval = New IxreTro.ucNumber()
        Me.ucnGPSTrackInterval = New IxreTro.ucNumber()
        Me.uccGPSTrack = New IxreTro.ucCheckbox()
        Me.uccHasSensor = New IxreTro.ucCheckbox()
        Me.cbeGPSRate = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cbePort = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lcGPSPort = New DevExpress.XtraEditors.LabelControl()
        Me.xtpLogiball = New DevExpress.XtraTab.XtraTabPage()
        Me.gcLogiball = New DevExpress.XtraEditors.GroupControl()
        Me.lbLogiballInfo = New DevExpress.XtraEditors.LabelControl()
        Me.gcLogibalExp = New DevExpress.XtraGrid.GridControl()
        Me.gvLogibalExp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colLogiballDel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riLogiballDel = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colLogiballField = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogiballName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.xtpNummernkreis = New DevExpress.XtraTab.XtraTabPage()
        Me.gcLieferschein = New DevExpress.XtraEditors.GroupControl()
        Me.lcMengeCalc = New DevExpress.XtraEditors.LabelControl()
        Me.uccMengeCalc = New IxreTro.ucCheckbox()
        Me.lcCreateLieferscheinMulti = New DevExpress.XtraEditors.LabelControl()
        Me.uccCreateLieferscheinMulti = New IxreTro.ucCheckbox()
        Me.lcLieferSync2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcLieferSync1 = New DevExpress.XtraEditors.LabelControl()
        Me.uccLieferSync = New IxreTro.ucCheckbox()
        Me.lcCopyLieferKopf2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcLieferFertig2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcLieferFertig1 = New DevExpress.XtraEditors.LabelControl()
        Me.uccLieferFertig = New IxreTro.ucCheckbox()
        Me.uccCopyLieferKopf = New IxreTro.ucCheckbox()
        Me.lcCopyLieferKopf = New DevExpress.XtraEditors.LabelControl()
        Me.gcLieferschein0Field = New DevExpress.XtraEditors.GroupControl()
        Me.lcLagerplatzPflicht = New DevExpress.XtraEditors.LabelControl()
        Me.lcBmLiNamePflicht = New DevExpress.XtraEditors.LabelControl()
        Me.lcListePflicht = New DevExpress.XtraEditors.LabelControl()
        Me.uccLagerplatzPflicht = New IxreTro.ucCheckbox()
        Me.uccBmLiNamePflicht = New IxreTro.ucCheckbox()
        Me.uccListePflicht = New IxreTro.ucCheckbox()
        Me.uccKfnrPflicht = New IxreTro.ucCheckbox()
        Me.lcKfnrPflicht = New DevExpress.XtraEditors.LabelControl()
        Me.cbeRepPrint = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.lcRepPrint = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.uccIncrementLNr = New IxreTro.ucCheckbox()
        Me.uccStuckRequired = New IxreTro.ucCheckbox()
        Me.uctLieferplatzCaption = New IxreTro.ucText()
        Me.gcEinheit = New DevExpress.XtraEditors.GroupControl()
        Me.ucnSRM_ME = New IxreTro.ucNumber()
        Me.ucnRM_ME = New IxreTro.ucNumber()
        Me.ucnFM_ME = New IxreTro.ucNumber()
        Me.uctLieferNr = New IxreTro.ucText()
        Me.uctNummerBis = New IxreTro.ucText()
        Me.uctNummerVon = New IxreTro.ucText()
        Me.lcLieferNr = New DevExpress.XtraEditors.LabelControl()
        Me.lcActuelle = New DevExpress.XtraEditors.LabelControl()
        Me.uccLieferschein = New IxreTro.ucCheckbox()
        Me.lcLieferschein = New DevExpress.XtraEditors.LabelControl()
        Me.xtpErweiterungen = New DevExpress.XtraTab.XtraTabPage()
        Me.gcErweiterungen = New DevExpress.XtraEditors.GroupControl()
        Me.ccbSSLTLSProtokol = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.lcSSLTLSProtokol = New DevExpress.XtraEditors.LabelControl()
        Me.lcStartDetail1 = New DevExpress.XtraEditors.LabelControl()
        Me.uccStartDetail = New IxreTro.ucCheckbox()
        Me.sbImportPosition = New DevExpress.XtraEditors.SimpleButton()
        Me.sbExportPosition = New DevExpress.XtraEditors.SimpleButton()
        Me.sbImpRepTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.sbExportRepTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbExportRepTemplate = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.sbImportSettings = New DevExpress.XtraEditors.SimpleButton()
        Me.sbExportSettings = New DevExpress.XtraEditors.SimpleButton()
        Me.gcAppearance = New DevExpress.XtraEditors.GroupControl()
        Me.lcRibbonStyle = New DevExpress.XtraEditors.LabelControl()
        Me.lcSkin = New DevExpress.XtraEditors.LabelControl()
        Me.uccRibbonButton = New IxreTro.ucCheckbox()
        Me.cbeRibbon = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cbeSkin = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.sbLogiballDLL = New DevExpress.XtraEditors.SimpleButton()
        Me.xtpLicence = New DevExpress.XtraTab.XtraTabPage()
        Me.gcLicence = New DevExpress.XtraEditors.GroupControl()
        Me.lcFirma_KEY = New DevExpress.XtraEditors.LabelControl()
        Me.lcLIZENZ_KEY = New DevExpress.XtraEditors.LabelControl()
        Me.lcLizenzFur = New DevExpress.XtraEditors.LabelControl()
        Me.lcFirma_PLZORT = New DevExpress.XtraEditors.LabelControl()
        Me.lcFirma_Strasse = New DevExpress.XtraEditors.LabelControl()
        Me.lcFirma_Name = New DevExpress.XtraEditors.LabelControl()
        Me.sbCheckService = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.uctLicenceService = New IxreTro.ucText()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.rilueLogiballExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rcSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcEinstellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcEinstellungen.SuspendLayout()
        Me.xtpService.SuspendLayout()
        CType(Me.gcService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcService.SuspendLayout()
        CType(Me.gcFahrer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFahrer.SuspendLayout()
        CType(Me.gcFahrerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFahrerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riDelName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riFahrerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcNetLogistik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcNetLogistik.SuspendLayout()
        Me.xtpPath.SuspendLayout()
        CType(Me.gcPath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPath.SuspendLayout()
        Me.xtpEmail.SuspendLayout()
        CType(Me.xtcEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcEmail.SuspendLayout()
        Me.xtpEmailBasic.SuspendLayout()
        CType(Me.gcEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEmail.SuspendLayout()
        CType(Me.lbcColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbeRepTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpEmailSmtp.SuspendLayout()
        CType(Me.gcEmailSMTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEmailSMTP.SuspendLayout()
        Me.xtpEmailSW.SuspendLayout()
        CType(Me.gcSW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSW.SuspendLayout()
        CType(Me.gcSWMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSWMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueRepTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpSync.SuspendLayout()
        CType(Me.gcSyncControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSyncControls.SuspendLayout()
        Me.xtpMapConfig.SuspendLayout()
        CType(Me.xtcKarte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcKarte.SuspendLayout()
        Me.xtpTop50.SuspendLayout()
        CType(Me.gcTop50, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTop50.SuspendLayout()
        CType(Me.gcDetailTop50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDetailTop50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMapName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMapName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpSwiss.SuspendLayout()
        CType(Me.gcSwiss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSwiss.SuspendLayout()
        CType(Me.gcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpGmap.SuspendLayout()
        CType(Me.gcGmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGmap.SuspendLayout()
        CType(Me.gcMapLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMapLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeDelGmapLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rilueGmapLabelCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcRefreshIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcRefreshIntervall.SuspendLayout()
        CType(Me.gcTooltip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTooltip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riDelField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpGPS.SuspendLayout()
        CType(Me.gcGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGPS.SuspendLayout()
        CType(Me.gcTrackGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTrackGPS.SuspendLayout()
        CType(Me.cbeGPSRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbePort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpLogiball.SuspendLayout()
        CType(Me.gcLogiball, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLogiball.SuspendLayout()
        CType(Me.gcLogibalExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLogibalExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riLogiballDel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpNummernkreis.SuspendLayout()
        CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLieferschein.SuspendLayout()
        CType(Me.gcLieferschein0Field, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLieferschein0Field.SuspendLayout()
        CType(Me.cbeRepPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEinheit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEinheit.SuspendLayout()
        Me.xtpErweiterungen.SuspendLayout()
        CType(Me.gcErweiterungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcErweiterungen.SuspendLayout()
        CType(Me.ccbSSLTLSProtokol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbExportRepTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAppearance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAppearance.SuspendLayout()
        CType(Me.cbeRibbon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbeSkin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpLicence.SuspendLayout()
        CType(Me.gcLicence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLicence.SuspendLayout()
        Me.SuspendLayout()
        '
        'rilueLogiballExport
        '
        Me.rilueLogiballExport.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.rilueLogiballExport.Appearance.Options.UseFont = True
        Me.rilueLogiballExport.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.rilueLogiballExport.AppearanceDropDown.Options.UseFont = True
        Me.rilueLogiballExport.AutoHeight = False
        Me.rilueLogiballExport.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.rilueLogiballExport.DisplayMember = "NAME"
        Me.rilueLogiballExport.Name = "rilueLogiballExport"
        Me.rilueLogiballExport.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.rilueLogiballExport.ValidateOnEnterKey = True
        Me.rilueLogiballExport.ValueMember = "FIELD"
        '
        'rcSettings
        '
        Me.rcSettings.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcSettings.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcSettings.Controller = Me.bdcSettings
        Me.rcSettings.ExpandCollapseItem.Id = 0
        Me.rcSettings.Images = Me.sicRibbon
        Me.rcSettings.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcSettings.ExpandCollapseItem, Me.rcSettings.SearchEditItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiClose, Me.bbiNummerReset, Me.bsiMaps, Me.bsiGmap, Me.bbiOpenStreetMap, Me.bbiOpenCycleMap, Me.bbiBingMap, Me.bbiBingSatelliteMap, Me.bbiBingHybridMap, Me.bbiGoogleMap, Me.bbiGoogleSatelliteMap, Me.bbiGoogleHybridMap, Me.bbiLizenz, Me.bbiAustriaBaseHybridMap, Me.bbiOpenTopoMap, Me.bbiOutdoorMap, Me.bbiSwissTopo})
        Me.rcSettings.LargeImages = Me.sicRibbon
        Me.rcSettings.Location = New System.Drawing.Point(0, 0)
        Me.rcSettings.MaxItemId = 43
        Me.rcSettings.Name = "rcSettings"
        Me.rcSettings.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcSettings.Size = New System.Drawing.Size(1014, 183)
        Me.rcSettings.StatusBar = Me.RibbonStatusBar
        '
        'bdcSettings
        '
        Me.bdcSettings.AppearancesRibbon.FormCaption.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bdcSettings.AppearancesRibbon.FormCaption.Options.UseFont = True
        Me.bdcSettings.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcSettings.AppearancesRibbon.Item.Options.UseFont = True
        Me.bdcSettings.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcSettings.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.bdcSettings.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.bdcSettings.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.bdcSettings.AppearancesRibbon.PageHeader.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcSettings.AppearancesRibbon.PageHeader.Options.UseFont = True
        Me.bdcSettings.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        'bbiNummerReset
        '
        Me.bbiNummerReset.Caption = "Reset"
        Me.bbiNummerReset.Id = 5
        Me.bbiNummerReset.ImageOptions.ImageIndex = 27
        Me.bbiNummerReset.ImageOptions.LargeImageIndex = 29
        Me.bbiNummerReset.Name = "bbiNummerReset"
        Me.bbiNummerReset.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bsiMaps
        '
        Me.bsiMaps.Caption = "Auswahl Map"
        Me.bsiMaps.Id = 6
        Me.bsiMaps.ImageOptions.ImageIndex = 21
        Me.bsiMaps.ImageOptions.LargeImageIndex = 23
        Me.bsiMaps.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bsiMaps.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.bsiMaps.Name = "bsiMaps"
        Me.bsiMaps.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bsiGmap
        '
        Me.bsiGmap.Caption = "Andere Karten"
        Me.bsiGmap.Id = 29
        Me.bsiGmap.ImageOptions.ImageIndex = 18
        Me.bsiGmap.ImageOptions.LargeImageIndex = 20
        Me.bsiGmap.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenStreetMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenCycleMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBingMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBingSatelliteMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBingHybridMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGoogleMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGoogleSatelliteMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGoogleHybridMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAustriaBaseHybridMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenTopoMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOutdoorMap), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSwissTopo)})
        Me.bsiGmap.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bsiGmap.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.bsiGmap.Name = "bsiGmap"
        Me.bsiGmap.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        Me.bbiAustriaBaseHybridMap.Id = 39
        Me.bbiAustriaBaseHybridMap.Name = "bbiAustriaBaseHybridMap"
        '
        'bbiOpenTopoMap
        '
        Me.bbiOpenTopoMap.Caption = "OpenTopoMap"
        Me.bbiOpenTopoMap.Id = 40
        Me.bbiOpenTopoMap.Name = "bbiOpenTopoMap"
        '
        'bbiOutdoorMap
        '
        Me.bbiOutdoorMap.Caption = "OutdoorMap"
        Me.bbiOutdoorMap.Id = 41
        Me.bbiOutdoorMap.Name = "bbiOutdoorMap"
        '
        'bbiSwissTopo
        '
        Me.bbiSwissTopo.Caption = "SwissTopoMap"
        Me.bbiSwissTopo.Id = 42
        Me.bbiSwissTopo.Name = "bbiSwissTopo"
        '
        'bbiLizenz
        '
        Me.bbiLizenz.Caption = "Lizenz anfordern"
        Me.bbiLizenz.Id = 38
        Me.bbiLizenz.ImageOptions.ImageIndex = 79
        Me.bbiLizenz.ImageOptions.LargeImageIndex = 81
        Me.bbiLizenz.Name = "bbiLizenz"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgNummernkreis, Me.rpgLicence, Me.rpgMaps, Me.prgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen"
        '
        'rpgNummernkreis
        '
        Me.rpgNummernkreis.AllowTextClipping = False
        Me.rpgNummernkreis.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgNummernkreis.ItemLinks.Add(Me.bbiNummerReset)
        Me.rpgNummernkreis.Name = "rpgNummernkreis"
        Me.rpgNummernkreis.Text = "Nummernkreis zurücksetzen"
        '
        'rpgLicence
        '
        Me.rpgLicence.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgLicence.ItemLinks.Add(Me.bbiLizenz)
        Me.rpgLicence.Name = "rpgLicence"
        Me.rpgLicence.Text = "Lizenzierung"
        '
        'rpgMaps
        '
        Me.rpgMaps.AllowTextClipping = False
        Me.rpgMaps.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgMaps.ItemLinks.Add(Me.bsiMaps)
        Me.rpgMaps.ItemLinks.Add(Me.bsiGmap)
        Me.rpgMaps.Name = "rpgMaps"
        Me.rpgMaps.Text = "Auswahl Map"
        '
        'prgClose
        '
        Me.prgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.prgClose.ItemLinks.Add(Me.bbiClose)
        Me.prgClose.Name = "prgClose"
        Me.prgClose.Text = "Beenden"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 690)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcSettings
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1014, 29)
        '
        'xtcEinstellungen
        '
        Me.xtcEinstellungen.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.xtcEinstellungen.AppearancePage.Header.Options.UseFont = True
        Me.xtcEinstellungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcEinstellungen.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcEinstellungen.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcEinstellungen.Location = New System.Drawing.Point(0, 183)
        Me.xtcEinstellungen.Name = "xtcEinstellungen"
        Me.xtcEinstellungen.SelectedTabPage = Me.xtpService
        Me.xtcEinstellungen.Size = New System.Drawing.Size(1014, 507)
        Me.xtcEinstellungen.TabIndex = 5
        Me.xtcEinstellungen.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpService, Me.xtpPath, Me.xtpEmail, Me.xtpSync, Me.xtpMapConfig, Me.xtpNummernkreis, Me.xtpErweiterungen, Me.xtpLicence})
        '
        'xtpService
        '
        Me.xtpService.Controls.Add(Me.gcService)
        Me.xtpService.Name = "xtpService"
        Me.xtpService.Size = New System.Drawing.Size(806, 505)
        Me.xtpService.Text = "Allgemeines"
        '
        'gcService
        '
        Me.gcService.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.gcService.AppearanceCaption.Options.UseFont = True
        Me.gcService.Controls.Add(Me.lcCheckUpdates)
        Me.gcService.Controls.Add(Me.uccAutoUpdate)
        Me.gcService.Controls.Add(Me.gcFahrer)
        Me.gcService.Controls.Add(Me.LabelControl8)
        Me.gcService.Controls.Add(Me.uccAttachmentPolter)
        Me.gcService.Controls.Add(Me.uccDesktopMode)
        Me.gcService.Controls.Add(Me.LabelControl2)
        Me.gcService.Controls.Add(Me.ucAttachment)
        Me.gcService.Controls.Add(Me.lcServicePath)
        Me.gcService.Controls.Add(Me.gcNetLogistik)
        Me.gcService.Controls.Add(Me.uccTouchDev)
        Me.gcService.Controls.Add(Me.uctKennung)
        Me.gcService.Controls.Add(Me.uctServicePath)
        Me.gcService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcService.Location = New System.Drawing.Point(0, 0)
        Me.gcService.Name = "gcService"
        Me.gcService.ShowCaption = False
        Me.gcService.Size = New System.Drawing.Size(806, 505)
        Me.gcService.TabIndex = 0
        Me.gcService.Text = "Service"
        '
        'lcCheckUpdates
        '
        Me.lcCheckUpdates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcCheckUpdates.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcCheckUpdates.Appearance.Options.UseFont = True
        Me.lcCheckUpdates.Appearance.Options.UseTextOptions = True
        Me.lcCheckUpdates.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcCheckUpdates.Location = New System.Drawing.Point(20, 355)
        Me.lcCheckUpdates.Name = "lcCheckUpdates"
        Me.lcCheckUpdates.Size = New System.Drawing.Size(184, 19)
        Me.lcCheckUpdates.TabIndex = 39
        Me.lcCheckUpdates.Text = "Updates prüfen nach Start"
        '
        'uccAutoUpdate
        '
        Me.uccAutoUpdate.Location = New System.Drawing.Point(230, 345)
        Me.uccAutoUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAutoUpdate.Name = "uccAutoUpdate"
        Me.uccAutoUpdate.Size = New System.Drawing.Size(40, 40)
        Me.uccAutoUpdate.TabIndex = 13
        Me.uccAutoUpdate.ValueAlignRight = True
        Me.uccAutoUpdate.ValueCaption = "Updates prüfen nach Start"
        Me.uccAutoUpdate.ValueNoCaption = True
        Me.uccAutoUpdate.ValueZoom = 140
        '
        'gcFahrer
        '
        Me.gcFahrer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcFahrer.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.gcFahrer.AppearanceCaption.Options.UseFont = True
        Me.gcFahrer.Controls.Add(Me.uctLKW)
        Me.gcFahrer.Controls.Add(Me.gcFahrerName)
        Me.gcFahrer.Controls.Add(Me.uccLoginLocal)
        Me.gcFahrer.Location = New System.Drawing.Point(515, 85)
        Me.gcFahrer.Name = "gcFahrer"
        Me.gcFahrer.Size = New System.Drawing.Size(290, 412)
        Me.gcFahrer.TabIndex = 37
        Me.gcFahrer.Text = "Fahrer"
        '
        'uctLKW
        '
        Me.uctLKW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uctLKW.Location = New System.Drawing.Point(10, 30)
        Me.uctLKW.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctLKW.Name = "uctLKW"
        Me.uctLKW.Size = New System.Drawing.Size(252, 40)
        Me.uctLKW.TabIndex = 2
        Me.uctLKW.ValueCaption = "LKW Kennzeichen"
        Me.uctLKW.ValueMaxLenght = 0
        Me.uctLKW.ValueZoom = 140
        '
        'gcFahrerName
        '
        Me.gcFahrerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcFahrerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcFahrerName.Location = New System.Drawing.Point(5, 75)
        Me.gcFahrerName.MainView = Me.gvFahrerName
        Me.gcFahrerName.Name = "gcFahrerName"
        Me.gcFahrerName.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riDelName, Me.RepositoryItemLookUpEdit1, Me.riFahrerName})
        Me.gcFahrerName.Size = New System.Drawing.Size(280, 282)
        Me.gcFahrerName.TabIndex = 34
        Me.gcFahrerName.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFahrerName})
        '
        'gvFahrerName
        '
        Me.gvFahrerName.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvFahrerName.Appearance.Row.Options.UseFont = True
        Me.gvFahrerName.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvFahrerName.Appearance.ViewCaption.Options.UseFont = True
        Me.gvFahrerName.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFNameDel, Me.colFNameCheck, Me.colFName})
        Me.gvFahrerName.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFahrerName.GridControl = Me.gcFahrerName
        Me.gvFahrerName.Name = "gvFahrerName"
        Me.gvFahrerName.OptionsCustomization.AllowColumnMoving = False
        Me.gvFahrerName.OptionsCustomization.AllowFilter = False
        Me.gvFahrerName.OptionsCustomization.AllowGroup = False
        Me.gvFahrerName.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvFahrerName.OptionsCustomization.AllowSort = False
        Me.gvFahrerName.OptionsMenu.EnableColumnMenu = False
        Me.gvFahrerName.OptionsNavigation.AutoFocusNewRow = True
        Me.gvFahrerName.OptionsPrint.PrintFilterInfo = True
        Me.gvFahrerName.OptionsView.ColumnAutoWidth = False
        Me.gvFahrerName.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvFahrerName.OptionsView.ShowGroupPanel = False
        Me.gvFahrerName.OptionsView.ShowIndicator = False
        Me.gvFahrerName.OptionsView.ShowViewCaption = True
        Me.gvFahrerName.RowHeight = 35
        Me.gvFahrerName.ViewCaption = "Fahrer Name"
        '
        'colFNameDel
        '
        Me.colFNameDel.Caption = "Loschen"
        Me.colFNameDel.ColumnEdit = Me.riDelName
        Me.colFNameDel.Name = "colFNameDel"
        Me.colFNameDel.OptionsColumn.ShowCaption = False
        Me.colFNameDel.Visible = True
        Me.colFNameDel.VisibleIndex = 0
        '
        'riDelName
        '
        Me.riDelName.AutoHeight = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
