<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain_Adv
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain_Adv))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioTimer1 = New System.Windows.Forms.RadioButton()
        Me.RadioBulb1 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelUnitRF1 = New System.Windows.Forms.Label()
        Me.LabelUnitSS1 = New System.Windows.Forms.Label()
        Me.LabelUnitDly1 = New System.Windows.Forms.Label()
        Me.TextTRepeat1 = New System.Windows.Forms.TextBox()
        Me.TextTSpeed1 = New System.Windows.Forms.TextBox()
        Me.TextTDelay1 = New System.Windows.Forms.TextBox()
        Me.PictureWave1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.RadioUnitSec1 = New System.Windows.Forms.RadioButton()
        Me.RadioUnitHz1 = New System.Windows.Forms.RadioButton()
        Me.RadioUnitMSec1 = New System.Windows.Forms.RadioButton()
        Me.ButtonSet1 = New System.Windows.Forms.Button()
        Me.NUDRepeatCount1 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckOpen1 = New System.Windows.Forms.CheckBox()
        Me.PictureOpen1 = New System.Windows.Forms.PictureBox()
        Me.LabelCounter1 = New System.Windows.Forms.Label()
        Me.LabelShutterName1 = New System.Windows.Forms.Label()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.TimerA = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStripA = New System.Windows.Forms.MenuStrip()
        Me.ModeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModeSimpleA = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModeAdvancedA = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MENUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonUserDef = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioTimer2 = New System.Windows.Forms.RadioButton()
        Me.RadioBulb2 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelUnitRF2 = New System.Windows.Forms.Label()
        Me.LabelUnitSS2 = New System.Windows.Forms.Label()
        Me.LabelUnitDly2 = New System.Windows.Forms.Label()
        Me.TextTRepeat2 = New System.Windows.Forms.TextBox()
        Me.TextTSpeed2 = New System.Windows.Forms.TextBox()
        Me.TextTDelay2 = New System.Windows.Forms.TextBox()
        Me.PictureWave2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RadioUnitSec2 = New System.Windows.Forms.RadioButton()
        Me.RadioUnitHz2 = New System.Windows.Forms.RadioButton()
        Me.RadioUnitMSec2 = New System.Windows.Forms.RadioButton()
        Me.ButtonSet2 = New System.Windows.Forms.Button()
        Me.NUDRepeatCount2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckOpen2 = New System.Windows.Forms.CheckBox()
        Me.PictureOpen2 = New System.Windows.Forms.PictureBox()
        Me.LabelCounter2 = New System.Windows.Forms.Label()
        Me.LabelShutterName2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureInterlock = New System.Windows.Forms.PictureBox()
        Me.LabelError = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureWave1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.NUDRepeatCount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureOpen1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripA.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureWave2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        CType(Me.NUDRepeatCount2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureOpen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureInterlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.ButtonSet1)
        Me.GroupBox1.Controls.Add(Me.NUDRepeatCount1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CheckOpen1)
        Me.GroupBox1.Controls.Add(Me.PictureOpen1)
        Me.GroupBox1.Controls.Add(Me.LabelCounter1)
        Me.GroupBox1.Controls.Add(Me.LabelShutterName1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(537, 202)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "CH1:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox3.Controls.Add(Me.RadioTimer1)
        Me.GroupBox3.Controls.Add(Me.RadioBulb1)
        Me.GroupBox3.Location = New System.Drawing.Point(20, 129)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(79, 48)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = false
        '
        'RadioTimer1
        '
        Me.RadioTimer1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioTimer1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioTimer1.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioTimer1.Location = New System.Drawing.Point(6, 11)
        Me.RadioTimer1.Name = "RadioTimer1"
        Me.RadioTimer1.Size = New System.Drawing.Size(32, 31)
        Me.RadioTimer1.TabIndex = 0
        Me.RadioTimer1.TabStop = true
        Me.RadioTimer1.Text = "T"
        Me.RadioTimer1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioTimer1.UseVisualStyleBackColor = true
        '
        'RadioBulb1
        '
        Me.RadioBulb1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioBulb1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBulb1.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioBulb1.Location = New System.Drawing.Point(40, 11)
        Me.RadioBulb1.Name = "RadioBulb1"
        Me.RadioBulb1.Size = New System.Drawing.Size(31, 31)
        Me.RadioBulb1.TabIndex = 1
        Me.RadioBulb1.TabStop = true
        Me.RadioBulb1.Text = "B"
        Me.RadioBulb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioBulb1.UseVisualStyleBackColor = true
        '
        'Panel1
        '
        Me.Panel1.AutoSize = true
        Me.Panel1.Controls.Add(Me.LabelUnitRF1)
        Me.Panel1.Controls.Add(Me.LabelUnitSS1)
        Me.Panel1.Controls.Add(Me.LabelUnitDly1)
        Me.Panel1.Controls.Add(Me.TextTRepeat1)
        Me.Panel1.Controls.Add(Me.TextTSpeed1)
        Me.Panel1.Controls.Add(Me.TextTDelay1)
        Me.Panel1.Controls.Add(Me.PictureWave1)
        Me.Panel1.Location = New System.Drawing.Point(111, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(338, 175)
        Me.Panel1.TabIndex = 18
        '
        'LabelUnitRF1
        '
        Me.LabelUnitRF1.AutoSize = true
        Me.LabelUnitRF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.LabelUnitRF1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitRF1.Location = New System.Drawing.Point(208, 146)
        Me.LabelUnitRF1.Name = "LabelUnitRF1"
        Me.LabelUnitRF1.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitRF1.TabIndex = 18
        Me.LabelUnitRF1.Text = "ms"
        '
        'LabelUnitSS1
        '
        Me.LabelUnitSS1.AutoSize = true
        Me.LabelUnitSS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.LabelUnitSS1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitSS1.Location = New System.Drawing.Point(208, 105)
        Me.LabelUnitSS1.Name = "LabelUnitSS1"
        Me.LabelUnitSS1.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitSS1.TabIndex = 18
        Me.LabelUnitSS1.Text = "ms"
        '
        'LabelUnitDly1
        '
        Me.LabelUnitDly1.AutoSize = true
        Me.LabelUnitDly1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelUnitDly1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitDly1.Location = New System.Drawing.Point(95, 107)
        Me.LabelUnitDly1.Name = "LabelUnitDly1"
        Me.LabelUnitDly1.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitDly1.TabIndex = 18
        Me.LabelUnitDly1.Text = "ms"
        '
        'TextTRepeat1
        '
        Me.TextTRepeat1.Location = New System.Drawing.Point(130, 139)
        Me.TextTRepeat1.Name = "TextTRepeat1"
        Me.TextTRepeat1.Size = New System.Drawing.Size(72, 19)
        Me.TextTRepeat1.TabIndex = 2
        '
        'TextTSpeed1
        '
        Me.TextTSpeed1.Location = New System.Drawing.Point(131, 102)
        Me.TextTSpeed1.Name = "TextTSpeed1"
        Me.TextTSpeed1.Size = New System.Drawing.Size(71, 19)
        Me.TextTSpeed1.TabIndex = 1
        '
        'TextTDelay1
        '
        Me.TextTDelay1.Location = New System.Drawing.Point(29, 103)
        Me.TextTDelay1.Name = "TextTDelay1"
        Me.TextTDelay1.Size = New System.Drawing.Size(61, 19)
        Me.TextTDelay1.TabIndex = 0
        Me.TextTDelay1.Text = "999.9"
        '
        'PictureWave1
        '
        Me.PictureWave1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureWave1.Image = My.Resources.Resources.wave_1N
        Me.PictureWave1.Location = New System.Drawing.Point(15, 0)
        Me.PictureWave1.Name = "PictureWave1"
        Me.PictureWave1.Size = New System.Drawing.Size(320, 172)
        Me.PictureWave1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureWave1.TabIndex = 17
        Me.PictureWave1.TabStop = false
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.RadioUnitSec1)
        Me.GroupBox12.Controls.Add(Me.RadioUnitHz1)
        Me.GroupBox12.Controls.Add(Me.RadioUnitMSec1)
        Me.GroupBox12.Location = New System.Drawing.Point(460, 60)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(65, 83)
        Me.GroupBox12.TabIndex = 15
        Me.GroupBox12.TabStop = false
        Me.GroupBox12.Text = "Unit:"
        '
        'RadioUnitSec1
        '
        Me.RadioUnitSec1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioUnitSec1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioUnitSec1.Location = New System.Drawing.Point(15, 18)
        Me.RadioUnitSec1.Name = "RadioUnitSec1"
        Me.RadioUnitSec1.Size = New System.Drawing.Size(33, 19)
        Me.RadioUnitSec1.TabIndex = 0
        Me.RadioUnitSec1.TabStop = true
        Me.RadioUnitSec1.Text = "sec"
        Me.RadioUnitSec1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioUnitSec1.UseVisualStyleBackColor = true
        '
        'RadioUnitHz1
        '
        Me.RadioUnitHz1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioUnitHz1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioUnitHz1.Location = New System.Drawing.Point(15, 56)
        Me.RadioUnitHz1.Name = "RadioUnitHz1"
        Me.RadioUnitHz1.Size = New System.Drawing.Size(33, 19)
        Me.RadioUnitHz1.TabIndex = 2
        Me.RadioUnitHz1.TabStop = true
        Me.RadioUnitHz1.Text = "Hz"
        Me.RadioUnitHz1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioUnitHz1.UseVisualStyleBackColor = true
        '
        'RadioUnitMSec1
        '
        Me.RadioUnitMSec1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioUnitMSec1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioUnitMSec1.Location = New System.Drawing.Point(15, 37)
        Me.RadioUnitMSec1.Name = "RadioUnitMSec1"
        Me.RadioUnitMSec1.Size = New System.Drawing.Size(33, 19)
        Me.RadioUnitMSec1.TabIndex = 1
        Me.RadioUnitMSec1.TabStop = true
        Me.RadioUnitMSec1.Text = "ms"
        Me.RadioUnitMSec1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioUnitMSec1.UseVisualStyleBackColor = true
        '
        'ButtonSet1
        '
        Me.ButtonSet1.BackColor = System.Drawing.Color.Silver
        Me.ButtonSet1.Location = New System.Drawing.Point(460, 149)
        Me.ButtonSet1.Name = "ButtonSet1"
        Me.ButtonSet1.Size = New System.Drawing.Size(65, 44)
        Me.ButtonSet1.TabIndex = 2
        Me.ButtonSet1.Text = "Set"
        Me.ButtonSet1.UseVisualStyleBackColor = false
        '
        'NUDRepeatCount1
        '
        Me.NUDRepeatCount1.Location = New System.Drawing.Point(460, 35)
        Me.NUDRepeatCount1.Name = "NUDRepeatCount1"
        Me.NUDRepeatCount1.Size = New System.Drawing.Size(65, 19)
        Me.NUDRepeatCount1.TabIndex = 1
        Me.NUDRepeatCount1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(455, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Repeat Count:"
        '
        'CheckOpen1
        '
        Me.CheckOpen1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckOpen1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckOpen1.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOpen1.Location = New System.Drawing.Point(13, 55)
        Me.CheckOpen1.Name = "CheckOpen1"
        Me.CheckOpen1.Size = New System.Drawing.Size(92, 49)
        Me.CheckOpen1.TabIndex = 0
        Me.CheckOpen1.Text = "OPEN"
        Me.CheckOpen1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckOpen1.UseVisualStyleBackColor = true
        '
        'PictureOpen1
        '
        Me.PictureOpen1.Image = My.Resources.Resources.big_led_grn
        Me.PictureOpen1.Location = New System.Drawing.Point(12, 42)
        Me.PictureOpen1.Name = "PictureOpen1"
        Me.PictureOpen1.Size = New System.Drawing.Size(93, 9)
        Me.PictureOpen1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOpen1.TabIndex = 13
        Me.PictureOpen1.TabStop = false
        '
        'LabelCounter1
        '
        Me.LabelCounter1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.LabelCounter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCounter1.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCounter1.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.LabelCounter1.Location = New System.Drawing.Point(12, 107)
        Me.LabelCounter1.Name = "LabelCounter1"
        Me.LabelCounter1.Size = New System.Drawing.Size(93, 19)
        Me.LabelCounter1.TabIndex = 3
        Me.LabelCounter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelShutterName1
        '
        Me.LabelShutterName1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelShutterName1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelShutterName1.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelShutterName1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelShutterName1.Location = New System.Drawing.Point(12, 20)
        Me.LabelShutterName1.Name = "LabelShutterName1"
        Me.LabelShutterName1.Size = New System.Drawing.Size(93, 19)
        Me.LabelShutterName1.TabIndex = 3
        Me.LabelShutterName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(356, 476)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 2
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = true
        '
        'TimerA
        '
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(44, 476)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Interlock"
        '
        'MenuStripA
        '
        Me.MenuStripA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModeToolStripMenuItem1, Me.SettingsToolStripMenuItem1})
        Me.MenuStripA.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStripA.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripA.Name = "MenuStripA"
        Me.MenuStripA.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStripA.Size = New System.Drawing.Size(561, 20)
        Me.MenuStripA.TabIndex = 12
        Me.MenuStripA.Text = "MenuStrip1"
        '
        'ModeToolStripMenuItem1
        '
        Me.ModeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuModeSimpleA, Me.MenuModeAdvancedA})
        Me.ModeToolStripMenuItem1.Name = "ModeToolStripMenuItem1"
        Me.ModeToolStripMenuItem1.Size = New System.Drawing.Size(44, 16)
        Me.ModeToolStripMenuItem1.Text = "&Mode"
        '
        'MenuModeSimpleA
        '
        Me.MenuModeSimpleA.Name = "MenuModeSimpleA"
        Me.MenuModeSimpleA.Size = New System.Drawing.Size(120, 22)
        Me.MenuModeSimpleA.Text = "&Simple"
        '
        'MenuModeAdvancedA
        '
        Me.MenuModeAdvancedA.Name = "MenuModeAdvancedA"
        Me.MenuModeAdvancedA.Size = New System.Drawing.Size(120, 22)
        Me.MenuModeAdvancedA.Text = "&Advanced"
        '
        'SettingsToolStripMenuItem1
        '
        Me.SettingsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.SettingsToolStripMenuItem1.Name = "SettingsToolStripMenuItem1"
        Me.SettingsToolStripMenuItem1.Size = New System.Drawing.Size(59, 16)
        Me.SettingsToolStripMenuItem1.Text = "&Settings"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.LoadToolStripMenuItem.Text = "&Load..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.SaveToolStripMenuItem.Text = "&Save...."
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
        'ButtonUserDef
        '
        Me.ButtonUserDef.Location = New System.Drawing.Point(266, 476)
        Me.ButtonUserDef.Name = "ButtonUserDef"
        Me.ButtonUserDef.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUserDef.TabIndex = 0
        Me.ButtonUserDef.Text = "UserDef..."
        Me.ButtonUserDef.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.GroupBox22)
        Me.GroupBox2.Controls.Add(Me.ButtonSet2)
        Me.GroupBox2.Controls.Add(Me.NUDRepeatCount2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.CheckOpen2)
        Me.GroupBox2.Controls.Add(Me.PictureOpen2)
        Me.GroupBox2.Controls.Add(Me.LabelCounter2)
        Me.GroupBox2.Controls.Add(Me.LabelShutterName2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(537, 202)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "CH2:"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox4.Controls.Add(Me.RadioTimer2)
        Me.GroupBox4.Controls.Add(Me.RadioBulb2)
        Me.GroupBox4.Location = New System.Drawing.Point(19, 131)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(79, 48)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = false
        '
        'RadioTimer2
        '
        Me.RadioTimer2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioTimer2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioTimer2.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioTimer2.Location = New System.Drawing.Point(7, 11)
        Me.RadioTimer2.Name = "RadioTimer2"
        Me.RadioTimer2.Size = New System.Drawing.Size(31, 31)
        Me.RadioTimer2.TabIndex = 0
        Me.RadioTimer2.TabStop = true
        Me.RadioTimer2.Text = "T"
        Me.RadioTimer2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioTimer2.UseVisualStyleBackColor = true
        '
        'RadioBulb2
        '
        Me.RadioBulb2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioBulb2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBulb2.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioBulb2.Location = New System.Drawing.Point(41, 11)
        Me.RadioBulb2.Name = "RadioBulb2"
        Me.RadioBulb2.Size = New System.Drawing.Size(31, 31)
        Me.RadioBulb2.TabIndex = 1
        Me.RadioBulb2.TabStop = true
        Me.RadioBulb2.Text = "B"
        Me.RadioBulb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioBulb2.UseVisualStyleBackColor = true
        '
        'Panel2
        '
        Me.Panel2.AutoSize = true
        Me.Panel2.Controls.Add(Me.LabelUnitRF2)
        Me.Panel2.Controls.Add(Me.LabelUnitSS2)
        Me.Panel2.Controls.Add(Me.LabelUnitDly2)
        Me.Panel2.Controls.Add(Me.TextTRepeat2)
        Me.Panel2.Controls.Add(Me.TextTSpeed2)
        Me.Panel2.Controls.Add(Me.TextTDelay2)
        Me.Panel2.Controls.Add(Me.PictureWave2)
        Me.Panel2.Location = New System.Drawing.Point(111, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(338, 175)
        Me.Panel2.TabIndex = 18
        '
        'LabelUnitRF2
        '
        Me.LabelUnitRF2.AutoSize = true
        Me.LabelUnitRF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.LabelUnitRF2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitRF2.Location = New System.Drawing.Point(208, 143)
        Me.LabelUnitRF2.Name = "LabelUnitRF2"
        Me.LabelUnitRF2.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitRF2.TabIndex = 18
        Me.LabelUnitRF2.Text = "ms"
        '
        'LabelUnitSS2
        '
        Me.LabelUnitSS2.AutoSize = true
        Me.LabelUnitSS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.LabelUnitSS2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitSS2.Location = New System.Drawing.Point(208, 105)
        Me.LabelUnitSS2.Name = "LabelUnitSS2"
        Me.LabelUnitSS2.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitSS2.TabIndex = 18
        Me.LabelUnitSS2.Text = "ms"
        '
        'LabelUnitDly2
        '
        Me.LabelUnitDly2.AutoSize = true
        Me.LabelUnitDly2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelUnitDly2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitDly2.Location = New System.Drawing.Point(95, 106)
        Me.LabelUnitDly2.Name = "LabelUnitDly2"
        Me.LabelUnitDly2.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitDly2.TabIndex = 18
        Me.LabelUnitDly2.Text = "ms"
        '
        'TextTRepeat2
        '
        Me.TextTRepeat2.Location = New System.Drawing.Point(130, 139)
        Me.TextTRepeat2.Name = "TextTRepeat2"
        Me.TextTRepeat2.Size = New System.Drawing.Size(72, 19)
        Me.TextTRepeat2.TabIndex = 2
        '
        'TextTSpeed2
        '
        Me.TextTSpeed2.Location = New System.Drawing.Point(131, 102)
        Me.TextTSpeed2.Name = "TextTSpeed2"
        Me.TextTSpeed2.Size = New System.Drawing.Size(71, 19)
        Me.TextTSpeed2.TabIndex = 1
        '
        'TextTDelay2
        '
        Me.TextTDelay2.Location = New System.Drawing.Point(29, 103)
        Me.TextTDelay2.Name = "TextTDelay2"
        Me.TextTDelay2.Size = New System.Drawing.Size(61, 19)
        Me.TextTDelay2.TabIndex = 0
        Me.TextTDelay2.Text = "999.9"
        '
        'PictureWave2
        '
        Me.PictureWave2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureWave2.Image = My.Resources.Resources.wave_1S
        Me.PictureWave2.Location = New System.Drawing.Point(15, 0)
        Me.PictureWave2.Name = "PictureWave2"
        Me.PictureWave2.Size = New System.Drawing.Size(320, 172)
        Me.PictureWave2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureWave2.TabIndex = 17
        Me.PictureWave2.TabStop = false
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioUnitSec2)
        Me.GroupBox22.Controls.Add(Me.RadioUnitHz2)
        Me.GroupBox22.Controls.Add(Me.RadioUnitMSec2)
        Me.GroupBox22.Location = New System.Drawing.Point(460, 60)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(65, 83)
        Me.GroupBox22.TabIndex = 15
        Me.GroupBox22.TabStop = false
        Me.GroupBox22.Text = "Unit:"
        '
        'RadioUnitSec2
        '
        Me.RadioUnitSec2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioUnitSec2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioUnitSec2.Location = New System.Drawing.Point(15, 18)
        Me.RadioUnitSec2.Name = "RadioUnitSec2"
        Me.RadioUnitSec2.Size = New System.Drawing.Size(33, 19)
        Me.RadioUnitSec2.TabIndex = 0
        Me.RadioUnitSec2.TabStop = true
        Me.RadioUnitSec2.Text = "sec"
        Me.RadioUnitSec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioUnitSec2.UseVisualStyleBackColor = true
        '
        'RadioUnitHz2
        '
        Me.RadioUnitHz2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioUnitHz2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioUnitHz2.Location = New System.Drawing.Point(15, 56)
        Me.RadioUnitHz2.Name = "RadioUnitHz2"
        Me.RadioUnitHz2.Size = New System.Drawing.Size(33, 19)
        Me.RadioUnitHz2.TabIndex = 2
        Me.RadioUnitHz2.TabStop = true
        Me.RadioUnitHz2.Text = "Hz"
        Me.RadioUnitHz2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioUnitHz2.UseVisualStyleBackColor = true
        '
        'RadioUnitMSec2
        '
        Me.RadioUnitMSec2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioUnitMSec2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioUnitMSec2.Location = New System.Drawing.Point(15, 37)
        Me.RadioUnitMSec2.Name = "RadioUnitMSec2"
        Me.RadioUnitMSec2.Size = New System.Drawing.Size(33, 19)
        Me.RadioUnitMSec2.TabIndex = 1
        Me.RadioUnitMSec2.TabStop = true
        Me.RadioUnitMSec2.Text = "ms"
        Me.RadioUnitMSec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioUnitMSec2.UseVisualStyleBackColor = true
        '
        'ButtonSet2
        '
        Me.ButtonSet2.BackColor = System.Drawing.Color.Silver
        Me.ButtonSet2.Location = New System.Drawing.Point(460, 149)
        Me.ButtonSet2.Name = "ButtonSet2"
        Me.ButtonSet2.Size = New System.Drawing.Size(65, 44)
        Me.ButtonSet2.TabIndex = 2
        Me.ButtonSet2.Text = "Set"
        Me.ButtonSet2.UseVisualStyleBackColor = false
        '
        'NUDRepeatCount2
        '
        Me.NUDRepeatCount2.Location = New System.Drawing.Point(460, 35)
        Me.NUDRepeatCount2.Name = "NUDRepeatCount2"
        Me.NUDRepeatCount2.Size = New System.Drawing.Size(65, 19)
        Me.NUDRepeatCount2.TabIndex = 1
        Me.NUDRepeatCount2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(455, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Repeat Count:"
        '
        'CheckOpen2
        '
        Me.CheckOpen2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckOpen2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckOpen2.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOpen2.Location = New System.Drawing.Point(13, 55)
        Me.CheckOpen2.Name = "CheckOpen2"
        Me.CheckOpen2.Size = New System.Drawing.Size(92, 49)
        Me.CheckOpen2.TabIndex = 0
        Me.CheckOpen2.Text = "OPEN"
        Me.CheckOpen2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckOpen2.UseVisualStyleBackColor = true
        '
        'PictureOpen2
        '
        Me.PictureOpen2.Image = My.Resources.Resources.big_led_grn
        Me.PictureOpen2.Location = New System.Drawing.Point(12, 42)
        Me.PictureOpen2.Name = "PictureOpen2"
        Me.PictureOpen2.Size = New System.Drawing.Size(93, 9)
        Me.PictureOpen2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOpen2.TabIndex = 13
        Me.PictureOpen2.TabStop = false
        '
        'LabelCounter2
        '
        Me.LabelCounter2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.LabelCounter2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCounter2.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCounter2.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.LabelCounter2.Location = New System.Drawing.Point(12, 107)
        Me.LabelCounter2.Name = "LabelCounter2"
        Me.LabelCounter2.Size = New System.Drawing.Size(93, 19)
        Me.LabelCounter2.TabIndex = 3
        Me.LabelCounter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelShutterName2
        '
        Me.LabelShutterName2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelShutterName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelShutterName2.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelShutterName2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelShutterName2.Location = New System.Drawing.Point(12, 20)
        Me.LabelShutterName2.Name = "LabelShutterName2"
        Me.LabelShutterName2.Size = New System.Drawing.Size(93, 19)
        Me.LabelShutterName2.TabIndex = 3
        Me.LabelShutterName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = My.Resources.Resources.logo2
        Me.PictureBox1.Location = New System.Drawing.Point(452, 462)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(97, 37)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = false
        '
        'PictureInterlock
        '
        Me.PictureInterlock.Image = My.Resources.Resources.led_grn_on
        Me.PictureInterlock.Location = New System.Drawing.Point(23, 480)
        Me.PictureInterlock.Name = "PictureInterlock"
        Me.PictureInterlock.Size = New System.Drawing.Size(15, 8)
        Me.PictureInterlock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureInterlock.TabIndex = 8
        Me.PictureInterlock.TabStop = false
        '
        'LabelError
        '
        Me.LabelError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelError.ForeColor = System.Drawing.Color.Red
        Me.LabelError.Location = New System.Drawing.Point(12, 448)
        Me.LabelError.Name = "LabelError"
        Me.LabelError.Size = New System.Drawing.Size(419, 19)
        Me.LabelError.TabIndex = 15
        '
        'FormMain_Adv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 508)
        Me.ControlBox = false
        Me.Controls.Add(Me.LabelError)
        Me.Controls.Add(Me.ButtonUserDef)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.PictureInterlock)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStripA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStripA
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FormMain_Adv"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SSH-C2B Demo Software (Advanced Mode)"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        CType(Me.PictureWave1, System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox12.ResumeLayout(false)
        CType(Me.NUDRepeatCount1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureOpen1, System.ComponentModel.ISupportInitialize).EndInit
        Me.MenuStripA.ResumeLayout(false)
        Me.MenuStripA.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        CType(Me.PictureWave2, System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox22.ResumeLayout(false)
        CType(Me.NUDRepeatCount2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureOpen2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureInterlock, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelShutterName1 As System.Windows.Forms.Label
    Friend WithEvents PictureInterlock As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents TimerA As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStripA As System.Windows.Forms.MenuStrip
    Friend WithEvents MENUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureOpen1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckOpen1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimpleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioUnitSec1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUnitMSec1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUnitHz1 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonSet1 As System.Windows.Forms.Button
    Friend WithEvents NUDRepeatCount1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonUserDef As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCounter1 As System.Windows.Forms.Label
    Friend WithEvents RadioBulb1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTimer1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextTSpeed1 As System.Windows.Forms.TextBox
    Friend WithEvents TextTDelay1 As System.Windows.Forms.TextBox
    Friend WithEvents TextTRepeat1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureWave1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextTRepeat2 As System.Windows.Forms.TextBox
    Friend WithEvents TextTSpeed2 As System.Windows.Forms.TextBox
    Friend WithEvents TextTDelay2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureWave2 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioBulb2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTimer2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioUnitSec2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUnitHz2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUnitMSec2 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonSet2 As System.Windows.Forms.Button
    Friend WithEvents NUDRepeatCount2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckOpen2 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureOpen2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelCounter2 As System.Windows.Forms.Label
    Friend WithEvents LabelShutterName2 As System.Windows.Forms.Label
    Friend WithEvents ModeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModeSimpleA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModeAdvancedA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelUnitDly1 As System.Windows.Forms.Label
    Friend WithEvents LabelUnitDly2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnitRF1 As System.Windows.Forms.Label
    Friend WithEvents LabelUnitSS1 As System.Windows.Forms.Label
    Friend WithEvents LabelUnitRF2 As System.Windows.Forms.Label
    Friend WithEvents LabelUnitSS2 As System.Windows.Forms.Label
    Friend WithEvents LabelError As System.Windows.Forms.Label
    Friend WithEvents SettingsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
