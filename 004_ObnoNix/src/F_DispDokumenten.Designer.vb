<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DispDokumenten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DispDokumenten))
        Me.rcDok = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bdcDokument = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sicRibbon = New DevExpress.Utils.SharedImageCollection(Me.components)
        Me.bbiOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcDok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdcDokument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcDok
        '
        Me.rcDok.ApplicationIcon = CType(resources.GetObject("rcDok.ApplicationIcon"), System.Drawing.Bitmap)
        Me.rcDok.Controller = Me.bdcDokument
        Me.rcDok.ExpandCollapseItem.Id = 0
        Me.rcDok.Images = Me.sicRibbon
        Me.rcDok.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcDok.ExpandCollapseItem, Me.bbiOpen, Me.bbiClose})
        Me.rcDok.LargeImages = Me.sicRibbon
        Me.rcDok.Location = New System.Drawing.Point(0, 0)
        Me.rcDok.MaxItemId = 3
        Me.rcDok.Name = "rcDok"
        Me.rcDok.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcDok.Size = New System.Drawing.Size(790, 166)
        Me.rcDok.StatusBar = Me.RibbonStatusBar
        '
        'bdcDokument
        '
        Me.bdcDokument.AppearancesRibbon.FormCaption.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bdcDokument.AppearancesRibbon.FormCaption.Options.UseFont = True
        Me.bdcDokument.AppearancesRibbon.Item.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcDokument.AppearancesRibbon.Item.Options.UseFont = True
        Me.bdcDokument.AppearancesRibbon.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcDokument.AppearancesRibbon.ItemDisabled.Options.UseFont = True
        Me.bdcDokument.AppearancesRibbon.PageGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.bdcDokument.AppearancesRibbon.PageGroupCaption.Options.UseFont = True
        Me.bdcDokument.AppearancesRibbon.PageHeader.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.bdcDokument.AppearancesRibbon.PageHeader.Options.UseFont = True
        Me.bdcDokument.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.bdcDokument.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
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
        'bbiOpen
        '
        Me.bbiOpen.Caption = "Öffnen"
        Me.bbiOpen.Id = 1
        Me.bbiOpen.ImageIndex = 3
        Me.bbiOpen.LargeImageIndex = 5
        Me.bbiOpen.Name = "bbiOpen"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 2
        Me.bbiClose.ImageIndex = 12
        Me.bbiClose.LargeImageIndex = 14
        Me.bbiClose.Name = "bbiClose"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiOpen)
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
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 565)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcDok
        Me.RibbonStatusBar.Size = New System.Drawing.Size(790, 34)
        '
        'gcDoc
        '
        Me.gcDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcDoc.Location = New System.Drawing.Point(0, 166)
        Me.gcDoc.MainView = Me.gvDoc
        Me.gcDoc.Name = "gcDoc"
        Me.gcDoc.Size = New System.Drawing.Size(790, 399)
        Me.gcDoc.TabIndex = 51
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
        'F_DispDokumenten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 599)
        Me.Controls.Add(Me.gcDoc)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcDok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "F_DispDokumenten"
        Me.Ribbon = Me.rcDok
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Anhänge"
        CType(Me.rcDok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcDokument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcDok As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bdcDokument As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents sicRibbon As DevExpress.Utils.SharedImageCollection
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcDoc As DevExpress.XtraGrid.GridControl

    Friend WithEvents gvDoc As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents bbiOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
End Class
