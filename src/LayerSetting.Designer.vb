<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LayerSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LayerSetting))
        Me.CancelB = New System.Windows.Forms.Button
        Me.UseSettingForMapB = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.EveryLayerNewFloorRadio = New System.Windows.Forms.RadioButton
        Me.MergeHeightSkipLayerForNewFloorRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelB
        '
        Me.CancelB.Location = New System.Drawing.Point(12, 88)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(114, 26)
        Me.CancelB.TabIndex = 0
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'UseSettingForMapB
        '
        Me.UseSettingForMapB.Location = New System.Drawing.Point(158, 88)
        Me.UseSettingForMapB.Name = "UseSettingForMapB"
        Me.UseSettingForMapB.Size = New System.Drawing.Size(114, 26)
        Me.UseSettingForMapB.TabIndex = 1
        Me.UseSettingForMapB.Text = "Use setting for map!"
        Me.UseSettingForMapB.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MergeHeightSkipLayerForNewFloorRadio)
        Me.GroupBox1.Controls.Add(Me.EveryLayerNewFloorRadio)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Layer Height Behaviour:"
        '
        'EveryLayerNewFloorRadio
        '
        Me.EveryLayerNewFloorRadio.AutoSize = True
        Me.EveryLayerNewFloorRadio.Location = New System.Drawing.Point(6, 19)
        Me.EveryLayerNewFloorRadio.Name = "EveryLayerNewFloorRadio"
        Me.EveryLayerNewFloorRadio.Size = New System.Drawing.Size(142, 17)
        Me.EveryLayerNewFloorRadio.TabIndex = 0
        Me.EveryLayerNewFloorRadio.TabStop = True
        Me.EveryLayerNewFloorRadio.Text = "Every layer is a new floor"
        Me.EveryLayerNewFloorRadio.UseVisualStyleBackColor = True
        '
        'MergeHeightSkipLayerForNewFloorRadio
        '
        Me.MergeHeightSkipLayerForNewFloorRadio.AutoSize = True
        Me.MergeHeightSkipLayerForNewFloorRadio.Location = New System.Drawing.Point(6, 42)
        Me.MergeHeightSkipLayerForNewFloorRadio.Name = "MergeHeightSkipLayerForNewFloorRadio"
        Me.MergeHeightSkipLayerForNewFloorRadio.Size = New System.Drawing.Size(207, 17)
        Me.MergeHeightSkipLayerForNewFloorRadio.TabIndex = 1
        Me.MergeHeightSkipLayerForNewFloorRadio.TabStop = True
        Me.MergeHeightSkipLayerForNewFloorRadio.Text = "Merge height, skip 1 layer for new floor"
        Me.MergeHeightSkipLayerForNewFloorRadio.UseVisualStyleBackColor = True
        '
        'LayerSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 120)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.UseSettingForMapB)
        Me.Controls.Add(Me.CancelB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LayerSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Layer Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelB As System.Windows.Forms.Button
    Friend WithEvents UseSettingForMapB As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MergeHeightSkipLayerForNewFloorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EveryLayerNewFloorRadio As System.Windows.Forms.RadioButton
End Class
