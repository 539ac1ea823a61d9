<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AboutForm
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
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel
        Me.Banner = New System.Windows.Forms.PictureBox
        Me.ProgramNameLabel = New System.Windows.Forms.Label
        Me.IconBox = New System.Windows.Forms.PictureBox
        CType(Me.Banner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TitleLabel.Location = New System.Drawing.Point(101, 43)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(95, 26)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "A CodePlex" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Application"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SubtitleLabel.Location = New System.Drawing.Point(49, 89)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.Size = New System.Drawing.Size(196, 13)
        Me.SubtitleLabel.TabIndex = 1
        Me.SubtitleLabel.Text = "Download source code and other ware at:"
        '
        'WebsiteLink
        '
        Me.WebsiteLink.AutoSize = True
        Me.WebsiteLink.BackColor = System.Drawing.SystemColors.Control
        Me.WebsiteLink.Location = New System.Drawing.Point(95, 109)
        Me.WebsiteLink.Name = "WebsiteLink"
        Me.WebsiteLink.Size = New System.Drawing.Size(104, 13)
        Me.WebsiteLink.TabIndex = 2
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "downloads.example/cpinstall"
        '
        'Banner
        '
        Me.Banner.BackColor = System.Drawing.SystemColors.Control
        Me.Banner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Banner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Banner.Location = New System.Drawing.Point(0, 0)
        Me.Banner.Name = "Banner"
        Me.Banner.Size = New System.Drawing.Size(293, 148)
        Me.Banner.TabIndex = 3
        Me.Banner.TabStop = False
        '
        'ProgramNameLabel
        '
        Me.ProgramNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramNameLabel.Location = New System.Drawing.Point(75, 27)
        Me.ProgramNameLabel.Name = "ProgramNameLabel"
        Me.ProgramNameLabel.Size = New System.Drawing.Size(165, 13)
        Me.ProgramNameLabel.TabIndex = 4
        Me.ProgramNameLabel.Text = "cpFontInstall"
        Me.ProgramNameLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IconBox
        '
        Me.IconBox.Image = Global.App.Imaging.ImageResources.font_truetype_64x64
        Me.IconBox.Location = New System.Drawing.Point(6, 12)
        Me.IconBox.Name = "IconBox"
        Me.IconBox.Size = New System.Drawing.Size(63, 66)
        Me.IconBox.TabIndex = 5
        Me.IconBox.TabStop = False
        '
        'frmFontInstall_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(293, 148)
        Me.Controls.Add(Me.IconBox)
        Me.Controls.Add(Me.ProgramNameLabel)
        Me.Controls.Add(Me.WebsiteLink)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.Banner)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmFontInstall_About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmFontInstall_About"
        CType(Me.Banner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Banner As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramNameLabel As System.Windows.Forms.Label
    Friend WithEvents IconBox As System.Windows.Forms.PictureBox
End Class
