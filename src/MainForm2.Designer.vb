<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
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
        Me.FontDialogButton = New System.Windows.Forms.Button()
        Me.CodePageCombo = New System.Windows.Forms.ComboBox()
        Me.RangeGroup = New System.Windows.Forms.GroupBox()
        Me.DeselectButton = New System.Windows.Forms.Button()
        Me.RangeLabel = New System.Windows.Forms.Label()
        Me.EndUpDown = New System.Windows.Forms.NumericUpDown()
        Me.StartUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SelectButton = New System.Windows.Forms.Button()
        Me.CodePageLabel = New System.Windows.Forms.Label()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLink = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDialogLink = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.PreviewBox = New System.Windows.Forms.PictureBox()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.HoverLabel = New System.Windows.Forms.Label()
        Me.FormatGroup = New System.Windows.Forms.GroupBox()
        Me.FT800Option = New System.Windows.Forms.RadioButton()
        Me.BitPackAA3Option = New System.Windows.Forms.RadioButton()
        Me.BitPackAA4Option = New System.Windows.Forms.RadioButton()
        Me.BitPackAA2Option = New System.Windows.Forms.RadioButton()
        Me.BitPackNormalOption = New System.Windows.Forms.RadioButton()
        Me.MicrochipOption = New System.Windows.Forms.RadioButton()
        Me.CharMapView = New TemplateMapControl()
        Me.RangeGroup.SuspendLayout()
        CType(Me.EndUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar.SuspendLayout()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormatGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'FontDialogButton
        '
        Me.FontDialogButton.Location = New System.Drawing.Point(656, 235)
        Me.FontDialogButton.Name = "btnDeselect"
        Me.FontDialogButton.Size = New System.Drawing.Size(68, 23)
        Me.FontDialogButton.TabIndex = 1
        Me.FontDialogButton.Text = "Deselect"
        Me.FontDialogButton.UseVisualStyleBackColor = True
        '
        'CodePageCombo
        '
        Me.CodePageCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodePageCombo.FormattingEnabled = True
        Me.CodePageCombo.Location = New System.Drawing.Point(515, 235)
        Me.CodePageCombo.Name = "cmbCodePages"
        Me.CodePageCombo.Size = New System.Drawing.Size(135, 21)
        Me.CodePageCombo.TabIndex = 5
        '
        'RangeGroup
        '
        Me.RangeGroup.Controls.Add(Me.DeselectButton)
        Me.RangeGroup.Controls.Add(Me.RangeLabel)
        Me.RangeGroup.Controls.Add(Me.EndUpDown)
        Me.RangeGroup.Controls.Add(Me.StartUpDown)
        Me.RangeGroup.Controls.Add(Me.SelectButton)
        Me.RangeGroup.Location = New System.Drawing.Point(508, 23)
        Me.RangeGroup.Name = "GroupBox1"
        Me.RangeGroup.Size = New System.Drawing.Size(217, 95)
        Me.RangeGroup.TabIndex = 1
        Me.RangeGroup.TabStop = False
        Me.RangeGroup.Text = "Range"
        '
        'DeselectButton
        '
        Me.DeselectButton.Image = ImageResources.navigate_minus
        Me.DeselectButton.Location = New System.Drawing.Point(138, 55)
        Me.DeselectButton.Name = "btnSelect"
        Me.DeselectButton.Size = New System.Drawing.Size(56, 28)
        Me.DeselectButton.TabIndex = 15
        Me.DeselectButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DeselectButton.UseVisualStyleBackColor = True
        '
        'RangeLabel
        '
        Me.RangeLabel.AutoSize = True
        Me.RangeLabel.Location = New System.Drawing.Point(28, 30)
        Me.RangeLabel.Name = "Label1"
        Me.RangeLabel.Size = New System.Drawing.Size(42, 13)
        Me.RangeLabel.TabIndex = 14
        Me.RangeLabel.Text = "Decimal"
        '
        'EndUpDown
        '
        Me.EndUpDown.Location = New System.Drawing.Point(138, 28)
        Me.EndUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.EndUpDown.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.EndUpDown.Name = "udEnd"
        Me.EndUpDown.Size = New System.Drawing.Size(56, 21)
        Me.EndUpDown.TabIndex = 13
        Me.EndUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EndUpDown.Value = New Decimal(New Integer() {127, 0, 0, 0})
        '
        'StartUpDown
        '
        Me.StartUpDown.Location = New System.Drawing.Point(76, 28)
        Me.StartUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.StartUpDown.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.StartUpDown.Name = "udStart"
        Me.StartUpDown.Size = New System.Drawing.Size(56, 21)
        Me.StartUpDown.TabIndex = 12
        Me.StartUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.StartUpDown.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'SelectButton
        '
        Me.SelectButton.Image = ImageResources.navigate_plus
        Me.SelectButton.Location = New System.Drawing.Point(76, 55)
        Me.SelectButton.Name = "btnPageDn"
        Me.SelectButton.Size = New System.Drawing.Size(56, 28)
        Me.SelectButton.TabIndex = 11
        Me.SelectButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SelectButton.UseVisualStyleBackColor = True
        '
        'CodePageLabel
        '
        Me.CodePageLabel.AutoSize = True
        Me.CodePageLabel.Location = New System.Drawing.Point(515, 219)
        Me.CodePageLabel.Name = "Label2"
        Me.CodePageLabel.Size = New System.Drawing.Size(63, 13)
        Me.CodePageLabel.TabIndex = 13
        Me.CodePageLabel.Text = "Code Pages"
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLink, Me.StatusLabel, Me.StatusDialogLink})
        Me.StatusBar.Location = New System.Drawing.Point(0, 513)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(747, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 14
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusLink
        '
        Me.StatusLink.IsLink = True
        Me.StatusLink.Name = "ToolStripStatusLabel1"
        Me.StatusLink.Size = New System.Drawing.Size(55, 17)
        Me.StatusLink.Text = "üöprf ß"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "ToolStripStatusLabel2"
        Me.StatusLabel.Size = New System.Drawing.Size(10, 17)
        Me.StatusLabel.Text = "/"
        '
        'StatusDialogLink
        '
        Me.StatusDialogLink.IsLink = True
        Me.StatusDialogLink.Name = "ToolStripStatusLabel3"
        Me.StatusDialogLink.Size = New System.Drawing.Size(63, 17)
        Me.StatusDialogLink.Text = "öäöüß³"
        '
        'GenerateButton
        '
        Me.GenerateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GenerateButton.Image = ImageResources.font
        Me.GenerateButton.Location = New System.Drawing.Point(514, 452)
        Me.GenerateButton.Name = "btnFontDialog"
        Me.GenerateButton.Size = New System.Drawing.Size(210, 42)
        Me.GenerateButton.TabIndex = 15
        Me.GenerateButton.Text = "Font Selection"
        Me.GenerateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GenerateButton.UseVisualStyleBackColor = True
        '
        'PreviewBox
        '
        Me.PreviewBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewBox.Location = New System.Drawing.Point(508, 144)
        Me.PreviewBox.Name = "PictureBox2"
        Me.PreviewBox.Size = New System.Drawing.Size(217, 64)
        Me.PreviewBox.TabIndex = 16
        Me.PreviewBox.TabStop = False
        '
        'PreviewLabel
        '
        Me.PreviewLabel.AutoSize = True
        Me.PreviewLabel.Location = New System.Drawing.Point(504, 128)
        Me.PreviewLabel.Name = "Label3"
        Me.PreviewLabel.Size = New System.Drawing.Size(49, 13)
        Me.PreviewLabel.TabIndex = 17
        Me.PreviewLabel.Text = "Preview"
        '
        'HoverLabel
        '
        Me.HoverLabel.BackColor = System.Drawing.Color.Yellow
        Me.HoverLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoverLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HoverLabel.Location = New System.Drawing.Point(413, 440)
        Me.HoverLabel.Name = "lblHover"
        Me.HoverLabel.Size = New System.Drawing.Size(70, 39)
        Me.HoverLabel.TabIndex = 18
        Me.HoverLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HoverLabel.Visible = False
        '
        'FormatGroup
        '
        Me.FormatGroup.Controls.Add(Me.FT800Option)
        Me.FormatGroup.Controls.Add(Me.BitPackAA3Option)
        Me.FormatGroup.Controls.Add(Me.BitPackAA4Option)
        Me.FormatGroup.Controls.Add(Me.BitPackAA2Option)
        Me.FormatGroup.Controls.Add(Me.BitPackNormalOption)
        Me.FormatGroup.Controls.Add(Me.MicrochipOption)
        Me.FormatGroup.Location = New System.Drawing.Point(508, 271)
        Me.FormatGroup.Name = "GroupBox2"
        Me.FormatGroup.Size = New System.Drawing.Size(217, 160)
        Me.FormatGroup.TabIndex = 20
        Me.FormatGroup.TabStop = False
        Me.FormatGroup.Text = "Bit Pack"
        '
        'FT800Option
        '
        Me.FT800Option.AutoSize = True
        Me.FT800Option.Location = New System.Drawing.Point(22, 47)
        Me.FT800Option.Name = "rbFT800_L1"
        Me.FT800Option.Size = New System.Drawing.Size(77, 17)
        Me.FT800Option.TabIndex = 1
        Me.FT800Option.Text = "FT800 L1"
        Me.FT800Option.UseVisualStyleBackColor = True
        '
        'BitPackAA3Option
        '
        Me.BitPackAA3Option.AutoSize = True
        Me.BitPackAA3Option.Location = New System.Drawing.Point(23, 114)
        Me.BitPackAA3Option.Name = "rbBitPackAA3"
        Me.BitPackAA3Option.Size = New System.Drawing.Size(161, 17)
        Me.BitPackAA3Option.TabIndex = 4
        Me.BitPackAA3Option.Text = "Anti-Aliased 3bpp Bit Packed"
        Me.BitPackAA3Option.UseVisualStyleBackColor = True
        '
        'BitPackAA4Option
        '
        Me.BitPackAA4Option.AutoSize = True
        Me.BitPackAA4Option.Location = New System.Drawing.Point(22, 137)
        Me.BitPackAA4Option.Name = "rbBitPackAA4"
        Me.BitPackAA4Option.Size = New System.Drawing.Size(161, 17)
        Me.BitPackAA4Option.TabIndex = 5
        Me.BitPackAA4Option.Text = "Anti-Aliased 4bpp Bit Packed"
        Me.BitPackAA4Option.UseVisualStyleBackColor = True
        '
        'BitPackAA2Option
        '
        Me.BitPackAA2Option.AutoSize = True
        Me.BitPackAA2Option.Location = New System.Drawing.Point(22, 91)
        Me.BitPackAA2Option.Name = "rbBitPackAA2"
        Me.BitPackAA2Option.Size = New System.Drawing.Size(161, 17)
        Me.BitPackAA2Option.TabIndex = 3
        Me.BitPackAA2Option.Text = "Anti-Aliased 2bpp Bit Packed"
        Me.BitPackAA2Option.UseVisualStyleBackColor = True
        '
        'BitPackNormalOption
        '
        Me.BitPackNormalOption.AutoSize = True
        Me.BitPackNormalOption.Location = New System.Drawing.Point(22, 68)
        Me.BitPackNormalOption.Name = "rbBitPackNormal"
        Me.BitPackNormalOption.Size = New System.Drawing.Size(103, 17)
        Me.BitPackNormalOption.TabIndex = 2
        Me.BitPackNormalOption.Text = "1bpp Bit Packed"
        Me.BitPackNormalOption.UseVisualStyleBackColor = True
        '
        'MicrochipOption
        '
        Me.MicrochipOption.AutoSize = True
        Me.MicrochipOption.Checked = True
        Me.MicrochipOption.Location = New System.Drawing.Point(22, 24)
        Me.MicrochipOption.Name = "rbMicrochip"
        Me.MicrochipOption.Size = New System.Drawing.Size(162, 17)
        Me.MicrochipOption.TabIndex = 0
        Me.MicrochipOption.TabStop = True
        Me.MicrochipOption.Text = "Microchip Graphics Library"
        Me.MicrochipOption.UseVisualStyleBackColor = True
        '
        'CharMapView
        '
        Me.CharMapView.AutoSize = True
        Me.CharMapView.CodePage = 1250
        Me.CharMapView.Editable = True
        Me.CharMapView.Location = New System.Drawing.Point(0, 2)
        Me.CharMapView.Name = "CharMap1"
        Me.CharMapView.Size = New System.Drawing.Size(498, 510)
        Me.CharMapView.TabIndex = 3
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 535)
        Me.Controls.Add(Me.HoverLabel)
        Me.Controls.Add(Me.PreviewLabel)
        Me.Controls.Add(Me.PreviewBox)
        Me.Controls.Add(Me.GenerateButton)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.FontDialogButton)
        Me.Controls.Add(Me.CodePageLabel)
        Me.Controls.Add(Me.CodePageCombo)
        Me.Controls.Add(Me.RangeGroup)
        Me.Controls.Add(Me.CharMapView)
        Me.Controls.Add(Me.FormatGroup)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TalteRen"
        Me.RangeGroup.ResumeLayout(False)
        Me.RangeGroup.PerformLayout()
        CType(Me.EndUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormatGroup.ResumeLayout(False)
        Me.FormatGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DeselectButton As System.Windows.Forms.Button
    Friend WithEvents FontDialogButton As System.Windows.Forms.Button
    Friend WithEvents CharMapView As TemplateMapControl
    Friend WithEvents CodePageCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SelectButton As System.Windows.Forms.Button
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents EndUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CodePageLabel As System.Windows.Forms.Label
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents GenerateButton As System.Windows.Forms.Button
    Friend WithEvents PreviewBox As System.Windows.Forms.PictureBox
    Friend WithEvents PreviewLabel As System.Windows.Forms.Label
    Friend WithEvents HoverLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLink As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusDialogLink As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FormatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BitPackAA2Option As System.Windows.Forms.RadioButton
    Friend WithEvents BitPackNormalOption As System.Windows.Forms.RadioButton
    Friend WithEvents MicrochipOption As System.Windows.Forms.RadioButton
    Friend WithEvents BitPackAA4Option As System.Windows.Forms.RadioButton
    Friend WithEvents BitPackAA3Option As System.Windows.Forms.RadioButton
    Friend WithEvents FT800Option As System.Windows.Forms.RadioButton

End Class
