<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExternalPlugins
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExternalPlugins))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Pl_discription = New System.Windows.Forms.Label
        Me.Pl_Author = New System.Windows.Forms.Label
        Me.Pl_IconPreview = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Pl_list = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.Pl_IconPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(19, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 26)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Only run external plugins of developers you" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "trust since plugins mi" & _
            "ght harm your computer!"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Pl_discription)
        Me.GroupBox1.Controls.Add(Me.Pl_Author)
        Me.GroupBox1.Controls.Add(Me.Pl_IconPreview)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Pl_list)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 148)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose a plugin:"
        '
        'Pl_discription
        '
        Me.Pl_discription.AutoSize = True
        Me.Pl_discription.Location = New System.Drawing.Point(6, 81)
        Me.Pl_discription.Name = "Pl_discription"
        Me.Pl_discription.Size = New System.Drawing.Size(22, 13)
        Me.Pl_discription.TabIndex = 9
        Me.Pl_discription.Text = "     "
        '
        'Pl_Author
        '
        Me.Pl_Author.AutoSize = True
        Me.Pl_Author.Location = New System.Drawing.Point(44, 46)
        Me.Pl_Author.Name = "Pl_Author"
        Me.Pl_Author.Size = New System.Drawing.Size(22, 13)
        Me.Pl_Author.TabIndex = 8
        Me.Pl_Author.Text = "     "
        '
        'Pl_IconPreview
        '
        Me.Pl_IconPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pl_IconPreview.Location = New System.Drawing.Point(6, 46)
        Me.Pl_IconPreview.Name = "Pl_IconPreview"
        Me.Pl_IconPreview.Size = New System.Drawing.Size(32, 32)
        Me.Pl_IconPreview.TabIndex = 7
        Me.Pl_IconPreview.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(138, 118)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Run plugin"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 118)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Pl_list
        '
        Me.Pl_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pl_list.FormattingEnabled = True
        Me.Pl_list.Location = New System.Drawing.Point(6, 19)
        Me.Pl_list.Name = "Pl_list"
        Me.Pl_list.Size = New System.Drawing.Size(213, 21)
        Me.Pl_list.TabIndex = 4
        '
        'ExternalPlugins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(249, 208)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExternalPlugins"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ExternalPlugins"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Pl_IconPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Pl_IconPreview As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Pl_list As System.Windows.Forms.ComboBox
    Friend WithEvents Pl_discription As System.Windows.Forms.Label
    Friend WithEvents Pl_Author As System.Windows.Forms.Label
End Class
