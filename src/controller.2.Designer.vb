<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class controller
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(controller))
        Me.DimmerButton = New System.Windows.Forms.Button()
        Me.literButton = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.autominCheckBox = New System.Windows.Forms.CheckBox()
        Me.britenessCheckBox = New System.Windows.Forms.CheckBox()
        Me.imgsCheckBox = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CpyImgesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.inntervlTextBox = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DimmerButton
        '
        Me.DimmerButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold)
        Me.DimmerButton.Location = New System.Drawing.Point(60, 186)
        Me.DimmerButton.Name = "DimmerButton"
        Me.DimmerButton.Size = New System.Drawing.Size(72, 22)
        Me.DimmerButton.TabIndex = 2
        Me.DimmerButton.Text = "Lighter"
        Me.DimmerButton.UseVisualStyleBackColor = True
        '
        'literButton
        '
        Me.literButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold)
        Me.literButton.Location = New System.Drawing.Point(181, 185)
        Me.literButton.Name = "literButton"
        Me.literButton.Size = New System.Drawing.Size(72, 23)
        Me.literButton.TabIndex = 3
        Me.literButton.Text = "Darker"
        Me.literButton.UseVisualStyleBackColor = True
        '
        'ColorDialog1
        '
        Me.ColorDialog1.SolidColorOnly = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.CheckBox1.Location = New System.Drawing.Point(60, 59)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Save current color"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.CheckBox2.Location = New System.Drawing.Point(60, 128)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox2.TabIndex = 7
        Me.CheckBox2.Text = "Start with Windows"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'autominCheckBox
        '
        Me.autominCheckBox.AutoSize = True
        Me.autominCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.autominCheckBox.Location = New System.Drawing.Point(60, 105)
        Me.autominCheckBox.Name = "autominCheckBox"
        Me.autominCheckBox.Size = New System.Drawing.Size(149, 17)
        Me.autominCheckBox.TabIndex = 8
        Me.autominCheckBox.Text = "Minimize with mouse clicks"
        Me.autominCheckBox.UseVisualStyleBackColor = True
        '
        'britenessCheckBox
        '
        Me.britenessCheckBox.AutoSize = True
        Me.britenessCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.britenessCheckBox.Location = New System.Drawing.Point(60, 82)
        Me.britenessCheckBox.Name = "britenessCheckBox"
        Me.britenessCheckBox.Size = New System.Drawing.Size(137, 17)
        Me.britenessCheckBox.TabIndex = 9
        Me.britenessCheckBox.Text = "Save current brightness"
        Me.britenessCheckBox.UseVisualStyleBackColor = True
        '
        'imgsCheckBox
        '
        Me.imgsCheckBox.AutoSize = True
        Me.imgsCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.imgsCheckBox.Location = New System.Drawing.Point(60, 151)
        Me.imgsCheckBox.Name = "imgsCheckBox"
        Me.imgsCheckBox.Size = New System.Drawing.Size(91, 17)
        Me.imgsCheckBox.TabIndex = 10
        Me.imgsCheckBox.Text = "View image(s)"
        Me.imgsCheckBox.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(331, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CpyImgesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'CpyImgesToolStripMenuItem
        '
        Me.CpyImgesToolStripMenuItem.Name = "CpyImgesToolStripMenuItem"
        Me.CpyImgesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CpyImgesToolStripMenuItem.Text = "Import Images"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'inntervlTextBox
        '
        Me.inntervlTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.inntervlTextBox.Location = New System.Drawing.Point(152, 150)
        Me.inntervlTextBox.Name = "inntervlTextBox"
        Me.inntervlTextBox.Size = New System.Drawing.Size(51, 18)
        Me.inntervlTextBox.TabIndex = 173
        Me.inntervlTextBox.Text = "secs"
        Me.inntervlTextBox.Visible = False
        '
        'controller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(331, 230)
        Me.Controls.Add(Me.inntervlTextBox)
        Me.Controls.Add(Me.imgsCheckBox)
        Me.Controls.Add(Me.britenessCheckBox)
        Me.Controls.Add(Me.autominCheckBox)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.literButton)
        Me.Controls.Add(Me.DimmerButton)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Enabled = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "controller"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "      Settings"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DimmerButton As System.Windows.Forms.Button
    Friend WithEvents literButton As System.Windows.Forms.Button
    Friend WithEvents autominCheckBox As System.Windows.Forms.CheckBox
End Class
