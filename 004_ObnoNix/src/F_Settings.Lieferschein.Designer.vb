Partial Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim EditorButtonImageOptions19 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions20 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions21 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions22 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.colLogiballDel.ColumnEdit = Me.riLogiballDel
        Me.colLogiballDel.FieldName = "DEL"
        Me.colLogiballDel.Name = "colLogiballDel"
        Me.colLogiballDel.OptionsColumn.ShowCaption = False
        Me.colLogiballDel.Visible = True
        Me.colLogiballDel.VisibleIndex = 0
        '
        'riLogiballDel
        '
        Me.riLogiballDel.AutoHeight = False
        Me.riLogiballDel.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.riLogiballDel.Name = "riLogiballDel"
        Me.riLogiballDel.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colLogiballField
        '
        Me.colLogiballField.Caption = "FIELD"
        Me.colLogiballField.FieldName = "FIELD"
        Me.colLogiballField.Name = "colLogiballField"
        '
        'colLogiballName
        '
        Me.colLogiballName.Caption = "Name"
        Me.colLogiballName.ColumnEdit = Me.rilueLogiballExport
        Me.colLogiballName.FieldName = "FIELD"
        Me.colLogiballName.Name = "colLogiballName"
        Me.colLogiballName.Visible = True
        Me.colLogiballName.VisibleIndex = 1
        '
        'xtpNummernkreis
        '
        Me.xtpNummernkreis.Controls.Add(Me.gcLieferschein)
        Me.xtpNummernkreis.Name = "xtpNummernkreis"
        Me.xtpNummernkreis.Size = New System.Drawing.Size(806, 505)
        Me.xtpNummernkreis.Text = "Lieferschein"
        '
        'gcLieferschein
        '
        Me.gcLieferschein.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.gcLieferschein.AppearanceCaption.Options.UseFont = True
        Me.gcLieferschein.Controls.Add(Me.lcMengeCalc)
        Me.gcLieferschein.Controls.Add(Me.uccMengeCalc)
        Me.gcLieferschein.Controls.Add(Me.lcCreateLieferscheinMulti)
        Me.gcLieferschein.Controls.Add(Me.uccCreateLieferscheinMulti)
        Me.gcLieferschein.Controls.Add(Me.lcLieferSync2)
        Me.gcLieferschein.Controls.Add(Me.lcLieferSync1)
        Me.gcLieferschein.Controls.Add(Me.uccLieferSync)
        Me.gcLieferschein.Controls.Add(Me.lcCopyLieferKopf2)
        Me.gcLieferschein.Controls.Add(Me.lcLieferFertig2)
        Me.gcLieferschein.Controls.Add(Me.lcLieferFertig1)
        Me.gcLieferschein.Controls.Add(Me.uccLieferFertig)
        Me.gcLieferschein.Controls.Add(Me.uccCopyLieferKopf)
        Me.gcLieferschein.Controls.Add(Me.lcCopyLieferKopf)
        Me.gcLieferschein.Controls.Add(Me.gcLieferschein0Field)
        Me.gcLieferschein.Controls.Add(Me.cbeRepPrint)
        Me.gcLieferschein.Controls.Add(Me.lcRepPrint)
        Me.gcLieferschein.Controls.Add(Me.LabelControl5)
        Me.gcLieferschein.Controls.Add(Me.LabelControl4)
        Me.gcLieferschein.Controls.Add(Me.uccIncrementLNr)
        Me.gcLieferschein.Controls.Add(Me.uccStuckRequired)
        Me.gcLieferschein.Controls.Add(Me.uctLieferplatzCaption)
        Me.gcLieferschein.Controls.Add(Me.gcEinheit)
        Me.gcLieferschein.Controls.Add(Me.uctLieferNr)
        Me.gcLieferschein.Controls.Add(Me.uctNummerBis)
        Me.gcLieferschein.Controls.Add(Me.uctNummerVon)
        Me.gcLieferschein.Controls.Add(Me.lcLieferNr)
        Me.gcLieferschein.Controls.Add(Me.lcActuelle)
        Me.gcLieferschein.Controls.Add(Me.uccLieferschein)
        Me.gcLieferschein.Controls.Add(Me.lcLieferschein)
        Me.gcLieferschein.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.gcLieferschein.Name = "gcLieferschein"
        Me.gcLieferschein.Size = New System.Drawing.Size(806, 505)
        Me.gcLieferschein.TabIndex = 0
        Me.gcLieferschein.Text = "Einstellungen für Lieferschein:"
        '
        'lcMengeCalc
        '
        Me.lcMengeCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcMengeCalc.Appearance.Options.UseFont = True
        Me.lcMengeCalc.Location = New System.Drawing.Point(390, 295)
        Me.lcMengeCalc.Name = "lcMengeCalc"
        Me.lcMengeCalc.Size = New System.Drawing.Size(264, 19)
        Me.lcMengeCalc.TabIndex = 39
        Me.lcMengeCalc.Text = "Menge anhand Restmenge berechnen"
        '
        'uccMengeCalc
        '
        Me.uccMengeCalc.Location = New System.Drawing.Point(335, 285)
        Me.uccMengeCalc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccMengeCalc.Name = "uccMengeCalc"
        Me.uccMengeCalc.Size = New System.Drawing.Size(40, 40)
        Me.uccMengeCalc.TabIndex = 10
        Me.uccMengeCalc.ValueAlignRight = True
        Me.uccMengeCalc.ValueCaption = "Crystal Report Lieferschein"
        Me.uccMengeCalc.ValueNoCaption = True
        Me.uccMengeCalc.ValueZoom = 140
        '
        'lcCreateLieferscheinMulti
        '
        Me.lcCreateLieferscheinMulti.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcCreateLieferscheinMulti.Appearance.Options.UseFont = True
        Me.lcCreateLieferscheinMulti.Location = New System.Drawing.Point(390, 420)
        Me.lcCreateLieferscheinMulti.Name = "lcCreateLieferscheinMulti"
        Me.lcCreateLieferscheinMulti.Size = New System.Drawing.Size(368, 19)
        Me.lcCreateLieferscheinMulti.TabIndex = 37
        Me.lcCreateLieferscheinMulti.Text = "Einen Lieferschein für alle gewählten Polter erstellen"
        '
        'uccCreateLieferscheinMulti
        '
        Me.uccCreateLieferscheinMulti.Location = New System.Drawing.Point(335, 410)
        Me.uccCreateLieferscheinMulti.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccCreateLieferscheinMulti.Name = "uccCreateLieferscheinMulti"
        Me.uccCreateLieferscheinMulti.Size = New System.Drawing.Size(40, 40)
        Me.uccCreateLieferscheinMulti.TabIndex = 13
        Me.uccCreateLieferscheinMulti.ValueAlignRight = True
        Me.uccCreateLieferscheinMulti.ValueCaption = "Einen Lieferschein für alle gewählten Polter erstellen"
        Me.uccCreateLieferscheinMulti.ValueNoCaption = True
        Me.uccCreateLieferscheinMulti.ValueZoom = 140
        '
        'lcLieferSync2
        '
        Me.lcLieferSync2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferSync2.Appearance.Options.UseFont = True
        Me.lcLieferSync2.Location = New System.Drawing.Point(390, 390)
        Me.lcLieferSync2.Name = "lcLieferSync2"
        Me.lcLieferSync2.Size = New System.Drawing.Size(263, 19)
        Me.lcLieferSync2.TabIndex = 35
        Me.lcLieferSync2.Text = "synchronisieren (Sammellieferschein)"
        '
        'lcLieferSync1
        '
        Me.lcLieferSync1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferSync1.Appearance.Options.UseFont = True
        Me.lcLieferSync1.Location = New System.Drawing.Point(390, 370)
        Me.lcLieferSync1.Name = "lcLieferSync1"
        Me.lcLieferSync1.Size = New System.Drawing.Size(239, 19)
        Me.lcLieferSync1.TabIndex = 34
        Me.lcLieferSync1.Text = "Lieferschein erst nach Bestätigung"
        '
        'uccLieferSync
        '
        Me.uccLieferSync.Location = New System.Drawing.Point(335, 370)
        Me.uccLieferSync.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccLieferSync.Name = "uccLieferSync"
        Me.uccLieferSync.Size = New System.Drawing.Size(40, 40)
        Me.uccLieferSync.TabIndex = 12
        Me.uccLieferSync.ValueAlignRight = True
        Me.uccLieferSync.ValueCaption = "LieferSync"
        Me.uccLieferSync.ValueNoCaption = True
        Me.uccLieferSync.ValueZoom = 140
        '
        'lcCopyLieferKopf2
        '
        Me.lcCopyLieferKopf2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcCopyLieferKopf2.Appearance.Options.UseFont = True
        Me.lcCopyLieferKopf2.Location = New System.Drawing.Point(390, 470)
        Me.lcCopyLieferKopf2.Name = "lcCopyLieferKopf2"
        Me.lcCopyLieferKopf2.Size = New System.Drawing.Size(163, 19)
        Me.lcCopyLieferKopf2.TabIndex = 32
        Me.lcCopyLieferKopf2.Text = "auf alle Polter kopieren"
        '
        'lcLieferFertig2
        '
        Me.lcLieferFertig2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferFertig2.Appearance.Options.UseFont = True
        Me.lcLieferFertig2.Location = New System.Drawing.Point(390, 350)
        Me.lcLieferFertig2.Name = "lcLieferFertig2"
        Me.lcLieferFertig2.Size = New System.Drawing.Size(167, 19)
        Me.lcLieferFertig2.TabIndex = 31
        Me.lcLieferFertig2.Text = "aus Disptrans entfernen"
        '
        'lcLieferFertig1
        '
        Me.lcLieferFertig1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferFertig1.Appearance.Options.UseFont = True
        Me.lcLieferFertig1.Location = New System.Drawing.Point(390, 330)
        Me.lcLieferFertig1.Name = "lcLieferFertig1"
        Me.lcLieferFertig1.Size = New System.Drawing.Size(259, 19)
        Me.lcLieferFertig1.TabIndex = 30
        Me.lcLieferFertig1.Text = "Lieferschein erst nach Fertigmeldung"
        '
        'uccLieferFertig
        '
        Me.uccLieferFertig.Location = New System.Drawing.Point(335, 330)
        Me.uccLieferFertig.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccLieferFertig.Name = "uccLieferFertig"
        Me.uccLieferFertig.Size = New System.Drawing.Size(40, 40)
        Me.uccLieferFertig.TabIndex = 11
        Me.uccLieferFertig.ValueAlignRight = True
        Me.uccLieferFertig.ValueCaption = "Crystal Report Lieferschein"
        Me.uccLieferFertig.ValueNoCaption = True
        Me.uccLieferFertig.ValueZoom = 140
        '
        'uccCopyLieferKopf
        '
        Me.uccCopyLieferKopf.Location = New System.Drawing.Point(335, 450)
        Me.uccCopyLieferKopf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccCopyLieferKopf.Name = "uccCopyLieferKopf"
        Me.uccCopyLieferKopf.Size = New System.Drawing.Size(40, 40)
        Me.uccCopyLieferKopf.TabIndex = 14
        Me.uccCopyLieferKopf.ValueAlignRight = True
        Me.uccCopyLieferKopf.ValueCaption = "Crystal Report Lieferschein"
        Me.uccCopyLieferKopf.ValueNoCaption = True
        Me.uccCopyLieferKopf.ValueZoom = 140
        '
        'lcCopyLieferKopf
        '
        Me.lcCopyLieferKopf.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcCopyLieferKopf.Appearance.Options.UseFont = True
        Me.lcCopyLieferKopf.Location = New System.Drawing.Point(390, 450)
        Me.lcCopyLieferKopf.Name = "lcCopyLieferKopf"
        Me.lcCopyLieferKopf.Size = New System.Drawing.Size(159, 19)
        Me.lcCopyLieferKopf.TabIndex = 28
        Me.lcCopyLieferKopf.Text = "Lieferschein Kopfdaten"
        '
        'gcLieferschein0Field
        '
        Me.gcLieferschein0Field.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.gcLieferschein0Field.AppearanceCaption.Options.UseFont = True
        Me.gcLieferschein0Field.Controls.Add(Me.lcLagerplatzPflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.lcBmLiNamePflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.lcListePflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.uccLagerplatzPflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.uccBmLiNamePflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.uccListePflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.uccKfnrPflicht)
        Me.gcLieferschein0Field.Controls.Add(Me.lcKfnrPflicht)
        Me.gcLieferschein0Field.Location = New System.Drawing.Point(325, 125)
        Me.gcLieferschein0Field.Name = "gcLieferschein0Field"
        Me.gcLieferschein0Field.Size = New System.Drawing.Size(475, 135)
        Me.gcLieferschein0Field.TabIndex = 9
        Me.gcLieferschein0Field.Text = "0 Lieferschein"
        '
        'lcLagerplatzPflicht
        '
        Me.lcLagerplatzPflicht.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLagerplatzPflicht.Appearance.Options.UseFont = True
        Me.lcLagerplatzPflicht.Location = New System.Drawing.Point(345, 95)
        Me.lcLagerplatzPflicht.Name = "lcLagerplatzPflicht"
        Me.lcLagerplatzPflicht.Size = New System.Drawing.Size(120, 19)
        Me.lcLagerplatzPflicht.TabIndex = 31
        Me.lcLagerplatzPflicht.Text = "Lagerplatz Pflicht"
        '
        'lcBmLiNamePflicht
        '
        Me.lcBmLiNamePflicht.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcBmLiNamePflicht.Appearance.Options.UseFont = True
        Me.lcBmLiNamePflicht.Location = New System.Drawing.Point(345, 50)
        Me.lcBmLiNamePflicht.Name = "lcBmLiNamePflicht"
        Me.lcBmLiNamePflicht.Size = New System.Drawing.Size(109, 19)
        Me.lcBmLiNamePflicht.TabIndex = 30
        Me.lcBmLiNamePflicht.Text = "Lieferant Pflicht"
        '
        'lcListePflicht
        '
        Me.lcListePflicht.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcListePflicht.Appearance.Options.UseFont = True
        Me.lcListePflicht.Location = New System.Drawing.Point(65, 95)
        Me.lcListePflicht.Name = "lcListePflicht"
        Me.lcListePflicht.Size = New System.Drawing.Size(80, 19)
        Me.lcListePflicht.TabIndex = 29
        Me.lcListePflicht.Text = "Liste Pflicht"
        '
        'uccLagerplatzPflicht
        '
        Me.uccLagerplatzPflicht.Location = New System.Drawing.Point(290, 80)
        Me.uccLagerplatzPflicht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLagerplatzPflicht.Name = "uccLagerplatzPflicht"
        Me.uccLagerplatzPflicht.Size = New System.Drawing.Size(40, 40)
        Me.uccLagerplatzPflicht.TabIndex = 3
        Me.uccLagerplatzPflicht.ValueAlignRight = True
        Me.uccLagerplatzPflicht.ValueCaption = ""
        Me.uccLagerplatzPflicht.ValueNoCaption = True
        Me.uccLagerplatzPflicht.ValueZoom = 140
        '
        'uccBmLiNamePflicht
        '
        Me.uccBmLiNamePflicht.Location = New System.Drawing.Point(290, 35)
        Me.uccBmLiNamePflicht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBmLiNamePflicht.Name = "uccBmLiNamePflicht"
        Me.uccBmLiNamePflicht.Size = New System.Drawing.Size(40, 40)
        Me.uccBmLiNamePflicht.TabIndex = 2
        Me.uccBmLiNamePflicht.ValueAlignRight = True
        Me.uccBmLiNamePflicht.ValueCaption = ""
        Me.uccBmLiNamePflicht.ValueNoCaption = True
        Me.uccBmLiNamePflicht.ValueZoom = 140
        '
        'uccListePflicht
        '
        Me.uccListePflicht.Location = New System.Drawing.Point(10, 80)
        Me.uccListePflicht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccListePflicht.Name = "uccListePflicht"
        Me.uccListePflicht.Size = New System.Drawing.Size(40, 40)
        Me.uccListePflicht.TabIndex = 1
        Me.uccListePflicht.ValueAlignRight = True
        Me.uccListePflicht.ValueCaption = ""
        Me.uccListePflicht.ValueNoCaption = True
        Me.uccListePflicht.ValueZoom = 140
        '
        'uccKfnrPflicht
        '
        Me.uccKfnrPflicht.Location = New System.Drawing.Point(10, 35)
        Me.uccKfnrPflicht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccKfnrPflicht.Name = "uccKfnrPflicht"
        Me.uccKfnrPflicht.Size = New System.Drawing.Size(40, 40)
        Me.uccKfnrPflicht.TabIndex = 0
        Me.uccKfnrPflicht.ValueAlignRight = True
        Me.uccKfnrPflicht.ValueCaption = ""
        Me.uccKfnrPflicht.ValueNoCaption = True
        Me.uccKfnrPflicht.ValueZoom = 140
        '
        'lcKfnrPflicht
        '
        Me.lcKfnrPflicht.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcKfnrPflicht.Appearance.Options.UseFont = True
        Me.lcKfnrPflicht.Location = New System.Drawing.Point(65, 50)
        Me.lcKfnrPflicht.Name = "lcKfnrPflicht"
        Me.lcKfnrPflicht.Size = New System.Drawing.Size(177, 19)
        Me.lcKfnrPflicht.TabIndex = 19
        Me.lcKfnrPflicht.Text = "Bereitstellungs Nr. Pflicht"
        '
        'cbeRepPrint
        '
        Me.cbeRepPrint.Location = New System.Drawing.Point(10, 285)
        Me.cbeRepPrint.MenuManager = Me.rcSettings
        Me.cbeRepPrint.Name = "cbeRepPrint"
        Me.cbeRepPrint.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRepPrint.Properties.Appearance.Options.UseFont = True
        Me.cbeRepPrint.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRepPrint.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbeRepPrint.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRepPrint.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cbeRepPrint.Properties.AutoHeight = False
        Me.cbeRepPrint.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions19, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.cbeRepPrint.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ddf", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("gggg", "2", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("gggg", "3", -1)})
        Me.cbeRepPrint.Size = New System.Drawing.Size(270, 40)
        Me.cbeRepPrint.TabIndex = 5
        '
        'lcRepPrint
        '
        Me.lcRepPrint.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcRepPrint.Appearance.Options.UseFont = True
        Me.lcRepPrint.Location = New System.Drawing.Point(10, 265)
        Me.lcRepPrint.Name = "lcRepPrint"
        Me.lcRepPrint.Size = New System.Drawing.Size(245, 19)
        Me.lcRepPrint.TabIndex = 16
        Me.lcRepPrint.Text = "Ausdrucksvorlage für Schnelldruck"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(65, 110)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(158, 19)
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = "LieferNr nicht erhöhen"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(65, 90)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(249, 19)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Aktuelle LieferNr bei abweichenden"
        '
        'uccIncrementLNr
        '
        Me.uccIncrementLNr.Location = New System.Drawing.Point(10, 90)
        Me.uccIncrementLNr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccIncrementLNr.Name = "uccIncrementLNr"
        Me.uccIncrementLNr.Size = New System.Drawing.Size(40, 40)
        Me.uccIncrementLNr.TabIndex = 1
        Me.uccIncrementLNr.ValueAlignRight = True
        Me.uccIncrementLNr.ValueCaption = "Crystal Report Lieferschein"
        Me.uccIncrementLNr.ValueNoCaption = True
        Me.uccIncrementLNr.ValueZoom = 140
        '
        'uccStuckRequired
        '
        Me.uccStuckRequired.Location = New System.Drawing.Point(330, 80)
        Me.uccStuckRequired.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStuckRequired.Name = "uccStuckRequired"
        Me.uccStuckRequired.Size = New System.Drawing.Size(476, 40)
        Me.uccStuckRequired.TabIndex = 8
        Me.uccStuckRequired.ValueCaption = "Stück Pflichtfeld"
        Me.uccStuckRequired.ValueZoom = 140
        '
        'uctLieferplatzCaption
        '
        Me.uctLieferplatzCaption.Location = New System.Drawing.Point(330, 40)
        Me.uctLieferplatzCaption.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLieferplatzCaption.Name = "uctLieferplatzCaption"
        Me.uctLieferplatzCaption.Size = New System.Drawing.Size(483, 40)
        Me.uctLieferplatzCaption.TabIndex = 7
        Me.uctLieferplatzCaption.ValueCaption = "Bahnhof Text"
        Me.uctLieferplatzCaption.ValueMaxLenght = 0
        Me.uctLieferplatzCaption.ValueRequired = True
        Me.uctLieferplatzCaption.ValueSizeLong = True
        Me.uctLieferplatzCaption.ValueZoom = 140
        '
        'gcEinheit
        '
        Me.gcEinheit.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.gcEinheit.AppearanceCaption.Options.UseFont = True
        Me.gcEinheit.Controls.Add(Me.ucnSRM_ME)
        Me.gcEinheit.Controls.Add(Me.ucnRM_ME)
        Me.gcEinheit.Controls.Add(Me.ucnFM_ME)
        Me.gcEinheit.Location = New System.Drawing.Point(10, 335)
        Me.gcEinheit.Name = "gcEinheit"
        Me.gcEinheit.Size = New System.Drawing.Size(270, 160)
        Me.gcEinheit.TabIndex = 6
        Me.gcEinheit.Text = "Maximale Zuladung"
        '
        'ucnSRM_ME
        '
        Me.ucnSRM_ME.Location = New System.Drawing.Point(10, 115)
        Me.ucnSRM_ME.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnSRM_ME.Name = "ucnSRM_ME"
        Me.ucnSRM_ME.Size = New System.Drawing.Size(252, 40)
        Me.ucnSRM_ME.TabIndex = 2
        Me.ucnSRM_ME.ValueCaption = "SRM"
        Me.ucnSRM_ME.ValueSize = 3
        Me.ucnSRM_ME.ValueZoom = 140
        '
        'ucnRM_ME
        '
        Me.ucnRM_ME.Location = New System.Drawing.Point(10, 75)
        Me.ucnRM_ME.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnRM_ME.Name = "ucnRM_ME"
        Me.ucnRM_ME.Size = New System.Drawing.Size(252, 40)
        Me.ucnRM_ME.TabIndex = 1
        Me.ucnRM_ME.ValueCaption = "RM"
        Me.ucnRM_ME.ValueSize = 3
        Me.ucnRM_ME.ValueZoom = 140
        '
        'ucnFM_ME
        '
        Me.ucnFM_ME.Location = New System.Drawing.Point(10, 35)
        Me.ucnFM_ME.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucnFM_ME.Name = "ucnFM_ME"
        Me.ucnFM_ME.Size = New System.Drawing.Size(252, 40)
        Me.ucnFM_ME.TabIndex = 0
        Me.ucnFM_ME.ValueCaption = "FM"
        Me.ucnFM_ME.ValueSize = 3
        Me.ucnFM_ME.ValueZoom = 140
        '
        'uctLieferNr
        '
        Me.uctLieferNr.Location = New System.Drawing.Point(174, 220)
        Me.uctLieferNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLieferNr.Name = "uctLieferNr"
        Me.uctLieferNr.Size = New System.Drawing.Size(100, 40)
        Me.uctLieferNr.TabIndex = 4
        Me.uctLieferNr.ValueCaption = "Bis"
        Me.uctLieferNr.ValueCaptionVisible = False
        Me.uctLieferNr.ValueLongVisible = False
        Me.uctLieferNr.ValueMaxLenght = 0
        Me.uctLieferNr.ValueWidth = 100
        Me.uctLieferNr.ValueZoom = 140
        '
        'uctNummerBis
        '
        Me.uctNummerBis.Location = New System.Drawing.Point(20, 180)
        Me.uctNummerBis.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummerBis.Name = "uctNummerBis"
        Me.uctNummerBis.Size = New System.Drawing.Size(252, 40)
        Me.uctNummerBis.TabIndex = 3
        Me.uctNummerBis.ValueCaption = "Bis"
        Me.uctNummerBis.ValueMaxLenght = 0
        Me.uctNummerBis.ValueZoom = 140
        '
        'uctNummerVon
        '
        Me.uctNummerVon.Location = New System.Drawing.Point(20, 140)
        Me.uctNummerVon.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummerVon.Name = "uctNummerVon"
        Me.uctNummerVon.Size = New System.Drawing.Size(252, 40)
        Me.uctNummerVon.TabIndex = 2
        Me.uctNummerVon.ValueCaption = "Von"
        Me.uctNummerVon.ValueMaxLenght = 0
        Me.uctNummerVon.ValueZoom = 140
        '
        'lcLieferNr
        '
        Me.lcLieferNr.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferNr.Appearance.Options.UseFont = True
        Me.lcLieferNr.Location = New System.Drawing.Point(20, 240)
        Me.lcLieferNr.Name = "lcLieferNr"
        Me.lcLieferNr.Size = New System.Drawing.Size(149, 19)
        Me.lcLieferNr.TabIndex = 10
        Me.lcLieferNr.Text = "Lieferscheinnummer:"
        '
        'lcActuelle
        '
        Me.lcActuelle.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcActuelle.Appearance.Options.UseFont = True
        Me.lcActuelle.Location = New System.Drawing.Point(20, 220)
        Me.lcActuelle.Name = "lcActuelle"
        Me.lcActuelle.Size = New System.Drawing.Size(57, 19)
        Me.lcActuelle.TabIndex = 7
        Me.lcActuelle.Text = "Aktuelle"
        '
        'uccLieferschein
        '
        Me.uccLieferschein.Location = New System.Drawing.Point(10, 40)
        Me.uccLieferschein.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccLieferschein.Name = "uccLieferschein"
        Me.uccLieferschein.Size = New System.Drawing.Size(40, 40)
        Me.uccLieferschein.TabIndex = 0
        Me.uccLieferschein.ValueAlignRight = True
        Me.uccLieferschein.ValueCaption = "Crystal Report Lieferschein"
        Me.uccLieferschein.ValueNoCaption = True
        Me.uccLieferschein.ValueZoom = 140
        '
        'lcLieferschein
        '
        Me.lcLieferschein.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLieferschein.Appearance.Options.UseFont = True
        Me.lcLieferschein.Location = New System.Drawing.Point(65, 50)
        Me.lcLieferschein.Name = "lcLieferschein"
        Me.lcLieferschein.Size = New System.Drawing.Size(186, 19)
        Me.lcLieferschein.TabIndex = 1
        Me.lcLieferschein.Text = "Nummernkreis verwenden"
        '
        'xtpErweiterungen
        '
        Me.xtpErweiterungen.Controls.Add(Me.gcErweiterungen)
        Me.xtpErweiterungen.Name = "xtpErweiterungen"
        Me.xtpErweiterungen.Size = New System.Drawing.Size(806, 505)
        Me.xtpErweiterungen.Text = "Erweiterungen"
        '
        'gcErweiterungen
        '
        Me.gcErweiterungen.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.gcErweiterungen.AppearanceCaption.Options.UseFont = True
        Me.gcErweiterungen.Controls.Add(Me.ccbSSLTLSProtokol)
        Me.gcErweiterungen.Controls.Add(Me.lcSSLTLSProtokol)
        Me.gcErweiterungen.Controls.Add(Me.lcStartDetail1)
        Me.gcErweiterungen.Controls.Add(Me.uccStartDetail)
        Me.gcErweiterungen.Controls.Add(Me.sbImportPosition)
        Me.gcErweiterungen.Controls.Add(Me.sbExportPosition)
        Me.gcErweiterungen.Controls.Add(Me.sbImpRepTemplate)
        Me.gcErweiterungen.Controls.Add(Me.sbExportRepTemplate)
        Me.gcErweiterungen.Controls.Add(Me.cmbExportRepTemplate)
        Me.gcErweiterungen.Controls.Add(Me.LabelControl7)
        Me.gcErweiterungen.Controls.Add(Me.sbImportSettings)
        Me.gcErweiterungen.Controls.Add(Me.sbExportSettings)
        Me.gcErweiterungen.Controls.Add(Me.gcAppearance)
        Me.gcErweiterungen.Controls.Add(Me.sbLogiballDLL)
        Me.gcErweiterungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcErweiterungen.Location = New System.Drawing.Point(0, 0)
        Me.gcErweiterungen.Name = "gcErweiterungen"
        Me.gcErweiterungen.ShowCaption = False
        Me.gcErweiterungen.Size = New System.Drawing.Size(806, 505)
        Me.gcErweiterungen.TabIndex = 2
        Me.gcErweiterungen.Text = "Erweiterungen Einstellungen"
        '
        'ccbSSLTLSProtokol
        '
        Me.ccbSSLTLSProtokol.Location = New System.Drawing.Point(20, 360)
        Me.ccbSSLTLSProtokol.MenuManager = Me.rcSettings
        Me.ccbSSLTLSProtokol.Name = "ccbSSLTLSProtokol"
        Me.ccbSSLTLSProtokol.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ccbSSLTLSProtokol.Properties.Appearance.Options.UseFont = True
        Me.ccbSSLTLSProtokol.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ccbSSLTLSProtokol.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ccbSSLTLSProtokol.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ccbSSLTLSProtokol.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ccbSSLTLSProtokol.Properties.AutoHeight = False
        Me.ccbSSLTLSProtokol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions20, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.ccbSSLTLSProtokol.Size = New System.Drawing.Size(480, 40)
        Me.ccbSSLTLSProtokol.TabIndex = 27
        '
        'lcSSLTLSProtokol
        '
        Me.lcSSLTLSProtokol.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcSSLTLSProtokol.Appearance.Options.UseFont = True
        Me.lcSSLTLSProtokol.Location = New System.Drawing.Point(25, 335)
        Me.lcSSLTLSProtokol.Name = "lcSSLTLSProtokol"
        Me.lcSSLTLSProtokol.Size = New System.Drawing.Size(259, 19)
        Me.lcSSLTLSProtokol.TabIndex = 26
        Me.lcSSLTLSProtokol.Text = "Verschlüsselungsprotokoll (SSL/TLS)"
        '
        'lcStartDetail1
        '
        Me.lcStartDetail1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcStartDetail1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcStartDetail1.Appearance.Options.UseFont = True
        Me.lcStartDetail1.Appearance.Options.UseTextOptions = True
        Me.lcStartDetail1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcStartDetail1.Location = New System.Drawing.Point(20, 205)
        Me.lcStartDetail1.Name = "lcStartDetail1"
        Me.lcStartDetail1.Size = New System.Drawing.Size(201, 19)
        Me.lcStartDetail1.TabIndex = 25
        Me.lcStartDetail1.Text = "Logiball Start in Detailmaske"
        '
        'uccStartDetail
        '
        Me.uccStartDetail.Location = New System.Drawing.Point(230, 200)
        Me.uccStartDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStartDetail.Name = "uccStartDetail"
        Me.uccStartDetail.Size = New System.Drawing.Size(40, 40)
        Me.uccStartDetail.TabIndex = 24
        Me.uccStartDetail.ValueAlignRight = True
        Me.uccStartDetail.ValueCaption = "Logiball Start"
        Me.uccStartDetail.ValueCaptionToolTip = "Logiball Start in Detailmaske"
        Me.uccStartDetail.ValueNoCaption = True
        Me.uccStartDetail.ValueZoom = 140
        '
        'sbImportPosition
        '
        Me.sbImportPosition.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbImportPosition.Appearance.Options.UseFont = True
        Me.sbImportPosition.Location = New System.Drawing.Point(535, 280)
        Me.sbImportPosition.Name = "sbImportPosition"
        Me.sbImportPosition.Size = New System.Drawing.Size(280, 40)
        Me.sbImportPosition.TabIndex = 23
        Me.sbImportPosition.Text = "Spalteneinstellung importieren"
        '
        'sbExportPosition
        '
        Me.sbExportPosition.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbExportPosition.Appearance.Options.UseFont = True
        Me.sbExportPosition.Location = New System.Drawing.Point(535, 235)
        Me.sbExportPosition.Name = "sbExportPosition"
        Me.sbExportPosition.Size = New System.Drawing.Size(280, 40)
        Me.sbExportPosition.TabIndex = 22
        Me.sbExportPosition.Text = "Spalteneinstellung exportieren"
        '
        'sbImpRepTemplate
        '
        Me.sbImpRepTemplate.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbImpRepTemplate.Appearance.Options.UseFont = True
        Me.sbImpRepTemplate.Location = New System.Drawing.Point(535, 190)
        Me.sbImpRepTemplate.Name = "sbImpRepTemplate"
        Me.sbImpRepTemplate.Size = New System.Drawing.Size(280, 40)
        Me.sbImpRepTemplate.TabIndex = 21
        Me.sbImpRepTemplate.Text = "Berichte importieren"
        '
        'sbExportRepTemplate
        '
        Me.sbExportRepTemplate.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbExportRepTemplate.Appearance.Options.UseFont = True
        Me.sbExportRepTemplate.Location = New System.Drawing.Point(535, 145)
        Me.sbExportRepTemplate.Name = "sbExportRepTemplate"
        Me.sbExportRepTemplate.Size = New System.Drawing.Size(280, 40)
        Me.sbExportRepTemplate.TabIndex = 20
        Me.sbExportRepTemplate.Text = "Berichte exportieren"
        '
        'cmbExportRepTemplate
        '
        Me.cmbExportRepTemplate.Location = New System.Drawing.Point(20, 280)
        Me.cmbExportRepTemplate.MenuManager = Me.rcSettings
        Me.cmbExportRepTemplate.Name = "cmbExportRepTemplate"
        Me.cmbExportRepTemplate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cmbExportRepTemplate.Properties.Appearance.Options.UseFont = True
        Me.cmbExportRepTemplate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cmbExportRepTemplate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cmbExportRepTemplate.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cmbExportRepTemplate.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cmbExportRepTemplate.Properties.AutoHeight = False
        Me.cmbExportRepTemplate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions21, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.cmbExportRepTemplate.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ddf", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("gggg", "2", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("gggg", "3", -1)})
        Me.cmbExportRepTemplate.Size = New System.Drawing.Size(480, 40)
        Me.cmbExportRepTemplate.TabIndex = 19
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(25, 255)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(125, 19)
        Me.LabelControl7.TabIndex = 18
        Me.LabelControl7.Text = "Ausdrucksvorlage"
        '
        'sbImportSettings
        '
        Me.sbImportSettings.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbImportSettings.Appearance.Options.UseFont = True
        Me.sbImportSettings.Location = New System.Drawing.Point(535, 100)
        Me.sbImportSettings.Name = "sbImportSettings"
        Me.sbImportSettings.Size = New System.Drawing.Size(280, 40)
        Me.sbImportSettings.TabIndex = 6
        Me.sbImportSettings.Text = "Lade Einstellungen"
        '
        'sbExportSettings
        '
        Me.sbExportSettings.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbExportSettings.Appearance.Options.UseFont = True
        Me.sbExportSettings.Location = New System.Drawing.Point(535, 55)
        Me.sbExportSettings.Name = "sbExportSettings"
        Me.sbExportSettings.Size = New System.Drawing.Size(280, 40)
        Me.sbExportSettings.TabIndex = 5
        Me.sbExportSettings.Text = "Einstellungen exportieren"
        '
        'gcAppearance
        '
        Me.gcAppearance.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.gcAppearance.AppearanceCaption.Options.UseFont = True
        Me.gcAppearance.Controls.Add(Me.lcRibbonStyle)
        Me.gcAppearance.Controls.Add(Me.lcSkin)
        Me.gcAppearance.Controls.Add(Me.uccRibbonButton)
        Me.gcAppearance.Controls.Add(Me.cbeRibbon)
        Me.gcAppearance.Controls.Add(Me.cbeSkin)
        Me.gcAppearance.Location = New System.Drawing.Point(10, 10)
        Me.gcAppearance.Name = "gcAppearance"
        Me.gcAppearance.Size = New System.Drawing.Size(500, 180)
        Me.gcAppearance.TabIndex = 4
        Me.gcAppearance.Text = "Bildschirm"
        '
        'lcRibbonStyle
        '
        Me.lcRibbonStyle.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcRibbonStyle.Appearance.Options.UseFont = True
        Me.lcRibbonStyle.Location = New System.Drawing.Point(10, 95)
        Me.lcRibbonStyle.Name = "lcRibbonStyle"
        Me.lcRibbonStyle.Size = New System.Drawing.Size(89, 19)
        Me.lcRibbonStyle.TabIndex = 14
        Me.lcRibbonStyle.Text = "Ribbon Style"
        '
        'lcSkin
        '
        Me.lcSkin.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcSkin.Appearance.Options.UseFont = True
        Me.lcSkin.Location = New System.Drawing.Point(10, 55)
        Me.lcSkin.Name = "lcSkin"
        Me.lcSkin.Size = New System.Drawing.Size(68, 19)
        Me.lcSkin.TabIndex = 13
        Me.lcSkin.Text = "Aussehen"
        '
        'uccRibbonButton
        '
        Me.uccRibbonButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccRibbonButton.Location = New System.Drawing.Point(10, 130)
        Me.uccRibbonButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccRibbonButton.Name = "uccRibbonButton"
        Me.uccRibbonButton.Size = New System.Drawing.Size(476, 40)
        Me.uccRibbonButton.TabIndex = 12
        Me.uccRibbonButton.ValueCaption = "Exp Button"
        Me.uccRibbonButton.ValueZoom = 140
        '
        'cbeRibbon
        '
        Me.cbeRibbon.Location = New System.Drawing.Point(165, 85)
        Me.cbeRibbon.MenuManager = Me.rcSettings
        Me.cbeRibbon.Name = "cbeRibbon"
        Me.cbeRibbon.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRibbon.Properties.Appearance.Options.UseFont = True
        Me.cbeRibbon.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRibbon.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbeRibbon.Properties.AutoHeight = False
        Me.cbeRibbon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions22, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.cbeRibbon.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbeRibbon.Size = New System.Drawing.Size(325, 40)
        Me.cbeRibbon.TabIndex = 11
        '
        'cbeSkin
        '
        Me.cbeSkin.Location = New System.Drawing.Point(165, 45)
        Me.cbeSkin.MenuManager = Me.rcSettings
        Me.cbeSkin.Name = "cbeSkin"
        Me.cbeSkin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeSkin.Properties.Appearance.Options.UseFont = True
        Me.cbeSkin.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeSkin.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbeSkin.Properties.AutoHeight = False
    End Sub
End Class
