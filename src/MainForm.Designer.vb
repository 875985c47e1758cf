<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.设备EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.连接ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.断开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.控制CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.系统面板ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.音量面板ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.英文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.设备EToolStripMenuItem, Me.控制CToolStripMenuItem, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1344, 25)
        Me.MenuStrip1.TabIndex = 0
        '
        '设备EToolStripMenuItem
        '
        Me.设备EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.连接ToolStripMenuItem, Me.断开ToolStripMenuItem, Me.退出ToolStripMenuItem})
        Me.设备EToolStripMenuItem.Name = "设备EToolStripMenuItem"
        Me.设备EToolStripMenuItem.Text = "设备"
        '
        '连接ToolStripMenuItem
        '
        Me.连接ToolStripMenuItem.Name = "连接ToolStripMenuItem"
        Me.连接ToolStripMenuItem.Text = "联机"
        '
        '断开ToolStripMenuItem
        '
        Me.断开ToolStripMenuItem.Name = "断开ToolStripMenuItem"
        Me.断开ToolStripMenuItem.Text = "断开"
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Text = "退出"
        '
        '控制CToolStripMenuItem
        '
        Me.控制CToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统面板ToolStripMenuItem, Me.音量面板ToolStripMenuItem, Me.英文ToolStripMenuItem, Me.中文ToolStripMenuItem})
        Me.控制CToolStripMenuItem.Name = "控制CToolStripMenuItem"
        Me.控制CToolStripMenuItem.Text = "控制"
        '
        '系统面板ToolStripMenuItem
        '
        Me.系统面板ToolStripMenuItem.Name = "系统面板ToolStripMenuItem"
        Me.系统面板ToolStripMenuItem.Text = "系统面板"
        '
        '音量面板ToolStripMenuItem
        '
        Me.音量面板ToolStripMenuItem.Name = "音量面板ToolStripMenuItem"
        Me.音量面板ToolStripMenuItem.Text = "音量面板"
        '
        '英文ToolStripMenuItem
        '
        Me.英文ToolStripMenuItem.Name = "英文ToolStripMenuItem"
        Me.英文ToolStripMenuItem.Text = "English"
        '
        '中文ToolStripMenuItem
        '
        Me.中文ToolStripMenuItem.Checked = True
        Me.中文ToolStripMenuItem.Name = "中文ToolStripMenuItem"
        Me.中文ToolStripMenuItem.Text = "中文"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于ToolStripMenuItem})
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Text = "关于"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1344, 860)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.Text = "KTV音频处理器 "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 设备EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 连接ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 断开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 控制CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统面板ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 音量面板ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 英文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
