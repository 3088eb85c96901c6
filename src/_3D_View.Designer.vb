<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _3D_View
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(_3D_View))
        Me.ViewportPanel = New System.Windows.Forms.Panel
        Me.Viewport = New System.Windows.Forms.PictureBox
        Me.ViewportPanel.SuspendLayout()
        CType(Me.Viewport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ViewportPanel
        '
        Me.ViewportPanel.AutoScroll = True
        Me.ViewportPanel.BackColor = System.Drawing.Color.Black
        Me.ViewportPanel.Controls.Add(Me.Viewport)
        Me.ViewportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewportPanel.Location = New System.Drawing.Point(0, 0)
        Me.ViewportPanel.Name = "ViewportPanel"
        Me.ViewportPanel.Size = New System.Drawing.Size(564, 382)
        Me.ViewportPanel.TabIndex = 0
        '
        'Viewport
        '
        Me.Viewport.BackColor = System.Drawing.Color.Black
        Me.Viewport.Location = New System.Drawing.Point(0, 0)
        Me.Viewport.Name = "Viewport"
        Me.Viewport.Size = New System.Drawing.Size(140, 61)
        Me.Viewport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Viewport.TabIndex = 0
        Me.Viewport.TabStop = False
        '
        '_3D_View
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 382)
        Me.Controls.Add(Me.ViewportPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(580, 330)
        Me.Name = "_3D_View"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UnrealED dungeon maker - 3D map view"
        Me.ViewportPanel.ResumeLayout(False)
        Me.ViewportPanel.PerformLayout()
        CType(Me.Viewport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ViewportPanel As System.Windows.Forms.Panel
    Friend WithEvents Viewport As System.Windows.Forms.PictureBox
End Class
