<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageBoxForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageBoxForm))
        Me.ThirdButton = New System.Windows.Forms.Button()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picInfomation = New System.Windows.Forms.PictureBox()
        Me.bNotepad = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MessageText = New IxreTro.ucRTFRLP()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfomation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ThirdButton
        '
        Me.ThirdButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThirdButton.Location = New System.Drawing.Point(324, 155)
        Me.ThirdButton.Name = "ThirdButton"
        Me.ThirdButton.Size = New System.Drawing.Size(78, 22)
        Me.ThirdButton.TabIndex = 23
        Me.ThirdButton.Text = "###"
        Me.ThirdButton.UseVisualStyleBackColor = True
        Me.ThirdButton.Visible = False
        '
        'SecondButton
        '
        Me.SecondButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondButton.Location = New System.Drawing.Point(408, 155)
        Me.SecondButton.Name = "SecondButton"
        Me.SecondButton.Size = New System.Drawing.Size(78, 22)
        Me.SecondButton.TabIndex = 22
        Me.SecondButton.Text = "###"
        Me.SecondButton.UseVisualStyleBackColor = True
        Me.SecondButton.Visible = False
        '
        'FirstButton
        '
        Me.FirstButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.FirstButton.Location = New System.Drawing.Point(492, 155)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(78, 22)
        Me.FirstButton.TabIndex = 21
        Me.FirstButton.Text = "OK"
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(172, 150)
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'picInfomation
        '
        Me.picInfomation.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picInfomation.Image = CType(resources.GetObject("picInfomation.Image"), System.Drawing.Image)
        Me.picInfomation.Location = New System.Drawing.Point(10, 15)
        Me.picInfomation.Name = "picInfomation"
        Me.picInfomation.Size = New System.Drawing.Size(48, 48)
        Me.picInfomation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInfomation.TabIndex = 26
        Me.picInfomation.TabStop = False
        '
        'bNotepad
        '
        Me.bNotepad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bNotepad.Image = CType(resources.GetObject("bNotepad.Image"), System.Drawing.Image)
        Me.bNotepad.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bNotepad.Location = New System.Drawing.Point(10, 155)
        Me.bNotepad.Name = "bNotepad"
        Me.bNotepad.Size = New System.Drawing.Size(24, 22)
        Me.bNotepad.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.bNotepad, "Notepad mit diesem Meldung öffnen.")
        Me.bNotepad.UseVisualStyleBackColor = True
        '
        'MessageText
        '
        Me.MessageText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessageText.Location = New System.Drawing.Point(70, 0)
        Me.MessageText.Name = "MessageText"
        Me.MessageText.Size = New System.Drawing.Size(502, 150)
        Me.MessageText.TabIndex = 27
        Me.MessageText.ValueMaxLenght = 0
        '
        'MessageBoxForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.FirstButton
        Me.ClientSize = New System.Drawing.Size(571, 178)
        Me.Controls.Add(Me.bNotepad)
        Me.Controls.Add(Me.MessageText)
        Me.Controls.Add(Me.picInfomation)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ThirdButton)
        Me.Controls.Add(Me.SecondButton)
        Me.Controls.Add(Me.FirstButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MsgBoxForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MsgBoxForm"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfomation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picInfomation As System.Windows.Forms.PictureBox
    Friend WithEvents MessageText As IxreTro.ucRTFRLP
    Friend WithEvents bNotepad As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
