<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportForm2
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportForm2))
        Me.MainTabs = New System.Windows.Forms.TabControl
        Me.CodeTab = New System.Windows.Forms.TabPage
        Me.CodeText = New System.Windows.Forms.TextBox
        Me.BytesTab = New System.Windows.Forms.TabPage
        Me.BytesText = New System.Windows.Forms.TextBox
        Me.ParameterTab = New System.Windows.Forms.TabPage
        Me.ParameterText = New System.Windows.Forms.TextBox
        Me.TabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.CloseButton = New System.Windows.Forms.Button
        Me.SaveTextButton = New System.Windows.Forms.Button
        Me.CopyButton = New System.Windows.Forms.Button
        Me.SaveBinaryButton = New System.Windows.Forms.Button
        Me.MainTabs.SuspendLayout()
        Me.CodeTab.SuspendLayout()
        Me.BytesTab.SuspendLayout()
        Me.ParameterTab.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.CodeTab)
        Me.MainTabs.Controls.Add(Me.BytesTab)
        Me.MainTabs.Controls.Add(Me.ParameterTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.ImageList = Me.TabImages
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(789, 507)
        Me.MainTabs.TabIndex = 2
        '
        'CodeTab
        '
        Me.CodeTab.Controls.Add(Me.CodeText)
        Me.CodeTab.ImageKey = "TextArea.png"
        Me.CodeTab.Location = New System.Drawing.Point(4, 39)
        Me.CodeTab.Name = "tabC"
        Me.CodeTab.Padding = New System.Windows.Forms.Padding(3)
        Me.CodeTab.Size = New System.Drawing.Size(781, 464)
        Me.CodeTab.TabIndex = 0
        Me.CodeTab.Text = "c header"
        Me.CodeTab.UseVisualStyleBackColor = True
        '
        'CodeText
        '
        Me.CodeText.BackColor = System.Drawing.SystemColors.Window
        Me.CodeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CodeText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CodeText.Location = New System.Drawing.Point(3, 3)
        Me.CodeText.Multiline = True
        Me.CodeText.Name = "txtC"
        Me.CodeText.ReadOnly = True
        Me.CodeText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.CodeText.Size = New System.Drawing.Size(775, 458)
        Me.CodeText.TabIndex = 0
        Me.CodeText.WordWrap = False
        '
        'BytesTab
        '
        Me.BytesTab.Controls.Add(Me.BytesText)
        Me.BytesTab.ImageKey = "QuerySmall.png"
        Me.BytesTab.Location = New System.Drawing.Point(4, 39)
        Me.BytesTab.Name = "tabB"
        Me.BytesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.BytesTab.Size = New System.Drawing.Size(781, 464)
        Me.BytesTab.TabIndex = 1
        Me.BytesTab.Text = "Register Bytes"
        Me.BytesTab.UseVisualStyleBackColor = True
        '
        'BytesText
        '
        Me.BytesText.BackColor = System.Drawing.SystemColors.Window
        Me.BytesText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BytesText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BytesText.Location = New System.Drawing.Point(3, 3)
        Me.BytesText.Multiline = True
        Me.BytesText.Name = "txtB"
        Me.BytesText.ReadOnly = True
        Me.BytesText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.BytesText.Size = New System.Drawing.Size(775, 458)
        Me.BytesText.TabIndex = 1
        Me.BytesText.WordWrap = False
        '
        'ParameterTab
        '
        Me.ParameterTab.Controls.Add(Me.ParameterText)
        Me.ParameterTab.ImageIndex = 2
        Me.ParameterTab.Location = New System.Drawing.Point(4, 39)
        Me.ParameterTab.Name = "tabP"
        Me.ParameterTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ParameterTab.Size = New System.Drawing.Size(781, 464)
        Me.ParameterTab.TabIndex = 3
        Me.ParameterTab.Text = "Parameter File"
        Me.ParameterTab.UseVisualStyleBackColor = True
        '
        'ParameterText
        '
        Me.ParameterText.BackColor = System.Drawing.SystemColors.Window
        Me.ParameterText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParameterText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ParameterText.Location = New System.Drawing.Point(3, 3)
        Me.ParameterText.Multiline = True
        Me.ParameterText.Name = "CManfakeInfinix"
        Me.ParameterText.ReadOnly = True
        Me.ParameterText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ParameterText.Size = New System.Drawing.Size(775, 458)
        Me.ParameterText.TabIndex = 0
        Me.ParameterText.WordWrap = False
        '
        'TabImages
        '
        Me.TabImages.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImages.TransparentColor = System.Drawing.Color.Transparent
        Me.TabImages.Images.SetKeyName(0, "TextArea.png")
        Me.TabImages.Images.SetKeyName(1, "QuerySmall.png")
        Me.TabImages.Images.SetKeyName(2, "VariousItemsHS.png")
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.SaveBinaryButton)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Controls.Add(Me.SaveTextButton)
        Me.ButtonPanel.Controls.Add(Me.CopyButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 507)
        Me.ButtonPanel.Name = "Panel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(789, 47)
        Me.ButtonPanel.TabIndex = 3
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Image = ImageResources.delete
        Me.CloseButton.Location = New System.Drawing.Point(705, 6)
        Me.CloseButton.Name = "Button3"
        Me.CloseButton.Size = New System.Drawing.Size(79, 29)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "close"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'SaveTextButton
        '
        Me.SaveTextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveTextButton.Image = ImageResources.floppy_disk
        Me.SaveTextButton.Location = New System.Drawing.Point(620, 6)
        Me.SaveTextButton.Name = "Button2"
        Me.SaveTextButton.Size = New System.Drawing.Size(79, 29)
        Me.SaveTextButton.TabIndex = 3
        Me.SaveTextButton.Text = "save"
        Me.SaveTextButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveTextButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveTextButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Image = ImageResources.clipboard
        Me.CopyButton.Location = New System.Drawing.Point(12, 6)
        Me.CopyButton.Name = "Button1"
        Me.CopyButton.Size = New System.Drawing.Size(128, 29)
        Me.CopyButton.TabIndex = 2
        Me.CopyButton.Text = "copy to clip board"
        Me.CopyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CopyButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'SaveBinaryButton
        '
        Me.SaveBinaryButton.Image = ImageResources.floppy_disk_red
        Me.SaveBinaryButton.Location = New System.Drawing.Point(146, 5)
        Me.SaveBinaryButton.Name = "btnSaveRes"
        Me.SaveBinaryButton.Size = New System.Drawing.Size(153, 31)
        Me.SaveBinaryButton.TabIndex = 5
        Me.SaveBinaryButton.Text = "save resource file"
        Me.SaveBinaryButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveBinaryButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveBinaryButton.UseVisualStyleBackColor = True
        Me.SaveBinaryButton.Visible = False
        '
        'ExportForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 554)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Name = "FormMatrixPreview"
        Me.Text = "Output Preview"
        Me.MainTabs.ResumeLayout(False)
        Me.CodeTab.ResumeLayout(False)
        Me.CodeTab.PerformLayout()
        Me.BytesTab.ResumeLayout(False)
        Me.BytesTab.PerformLayout()
        Me.ParameterTab.ResumeLayout(False)
        Me.ParameterTab.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents CodeTab As System.Windows.Forms.TabPage
    Friend WithEvents BytesTab As System.Windows.Forms.TabPage
    Friend WithEvents CodeText As System.Windows.Forms.TextBox
    Friend WithEvents TabImages As System.Windows.Forms.ImageList
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents SaveTextButton As System.Windows.Forms.Button
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents BytesText As System.Windows.Forms.TextBox
    Friend WithEvents ParameterTab As System.Windows.Forms.TabPage
    Friend WithEvents ParameterText As System.Windows.Forms.TextBox
    Friend WithEvents SaveBinaryButton As System.Windows.Forms.Button
End Class
