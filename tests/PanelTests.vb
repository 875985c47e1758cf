''' <summary>The System and Volume panels, the language switch and the About box, from MainForm's menus.</summary>
Public Class PanelTests

    Private Shared Function SystemPanel() As WindowsApplication1.SystemForm
        ' Opens the System panel from MainForm's menu and returns the default SystemForm. Like
        ' VolumePanel, it must run on the UI thread, where the default instances live.
        Forms.MainForm.系统面板ToolStripMenuItem.PerformClick()
        Return Forms.SystemForm
    End Function

    Private Shared Function VolumePanel() As WindowsApplication1.Volume
        Forms.MainForm.音量面板ToolStripMenuItem.PerformClick()
        Return Forms.Volume
    End Function

    <Fact>
    Public Sub Language_EnglishIsShownSavedAndReadAtTheNextStart()
        ' English is chosen from the menu, shown on MainForm and KTVForm, and stored as True in
        ' audio.presets/kq.sys under the test's working folder.
        Run(Sub() Forms.MainForm.英文ToolStripMenuItem.PerformClick())
        Run(Sub()
                Assert.Equal("Device", Forms.MainForm.设备EToolStripMenuItem.Text)
                Assert.Equal("Input", KTV.输入.Text)
                Assert.Equal("Input Vol", KTV.MusicLb.Text)
            End Sub)
        Assert.Equal("True", File.ReadAllText("audio.presets/kq.sys").Trim())

        Dim restarted = Run(Function()
                                ' A new KTVForm, not the default one, comes up in English when
                                ' shown; it is closed so only the default form stays open.
                                Dim again As New KTVForm()
                                again.Show()
                                Dim caption = again.输入.Text
                                again.Close()
                                Return caption
                            End Function)
        Assert.Equal("Input", restarted)
        ' Switches back to Chinese, since the other tests expect Chinese text.
        Run(Sub() Forms.MainForm.中文ToolStripMenuItem.PerformClick())
        Assert.Equal("输入", Run(Function() KTV.输入.Text))
    End Sub

    <Fact>
    Public Sub SystemPanel_SavesAndRecallsOnTheDevice()
        Connect()
        ' Saving on the device shows one success box and sends a single 03 39 report.
        Dim saved = Answering(DialogResult.OK, Sub() SystemPanel().SaveMode.PerformClick())
        Assert.Equal(New String() {"保存当前参数到设备成功！"}, saved)
        Assert.StartsWith("00 FF 55 03 39", Sent().Single())

        Run(Sub()
                ' Recalling device mode 1 sends 03 38 01 first and leaves 1 at RxBuf(1374), and
                ' the title no longer reports USB initialization as finished.
                SystemPanel().DeviceModeSel.SelectedIndex = 1
                Forms.SystemForm.RecallMode.PerformClick()
                Assert.Equal(1, CInt(KTV.RxBuf(1374)))
                Assert.DoesNotContain("USB数据初始化完成", Forms.MainForm.Text)
            End Sub)
        Assert.StartsWith("00 FF 55 03 38 01", Sent().First())
    End Sub

    <Fact>
    Public Sub SystemPanel_PresetOnThePcIsSavedListedPickedAndLoadedToTheDevice()
        Connect()
        ' Volume 130 is set before saving, so the preset differs from the later volume 90. The
        ' saved file has 1363 lines, one byte per line.
        Run(Sub() KTV.MusicVolTrack.Value = 130)
        Dim messages = Answering(DialogResult.OK, Sub()
                                                      SystemPanel().PCModeName.Text = "Hall"
                                                      Forms.SystemForm.SaveModeToPC.PerformClick()
                                                  End Sub)
        Assert.Equal(New String() {"存储参数Hall成功！"}, messages)
        Assert.Equal(1363, File.ReadAllLines("audio.presets/Hall.audio").Length)

        Run(Sub() KTV.MusicVolTrack.Value = 90)
        Sent()
        messages = Answering(DialogResult.OK, Sub()
                                                  Dim panel = SystemPanel()
                                                  ' Selecting the row fills the name box with the file
                                                  ' name minus .audio, and double-clicking loads it.
                                                  panel.PCModeName.Text = ""
                                                  Dim row = panel.ListView1.Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(1).Text = "Hall.audio")
                                                  row.Selected = True
                                                  Assert.Equal("Hall", panel.PCModeName.Text)
                                                  Raise(panel.ListView1, "OnDoubleClick", EventArgs.Empty)
                                              End Sub)
        Assert.Equal(New String() {"调用参数Hall成功！"}, messages)
        Assert.Equal(130, Run(Function() KTV.MusicVolTrack.Value))
        Dim recall = Sent()
        Assert.Equal(10, recall.Length)
        Assert.StartsWith("00 FF 55 3D 31 09", recall(9))
        ' The preset kept the current Mode, POSIT and Sub, so only the load itself can let changes out again.
        Run(Sub() KTV.MusicVolTrack.Value = 90)
        ' Volume 90 sends 5A with checksum 5F, the low byte of 4+1+0+90 = 95.
        Assert.StartsWith("00 FF 55 04 01 00 5A 5F", Sent().Single())
    End Sub

    <Fact>
    Public Sub SystemPanel_PresetIsDeletedOnYes()
        Connect()
        Answering(DialogResult.OK, Sub()
                                       SystemPanel().PCModeName.Text = "Room"
                                       Forms.SystemForm.SaveModeToPC.PerformClick()
                                   End Sub)
        ' Deleting asks a yes-or-no question; answering Yes removes the row from the list and the
        ' file from audio.presets.
        Dim asked = Answering(DialogResult.Yes, Sub()
                                                    Dim panel = SystemPanel()
                                                    panel.ListView1.Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(1).Text = "Room.audio").Selected = True
                                                    panel.DelectMode.PerformClick()
                                                    Assert.DoesNotContain(panel.ListView1.Items.Cast(Of ListViewItem), Function(r) r.SubItems(1).Text = "Room.audio")
                                                End Sub)
        Assert.Equal(New String() {"您确定要删掉该模式？"}, asked)
        Assert.False(File.Exists("audio.presets/Room.audio"))
    End Sub

    <Fact>
    Public Sub SystemPanel_AsksForANameAndARow()
        ' Without Connect, an empty name on save and a double-click with no row selected each give
        ' their message instead of acting.
        Dim messages = Answering(DialogResult.OK, Sub()
                                                      Dim panel = SystemPanel()
                                                      panel.PCModeName.Text = ""
                                                      panel.SaveModeToPC.PerformClick()
                                                      panel.ListView1.SelectedItems.Cast(Of ListViewItem).ToList().ForEach(Sub(r) r.Selected = False)
                                                      Raise(panel.ListView1, "OnDoubleClick", EventArgs.Empty)
                                                  End Sub)
        Assert.Equal(New String() {"请先输入参数名称！", "请选择一项参数!"}, messages)
    End Sub

    <Fact>
    Public Sub VolumePanel_LimitsKeepStartAtOrBelowMax()
        Connect()
        Run(Sub()
                Dim panel = VolumePanel()
                ' Sent drops whatever opening the panel sent, so the reports start at the limit
                ' changes.
                Sent()
                panel.MusicMaxVolTb.Value = 50
                ' A start of 60 above the max of 50 is pulled back to 50.
                panel.MusicStVolTb.Value = 60
                Assert.Equal(50, panel.MusicStVolTb.Value)
            End Sub)
        ' The music volume follows the new max down before the max goes out.
        Dim reports = Sent()
        ' The reports are music volume 50 (32), then max 50 with byte 5 set to 01, and last start
        ' 50 with byte 5 set to 00.
        Assert.StartsWith("00 FF 55 04 01 00 32", reports(0))
        Assert.StartsWith("00 FF 55 04 36 01 32", reports(1))
        Assert.StartsWith("00 FF 55 04 36 00 32", reports.Last())
    End Sub

    <Fact>
    Public Sub VolumePanel_KeyLockTakesOnlyItsPassword()
        Connect()
        Dim messages = Answering(DialogResult.OK, Sub()
                                                      Dim panel = VolumePanel()
                                                      ' A wrong password is refused and keeps Modify
                                                      ' disabled; the panel's own AutoKeyLock value
                                                      ' unlocks it.
                                                      panel.AutoKeyText.Text = "9999"
                                                      panel.AutoKeySure.PerformClick()
                                                      Assert.False(panel.AutoKeyModify.Enabled)
                                                      panel.AutoKeyText.Text = panel.AutoKeyLock
                                                      panel.AutoKeySure.PerformClick()
                                                      Assert.True(panel.AutoKeyModify.Enabled)
                                                      ' A three-digit new password is refused, and Sent
                                                      ' then clears, so the next report is the accepted
                                                      ' 1234.
                                                      panel.AutoKeyModifyText.Text = "123"
                                                      panel.AutoKeyModify.PerformClick()
                                                      Sent()
                                                      panel.AutoKeyModifyText.Text = "1234"
                                                      panel.AutoKeyModify.PerformClick()
                                                      panel.AutoKeyOff.Checked = True
                                                      panel.AutoKeyOn.Checked = True
                                                  End Sub)
        Assert.Equal(New String() {"密码错误，请重新输入！", "密码正确!", "请输入4位密码！", "密码修改成功！"}, messages)
        Dim reports = Sent()
        ' The password 1234 goes out as 21 43, each pair of digits with its first digit in the low
        ' nibble. The two radio changes then send 03 33 01 and 03 33 00.
        Assert.StartsWith("00 FF 55 04 32 21 43", reports(0))
        Assert.StartsWith("00 FF 55 03 33 01", reports(1))
        Assert.StartsWith("00 FF 55 03 33 00", reports(2))
    End Sub

    <Fact>
    Public Sub About_OpensAndCloses()
        ' Answering watches for AboutBox1 instead of message boxes and closes it with OK. Its
        ' caption starts with 关于, and it is hidden afterwards.
        Dim shown = Answering(DialogResult.OK, Sub() Forms.MainForm.关于ToolStripMenuItem.PerformClick(), "AboutBox1")
        Assert.StartsWith("关于 ", shown.Single())
        Assert.False(Run(Function() Forms.AboutBox1.Visible))
    End Sub
End Class
