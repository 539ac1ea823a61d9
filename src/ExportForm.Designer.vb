<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Me.components IsNot Nothing Then
                Me.components.Dispose()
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
        Me.CharMapView = New TemplateMapControl()
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CharMapView
        '
        Me.CharMapView.CodePage = 1250
        Me.CharMapView.Editable = True
        Me.CharMapView.Location = New System.Drawing.Point(-3, 16)
        Me.CharMapView.Name = "CharMapView"
        Me.CharMapView.Size = New System.Drawing.Size(509, 501)
        Me.CharMapView.TabIndex = 0
        '
        'GenerateButton
        '
        Me.GenerateButton.Image = Global.App.Imaging.ImageResources.code_c1
        Me.GenerateButton.Location = New System.Drawing.Point(371, 523)
        Me.GenerateButton.Name = "GenerateButton"
        Me.GenerateButton.Size = New System.Drawing.Size(121, 31)
        Me.GenerateButton.TabIndex = 1
        Me.GenerateButton.Text = "Generate!"
        Me.GenerateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GenerateButton.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.Image = Global.App.Imaging.ImageResources.floppy_disk
        Me.BrowseButton.Location = New System.Drawing.Point(27, 523)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(124, 31)
        Me.BrowseButton.TabIndex = 2
        Me.BrowseButton.Text = "Save Chars"
        Me.BrowseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BrowseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(197, 5)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(97, 13)
        Me.InfoLabel.TabIndex = 3
        Me.InfoLabel.Text = "Select characters:"
        '
        'ExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 565)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.GenerateButton)
        Me.Controls.Add(Me.CharMapView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CharMapView As TemplateMapControl
    Friend WithEvents GenerateButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
End Class
