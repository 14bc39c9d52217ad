Imports IxreTro.CCM
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns

Partial Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'riDelName
        '
        Me.riDelName.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.riDelName.Name = "riDelName"
        Me.riDelName.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colFNameCheck
        '
        Me.colFNameCheck.Caption = "GridColumn3"
        Me.colFNameCheck.FieldName = "CHECK"
        Me.colFNameCheck.Name = "colFNameCheck"
        Me.colFNameCheck.OptionsColumn.ShowCaption = False
        Me.colFNameCheck.Visible = True
        Me.colFNameCheck.VisibleIndex = 1
        Me.colFNameCheck.Width = 65
        '
        'colFName
        '
        Me.colFName.Caption = "Name"
        Me.colFName.ColumnEdit = Me.riFahrerName
        Me.colFName.FieldName = "NAME"
        Me.colFName.Name = "colFName"
        Me.colFName.Visible = True
        Me.colFName.VisibleIndex = 2
        Me.colFName.Width = 138
        '
        'riFahrerName
        '
        Me.riFahrerName.AutoHeight = False
        Me.riFahrerName.MaxLength = 50
        Me.riFahrerName.Name = "riFahrerName"
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.RepositoryItemLookUpEdit1.Appearance.Options.UseFont = True
        Me.RepositoryItemLookUpEdit1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.RepositoryItemLookUpEdit1.AppearanceDropDown.Options.UseFont = True
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.DisplayMember = "NAME"
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.RepositoryItemLookUpEdit1.ValidateOnEnterKey = True
        Me.RepositoryItemLookUpEdit1.ValueMember = "FIELD"
        '
        'uccLoginLocal
        '
        Me.uccLoginLocal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccLoginLocal.Location = New System.Drawing.Point(10, 362)
        Me.uccLoginLocal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccLoginLocal.Name = "uccLoginLocal"
        Me.uccLoginLocal.Size = New System.Drawing.Size(252, 40)
        Me.uccLoginLocal.TabIndex = 17
        Me.uccLoginLocal.ValueCaption = "Bei Start abfragen"
        Me.uccLoginLocal.ValueLongVisible = False
        Me.uccLoginLocal.ValueZoom = 140
        '
        'LabelControl8
        '
        Me.LabelControl8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseTextOptions = True
        Me.LabelControl8.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl8.Location = New System.Drawing.Point(20, 445)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(195, 19)
        Me.LabelControl8.TabIndex = 36
        Me.LabelControl8.Text = "Polter Anhänge runterladen"
        '
        'uccAttachmentPolter
        '
        Me.uccAttachmentPolter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccAttachmentPolter.Location = New System.Drawing.Point(230, 435)
        Me.uccAttachmentPolter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccAttachmentPolter.Name = "uccAttachmentPolter"
        Me.uccAttachmentPolter.Size = New System.Drawing.Size(40, 40)
        Me.uccAttachmentPolter.TabIndex = 35
        Me.uccAttachmentPolter.ValueAlignRight = True
        Me.uccAttachmentPolter.ValueCaption = "Anhänge runterladen"
        Me.uccAttachmentPolter.ValueNoCaption = True
        Me.uccAttachmentPolter.ValueZoom = 140
        '
        'uccDesktopMode
        '
        Me.uccDesktopMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccDesktopMode.Location = New System.Drawing.Point(250, 255)
        Me.uccDesktopMode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccDesktopMode.Name = "uccDesktopMode"
        Me.uccDesktopMode.Size = New System.Drawing.Size(252, 40)
        Me.uccDesktopMode.TabIndex = 16
        Me.uccDesktopMode.ValueCaption = "Desktop Modus"
        Me.uccDesktopMode.ValueLongVisible = False
        Me.uccDesktopMode.ValueZoom = 140
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl2.Location = New System.Drawing.Point(20, 400)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(149, 19)
        Me.LabelControl2.TabIndex = 15
        Me.LabelControl2.Text = "Anhänge runterladen"
        '
        'ucAttachment
        '
        Me.ucAttachment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucAttachment.Location = New System.Drawing.Point(230, 390)
        Me.ucAttachment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucAttachment.Name = "ucAttachment"
        Me.ucAttachment.Size = New System.Drawing.Size(40, 40)
        Me.ucAttachment.TabIndex = 14
        Me.ucAttachment.ValueAlignRight = True
        Me.ucAttachment.ValueCaption = "Anhänge runterladen"
        Me.ucAttachment.ValueNoCaption = True
        Me.ucAttachment.ValueZoom = 140
        '
        'lcServicePath
        '
        Me.lcServicePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcServicePath.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcServicePath.Appearance.Options.UseFont = True
        Me.lcServicePath.Location = New System.Drawing.Point(15, 12)
        Me.lcServicePath.Name = "lcServicePath"
        Me.lcServicePath.Size = New System.Drawing.Size(110, 19)
        Me.lcServicePath.TabIndex = 11
        Me.lcServicePath.Text = "Web Service url"
        '
        'gcNetLogistik
        '
        Me.gcNetLogistik.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.gcNetLogistik.AppearanceCaption.Options.UseFont = True
        Me.gcNetLogistik.Controls.Add(Me.uccLogin)
        Me.gcNetLogistik.Controls.Add(Me.uctBenutzer)
        Me.gcNetLogistik.Controls.Add(Me.uctPasswort)
        Me.gcNetLogistik.Location = New System.Drawing.Point(10, 85)
        Me.gcNetLogistik.Name = "gcNetLogistik"
        Me.gcNetLogistik.Size = New System.Drawing.Size(500, 160)
        Me.gcNetLogistik.TabIndex = 10
        Me.gcNetLogistik.Text = "Netlogistik Anmeldung"
        '
        'uccLogin
        '
        Me.uccLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccLogin.Location = New System.Drawing.Point(10, 115)
        Me.uccLogin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccLogin.Name = "uccLogin"
        Me.uccLogin.Size = New System.Drawing.Size(252, 40)
        Me.uccLogin.TabIndex = 35
        Me.uccLogin.ValueCaption = "Bei Start abfragen"
        Me.uccLogin.ValueLongVisible = False
        Me.uccLogin.ValueZoom = 140
        '
        'uctBenutzer
        '
        Me.uctBenutzer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uctBenutzer.Location = New System.Drawing.Point(10, 35)
        Me.uctBenutzer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctBenutzer.Name = "uctBenutzer"
        Me.uctBenutzer.Size = New System.Drawing.Size(483, 40)
        Me.uctBenutzer.TabIndex = 3
        Me.uctBenutzer.ValueCaption = "Benutzer"
        Me.uctBenutzer.ValueMaxLenght = 50
        Me.uctBenutzer.ValueSizeLong = True
        Me.uctBenutzer.ValueZoom = 140
        '
        'uctPasswort
        '
        Me.uctPasswort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uctPasswort.Location = New System.Drawing.Point(10, 75)
        Me.uctPasswort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctPasswort.Name = "uctPasswort"
        Me.uctPasswort.Size = New System.Drawing.Size(483, 40)
        Me.uctPasswort.TabIndex = 4
        Me.uctPasswort.ValueCaption = "Passwort"
        Me.uctPasswort.ValueMaxLenght = 50
        Me.uctPasswort.ValueSizeLong = True
        Me.uctPasswort.ValueZoom = 140
        '
        'uccTouchDev
        '
        Me.uccTouchDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uccTouchDev.Location = New System.Drawing.Point(20, 255)
        Me.uccTouchDev.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccTouchDev.Name = "uccTouchDev"
        Me.uccTouchDev.Size = New System.Drawing.Size(476, 40)
        Me.uccTouchDev.TabIndex = 6
        Me.uccTouchDev.ValueCaption = "Tablet "
        Me.uccTouchDev.ValueZoom = 140
        '
        'uctKennung
        '
        Me.uctKennung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uctKennung.Location = New System.Drawing.Point(20, 295)
        Me.uctKennung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctKennung.Name = "uctKennung"
        Me.uctKennung.Size = New System.Drawing.Size(483, 40)
        Me.uctKennung.TabIndex = 5
        Me.uctKennung.ValueCaption = "Kennung"
        Me.uctKennung.ValueMaxLenght = 0
        Me.uctKennung.ValueSizeLong = True
        Me.uctKennung.ValueZoom = 140
        '
        'uctServicePath
        '
        Me.uctServicePath.Location = New System.Drawing.Point(15, 40)
        Me.uctServicePath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctServicePath.Name = "uctServicePath"
        Me.uctServicePath.Size = New System.Drawing.Size(805, 40)
        Me.uctServicePath.TabIndex = 0
        Me.uctServicePath.ValueCaptionVisible = False
        Me.uctServicePath.ValueLongVisible = False
        Me.uctServicePath.ValueMaxLenght = 0
        Me.uctServicePath.ValueWidth = 805
        Me.uctServicePath.ValueZoom = 140
        '
        'xtpPath
        '
        Me.xtpPath.Controls.Add(Me.gcPath)
        Me.xtpPath.Name = "xtpPath"
        Me.xtpPath.Size = New System.Drawing.Size(806, 505)
        Me.xtpPath.Text = "Pfade"
        '
        'gcPath
        '
        Me.gcPath.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.gcPath.AppearanceCaption.Options.UseFont = True
        Me.gcPath.Controls.Add(Me.sbPathPdf)
        Me.gcPath.Controls.Add(Me.lcPathPDFAttachment)
        Me.gcPath.Controls.Add(Me.uctPathPDFAttachment)
        Me.gcPath.Controls.Add(Me.sbTop50)
        Me.gcPath.Controls.Add(Me.sbSwissMap)
        Me.gcPath.Controls.Add(Me.sbLogiball)
        Me.gcPath.Controls.Add(Me.sbPathXOL)
        Me.gcPath.Controls.Add(Me.lcTop50)
        Me.gcPath.Controls.Add(Me.lcSwissMap)
        Me.gcPath.Controls.Add(Me.lcLogiball)
        Me.gcPath.Controls.Add(Me.uctSwissMap)
        Me.gcPath.Controls.Add(Me.uctTop50)
        Me.gcPath.Controls.Add(Me.uctLogiball)
        Me.gcPath.Controls.Add(Me.lcPathXOL)
        Me.gcPath.Controls.Add(Me.uctPathXOL)
        Me.gcPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPath.Location = New System.Drawing.Point(0, 0)
        Me.gcPath.Name = "gcPath"
        Me.gcPath.ShowCaption = False
        Me.gcPath.Size = New System.Drawing.Size(806, 505)
        Me.gcPath.TabIndex = 1
        Me.gcPath.Text = "Pfade"
        '
        'sbPathPdf
        '
        Me.sbPathPdf.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbPathPdf.Appearance.Options.UseFont = True
        Me.sbPathPdf.Location = New System.Drawing.Point(750, 225)
        Me.sbPathPdf.Name = "sbPathPdf"
        Me.sbPathPdf.Size = New System.Drawing.Size(60, 40)
        Me.sbPathPdf.TabIndex = 20
        Me.sbPathPdf.Text = "..."
        '
        'lcPathPDFAttachment
        '
        Me.lcPathPDFAttachment.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcPathPDFAttachment.Appearance.Options.UseFont = True
        Me.lcPathPDFAttachment.Location = New System.Drawing.Point(10, 237)
        Me.lcPathPDFAttachment.Name = "lcPathPDFAttachment"
        Me.lcPathPDFAttachment.Size = New System.Drawing.Size(127, 19)
        Me.lcPathPDFAttachment.TabIndex = 19
        Me.lcPathPDFAttachment.Text = "PDF-Mail Anhang "
        '
        'uctPathPDFAttachment
        '
        Me.uctPathPDFAttachment.Location = New System.Drawing.Point(160, 225)
        Me.uctPathPDFAttachment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctPathPDFAttachment.Name = "uctPathPDFAttachment"
        Me.uctPathPDFAttachment.Size = New System.Drawing.Size(580, 40)
        Me.uctPathPDFAttachment.TabIndex = 18
        Me.uctPathPDFAttachment.ValueCaptionVisible = False
        Me.uctPathPDFAttachment.ValueLongVisible = False
        Me.uctPathPDFAttachment.ValueMaxLenght = 0
        Me.uctPathPDFAttachment.ValueWidth = 580
        Me.uctPathPDFAttachment.ValueZoom = 140
        '
        'sbTop50
        '
        Me.sbTop50.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbTop50.Appearance.Options.UseFont = True
        Me.sbTop50.Location = New System.Drawing.Point(749, 174)
        Me.sbTop50.Name = "sbTop50"
        Me.sbTop50.Size = New System.Drawing.Size(60, 40)
        Me.sbTop50.TabIndex = 10
        Me.sbTop50.Text = "..."
        '
        'sbSwissMap
        '
        Me.sbSwissMap.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbSwissMap.Appearance.Options.UseFont = True
        Me.sbSwissMap.Location = New System.Drawing.Point(749, 124)
        Me.sbSwissMap.Name = "sbSwissMap"
        Me.sbSwissMap.Size = New System.Drawing.Size(60, 40)
        Me.sbSwissMap.TabIndex = 8
        Me.sbSwissMap.Text = "..."
        '
        'sbLogiball
        '
        Me.sbLogiball.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbLogiball.Appearance.Options.UseFont = True
        Me.sbLogiball.Location = New System.Drawing.Point(750, 75)
        Me.sbLogiball.Name = "sbLogiball"
        Me.sbLogiball.Size = New System.Drawing.Size(60, 40)
        Me.sbLogiball.TabIndex = 6
        Me.sbLogiball.Text = "..."
        '
        'sbPathXOL
        '
        Me.sbPathXOL.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.sbPathXOL.Appearance.Options.UseFont = True
        Me.sbPathXOL.Location = New System.Drawing.Point(750, 25)
        Me.sbPathXOL.Name = "sbPathXOL"
        Me.sbPathXOL.Size = New System.Drawing.Size(60, 40)
        Me.sbPathXOL.TabIndex = 2
        Me.sbPathXOL.Text = "..."
        '
        'lcTop50
        '
        Me.lcTop50.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcTop50.Appearance.Options.UseFont = True
        Me.lcTop50.Location = New System.Drawing.Point(10, 187)
        Me.lcTop50.Name = "lcTop50"
        Me.lcTop50.Size = New System.Drawing.Size(51, 19)
        Me.lcTop50.TabIndex = 17
        Me.lcTop50.Text = "Top 50"
        '
        'lcSwissMap
        '
        Me.lcSwissMap.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcSwissMap.Appearance.Options.UseFont = True
        Me.lcSwissMap.Location = New System.Drawing.Point(10, 137)
        Me.lcSwissMap.Name = "lcSwissMap"
        Me.lcSwissMap.Size = New System.Drawing.Size(73, 19)
        Me.lcSwissMap.TabIndex = 16
        Me.lcSwissMap.Text = "Swiss Map"
        '
        'lcLogiball
        '
        Me.lcLogiball.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcLogiball.Appearance.Options.UseFont = True
        Me.lcLogiball.Location = New System.Drawing.Point(10, 87)
        Me.lcLogiball.Name = "lcLogiball"
        Me.lcLogiball.Size = New System.Drawing.Size(55, 19)
        Me.lcLogiball.TabIndex = 15
        Me.lcLogiball.Text = "Logiball"
        '
        'uctSwissMap
        '
        Me.uctSwissMap.Location = New System.Drawing.Point(160, 125)
        Me.uctSwissMap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSwissMap.Name = "uctSwissMap"
        Me.uctSwissMap.Size = New System.Drawing.Size(580, 40)
        Me.uctSwissMap.TabIndex = 7
        Me.uctSwissMap.ValueCaptionVisible = False
        Me.uctSwissMap.ValueLongVisible = False
        Me.uctSwissMap.ValueMaxLenght = 0
        Me.uctSwissMap.ValueWidth = 580
        Me.uctSwissMap.ValueZoom = 140
        '
        'uctTop50
        '
        Me.uctTop50.Location = New System.Drawing.Point(160, 175)
        Me.uctTop50.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctTop50.Name = "uctTop50"
        Me.uctTop50.Size = New System.Drawing.Size(580, 40)
        Me.uctTop50.TabIndex = 9
        Me.uctTop50.ValueCaptionVisible = False
        Me.uctTop50.ValueLongVisible = False
        Me.uctTop50.ValueMaxLenght = 0
        Me.uctTop50.ValueWidth = 580
        Me.uctTop50.ValueZoom = 140
        '
        'uctLogiball
        '
        Me.uctLogiball.Location = New System.Drawing.Point(160, 75)
        Me.uctLogiball.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctLogiball.Name = "uctLogiball"
        Me.uctLogiball.Size = New System.Drawing.Size(580, 40)
        Me.uctLogiball.TabIndex = 5
        Me.uctLogiball.ValueCaptionVisible = False
        Me.uctLogiball.ValueLongVisible = False
        Me.uctLogiball.ValueMaxLenght = 0
        Me.uctLogiball.ValueWidth = 580
        Me.uctLogiball.ValueZoom = 140
        '
        'lcPathXOL
        '
        Me.lcPathXOL.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcPathXOL.Appearance.Options.UseFont = True
        Me.lcPathXOL.Location = New System.Drawing.Point(10, 32)
        Me.lcPathXOL.Name = "lcPathXOL"
        Me.lcPathXOL.Size = New System.Drawing.Size(127, 19)
        Me.lcPathXOL.TabIndex = 1
        Me.lcPathXOL.Text = "XOL und IKT Pfad"
        '
        'uctPathXOL
        '
        Me.uctPathXOL.Location = New System.Drawing.Point(160, 25)
        Me.uctPathXOL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctPathXOL.Name = "uctPathXOL"
        Me.uctPathXOL.Size = New System.Drawing.Size(580, 40)
        Me.uctPathXOL.TabIndex = 1
        Me.uctPathXOL.ValueCaptionVisible = False
        Me.uctPathXOL.ValueLongVisible = False
        Me.uctPathXOL.ValueMaxLenght = 0
        Me.uctPathXOL.ValueWidth = 580
        Me.uctPathXOL.ValueZoom = 140
        '
        'xtpEmail
        '
        Me.xtpEmail.Controls.Add(Me.xtcEmail)
        Me.xtpEmail.Name = "xtpEmail"
        Me.xtpEmail.Size = New System.Drawing.Size(806, 505)
        Me.xtpEmail.Text = "E-Mail"
        '
        'xtcEmail
        '
        Me.xtcEmail.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.xtcEmail.AppearancePage.Header.Options.UseFont = True
        Me.xtcEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcEmail.Location = New System.Drawing.Point(0, 0)
        Me.xtcEmail.Name = "xtcEmail"
        Me.xtcEmail.SelectedTabPage = Me.xtpEmailBasic
        Me.xtcEmail.Size = New System.Drawing.Size(806, 505)
        Me.xtcEmail.TabIndex = 37
        Me.xtcEmail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpEmailBasic, Me.xtpEmailSmtp, Me.xtpEmailSW})
        '
        'xtpEmailBasic
        '
        Me.xtpEmailBasic.Controls.Add(Me.gcEmail)
        Me.xtpEmailBasic.Name = "xtpEmailBasic"
        Me.xtpEmailBasic.Size = New System.Drawing.Size(804, 470)
        Me.xtpEmailBasic.Text = "E-Mail         "
        '
        'gcEmail
        '
        Me.gcEmail.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.gcEmail.AppearanceCaption.Options.UseFont = True
        Me.gcEmail.Controls.Add(Me.lcFilefParam)
        Me.gcEmail.Controls.Add(Me.lcEmailSubject)
        Me.gcEmail.Controls.Add(Me.recSubject)
        Me.gcEmail.Controls.Add(Me.lbcColumns)
        Me.gcEmail.Controls.Add(Me.lcSendEmailWB)
        Me.gcEmail.Controls.Add(Me.uccSendEmailWB)
        Me.gcEmail.Controls.Add(Me.cbeRepTemplate)
        Me.gcEmail.Controls.Add(Me.lcRepTemplate)
        Me.gcEmail.Controls.Add(Me.lcAdresseTo)
        Me.gcEmail.Controls.Add(Me.uctAdresseTo)
        Me.gcEmail.Controls.Add(Me.lcSendEmail)
        Me.gcEmail.Controls.Add(Me.uccSendEmail)
        Me.gcEmail.Controls.Add(Me.lcAdresseFrom)
        Me.gcEmail.Controls.Add(Me.uctAdresseFrom)
        Me.gcEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEmail.Location = New System.Drawing.Point(0, 0)
        Me.gcEmail.Name = "gcEmail"
        Me.gcEmail.ShowCaption = False
        Me.gcEmail.Size = New System.Drawing.Size(804, 470)
        Me.gcEmail.TabIndex = 1
        Me.gcEmail.Text = "Email"
        '
        'lcFilefParam
        '
        Me.lcFilefParam.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcFilefParam.Appearance.Options.UseFont = True
        Me.lcFilefParam.Location = New System.Drawing.Point(555, 295)
        Me.lcFilefParam.Name = "lcFilefParam"
        Me.lcFilefParam.Size = New System.Drawing.Size(149, 19)
        Me.lcFilefParam.TabIndex = 20
        Me.lcFilefParam.Text = "Betreff Textbausteine"
        '
        'lcEmailSubject
        '
        Me.lcEmailSubject.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcEmailSubject.Appearance.Options.UseFont = True
        Me.lcEmailSubject.Location = New System.Drawing.Point(15, 225)
        Me.lcEmailSubject.Name = "lcEmailSubject"
        Me.lcEmailSubject.Size = New System.Drawing.Size(95, 19)
        Me.lcEmailSubject.TabIndex = 19
        Me.lcEmailSubject.Text = "E-Mail Betreff"
        '
        'recSubject
        '
        Me.recSubject.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.recSubject.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.recSubject.Location = New System.Drawing.Point(15, 250)
        Me.recSubject.MenuManager = Me.rcSettings
        Me.recSubject.Name = "recSubject"
        Me.recSubject.Size = New System.Drawing.Size(785, 35)
        Me.recSubject.TabIndex = 18
        Me.recSubject.Views.SimpleView.ZoomFactor = 1.3!
        '
        'lbcColumns
        '
        Me.lbcColumns.Appearance.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.lbcColumns.Appearance.Options.UseFont = True
        Me.lbcColumns.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbcColumns.ItemHeight = 35
        Me.lbcColumns.Location = New System.Drawing.Point(555, 320)
        Me.lbcColumns.Name = "lbcColumns"
        Me.lbcColumns.Size = New System.Drawing.Size(245, 145)
        Me.lbcColumns.TabIndex = 17
        '
        'lcSendEmailWB
        '
        Me.lcSendEmailWB.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcSendEmailWB.Appearance.Options.UseFont = True
        Me.lcSendEmailWB.Location = New System.Drawing.Point(300, 30)
        Me.lcSendEmailWB.Name = "lcSendEmailWB"
        Me.lcSendEmailWB.Size = New System.Drawing.Size(170, 19)
        Me.lcSendEmailWB.TabIndex = 16
        Me.lcSendEmailWB.Text = "E-Mail an WB versenden"
        '
        'uccSendEmailWB
        '
        Me.uccSendEmailWB.Location = New System.Drawing.Point(245, 15)
        Me.uccSendEmailWB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccSendEmailWB.Name = "uccSendEmailWB"
        Me.uccSendEmailWB.Size = New System.Drawing.Size(40, 40)
        Me.uccSendEmailWB.TabIndex = 15
        Me.uccSendEmailWB.ValueAlignRight = True
        Me.uccSendEmailWB.ValueCaption = "Crystal Report Lieferschein"
        Me.uccSendEmailWB.ValueNoCaption = True
        Me.uccSendEmailWB.ValueZoom = 140
        '
        'cbeRepTemplate
        '
        Me.cbeRepTemplate.Location = New System.Drawing.Point(15, 320)
        Me.cbeRepTemplate.MenuManager = Me.rcSettings
        Me.cbeRepTemplate.Name = "cbeRepTemplate"
        Me.cbeRepTemplate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRepTemplate.Properties.Appearance.Options.UseFont = True
        Me.cbeRepTemplate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRepTemplate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbeRepTemplate.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.cbeRepTemplate.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cbeRepTemplate.Properties.AutoHeight = False
        Me.cbeRepTemplate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.cbeRepTemplate.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ddf", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("gggg", "2", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("gggg", "3", -1)})
        Me.cbeRepTemplate.Size = New System.Drawing.Size(480, 40)
        Me.cbeRepTemplate.TabIndex = 14
        '
        'lcRepTemplate
        '
        Me.lcRepTemplate.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcRepTemplate.Appearance.Options.UseFont = True
        Me.lcRepTemplate.Location = New System.Drawing.Point(15, 295)
        Me.lcRepTemplate.Name = "lcRepTemplate"
        Me.lcRepTemplate.Size = New System.Drawing.Size(212, 19)
        Me.lcRepTemplate.TabIndex = 12
        Me.lcRepTemplate.Text = "Ausdrucksvorlage für Versand"
        '
        'lcAdresseTo
        '
        Me.lcAdresseTo.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcAdresseTo.Appearance.Options.UseFont = True
        Me.lcAdresseTo.Location = New System.Drawing.Point(15, 150)
        Me.lcAdresseTo.Name = "lcAdresseTo"
        Me.lcAdresseTo.Size = New System.Drawing.Size(186, 19)
        Me.lcAdresseTo.TabIndex = 11
        Me.lcAdresseTo.Text = "Empfänger E-Mail Adresse"
        '
        'uctAdresseTo
        '
        Me.uctAdresseTo.Location = New System.Drawing.Point(15, 175)
        Me.uctAdresseTo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctAdresseTo.Name = "uctAdresseTo"
        Me.uctAdresseTo.Size = New System.Drawing.Size(785, 40)
        Me.uctAdresseTo.TabIndex = 2
        Me.uctAdresseTo.ValueCaption = "Adresse to"
        Me.uctAdresseTo.ValueCaptionVisible = False
        Me.uctAdresseTo.ValueLongVisible = False
        Me.uctAdresseTo.ValueMaxLenght = 0
        Me.uctAdresseTo.ValueWidth = 785
        Me.uctAdresseTo.ValueZoom = 140
        '
        'lcSendEmail
        '
        Me.lcSendEmail.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcSendEmail.Appearance.Options.UseFont = True
        Me.lcSendEmail.Location = New System.Drawing.Point(70, 30)
        Me.lcSendEmail.Name = "lcSendEmail"
        Me.lcSendEmail.Size = New System.Drawing.Size(120, 19)
        Me.lcSendEmail.TabIndex = 7
        Me.lcSendEmail.Text = "E-Mail versenden"
        '
        'uccSendEmail
        '
        Me.uccSendEmail.Location = New System.Drawing.Point(15, 15)
        Me.uccSendEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccSendEmail.Name = "uccSendEmail"
        Me.uccSendEmail.Size = New System.Drawing.Size(40, 40)
        Me.uccSendEmail.TabIndex = 3
        Me.uccSendEmail.ValueAlignRight = True
        Me.uccSendEmail.ValueCaption = "Crystal Report Lieferschein"
        Me.uccSendEmail.ValueNoCaption = True
        Me.uccSendEmail.ValueZoom = 140
        '
        'lcAdresseFrom
        '
        Me.lcAdresseFrom.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcAdresseFrom.Appearance.Options.UseFont = True
        Me.lcAdresseFrom.Location = New System.Drawing.Point(15, 75)
        Me.lcAdresseFrom.Name = "lcAdresseFrom"
        Me.lcAdresseFrom.Size = New System.Drawing.Size(176, 19)
        Me.lcAdresseFrom.TabIndex = 1
        Me.lcAdresseFrom.Text = "Absender E-Mail Adresse"
        '
        'uctAdresseFrom
        '
        Me.uctAdresseFrom.Location = New System.Drawing.Point(15, 100)
        Me.uctAdresseFrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctAdresseFrom.Name = "uctAdresseFrom"
        Me.uctAdresseFrom.Size = New System.Drawing.Size(785, 40)
        Me.uctAdresseFrom.TabIndex = 1
        Me.uctAdresseFrom.ValueCaption = "Adresse from"
        Me.uctAdresseFrom.ValueCaptionVisible = False
        Me.uctAdresseFrom.ValueLongVisible = False
        Me.uctAdresseFrom.ValueMaxLenght = 0
        Me.uctAdresseFrom.ValueWidth = 785
        Me.uctAdresseFrom.ValueZoom = 140
        '
        'xtpEmailSmtp
        '
        Me.xtpEmailSmtp.Controls.Add(Me.gcEmailSMTP)
        Me.xtpEmailSmtp.Name = "xtpEmailSmtp"
        Me.xtpEmailSmtp.Size = New System.Drawing.Size(804, 470)
        Me.xtpEmailSmtp.Text = "E-Mail Einstellungen"
        '
        'gcEmailSMTP
        '
        Me.gcEmailSMTP.Controls.Add(Me.uctSMTP_Psw)
        Me.gcEmailSMTP.Controls.Add(Me.uctSMTP_User)
        Me.gcEmailSMTP.Controls.Add(Me.uccSMTP_SSL)
        Me.gcEmailSMTP.Controls.Add(Me.ucnSMTP_Port)
        Me.gcEmailSMTP.Controls.Add(Me.uctSMTP_FROM)
        Me.gcEmailSMTP.Controls.Add(Me.uctSMTP_Host)
        Me.gcEmailSMTP.Controls.Add(Me.uccSMTP)
        Me.gcEmailSMTP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEmailSMTP.Location = New System.Drawing.Point(0, 0)
        Me.gcEmailSMTP.Name = "gcEmailSMTP"
        Me.gcEmailSMTP.ShowCaption = False
        Me.gcEmailSMTP.Size = New System.Drawing.Size(804, 470)
        Me.gcEmailSMTP.TabIndex = 0
        Me.gcEmailSMTP.Text = "GroupControl1"
        '
        'uctSMTP_Psw
        '
        Me.uctSMTP_Psw.Location = New System.Drawing.Point(15, 375)
        Me.uctSMTP_Psw.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSMTP_Psw.Name = "uctSMTP_Psw"
        Me.uctSMTP_Psw.Size = New System.Drawing.Size(640, 80)
        Me.uctSMTP_Psw.TabIndex = 7
        Me.uctSMTP_Psw.ValueCaption = "Passwort"
        Me.uctSMTP_Psw.ValueCaptionOnTop = True
        Me.uctSMTP_Psw.ValueLongVisible = False
        Me.uctSMTP_Psw.ValueMaxLenght = 100
        Me.uctSMTP_Psw.ValueWidth = 640
        Me.uctSMTP_Psw.ValueZoom = 140
        '
        'uctSMTP_User
        '
        Me.uctSMTP_User.Location = New System.Drawing.Point(15, 295)
        Me.uctSMTP_User.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSMTP_User.Name = "uctSMTP_User"
        Me.uctSMTP_User.Size = New System.Drawing.Size(640, 80)
        Me.uctSMTP_User.TabIndex = 6
        Me.uctSMTP_User.ValueCaption = "Benutzername"
        Me.uctSMTP_User.ValueCaptionOnTop = True
        Me.uctSMTP_User.ValueLongVisible = False
        Me.uctSMTP_User.ValueMaxLenght = 100
        Me.uctSMTP_User.ValueWidth = 640
        Me.uctSMTP_User.ValueZoom = 140
        '
        'uccSMTP_SSL
        '
        Me.uccSMTP_SSL.Location = New System.Drawing.Point(175, 175)
        Me.uccSMTP_SSL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccSMTP_SSL.Name = "uccSMTP_SSL"
        Me.uccSMTP_SSL.Size = New System.Drawing.Size(476, 40)
        Me.uccSMTP_SSL.TabIndex = 4
        Me.uccSMTP_SSL.ValueAlignRight = True
        Me.uccSMTP_SSL.ValueCaption = "SSL/TLS"
        Me.uccSMTP_SSL.ValueZoom = 140
        '
        'ucnSMTP_Port
        '
        Me.ucnSMTP_Port.Location = New System.Drawing.Point(15, 135)
        Me.ucnSMTP_Port.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSMTP_Port.Name = "ucnSMTP_Port"
        Me.ucnSMTP_Port.Size = New System.Drawing.Size(155, 80)
        Me.ucnSMTP_Port.TabIndex = 3
        Me.ucnSMTP_Port.ValueCaption = "Port"
        Me.ucnSMTP_Port.ValueCaptionOnTop = True
        Me.ucnSMTP_Port.ValueLongVisible = False
        Me.ucnSMTP_Port.ValueSize = 4
        Me.ucnSMTP_Port.ValueWidth = 155
        Me.ucnSMTP_Port.ValueZoom = 140
        '
        'uctSMTP_FROM
        '
        Me.uctSMTP_FROM.Location = New System.Drawing.Point(15, 215)
        Me.uctSMTP_FROM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSMTP_FROM.Name = "uctSMTP_FROM"
        Me.uctSMTP_FROM.Size = New System.Drawing.Size(640, 80)
        Me.uctSMTP_FROM.TabIndex = 5
        Me.uctSMTP_FROM.ValueCaption = "Absender-Mailadresse"
        Me.uctSMTP_FROM.ValueCaptionOnTop = True
        Me.uctSMTP_FROM.ValueLongVisible = False
        Me.uctSMTP_FROM.ValueMaxLenght = 100
        Me.uctSMTP_FROM.ValueWidth = 640
        Me.uctSMTP_FROM.ValueZoom = 140
        '
        'uctSMTP_Host
        '
        Me.uctSMTP_Host.Location = New System.Drawing.Point(15, 55)
        Me.uctSMTP_Host.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uctSMTP_Host.Name = "uctSMTP_Host"
        Me.uctSMTP_Host.Size = New System.Drawing.Size(640, 80)
        Me.uctSMTP_Host.TabIndex = 2
        Me.uctSMTP_Host.ValueCaption = "Host"
        Me.uctSMTP_Host.ValueCaptionOnTop = True
        Me.uctSMTP_Host.ValueLongVisible = False
        Me.uctSMTP_Host.ValueMaxLenght = 200
        Me.uctSMTP_Host.ValueWidth = 640
        Me.uctSMTP_Host.ValueZoom = 140
        '
        'uccSMTP
        '
        Me.uccSMTP.Location = New System.Drawing.Point(20, 15)
        Me.uccSMTP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.uccSMTP.Name = "uccSMTP"
        Me.uccSMTP.Size = New System.Drawing.Size(476, 40)
        Me.uccSMTP.TabIndex = 1
        Me.uccSMTP.ValueAlignRight = True
        Me.uccSMTP.ValueCaption = "Mailserver verwenden"
        Me.uccSMTP.ValueZoom = 140
        '
        'xtpEmailSW
        '
        Me.xtpEmailSW.Controls.Add(Me.gcSW)
        Me.xtpEmailSW.Name = "xtpEmailSW"
        Me.xtpEmailSW.Size = New System.Drawing.Size(804, 470)
        Me.xtpEmailSW.Text = "Sägewerk"
        '
        'gcSW
        '
        Me.gcSW.Controls.Add(Me.gcSWMail)
        Me.gcSW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSW.Location = New System.Drawing.Point(0, 0)
        Me.gcSW.Name = "gcSW"
        Me.gcSW.ShowCaption = False
        Me.gcSW.Size = New System.Drawing.Size(804, 470)
        Me.gcSW.TabIndex = 0
        Me.gcSW.Text = "GroupControl1"
        '
        'gcSWMail
        '
        Me.gcSWMail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSWMail.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcSWMail.Location = New System.Drawing.Point(5, 5)
        Me.gcSWMail.MainView = Me.gvSWMail
        Me.gcSWMail.Name = "gcSWMail"
        Me.gcSWMail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lueRepTemplate})
        Me.gcSWMail.Size = New System.Drawing.Size(793, 461)
        Me.gcSWMail.TabIndex = 34
        Me.gcSWMail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSWMail})
        '
        'gvSWMail
        '
        Me.gvSWMail.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.gvSWMail.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvSWMail.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 17.5!)
        Me.gvSWMail.Appearance.Row.Options.UseFont = True
        Me.gvSWMail.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.gvSWMail.Appearance.ViewCaption.Options.UseFont = True
        Me.gvSWMail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID, Me.colSWName, Me.colEmail, Me.colRepTemplate, Me.colCheck})
        Me.gvSWMail.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvSWMail.GridControl = Me.gcSWMail
        Me.gvSWMail.Name = "gvSWMail"
        Me.gvSWMail.OptionsCustomization.AllowColumnMoving = False
        Me.gvSWMail.OptionsCustomization.AllowFilter = False
        Me.gvSWMail.OptionsCustomization.AllowGroup = False
        Me.gvSWMail.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvSWMail.OptionsCustomization.AllowSort = False
        Me.gvSWMail.OptionsMenu.EnableColumnMenu = False
        Me.gvSWMail.OptionsNavigation.AutoFocusNewRow = True
        Me.gvSWMail.OptionsPrint.PrintFilterInfo = True
        Me.gvSWMail.OptionsView.ShowGroupPanel = False
        Me.gvSWMail.OptionsView.ShowIndicator = False
        Me.gvSWMail.ViewCaption = "SW"
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.OptionsColumn.AllowEdit = False
        '
        'colSWName
        '
        Me.colSWName.Caption = "Name"
        Me.colSWName.FieldName = "SWNAME"
        Me.colSWName.Name = "colSWName"
        Me.colSWName.OptionsColumn.AllowEdit = False
        Me.colSWName.Visible = True
        Me.colSWName.VisibleIndex = 0
        '
        'colEmail
        '
        Me.colEmail.Caption = "Email"
        Me.colEmail.FieldName = "EMAIL"
        Me.colEmail.Name = "colEmail"
        Me.colEmail.OptionsColumn.AllowEdit = False
        Me.colEmail.Visible = True
        Me.colEmail.VisibleIndex = 1
        '
        'colRepTemplate
        '
        Me.colRepTemplate.Caption = "Vorlage"
        Me.colRepTemplate.ColumnEdit = Me.lueRepTemplate
        Me.colRepTemplate.FieldName = "TEMPLATE_PATH"
        Me.colRepTemplate.Name = "colRepTemplate"
        Me.colRepTemplate.Visible = True
        Me.colRepTemplate.VisibleIndex = 2
        '
        'lueRepTemplate
        '
        Me.lueRepTemplate.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lueRepTemplate.Appearance.Options.UseFont = True
        Me.lueRepTemplate.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.lueRepTemplate.AppearanceDropDown.Options.UseFont = True
        Me.lueRepTemplate.AutoHeight = False
        Me.lueRepTemplate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 30, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.lueRepTemplate.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", "Vorlage")})
        Me.lueRepTemplate.DisplayMember = "NAME"
        Me.lueRepTemplate.Name = "lueRepTemplate"
        Me.lueRepTemplate.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lueRepTemplate.ValidateOnEnterKey = True
        Me.lueRepTemplate.ValueMember = "TEMPLATE_PATH"
        '
        'colCheck
        '
        Me.colCheck.Caption = "Versenden"
        Me.colCheck.FieldName = "SEND_MAIL"
        Me.colCheck.Name = "colCheck"
        Me.colCheck.Visible = True
        Me.colCheck.VisibleIndex = 3
        '
        'xtpSync
        '
        Me.xtpSync.Controls.Add(Me.gcSyncControls)
        Me.xtpSync.Name = "xtpSync"
        Me.xtpSync.Size = New System.Drawing.Size(806, 505)
        Me.xtpSync.Text = "Synchronisation"
        '
        'gcSyncControls
        '
        Me.gcSyncControls.Controls.Add(Me.uccAutoSyncLiefer)
        Me.gcSyncControls.Controls.Add(Me.lcAustoSyncInterval)
        Me.gcSyncControls.Controls.Add(Me.LabelControl12)
        Me.gcSyncControls.Controls.Add(Me.ucnAustoSyncInterval)
        Me.gcSyncControls.Controls.Add(Me.uccAutoSync)
        Me.gcSyncControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSyncControls.Location = New System.Drawing.Point(0, 0)
        Me.gcSyncControls.Name = "gcSyncControls"
        Me.gcSyncControls.ShowCaption = False
        Me.gcSyncControls.Size = New System.Drawing.Size(806, 505)
        Me.gcSyncControls.TabIndex = 0
        Me.gcSyncControls.Text = "GroupControl1"
        '
        'uccAutoSyncLiefer
        '
        Me.uccAutoSyncLiefer.Location = New System.Drawing.Point(10, 50)
        Me.uccAutoSyncLiefer.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAutoSyncLiefer.Name = "uccAutoSyncLiefer"
        Me.uccAutoSyncLiefer.Size = New System.Drawing.Size(476, 40)
        Me.uccAutoSyncLiefer.TabIndex = 23
        Me.uccAutoSyncLiefer.ValueCaption = "AutoSync Liefer"
        Me.uccAutoSyncLiefer.ValueZoom = 140
        '
        'lcAustoSyncInterval
        '
        Me.lcAustoSyncInterval.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lcAustoSyncInterval.Appearance.Options.UseFont = True
        Me.lcAustoSyncInterval.Location = New System.Drawing.Point(5, 105)
        Me.lcAustoSyncInterval.Name = "lcAustoSyncInterval"
        Me.lcAustoSyncInterval.Size = New System.Drawing.Size(96, 19)
        Me.lcAustoSyncInterval.TabIndex = 22
        Me.lcAustoSyncInterval.Text = "Sync.Intervall"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(355, 105)
    End Sub

End Class
