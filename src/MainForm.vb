''' <summary>
''' Hosts KTVForm as an MDI child that fills this window and routes each menu command to it or to
''' other forms: connect, disconnect, language switch, panels and the about box. KTVForm is always
''' shown at load, so the menu handlers act on that existing instance.
''' </summary>
Public Class MainForm

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning MdiParent only works if this form is an MDI container; otherwise WinForms
        ' throws.
        KTVForm.MdiParent = Me
        KTVForm.Dock = DockStyle.Fill
        KTVForm.Show()
    End Sub

    Private Sub 连接ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 连接ToolStripMenuItem.Click
        ' When USB_OK is set, connecting goes through UsbOpen instead of Connect_Click.
        If KTVForm.USB_OK Then
            KTVForm.UsbOpen()
        Else
            KTVForm.Connect_Click()
        End If
    End Sub

    Private Sub 断开ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 断开ToolStripMenuItem.Click
        KTVForm.DisConnect_Click()
    End Sub

    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub 系统面板ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统面板ToolStripMenuItem.Click
        SystemForm.Show()
    End Sub

    Private Sub 音量面板ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 音量面板ToolStripMenuItem.Click
        Volume.Show()
    End Sub

    Private Sub 英文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 英文ToolStripMenuItem.Click
        ' Language_Change gets True from this item and False from the other language item.
        KTVForm.Language_Change(True)
    End Sub

    Private Sub 中文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中文ToolStripMenuItem.Click
        KTVForm.Language_Change(False)
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于ToolStripMenuItem.Click
        ' Unlike the panels, which open modelessly, the about box blocks until it is closed.
        AboutBox1.ShowDialog()
    End Sub
End Class
