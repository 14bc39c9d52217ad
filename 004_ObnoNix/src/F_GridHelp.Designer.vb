<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_GridHelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_GridHelp))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.rcGridHelp = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcGridHelp = New DevExpress.XtraBars.BarAndDockingController()
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection()
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiAuswahl = New DevExpress.XtraBars.BarSubItem()
        Me.bbiAlleMarkieren = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKeineMarkieren = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMain = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcHelp = New DevExpress.XtraGrid.GridControl()
        Me.gvHelp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.icCheckBox = New DevExpress.Utils.ImageCollection()
        CType(Me.rcGridHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcGridHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcGridHelp
        '
        Me.rcGridHelp.ApplicationIcon = CType(resources.GetObject("rcGridHelp.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcGridHelp.Controller = Me.bdcGridHelp
        Me.rcGridHelp.ExpandCollapseItem.Id = 0
        Me.rcGridHelp.Images = Me.sicRibbon
        Me.rcGridHelp.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcGridHelp.ExpandCollapseItem, Me.bbiOK, Me.bbiClose, Me.bsiAuswahl, Me.bbiAlleMarkieren, Me.bbiKeineMarkieren})
        Me.rcGridHelp.LargeImages = Me.sicRibbon
        Me.rcGridHelp.Location = New System.Drawing.Point(0, 0)
        Me.rcGridHelp.MaxItemId = 8
        Me.rcGridHelp.Name = "rcGridHelp"
        Me.rcGridHelp.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMain})
        Me.rcGridHelp.Size = New System.Drawing.Size(1014, 166)
        Me.rcGridHelp.StatusBar = Me.RibbonStatusBar
        '
        'bdcGridHelp
        '
        Me.bdcGridHelp.AppearancesRibbon.FormCaption.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bdcGridHelp.AppearancesRibbon.FormCaption.Options.UseFont = True
        Me.bdcGridHelp.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcGridHelp.AppearancesRibbon.Item.Options.UseFont = True
        Me.bdcGridHelp.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcGridHelp.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.bdcGridHelp.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.bdcGridHelp.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.bdcGridHelp.AppearancesRibbon.PageHeader.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcGridHelp.AppearancesRibbon.PageHeader.Options.UseFont = True
        Me.bdcGridHelp.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.bdcGridHelp.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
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
        'bbiOK
        '
        Me.bbiOK.Caption = "Ok"
        Me.bbiOK.Id = 1
        Me.bbiOK.ImageOptions.ImageIndex = 54
        Me.bbiOK.ImageOptions.LargeImageIndex = 56
        Me.bbiOK.Name = "bbiOK"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 2
        Me.bbiClose.ImageOptions.ImageIndex = 12
        Me.bbiClose.ImageOptions.LargeImageIndex = 14
        Me.bbiClose.Name = "bbiClose"
        '
        'bsiAuswahl
        '
        Me.bsiAuswahl.Caption = "Auswahl"
        Me.bsiAuswahl.Id = 4
        Me.bsiAuswahl.ImageOptions.ImageIndex = 51
        Me.bsiAuswahl.ImageOptions.LargeImageIndex = 53
        Me.bsiAuswahl.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bsiAuswahl.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.bsiAuswahl.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAlleMarkieren), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiKeineMarkieren)})
        Me.bsiAuswahl.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bsiAuswahl.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.bsiAuswahl.Name = "bsiAuswahl"
        '
        'bbiAlleMarkieren
        '
        Me.bbiAlleMarkieren.Caption = "Alle Markieren"
        Me.bbiAlleMarkieren.Id = 6
        Me.bbiAlleMarkieren.Name = "bbiAlleMarkieren"
        '
        'bbiKeineMarkieren
        '
        Me.bbiKeineMarkieren.Caption = "Keine Markieren"
        Me.bbiKeineMarkieren.Id = 7
        Me.bbiKeineMarkieren.Name = "bbiKeineMarkieren"
        '
        'rpMainMain
        '
        Me.rpMainMain.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgClose})
        Me.rpMainMain.Name = "rpMainMain"
        Me.rpMainMain.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiOK)
        Me.rpgAktionen.ItemLinks.Add(Me.bsiAuswahl)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.ShowCaptionButton = False
        Me.rpgAktionen.Text = "Aktionen"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.ShowCaptionButton = False
        Me.rpgClose.Text = "Beenden"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 685)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcGridHelp
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1014, 34)
        '
        'gcHelp
        '
        Me.gcHelp.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.RelationName = "Level1"
        Me.gcHelp.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcHelp.Location = New System.Drawing.Point(0, 166)
        Me.gcHelp.MainView = Me.gvHelp
        Me.gcHelp.Name = "gcHelp"
        Me.gcHelp.Size = New System.Drawing.Size(1014, 519)
        Me.gcHelp.TabIndex = 6
        Me.gcHelp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHelp})
        '
        'gvHelp
        '
        Me.gvHelp.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvHelp.Appearance.GroupRow.Options.UseFont = True
        Me.gvHelp.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvHelp.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvHelp.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 23.0!)
        Me.gvHelp.Appearance.Row.Options.UseFont = True
        Me.gvHelp.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 16.25!)
        Me.gvHelp.Appearance.ViewCaption.Options.UseFont = True
        Me.gvHelp.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHelp.GridControl = Me.gcHelp
        Me.gvHelp.Name = "gvHelp"
        Me.gvHelp.OptionsCustomization.AllowGroup = False
        Me.gvHelp.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvHelp.OptionsFind.AlwaysVisible = True
        Me.gvHelp.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHelp.OptionsView.ColumnAutoWidth = False
        Me.gvHelp.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.gvHelp.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.gvHelp.OptionsView.ShowGroupPanel = False
        Me.gvHelp.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'icCheckBox
        '
        Me.icCheckBox.ImageSize = New System.Drawing.Size(225, 225)
        Me.icCheckBox.ImageStream = CType(resources.GetObject("icCheckBox.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icCheckBox.Images.SetKeyName(0, "checked")
        Me.icCheckBox.Images.SetKeyName(1, "unchecked")
        '
        'F_GridHelp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1014, 719)
        Me.Controls.Add(Me.gcHelp)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcGridHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "F_GridHelp"
        Me.Ribbon = Me.rcGridHelp
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "F_GridHelp"
        CType(Me.rcGridHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcGridHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcGridHelp As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMain As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Public WithEvents gcHelp As DevExpress.XtraGrid.GridControl
    Public WithEvents gvHelp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bdcGridHelp As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents sicRibbon As DevExpress.Utils.SharedImageCollection
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiAuswahl As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAlleMarkieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeineMarkieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents icCheckBox As DevExpress.Utils.ImageCollection
End Class
