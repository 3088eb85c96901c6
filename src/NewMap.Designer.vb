<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewMap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewMap))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Radio_ClearAllActors = New System.Windows.Forms.RadioButton()
        Me.Radio_ClearEntireMap = New System.Windows.Forms.RadioButton()
        Me.CancelButtonX = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.Radio_ClearMapSettings = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Radio_ClearMapSettings)
        Me.GroupBox1.Controls.Add(Me.Radio_ClearAllActors)
        Me.GroupBox1.Controls.Add(Me.Radio_ClearEntireMap)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(227, 93)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clear map options:"
        '
        'Radio_ClearAllActors
        '
        Me.Radio_ClearAllActors.AutoSize = True
        Me.Radio_ClearAllActors.Location = New System.Drawing.Point(6, 42)
        Me.Radio_ClearAllActors.Name = "Radio_ClearAllActors"
        Me.Radio_ClearAllActors.Size = New System.Drawing.Size(134, 17)
        Me.Radio_ClearAllActors.TabIndex = 1
        Me.Radio_ClearAllActors.Text = "Clear the actors placed"
        Me.Radio_ClearAllActors.UseVisualStyleBackColor = True
        '
        'Radio_ClearEntireMap
        '
        Me.Radio_ClearEntireMap.AutoSize = True
        Me.Radio_ClearEntireMap.Checked = True
        Me.Radio_ClearEntireMap.Location = New System.Drawing.Point(6, 19)
        Me.Radio_ClearEntireMap.Name = "Radio_ClearEntireMap"
        Me.Radio_ClearEntireMap.Size = New System.Drawing.Size(119, 17)
        Me.Radio_ClearEntireMap.TabIndex = 0
        Me.Radio_ClearEntireMap.TabStop = True
        Me.Radio_ClearEntireMap.Text = "Clear the entire map"
        Me.Radio_ClearEntireMap.UseVisualStyleBackColor = True
        '
        'CancelButtonX
        '
        Me.CancelButtonX.Location = New System.Drawing.Point(12, 111)
        Me.CancelButtonX.Name = "CancelButtonX"
        Me.CancelButtonX.Size = New System.Drawing.Size(99, 33)
        Me.CancelButtonX.TabIndex = 1
        Me.CancelButtonX.Text = "Cancel"
        Me.CancelButtonX.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(140, 111)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(99, 33)
        Me.ClearButton.TabIndex = 2
        Me.ClearButton.Text = "Clear"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'Radio_ClearMapSettings
        '
        Me.Radio_ClearMapSettings.AutoSize = True
        Me.Radio_ClearMapSettings.Location = New System.Drawing.Point(6, 65)
        Me.Radio_ClearMapSettings.Name = "Radio_ClearMapSettings"
        Me.Radio_ClearMapSettings.Size = New System.Drawing.Size(129, 17)
        Me.Radio_ClearMapSettings.TabIndex = 2
        Me.Radio_ClearMapSettings.TabStop = True
        Me.Radio_ClearMapSettings.Text = "Clear the map settings"
        Me.Radio_ClearMapSettings.UseVisualStyleBackColor = True
        '
        'NewMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 156)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.CancelButtonX)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewMap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create a new dungeon"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio_ClearAllActors As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_ClearEntireMap As System.Windows.Forms.RadioButton
    Friend WithEvents CancelButtonX As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents Radio_ClearMapSettings As System.Windows.Forms.RadioButton
End Class
