<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Volume
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MicMaxVolTb = New System.Windows.Forms.TrackBar
        Me.MicStVolTb = New System.Windows.Forms.TrackBar
        Me.EffectMaxVolLb = New System.Windows.Forms.Label
        Me.MusicMaxVolTb = New System.Windows.Forms.TrackBar
        Me.EffectStVolLb = New System.Windows.Forms.Label
        Me.MicMaxVolLb = New System.Windows.Forms.Label
        Me.MusicStVolTb = New System.Windows.Forms.TrackBar
        Me.EffectMaxVolTb = New System.Windows.Forms.TrackBar
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.MicStVolLb = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.EffectStVolTb = New System.Windows.Forms.TrackBar
        Me.MusicMaxVolLb = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.MusicStVolLb = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.AutoKeyOff = New System.Windows.Forms.RadioButton
        Me.AutoKeyOn = New System.Windows.Forms.RadioButton
        Me.AutoKeyModify = New System.Windows.Forms.Button
        Me.AutoKeySure = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.AutoKeyModifyText = New System.Windows.Forms.TextBox
        Me.AutoKeyText = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RecRevVolPhase = New System.Windows.Forms.Label
        Me.RecRevVol = New System.Windows.Forms.TrackBar
        Me.RecRevVolLable = New System.Windows.Forms.Label
        Me.RecEchoVolPhase = New System.Windows.Forms.Label
        Me.RecEchoVolLable = New System.Windows.Forms.Label
        Me.RecMicVolPhase = New System.Windows.Forms.Label
        Me.RecMicVolLable = New System.Windows.Forms.Label
        Me.RecMusicVolPhase = New System.Windows.Forms.Label
        Me.RecMusicVolLable = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.RecEchoVol = New System.Windows.Forms.TrackBar
        Me.RecMicVol = New System.Windows.Forms.TrackBar
        Me.RecMusicVol = New System.Windows.Forms.TrackBar
        Me.GroupBox1.SuspendLayout()
        CType(Me.MicMaxVolTb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MicStVolTb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicMaxVolTb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicStVolTb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EffectMaxVolTb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EffectStVolTb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.RecRevVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecEchoVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecMicVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecMusicVol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MicMaxVolTb)
        Me.GroupBox1.Controls.Add(Me.MicStVolTb)
        Me.GroupBox1.Controls.Add(Me.EffectMaxVolLb)
        Me.GroupBox1.Controls.Add(Me.MusicMaxVolTb)
        Me.GroupBox1.Controls.Add(Me.EffectStVolLb)
        Me.GroupBox1.Controls.Add(Me.MicMaxVolLb)
        Me.GroupBox1.Controls.Add(Me.MusicStVolTb)
        Me.GroupBox1.Controls.Add(Me.EffectMaxVolTb)
        Me.GroupBox1.Controls.Add(Me.Label93)
        Me.GroupBox1.Controls.Add(Me.Label144)
        Me.GroupBox1.Controls.Add(Me.MicStVolLb)
        Me.GroupBox1.Controls.Add(Me.Label129)
        Me.GroupBox1.Controls.Add(Me.EffectStVolTb)
        Me.GroupBox1.Controls.Add(Me.MusicMaxVolLb)
        Me.GroupBox1.Controls.Add(Me.Label124)
        Me.GroupBox1.Controls.Add(Me.MusicStVolLb)
        Me.GroupBox1.Controls.Add(Me.Label121)
        Me.GroupBox1.Controls.Add(Me.Label122)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 280)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "系统音量限制"
        '
        'MicMaxVolTb
        '
        Me.MicMaxVolTb.BackColor = System.Drawing.SystemColors.Control
        Me.MicMaxVolTb.LargeChange = 1
        Me.MicMaxVolTb.Location = New System.Drawing.Point(107, 139)
        Me.MicMaxVolTb.Maximum = 84
        Me.MicMaxVolTb.Name = "MicMaxVolTb"
        Me.MicMaxVolTb.Size = New System.Drawing.Size(300, 45)
        Me.MicMaxVolTb.TabIndex = 188
        Me.MicMaxVolTb.Tag = "6"
        Me.MicMaxVolTb.TickFrequency = 10
        Me.MicMaxVolTb.TickStyle = System.Windows.Forms.TickStyle.None
        Me.MicMaxVolTb.Value = 84
        '
        'MicStVolTb
        '
        Me.MicStVolTb.BackColor = System.Drawing.SystemColors.Control
        Me.MicStVolTb.LargeChange = 1
        Me.MicStVolTb.Location = New System.Drawing.Point(107, 98)
        Me.MicStVolTb.Maximum = 84
        Me.MicStVolTb.Name = "MicStVolTb"
        Me.MicStVolTb.Size = New System.Drawing.Size(300, 45)
        Me.MicStVolTb.TabIndex = 187
        Me.MicStVolTb.Tag = "5"
        Me.MicStVolTb.TickFrequency = 10
        Me.MicStVolTb.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'EffectMaxVolLb
        '
        Me.EffectMaxVolLb.AutoSize = True
        Me.EffectMaxVolLb.Location = New System.Drawing.Point(413, 235)
        Me.EffectMaxVolLb.Name = "EffectMaxVolLb"
        Me.EffectMaxVolLb.Size = New System.Drawing.Size(17, 12)
        Me.EffectMaxVolLb.TabIndex = 201
        Me.EffectMaxVolLb.Text = "70"
        '
        'MusicMaxVolTb
        '
        Me.MusicMaxVolTb.BackColor = System.Drawing.SystemColors.Control
        Me.MusicMaxVolTb.LargeChange = 1
        Me.MusicMaxVolTb.Location = New System.Drawing.Point(107, 59)
        Me.MusicMaxVolTb.Maximum = 84
        Me.MusicMaxVolTb.Name = "MusicMaxVolTb"
        Me.MusicMaxVolTb.Size = New System.Drawing.Size(300, 45)
        Me.MusicMaxVolTb.TabIndex = 185
        Me.MusicMaxVolTb.Tag = "4"
        Me.MusicMaxVolTb.TickFrequency = 10
        Me.MusicMaxVolTb.TickStyle = System.Windows.Forms.TickStyle.None
        Me.MusicMaxVolTb.Value = 84
        '
        'EffectStVolLb
        '
        Me.EffectStVolLb.AutoSize = True
        Me.EffectStVolLb.Location = New System.Drawing.Point(413, 192)
        Me.EffectStVolLb.Name = "EffectStVolLb"
        Me.EffectStVolLb.Size = New System.Drawing.Size(11, 12)
        Me.EffectStVolLb.TabIndex = 200
        Me.EffectStVolLb.Text = "0"
        '
        'MicMaxVolLb
        '
        Me.MicMaxVolLb.AutoSize = True
        Me.MicMaxVolLb.Location = New System.Drawing.Point(413, 144)
        Me.MicMaxVolLb.Name = "MicMaxVolLb"
        Me.MicMaxVolLb.Size = New System.Drawing.Size(17, 12)
        Me.MicMaxVolLb.TabIndex = 199
        Me.MicMaxVolLb.Text = "84"
        '
        'MusicStVolTb
        '
        Me.MusicStVolTb.BackColor = System.Drawing.SystemColors.Control
        Me.MusicStVolTb.LargeChange = 1
        Me.MusicStVolTb.Location = New System.Drawing.Point(107, 19)
        Me.MusicStVolTb.Maximum = 84
        Me.MusicStVolTb.Name = "MusicStVolTb"
        Me.MusicStVolTb.Size = New System.Drawing.Size(300, 45)
        Me.MusicStVolTb.TabIndex = 186
        Me.MusicStVolTb.Tag = "3"
        Me.MusicStVolTb.TickFrequency = 10
        Me.MusicStVolTb.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'EffectMaxVolTb
        '
        Me.EffectMaxVolTb.BackColor = System.Drawing.SystemColors.Control
        Me.EffectMaxVolTb.LargeChange = 1
        Me.EffectMaxVolTb.Location = New System.Drawing.Point(107, 229)
        Me.EffectMaxVolTb.Maximum = 70
        Me.EffectMaxVolTb.Name = "EffectMaxVolTb"
        Me.EffectMaxVolTb.Size = New System.Drawing.Size(300, 45)
        Me.EffectMaxVolTb.TabIndex = 184
        Me.EffectMaxVolTb.Tag = "8"
        Me.EffectMaxVolTb.TickFrequency = 10
        Me.EffectMaxVolTb.TickStyle = System.Windows.Forms.TickStyle.None
        Me.EffectMaxVolTb.Value = 70
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(22, 23)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(89, 12)
        Me.Label93.TabIndex = 192
        Me.Label93.Text = "音乐起始音量："
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(22, 235)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(89, 12)
        Me.Label144.TabIndex = 193
        Me.Label144.Text = "效果最大音量："
        '
        'MicStVolLb
        '
        Me.MicStVolLb.AutoSize = True
        Me.MicStVolLb.Location = New System.Drawing.Point(413, 103)
        Me.MicStVolLb.Name = "MicStVolLb"
        Me.MicStVolLb.Size = New System.Drawing.Size(11, 12)
        Me.MicStVolLb.TabIndex = 198
        Me.MicStVolLb.Text = "0"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(22, 192)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(89, 12)
        Me.Label129.TabIndex = 189
        Me.Label129.Text = "效果起始音量："
        '
        'EffectStVolTb
        '
        Me.EffectStVolTb.BackColor = System.Drawing.SystemColors.Control
        Me.EffectStVolTb.LargeChange = 1
        Me.EffectStVolTb.Location = New System.Drawing.Point(107, 186)
        Me.EffectStVolTb.Maximum = 70
        Me.EffectStVolTb.Name = "EffectStVolTb"
        Me.EffectStVolTb.Size = New System.Drawing.Size(300, 45)
        Me.EffectStVolTb.TabIndex = 183
        Me.EffectStVolTb.Tag = "7"
        Me.EffectStVolTb.TickFrequency = 10
        Me.EffectStVolTb.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicMaxVolLb
        '
        Me.MusicMaxVolLb.AutoSize = True
        Me.MusicMaxVolLb.Location = New System.Drawing.Point(413, 59)
        Me.MusicMaxVolLb.Name = "MusicMaxVolLb"
        Me.MusicMaxVolLb.Size = New System.Drawing.Size(17, 12)
        Me.MusicMaxVolLb.TabIndex = 196
        Me.MusicMaxVolLb.Text = "84"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(22, 59)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(89, 12)
        Me.Label124.TabIndex = 191
        Me.Label124.Text = "音乐最大音量："
        '
        'MusicStVolLb
        '
        Me.MusicStVolLb.AutoSize = True
        Me.MusicStVolLb.Location = New System.Drawing.Point(413, 20)
        Me.MusicStVolLb.Name = "MusicStVolLb"
        Me.MusicStVolLb.Size = New System.Drawing.Size(11, 12)
        Me.MusicStVolLb.TabIndex = 197
        Me.MusicStVolLb.Text = "0"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(22, 105)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(89, 12)
        Me.Label121.TabIndex = 195
        Me.Label121.Text = "话筒起始音量："
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(22, 146)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(89, 12)
        Me.Label122.TabIndex = 190
        Me.Label122.Text = "话筒最大音量："
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(339, 279)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(0, 12)
        Me.Label112.TabIndex = 194
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AutoKeyOff)
        Me.GroupBox2.Controls.Add(Me.AutoKeyOn)
        Me.GroupBox2.Controls.Add(Me.AutoKeyModify)
        Me.GroupBox2.Controls.Add(Me.AutoKeySure)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.AutoKeyModifyText)
        Me.GroupBox2.Controls.Add(Me.AutoKeyText)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 319)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 124)
        Me.GroupBox2.TabIndex = 195
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "自动键盘锁"
        '
        'AutoKeyOff
        '
        Me.AutoKeyOff.AutoSize = True
        Me.AutoKeyOff.Checked = True
        Me.AutoKeyOff.Enabled = False
        Me.AutoKeyOff.Location = New System.Drawing.Point(377, 39)
        Me.AutoKeyOff.Name = "AutoKeyOff"
        Me.AutoKeyOff.Size = New System.Drawing.Size(47, 16)
        Me.AutoKeyOff.TabIndex = 3
        Me.AutoKeyOff.TabStop = True
        Me.AutoKeyOff.Text = "禁用"
        Me.AutoKeyOff.UseVisualStyleBackColor = True
        '
        'AutoKeyOn
        '
        Me.AutoKeyOn.AutoSize = True
        Me.AutoKeyOn.Enabled = False
        Me.AutoKeyOn.Location = New System.Drawing.Point(303, 39)
        Me.AutoKeyOn.Name = "AutoKeyOn"
        Me.AutoKeyOn.Size = New System.Drawing.Size(47, 16)
        Me.AutoKeyOn.TabIndex = 3
        Me.AutoKeyOn.Text = "开启"
        Me.AutoKeyOn.UseVisualStyleBackColor = True
        '
        'AutoKeyModify
        '
        Me.AutoKeyModify.Enabled = False
        Me.AutoKeyModify.Location = New System.Drawing.Point(202, 75)
        Me.AutoKeyModify.Name = "AutoKeyModify"
        Me.AutoKeyModify.Size = New System.Drawing.Size(75, 23)
        Me.AutoKeyModify.TabIndex = 2
        Me.AutoKeyModify.Text = "修改"
        Me.AutoKeyModify.UseVisualStyleBackColor = True
        '
        'AutoKeySure
        '
        Me.AutoKeySure.Location = New System.Drawing.Point(202, 36)
        Me.AutoKeySure.Name = "AutoKeySure"
        Me.AutoKeySure.Size = New System.Drawing.Size(75, 23)
        Me.AutoKeySure.TabIndex = 2
        Me.AutoKeySure.Text = "确定"
        Me.AutoKeySure.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "修改密码："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "密码："
        '
        'AutoKeyModifyText
        '
        Me.AutoKeyModifyText.Enabled = False
        Me.AutoKeyModifyText.Location = New System.Drawing.Point(81, 75)
        Me.AutoKeyModifyText.MaxLength = 4
        Me.AutoKeyModifyText.Name = "AutoKeyModifyText"
        Me.AutoKeyModifyText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.AutoKeyModifyText.Size = New System.Drawing.Size(99, 21)
        Me.AutoKeyModifyText.TabIndex = 0
        '
        'AutoKeyText
        '
        Me.AutoKeyText.Location = New System.Drawing.Point(81, 38)
        Me.AutoKeyText.MaxLength = 4
        Me.AutoKeyText.Name = "AutoKeyText"
        Me.AutoKeyText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.AutoKeyText.Size = New System.Drawing.Size(99, 21)
        Me.AutoKeyText.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.RecRevVolPhase)
        Me.GroupBox3.Controls.Add(Me.RecRevVol)
        Me.GroupBox3.Controls.Add(Me.RecRevVolLable)
        Me.GroupBox3.Controls.Add(Me.RecEchoVolPhase)
        Me.GroupBox3.Controls.Add(Me.RecEchoVolLable)
        Me.GroupBox3.Controls.Add(Me.RecMicVolPhase)
        Me.GroupBox3.Controls.Add(Me.RecMicVolLable)
        Me.GroupBox3.Controls.Add(Me.RecMusicVolPhase)
        Me.GroupBox3.Controls.Add(Me.RecMusicVolLable)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.RecEchoVol)
        Me.GroupBox3.Controls.Add(Me.RecMicVol)
        Me.GroupBox3.Controls.Add(Me.RecMusicVol)
        Me.GroupBox3.Location = New System.Drawing.Point(479, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 280)
        Me.GroupBox3.TabIndex = 323
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "录音输出音量控制"
        '
        'RecRevVolPhase
        '
        Me.RecRevVolPhase.AutoSize = True
        Me.RecRevVolPhase.BackColor = System.Drawing.Color.Transparent
        Me.RecRevVolPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RecRevVolPhase.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RecRevVolPhase.Location = New System.Drawing.Point(157, 156)
        Me.RecRevVolPhase.Name = "RecRevVolPhase"
        Me.RecRevVolPhase.Size = New System.Drawing.Size(16, 16)
        Me.RecRevVolPhase.TabIndex = 314
        Me.RecRevVolPhase.Text = "-"
        '
        'RecRevVol
        '
        Me.RecRevVol.BackColor = System.Drawing.SystemColors.Control
        Me.RecRevVol.LargeChange = 1
        Me.RecRevVol.Location = New System.Drawing.Point(14, 153)
        Me.RecRevVol.Name = "RecRevVol"
        Me.RecRevVol.Size = New System.Drawing.Size(146, 45)
        Me.RecRevVol.TabIndex = 307
        Me.RecRevVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'RecRevVolLable
        '
        Me.RecRevVolLable.AutoSize = True
        Me.RecRevVolLable.BackColor = System.Drawing.Color.Transparent
        Me.RecRevVolLable.Location = New System.Drawing.Point(157, 144)
        Me.RecRevVolLable.Name = "RecRevVolLable"
        Me.RecRevVolLable.Size = New System.Drawing.Size(17, 12)
        Me.RecRevVolLable.TabIndex = 315
        Me.RecRevVolLable.Text = "0%"
        '
        'RecEchoVolPhase
        '
        Me.RecEchoVolPhase.AutoSize = True
        Me.RecEchoVolPhase.BackColor = System.Drawing.Color.Transparent
        Me.RecEchoVolPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RecEchoVolPhase.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RecEchoVolPhase.Location = New System.Drawing.Point(157, 117)
        Me.RecEchoVolPhase.Name = "RecEchoVolPhase"
        Me.RecEchoVolPhase.Size = New System.Drawing.Size(16, 16)
        Me.RecEchoVolPhase.TabIndex = 316
        Me.RecEchoVolPhase.Text = "-"
        '
        'RecEchoVolLable
        '
        Me.RecEchoVolLable.AutoSize = True
        Me.RecEchoVolLable.BackColor = System.Drawing.Color.Transparent
        Me.RecEchoVolLable.Location = New System.Drawing.Point(157, 105)
        Me.RecEchoVolLable.Name = "RecEchoVolLable"
        Me.RecEchoVolLable.Size = New System.Drawing.Size(17, 12)
        Me.RecEchoVolLable.TabIndex = 320
        Me.RecEchoVolLable.Text = "0%"
        '
        'RecMicVolPhase
        '
        Me.RecMicVolPhase.AutoSize = True
        Me.RecMicVolPhase.BackColor = System.Drawing.Color.Transparent
        Me.RecMicVolPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RecMicVolPhase.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RecMicVolPhase.Location = New System.Drawing.Point(157, 80)
        Me.RecMicVolPhase.Name = "RecMicVolPhase"
        Me.RecMicVolPhase.Size = New System.Drawing.Size(16, 16)
        Me.RecMicVolPhase.TabIndex = 321
        Me.RecMicVolPhase.Text = "-"
        '
        'RecMicVolLable
        '
        Me.RecMicVolLable.AutoSize = True
        Me.RecMicVolLable.BackColor = System.Drawing.Color.Transparent
        Me.RecMicVolLable.Location = New System.Drawing.Point(157, 68)
        Me.RecMicVolLable.Name = "RecMicVolLable"
        Me.RecMicVolLable.Size = New System.Drawing.Size(17, 12)
        Me.RecMicVolLable.TabIndex = 319
        Me.RecMicVolLable.Text = "0%"
        '
        'RecMusicVolPhase
        '
        Me.RecMusicVolPhase.AutoSize = True
        Me.RecMusicVolPhase.BackColor = System.Drawing.Color.Transparent
        Me.RecMusicVolPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RecMusicVolPhase.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RecMusicVolPhase.Location = New System.Drawing.Point(157, 42)
        Me.RecMusicVolPhase.Name = "RecMusicVolPhase"
        Me.RecMusicVolPhase.Size = New System.Drawing.Size(16, 16)
        Me.RecMusicVolPhase.TabIndex = 317
        Me.RecMusicVolPhase.Text = "-"
        '
        'RecMusicVolLable
        '
        Me.RecMusicVolLable.AutoSize = True
        Me.RecMusicVolLable.BackColor = System.Drawing.Color.Transparent
        Me.RecMusicVolLable.Location = New System.Drawing.Point(157, 30)
        Me.RecMusicVolLable.Name = "RecMusicVolLable"
        Me.RecMusicVolLable.Size = New System.Drawing.Size(17, 12)
        Me.RecMusicVolLable.TabIndex = 318
        Me.RecMusicVolLable.Text = "0%"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(20, 139)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 12)
        Me.Label18.TabIndex = 312
        Me.Label18.Text = "混响效果音量："
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(20, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 12)
        Me.Label19.TabIndex = 311
        Me.Label19.Text = "回声效果音量："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(20, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 313
        Me.Label20.Text = "直达声音量："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(20, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 310
        Me.Label21.Text = "音乐音量："
        '
        'RecEchoVol
        '
        Me.RecEchoVol.BackColor = System.Drawing.SystemColors.Control
        Me.RecEchoVol.LargeChange = 1
        Me.RecEchoVol.Location = New System.Drawing.Point(14, 114)
        Me.RecEchoVol.Name = "RecEchoVol"
        Me.RecEchoVol.Size = New System.Drawing.Size(146, 45)
        Me.RecEchoVol.TabIndex = 306
        Me.RecEchoVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'RecMicVol
        '
        Me.RecMicVol.BackColor = System.Drawing.SystemColors.Control
        Me.RecMicVol.LargeChange = 1
        Me.RecMicVol.Location = New System.Drawing.Point(14, 76)
        Me.RecMicVol.Name = "RecMicVol"
        Me.RecMicVol.Size = New System.Drawing.Size(146, 45)
        Me.RecMicVol.TabIndex = 309
        Me.RecMicVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'RecMusicVol
        '
        Me.RecMusicVol.BackColor = System.Drawing.SystemColors.Control
        Me.RecMusicVol.LargeChange = 1
        Me.RecMusicVol.Location = New System.Drawing.Point(14, 38)
        Me.RecMusicVol.Name = "RecMusicVol"
        Me.RecMusicVol.Size = New System.Drawing.Size(146, 45)
        Me.RecMusicVol.TabIndex = 308
        Me.RecMusicVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Volume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 466)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label112)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Volume"
        Me.Text = "音量面板"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.MicMaxVolTb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MicStVolTb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicMaxVolTb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicStVolTb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EffectMaxVolTb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EffectStVolTb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.RecRevVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecEchoVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecMicVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecMusicVol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EffectMaxVolLb As System.Windows.Forms.Label
    Friend WithEvents MusicMaxVolTb As System.Windows.Forms.TrackBar
    Friend WithEvents EffectStVolLb As System.Windows.Forms.Label
    Friend WithEvents MicMaxVolLb As System.Windows.Forms.Label
    Friend WithEvents MusicStVolTb As System.Windows.Forms.TrackBar
    Friend WithEvents EffectMaxVolTb As System.Windows.Forms.TrackBar
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents MicStVolLb As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents EffectStVolTb As System.Windows.Forms.TrackBar
    Friend WithEvents MusicMaxVolLb As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents MusicStVolLb As System.Windows.Forms.Label
    Friend WithEvents MicMaxVolTb As System.Windows.Forms.TrackBar
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents MicStVolTb As System.Windows.Forms.TrackBar
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AutoKeyModifyText As System.Windows.Forms.TextBox
    Friend WithEvents AutoKeyText As System.Windows.Forms.TextBox
    Friend WithEvents AutoKeyOff As System.Windows.Forms.RadioButton
    Friend WithEvents AutoKeyOn As System.Windows.Forms.RadioButton
    Friend WithEvents AutoKeyModify As System.Windows.Forms.Button
    Friend WithEvents AutoKeySure As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RecRevVolPhase As System.Windows.Forms.Label
    Friend WithEvents RecRevVol As System.Windows.Forms.TrackBar
    Friend WithEvents RecRevVolLable As System.Windows.Forms.Label
    Friend WithEvents RecEchoVolPhase As System.Windows.Forms.Label
    Friend WithEvents RecEchoVolLable As System.Windows.Forms.Label
    Friend WithEvents RecMicVolPhase As System.Windows.Forms.Label
    Friend WithEvents RecMicVolLable As System.Windows.Forms.Label
    Friend WithEvents RecMusicVolPhase As System.Windows.Forms.Label
    Friend WithEvents RecMusicVolLable As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents RecEchoVol As System.Windows.Forms.TrackBar
    Friend WithEvents RecMicVol As System.Windows.Forms.TrackBar
    Friend WithEvents RecMusicVol As System.Windows.Forms.TrackBar
End Class
