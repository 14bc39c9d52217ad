Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Login))
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.uctLKW = New IxreTro.ucText()
        Me.uctPasswort = New IxreTro.ucText()
        Me.uctUserName = New IxreTro.ucText()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'bAbrechen
        '
        Me.bAbrechen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bAbrechen.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.bAbrechen.Appearance.Options.UseFont = True
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(10, 197)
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
        Me.bOK.Location = New System.Drawing.Point(455, 197)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(120, 30)
        Me.bOK.TabIndex = 13
        Me.bOK.Text = "OK"
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.uctLKW)
        Me.gcMain.Controls.Add(Me.uctPasswort)
        Me.gcMain.Controls.Add(Me.uctUserName)
        Me.gcMain.Controls.Add(Me.bAbrechen)
        Me.gcMain.Controls.Add(Me.bOK)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(585, 238)
        Me.gcMain.TabIndex = 15
        Me.gcMain.Text = "GroupControl1"
        '
        'uctLKW
        '
        Me.uctLKW.Location = New System.Drawing.Point(55, 120)
        Me.uctLKW.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLKW.Name = "uctLKW"
        Me.uctLKW.Size = New System.Drawing.Size(446, 35)
        Me.uctLKW.TabIndex = 3
        Me.uctLKW.ValueCaption = "LKW Kennzeichen"
        Me.uctLKW.ValueMaxLenght = 40
        Me.uctLKW.ValueSizeLong = True
        Me.uctLKW.ValueZoom = 130
        '
        'uctPasswort
        '
        Me.uctPasswort.Location = New System.Drawing.Point(55, 60)
        Me.uctPasswort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPasswort.Name = "uctPasswort"
        Me.uctPasswort.Size = New System.Drawing.Size(446, 35)
        Me.uctPasswort.TabIndex = 2
        Me.uctPasswort.ValueCaption = "Passwort"
        Me.uctPasswort.ValueMaxLenght = 50
        Me.uctPasswort.ValueRequired = True
        Me.uctPasswort.ValueSizeLong = True
        Me.uctPasswort.ValueZoom = 130
        '
        'uctUserName
        '
        Me.uctUserName.Location = New System.Drawing.Point(55, 25)
        Me.uctUserName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUserName.Name = "uctUserName"
        Me.uctUserName.Size = New System.Drawing.Size(446, 35)
        Me.uctUserName.TabIndex = 1
        Me.uctUserName.ValueCaption = "Benutzer"
        Me.uctUserName.ValueMaxLenght = 50
        Me.uctUserName.ValueRequired = True
        Me.uctUserName.ValueSizeLong = True
        Me.uctUserName.ValueZoom = 130
        '
        'F_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(585, 238)
        Me.Controls.Add(Me.gcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("F_Login.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anmelden"
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bAbrechen As SimpleButton
    Friend WithEvents bOK As SimpleButton
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents uctLKW As IxreTro.ucText
    Friend WithEvents uctPasswort As IxreTro.ucText
    Friend WithEvents uctUserName As IxreTro.ucText
End Class
