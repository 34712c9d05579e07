<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarkerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LighterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.datusedTextBox = New System.Windows.Forms.TextBox()
        Me.dattdyTextBox = New System.Windows.Forms.TextBox()
        Me.WebDateBrowser = New System.Windows.Forms.WebBrowser()
        Me.paidBox = New System.Windows.Forms.CheckBox()
        Me.localregval = New System.Windows.Forms.TextBox()
        Me.autominCheckBox = New System.Windows.Forms.CheckBox()
        Me.imgsCheckBox = New System.Windows.Forms.CheckBox()
        Me.imgsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.imgTime = New System.Windows.Forms.TextBox()
        Me.CntimgsTextBox = New System.Windows.Forms.TextBox()
        Me.inntervlTextBox = New System.Windows.Forms.TextBox()
        Me.slidrTextBox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.clozCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorToolStripMenuItem, Me.DarkerToolStripMenuItem, Me.HelpToolStripMenuItem, Me.LighterToolStripMenuItem, Me.MinimizeToolStripMenuItem, Me.ShowControlToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(152, 158)
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ColorToolStripMenuItem.Text = "Color"
        '
        'DarkerToolStripMenuItem
        '
        Me.DarkerToolStripMenuItem.Name = "DarkerToolStripMenuItem"
        Me.DarkerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DarkerToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DarkerToolStripMenuItem.Text = "Darker"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderToolStripMenuItem, Me.UnlockToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'OrderToolStripMenuItem
        '
        Me.OrderToolStripMenuItem.Name = "OrderToolStripMenuItem"
        Me.OrderToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.OrderToolStripMenuItem.Text = "Order"
        '
        'UnlockToolStripMenuItem
        '
        Me.UnlockToolStripMenuItem.Name = "UnlockToolStripMenuItem"
        Me.UnlockToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.UnlockToolStripMenuItem.Text = "Unlock"
        '
        'LighterToolStripMenuItem
        '
        Me.LighterToolStripMenuItem.Name = "LighterToolStripMenuItem"
        Me.LighterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LighterToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.LighterToolStripMenuItem.Text = "Lighter"
        '
        'MinimizeToolStripMenuItem
        '
        Me.MinimizeToolStripMenuItem.Name = "MinimizeToolStripMenuItem"
        Me.MinimizeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.MinimizeToolStripMenuItem.Text = "Minimize"
        '
        'ShowControlToolStripMenuItem
        '
        Me.ShowControlToolStripMenuItem.Name = "ShowControlToolStripMenuItem"
        Me.ShowControlToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ShowControlToolStripMenuItem.Text = "Settings"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(550, 51)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(71, 30)
        Me.ListBox1.TabIndex = 1
        Me.ListBox1.UseTabStops = False
        Me.ListBox1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'txtTime
        '
        Me.txtTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTime.Location = New System.Drawing.Point(582, 12)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(26, 20)
        Me.txtTime.TabIndex = 87
        Me.txtTime.Text = "0"
        Me.txtTime.Visible = False
        '
        'datusedTextBox
        '
        Me.datusedTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.datusedTextBox.Location = New System.Drawing.Point(58, 146)
        Me.datusedTextBox.Name = "datusedTextBox"
        Me.datusedTextBox.Size = New System.Drawing.Size(123, 20)
        Me.datusedTextBox.TabIndex = 162
        Me.datusedTextBox.Visible = False
        '
        'dattdyTextBox
        '
        Me.dattdyTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.dattdyTextBox.Location = New System.Drawing.Point(39, 107)
        Me.dattdyTextBox.Name = "dattdyTextBox"
        Me.dattdyTextBox.Size = New System.Drawing.Size(123, 20)
        Me.dattdyTextBox.TabIndex = 161
        Me.dattdyTextBox.Visible = False
        '
        'WebDateBrowser
        '
        Me.WebDateBrowser.IsWebBrowserContextMenuEnabled = False
        Me.WebDateBrowser.Location = New System.Drawing.Point(340, 350)
        Me.WebDateBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebDateBrowser.Name = "WebDateBrowser"
        Me.WebDateBrowser.Size = New System.Drawing.Size(184, 73)
        Me.WebDateBrowser.TabIndex = 166
        Me.WebDateBrowser.TabStop = False
        Me.WebDateBrowser.Url = New System.Uri("http://www.vendor.example/dateonly.html", System.UriKind.Absolute)
        Me.WebDateBrowser.Visible = False
        Me.WebDateBrowser.WebBrowserShortcutsEnabled = False
        '
        'paidBox
        '
        Me.paidBox.AutoSize = True
        Me.paidBox.Enabled = False
        Me.paidBox.Location = New System.Drawing.Point(151, 24)
        Me.paidBox.Name = "paidBox"
        Me.paidBox.Size = New System.Drawing.Size(64, 17)
        Me.paidBox.TabIndex = 165
        Me.paidBox.Text = "paidBox"
        Me.paidBox.UseVisualStyleBackColor = True
        Me.paidBox.Visible = False
        '
        'localregval
        '
        Me.localregval.Location = New System.Drawing.Point(58, 213)
        Me.localregval.Name = "localregval"
        Me.localregval.Size = New System.Drawing.Size(85, 20)
        Me.localregval.TabIndex = 167
        Me.localregval.Visible = False
        '
        'autominCheckBox
        '
        Me.autominCheckBox.AutoSize = True
        Me.autominCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.autominCheckBox.Location = New System.Drawing.Point(18, 47)
        Me.autominCheckBox.Name = "autominCheckBox"
        Me.autominCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.autominCheckBox.TabIndex = 168
        Me.autominCheckBox.Text = "Minimize with mouse click"
        Me.autominCheckBox.UseVisualStyleBackColor = True
        Me.autominCheckBox.Visible = False
        '
        'imgsCheckBox
        '
        Me.imgsCheckBox.AutoSize = True
        Me.imgsCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.imgsCheckBox.Location = New System.Drawing.Point(294, 215)
        Me.imgsCheckBox.Name = "imgsCheckBox"
        Me.imgsCheckBox.Size = New System.Drawing.Size(86, 17)
        Me.imgsCheckBox.TabIndex = 169
        Me.imgsCheckBox.Text = "Use image(s)"
        Me.imgsCheckBox.UseVisualStyleBackColor = True
        Me.imgsCheckBox.Visible = False
        '
        'imgsTimer
        '
        Me.imgsTimer.Interval = 1000
        '
        'imgTime
        '
        Me.imgTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.imgTime.Location = New System.Drawing.Point(291, 44)
        Me.imgTime.Name = "imgTime"
        Me.imgTime.Size = New System.Drawing.Size(26, 20)
        Me.imgTime.TabIndex = 170
        Me.imgTime.Text = "0"
        Me.imgTime.Visible = False
        '
        'CntimgsTextBox
        '
        Me.CntimgsTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CntimgsTextBox.Location = New System.Drawing.Point(354, 130)
        Me.CntimgsTextBox.Name = "CntimgsTextBox"
        Me.CntimgsTextBox.Size = New System.Drawing.Size(26, 20)
        Me.CntimgsTextBox.TabIndex = 171
        Me.CntimgsTextBox.Text = "0"
        Me.CntimgsTextBox.Visible = False
        '
        'inntervlTextBox
        '
        Me.inntervlTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.inntervlTextBox.Location = New System.Drawing.Point(266, 146)
        Me.inntervlTextBox.Name = "inntervlTextBox"
        Me.inntervlTextBox.Size = New System.Drawing.Size(51, 20)
        Me.inntervlTextBox.TabIndex = 172
        Me.inntervlTextBox.Text = "7"
        Me.inntervlTextBox.Visible = False
        '
        'slidrTextBox
        '
        Me.slidrTextBox.Location = New System.Drawing.Point(58, 250)
        Me.slidrTextBox.Name = "slidrTextBox"
        Me.slidrTextBox.Size = New System.Drawing.Size(51, 20)
        Me.slidrTextBox.TabIndex = 173
        Me.slidrTextBox.Text = "60"
        Me.slidrTextBox.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(151, 250)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 174
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'clozCheckBox1
        '
        Me.clozCheckBox1.AutoSize = True
        Me.clozCheckBox1.Location = New System.Drawing.Point(294, 250)
        Me.clozCheckBox1.Name = "clozCheckBox1"
        Me.clozCheckBox1.Size = New System.Drawing.Size(90, 17)
        Me.clozCheckBox1.TabIndex = 175
        Me.clozCheckBox1.Text = "clozCheckBox1"
        Me.clozCheckBox1.UseVisualStyleBackColor = True
        Me.clozCheckBox1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(674, 446)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.clozCheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.slidrTextBox)
        Me.Controls.Add(Me.inntervlTextBox)
        Me.Controls.Add(Me.CntimgsTextBox)
        Me.Controls.Add(Me.imgTime)
        Me.Controls.Add(Me.imgsCheckBox)
        Me.Controls.Add(Me.autominCheckBox)
        Me.Controls.Add(Me.localregval)
        Me.Controls.Add(Me.WebDateBrowser)
        Me.Controls.Add(Me.paidBox)
        Me.Controls.Add(Me.datusedTextBox)
        Me.Controls.Add(Me.dattdyTextBox)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Opacity = 0.6R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anti-Glare"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarkerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LighterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents MinimizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents datusedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dattdyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WebDateBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents paidBox As System.Windows.Forms.CheckBox
    Friend WithEvents localregval As System.Windows.Forms.TextBox
    Friend WithEvents autominCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents imgsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents imgsTimer As System.Windows.Forms.Timer
    Friend WithEvents imgTime As System.Windows.Forms.TextBox
    Friend WithEvents CntimgsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents inntervlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents slidrTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents clozCheckBox1 As System.Windows.Forms.CheckBox

End Class
