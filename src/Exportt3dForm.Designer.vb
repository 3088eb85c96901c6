<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Exportt3dForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Exportt3dForm))
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Export_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CreatePathNodes_CheckBox = New System.Windows.Forms.CheckBox
        Me.HelpOnPathNodes_Button = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(12, 65)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 27)
        Me.Cancel_Button.TabIndex = 0
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'Export_Button
        '
        Me.Export_Button.Location = New System.Drawing.Point(126, 65)
        Me.Export_Button.Name = "Export_Button"
        Me.Export_Button.Size = New System.Drawing.Size(90, 27)
        Me.Export_Button.TabIndex = 1
        Me.Export_Button.Text = "Export"
        Me.Export_Button.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.HelpOnPathNodes_Button)
        Me.GroupBox1.Controls.Add(Me.CreatePathNodes_CheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 47)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Automated actor placement"
        '
        'CreatePathNodes_CheckBox
        '
        Me.CreatePathNodes_CheckBox.AutoSize = True
        Me.CreatePathNodes_CheckBox.Location = New System.Drawing.Point(6, 19)
        Me.CreatePathNodes_CheckBox.Name = "CreatePathNodes_CheckBox"
        Me.CreatePathNodes_CheckBox.Size = New System.Drawing.Size(110, 17)
        Me.CreatePathNodes_CheckBox.TabIndex = 3
        Me.CreatePathNodes_CheckBox.Text = "Create pathnodes"
        Me.CreatePathNodes_CheckBox.UseVisualStyleBackColor = True
        '
        'HelpOnPathNodes_Button
        '
        Me.HelpOnPathNodes_Button.Location = New System.Drawing.Point(169, 14)
        Me.HelpOnPathNodes_Button.Name = "HelpOnPathNodes_Button"
        Me.HelpOnPathNodes_Button.Size = New System.Drawing.Size(29, 24)
        Me.HelpOnPathNodes_Button.TabIndex = 4
        Me.HelpOnPathNodes_Button.Text = "?"
        Me.HelpOnPathNodes_Button.UseVisualStyleBackColor = True
        '
        'Exportt3dForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 104)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Export_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Exportt3dForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export dungeon settings..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Export_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents HelpOnPathNodes_Button As System.Windows.Forms.Button
    Friend WithEvents CreatePathNodes_CheckBox As System.Windows.Forms.CheckBox
End Class
