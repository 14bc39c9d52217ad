Partial Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Der folgende Prozeduraufruf ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Settings))
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'cbeSkin
        '
        Me.cbeSkin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cbeSkin.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbeSkin.Size = New System.Drawing.Size(325, 40)
        Me.cbeSkin.TabIndex = 10
        '
        'sbLogiballDLL
        '
        Me.sbLogiballDLL.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbLogiballDLL.Appearance.Options.UseFont = True
        Me.sbLogiballDLL.Location = New System.Drawing.Point(535, 10)
        Me.sbLogiballDLL.Name = "sbLogiballDLL"
        Me.sbLogiballDLL.Size = New System.Drawing.Size(280, 40)
        Me.sbLogiballDLL.TabIndex = 3
        Me.sbLogiballDLL.Text = "Logiball Einstellungen vornehmen"
        '
        'xtpLicence
        '
        Me.xtpLicence.Controls.Add(Me.gcLicence)
        Me.xtpLicence.Name = "xtpLicence"
        Me.xtpLicence.Size = New System.Drawing.Size(806, 505)
        Me.xtpLicence.Text = "Lizenzierung"
        '
        'gcLicence
        '
        Me.gcLicence.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.gcLicence.AppearanceCaption.Options.UseFont = True
        Me.gcLicence.Controls.Add(Me.lcFirma_KEY)
        Me.gcLicence.Controls.Add(Me.lcLIZENZ_KEY)
        Me.gcLicence.Controls.Add(Me.lcLizenzFur)
        Me.gcLicence.Controls.Add(Me.lcFirma_PLZORT)
        Me.gcLicence.Controls.Add(Me.lcFirma_Strasse)
        Me.gcLicence.Controls.Add(Me.lcFirma_Name)
        Me.gcLicence.Controls.Add(Me.sbCheckService)
        Me.gcLicence.Controls.Add(Me.LabelControl3)
        Me.gcLicence.Controls.Add(Me.uctLicenceService)
        Me.gcLicence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLicence.Location = New System.Drawing.Point(0, 0)
        Me.gcLicence.Name = "gcLicence"
        Me.gcLicence.ShowCaption = False
        Me.gcLicence.Size = New System.Drawing.Size(806, 505)
        Me.gcLicence.TabIndex = 1
        Me.gcLicence.Text = "Lizenzierung"
        '
        'lcFirma_KEY
        '
        Me.lcFirma_KEY.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_KEY.Appearance.Options.UseFont = True
        Me.lcFirma_KEY.Location = New System.Drawing.Point(275, 105)
        Me.lcFirma_KEY.Name = "lcFirma_KEY"
        Me.lcFirma_KEY.Size = New System.Drawing.Size(230, 21)
        Me.lcFirma_KEY.TabIndex = 1022
        Me.lcFirma_KEY.Text = "45454-5656-654544-4554"
        '
        'lcLIZENZ_KEY
        '
        Me.lcLIZENZ_KEY.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.lcLIZENZ_KEY.Appearance.Options.UseFont = True
        Me.lcLIZENZ_KEY.Location = New System.Drawing.Point(20, 100)
        Me.lcLIZENZ_KEY.Name = "lcLIZENZ_KEY"
        Me.lcLIZENZ_KEY.Size = New System.Drawing.Size(79, 21)
        Me.lcLIZENZ_KEY.TabIndex = 1021
        Me.lcLIZENZ_KEY.Text = "Lizenz-Key"
        '
        'lcLizenzFur
        '
        Me.lcLizenzFur.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.lcLizenzFur.Appearance.Options.UseFont = True
        Me.lcLizenzFur.Location = New System.Drawing.Point(20, 135)
        Me.lcLizenzFur.Name = "lcLizenzFur"
        Me.lcLizenzFur.Size = New System.Drawing.Size(237, 21)
        Me.lcLizenzFur.TabIndex = 1020
        Me.lcLizenzFur.Text = "Dieses Produkt ist lizenziert für:"
        '
        'lcFirma_PLZORT
        '
        Me.lcFirma_PLZORT.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_PLZORT.Appearance.Options.UseFont = True
        Me.lcFirma_PLZORT.Location = New System.Drawing.Point(275, 210)
        Me.lcFirma_PLZORT.Name = "lcFirma_PLZORT"
        Me.lcFirma_PLZORT.Size = New System.Drawing.Size(127, 21)
        Me.lcFirma_PLZORT.TabIndex = 1019
        Me.lcFirma_PLZORT.Text = "Firma_PLZORT"
        '
        'lcFirma_Strasse
        '
        Me.lcFirma_Strasse.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_Strasse.Appearance.Options.UseFont = True
        Me.lcFirma_Strasse.Location = New System.Drawing.Point(275, 185)
        Me.lcFirma_Strasse.Name = "lcFirma_Strasse"
        Me.lcFirma_Strasse.Size = New System.Drawing.Size(122, 21)
        Me.lcFirma_Strasse.TabIndex = 1018
        Me.lcFirma_Strasse.Text = "Firma_Strasse"
        '
        'lcFirma_Name
        '
        Me.lcFirma_Name.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_Name.Appearance.Options.UseFont = True
        Me.lcFirma_Name.Location = New System.Drawing.Point(275, 160)
        Me.lcFirma_Name.Name = "lcFirma_Name"
        Me.lcFirma_Name.Size = New System.Drawing.Size(108, 21)
        Me.lcFirma_Name.TabIndex = 1017
        Me.lcFirma_Name.Text = "Firma_Name"
        '
        'sbCheckService
        '
        Me.sbCheckService.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbCheckService.Appearance.Options.UseFont = True
        Me.sbCheckService.Location = New System.Drawing.Point(645, 40)
        Me.sbCheckService.Name = "sbCheckService"
        Me.sbCheckService.Size = New System.Drawing.Size(165, 40)
        Me.sbCheckService.TabIndex = 12
        Me.sbCheckService.Text = "Prüfen Lizenz-Server"
        '
        'LabelControl3
        '
        Me.LabelControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(15, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(100, 19)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Lizenz-Server:"
        '
        'uctLicenceService
        '
        Me.uctLicenceService.Location = New System.Drawing.Point(15, 40)
        Me.uctLicenceService.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctLicenceService.Name = "uctLicenceService"
        Me.uctLicenceService.Size = New System.Drawing.Size(620, 40)
        Me.uctLicenceService.TabIndex = 0
        Me.uctLicenceService.ValueCaptionVisible = False
        Me.uctLicenceService.ValueLongVisible = False
        Me.uctLicenceService.ValueMaxLenght = 0
        Me.uctLicenceService.ValueWidth = 620
        Me.uctLicenceService.ValueZoom = 140
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "checked")
        Me.ImageList2.Images.SetKeyName(1, "unchecked")
        '
        'F_Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1014, 719)
        Me.Controls.Add(Me.xtcEinstellungen)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("F_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "F_Settings"
        Me.Ribbon = Me.rcSettings
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Einstellungen"
        CType(Me.rilueLogiballExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rcSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdcSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon.ImageSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sicRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcEinstellungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcEinstellungen.ResumeLayout(False)
        Me.xtpService.ResumeLayout(False)
        CType(Me.gcService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcService.ResumeLayout(False)
        Me.gcService.PerformLayout()
        CType(Me.gcFahrer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFahrer.ResumeLayout(False)
        CType(Me.gcFahrerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFahrerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDelName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riFahrerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcNetLogistik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcNetLogistik.ResumeLayout(False)
        Me.xtpPath.ResumeLayout(False)
        CType(Me.gcPath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPath.ResumeLayout(False)
        Me.gcPath.PerformLayout()
        Me.xtpEmail.ResumeLayout(False)
        CType(Me.xtcEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcEmail.ResumeLayout(False)
        Me.xtpEmailBasic.ResumeLayout(False)
        CType(Me.gcEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEmail.ResumeLayout(False)
        Me.gcEmail.PerformLayout()
        CType(Me.lbcColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeRepTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpEmailSmtp.ResumeLayout(False)
        CType(Me.gcEmailSMTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEmailSMTP.ResumeLayout(False)
        Me.xtpEmailSW.ResumeLayout(False)
        CType(Me.gcSW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSW.ResumeLayout(False)
        CType(Me.gcSWMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSWMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueRepTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpSync.ResumeLayout(False)
        CType(Me.gcSyncControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSyncControls.ResumeLayout(False)
        Me.gcSyncControls.PerformLayout()
        Me.xtpMapConfig.ResumeLayout(False)
        CType(Me.xtcKarte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcKarte.ResumeLayout(False)
        Me.xtpTop50.ResumeLayout(False)
        CType(Me.gcTop50, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTop50.ResumeLayout(False)
        CType(Me.gcDetailTop50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDetailTop50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMapName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMapName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpSwiss.ResumeLayout(False)
        CType(Me.gcSwiss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSwiss.ResumeLayout(False)
        CType(Me.gcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpGmap.ResumeLayout(False)
        CType(Me.gcGmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGmap.ResumeLayout(False)
        Me.gcGmap.PerformLayout()
        CType(Me.gcMapLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMapLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeDelGmapLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rilueGmapLabelCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRefreshIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcRefreshIntervall.ResumeLayout(False)
        Me.gcRefreshIntervall.PerformLayout()
        CType(Me.gcTooltip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTooltip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDelField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpGPS.ResumeLayout(False)
        Me.xtpGPS.PerformLayout()
        CType(Me.gcGPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGPS.ResumeLayout(False)
        Me.gcGPS.PerformLayout()
        CType(Me.gcTrackGPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTrackGPS.ResumeLayout(False)
        Me.gcTrackGPS.PerformLayout()
        CType(Me.cbeGPSRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbePort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpLogiball.ResumeLayout(False)
        CType(Me.gcLogiball, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLogiball.ResumeLayout(False)
        Me.gcLogiball.PerformLayout()
        CType(Me.gcLogibalExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLogibalExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riLogiballDel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpNummernkreis.ResumeLayout(False)
        CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLieferschein.ResumeLayout(False)
        Me.gcLieferschein.PerformLayout()
        CType(Me.gcLieferschein0Field, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLieferschein0Field.ResumeLayout(False)
        Me.gcLieferschein0Field.PerformLayout()
        CType(Me.cbeRepPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEinheit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEinheit.ResumeLayout(False)
        Me.xtpErweiterungen.ResumeLayout(False)
        CType(Me.gcErweiterungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcErweiterungen.ResumeLayout(False)
        Me.gcErweiterungen.PerformLayout()
        CType(Me.ccbSSLTLSProtokol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbExportRepTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAppearance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAppearance.ResumeLayout(False)
        Me.gcAppearance.PerformLayout()
        CType(Me.cbeRibbon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeSkin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpLicence.ResumeLayout(False)
        CType(Me.gcLicence, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLicence.ResumeLayout(False)
        Me.gcLicence.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
