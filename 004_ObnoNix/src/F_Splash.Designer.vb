<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Splash

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Splash))
        Me.lcCopyright = New DevExpress.XtraEditors.LabelControl()
        Me.lcVersion = New DevExpress.XtraEditors.LabelControl()
        Me.peSplash = New DevExpress.XtraEditors.PictureEdit()
        Me.ppLoading = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.lcLizenziertInfo = New DevExpress.XtraEditors.LabelControl()
        Me.lcLizenziertFur = New DevExpress.XtraEditors.LabelControl()
        CType(Me.peSplash.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcCopyright
        '
        Me.lcCopyright.Appearance.BackColor = System.Drawing.Color.White
        Me.lcCopyright.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcCopyright.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcCopyright.Enabled = False
        Me.lcCopyright.Location = New System.Drawing.Point(60, 325)
        Me.lcCopyright.Name = "lcCopyright"
        Me.lcCopyright.Size = New System.Drawing.Size(322, 13)
        Me.lcCopyright.TabIndex = 11
        Me.lcCopyright.Text = "© Copyright 2013 Ixrira GesmbH. Alle Rechte vorbehalten."
        '
        'lcVersion
        '
        Me.lcVersion.Appearance.BackColor = System.Drawing.Color.White
        Me.lcVersion.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.lcVersion.Enabled = False
        Me.lcVersion.Location = New System.Drawing.Point(345, 5)
        Me.lcVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.lcVersion.Name = "lcVersion"
        Me.lcVersion.Size = New System.Drawing.Size(86, 13)
        Me.lcVersion.TabIndex = 19
        Me.lcVersion.Text = "Version: xx.xx.xx"
        '
        'peSplash
        '
        Me.peSplash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peSplash.EditValue = CType(resources.GetObject("peSplash.EditValue"), Object)
        Me.peSplash.Location = New System.Drawing.Point(0, 0)
        Me.peSplash.Name = "peSplash"
        Me.peSplash.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peSplash.Properties.Appearance.Options.UseBackColor = True
        Me.peSplash.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peSplash.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.peSplash.Size = New System.Drawing.Size(508, 363)
        Me.peSplash.TabIndex = 20
        '
        'ppLoading
        '
        Me.ppLoading.Appearance.BackColor = System.Drawing.Color.White
        Me.ppLoading.Appearance.Options.UseBackColor = True
        Me.ppLoading.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ppLoading.AppearanceCaption.Options.UseFont = True
        Me.ppLoading.AppearanceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ppLoading.AppearanceDescription.Options.UseFont = True
        Me.ppLoading.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ppLoading.Caption = "Bitte warten"
        Me.ppLoading.Description = "Laden..."
        Me.ppLoading.Location = New System.Drawing.Point(10, 310)
        Me.ppLoading.Name = "ppLoading"
        Me.ppLoading.Size = New System.Drawing.Size(35, 45)
        Me.ppLoading.TabIndex = 21
        Me.ppLoading.Text = "ProgressPanel1"
        '
        'lcLizenziertInfo
        '
        Me.lcLizenziertInfo.Appearance.BackColor = System.Drawing.Color.White
        Me.lcLizenziertInfo.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcLizenziertInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcLizenziertInfo.AutoEllipsis = True
        Me.lcLizenziertInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcLizenziertInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcLizenziertInfo.Enabled = False
        Me.lcLizenziertInfo.Location = New System.Drawing.Point(5, 20)
        Me.lcLizenziertInfo.Name = "lcLizenziertInfo"
        Me.lcLizenziertInfo.Size = New System.Drawing.Size(420, 13)
        Me.lcLizenziertInfo.TabIndex = 28
        Me.lcLizenziertInfo.Text = "Licence company Info"
        '
        'lcLizenziertFur
        '
        Me.lcLizenziertFur.Appearance.BackColor = System.Drawing.Color.White
        Me.lcLizenziertFur.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcLizenziertFur.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcLizenziertFur.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lcLizenziertFur.Enabled = False
        Me.lcLizenziertFur.Location = New System.Drawing.Point(5, 5)
        Me.lcLizenziertFur.Name = "lcLizenziertFur"
        Me.lcLizenziertFur.Size = New System.Drawing.Size(151, 13)
        Me.lcLizenziertFur.TabIndex = 27
        Me.lcLizenziertFur.Text = "Dieses Produkt ist lizenziert für:"
        '
        'F_Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 363)
        Me.Controls.Add(Me.lcLizenziertInfo)
        Me.Controls.Add(Me.lcLizenziertFur)
        Me.Controls.Add(Me.lcCopyright)
        Me.Controls.Add(Me.ppLoading)
        Me.Controls.Add(Me.lcVersion)
        Me.Controls.Add(Me.peSplash)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Splash"
        Me.Text = "Form1"
        Me.TopMost = True
        CType(Me.peSplash.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lcCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents peSplash As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ppLoading As DevExpress.XtraWaitForm.ProgressPanel
    Private WithEvents lcLizenziertInfo As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcLizenziertFur As DevExpress.XtraEditors.LabelControl

End Class
