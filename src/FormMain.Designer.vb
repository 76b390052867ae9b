<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ComboSpeedCh1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckOpenCh1 = New System.Windows.Forms.CheckBox()
        Me.PictureOpenCh1 = New System.Windows.Forms.PictureBox()
        Me.LabelShutterName1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckOpenCh2 = New System.Windows.Forms.CheckBox()
        Me.PictureOpenCh2 = New System.Windows.Forms.PictureBox()
        Me.ComboSpeedCh2 = New System.Windows.Forms.ComboBox()
        Me.LabelShutterName2 = New System.Windows.Forms.Label()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.TimerS = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStripS = New System.Windows.Forms.MenuStrip()
        Me.ModeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModeSimpleS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModeAdvancedS = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModeSimple = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModeAdvanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.MENUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureInterlock = New System.Windows.Forms.PictureBox()
        Me.LabelError = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureOpenCh1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureOpenCh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripS.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureInterlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboSpeedCh1
        '
        Me.ComboSpeedCh1.DropDownHeight = 170
        Me.ComboSpeedCh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSpeedCh1.DropDownWidth = 93
        Me.ComboSpeedCh1.Enabled = False
        Me.ComboSpeedCh1.FormattingEnabled = True
        Me.ComboSpeedCh1.IntegralHeight = False
        Me.ComboSpeedCh1.Items.AddRange(New Object() {"BULB", " 5 sec", " 2 sec", " 1 sec", "1/2 sec", "1/4 sec", "1/8 sec", "1/15 sec", "1/30 sec", "1/60 sec", "1/125 sec", "1/250 sec", "1/500 sec"})
        Me.ComboSpeedCh1.Location = New System.Drawing.Point(13, 110)
        Me.ComboSpeedCh1.Name = "ComboSpeedCh1"
        Me.ComboSpeedCh1.Size = New System.Drawing.Size(92, 20)
        Me.ComboSpeedCh1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckOpenCh1)
        Me.GroupBox1.Controls.Add(Me.PictureOpenCh1)
        Me.GroupBox1.Controls.Add(Me.ComboSpeedCh1)
        Me.GroupBox1.Controls.Add(Me.LabelShutterName1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(119, 146)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CH1:"
        '
        'CheckOpenCh1
        '
        Me.CheckOpenCh1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckOpenCh1.Enabled = False
        Me.CheckOpenCh1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckOpenCh1.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOpenCh1.Location = New System.Drawing.Point(13, 55)
        Me.CheckOpenCh1.Name = "CheckOpenCh1"
        Me.CheckOpenCh1.Size = New System.Drawing.Size(92, 49)
        Me.CheckOpenCh1.TabIndex = 0
        Me.CheckOpenCh1.Text = "OPEN"
        Me.CheckOpenCh1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckOpenCh1.UseVisualStyleBackColor = True
        '
        'PictureOpenCh1
        '
        Me.PictureOpenCh1.Image = Global.SSH_C2B_Demo_Software.My.Resources.Resources.big_led_grn
        Me.PictureOpenCh1.Location = New System.Drawing.Point(12, 42)
        Me.PictureOpenCh1.Name = "PictureOpenCh1"
        Me.PictureOpenCh1.Size = New System.Drawing.Size(93, 9)
        Me.PictureOpenCh1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOpenCh1.TabIndex = 13
        Me.PictureOpenCh1.TabStop = False
        '
        'LabelShutterName1
        '
        Me.LabelShutterName1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelShutterName1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelShutterName1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelShutterName1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelShutterName1.Location = New System.Drawing.Point(12, 20)
        Me.LabelShutterName1.Name = "LabelShutterName1"
        Me.LabelShutterName1.Size = New System.Drawing.Size(93, 19)
        Me.LabelShutterName1.TabIndex = 3
        Me.LabelShutterName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckOpenCh2)
        Me.GroupBox2.Controls.Add(Me.PictureOpenCh2)
        Me.GroupBox2.Controls.Add(Me.ComboSpeedCh2)
        Me.GroupBox2.Controls.Add(Me.LabelShutterName2)
        Me.GroupBox2.Location = New System.Drawing.Point(137, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(119, 146)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CH2:"
        '
        'CheckOpenCh2
        '
        Me.CheckOpenCh2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckOpenCh2.Enabled = False
        Me.CheckOpenCh2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckOpenCh2.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOpenCh2.Location = New System.Drawing.Point(12, 55)
        Me.CheckOpenCh2.Name = "CheckOpenCh2"
        Me.CheckOpenCh2.Size = New System.Drawing.Size(93, 49)
        Me.CheckOpenCh2.TabIndex = 0
        Me.CheckOpenCh2.Text = "OPEN"
        Me.CheckOpenCh2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckOpenCh2.UseVisualStyleBackColor = True
        '
        'PictureOpenCh2
        '
        Me.PictureOpenCh2.Image = Global.SSH_C2B_Demo_Software.My.Resources.Resources.big_led_grn
        Me.PictureOpenCh2.Location = New System.Drawing.Point(12, 42)
        Me.PictureOpenCh2.Name = "PictureOpenCh2"
        Me.PictureOpenCh2.Size = New System.Drawing.Size(93, 9)
        Me.PictureOpenCh2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOpenCh2.TabIndex = 13
        Me.PictureOpenCh2.TabStop = False
        '
        'ComboSpeedCh2
        '
        Me.ComboSpeedCh2.DropDownHeight = 170
        Me.ComboSpeedCh2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSpeedCh2.DropDownWidth = 93
        Me.ComboSpeedCh2.Enabled = False
        Me.ComboSpeedCh2.FormattingEnabled = True
        Me.ComboSpeedCh2.IntegralHeight = False
        Me.ComboSpeedCh2.Items.AddRange(New Object() {"BULB", " 5 sec", " 2 sec", " 1 sec", "1/2 sec", "1/4 sec", "1/8 sec", "1/15 sec", "1/30 sec", "1/60 sec", "1/125 sec", "1/250 sec", "1/500 sec"})
        Me.ComboSpeedCh2.Location = New System.Drawing.Point(12, 110)
        Me.ComboSpeedCh2.Name = "ComboSpeedCh2"
        Me.ComboSpeedCh2.Size = New System.Drawing.Size(93, 20)
        Me.ComboSpeedCh2.TabIndex = 1
        '
        'LabelShutterName2
        '
        Me.LabelShutterName2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelShutterName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelShutterName2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelShutterName2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelShutterName2.Location = New System.Drawing.Point(12, 20)
        Me.LabelShutterName2.Name = "LabelShutterName2"
        Me.LabelShutterName2.Size = New System.Drawing.Size(93, 19)
        Me.LabelShutterName2.TabIndex = 3
        Me.LabelShutterName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(271, 87)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 1
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'TimerS
        '
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(289, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Interlock"
        '
        'MenuStripS
        '
        Me.MenuStripS.AllowMerge = False
        Me.MenuStripS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModeToolStripMenuItem2})
        Me.MenuStripS.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripS.Name = "MenuStripS"
        Me.MenuStripS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStripS.Size = New System.Drawing.Size(369, 24)
        Me.MenuStripS.TabIndex = 0
        Me.MenuStripS.Text = "MenuStrip1"
        '
        'ModeToolStripMenuItem2
        '
        Me.ModeToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuModeSimpleS, Me.MenuModeAdvancedS})
        Me.ModeToolStripMenuItem2.Name = "ModeToolStripMenuItem2"
        Me.ModeToolStripMenuItem2.Size = New System.Drawing.Size(44, 20)
        Me.ModeToolStripMenuItem2.Text = "&Mode"
        '
        'MenuModeSimpleS
        '
        Me.MenuModeSimpleS.Name = "MenuModeSimpleS"
        Me.MenuModeSimpleS.Size = New System.Drawing.Size(120, 22)
        Me.MenuModeSimpleS.Text = "&Simple"
        '
        'MenuModeAdvancedS
        '
        Me.MenuModeAdvancedS.Name = "MenuModeAdvancedS"
        Me.MenuModeAdvancedS.Size = New System.Drawing.Size(120, 22)
        Me.MenuModeAdvancedS.Text = "&Advanced"
        '
        'SettingsToolStripMenuItem1
        '
        Me.SettingsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectionToolStripMenuItem})
        Me.SettingsToolStripMenuItem1.Name = "SettingsToolStripMenuItem1"
        Me.SettingsToolStripMenuItem1.Size = New System.Drawing.Size(65, 20)
        Me.SettingsToolStripMenuItem1.Text = "&Settings..."
        '
        'ConnectionToolStripMenuItem
        '
        Me.ConnectionToolStripMenuItem.Name = "ConnectionToolStripMenuItem"
        Me.ConnectionToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ConnectionToolStripMenuItem.Text = "&Connection..."
        '
        'ModeToolStripMenuItem1
        '
        Me.ModeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuModeSimple, Me.MenuModeAdvanced})
        Me.ModeToolStripMenuItem1.Name = "ModeToolStripMenuItem1"
        Me.ModeToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.ModeToolStripMenuItem1.Text = "&Mode"
        '
        'MenuModeSimple
        '
        Me.MenuModeSimple.Name = "MenuModeSimple"
        Me.MenuModeSimple.Size = New System.Drawing.Size(120, 22)
        Me.MenuModeSimple.Text = "&Simple"
        '
        'MenuModeAdvanced
        '
        Me.MenuModeAdvanced.Name = "MenuModeAdvanced"
        Me.MenuModeAdvanced.Size = New System.Drawing.Size(120, 22)
        Me.MenuModeAdvanced.Text = "&Advanced"
        '
        'MENUToolStripMenuItem
        '
        Me.MENUToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.AdvancedToolStripMenuItem})
        Me.MENUToolStripMenuItem.Name = "MENUToolStripMenuItem"
        Me.MENUToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.MENUToolStripMenuItem.Text = "MENU"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(117, 6)
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.AdvancedToolStripMenuItem.Text = "Advanced"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SimpleToolStripMenuItem, Me.AdvancedToolStripMenuItem1})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ModeToolStripMenuItem.Text = "&Mode"
        '
        'SimpleToolStripMenuItem
        '
        Me.SimpleToolStripMenuItem.Name = "SimpleToolStripMenuItem"
        Me.SimpleToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SimpleToolStripMenuItem.Text = "&Simple"
        '
        'AdvancedToolStripMenuItem1
        '
        Me.AdvancedToolStripMenuItem1.Name = "AdvancedToolStripMenuItem1"
        Me.AdvancedToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.AdvancedToolStripMenuItem1.Text = "&Advanced"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = Global.SSH_C2B_Demo_Software.My.Resources.Resources.logo2
        Me.PictureBox1.Location = New System.Drawing.Point(262, 139)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(97, 37)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'PictureInterlock
        '
        Me.PictureInterlock.Image = Global.SSH_C2B_Demo_Software.My.Resources.Resources.led_grn_on
        Me.PictureInterlock.Location = New System.Drawing.Point(271, 40)
        Me.PictureInterlock.Name = "PictureInterlock"
        Me.PictureInterlock.Size = New System.Drawing.Size(15, 8)
        Me.PictureInterlock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureInterlock.TabIndex = 8
        Me.PictureInterlock.TabStop = False
        '
        'LabelError
        '
        Me.LabelError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelError.ForeColor = System.Drawing.Color.Red
        Me.LabelError.Location = New System.Drawing.Point(13, 188)
        Me.LabelError.Name = "LabelError"
        Me.LabelError.Size = New System.Drawing.Size(346, 19)
        Me.LabelError.TabIndex = 14
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 217)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelError)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.PictureInterlock)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStripS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStripS
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SSH-C2B Demo Software (Simple Mode)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureOpenCh1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureOpenCh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStripS.ResumeLayout(False)
        Me.MenuStripS.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureInterlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboSpeedCh1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboSpeedCh2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelShutterName1 As System.Windows.Forms.Label
    Friend WithEvents LabelShutterName2 As System.Windows.Forms.Label
    Friend WithEvents PictureInterlock As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents TimerS As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStripS As System.Windows.Forms.MenuStrip
    Friend WithEvents MENUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureOpenCh2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureOpenCh1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckOpenCh1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOpenCh2 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimpleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModeSimple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModeAdvanced As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModeSimpleS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModeAdvancedS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelError As System.Windows.Forms.Label

End Class
