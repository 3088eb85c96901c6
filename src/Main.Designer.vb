<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.PiecesToolStrip = New System.Windows.Forms.ToolStrip()
        Me.GridIDButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.InfoLabel1MousePos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ViewportPanel = New System.Windows.Forms.Panel()
        Me.Viewport = New System.Windows.Forms.PictureBox()
        Me.PiecesToolStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ViewportPanel.SuspendLayout()
        CType(Me.Viewport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PiecesToolStrip
        '
        Me.PiecesToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PiecesToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.PiecesToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridIDButton, Me.ToolStripSeparator1})
        Me.PiecesToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.PiecesToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.PiecesToolStrip.Name = "PiecesToolStrip"
        Me.PiecesToolStrip.Size = New System.Drawing.Size(784, 39)
        Me.PiecesToolStrip.TabIndex = 0
        '
        'GridIDButton
        '
        Me.GridIDButton.CheckOnClick = True
        Me.GridIDButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GridIDButton.Name = "GridIDButton"
        Me.GridIDButton.Size = New System.Drawing.Size(36, 36)
        Me.GridIDButton.Text = "Show the grid IDs"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoLabel1MousePos})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'InfoLabel1MousePos
        '
        Me.InfoLabel1MousePos.Name = "InfoLabel1MousePos"
        Me.InfoLabel1MousePos.Size = New System.Drawing.Size(0, 17)
        '
        'ViewportPanel
        '
        Me.ViewportPanel.AutoScroll = True
        Me.ViewportPanel.Controls.Add(Me.Viewport)
        Me.ViewportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewportPanel.Location = New System.Drawing.Point(0, 39)
        Me.ViewportPanel.Name = "ViewportPanel"
        Me.ViewportPanel.Size = New System.Drawing.Size(784, 600)
        Me.ViewportPanel.TabIndex = 1
        '
        'Viewport
        '
        Me.Viewport.Location = New System.Drawing.Point(0, 0)
        Me.Viewport.Name = "Viewport"
        Me.Viewport.Size = New System.Drawing.Size(640, 640)
        Me.Viewport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Viewport.TabIndex = 0
        Me.Viewport.TabStop = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 661)
        Me.Controls.Add(Me.ViewportPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PiecesToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UnrealED dungeon maker"
        Me.PiecesToolStrip.ResumeLayout(False)
        Me.PiecesToolStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ViewportPanel.ResumeLayout(False)
        Me.ViewportPanel.PerformLayout()
        CType(Me.Viewport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PiecesToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents GridIDButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents InfoLabel1MousePos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewportPanel As System.Windows.Forms.Panel
    Friend WithEvents Viewport As System.Windows.Forms.PictureBox
End Class
