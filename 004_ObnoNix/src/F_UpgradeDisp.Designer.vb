<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_UpgradeDisp
    Inherits DevExpress.XtraEditors.XtraForm

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_UpgradeDisp))
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.lcText = New DevExpress.XtraEditors.LabelControl()
        Me.uccStopAutoUpdate = New IxreTro.ucCheckbox()
        Me.peSicher = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.peSicher.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bAbrechen
        '
        Me.bAbrechen.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.bAbrechen.Appearance.Options.UseFont = True
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(340, 175)
        Me.bAbrechen.Name = "bAbrechen"
        Me.bAbrechen.Size = New System.Drawing.Size(110, 50)
        Me.bAbrechen.TabIndex = 2
        Me.bAbrechen.Text = "Nein"
        '
        'bOK
        '
        Me.bOK.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.bOK.Appearance.Options.UseFont = True
        Me.bOK.Location = New System.Drawing.Point(190, 175)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(110, 50)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "Ja"
        '
        'lcText
        '
        Me.lcText.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lcText.Location = New System.Drawing.Point(100, 30)
        Me.lcText.Name = "lcText"
        Me.lcText.Size = New System.Drawing.Size(481, 46)
        Me.lcText.TabIndex = 13
        Me.lcText.Text = "Es wurde eine neuere DispTrans Version ({0}) gefunden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wollen Sie diese herunterladen " &
    "und installieren?"
        '
        'uccStopAutoUpdate
        '
        Me.uccStopAutoUpdate.Location = New System.Drawing.Point(135, 100)
        Me.uccStopAutoUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStopAutoUpdate.Name = "uccStopAutoUpdate"
        Me.uccStopAutoUpdate.Size = New System.Drawing.Size(476, 40)
        Me.uccStopAutoUpdate.TabIndex = 3
        Me.uccStopAutoUpdate.ValueAlignRight = True
        Me.uccStopAutoUpdate.ValueCaption = "Diese Meldung nicht mehr anzeigen"
        Me.uccStopAutoUpdate.ValueZoom = 140
        '
        'peSicher
        '
        Me.peSicher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.peSicher.Cursor = System.Windows.Forms.Cursors.Default
        Me.peSicher.Location = New System.Drawing.Point(20, 30)
        Me.peSicher.Name = "peSicher"
        Me.peSicher.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peSicher.Properties.Appearance.Options.UseBackColor = True
        Me.peSicher.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peSicher.Properties.InitialImage = Nothing
        Me.peSicher.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.Image
        Me.peSicher.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.peSicher.Properties.ZoomAccelerationFactor = 1.0R
        Me.peSicher.Size = New System.Drawing.Size(55, 45)
        Me.peSicher.TabIndex = 38
        '
        'F_UpgradeDisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(625, 235)
        Me.Controls.Add(Me.peSicher)
        Me.Controls.Add(Me.uccStopAutoUpdate)
        Me.Controls.Add(Me.lcText)
        Me.Controls.Add(Me.bAbrechen)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_UpgradeDisp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade"
        CType(Me.peSicher.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents bAbrechen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccStopAutoUpdate As IxreTro.ucCheckbox
    Friend WithEvents peSicher As DevExpress.XtraEditors.PictureEdit
End Class
