<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserDef
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserDef))
        Me.ComboShutterNo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextVp = New System.Windows.Forms.TextBox()
        Me.TextTcp = New System.Windows.Forms.TextBox()
        Me.TextTop = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboShutterType = New System.Windows.Forms.ComboBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.PictureWave = New System.Windows.Forms.PictureBox()
        Me.TextVoh = New System.Windows.Forms.TextBox()
        Me.LabelUnitVoh = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelUnitTcp = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonSelect2 = New System.Windows.Forms.Button()
        Me.ButtonSelect1 = New System.Windows.Forms.Button()
        Me.LabelError = New System.Windows.Forms.Label()
        CType(Me.PictureWave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboShutterNo
        '
        Me.ComboShutterNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboShutterNo.FormattingEnabled = True
        Me.ComboShutterNo.Items.AddRange(New Object() {"5", "6", "7"})
        Me.ComboShutterNo.Location = New System.Drawing.Point(78, 6)
        Me.ComboShutterNo.Name = "ComboShutterNo"
        Me.ComboShutterNo.Size = New System.Drawing.Size(52, 20)
        Me.ComboShutterNo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ShutterNo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name:"
        '
        'TextName
        '
        Me.TextName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextName.Location = New System.Drawing.Point(46, 12)
        Me.TextName.MaxLength = 7
        Me.TextName.Name = "TextName"
        Me.TextName.Size = New System.Drawing.Size(100, 19)
        Me.TextName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(295, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "V"
        '
        'TextVp
        '
        Me.TextVp.Location = New System.Drawing.Point(252, 57)
        Me.TextVp.MaxLength = 2
        Me.TextVp.Name = "TextVp"
        Me.TextVp.Size = New System.Drawing.Size(39, 19)
        Me.TextVp.TabIndex = 1
        '
        'TextTcp
        '
        Me.TextTcp.Location = New System.Drawing.Point(254, 199)
        Me.TextTcp.MaxLength = 5
        Me.TextTcp.Name = "TextTcp"
        Me.TextTcp.Size = New System.Drawing.Size(49, 19)
        Me.TextTcp.TabIndex = 3
        '
        'TextTop
        '
        Me.TextTop.Location = New System.Drawing.Point(145, 147)
        Me.TextTop.MaxLength = 5
        Me.TextTop.Name = "TextTop"
        Me.TextTop.Size = New System.Drawing.Size(49, 19)
        Me.TextTop.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(165, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Type :"
        '
        'ComboShutterType
        '
        Me.ComboShutterType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboShutterType.FormattingEnabled = True
        Me.ComboShutterType.Items.AddRange(New Object() {"TYPE-A", "TYPE-B"})
        Me.ComboShutterType.Location = New System.Drawing.Point(204, 12)
        Me.ComboShutterType.Name = "ComboShutterType"
        Me.ComboShutterType.Size = New System.Drawing.Size(100, 20)
        Me.ComboShutterType.TabIndex = 2
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(137, 5)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(51, 23)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.Text = " Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(293, 359)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(66, 23)
        Me.ButtonClose.TabIndex = 4
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'PictureWave
        '
        Me.PictureWave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureWave.Image = My.Resources.Resources.wave_2N
        Me.PictureWave.Location = New System.Drawing.Point(3, 0)
        Me.PictureWave.Name = "PictureWave"
        Me.PictureWave.Size = New System.Drawing.Size(326, 228)
        Me.PictureWave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureWave.TabIndex = 5
        Me.PictureWave.TabStop = False
        '
        'TextVoh
        '
        Me.TextVoh.Location = New System.Drawing.Point(252, 82)
        Me.TextVoh.MaxLength = 2
        Me.TextVoh.Name = "TextVoh"
        Me.TextVoh.Size = New System.Drawing.Size(39, 19)
        Me.TextVoh.TabIndex = 2
        '
        'LabelUnitVoh
        '
        Me.LabelUnitVoh.AutoSize = True
        Me.LabelUnitVoh.BackColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnitVoh.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitVoh.Location = New System.Drawing.Point(295, 85)
        Me.LabelUnitVoh.Name = "LabelUnitVoh"
        Me.LabelUnitVoh.Size = New System.Drawing.Size(13, 12)
        Me.LabelUnitVoh.TabIndex = 1
        Me.LabelUnitVoh.Text = "V"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Location = New System.Drawing.Point(200, 150)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "ms"
        '
        'LabelUnitTcp
        '
        Me.LabelUnitTcp.AutoSize = True
        Me.LabelUnitTcp.BackColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnitTcp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelUnitTcp.Location = New System.Drawing.Point(305, 202)
        Me.LabelUnitTcp.Name = "LabelUnitTcp"
        Me.LabelUnitTcp.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitTcp.TabIndex = 1
        Me.LabelUnitTcp.Text = "ms"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.TextVp)
        Me.Panel1.Controls.Add(Me.LabelUnitVoh)
        Me.Panel1.Controls.Add(Me.TextTop)
        Me.Panel1.Controls.Add(Me.LabelUnitTcp)
        Me.Panel1.Controls.Add(Me.TextVoh)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.TextTcp)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.PictureWave)
        Me.Panel1.Location = New System.Drawing.Point(11, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 231)
        Me.Panel1.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.ComboShutterType)
        Me.GroupBox1.Controls.Add(Me.TextName)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 280)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonSelect2)
        Me.GroupBox2.Controls.Add(Me.ButtonSelect1)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 346)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(142, 46)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select for:"
        '
        'ButtonSelect2
        '
        Me.ButtonSelect2.Location = New System.Drawing.Point(79, 17)
        Me.ButtonSelect2.Name = "ButtonSelect2"
        Me.ButtonSelect2.Size = New System.Drawing.Size(39, 23)
        Me.ButtonSelect2.TabIndex = 0
        Me.ButtonSelect2.Text = "ch.2"
        Me.ButtonSelect2.UseVisualStyleBackColor = True
        '
        'ButtonSelect1
        '
        Me.ButtonSelect1.Location = New System.Drawing.Point(24, 17)
        Me.ButtonSelect1.Name = "ButtonSelect1"
        Me.ButtonSelect1.Size = New System.Drawing.Size(39, 23)
        Me.ButtonSelect1.TabIndex = 0
        Me.ButtonSelect1.Text = "ch.1"
        Me.ButtonSelect1.UseVisualStyleBackColor = True
        '
        'LabelError
        '
        Me.LabelError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelError.ForeColor = System.Drawing.Color.Red
        Me.LabelError.Location = New System.Drawing.Point(12, 319)
        Me.LabelError.Name = "LabelError"
        Me.LabelError.Size = New System.Drawing.Size(355, 19)
        Me.LabelError.TabIndex = 15
        '
        'FormUserDef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelError)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboShutterNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUserDef"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SSH-C2B Demo Software (UserDef)"
        CType(Me.PictureWave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboShutterNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextVp As System.Windows.Forms.TextBox
    Friend WithEvents TextTcp As System.Windows.Forms.TextBox
    Friend WithEvents TextTop As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboShutterType As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents PictureWave As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents TextVoh As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnitVoh As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelUnitTcp As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelect2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSelect1 As System.Windows.Forms.Button
    Friend WithEvents LabelError As System.Windows.Forms.Label

End Class
