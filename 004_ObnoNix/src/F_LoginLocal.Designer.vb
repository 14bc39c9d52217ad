Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LoginLocal
    Inherits XtraForm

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
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LoginLocal))
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.cmbFahrerName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lcText = New DevExpress.XtraEditors.LabelControl()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.cmbFahrerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bAbrechen
        '
        Me.bAbrechen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bAbrechen.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.bAbrechen.Appearance.Options.UseFont = True
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(10, 183)
        Me.bAbrechen.Name = "bAbrechen"
        Me.bAbrechen.Size = New System.Drawing.Size(120, 30)
        Me.bAbrechen.TabIndex = 14
        Me.bAbrechen.Text = "Abbrechen"
        '
        'bOK
        '
        Me.bOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bOK.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.bOK.Appearance.Options.UseFont = True
        Me.bOK.Location = New System.Drawing.Point(455, 183)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(120, 30)
        Me.bOK.TabIndex = 13
        Me.bOK.Text = "OK"
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.cmbFahrerName)
        Me.gcMain.Controls.Add(Me.lcText)
        Me.gcMain.Controls.Add(Me.bAbrechen)
        Me.gcMain.Controls.Add(Me.bOK)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(585, 224)
        Me.gcMain.TabIndex = 15
        Me.gcMain.Text = "GroupControl1"
        '
        'cmbFahrerName
        '
        Me.cmbFahrerName.Location = New System.Drawing.Point(125, 100)
        Me.cmbFahrerName.Name = "cmbFahrerName"
        Me.cmbFahrerName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.cmbFahrerName.Properties.Appearance.Options.UseFont = True
        Me.cmbFahrerName.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.cmbFahrerName.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cmbFahrerName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.cmbFahrerName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cmbFahrerName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "", Nothing, Nothing, True)})
        Me.cmbFahrerName.Size = New System.Drawing.Size(335, 28)
        Me.cmbFahrerName.TabIndex = 16
        '
        'lcText
        '
        Me.lcText.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lcText.Appearance.Options.UseFont = True
        Me.lcText.Location = New System.Drawing.Point(35, 40)
        Me.lcText.Name = "lcText"
        Me.lcText.Size = New System.Drawing.Size(486, 23)
        Me.lcText.TabIndex = 13
        Me.lcText.Text = "Bitte geben sie Ihren Name ein und bestätigen Sie mit Ok"
        '
        'F_LoginLocal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(585, 224)
        Me.Controls.Add(Me.gcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_LoginLocal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fahrer Name"
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.cmbFahrerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bAbrechen As SimpleButton
    Friend WithEvents bOK As SimpleButton
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents lcText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbFahrerName As DevExpress.XtraEditors.ComboBoxEdit
End Class
