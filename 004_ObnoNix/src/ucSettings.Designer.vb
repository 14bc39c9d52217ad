<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSettings
    Inherits BaseModule

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSettings))
        Me.clEinstellungen = New DevExpress.XtraLayout.LayoutControl()
        Me.lcSettings2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcSettings1 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.sbEinstellungen = New DevExpress.XtraEditors.SimpleButton()
        Me.peLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.lcCaption = New DevExpress.XtraEditors.LabelControl()
        Me.lcgEinstellungen = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.clEinstellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.clEinstellungen.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgEinstellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'clEinstellungen
        '
        Me.clEinstellungen.Controls.Add(Me.lcSettings2)
        Me.clEinstellungen.Controls.Add(Me.lcSettings1)
        Me.clEinstellungen.Controls.Add(Me.GroupControl1)
        Me.clEinstellungen.Controls.Add(Me.peLogo)
        Me.clEinstellungen.Controls.Add(Me.lcCaption)
        Me.clEinstellungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clEinstellungen.Location = New System.Drawing.Point(0, 0)
        Me.clEinstellungen.Name = "clEinstellungen"
        Me.clEinstellungen.Root = Me.lcgEinstellungen
        Me.clEinstellungen.Size = New System.Drawing.Size(1090, 614)
        Me.clEinstellungen.TabIndex = 0
        Me.clEinstellungen.Text = "LayoutControl1"
        '
        'lcSettings2
        '
        Me.lcSettings2.AllowHtmlString = True
        Me.lcSettings2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcSettings2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcSettings2.Location = New System.Drawing.Point(616, 160)
        Me.lcSettings2.Margin = New System.Windows.Forms.Padding(10)
        Me.lcSettings2.Name = "lcSettings2"
        Me.lcSettings2.Size = New System.Drawing.Size(462, 367)
        Me.lcSettings2.StyleController = Me.clEinstellungen
        Me.lcSettings2.TabIndex = 9
        '
        'lcSettings1
        '
        Me.lcSettings1.AllowHtmlString = True
        Me.lcSettings1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcSettings1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcSettings1.Location = New System.Drawing.Point(12, 160)
        Me.lcSettings1.Margin = New System.Windows.Forms.Padding(10)
        Me.lcSettings1.Name = "lcSettings1"
        Me.lcSettings1.Size = New System.Drawing.Size(600, 367)
        Me.lcSettings1.StyleController = Me.clEinstellungen
        Me.lcSettings1.TabIndex = 8
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.sbEinstellungen)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 531)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(1066, 71)
        Me.GroupControl1.TabIndex = 7
        Me.GroupControl1.Text = "GroupControl1"
        '
        'sbEinstellungen
        '
        Me.sbEinstellungen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbEinstellungen.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.sbEinstellungen.Appearance.Options.UseFont = True
        Me.sbEinstellungen.Location = New System.Drawing.Point(5, 5)
        Me.sbEinstellungen.Name = "sbEinstellungen"
        Me.sbEinstellungen.Size = New System.Drawing.Size(145, 61)
        Me.sbEinstellungen.TabIndex = 0
        Me.sbEinstellungen.Text = "Einstellungen"
        '
        'peLogo
        '
        Me.peLogo.EditValue = CType(resources.GetObject("peLogo.EditValue"), Object)
        Me.peLogo.Location = New System.Drawing.Point(702, 12)
        Me.peLogo.Name = "peLogo"
        Me.peLogo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peLogo.Properties.Appearance.Options.UseBackColor = True
        Me.peLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peLogo.Size = New System.Drawing.Size(376, 144)
        Me.peLogo.StyleController = Me.clEinstellungen
        Me.peLogo.TabIndex = 5
        '
        'lcCaption
        '
        Me.lcCaption.AllowHtmlString = True
        Me.lcCaption.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcCaption.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcCaption.Location = New System.Drawing.Point(12, 12)
        Me.lcCaption.Margin = New System.Windows.Forms.Padding(10)
        Me.lcCaption.Name = "lcCaption"
        Me.lcCaption.Size = New System.Drawing.Size(686, 144)
        Me.lcCaption.StyleController = Me.clEinstellungen
        Me.lcCaption.TabIndex = 4
        '
        'lcgEinstellungen
        '
        Me.lcgEinstellungen.CustomizationFormText = "lcgEinstellungen"
        Me.lcgEinstellungen.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.lcgEinstellungen.GroupBordersVisible = False
        Me.lcgEinstellungen.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.lcgEinstellungen.Location = New System.Drawing.Point(0, 0)
        Me.lcgEinstellungen.Name = "lcgEinstellungen"
        Me.lcgEinstellungen.Size = New System.Drawing.Size(1090, 614)
        Me.lcgEinstellungen.Text = "lcgEinstellungen"
        Me.lcgEinstellungen.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lcCaption
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(690, 148)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.peLogo
        Me.LayoutControlItem2.ControlAlignment = System.Drawing.ContentAlignment.TopRight
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(690, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(500, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(380, 124)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 148)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem2.TrimClientAreaToControl = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GroupControl1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 519)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 75)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(104, 75)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(1070, 75)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lcSettings1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 148)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(604, 371)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.lcSettings2
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(604, 148)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(466, 371)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'ucSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.clEinstellungen)
        Me.Name = "ucSettings"
        Me.Size = New System.Drawing.Size(1090, 614)
        CType(Me.clEinstellungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.clEinstellungen.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgEinstellungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clEinstellungen As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lcgEinstellungen As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbEinstellungen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcSettings1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcSettings2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents peLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lcCaption As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem

End Class
