<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemplateMapControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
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
        Me.TemplateMap = New System.Windows.Forms.Label()
        Me.TemplateAddress = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TemplateMap
        '
        Me.TemplateMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TemplateMap.Font = New System.Drawing.Font(StringTable.ReadString(182), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TemplateMap.Location = New System.Drawing.Point(383, 399)
        Me.TemplateMap.Name = StringTable.ReadString(195)
        Me.TemplateMap.Size = New System.Drawing.Size(30, 30)
        Me.TemplateMap.TabIndex = 0
        Me.TemplateMap.Text = StringTable.ReadString(224)
        Me.TemplateMap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TemplateMap.Visible = False
        '
        'TemplateAddress
        '
        Me.TemplateAddress.Font = New System.Drawing.Font(StringTable.ReadString(182), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TemplateAddress.Location = New System.Drawing.Point(347, 399)
        Me.TemplateAddress.Name = StringTable.ReadString(227)
        Me.TemplateAddress.Size = New System.Drawing.Size(30, 30)
        Me.TemplateAddress.TabIndex = 1
        Me.TemplateAddress.Text = StringTable.ReadString(264)
        Me.TemplateAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TemplateAddress.Visible = False
        '
        'TemplateMapControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TemplateAddress)
        Me.Controls.Add(Me.TemplateMap)
        Me.DoubleBuffered = True
        Me.CellFont = New System.Drawing.Font(StringTable.ReadString(182), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Name = StringTable.ReadString(269)
        Me.Size = New System.Drawing.Size(464, 464)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TemplateMap As System.Windows.Forms.Label
    Friend WithEvents TemplateAddress As System.Windows.Forms.Label
End Class
