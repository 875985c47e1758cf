<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemForm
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
        Me.SaveMode = New System.Windows.Forms.Button
        Me.PcPresetGrp = New System.Windows.Forms.GroupBox
        Me.UploadToDevice = New System.Windows.Forms.Button
        Me.DelectMode = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.PCModeName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SaveModeToPC = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DeviceModeName = New System.Windows.Forms.TextBox
        Me.RecallMode = New System.Windows.Forms.Button
        Me.DeviceModeSel = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.NewKey = New System.Windows.Forms.TextBox
        Me.OldKey = New System.Windows.Forms.TextBox
        Me.NewKeySureLb = New System.Windows.Forms.Label
        Me.NewKeyLb = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.NewKeySure = New System.Windows.Forms.TextBox
        Me.ModifyKeySure = New System.Windows.Forms.Button
        Me.KeyChangeGrp = New System.Windows.Forms.GroupBox
        Me.OldKeyLb = New System.Windows.Forms.Label
        Me.UserAdminKey = New System.Windows.Forms.TextBox
        Me.UserAdminSure = New System.Windows.Forms.Button
        Me.UserMode = New System.Windows.Forms.RadioButton
        Me.AdminMode = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PcPresetGrp.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.KeyChangeGrp.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveMode
        '
        Me.SaveMode.Location = New System.Drawing.Point(334, 353)
        Me.SaveMode.Name = "SaveMode"
        Me.SaveMode.Size = New System.Drawing.Size(74, 53)
        Me.SaveMode.TabIndex = 8
        Me.SaveMode.Text = "保存当前参数到设备"
        Me.SaveMode.UseVisualStyleBackColor = True
        '
        'PcPresetGrp
        '
        Me.PcPresetGrp.Controls.Add(Me.UploadToDevice)
        Me.PcPresetGrp.Controls.Add(Me.DelectMode)
        Me.PcPresetGrp.Controls.Add(Me.ListView1)
        Me.PcPresetGrp.Controls.Add(Me.PCModeName)
        Me.PcPresetGrp.Controls.Add(Me.SaveMode)
        Me.PcPresetGrp.Controls.Add(Me.Label4)
        Me.PcPresetGrp.Controls.Add(Me.SaveModeToPC)
        Me.PcPresetGrp.Location = New System.Drawing.Point(12, 12)
        Me.PcPresetGrp.Name = "PcPresetGrp"
        Me.PcPresetGrp.Size = New System.Drawing.Size(414, 417)
        Me.PcPresetGrp.TabIndex = 185
        Me.PcPresetGrp.TabStop = False
        '
        'UploadToDevice
        '
        Me.UploadToDevice.BackColor = System.Drawing.Color.Transparent
        Me.UploadToDevice.Location = New System.Drawing.Point(188, 383)
        Me.UploadToDevice.Name = "UploadToDevice"
        Me.UploadToDevice.Size = New System.Drawing.Size(106, 23)
        Me.UploadToDevice.TabIndex = 9
        Me.UploadToDevice.Text = "下载参数到设备"
        Me.UploadToDevice.UseVisualStyleBackColor = False
        Me.UploadToDevice.Visible = False
        '
        'DelectMode
        '
        Me.DelectMode.BackColor = System.Drawing.Color.Transparent
        Me.DelectMode.Location = New System.Drawing.Point(71, 383)
        Me.DelectMode.Name = "DelectMode"
        Me.DelectMode.Size = New System.Drawing.Size(106, 23)
        Me.DelectMode.TabIndex = 9
        Me.DelectMode.Text = "删除此参数"
        Me.DelectMode.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.ListView1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(6, 26)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListView1.Size = New System.Drawing.Size(402, 314)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序号"
        Me.ColumnHeader1.Width = 56
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "参数名称"
        Me.ColumnHeader2.Width = 340
        '
        'PCModeName
        '
        Me.PCModeName.Location = New System.Drawing.Point(71, 353)
        Me.PCModeName.MaxLength = 1000
        Me.PCModeName.Name = "PCModeName"
        Me.PCModeName.Size = New System.Drawing.Size(111, 21)
        Me.PCModeName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 357)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "参数名称："
        '
        'SaveModeToPC
        '
        Me.SaveModeToPC.Location = New System.Drawing.Point(188, 352)
        Me.SaveModeToPC.Name = "SaveModeToPC"
        Me.SaveModeToPC.Size = New System.Drawing.Size(106, 23)
        Me.SaveModeToPC.TabIndex = 8
        Me.SaveModeToPC.Text = "存储参数到电脑"
        Me.SaveModeToPC.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "模式："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "名称："
        '
        'DeviceModeName
        '
        Me.DeviceModeName.Location = New System.Drawing.Point(51, 55)
        Me.DeviceModeName.MaxLength = 20
        Me.DeviceModeName.Name = "DeviceModeName"
        Me.DeviceModeName.Size = New System.Drawing.Size(168, 21)
        Me.DeviceModeName.TabIndex = 5
        Me.DeviceModeName.Text = "1-"
        '
        'RecallMode
        '
        Me.RecallMode.BackColor = System.Drawing.Color.Transparent
        Me.RecallMode.Location = New System.Drawing.Point(24, 92)
        Me.RecallMode.Name = "RecallMode"
        Me.RecallMode.Size = New System.Drawing.Size(67, 23)
        Me.RecallMode.TabIndex = 9
        Me.RecallMode.Text = "调用模式"
        Me.RecallMode.UseVisualStyleBackColor = False
        '
        'DeviceModeSel
        '
        Me.DeviceModeSel.Items.AddRange(New Object() {"1-", "2-", "3-", "4-", "5-", "6-"})
        Me.DeviceModeSel.Location = New System.Drawing.Point(51, 26)
        Me.DeviceModeSel.MaxDropDownItems = 16
        Me.DeviceModeSel.MaxLength = 20
        Me.DeviceModeSel.Name = "DeviceModeSel"
        Me.DeviceModeSel.Size = New System.Drawing.Size(168, 20)
        Me.DeviceModeSel.TabIndex = 10
        Me.DeviceModeSel.Text = "1-"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DeviceModeSel)
        Me.GroupBox3.Controls.Add(Me.RecallMode)
        Me.GroupBox3.Controls.Add(Me.DeviceModeName)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(432, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(230, 133)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "修改设备模式"
        '
        'NewKey
        '
        Me.NewKey.Enabled = False
        Me.NewKey.Location = New System.Drawing.Point(103, 54)
        Me.NewKey.MaxLength = 6
        Me.NewKey.Name = "NewKey"
        Me.NewKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.NewKey.Size = New System.Drawing.Size(77, 21)
        Me.NewKey.TabIndex = 5
        '
        'OldKey
        '
        Me.OldKey.Location = New System.Drawing.Point(103, 27)
        Me.OldKey.MaxLength = 6
        Me.OldKey.Name = "OldKey"
        Me.OldKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.OldKey.Size = New System.Drawing.Size(77, 21)
        Me.OldKey.TabIndex = 5
        '
        'NewKeySureLb
        '
        Me.NewKeySureLb.AutoSize = True
        Me.NewKeySureLb.Location = New System.Drawing.Point(23, 86)
        Me.NewKeySureLb.Name = "NewKeySureLb"
        Me.NewKeySureLb.Size = New System.Drawing.Size(77, 12)
        Me.NewKeySureLb.TabIndex = 6
        Me.NewKeySureLb.Text = "新密码确认："
        '
        'NewKeyLb
        '
        Me.NewKeyLb.AutoSize = True
        Me.NewKeyLb.Location = New System.Drawing.Point(23, 57)
        Me.NewKeyLb.Name = "NewKeyLb"
        Me.NewKeyLb.Size = New System.Drawing.Size(77, 12)
        Me.NewKeyLb.TabIndex = 4
        Me.NewKeyLb.Text = "新密码输入："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "旧密码："
        '
        'NewKeySure
        '
        Me.NewKeySure.Enabled = False
        Me.NewKeySure.Location = New System.Drawing.Point(103, 83)
        Me.NewKeySure.MaxLength = 6
        Me.NewKeySure.Name = "NewKeySure"
        Me.NewKeySure.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.NewKeySure.Size = New System.Drawing.Size(77, 21)
        Me.NewKeySure.TabIndex = 7
        '
        'ModifyKeySure
        '
        Me.ModifyKeySure.Enabled = False
        Me.ModifyKeySure.Location = New System.Drawing.Point(102, 110)
        Me.ModifyKeySure.Name = "ModifyKeySure"
        Me.ModifyKeySure.Size = New System.Drawing.Size(75, 23)
        Me.ModifyKeySure.TabIndex = 8
        Me.ModifyKeySure.Text = "确定"
        Me.ModifyKeySure.UseVisualStyleBackColor = True
        '
        'KeyChangeGrp
        '
        Me.KeyChangeGrp.Controls.Add(Me.ModifyKeySure)
        Me.KeyChangeGrp.Controls.Add(Me.NewKeySure)
        Me.KeyChangeGrp.Controls.Add(Me.Label1)
        Me.KeyChangeGrp.Controls.Add(Me.NewKeyLb)
        Me.KeyChangeGrp.Controls.Add(Me.NewKeySureLb)
        Me.KeyChangeGrp.Controls.Add(Me.OldKey)
        Me.KeyChangeGrp.Controls.Add(Me.NewKey)
        Me.KeyChangeGrp.Location = New System.Drawing.Point(18, 139)
        Me.KeyChangeGrp.Name = "KeyChangeGrp"
        Me.KeyChangeGrp.Size = New System.Drawing.Size(50, 144)
        Me.KeyChangeGrp.TabIndex = 187
        Me.KeyChangeGrp.TabStop = False
        Me.KeyChangeGrp.Text = "修改密码"
        Me.KeyChangeGrp.Visible = False
        '
        'OldKeyLb
        '
        Me.OldKeyLb.AutoSize = True
        Me.OldKeyLb.Location = New System.Drawing.Point(22, 26)
        Me.OldKeyLb.Name = "OldKeyLb"
        Me.OldKeyLb.Size = New System.Drawing.Size(41, 12)
        Me.OldKeyLb.TabIndex = 2
        Me.OldKeyLb.Text = "密码："
        '
        'UserAdminKey
        '
        Me.UserAdminKey.Location = New System.Drawing.Point(69, 21)
        Me.UserAdminKey.MaxLength = 6
        Me.UserAdminKey.Name = "UserAdminKey"
        Me.UserAdminKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.UserAdminKey.Size = New System.Drawing.Size(130, 21)
        Me.UserAdminKey.TabIndex = 3
        '
        'UserAdminSure
        '
        Me.UserAdminSure.Location = New System.Drawing.Point(147, 55)
        Me.UserAdminSure.Name = "UserAdminSure"
        Me.UserAdminSure.Size = New System.Drawing.Size(52, 23)
        Me.UserAdminSure.TabIndex = 4
        Me.UserAdminSure.Text = "确定"
        Me.UserAdminSure.UseVisualStyleBackColor = True
        '
        'UserMode
        '
        Me.UserMode.AutoSize = True
        Me.UserMode.Enabled = False
        Me.UserMode.Location = New System.Drawing.Point(24, 58)
        Me.UserMode.Name = "UserMode"
        Me.UserMode.Size = New System.Drawing.Size(47, 16)
        Me.UserMode.TabIndex = 6
        Me.UserMode.Text = "用户"
        Me.UserMode.UseVisualStyleBackColor = True
        '
        'AdminMode
        '
        Me.AdminMode.AutoSize = True
        Me.AdminMode.Checked = True
        Me.AdminMode.Enabled = False
        Me.AdminMode.Location = New System.Drawing.Point(77, 58)
        Me.AdminMode.Name = "AdminMode"
        Me.AdminMode.Size = New System.Drawing.Size(59, 16)
        Me.AdminMode.TabIndex = 5
        Me.AdminMode.TabStop = True
        Me.AdminMode.Text = "管理员"
        Me.AdminMode.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AdminMode)
        Me.GroupBox1.Controls.Add(Me.UserMode)
        Me.GroupBox1.Controls.Add(Me.UserAdminSure)
        Me.GroupBox1.Controls.Add(Me.UserAdminKey)
        Me.GroupBox1.Controls.Add(Me.OldKeyLb)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(22, 95)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "选择：用户/管理模式"
        Me.GroupBox1.Visible = False
        '
        'SystemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 443)
        Me.Controls.Add(Me.PcPresetGrp)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.KeyChangeGrp)
        Me.Name = "SystemForm"
        Me.Text = "系统面板"
        Me.PcPresetGrp.ResumeLayout(False)
        Me.PcPresetGrp.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.KeyChangeGrp.ResumeLayout(False)
        Me.KeyChangeGrp.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PcPresetGrp As System.Windows.Forms.GroupBox
    Friend WithEvents DelectMode As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveModeToPC As System.Windows.Forms.Button
    Friend WithEvents SaveMode As System.Windows.Forms.Button
    Friend WithEvents PCModeName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UploadToDevice As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DeviceModeName As System.Windows.Forms.TextBox
    Friend WithEvents RecallMode As System.Windows.Forms.Button
    Friend WithEvents DeviceModeSel As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NewKey As System.Windows.Forms.TextBox
    Friend WithEvents OldKey As System.Windows.Forms.TextBox
    Friend WithEvents NewKeySureLb As System.Windows.Forms.Label
    Friend WithEvents NewKeyLb As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NewKeySure As System.Windows.Forms.TextBox
    Friend WithEvents ModifyKeySure As System.Windows.Forms.Button
    Friend WithEvents KeyChangeGrp As System.Windows.Forms.GroupBox
    Friend WithEvents OldKeyLb As System.Windows.Forms.Label
    Friend WithEvents UserAdminKey As System.Windows.Forms.TextBox
    Friend WithEvents UserAdminSure As System.Windows.Forms.Button
    Friend WithEvents UserMode As System.Windows.Forms.RadioButton
    Friend WithEvents AdminMode As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
