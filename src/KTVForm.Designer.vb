<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KTVForm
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
    '只创建代码用到的控件；其余声明的控件不在任何页面上。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tabcontol = New DevComponents.DotNetBar.SuperTabControl
        Me.输入 = New DevComponents.DotNetBar.SuperTabItem
        Me.MusicPic = New System.Windows.Forms.PictureBox
        Me.EQFreq1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.EQQ1 = New System.Windows.Forms.Label
        Me.MusicFreqEQ1 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ1 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ1 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar1 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ2 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ2 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ2 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar2 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ3 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ3 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ3 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar3 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ4 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ4 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ4 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar4 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ5 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ5 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ5 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar5 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ6 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ6 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ6 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar6 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ7 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ7 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ7 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar7 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ8 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ8 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ8 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar8 = New System.Windows.Forms.TrackBar
        Me.MusicFreqEQ9 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainEQ9 = New System.Windows.Forms.DomainUpDown
        Me.MusicQEQ9 = New System.Windows.Forms.DomainUpDown
        Me.MusicGainTraBar9 = New System.Windows.Forms.TrackBar
        Me.EQBypassMusic = New DevComponents.DotNetBar.ButtonX
        Me.EQResetMusic = New DevComponents.DotNetBar.ButtonX
        Me.Label15 = New System.Windows.Forms.Label
        Me.Mode = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.MusicLimiterThrehold = New System.Windows.Forms.TrackBar
        Me.MusicLimiterThreholdLable = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.MusicLimiterAttTime = New System.Windows.Forms.TrackBar
        Me.MusicLimiterAttTimeLable = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.MusicLimiterDecayTime = New System.Windows.Forms.TrackBar
        Me.MusicLimiterDecayTimeLable = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DELAY_INA = New System.Windows.Forms.TrackBar
        Me.DELAY_INAL = New System.Windows.Forms.Label
        Me.高音 = New DevComponents.DotNetBar.SuperTabItem
        Me.HiPic = New System.Windows.Forms.PictureBox
        Me.Label540 = New System.Windows.Forms.Label
        Me.Label519 = New System.Windows.Forms.Label
        Me.Label534 = New System.Windows.Forms.Label
        Me.SurFreqEQ1 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ1 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ1 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar1 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ2 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ2 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ2 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar2 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ3 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ3 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ3 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar3 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ4 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ4 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ4 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar4 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ5 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ5 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ5 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar5 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ6 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ6 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ6 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar6 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ7 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ7 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ7 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar7 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ8 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ8 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ8 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar8 = New System.Windows.Forms.TrackBar
        Me.SurFreqEQ9 = New System.Windows.Forms.DomainUpDown
        Me.SurGainEQ9 = New System.Windows.Forms.DomainUpDown
        Me.SurQEQ9 = New System.Windows.Forms.DomainUpDown
        Me.SurTrackBar9 = New System.Windows.Forms.TrackBar
        Me.EQBypassSur = New DevComponents.DotNetBar.ButtonX
        Me.EQResetSur = New DevComponents.DotNetBar.ButtonX
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label840 = New System.Windows.Forms.Label
        Me.HPF_INA = New System.Windows.Forms.TrackBar
        Me.HPF_INAL = New System.Windows.Forms.Label
        Me.Label271 = New System.Windows.Forms.Label
        Me.HPF_INAT = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label268 = New System.Windows.Forms.Label
        Me.TH_OUT1 = New System.Windows.Forms.TrackBar
        Me.TH_OUT1L = New System.Windows.Forms.Label
        Me.Label267 = New System.Windows.Forms.Label
        Me.AT_OUT1 = New System.Windows.Forms.TrackBar
        Me.AT_OUT1L = New System.Windows.Forms.Label
        Me.Label259 = New System.Windows.Forms.Label
        Me.DECAY_OUT1 = New System.Windows.Forms.TrackBar
        Me.DECAY_OUT1L = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.MUTE_OUT1 = New System.Windows.Forms.Button
        Me.PHASE_OUT1 = New System.Windows.Forms.Button
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem
        Me.LoPic = New System.Windows.Forms.PictureBox
        Me.Label780 = New System.Windows.Forms.Label
        Me.Label773 = New System.Windows.Forms.Label
        Me.Label779 = New System.Windows.Forms.Label
        Me.FREQ_OUT21 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT21 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT21 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB21 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT22 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT22 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT22 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB22 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT23 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT23 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT23 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB23 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT24 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT24 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT24 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB24 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT25 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT25 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT25 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB25 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT26 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT26 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT26 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB26 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT27 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT27 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT27 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB27 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT28 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT28 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT28 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB28 = New System.Windows.Forms.TrackBar
        Me.FREQ_OUT29 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUT29 = New System.Windows.Forms.DomainUpDown
        Me.Q_OUT29 = New System.Windows.Forms.DomainUpDown
        Me.GAIN_OUTTB29 = New System.Windows.Forms.TrackBar
        Me.BYPASS_OUT2 = New DevComponents.DotNetBar.ButtonX
        Me.RESET_OUT2 = New DevComponents.DotNetBar.ButtonX
        Me.Label115 = New System.Windows.Forms.Label
        Me.Location1 = New System.Windows.Forms.ComboBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.SubMode = New System.Windows.Forms.ComboBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Label740 = New System.Windows.Forms.Label
        Me.HPF_OUT2 = New System.Windows.Forms.TrackBar
        Me.HPF_OUT2L = New System.Windows.Forms.Label
        Me.Label736 = New System.Windows.Forms.Label
        Me.HPF_OUT2T = New System.Windows.Forms.ComboBox
        Me.Label839 = New System.Windows.Forms.Label
        Me.LPF_INA = New System.Windows.Forms.TrackBar
        Me.LPF_INAL = New System.Windows.Forms.Label
        Me.Label261 = New System.Windows.Forms.Label
        Me.LPF_INAT = New System.Windows.Forms.ComboBox
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Label786 = New System.Windows.Forms.Label
        Me.TH_OUT2 = New System.Windows.Forms.TrackBar
        Me.TH_OUT2L = New System.Windows.Forms.Label
        Me.Label785 = New System.Windows.Forms.Label
        Me.AT_OUT2 = New System.Windows.Forms.TrackBar
        Me.AT_OUT2L = New System.Windows.Forms.Label
        Me.Label784 = New System.Windows.Forms.Label
        Me.DECAY_OUT2 = New System.Windows.Forms.TrackBar
        Me.DECAY_OUT2L = New System.Windows.Forms.Label
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.MUTE_OUT2 = New System.Windows.Forms.Button
        Me.PHASE_OUT2 = New System.Windows.Forms.Button
        Me.MusicLb = New System.Windows.Forms.Label
        Me.MusicVolTrack = New System.Windows.Forms.TrackBar
        Me.MusicVolText = New System.Windows.Forms.Label
        Me.MicLb = New System.Windows.Forms.Label
        Me.MicVolTrack = New System.Windows.Forms.TrackBar
        Me.MicVolText = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.LoVol = New System.Windows.Forms.TrackBar
        Me.LoVolL = New System.Windows.Forms.Label
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.tabcontol.SuspendLayout()
        Me.输入.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.高音.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuperTabItem5.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        CType(Me.MusicPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicGainTraBar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicLimiterThrehold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicLimiterAttTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicLimiterDecayTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DELAY_INA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HiPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurTrackBar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HPF_INA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TH_OUT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AT_OUT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DECAY_OUT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GAIN_OUTTB29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HPF_OUT2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPF_INA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TH_OUT2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AT_OUT2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DECAY_OUT2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MusicVolTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MicVolTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoVol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabcontol
        '
        Me.tabcontol.Controls.Add(Me.输入)
        Me.tabcontol.Controls.Add(Me.高音)
        Me.tabcontol.Controls.Add(Me.SuperTabItem5)
        Me.tabcontol.Location = New System.Drawing.Point(0, 0)
        Me.tabcontol.Name = "tabcontol"
        Me.tabcontol.Size = New System.Drawing.Size(1330, 740)
        Me.tabcontol.TabIndex = 0
        '
        '输入
        '
        Me.输入.Controls.Add(Me.MusicPic)
        Me.输入.Controls.Add(Me.EQFreq1)
        Me.输入.Controls.Add(Me.Label1)
        Me.输入.Controls.Add(Me.EQQ1)
        Me.输入.Controls.Add(Me.MusicFreqEQ1)
        Me.输入.Controls.Add(Me.MusicGainEQ1)
        Me.输入.Controls.Add(Me.MusicQEQ1)
        Me.输入.Controls.Add(Me.MusicGainTraBar1)
        Me.输入.Controls.Add(Me.MusicFreqEQ2)
        Me.输入.Controls.Add(Me.MusicGainEQ2)
        Me.输入.Controls.Add(Me.MusicQEQ2)
        Me.输入.Controls.Add(Me.MusicGainTraBar2)
        Me.输入.Controls.Add(Me.MusicFreqEQ3)
        Me.输入.Controls.Add(Me.MusicGainEQ3)
        Me.输入.Controls.Add(Me.MusicQEQ3)
        Me.输入.Controls.Add(Me.MusicGainTraBar3)
        Me.输入.Controls.Add(Me.MusicFreqEQ4)
        Me.输入.Controls.Add(Me.MusicGainEQ4)
        Me.输入.Controls.Add(Me.MusicQEQ4)
        Me.输入.Controls.Add(Me.MusicGainTraBar4)
        Me.输入.Controls.Add(Me.MusicFreqEQ5)
        Me.输入.Controls.Add(Me.MusicGainEQ5)
        Me.输入.Controls.Add(Me.MusicQEQ5)
        Me.输入.Controls.Add(Me.MusicGainTraBar5)
        Me.输入.Controls.Add(Me.MusicFreqEQ6)
        Me.输入.Controls.Add(Me.MusicGainEQ6)
        Me.输入.Controls.Add(Me.MusicQEQ6)
        Me.输入.Controls.Add(Me.MusicGainTraBar6)
        Me.输入.Controls.Add(Me.MusicFreqEQ7)
        Me.输入.Controls.Add(Me.MusicGainEQ7)
        Me.输入.Controls.Add(Me.MusicQEQ7)
        Me.输入.Controls.Add(Me.MusicGainTraBar7)
        Me.输入.Controls.Add(Me.MusicFreqEQ8)
        Me.输入.Controls.Add(Me.MusicGainEQ8)
        Me.输入.Controls.Add(Me.MusicQEQ8)
        Me.输入.Controls.Add(Me.MusicGainTraBar8)
        Me.输入.Controls.Add(Me.MusicFreqEQ9)
        Me.输入.Controls.Add(Me.MusicGainEQ9)
        Me.输入.Controls.Add(Me.MusicQEQ9)
        Me.输入.Controls.Add(Me.MusicGainTraBar9)
        Me.输入.Controls.Add(Me.EQBypassMusic)
        Me.输入.Controls.Add(Me.EQResetMusic)
        Me.输入.Controls.Add(Me.Label15)
        Me.输入.Controls.Add(Me.Mode)
        Me.输入.Controls.Add(Me.GroupBox3)
        Me.输入.Controls.Add(Me.GroupBox1)
        Me.输入.Name = "输入"
        Me.输入.Text = "输入"
        '
        'MusicPic
        '
        Me.MusicPic.BackColor = System.Drawing.Color.Black
        Me.MusicPic.Location = New System.Drawing.Point(4, 4)
        Me.MusicPic.Name = "MusicPic"
        Me.MusicPic.Size = New System.Drawing.Size(1310, 380)
        Me.MusicPic.TabIndex = 1
        '
        'EQFreq1
        '
        Me.EQFreq1.Location = New System.Drawing.Point(4, 395)
        Me.EQFreq1.Name = "EQFreq1"
        Me.EQFreq1.Size = New System.Drawing.Size(50, 16)
        Me.EQFreq1.TabIndex = 2
        Me.EQFreq1.Text = "频率"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 421)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "增益"
        '
        'EQQ1
        '
        Me.EQQ1.Location = New System.Drawing.Point(4, 447)
        Me.EQQ1.Name = "EQQ1"
        Me.EQQ1.Size = New System.Drawing.Size(50, 16)
        Me.EQQ1.TabIndex = 4
        Me.EQQ1.Text = "Q值"
        '
        'MusicFreqEQ1
        '
        Me.MusicFreqEQ1.Location = New System.Drawing.Point(60, 392)
        Me.MusicFreqEQ1.Name = "MusicFreqEQ1"
        Me.MusicFreqEQ1.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ1.TabIndex = 5
        '
        'MusicGainEQ1
        '
        Me.MusicGainEQ1.Location = New System.Drawing.Point(60, 418)
        Me.MusicGainEQ1.Name = "MusicGainEQ1"
        Me.MusicGainEQ1.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ1.TabIndex = 6
        '
        'MusicQEQ1
        '
        Me.MusicQEQ1.Location = New System.Drawing.Point(60, 444)
        Me.MusicQEQ1.Name = "MusicQEQ1"
        Me.MusicQEQ1.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ1.TabIndex = 7
        '
        'MusicGainTraBar1
        '
        Me.MusicGainTraBar1.AutoSize = False
        Me.MusicGainTraBar1.Location = New System.Drawing.Point(60, 470)
        Me.MusicGainTraBar1.Name = "MusicGainTraBar1"
        Me.MusicGainTraBar1.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar1.TabIndex = 8
        Me.MusicGainTraBar1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ2
        '
        Me.MusicFreqEQ2.Location = New System.Drawing.Point(160, 392)
        Me.MusicFreqEQ2.Name = "MusicFreqEQ2"
        Me.MusicFreqEQ2.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ2.TabIndex = 9
        '
        'MusicGainEQ2
        '
        Me.MusicGainEQ2.Location = New System.Drawing.Point(160, 418)
        Me.MusicGainEQ2.Name = "MusicGainEQ2"
        Me.MusicGainEQ2.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ2.TabIndex = 10
        '
        'MusicQEQ2
        '
        Me.MusicQEQ2.Location = New System.Drawing.Point(160, 444)
        Me.MusicQEQ2.Name = "MusicQEQ2"
        Me.MusicQEQ2.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ2.TabIndex = 11
        '
        'MusicGainTraBar2
        '
        Me.MusicGainTraBar2.AutoSize = False
        Me.MusicGainTraBar2.Location = New System.Drawing.Point(160, 470)
        Me.MusicGainTraBar2.Name = "MusicGainTraBar2"
        Me.MusicGainTraBar2.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar2.TabIndex = 12
        Me.MusicGainTraBar2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ3
        '
        Me.MusicFreqEQ3.Location = New System.Drawing.Point(260, 392)
        Me.MusicFreqEQ3.Name = "MusicFreqEQ3"
        Me.MusicFreqEQ3.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ3.TabIndex = 13
        '
        'MusicGainEQ3
        '
        Me.MusicGainEQ3.Location = New System.Drawing.Point(260, 418)
        Me.MusicGainEQ3.Name = "MusicGainEQ3"
        Me.MusicGainEQ3.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ3.TabIndex = 14
        '
        'MusicQEQ3
        '
        Me.MusicQEQ3.Location = New System.Drawing.Point(260, 444)
        Me.MusicQEQ3.Name = "MusicQEQ3"
        Me.MusicQEQ3.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ3.TabIndex = 15
        '
        'MusicGainTraBar3
        '
        Me.MusicGainTraBar3.AutoSize = False
        Me.MusicGainTraBar3.Location = New System.Drawing.Point(260, 470)
        Me.MusicGainTraBar3.Name = "MusicGainTraBar3"
        Me.MusicGainTraBar3.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar3.TabIndex = 16
        Me.MusicGainTraBar3.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ4
        '
        Me.MusicFreqEQ4.Location = New System.Drawing.Point(360, 392)
        Me.MusicFreqEQ4.Name = "MusicFreqEQ4"
        Me.MusicFreqEQ4.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ4.TabIndex = 17
        '
        'MusicGainEQ4
        '
        Me.MusicGainEQ4.Location = New System.Drawing.Point(360, 418)
        Me.MusicGainEQ4.Name = "MusicGainEQ4"
        Me.MusicGainEQ4.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ4.TabIndex = 18
        '
        'MusicQEQ4
        '
        Me.MusicQEQ4.Location = New System.Drawing.Point(360, 444)
        Me.MusicQEQ4.Name = "MusicQEQ4"
        Me.MusicQEQ4.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ4.TabIndex = 19
        '
        'MusicGainTraBar4
        '
        Me.MusicGainTraBar4.AutoSize = False
        Me.MusicGainTraBar4.Location = New System.Drawing.Point(360, 470)
        Me.MusicGainTraBar4.Name = "MusicGainTraBar4"
        Me.MusicGainTraBar4.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar4.TabIndex = 20
        Me.MusicGainTraBar4.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ5
        '
        Me.MusicFreqEQ5.Location = New System.Drawing.Point(460, 392)
        Me.MusicFreqEQ5.Name = "MusicFreqEQ5"
        Me.MusicFreqEQ5.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ5.TabIndex = 21
        '
        'MusicGainEQ5
        '
        Me.MusicGainEQ5.Location = New System.Drawing.Point(460, 418)
        Me.MusicGainEQ5.Name = "MusicGainEQ5"
        Me.MusicGainEQ5.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ5.TabIndex = 22
        '
        'MusicQEQ5
        '
        Me.MusicQEQ5.Location = New System.Drawing.Point(460, 444)
        Me.MusicQEQ5.Name = "MusicQEQ5"
        Me.MusicQEQ5.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ5.TabIndex = 23
        '
        'MusicGainTraBar5
        '
        Me.MusicGainTraBar5.AutoSize = False
        Me.MusicGainTraBar5.Location = New System.Drawing.Point(460, 470)
        Me.MusicGainTraBar5.Name = "MusicGainTraBar5"
        Me.MusicGainTraBar5.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar5.TabIndex = 24
        Me.MusicGainTraBar5.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ6
        '
        Me.MusicFreqEQ6.Location = New System.Drawing.Point(560, 392)
        Me.MusicFreqEQ6.Name = "MusicFreqEQ6"
        Me.MusicFreqEQ6.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ6.TabIndex = 25
        '
        'MusicGainEQ6
        '
        Me.MusicGainEQ6.Location = New System.Drawing.Point(560, 418)
        Me.MusicGainEQ6.Name = "MusicGainEQ6"
        Me.MusicGainEQ6.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ6.TabIndex = 26
        '
        'MusicQEQ6
        '
        Me.MusicQEQ6.Location = New System.Drawing.Point(560, 444)
        Me.MusicQEQ6.Name = "MusicQEQ6"
        Me.MusicQEQ6.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ6.TabIndex = 27
        '
        'MusicGainTraBar6
        '
        Me.MusicGainTraBar6.AutoSize = False
        Me.MusicGainTraBar6.Location = New System.Drawing.Point(560, 470)
        Me.MusicGainTraBar6.Name = "MusicGainTraBar6"
        Me.MusicGainTraBar6.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar6.TabIndex = 28
        Me.MusicGainTraBar6.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ7
        '
        Me.MusicFreqEQ7.Location = New System.Drawing.Point(660, 392)
        Me.MusicFreqEQ7.Name = "MusicFreqEQ7"
        Me.MusicFreqEQ7.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ7.TabIndex = 29
        '
        'MusicGainEQ7
        '
        Me.MusicGainEQ7.Location = New System.Drawing.Point(660, 418)
        Me.MusicGainEQ7.Name = "MusicGainEQ7"
        Me.MusicGainEQ7.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ7.TabIndex = 30
        '
        'MusicQEQ7
        '
        Me.MusicQEQ7.Location = New System.Drawing.Point(660, 444)
        Me.MusicQEQ7.Name = "MusicQEQ7"
        Me.MusicQEQ7.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ7.TabIndex = 31
        '
        'MusicGainTraBar7
        '
        Me.MusicGainTraBar7.AutoSize = False
        Me.MusicGainTraBar7.Location = New System.Drawing.Point(660, 470)
        Me.MusicGainTraBar7.Name = "MusicGainTraBar7"
        Me.MusicGainTraBar7.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar7.TabIndex = 32
        Me.MusicGainTraBar7.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ8
        '
        Me.MusicFreqEQ8.Location = New System.Drawing.Point(760, 392)
        Me.MusicFreqEQ8.Name = "MusicFreqEQ8"
        Me.MusicFreqEQ8.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ8.TabIndex = 33
        '
        'MusicGainEQ8
        '
        Me.MusicGainEQ8.Location = New System.Drawing.Point(760, 418)
        Me.MusicGainEQ8.Name = "MusicGainEQ8"
        Me.MusicGainEQ8.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ8.TabIndex = 34
        '
        'MusicQEQ8
        '
        Me.MusicQEQ8.Location = New System.Drawing.Point(760, 444)
        Me.MusicQEQ8.Name = "MusicQEQ8"
        Me.MusicQEQ8.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ8.TabIndex = 35
        '
        'MusicGainTraBar8
        '
        Me.MusicGainTraBar8.AutoSize = False
        Me.MusicGainTraBar8.Location = New System.Drawing.Point(760, 470)
        Me.MusicGainTraBar8.Name = "MusicGainTraBar8"
        Me.MusicGainTraBar8.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar8.TabIndex = 36
        Me.MusicGainTraBar8.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicFreqEQ9
        '
        Me.MusicFreqEQ9.Location = New System.Drawing.Point(860, 392)
        Me.MusicFreqEQ9.Name = "MusicFreqEQ9"
        Me.MusicFreqEQ9.Size = New System.Drawing.Size(90, 21)
        Me.MusicFreqEQ9.TabIndex = 37
        '
        'MusicGainEQ9
        '
        Me.MusicGainEQ9.Location = New System.Drawing.Point(860, 418)
        Me.MusicGainEQ9.Name = "MusicGainEQ9"
        Me.MusicGainEQ9.Size = New System.Drawing.Size(90, 21)
        Me.MusicGainEQ9.TabIndex = 38
        '
        'MusicQEQ9
        '
        Me.MusicQEQ9.Location = New System.Drawing.Point(860, 444)
        Me.MusicQEQ9.Name = "MusicQEQ9"
        Me.MusicQEQ9.Size = New System.Drawing.Size(90, 21)
        Me.MusicQEQ9.TabIndex = 39
        '
        'MusicGainTraBar9
        '
        Me.MusicGainTraBar9.AutoSize = False
        Me.MusicGainTraBar9.Location = New System.Drawing.Point(860, 470)
        Me.MusicGainTraBar9.Name = "MusicGainTraBar9"
        Me.MusicGainTraBar9.Size = New System.Drawing.Size(90, 30)
        Me.MusicGainTraBar9.TabIndex = 40
        Me.MusicGainTraBar9.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'EQBypassMusic
        '
        Me.EQBypassMusic.Location = New System.Drawing.Point(975, 430)
        Me.EQBypassMusic.Name = "EQBypassMusic"
        Me.EQBypassMusic.Size = New System.Drawing.Size(90, 26)
        Me.EQBypassMusic.TabIndex = 41
        Me.EQBypassMusic.Tag = "0"
        Me.EQBypassMusic.Text = "EQ旁路"
        '
        'EQResetMusic
        '
        Me.EQResetMusic.Location = New System.Drawing.Point(1075, 430)
        Me.EQResetMusic.Name = "EQResetMusic"
        Me.EQResetMusic.Size = New System.Drawing.Size(90, 26)
        Me.EQResetMusic.TabIndex = 42
        Me.EQResetMusic.Text = "EQ重置"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(975, 396)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 16)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Mode选择："
        '
        'Mode
        '
        Me.Mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode.Items.AddRange(New Object() {"模式1", "模式2", "模式3", "模式4"})
        Me.Mode.Location = New System.Drawing.Point(1075, 392)
        Me.Mode.Name = "Mode"
        Me.Mode.Size = New System.Drawing.Size(120, 20)
        Me.Mode.TabIndex = 44
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.MusicLimiterThrehold)
        Me.GroupBox3.Controls.Add(Me.MusicLimiterThreholdLable)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.MusicLimiterAttTime)
        Me.GroupBox3.Controls.Add(Me.MusicLimiterAttTimeLable)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.MusicLimiterDecayTime)
        Me.GroupBox3.Controls.Add(Me.MusicLimiterDecayTimeLable)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 510)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400, 130)
        Me.GroupBox3.TabIndex = 45
        Me.GroupBox3.Text = "压限器"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 16)
        Me.Label31.TabIndex = 46
        Me.Label31.Text = "启动电平"
        '
        'MusicLimiterThrehold
        '
        Me.MusicLimiterThrehold.AutoSize = False
        Me.MusicLimiterThrehold.Location = New System.Drawing.Point(80, 20)
        Me.MusicLimiterThrehold.Name = "MusicLimiterThrehold"
        Me.MusicLimiterThrehold.Size = New System.Drawing.Size(220, 30)
        Me.MusicLimiterThrehold.TabIndex = 47
        Me.MusicLimiterThrehold.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicLimiterThreholdLable
        '
        Me.MusicLimiterThreholdLable.Location = New System.Drawing.Point(306, 26)
        Me.MusicLimiterThreholdLable.Name = "MusicLimiterThreholdLable"
        Me.MusicLimiterThreholdLable.Size = New System.Drawing.Size(86, 16)
        Me.MusicLimiterThreholdLable.TabIndex = 48
        Me.MusicLimiterThreholdLable.Text = "-68dBu"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 61)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 16)
        Me.Label30.TabIndex = 49
        Me.Label30.Text = "启动时间"
        '
        'MusicLimiterAttTime
        '
        Me.MusicLimiterAttTime.AutoSize = False
        Me.MusicLimiterAttTime.Location = New System.Drawing.Point(80, 55)
        Me.MusicLimiterAttTime.Name = "MusicLimiterAttTime"
        Me.MusicLimiterAttTime.Size = New System.Drawing.Size(220, 30)
        Me.MusicLimiterAttTime.TabIndex = 50
        Me.MusicLimiterAttTime.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicLimiterAttTimeLable
        '
        Me.MusicLimiterAttTimeLable.Location = New System.Drawing.Point(306, 61)
        Me.MusicLimiterAttTimeLable.Name = "MusicLimiterAttTimeLable"
        Me.MusicLimiterAttTimeLable.Size = New System.Drawing.Size(86, 16)
        Me.MusicLimiterAttTimeLable.TabIndex = 51
        Me.MusicLimiterAttTimeLable.Text = "40db/s"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 16)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "释放时间"
        '
        'MusicLimiterDecayTime
        '
        Me.MusicLimiterDecayTime.AutoSize = False
        Me.MusicLimiterDecayTime.Location = New System.Drawing.Point(80, 90)
        Me.MusicLimiterDecayTime.Name = "MusicLimiterDecayTime"
        Me.MusicLimiterDecayTime.Size = New System.Drawing.Size(220, 30)
        Me.MusicLimiterDecayTime.TabIndex = 53
        Me.MusicLimiterDecayTime.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicLimiterDecayTimeLable
        '
        Me.MusicLimiterDecayTimeLable.Location = New System.Drawing.Point(306, 96)
        Me.MusicLimiterDecayTimeLable.Name = "MusicLimiterDecayTimeLable"
        Me.MusicLimiterDecayTimeLable.Size = New System.Drawing.Size(86, 16)
        Me.MusicLimiterDecayTimeLable.TabIndex = 54
        Me.MusicLimiterDecayTimeLable.Text = "5db/s"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DELAY_INA)
        Me.GroupBox1.Controls.Add(Me.DELAY_INAL)
        Me.GroupBox1.Location = New System.Drawing.Point(414, 510)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 60)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.Text = "延时"
        '
        'DELAY_INA
        '
        Me.DELAY_INA.AutoSize = False
        Me.DELAY_INA.Location = New System.Drawing.Point(80, 20)
        Me.DELAY_INA.Maximum = 255
        Me.DELAY_INA.Name = "DELAY_INA"
        Me.DELAY_INA.Size = New System.Drawing.Size(220, 30)
        Me.DELAY_INA.TabIndex = 56
        Me.DELAY_INA.Tag = "0"
        Me.DELAY_INA.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'DELAY_INAL
        '
        Me.DELAY_INAL.Location = New System.Drawing.Point(306, 26)
        Me.DELAY_INAL.Name = "DELAY_INAL"
        Me.DELAY_INAL.Size = New System.Drawing.Size(86, 16)
        Me.DELAY_INAL.TabIndex = 57
        Me.DELAY_INAL.Text = "0ms"
        '
        '高音
        '
        Me.高音.Controls.Add(Me.HiPic)
        Me.高音.Controls.Add(Me.Label540)
        Me.高音.Controls.Add(Me.Label519)
        Me.高音.Controls.Add(Me.Label534)
        Me.高音.Controls.Add(Me.SurFreqEQ1)
        Me.高音.Controls.Add(Me.SurGainEQ1)
        Me.高音.Controls.Add(Me.SurQEQ1)
        Me.高音.Controls.Add(Me.SurTrackBar1)
        Me.高音.Controls.Add(Me.SurFreqEQ2)
        Me.高音.Controls.Add(Me.SurGainEQ2)
        Me.高音.Controls.Add(Me.SurQEQ2)
        Me.高音.Controls.Add(Me.SurTrackBar2)
        Me.高音.Controls.Add(Me.SurFreqEQ3)
        Me.高音.Controls.Add(Me.SurGainEQ3)
        Me.高音.Controls.Add(Me.SurQEQ3)
        Me.高音.Controls.Add(Me.SurTrackBar3)
        Me.高音.Controls.Add(Me.SurFreqEQ4)
        Me.高音.Controls.Add(Me.SurGainEQ4)
        Me.高音.Controls.Add(Me.SurQEQ4)
        Me.高音.Controls.Add(Me.SurTrackBar4)
        Me.高音.Controls.Add(Me.SurFreqEQ5)
        Me.高音.Controls.Add(Me.SurGainEQ5)
        Me.高音.Controls.Add(Me.SurQEQ5)
        Me.高音.Controls.Add(Me.SurTrackBar5)
        Me.高音.Controls.Add(Me.SurFreqEQ6)
        Me.高音.Controls.Add(Me.SurGainEQ6)
        Me.高音.Controls.Add(Me.SurQEQ6)
        Me.高音.Controls.Add(Me.SurTrackBar6)
        Me.高音.Controls.Add(Me.SurFreqEQ7)
        Me.高音.Controls.Add(Me.SurGainEQ7)
        Me.高音.Controls.Add(Me.SurQEQ7)
        Me.高音.Controls.Add(Me.SurTrackBar7)
        Me.高音.Controls.Add(Me.SurFreqEQ8)
        Me.高音.Controls.Add(Me.SurGainEQ8)
        Me.高音.Controls.Add(Me.SurQEQ8)
        Me.高音.Controls.Add(Me.SurTrackBar8)
        Me.高音.Controls.Add(Me.SurFreqEQ9)
        Me.高音.Controls.Add(Me.SurGainEQ9)
        Me.高音.Controls.Add(Me.SurQEQ9)
        Me.高音.Controls.Add(Me.SurTrackBar9)
        Me.高音.Controls.Add(Me.EQBypassSur)
        Me.高音.Controls.Add(Me.EQResetSur)
        Me.高音.Controls.Add(Me.GroupBox4)
        Me.高音.Controls.Add(Me.GroupBox5)
        Me.高音.Controls.Add(Me.GroupBox7)
        Me.高音.Name = "高音"
        Me.高音.Text = "高音输出"
        '
        'HiPic
        '
        Me.HiPic.BackColor = System.Drawing.Color.Black
        Me.HiPic.Location = New System.Drawing.Point(4, 4)
        Me.HiPic.Name = "HiPic"
        Me.HiPic.Size = New System.Drawing.Size(1310, 380)
        Me.HiPic.TabIndex = 58
        '
        'Label540
        '
        Me.Label540.Location = New System.Drawing.Point(4, 395)
        Me.Label540.Name = "Label540"
        Me.Label540.Size = New System.Drawing.Size(50, 16)
        Me.Label540.TabIndex = 59
        Me.Label540.Text = "频率"
        '
        'Label519
        '
        Me.Label519.Location = New System.Drawing.Point(4, 421)
        Me.Label519.Name = "Label519"
        Me.Label519.Size = New System.Drawing.Size(50, 16)
        Me.Label519.TabIndex = 60
        Me.Label519.Text = "增益"
        '
        'Label534
        '
        Me.Label534.Location = New System.Drawing.Point(4, 447)
        Me.Label534.Name = "Label534"
        Me.Label534.Size = New System.Drawing.Size(50, 16)
        Me.Label534.TabIndex = 61
        Me.Label534.Text = "Q值"
        '
        'SurFreqEQ1
        '
        Me.SurFreqEQ1.Location = New System.Drawing.Point(60, 392)
        Me.SurFreqEQ1.Name = "SurFreqEQ1"
        Me.SurFreqEQ1.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ1.TabIndex = 62
        '
        'SurGainEQ1
        '
        Me.SurGainEQ1.Location = New System.Drawing.Point(60, 418)
        Me.SurGainEQ1.Name = "SurGainEQ1"
        Me.SurGainEQ1.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ1.TabIndex = 63
        '
        'SurQEQ1
        '
        Me.SurQEQ1.Location = New System.Drawing.Point(60, 444)
        Me.SurQEQ1.Name = "SurQEQ1"
        Me.SurQEQ1.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ1.TabIndex = 64
        '
        'SurTrackBar1
        '
        Me.SurTrackBar1.AutoSize = False
        Me.SurTrackBar1.Location = New System.Drawing.Point(60, 470)
        Me.SurTrackBar1.Name = "SurTrackBar1"
        Me.SurTrackBar1.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar1.TabIndex = 65
        Me.SurTrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ2
        '
        Me.SurFreqEQ2.Location = New System.Drawing.Point(160, 392)
        Me.SurFreqEQ2.Name = "SurFreqEQ2"
        Me.SurFreqEQ2.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ2.TabIndex = 66
        '
        'SurGainEQ2
        '
        Me.SurGainEQ2.Location = New System.Drawing.Point(160, 418)
        Me.SurGainEQ2.Name = "SurGainEQ2"
        Me.SurGainEQ2.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ2.TabIndex = 67
        '
        'SurQEQ2
        '
        Me.SurQEQ2.Location = New System.Drawing.Point(160, 444)
        Me.SurQEQ2.Name = "SurQEQ2"
        Me.SurQEQ2.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ2.TabIndex = 68
        '
        'SurTrackBar2
        '
        Me.SurTrackBar2.AutoSize = False
        Me.SurTrackBar2.Location = New System.Drawing.Point(160, 470)
        Me.SurTrackBar2.Name = "SurTrackBar2"
        Me.SurTrackBar2.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar2.TabIndex = 69
        Me.SurTrackBar2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ3
        '
        Me.SurFreqEQ3.Location = New System.Drawing.Point(260, 392)
        Me.SurFreqEQ3.Name = "SurFreqEQ3"
        Me.SurFreqEQ3.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ3.TabIndex = 70
        '
        'SurGainEQ3
        '
        Me.SurGainEQ3.Location = New System.Drawing.Point(260, 418)
        Me.SurGainEQ3.Name = "SurGainEQ3"
        Me.SurGainEQ3.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ3.TabIndex = 71
        '
        'SurQEQ3
        '
        Me.SurQEQ3.Location = New System.Drawing.Point(260, 444)
        Me.SurQEQ3.Name = "SurQEQ3"
        Me.SurQEQ3.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ3.TabIndex = 72
        '
        'SurTrackBar3
        '
        Me.SurTrackBar3.AutoSize = False
        Me.SurTrackBar3.Location = New System.Drawing.Point(260, 470)
        Me.SurTrackBar3.Name = "SurTrackBar3"
        Me.SurTrackBar3.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar3.TabIndex = 73
        Me.SurTrackBar3.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ4
        '
        Me.SurFreqEQ4.Location = New System.Drawing.Point(360, 392)
        Me.SurFreqEQ4.Name = "SurFreqEQ4"
        Me.SurFreqEQ4.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ4.TabIndex = 74
        '
        'SurGainEQ4
        '
        Me.SurGainEQ4.Location = New System.Drawing.Point(360, 418)
        Me.SurGainEQ4.Name = "SurGainEQ4"
        Me.SurGainEQ4.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ4.TabIndex = 75
        '
        'SurQEQ4
        '
        Me.SurQEQ4.Location = New System.Drawing.Point(360, 444)
        Me.SurQEQ4.Name = "SurQEQ4"
        Me.SurQEQ4.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ4.TabIndex = 76
        '
        'SurTrackBar4
        '
        Me.SurTrackBar4.AutoSize = False
        Me.SurTrackBar4.Location = New System.Drawing.Point(360, 470)
        Me.SurTrackBar4.Name = "SurTrackBar4"
        Me.SurTrackBar4.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar4.TabIndex = 77
        Me.SurTrackBar4.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ5
        '
        Me.SurFreqEQ5.Location = New System.Drawing.Point(460, 392)
        Me.SurFreqEQ5.Name = "SurFreqEQ5"
        Me.SurFreqEQ5.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ5.TabIndex = 78
        '
        'SurGainEQ5
        '
        Me.SurGainEQ5.Location = New System.Drawing.Point(460, 418)
        Me.SurGainEQ5.Name = "SurGainEQ5"
        Me.SurGainEQ5.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ5.TabIndex = 79
        '
        'SurQEQ5
        '
        Me.SurQEQ5.Location = New System.Drawing.Point(460, 444)
        Me.SurQEQ5.Name = "SurQEQ5"
        Me.SurQEQ5.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ5.TabIndex = 80
        '
        'SurTrackBar5
        '
        Me.SurTrackBar5.AutoSize = False
        Me.SurTrackBar5.Location = New System.Drawing.Point(460, 470)
        Me.SurTrackBar5.Name = "SurTrackBar5"
        Me.SurTrackBar5.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar5.TabIndex = 81
        Me.SurTrackBar5.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ6
        '
        Me.SurFreqEQ6.Location = New System.Drawing.Point(560, 392)
        Me.SurFreqEQ6.Name = "SurFreqEQ6"
        Me.SurFreqEQ6.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ6.TabIndex = 82
        '
        'SurGainEQ6
        '
        Me.SurGainEQ6.Location = New System.Drawing.Point(560, 418)
        Me.SurGainEQ6.Name = "SurGainEQ6"
        Me.SurGainEQ6.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ6.TabIndex = 83
        '
        'SurQEQ6
        '
        Me.SurQEQ6.Location = New System.Drawing.Point(560, 444)
        Me.SurQEQ6.Name = "SurQEQ6"
        Me.SurQEQ6.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ6.TabIndex = 84
        '
        'SurTrackBar6
        '
        Me.SurTrackBar6.AutoSize = False
        Me.SurTrackBar6.Location = New System.Drawing.Point(560, 470)
        Me.SurTrackBar6.Name = "SurTrackBar6"
        Me.SurTrackBar6.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar6.TabIndex = 85
        Me.SurTrackBar6.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ7
        '
        Me.SurFreqEQ7.Location = New System.Drawing.Point(660, 392)
        Me.SurFreqEQ7.Name = "SurFreqEQ7"
        Me.SurFreqEQ7.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ7.TabIndex = 86
        '
        'SurGainEQ7
        '
        Me.SurGainEQ7.Location = New System.Drawing.Point(660, 418)
        Me.SurGainEQ7.Name = "SurGainEQ7"
        Me.SurGainEQ7.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ7.TabIndex = 87
        '
        'SurQEQ7
        '
        Me.SurQEQ7.Location = New System.Drawing.Point(660, 444)
        Me.SurQEQ7.Name = "SurQEQ7"
        Me.SurQEQ7.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ7.TabIndex = 88
        '
        'SurTrackBar7
        '
        Me.SurTrackBar7.AutoSize = False
        Me.SurTrackBar7.Location = New System.Drawing.Point(660, 470)
        Me.SurTrackBar7.Name = "SurTrackBar7"
        Me.SurTrackBar7.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar7.TabIndex = 89
        Me.SurTrackBar7.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ8
        '
        Me.SurFreqEQ8.Location = New System.Drawing.Point(760, 392)
        Me.SurFreqEQ8.Name = "SurFreqEQ8"
        Me.SurFreqEQ8.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ8.TabIndex = 90
        '
        'SurGainEQ8
        '
        Me.SurGainEQ8.Location = New System.Drawing.Point(760, 418)
        Me.SurGainEQ8.Name = "SurGainEQ8"
        Me.SurGainEQ8.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ8.TabIndex = 91
        '
        'SurQEQ8
        '
        Me.SurQEQ8.Location = New System.Drawing.Point(760, 444)
        Me.SurQEQ8.Name = "SurQEQ8"
        Me.SurQEQ8.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ8.TabIndex = 92
        '
        'SurTrackBar8
        '
        Me.SurTrackBar8.AutoSize = False
        Me.SurTrackBar8.Location = New System.Drawing.Point(760, 470)
        Me.SurTrackBar8.Name = "SurTrackBar8"
        Me.SurTrackBar8.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar8.TabIndex = 93
        Me.SurTrackBar8.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'SurFreqEQ9
        '
        Me.SurFreqEQ9.Location = New System.Drawing.Point(860, 392)
        Me.SurFreqEQ9.Name = "SurFreqEQ9"
        Me.SurFreqEQ9.Size = New System.Drawing.Size(90, 21)
        Me.SurFreqEQ9.TabIndex = 94
        '
        'SurGainEQ9
        '
        Me.SurGainEQ9.Location = New System.Drawing.Point(860, 418)
        Me.SurGainEQ9.Name = "SurGainEQ9"
        Me.SurGainEQ9.Size = New System.Drawing.Size(90, 21)
        Me.SurGainEQ9.TabIndex = 95
        '
        'SurQEQ9
        '
        Me.SurQEQ9.Location = New System.Drawing.Point(860, 444)
        Me.SurQEQ9.Name = "SurQEQ9"
        Me.SurQEQ9.Size = New System.Drawing.Size(90, 21)
        Me.SurQEQ9.TabIndex = 96
        '
        'SurTrackBar9
        '
        Me.SurTrackBar9.AutoSize = False
        Me.SurTrackBar9.Location = New System.Drawing.Point(860, 470)
        Me.SurTrackBar9.Name = "SurTrackBar9"
        Me.SurTrackBar9.Size = New System.Drawing.Size(90, 30)
        Me.SurTrackBar9.TabIndex = 97
        Me.SurTrackBar9.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'EQBypassSur
        '
        Me.EQBypassSur.Location = New System.Drawing.Point(975, 430)
        Me.EQBypassSur.Name = "EQBypassSur"
        Me.EQBypassSur.Size = New System.Drawing.Size(90, 26)
        Me.EQBypassSur.TabIndex = 98
        Me.EQBypassSur.Tag = "1"
        Me.EQBypassSur.Text = "EQ旁路"
        '
        'EQResetSur
        '
        Me.EQResetSur.Location = New System.Drawing.Point(1075, 430)
        Me.EQResetSur.Name = "EQResetSur"
        Me.EQResetSur.Size = New System.Drawing.Size(90, 26)
        Me.EQResetSur.TabIndex = 99
        Me.EQResetSur.Text = "EQ重置"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label840)
        Me.GroupBox4.Controls.Add(Me.HPF_INA)
        Me.GroupBox4.Controls.Add(Me.HPF_INAL)
        Me.GroupBox4.Controls.Add(Me.Label271)
        Me.GroupBox4.Controls.Add(Me.HPF_INAT)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 510)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(400, 100)
        Me.GroupBox4.TabIndex = 100
        Me.GroupBox4.Text = "分频器"
        '
        'Label840
        '
        Me.Label840.Location = New System.Drawing.Point(8, 26)
        Me.Label840.Name = "Label840"
        Me.Label840.Size = New System.Drawing.Size(70, 16)
        Me.Label840.TabIndex = 101
        Me.Label840.Text = "高通"
        '
        'HPF_INA
        '
        Me.HPF_INA.AutoSize = False
        Me.HPF_INA.Location = New System.Drawing.Point(80, 20)
        Me.HPF_INA.Name = "HPF_INA"
        Me.HPF_INA.Size = New System.Drawing.Size(220, 30)
        Me.HPF_INA.TabIndex = 102
        Me.HPF_INA.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'HPF_INAL
        '
        Me.HPF_INAL.Location = New System.Drawing.Point(306, 26)
        Me.HPF_INAL.Name = "HPF_INAL"
        Me.HPF_INAL.Size = New System.Drawing.Size(86, 16)
        Me.HPF_INAL.TabIndex = 103
        Me.HPF_INAL.Text = "21.7Hz"
        '
        'Label271
        '
        Me.Label271.Location = New System.Drawing.Point(8, 60)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(70, 16)
        Me.Label271.TabIndex = 104
        Me.Label271.Text = "高通类型"
        '
        'HPF_INAT
        '
        Me.HPF_INAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HPF_INAT.Items.AddRange(New Object() {"关闭", "6dB/oct", "12dB/oct", "18dB/oct", "24dB/oct"})
        Me.HPF_INAT.Location = New System.Drawing.Point(80, 56)
        Me.HPF_INAT.Name = "HPF_INAT"
        Me.HPF_INAT.Size = New System.Drawing.Size(120, 20)
        Me.HPF_INAT.TabIndex = 105
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label268)
        Me.GroupBox5.Controls.Add(Me.TH_OUT1)
        Me.GroupBox5.Controls.Add(Me.TH_OUT1L)
        Me.GroupBox5.Controls.Add(Me.Label267)
        Me.GroupBox5.Controls.Add(Me.AT_OUT1)
        Me.GroupBox5.Controls.Add(Me.AT_OUT1L)
        Me.GroupBox5.Controls.Add(Me.Label259)
        Me.GroupBox5.Controls.Add(Me.DECAY_OUT1)
        Me.GroupBox5.Controls.Add(Me.DECAY_OUT1L)
        Me.GroupBox5.Location = New System.Drawing.Point(414, 510)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(400, 130)
        Me.GroupBox5.TabIndex = 106
        Me.GroupBox5.Text = "压限器"
        '
        'Label268
        '
        Me.Label268.Location = New System.Drawing.Point(8, 26)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(70, 16)
        Me.Label268.TabIndex = 107
        Me.Label268.Text = "启动电平"
        '
        'TH_OUT1
        '
        Me.TH_OUT1.AutoSize = False
        Me.TH_OUT1.Location = New System.Drawing.Point(80, 20)
        Me.TH_OUT1.Name = "TH_OUT1"
        Me.TH_OUT1.Size = New System.Drawing.Size(220, 30)
        Me.TH_OUT1.TabIndex = 108
        Me.TH_OUT1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TH_OUT1L
        '
        Me.TH_OUT1L.Location = New System.Drawing.Point(306, 26)
        Me.TH_OUT1L.Name = "TH_OUT1L"
        Me.TH_OUT1L.Size = New System.Drawing.Size(86, 16)
        Me.TH_OUT1L.TabIndex = 109
        Me.TH_OUT1L.Text = "-68dBu"
        '
        'Label267
        '
        Me.Label267.Location = New System.Drawing.Point(8, 61)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(70, 16)
        Me.Label267.TabIndex = 110
        Me.Label267.Text = "启动时间"
        '
        'AT_OUT1
        '
        Me.AT_OUT1.AutoSize = False
        Me.AT_OUT1.Location = New System.Drawing.Point(80, 55)
        Me.AT_OUT1.Name = "AT_OUT1"
        Me.AT_OUT1.Size = New System.Drawing.Size(220, 30)
        Me.AT_OUT1.TabIndex = 111
        Me.AT_OUT1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'AT_OUT1L
        '
        Me.AT_OUT1L.Location = New System.Drawing.Point(306, 61)
        Me.AT_OUT1L.Name = "AT_OUT1L"
        Me.AT_OUT1L.Size = New System.Drawing.Size(86, 16)
        Me.AT_OUT1L.TabIndex = 112
        Me.AT_OUT1L.Text = "40db/s"
        '
        'Label259
        '
        Me.Label259.Location = New System.Drawing.Point(8, 96)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(70, 16)
        Me.Label259.TabIndex = 113
        Me.Label259.Text = "释放时间"
        '
        'DECAY_OUT1
        '
        Me.DECAY_OUT1.AutoSize = False
        Me.DECAY_OUT1.Location = New System.Drawing.Point(80, 90)
        Me.DECAY_OUT1.Name = "DECAY_OUT1"
        Me.DECAY_OUT1.Size = New System.Drawing.Size(220, 30)
        Me.DECAY_OUT1.TabIndex = 114
        Me.DECAY_OUT1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'DECAY_OUT1L
        '
        Me.DECAY_OUT1L.Location = New System.Drawing.Point(306, 96)
        Me.DECAY_OUT1L.Name = "DECAY_OUT1L"
        Me.DECAY_OUT1L.Size = New System.Drawing.Size(86, 16)
        Me.DECAY_OUT1L.TabIndex = 115
        Me.DECAY_OUT1L.Text = "5db/s"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.MUTE_OUT1)
        Me.GroupBox7.Controls.Add(Me.PHASE_OUT1)
        Me.GroupBox7.Location = New System.Drawing.Point(824, 510)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(200, 60)
        Me.GroupBox7.TabIndex = 116
        Me.GroupBox7.Text = "静音-延时"
        '
        'MUTE_OUT1
        '
        Me.MUTE_OUT1.Location = New System.Drawing.Point(10, 22)
        Me.MUTE_OUT1.Name = "MUTE_OUT1"
        Me.MUTE_OUT1.Size = New System.Drawing.Size(80, 26)
        Me.MUTE_OUT1.TabIndex = 117
        Me.MUTE_OUT1.Text = "静音"
        '
        'PHASE_OUT1
        '
        Me.PHASE_OUT1.Location = New System.Drawing.Point(100, 22)
        Me.PHASE_OUT1.Name = "PHASE_OUT1"
        Me.PHASE_OUT1.Size = New System.Drawing.Size(80, 26)
        Me.PHASE_OUT1.TabIndex = 118
        Me.PHASE_OUT1.Text = "0"
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.Controls.Add(Me.LoPic)
        Me.SuperTabItem5.Controls.Add(Me.Label780)
        Me.SuperTabItem5.Controls.Add(Me.Label773)
        Me.SuperTabItem5.Controls.Add(Me.Label779)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT21)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT21)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT21)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB21)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT22)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT22)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT22)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB22)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT23)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT23)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT23)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB23)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT24)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT24)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT24)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB24)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT25)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT25)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT25)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB25)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT26)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT26)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT26)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB26)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT27)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT27)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT27)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB27)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT28)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT28)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT28)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB28)
        Me.SuperTabItem5.Controls.Add(Me.FREQ_OUT29)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUT29)
        Me.SuperTabItem5.Controls.Add(Me.Q_OUT29)
        Me.SuperTabItem5.Controls.Add(Me.GAIN_OUTTB29)
        Me.SuperTabItem5.Controls.Add(Me.BYPASS_OUT2)
        Me.SuperTabItem5.Controls.Add(Me.RESET_OUT2)
        Me.SuperTabItem5.Controls.Add(Me.Label115)
        Me.SuperTabItem5.Controls.Add(Me.Location1)
        Me.SuperTabItem5.Controls.Add(Me.Label69)
        Me.SuperTabItem5.Controls.Add(Me.SubMode)
        Me.SuperTabItem5.Controls.Add(Me.GroupBox24)
        Me.SuperTabItem5.Controls.Add(Me.GroupBox27)
        Me.SuperTabItem5.Controls.Add(Me.GroupBox26)
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "低音输出"
        '
        'LoPic
        '
        Me.LoPic.BackColor = System.Drawing.Color.Black
        Me.LoPic.Location = New System.Drawing.Point(4, 4)
        Me.LoPic.Name = "LoPic"
        Me.LoPic.Size = New System.Drawing.Size(1310, 380)
        Me.LoPic.TabIndex = 119
        '
        'Label780
        '
        Me.Label780.Location = New System.Drawing.Point(4, 395)
        Me.Label780.Name = "Label780"
        Me.Label780.Size = New System.Drawing.Size(50, 16)
        Me.Label780.TabIndex = 120
        Me.Label780.Text = "频率"
        '
        'Label773
        '
        Me.Label773.Location = New System.Drawing.Point(4, 421)
        Me.Label773.Name = "Label773"
        Me.Label773.Size = New System.Drawing.Size(50, 16)
        Me.Label773.TabIndex = 121
        Me.Label773.Text = "增益"
        '
        'Label779
        '
        Me.Label779.Location = New System.Drawing.Point(4, 447)
        Me.Label779.Name = "Label779"
        Me.Label779.Size = New System.Drawing.Size(50, 16)
        Me.Label779.TabIndex = 122
        Me.Label779.Text = "Q值"
        '
        'FREQ_OUT21
        '
        Me.FREQ_OUT21.Location = New System.Drawing.Point(60, 392)
        Me.FREQ_OUT21.Name = "FREQ_OUT21"
        Me.FREQ_OUT21.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT21.TabIndex = 123
        '
        'GAIN_OUT21
        '
        Me.GAIN_OUT21.Location = New System.Drawing.Point(60, 418)
        Me.GAIN_OUT21.Name = "GAIN_OUT21"
        Me.GAIN_OUT21.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT21.TabIndex = 124
        '
        'Q_OUT21
        '
        Me.Q_OUT21.Location = New System.Drawing.Point(60, 444)
        Me.Q_OUT21.Name = "Q_OUT21"
        Me.Q_OUT21.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT21.TabIndex = 125
        '
        'GAIN_OUTTB21
        '
        Me.GAIN_OUTTB21.AutoSize = False
        Me.GAIN_OUTTB21.Location = New System.Drawing.Point(60, 470)
        Me.GAIN_OUTTB21.Name = "GAIN_OUTTB21"
        Me.GAIN_OUTTB21.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB21.TabIndex = 126
        Me.GAIN_OUTTB21.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT22
        '
        Me.FREQ_OUT22.Location = New System.Drawing.Point(160, 392)
        Me.FREQ_OUT22.Name = "FREQ_OUT22"
        Me.FREQ_OUT22.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT22.TabIndex = 127
        '
        'GAIN_OUT22
        '
        Me.GAIN_OUT22.Location = New System.Drawing.Point(160, 418)
        Me.GAIN_OUT22.Name = "GAIN_OUT22"
        Me.GAIN_OUT22.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT22.TabIndex = 128
        '
        'Q_OUT22
        '
        Me.Q_OUT22.Location = New System.Drawing.Point(160, 444)
        Me.Q_OUT22.Name = "Q_OUT22"
        Me.Q_OUT22.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT22.TabIndex = 129
        '
        'GAIN_OUTTB22
        '
        Me.GAIN_OUTTB22.AutoSize = False
        Me.GAIN_OUTTB22.Location = New System.Drawing.Point(160, 470)
        Me.GAIN_OUTTB22.Name = "GAIN_OUTTB22"
        Me.GAIN_OUTTB22.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB22.TabIndex = 130
        Me.GAIN_OUTTB22.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT23
        '
        Me.FREQ_OUT23.Location = New System.Drawing.Point(260, 392)
        Me.FREQ_OUT23.Name = "FREQ_OUT23"
        Me.FREQ_OUT23.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT23.TabIndex = 131
        '
        'GAIN_OUT23
        '
        Me.GAIN_OUT23.Location = New System.Drawing.Point(260, 418)
        Me.GAIN_OUT23.Name = "GAIN_OUT23"
        Me.GAIN_OUT23.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT23.TabIndex = 132
        '
        'Q_OUT23
        '
        Me.Q_OUT23.Location = New System.Drawing.Point(260, 444)
        Me.Q_OUT23.Name = "Q_OUT23"
        Me.Q_OUT23.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT23.TabIndex = 133
        '
        'GAIN_OUTTB23
        '
        Me.GAIN_OUTTB23.AutoSize = False
        Me.GAIN_OUTTB23.Location = New System.Drawing.Point(260, 470)
        Me.GAIN_OUTTB23.Name = "GAIN_OUTTB23"
        Me.GAIN_OUTTB23.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB23.TabIndex = 134
        Me.GAIN_OUTTB23.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT24
        '
        Me.FREQ_OUT24.Location = New System.Drawing.Point(360, 392)
        Me.FREQ_OUT24.Name = "FREQ_OUT24"
        Me.FREQ_OUT24.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT24.TabIndex = 135
        '
        'GAIN_OUT24
        '
        Me.GAIN_OUT24.Location = New System.Drawing.Point(360, 418)
        Me.GAIN_OUT24.Name = "GAIN_OUT24"
        Me.GAIN_OUT24.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT24.TabIndex = 136
        '
        'Q_OUT24
        '
        Me.Q_OUT24.Location = New System.Drawing.Point(360, 444)
        Me.Q_OUT24.Name = "Q_OUT24"
        Me.Q_OUT24.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT24.TabIndex = 137
        '
        'GAIN_OUTTB24
        '
        Me.GAIN_OUTTB24.AutoSize = False
        Me.GAIN_OUTTB24.Location = New System.Drawing.Point(360, 470)
        Me.GAIN_OUTTB24.Name = "GAIN_OUTTB24"
        Me.GAIN_OUTTB24.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB24.TabIndex = 138
        Me.GAIN_OUTTB24.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT25
        '
        Me.FREQ_OUT25.Location = New System.Drawing.Point(460, 392)
        Me.FREQ_OUT25.Name = "FREQ_OUT25"
        Me.FREQ_OUT25.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT25.TabIndex = 139
        '
        'GAIN_OUT25
        '
        Me.GAIN_OUT25.Location = New System.Drawing.Point(460, 418)
        Me.GAIN_OUT25.Name = "GAIN_OUT25"
        Me.GAIN_OUT25.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT25.TabIndex = 140
        '
        'Q_OUT25
        '
        Me.Q_OUT25.Location = New System.Drawing.Point(460, 444)
        Me.Q_OUT25.Name = "Q_OUT25"
        Me.Q_OUT25.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT25.TabIndex = 141
        '
        'GAIN_OUTTB25
        '
        Me.GAIN_OUTTB25.AutoSize = False
        Me.GAIN_OUTTB25.Location = New System.Drawing.Point(460, 470)
        Me.GAIN_OUTTB25.Name = "GAIN_OUTTB25"
        Me.GAIN_OUTTB25.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB25.TabIndex = 142
        Me.GAIN_OUTTB25.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT26
        '
        Me.FREQ_OUT26.Location = New System.Drawing.Point(560, 392)
        Me.FREQ_OUT26.Name = "FREQ_OUT26"
        Me.FREQ_OUT26.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT26.TabIndex = 143
        '
        'GAIN_OUT26
        '
        Me.GAIN_OUT26.Location = New System.Drawing.Point(560, 418)
        Me.GAIN_OUT26.Name = "GAIN_OUT26"
        Me.GAIN_OUT26.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT26.TabIndex = 144
        '
        'Q_OUT26
        '
        Me.Q_OUT26.Location = New System.Drawing.Point(560, 444)
        Me.Q_OUT26.Name = "Q_OUT26"
        Me.Q_OUT26.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT26.TabIndex = 145
        '
        'GAIN_OUTTB26
        '
        Me.GAIN_OUTTB26.AutoSize = False
        Me.GAIN_OUTTB26.Location = New System.Drawing.Point(560, 470)
        Me.GAIN_OUTTB26.Name = "GAIN_OUTTB26"
        Me.GAIN_OUTTB26.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB26.TabIndex = 146
        Me.GAIN_OUTTB26.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT27
        '
        Me.FREQ_OUT27.Location = New System.Drawing.Point(660, 392)
        Me.FREQ_OUT27.Name = "FREQ_OUT27"
        Me.FREQ_OUT27.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT27.TabIndex = 147
        '
        'GAIN_OUT27
        '
        Me.GAIN_OUT27.Location = New System.Drawing.Point(660, 418)
        Me.GAIN_OUT27.Name = "GAIN_OUT27"
        Me.GAIN_OUT27.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT27.TabIndex = 148
        '
        'Q_OUT27
        '
        Me.Q_OUT27.Location = New System.Drawing.Point(660, 444)
        Me.Q_OUT27.Name = "Q_OUT27"
        Me.Q_OUT27.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT27.TabIndex = 149
        '
        'GAIN_OUTTB27
        '
        Me.GAIN_OUTTB27.AutoSize = False
        Me.GAIN_OUTTB27.Location = New System.Drawing.Point(660, 470)
        Me.GAIN_OUTTB27.Name = "GAIN_OUTTB27"
        Me.GAIN_OUTTB27.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB27.TabIndex = 150
        Me.GAIN_OUTTB27.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT28
        '
        Me.FREQ_OUT28.Location = New System.Drawing.Point(760, 392)
        Me.FREQ_OUT28.Name = "FREQ_OUT28"
        Me.FREQ_OUT28.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT28.TabIndex = 151
        '
        'GAIN_OUT28
        '
        Me.GAIN_OUT28.Location = New System.Drawing.Point(760, 418)
        Me.GAIN_OUT28.Name = "GAIN_OUT28"
        Me.GAIN_OUT28.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT28.TabIndex = 152
        '
        'Q_OUT28
        '
        Me.Q_OUT28.Location = New System.Drawing.Point(760, 444)
        Me.Q_OUT28.Name = "Q_OUT28"
        Me.Q_OUT28.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT28.TabIndex = 153
        '
        'GAIN_OUTTB28
        '
        Me.GAIN_OUTTB28.AutoSize = False
        Me.GAIN_OUTTB28.Location = New System.Drawing.Point(760, 470)
        Me.GAIN_OUTTB28.Name = "GAIN_OUTTB28"
        Me.GAIN_OUTTB28.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB28.TabIndex = 154
        Me.GAIN_OUTTB28.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'FREQ_OUT29
        '
        Me.FREQ_OUT29.Location = New System.Drawing.Point(860, 392)
        Me.FREQ_OUT29.Name = "FREQ_OUT29"
        Me.FREQ_OUT29.Size = New System.Drawing.Size(90, 21)
        Me.FREQ_OUT29.TabIndex = 155
        '
        'GAIN_OUT29
        '
        Me.GAIN_OUT29.Location = New System.Drawing.Point(860, 418)
        Me.GAIN_OUT29.Name = "GAIN_OUT29"
        Me.GAIN_OUT29.Size = New System.Drawing.Size(90, 21)
        Me.GAIN_OUT29.TabIndex = 156
        '
        'Q_OUT29
        '
        Me.Q_OUT29.Location = New System.Drawing.Point(860, 444)
        Me.Q_OUT29.Name = "Q_OUT29"
        Me.Q_OUT29.Size = New System.Drawing.Size(90, 21)
        Me.Q_OUT29.TabIndex = 157
        '
        'GAIN_OUTTB29
        '
        Me.GAIN_OUTTB29.AutoSize = False
        Me.GAIN_OUTTB29.Location = New System.Drawing.Point(860, 470)
        Me.GAIN_OUTTB29.Name = "GAIN_OUTTB29"
        Me.GAIN_OUTTB29.Size = New System.Drawing.Size(90, 30)
        Me.GAIN_OUTTB29.TabIndex = 158
        Me.GAIN_OUTTB29.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'BYPASS_OUT2
        '
        Me.BYPASS_OUT2.Location = New System.Drawing.Point(975, 460)
        Me.BYPASS_OUT2.Name = "BYPASS_OUT2"
        Me.BYPASS_OUT2.Size = New System.Drawing.Size(90, 26)
        Me.BYPASS_OUT2.TabIndex = 159
        Me.BYPASS_OUT2.Tag = "2"
        Me.BYPASS_OUT2.Text = "EQ旁路"
        '
        'RESET_OUT2
        '
        Me.RESET_OUT2.Location = New System.Drawing.Point(1075, 460)
        Me.RESET_OUT2.Name = "RESET_OUT2"
        Me.RESET_OUT2.Size = New System.Drawing.Size(90, 26)
        Me.RESET_OUT2.TabIndex = 160
        Me.RESET_OUT2.Text = "EQ重置"
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(975, 396)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(90, 16)
        Me.Label115.TabIndex = 161
        Me.Label115.Text = "POSIT选择："
        '
        'Location1
        '
        Me.Location1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Location1.Items.AddRange(New Object() {"POSIT1", "POSIT2", "POSIT3"})
        Me.Location1.Location = New System.Drawing.Point(1075, 392)
        Me.Location1.Name = "Location1"
        Me.Location1.Size = New System.Drawing.Size(120, 20)
        Me.Location1.TabIndex = 162
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(975, 426)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(90, 16)
        Me.Label69.TabIndex = 163
        Me.Label69.Text = "Sub选择："
        '
        'SubMode
        '
        Me.SubMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SubMode.Items.AddRange(New Object() {"Sub1", "Sub2", "Sub3"})
        Me.SubMode.Location = New System.Drawing.Point(1075, 422)
        Me.SubMode.Name = "SubMode"
        Me.SubMode.Size = New System.Drawing.Size(120, 20)
        Me.SubMode.TabIndex = 164
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label740)
        Me.GroupBox24.Controls.Add(Me.HPF_OUT2)
        Me.GroupBox24.Controls.Add(Me.HPF_OUT2L)
        Me.GroupBox24.Controls.Add(Me.Label736)
        Me.GroupBox24.Controls.Add(Me.HPF_OUT2T)
        Me.GroupBox24.Controls.Add(Me.Label839)
        Me.GroupBox24.Controls.Add(Me.LPF_INA)
        Me.GroupBox24.Controls.Add(Me.LPF_INAL)
        Me.GroupBox24.Controls.Add(Me.Label261)
        Me.GroupBox24.Controls.Add(Me.LPF_INAT)
        Me.GroupBox24.Location = New System.Drawing.Point(4, 510)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(400, 175)
        Me.GroupBox24.TabIndex = 165
        Me.GroupBox24.Text = "分频器"
        '
        'Label740
        '
        Me.Label740.Location = New System.Drawing.Point(8, 26)
        Me.Label740.Name = "Label740"
        Me.Label740.Size = New System.Drawing.Size(70, 16)
        Me.Label740.TabIndex = 166
        Me.Label740.Text = "高通"
        '
        'HPF_OUT2
        '
        Me.HPF_OUT2.AutoSize = False
        Me.HPF_OUT2.Location = New System.Drawing.Point(80, 20)
        Me.HPF_OUT2.Name = "HPF_OUT2"
        Me.HPF_OUT2.Size = New System.Drawing.Size(220, 30)
        Me.HPF_OUT2.TabIndex = 167
        Me.HPF_OUT2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'HPF_OUT2L
        '
        Me.HPF_OUT2L.Location = New System.Drawing.Point(306, 26)
        Me.HPF_OUT2L.Name = "HPF_OUT2L"
        Me.HPF_OUT2L.Size = New System.Drawing.Size(86, 16)
        Me.HPF_OUT2L.TabIndex = 168
        Me.HPF_OUT2L.Text = "21.7Hz"
        '
        'Label736
        '
        Me.Label736.Location = New System.Drawing.Point(8, 60)
        Me.Label736.Name = "Label736"
        Me.Label736.Size = New System.Drawing.Size(70, 16)
        Me.Label736.TabIndex = 169
        Me.Label736.Text = "高通类型"
        '
        'HPF_OUT2T
        '
        Me.HPF_OUT2T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HPF_OUT2T.Items.AddRange(New Object() {"关闭", "6dB/oct", "12dB/oct", "18dB/oct", "24dB/oct"})
        Me.HPF_OUT2T.Location = New System.Drawing.Point(80, 56)
        Me.HPF_OUT2T.Name = "HPF_OUT2T"
        Me.HPF_OUT2T.Size = New System.Drawing.Size(120, 20)
        Me.HPF_OUT2T.TabIndex = 170
        '
        'Label839
        '
        Me.Label839.Location = New System.Drawing.Point(8, 101)
        Me.Label839.Name = "Label839"
        Me.Label839.Size = New System.Drawing.Size(70, 16)
        Me.Label839.TabIndex = 171
        Me.Label839.Text = "低通"
        '
        'LPF_INA
        '
        Me.LPF_INA.AutoSize = False
        Me.LPF_INA.Location = New System.Drawing.Point(80, 95)
        Me.LPF_INA.Name = "LPF_INA"
        Me.LPF_INA.Size = New System.Drawing.Size(220, 30)
        Me.LPF_INA.TabIndex = 172
        Me.LPF_INA.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'LPF_INAL
        '
        Me.LPF_INAL.Location = New System.Drawing.Point(306, 101)
        Me.LPF_INAL.Name = "LPF_INAL"
        Me.LPF_INAL.Size = New System.Drawing.Size(86, 16)
        Me.LPF_INAL.TabIndex = 173
        Me.LPF_INAL.Text = "22600Hz"
        '
        'Label261
        '
        Me.Label261.Location = New System.Drawing.Point(8, 135)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(70, 16)
        Me.Label261.TabIndex = 174
        Me.Label261.Text = "低通类型"
        '
        'LPF_INAT
        '
        Me.LPF_INAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LPF_INAT.Items.AddRange(New Object() {"关闭", "6dB/oct", "12dB/oct", "18dB/oct", "24dB/oct"})
        Me.LPF_INAT.Location = New System.Drawing.Point(80, 131)
        Me.LPF_INAT.Name = "LPF_INAT"
        Me.LPF_INAT.Size = New System.Drawing.Size(120, 20)
        Me.LPF_INAT.TabIndex = 175
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Label786)
        Me.GroupBox27.Controls.Add(Me.TH_OUT2)
        Me.GroupBox27.Controls.Add(Me.TH_OUT2L)
        Me.GroupBox27.Controls.Add(Me.Label785)
        Me.GroupBox27.Controls.Add(Me.AT_OUT2)
        Me.GroupBox27.Controls.Add(Me.AT_OUT2L)
        Me.GroupBox27.Controls.Add(Me.Label784)
        Me.GroupBox27.Controls.Add(Me.DECAY_OUT2)
        Me.GroupBox27.Controls.Add(Me.DECAY_OUT2L)
        Me.GroupBox27.Location = New System.Drawing.Point(414, 510)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(400, 130)
        Me.GroupBox27.TabIndex = 176
        Me.GroupBox27.Text = "压限器"
        '
        'Label786
        '
        Me.Label786.Location = New System.Drawing.Point(8, 26)
        Me.Label786.Name = "Label786"
        Me.Label786.Size = New System.Drawing.Size(70, 16)
        Me.Label786.TabIndex = 177
        Me.Label786.Text = "启动电平"
        '
        'TH_OUT2
        '
        Me.TH_OUT2.AutoSize = False
        Me.TH_OUT2.Location = New System.Drawing.Point(80, 20)
        Me.TH_OUT2.Name = "TH_OUT2"
        Me.TH_OUT2.Size = New System.Drawing.Size(220, 30)
        Me.TH_OUT2.TabIndex = 178
        Me.TH_OUT2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TH_OUT2L
        '
        Me.TH_OUT2L.Location = New System.Drawing.Point(306, 26)
        Me.TH_OUT2L.Name = "TH_OUT2L"
        Me.TH_OUT2L.Size = New System.Drawing.Size(86, 16)
        Me.TH_OUT2L.TabIndex = 179
        Me.TH_OUT2L.Text = "-68dBu"
        '
        'Label785
        '
        Me.Label785.Location = New System.Drawing.Point(8, 61)
        Me.Label785.Name = "Label785"
        Me.Label785.Size = New System.Drawing.Size(70, 16)
        Me.Label785.TabIndex = 180
        Me.Label785.Text = "启动时间"
        '
        'AT_OUT2
        '
        Me.AT_OUT2.AutoSize = False
        Me.AT_OUT2.Location = New System.Drawing.Point(80, 55)
        Me.AT_OUT2.Name = "AT_OUT2"
        Me.AT_OUT2.Size = New System.Drawing.Size(220, 30)
        Me.AT_OUT2.TabIndex = 181
        Me.AT_OUT2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'AT_OUT2L
        '
        Me.AT_OUT2L.Location = New System.Drawing.Point(306, 61)
        Me.AT_OUT2L.Name = "AT_OUT2L"
        Me.AT_OUT2L.Size = New System.Drawing.Size(86, 16)
        Me.AT_OUT2L.TabIndex = 182
        Me.AT_OUT2L.Text = "40db/s"
        '
        'Label784
        '
        Me.Label784.Location = New System.Drawing.Point(8, 96)
        Me.Label784.Name = "Label784"
        Me.Label784.Size = New System.Drawing.Size(70, 16)
        Me.Label784.TabIndex = 183
        Me.Label784.Text = "释放时间"
        '
        'DECAY_OUT2
        '
        Me.DECAY_OUT2.AutoSize = False
        Me.DECAY_OUT2.Location = New System.Drawing.Point(80, 90)
        Me.DECAY_OUT2.Name = "DECAY_OUT2"
        Me.DECAY_OUT2.Size = New System.Drawing.Size(220, 30)
        Me.DECAY_OUT2.TabIndex = 184
        Me.DECAY_OUT2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'DECAY_OUT2L
        '
        Me.DECAY_OUT2L.Location = New System.Drawing.Point(306, 96)
        Me.DECAY_OUT2L.Name = "DECAY_OUT2L"
        Me.DECAY_OUT2L.Size = New System.Drawing.Size(86, 16)
        Me.DECAY_OUT2L.TabIndex = 185
        Me.DECAY_OUT2L.Text = "5db/s"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.MUTE_OUT2)
        Me.GroupBox26.Controls.Add(Me.PHASE_OUT2)
        Me.GroupBox26.Location = New System.Drawing.Point(824, 510)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(200, 60)
        Me.GroupBox26.TabIndex = 186
        Me.GroupBox26.Text = "静音-延时"
        '
        'MUTE_OUT2
        '
        Me.MUTE_OUT2.Location = New System.Drawing.Point(10, 22)
        Me.MUTE_OUT2.Name = "MUTE_OUT2"
        Me.MUTE_OUT2.Size = New System.Drawing.Size(80, 26)
        Me.MUTE_OUT2.TabIndex = 187
        Me.MUTE_OUT2.Text = "静音"
        '
        'PHASE_OUT2
        '
        Me.PHASE_OUT2.Location = New System.Drawing.Point(100, 22)
        Me.PHASE_OUT2.Name = "PHASE_OUT2"
        Me.PHASE_OUT2.Size = New System.Drawing.Size(80, 26)
        Me.PHASE_OUT2.TabIndex = 188
        Me.PHASE_OUT2.Text = "0"
        '
        'MusicLb
        '
        Me.MusicLb.Location = New System.Drawing.Point(10, 756)
        Me.MusicLb.Name = "MusicLb"
        Me.MusicLb.Size = New System.Drawing.Size(70, 16)
        Me.MusicLb.TabIndex = 189
        Me.MusicLb.Text = "输入音量"
        '
        'MusicVolTrack
        '
        Me.MusicVolTrack.AutoSize = False
        Me.MusicVolTrack.Location = New System.Drawing.Point(85, 750)
        Me.MusicVolTrack.Maximum = 160
        Me.MusicVolTrack.Name = "MusicVolTrack"
        Me.MusicVolTrack.Size = New System.Drawing.Size(260, 30)
        Me.MusicVolTrack.TabIndex = 190
        Me.MusicVolTrack.Tag = "0"
        Me.MusicVolTrack.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MusicVolText
        '
        Me.MusicVolText.Location = New System.Drawing.Point(350, 756)
        Me.MusicVolText.Name = "MusicVolText"
        Me.MusicVolText.Size = New System.Drawing.Size(70, 16)
        Me.MusicVolText.TabIndex = 191
        Me.MusicVolText.Text = "-80dB"
        '
        'MicLb
        '
        Me.MicLb.Location = New System.Drawing.Point(450, 756)
        Me.MicLb.Name = "MicLb"
        Me.MicLb.Size = New System.Drawing.Size(70, 16)
        Me.MicLb.TabIndex = 192
        Me.MicLb.Text = "高音输出"
        '
        'MicVolTrack
        '
        Me.MicVolTrack.AutoSize = False
        Me.MicVolTrack.Location = New System.Drawing.Point(525, 750)
        Me.MicVolTrack.Maximum = 160
        Me.MicVolTrack.Name = "MicVolTrack"
        Me.MicVolTrack.Size = New System.Drawing.Size(260, 30)
        Me.MicVolTrack.TabIndex = 193
        Me.MicVolTrack.Tag = "1"
        Me.MicVolTrack.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MicVolText
        '
        Me.MicVolText.Location = New System.Drawing.Point(790, 756)
        Me.MicVolText.Name = "MicVolText"
        Me.MicVolText.Size = New System.Drawing.Size(70, 16)
        Me.MicVolText.TabIndex = 194
        Me.MicVolText.Text = "-80dB"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(890, 756)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 16)
        Me.Label38.TabIndex = 195
        Me.Label38.Text = "低音输出"
        '
        'LoVol
        '
        Me.LoVol.AutoSize = False
        Me.LoVol.Location = New System.Drawing.Point(965, 750)
        Me.LoVol.Maximum = 160
        Me.LoVol.Name = "LoVol"
        Me.LoVol.Size = New System.Drawing.Size(260, 30)
        Me.LoVol.TabIndex = 196
        Me.LoVol.Tag = "2"
        Me.LoVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'LoVolL
        '
        Me.LoVolL.Location = New System.Drawing.Point(1230, 756)
        Me.LoVolL.Name = "LoVolL"
        Me.LoVolL.Size = New System.Drawing.Size(70, 16)
        Me.LoVolL.TabIndex = 197
        Me.LoVolL.Text = "-80dB"
        '
        'KTVForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1330, 790)
        Me.Controls.Add(Me.tabcontol)
        Me.Controls.Add(Me.MusicLb)
        Me.Controls.Add(Me.MusicVolTrack)
        Me.Controls.Add(Me.MusicVolText)
        Me.Controls.Add(Me.MicLb)
        Me.Controls.Add(Me.MicVolTrack)
        Me.Controls.Add(Me.MicVolText)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.LoVol)
        Me.Controls.Add(Me.LoVolL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "KTVForm"
        Me.Text = "KTVForm"
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.SuperTabItem5.ResumeLayout(False)
        Me.SuperTabItem5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.高音.ResumeLayout(False)
        Me.高音.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.输入.ResumeLayout(False)
        Me.输入.PerformLayout()
        Me.tabcontol.ResumeLayout(False)
        CType(Me.MusicPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicGainTraBar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicLimiterThrehold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicLimiterAttTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicLimiterDecayTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DELAY_INA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HiPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurTrackBar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HPF_INA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TH_OUT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AT_OUT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DECAY_OUT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GAIN_OUTTB29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HPF_OUT2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPF_INA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TH_OUT2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AT_OUT2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DECAY_OUT2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MusicVolTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MicVolTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoVol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents CenPic As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents MusicFreqEQ5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainEQ5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicQEQ5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainTraBar5 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents MusicFreqEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicQEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainTraBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents MusicFreqEQ4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainEQ4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicQEQ4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainTraBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents MusicFreqEQ7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainEQ7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicQEQ7 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainTraBar7 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents MusicFreqEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicQEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainTraBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents MusicFreqEQ6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainEQ6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicQEQ6 As System.Windows.Forms.DomainUpDown
    Friend WithEvents MusicGainTraBar6 As System.Windows.Forms.TrackBar
    Friend WithEvents EQFreq1 As System.Windows.Forms.Label
    Friend WithEvents EQQ1 As System.Windows.Forms.Label
    Friend WithEvents MusicVolTrack As System.Windows.Forms.TrackBar
    Friend WithEvents MicVolTrack As System.Windows.Forms.TrackBar
    Friend WithEvents MusicLb As System.Windows.Forms.Label
    Friend WithEvents MicLb As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents IntegerInput1 As DevComponents.Editors.IntegerInput
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents tabcontol As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel9 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents HiPic As System.Windows.Forms.PictureBox
    Friend WithEvents Panel76 As System.Windows.Forms.Panel
    Friend WithEvents Label581 As System.Windows.Forms.Label
    Friend WithEvents Label582 As System.Windows.Forms.Label
    Friend WithEvents Label583 As System.Windows.Forms.Label
    Friend WithEvents SurFreqEQ5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurGainEQ5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurQEQ5 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurTrackBar5 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel77 As System.Windows.Forms.Panel
    Friend WithEvents Label584 As System.Windows.Forms.Label
    Friend WithEvents Label585 As System.Windows.Forms.Label
    Friend WithEvents Label586 As System.Windows.Forms.Label
    Friend WithEvents SurFreqEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurGainEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurQEQ2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurTrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel79 As System.Windows.Forms.Panel
    Friend WithEvents Panel80 As System.Windows.Forms.Panel
    Friend WithEvents Label593 As System.Windows.Forms.Label
    Friend WithEvents Label594 As System.Windows.Forms.Label
    Friend WithEvents Label595 As System.Windows.Forms.Label
    Friend WithEvents SurFreqEQ1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurGainEQ1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurQEQ1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurTrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel81 As System.Windows.Forms.Panel
    Friend WithEvents Label596 As System.Windows.Forms.Label
    Friend WithEvents Label597 As System.Windows.Forms.Label
    Friend WithEvents Label598 As System.Windows.Forms.Label
    Friend WithEvents SurFreqEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurGainEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurQEQ3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents SurTrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents SurTrackBar7 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel84 As System.Windows.Forms.Panel
    Friend WithEvents Label605 As System.Windows.Forms.Label
    Friend WithEvents Label606 As System.Windows.Forms.Label
    Friend WithEvents PaneEchoA As System.Windows.Forms.Panel
    Friend WithEvents PaneEchoB As System.Windows.Forms.Panel
    Friend WithEvents PaneRevA As System.Windows.Forms.Panel
    Friend WithEvents PaneRevB As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel108 As System.Windows.Forms.Panel
    Friend WithEvents Panel109 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label259 As System.Windows.Forms.Label
    Friend WithEvents CenMusicDelay As System.Windows.Forms.TrackBar
End Class
