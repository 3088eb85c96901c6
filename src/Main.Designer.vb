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
        Me.MainMenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewMapMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportT3dMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportBMPMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.View3DMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExternalPluginsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapCollectionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChatMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapSizeSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MapSize20MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapSize40MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapSize80MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferencesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PiecesToolStrip = New System.Windows.Forms.ToolStrip()
        Me.GridIDButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.InfoLabel1MousePos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ViewportPanel = New System.Windows.Forms.Panel()
        Me.Viewport = New System.Windows.Forms.PictureBox()
        Me.MainMenuStrip1.SuspendLayout()
        Me.PiecesToolStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ViewportPanel.SuspendLayout()
        CType(Me.Viewport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenuStrip1
        '
        Me.MainMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.MapMenu, Me.ToolsMenu, Me.OptionsMenu})
        Me.MainMenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip1.Name = "MainMenuStrip1"
        Me.MainMenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MainMenuStrip1.TabIndex = 3
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMapMenuItem, Me.ExportT3dMenuItem, Me.ExportBMPMenuItem, Me.FileSeparator, Me.ExitMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        '
        'NewMapMenuItem
        '
        Me.NewMapMenuItem.Name = "NewMapMenuItem"
        Me.NewMapMenuItem.Text = "&New map..."
        '
        'ExportT3dMenuItem
        '
        Me.ExportT3dMenuItem.Name = "ExportT3dMenuItem"
        Me.ExportT3dMenuItem.Text = "Export .&t3d..."
        '
        'ExportBMPMenuItem
        '
        Me.ExportBMPMenuItem.Name = "ExportBMPMenuItem"
        Me.ExportBMPMenuItem.Text = "Export &bitmap image..."
        '
        'FileSeparator
        '
        Me.FileSeparator.Name = "FileSeparator"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Text = "E&xit"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.View3DMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Text = "&View"
        '
        'View3DMenuItem
        '
        Me.View3DMenuItem.Name = "View3DMenuItem"
        Me.View3DMenuItem.Text = "&3D view"
        '
        'MapMenu
        '
        Me.MapMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LayerSettingsMenuItem, Me.MapSizeSeparator, Me.MapSize20MenuItem, Me.MapSize40MenuItem, Me.MapSize80MenuItem})
        Me.MapMenu.Name = "MapMenu"
        Me.MapMenu.Text = "&Map"
        '
        'LayerSettingsMenuItem
        '
        Me.LayerSettingsMenuItem.Name = "LayerSettingsMenuItem"
        Me.LayerSettingsMenuItem.Text = "&Layer settings..."
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExternalPluginsMenuItem, Me.MapCollectionMenuItem, Me.ChatMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Text = "&Tools"
        '
        'ExternalPluginsMenuItem
        '
        Me.ExternalPluginsMenuItem.Name = "ExternalPluginsMenuItem"
        Me.ExternalPluginsMenuItem.Text = "External &plugins..."
        '
        'MapCollectionMenuItem
        '
        Me.MapCollectionMenuItem.Name = "MapCollectionMenuItem"
        Me.MapCollectionMenuItem.Text = "Map &collection..."
        '
        'ChatMenuItem
        '
        Me.ChatMenuItem.Name = "ChatMenuItem"
        Me.ChatMenuItem.Text = "&Chat"
        '
        'MapSizeSeparator
        '
        Me.MapSizeSeparator.Name = "MapSizeSeparator"
        '
        'MapSize20MenuItem
        '
        Me.MapSize20MenuItem.Checked = True
        Me.MapSize20MenuItem.Name = "MapSize20MenuItem"
        Me.MapSize20MenuItem.Tag = "20"
        Me.MapSize20MenuItem.Text = "20x20"
        '
        'MapSize40MenuItem
        '
        Me.MapSize40MenuItem.Name = "MapSize40MenuItem"
        Me.MapSize40MenuItem.Tag = "40"
        Me.MapSize40MenuItem.Text = "40x40"
        '
        'MapSize80MenuItem
        '
        Me.MapSize80MenuItem.Name = "MapSize80MenuItem"
        Me.MapSize80MenuItem.Tag = "80"
        Me.MapSize80MenuItem.Text = "80x80"
        '
        'OptionsMenu
        '
        Me.OptionsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesMenuItem})
        Me.OptionsMenu.Name = "OptionsMenu"
        Me.OptionsMenu.Text = "&Options"
        '
        'PreferencesMenuItem
        '
        Me.PreferencesMenuItem.Name = "PreferencesMenuItem"
        Me.PreferencesMenuItem.Text = "&Preferences..."
        '
        'PiecesToolStrip
        '
        Me.PiecesToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PiecesToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.PiecesToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridIDButton, Me.ToolStripSeparator1})
        Me.PiecesToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.PiecesToolStrip.Location = New System.Drawing.Point(0, 24)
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
        Me.ViewportPanel.Location = New System.Drawing.Point(0, 63)
        Me.ViewportPanel.Name = "ViewportPanel"
        Me.ViewportPanel.Size = New System.Drawing.Size(784, 576)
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
        Me.Controls.Add(Me.MainMenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenuStrip1
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UnrealED dungeon maker"
        Me.MainMenuStrip1.ResumeLayout(False)
        Me.MainMenuStrip1.PerformLayout()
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
    Friend WithEvents MainMenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewMapMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportT3dMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportBMPMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View3DMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayerSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExternalPluginsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapCollectionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChatMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapSizeSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MapSize20MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapSize40MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapSize80MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PiecesToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents GridIDButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents InfoLabel1MousePos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewportPanel As System.Windows.Forms.Panel
    Friend WithEvents Viewport As System.Windows.Forms.PictureBox
End Class
