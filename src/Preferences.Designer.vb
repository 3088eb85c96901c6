<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preferences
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preferences))
        Me.CancelButton1 = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SCOTG_SelectButton = New System.Windows.Forms.Button
        Me.SCOTG_ResetButton = New System.Windows.Forms.Button
        Me.SCOTG_preview = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.FCOTG_SelectButton = New System.Windows.Forms.Button
        Me.FCOTG_ResetButton = New System.Windows.Forms.Button
        Me.FCOTG_preview = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BCOTG_SelectButton = New System.Windows.Forms.Button
        Me.BCOTG_ResetButton = New System.Windows.Forms.Button
        Me.BCOTG_preview = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ResetFrameSkip = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SkipOf80 = New System.Windows.Forms.NumericUpDown
        Me.SkipOf40 = New System.Windows.Forms.NumericUpDown
        Me.SkipOf20 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.SCOTG_preview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCOTG_preview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BCOTG_preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.SkipOf80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SkipOf40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SkipOf20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelButton1
        '
        Me.CancelButton1.Location = New System.Drawing.Point(12, 209)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(109, 29)
        Me.CancelButton1.TabIndex = 0
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(309, 209)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(109, 29)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SCOTG_SelectButton)
        Me.GroupBox1.Controls.Add(Me.SCOTG_ResetButton)
        Me.GroupBox1.Controls.Add(Me.SCOTG_preview)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.FCOTG_SelectButton)
        Me.GroupBox1.Controls.Add(Me.FCOTG_ResetButton)
        Me.GroupBox1.Controls.Add(Me.FCOTG_preview)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.BCOTG_SelectButton)
        Me.GroupBox1.Controls.Add(Me.BCOTG_ResetButton)
        Me.GroupBox1.Controls.Add(Me.BCOTG_preview)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(187, 191)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Grid settings:"
        '
        'SCOTG_SelectButton
        '
        Me.SCOTG_SelectButton.Location = New System.Drawing.Point(115, 154)
        Me.SCOTG_SelectButton.Name = "SCOTG_SelectButton"
        Me.SCOTG_SelectButton.Size = New System.Drawing.Size(65, 28)
        Me.SCOTG_SelectButton.TabIndex = 11
        Me.SCOTG_SelectButton.Text = "Select..."
        Me.SCOTG_SelectButton.UseVisualStyleBackColor = True
        '
        'SCOTG_ResetButton
        '
        Me.SCOTG_ResetButton.Location = New System.Drawing.Point(44, 154)
        Me.SCOTG_ResetButton.Name = "SCOTG_ResetButton"
        Me.SCOTG_ResetButton.Size = New System.Drawing.Size(65, 28)
        Me.SCOTG_ResetButton.TabIndex = 10
        Me.SCOTG_ResetButton.Text = "Reset"
        Me.SCOTG_ResetButton.UseVisualStyleBackColor = True
        '
        'SCOTG_preview
        '
        Me.SCOTG_preview.Location = New System.Drawing.Point(6, 152)
        Me.SCOTG_preview.Name = "SCOTG_preview"
        Me.SCOTG_preview.Size = New System.Drawing.Size(32, 32)
        Me.SCOTG_preview.TabIndex = 9
        Me.SCOTG_preview.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Selection color of the grid:"
        '
        'FCOTG_SelectButton
        '
        Me.FCOTG_SelectButton.Location = New System.Drawing.Point(115, 94)
        Me.FCOTG_SelectButton.Name = "FCOTG_SelectButton"
        Me.FCOTG_SelectButton.Size = New System.Drawing.Size(65, 28)
        Me.FCOTG_SelectButton.TabIndex = 7
        Me.FCOTG_SelectButton.Text = "Select..."
        Me.FCOTG_SelectButton.UseVisualStyleBackColor = True
        '
        'FCOTG_ResetButton
        '
        Me.FCOTG_ResetButton.Location = New System.Drawing.Point(44, 94)
        Me.FCOTG_ResetButton.Name = "FCOTG_ResetButton"
        Me.FCOTG_ResetButton.Size = New System.Drawing.Size(65, 28)
        Me.FCOTG_ResetButton.TabIndex = 6
        Me.FCOTG_ResetButton.Text = "Reset"
        Me.FCOTG_ResetButton.UseVisualStyleBackColor = True
        '
        'FCOTG_preview
        '
        Me.FCOTG_preview.Location = New System.Drawing.Point(6, 92)
        Me.FCOTG_preview.Name = "FCOTG_preview"
        Me.FCOTG_preview.Size = New System.Drawing.Size(32, 32)
        Me.FCOTG_preview.TabIndex = 5
        Me.FCOTG_preview.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Foreground color of the grid:"
        '
        'BCOTG_SelectButton
        '
        Me.BCOTG_SelectButton.Location = New System.Drawing.Point(115, 34)
        Me.BCOTG_SelectButton.Name = "BCOTG_SelectButton"
        Me.BCOTG_SelectButton.Size = New System.Drawing.Size(65, 28)
        Me.BCOTG_SelectButton.TabIndex = 3
        Me.BCOTG_SelectButton.Text = "Select..."
        Me.BCOTG_SelectButton.UseVisualStyleBackColor = True
        '
        'BCOTG_ResetButton
        '
        Me.BCOTG_ResetButton.Location = New System.Drawing.Point(44, 34)
        Me.BCOTG_ResetButton.Name = "BCOTG_ResetButton"
        Me.BCOTG_ResetButton.Size = New System.Drawing.Size(65, 28)
        Me.BCOTG_ResetButton.TabIndex = 2
        Me.BCOTG_ResetButton.Text = "Reset"
        Me.BCOTG_ResetButton.UseVisualStyleBackColor = True
        '
        'BCOTG_preview
        '
        Me.BCOTG_preview.Location = New System.Drawing.Point(6, 32)
        Me.BCOTG_preview.Name = "BCOTG_preview"
        Me.BCOTG_preview.Size = New System.Drawing.Size(32, 32)
        Me.BCOTG_preview.TabIndex = 1
        Me.BCOTG_preview.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Background color of the grid:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.ResetFrameSkip)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.SkipOf80)
        Me.GroupBox2.Controls.Add(Me.SkipOf40)
        Me.GroupBox2.Controls.Add(Me.SkipOf20)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(205, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(213, 191)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Preformance settings:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(80, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 26)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Note that it might create" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "some graphical f" & _
            "laws"
        '
        'ResetFrameSkip
        '
        Me.ResetFrameSkip.Location = New System.Drawing.Point(9, 154)
        Me.ResetFrameSkip.Name = "ResetFrameSkip"
        Me.ResetFrameSkip.Size = New System.Drawing.Size(65, 28)
        Me.ResetFrameSkip.TabIndex = 11
        Me.ResetFrameSkip.Text = "Reset"
        Me.ResetFrameSkip.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(117, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "frame(s)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(117, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "frame(s)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(117, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "frame(s)"
        '
        'SkipOf80
        '
        Me.SkipOf80.Location = New System.Drawing.Point(73, 126)
        Me.SkipOf80.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.SkipOf80.Name = "SkipOf80"
        Me.SkipOf80.Size = New System.Drawing.Size(38, 20)
        Me.SkipOf80.TabIndex = 6
        '
        'SkipOf40
        '
        Me.SkipOf40.Location = New System.Drawing.Point(73, 100)
        Me.SkipOf40.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.SkipOf40.Name = "SkipOf40"
        Me.SkipOf40.Size = New System.Drawing.Size(38, 20)
        Me.SkipOf40.TabIndex = 5
        '
        'SkipOf20
        '
        Me.SkipOf20.Location = New System.Drawing.Point(73, 74)
        Me.SkipOf20.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.SkipOf20.Name = "SkipOf20"
        Me.SkipOf20.Size = New System.Drawing.Size(38, 20)
        Me.SkipOf20.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "80x80 skip:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "40x40 skip:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "20x20 skip:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 39)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Use frame skipping if you notice" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your computer has a hard time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "keeping" & _
            " up with your drawing."
        '
        'Preferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 246)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CancelButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preferences"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UnrealED Dungeon Maker Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SCOTG_preview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCOTG_preview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BCOTG_preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.SkipOf80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SkipOf40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SkipOf20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BCOTG_preview As System.Windows.Forms.PictureBox
    Friend WithEvents BCOTG_SelectButton As System.Windows.Forms.Button
    Friend WithEvents BCOTG_ResetButton As System.Windows.Forms.Button
    Friend WithEvents FCOTG_SelectButton As System.Windows.Forms.Button
    Friend WithEvents FCOTG_ResetButton As System.Windows.Forms.Button
    Friend WithEvents FCOTG_preview As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SCOTG_SelectButton As System.Windows.Forms.Button
    Friend WithEvents SCOTG_ResetButton As System.Windows.Forms.Button
    Friend WithEvents SCOTG_preview As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SkipOf20 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ResetFrameSkip As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SkipOf80 As System.Windows.Forms.NumericUpDown
    Friend WithEvents SkipOf40 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
