<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiniGen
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MiniGen))
        Me.imgBox = New System.Windows.Forms.PictureBox
        Me.genBtn = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.linklbl = New System.Windows.Forms.Label
        Me.linkLabel2 = New System.Windows.Forms.Label
        Me.copyBtn = New System.Windows.Forms.Button
        Me.saveBtn = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.creditsPnl = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.CSPlbl = New System.Windows.Forms.Label
        Me.bwBtn = New System.Windows.Forms.RadioButton
        Me.normalColorBtn = New System.Windows.Forms.RadioButton
        Me.animeColorBtn = New System.Windows.Forms.RadioButton
        Me.anyColorBtn = New System.Windows.Forms.RadioButton
        CType(Me.imgBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.creditsPnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgBox
        '
        Me.imgBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgBox.Location = New System.Drawing.Point(12, 66)
        Me.imgBox.Name = "imgBox"
        Me.imgBox.Size = New System.Drawing.Size(400, 320)
        Me.imgBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgBox.TabIndex = 0
        Me.imgBox.TabStop = False
        '
        'genBtn
        '
        Me.genBtn.Location = New System.Drawing.Point(30, 6)
        Me.genBtn.Name = "genBtn"
        Me.genBtn.Size = New System.Drawing.Size(75, 54)
        Me.genBtn.TabIndex = 1
        Me.genBtn.Text = "Generate"
        Me.genBtn.UseVisualStyleBackColor = True
        '
        'linklbl
        '
        Me.linklbl.AutoSize = True
        Me.linklbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linklbl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.linklbl.Location = New System.Drawing.Point(53, 4)
        Me.linklbl.Name = "linklbl"
        Me.linklbl.Size = New System.Drawing.Size(131, 13)
        Me.linklbl.TabIndex = 1
        Me.linklbl.Text = "Example Games Studio"
        Me.ToolTip1.SetToolTip(Me.linklbl, "Go to the Example Games Studio website")
        '
        'linkLabel2
        '
        Me.linkLabel2.AutoSize = True
        Me.linkLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkLabel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.linkLabel2.Location = New System.Drawing.Point(253, 4)
        Me.linkLabel2.Name = "linkLabel2"
        Me.linkLabel2.Size = New System.Drawing.Size(88, 13)
        Me.linkLabel2.TabIndex = 3
        Me.linkLabel2.Text = "Kerry Painter"
        Me.ToolTip1.SetToolTip(Me.linkLabel2, "Go to the Example Games Studio website")
        '
        'copyBtn
        '
        Me.copyBtn.Location = New System.Drawing.Point(327, 6)
        Me.copyBtn.Name = "copyBtn"
        Me.copyBtn.Size = New System.Drawing.Size(75, 23)
        Me.copyBtn.TabIndex = 2
        Me.copyBtn.Text = "Copy"
        Me.copyBtn.UseVisualStyleBackColor = True
        '
        'saveBtn
        '
        Me.saveBtn.Location = New System.Drawing.Point(327, 37)
        Me.saveBtn.Name = "saveBtn"
        Me.saveBtn.Size = New System.Drawing.Size(75, 23)
        Me.saveBtn.TabIndex = 4
        Me.saveBtn.Text = "Save"
        Me.saveBtn.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "png"
        Me.SaveFileDialog1.Filter = "png image|*.png|determine file type by extension|*"
        '
        'creditsPnl
        '
        Me.creditsPnl.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.creditsPnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.creditsPnl.Controls.Add(Me.linkLabel2)
        Me.creditsPnl.Controls.Add(Me.Label1)
        Me.creditsPnl.Controls.Add(Me.linklbl)
        Me.creditsPnl.Controls.Add(Me.CSPlbl)
        Me.creditsPnl.Location = New System.Drawing.Point(30, 406)
        Me.creditsPnl.Name = "creditsPnl"
        Me.creditsPnl.Size = New System.Drawing.Size(356, 24)
        Me.creditsPnl.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(201, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Images by"
        '
        'CSPlbl
        '
        Me.CSPlbl.AutoSize = True
        Me.CSPlbl.Location = New System.Drawing.Point(10, 4)
        Me.CSPlbl.Name = "CSPlbl"
        Me.CSPlbl.Size = New System.Drawing.Size(46, 13)
        Me.CSPlbl.TabIndex = 0
        Me.CSPlbl.Text = "Code by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'bwBtn
        '
        Me.bwBtn.AutoSize = True
        Me.bwBtn.Location = New System.Drawing.Point(130, 12)
        Me.bwBtn.Name = "bwBtn"
        Me.bwBtn.Size = New System.Drawing.Size(65, 17)
        Me.bwBtn.TabIndex = 28
        Me.bwBtn.Text = "No color"
        Me.ToolTip1.SetToolTip(Me.bwBtn, "black and white images")
        Me.bwBtn.UseVisualStyleBackColor = True
        '
        'normalColorBtn
        '
        Me.normalColorBtn.AutoSize = True
        Me.normalColorBtn.Checked = True
        Me.normalColorBtn.Location = New System.Drawing.Point(130, 37)
        Me.normalColorBtn.Name = "normalColorBtn"
        Me.normalColorBtn.Size = New System.Drawing.Size(89, 17)
        Me.normalColorBtn.TabIndex = 29
        Me.normalColorBtn.TabStop = True
        Me.normalColorBtn.Text = "Normal colors"
        Me.ToolTip1.SetToolTip(Me.normalColorBtn, "Realistic colors and combinations for skin/hair/eyes")
        Me.normalColorBtn.UseVisualStyleBackColor = True
        '
        'animeColorBtn
        '
        Me.animeColorBtn.AutoSize = True
        Me.animeColorBtn.Location = New System.Drawing.Point(221, 12)
        Me.animeColorBtn.Name = "animeColorBtn"
        Me.animeColorBtn.Size = New System.Drawing.Size(85, 17)
        Me.animeColorBtn.TabIndex = 30
        Me.animeColorBtn.Text = "Anime colors"
        Me.ToolTip1.SetToolTip(Me.animeColorBtn, "Normal range of skintones, any colors for hair and eyes")
        Me.animeColorBtn.UseVisualStyleBackColor = True
        '
        'anyColorBtn
        '
        Me.anyColorBtn.AutoSize = True
        Me.anyColorBtn.Location = New System.Drawing.Point(221, 37)
        Me.anyColorBtn.Name = "anyColorBtn"
        Me.anyColorBtn.Size = New System.Drawing.Size(74, 17)
        Me.anyColorBtn.TabIndex = 31
        Me.anyColorBtn.Text = "Any colors"
        Me.ToolTip1.SetToolTip(Me.anyColorBtn, "all possible colors of hair/skin/eyes")
        Me.anyColorBtn.UseVisualStyleBackColor = True
        '
        'MiniGen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 442)
        Me.Controls.Add(Me.anyColorBtn)
        Me.Controls.Add(Me.animeColorBtn)
        Me.Controls.Add(Me.normalColorBtn)
        Me.Controls.Add(Me.bwBtn)
        Me.Controls.Add(Me.creditsPnl)
        Me.Controls.Add(Me.saveBtn)
        Me.Controls.Add(Me.copyBtn)
        Me.Controls.Add(Me.genBtn)
        Me.Controls.Add(Me.imgBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(432, 476)
        Me.MinimumSize = New System.Drawing.Size(432, 476)
        Me.Name = "MiniGen"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Face Generator"
        CType(Me.imgBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.creditsPnl.ResumeLayout(False)
        Me.creditsPnl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgBox As System.Windows.Forms.PictureBox
    Friend WithEvents genBtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents copyBtn As System.Windows.Forms.Button
    Friend WithEvents saveBtn As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents creditsPnl As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents linklbl As System.Windows.Forms.Label
    Friend WithEvents CSPlbl As System.Windows.Forms.Label
    Friend WithEvents linkLabel2 As System.Windows.Forms.Label
    Friend WithEvents bwBtn As System.Windows.Forms.RadioButton
    Friend WithEvents normalColorBtn As System.Windows.Forms.RadioButton
    Friend WithEvents animeColorBtn As System.Windows.Forms.RadioButton
    Friend WithEvents anyColorBtn As System.Windows.Forms.RadioButton
End Class
