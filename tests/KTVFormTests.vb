''' <summary>KTVForm's pages and what they do, through the program as MainForm starts it.</summary>
Public Class KTVFormTests

    ''' <summary>
    ''' Counts pixels in the exact curve green, RGB 16, 255, 16, sampling every third column from x
    ''' 40 to 1299 and every row from 10 to 369. The picture's Image must be a Bitmap that covers
    ''' that area, or GetPixel throws.
    ''' </summary>
    Private Shared Function CurvePixels(ByVal pic As PictureBox) As Integer
        Dim bmp = CType(pic.Image, Bitmap)
        Dim count As Integer
        For x As Integer = 40 To 1299 Step 3
            For y As Integer = 10 To 369
                If bmp.GetPixel(x, y).ToArgb() = Color.FromArgb(16, 255, 16).ToArgb() Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub Layout_ThreeTabsTakeTheirEnglishCaptions()
        ' Switches KTVForm to English only long enough to read the three tab captions, then back
        ' to Chinese. Every test shares the same default KTVForm, and later tests expect Chinese
        ' text.
        Dim captions = Run(Function()
                               KTV.Language_Change(True)
                               Dim texts = KTV.tabcontol.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
                               KTV.Language_Change(False)
                               Return texts
                           End Function)
        Assert.Equal(New String() {"Input", "Treble Output", "Bass Output"}, captions)
    End Sub

    <Fact>
    Public Sub Start_SeesTheDeviceAndEachPageDrawsItsCurve()
        ' Selecting each page in turn must leave its picture with more than 300 sampled curve
        ' pixels. Page index 0, 1 and 2 picks MusicPic, HiPic and LoPic from the array.
        For Each page As Integer In {0, 1, 2}
            Dim shown = page
            Dim pixels = Run(Function()
                                 KTV.tabcontol.SelectedIndex = shown
                                 Return CurvePixels(New PictureBox() {KTV.MusicPic, KTV.HiPic, KTV.LoPic}(shown))
                             End Function)
            Assert.True(pixels > 300, "page " & page & ": " & pixels)
        Next
        ' Returns to the first page for the tests that follow, then checks the caption MainForm
        ' had when first shown, with the device already plugged.
        Run(Sub() KTV.tabcontol.SelectedIndex = 0)
        Assert.EndsWith("USB线已插入！请联机！", StartTitle)
    End Sub

    <Fact>
    Public Sub UsbDownload_FillsTheControlsFromTheDevice()
        Run(Sub() KTV.OnPlugged(HIDDLLInterface.hidGetHandle(VendorID, ProductID)))
        Sent()
        Run(Sub() Forms.MainForm.连接ToolStripMenuItem.PerformClick())
        Dim requests = Sent()
        Assert.Equal(9, requests.Length)
        Assert.StartsWith("00 FF 55 03 30 08", requests(8))
        Run(Sub()
                ' These are DeviceBlock's values read back: mode 2, volume 100 as -30dB, and band
                ' 1 at frequency index 199, gain 300 and Q index 16.
                Assert.Equal(2, KTV.Mode.SelectedIndex)
                Assert.Equal("-30dB", KTV.MusicVolText.Text)
                Assert.Equal("1kHz", KTV.MusicFreqEQ1.Text)
                Assert.Equal("6.0dB", KTV.MusicGainEQ1.Text)
                Assert.Equal("1.41", KTV.MusicQEQ1.Text)
                Assert.EndsWith("USB数据初始化完成！", Forms.MainForm.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UsbUnplug_IsShownAndStopsTheLink()
        ' Unplugging clears USB_OK and says so in the title; Connect plugs the device again for
        ' the tests that share this state.
        Run(Sub() KTV.OnUnplugged(HIDDLLInterface.hidGetHandle(VendorID, ProductID)))
        Run(Sub()
                Assert.False(KTV.USB_OK)
                Assert.EndsWith("USB线已拔出！", Forms.MainForm.Text)
            End Sub)
        Connect()
    End Sub

    <Fact>
    Public Sub SerialDisconnect_ShowsOffLineAndStopsSending()
        Connect()
        Run(Sub() Forms.MainForm.断开ToolStripMenuItem.PerformClick())
        Run(Sub()
                Assert.EndsWith("状态：离线", Forms.MainForm.Text)
                KTV.MusicVolTrack.Value = 90
            End Sub)
        Assert.Empty(Sent())
    End Sub

    <Fact>
    Public Sub Init_FillsTheControlsFromABlockInRxBuf()
        Connect()
        Dim block = DeviceBlock()
        ' Byte 0 holds the volume and byte 350 the mode, so the parsed block shows volume 140 as
        ' -10dB and mode index 1.
        block(0) = 140
        block(350) = 1
        Run(Sub()
                Array.Copy(block, KTV.RxBuf, block.Length)
                KTV.Init(True, True)
                Assert.Equal(1, KTV.Mode.SelectedIndex)
                Assert.Equal("-10dB", KTV.MusicVolText.Text)
                Assert.Equal(140, CInt(KTV.WorkMode))
            End Sub)
    End Sub

    <Fact>
    Public Sub MasterVolume_SendsItsLevel()
        Connect()
        ' Volume 120 goes out as 04 01 00 78 with checksum 7D, the low byte of 4+1+0+120 = 125. In
        ' these tests, 100, 120 and 140 read as -30, -20 and -10dB.
        Run(Sub() KTV.MusicVolTrack.Value = 120)
        Assert.StartsWith("00 FF 55 04 01 00 78 7D", Sent().Single())
        Assert.Equal("-20dB", Run(Function() KTV.MusicVolText.Text))
    End Sub

    <Fact>
    Public Sub EQEdit_GainAndTypedFrequencySendTheBand()
        Connect()
        ' Gain list index 60 of band 3 sends 09 03 02, with the band's zero-based index at byte 5
        ' and gain 300 (2C 01, low byte first) at bytes 8 and 9. The trackbar follows to 300.
        Run(Sub() KTV.MusicGainEQ3.SelectedIndex = 60)
        Dim gain = Sent().Single()
        Assert.StartsWith("00 FF 55 09 03 02", gain)
        Assert.Equal("2C 01", gain.Substring(24, 5))
        Assert.Equal(300, Run(Function() KTV.MusicGainTraBar3.Value))

        Run(Sub()
                ' Typing 1k and raising Enter normalizes the box to 1kHz and sends band index 1
                ' with frequency index 199 (C7 00) at bytes 6 and 7.
                KTV.MusicFreqEQ2.Text = "1k"
                Raise(KTV.MusicFreqEQ2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            End Sub)
        Assert.Equal("1kHz", Run(Function() KTV.MusicFreqEQ2.Text))
        Assert.Contains(Sent(), Function(l) l.StartsWith("00 FF 55 09 03 01 C7 00"))
    End Sub

    <Fact>
    Public Sub EQEdit_TextThatIsNotANumberIsRefused()
        Connect()
        ' Each malformed gain, Q and frequency is refused on Enter with its own message box, which
        ' Answering closes with OK, in the order typed.
        Dim messages = Answering(DialogResult.OK, Sub()
                                                      KTV.MusicGainEQ2.Text = "loud"
                                                      Raise(KTV.MusicGainEQ2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                                      KTV.MusicQEQ2.Text = "wide"
                                                      Raise(KTV.MusicQEQ2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                                      KTV.MusicFreqEQ2.Text = "abck"
                                                      Raise(KTV.MusicFreqEQ2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                                  End Sub)
        Assert.Equal(New String() {"请输入正确的增益格式，如：12或12db或-12db", "请输入正确的Q值格式，只能包含数字", "请输入正确的频率格式，如：120或120hz或12khz"}, messages)
    End Sub

    <Fact>
    Public Sub EQEdit_GainTrackbarAndTypedQFollow()
        Connect()
        Run(Sub()
                ' In these tests, gain values read as tenths of a dB from 240, so 180 is -6.0dB
                ' and 300 is 6.0dB. A typed Q of 1.4 is replaced by the listed 1.41.
                KTV.MusicGainTraBar4.Value = 180
                Assert.Equal("-6.0dB", KTV.MusicGainEQ4.Text)
                KTV.MusicQEQ4.Text = "1.4"
                Raise(KTV.MusicQEQ4, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                Assert.Equal("1.41", KTV.MusicQEQ4.Text)
            End Sub)
        ' Q "1.41" is EQ_QTab(16): the list runs backwards, the device gets the table index.
        Assert.Contains(Sent(), Function(l) l.StartsWith("00 FF 55 09 03 03") AndAlso l.Substring(30, 5) = "10 00")
    End Sub

    <Fact>
    Public Sub EQEdit_DraggingAPointSetsItsGain()
        Connect()
        Run(Sub()
                KTV.tabcontol.SelectedIndex = 1
                Dim before = KTV.HiPic.Image
                ' Band 1 of the treble page sits at x 138, y 123 (index 360, 0dB).
                Raise(KTV.HiPic, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 144, 130, 0))
                ' Pressing a few pixels from the point grabs it; moving to y 72 and releasing
                ' leaves band 1 at 6.0dB.
                Raise(KTV.HiPic, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 144, 72, 0))
                Raise(KTV.HiPic, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 144, 72, 0))
                Assert.Equal("6.0dB", KTV.SurGainEQ1.Text)
                ' Each redraw releases the picture it replaces.
                Assert.Throws(Of ArgumentException)(Function() before.Width)
                KTV.tabcontol.SelectedIndex = 0
            End Sub)
        ' The treble page's band 1 is sent as band index 9, carrying gain 300 (2C 01) at bytes 8
        ' and 9.
        Assert.Contains(Sent(), Function(l) l.StartsWith("00 FF 55 09 03 09") AndAlso l.Substring(24, 5) = "2C 01")
    End Sub

    <Fact>
    Public Sub BypassAndReset_OfAPage()
        Connect()
        ' Each click toggles bypass for the music page, sending 04 09 00 with 01 on the first
        ' click and 00 on the second.
        Run(Sub() KTV.EQBypassMusic.PerformClick())
        Assert.StartsWith("00 FF 55 04 09 00 01", Sent().Single())
        Run(Sub() KTV.EQBypassMusic.PerformClick())
        Assert.StartsWith("00 FF 55 04 09 00 00", Sent().Single())

        Run(Sub()
                ' Moving band 1's gain first makes the reset observable: it restores 0.0dB and Q
                ' 0.707 and sends band reports, one of them for band index 6.
                KTV.MusicGainEQ1.SelectedIndex = 0
                KTV.EQResetMusic.PerformClick()
                Assert.Equal("0.0dB", KTV.MusicGainEQ1.Text)
                Assert.Equal("0.707", KTV.MusicQEQ1.Text)
            End Sub)
        Assert.Contains(Sent(), Function(l) l.StartsWith("00 FF 55 09 03 06"))
    End Sub

    <Fact>
    Public Sub Presets_ModePositAndSubCopyTheirSlice()
        Connect()
        Run(Sub()
                ' Each preset copies its slice of the block. Mode 0 gives band 2 the value 40, and
                ' the frequency list runs backwards, so value v is item 361 - v. POSIT 1 gives
                ' band 1 the value 100, and Sub 2 gives 100 with slope type 4.
                KTV.Mode.SelectedIndex = 0
                Assert.Equal(KTV.MusicFreqEQ2.Items(361 - 40), KTV.MusicFreqEQ2.Text)
                KTV.Location1.SelectedIndex = 1
                Assert.Equal(KTV.FREQ_OUT21.Items(361 - 100), KTV.FREQ_OUT21.Text)
                KTV.SubMode.SelectedIndex = 2
                Assert.Equal(100, KTV.HPF_OUT2.Value)
                Assert.Equal(4, KTV.HPF_OUT2T.SelectedIndex)
            End Sub)
        Dim reports = Sent()
        ' Each choice also sends its own command, 3A, 3B or 3C, with the chosen index at byte 5.
        Assert.Contains(reports, Function(l) l.StartsWith("00 FF 55 03 3A 00"))
        Assert.Contains(reports, Function(l) l.StartsWith("00 FF 55 03 3B 01"))
        Assert.Contains(reports, Function(l) l.StartsWith("00 FF 55 03 3C 02"))
    End Sub

    <Fact>
    Public Sub Crossover_SendsFrequencyAndSlope()
        Connect()
        Run(Sub()
                KTV.tabcontol.SelectedIndex = 1
                ' Slope type 2 and value 300 label the high-pass 6990Hz and send channel 0, then
                ' frequency 300 as 2C 01, then type 2.
                KTV.HPF_INAT.SelectedIndex = 2
                KTV.HPF_INA.Value = 300
                Assert.Equal("6990Hz", KTV.HPF_INAL.Text)
                KTV.tabcontol.SelectedIndex = 0
            End Sub)
        Assert.StartsWith("00 FF 55 06 04 00 2C 01 02", Sent().Last())
    End Sub

    <Fact>
    Public Sub Limiter_SendsTheChannelsThreeValues()
        Connect()
        ' Threshold 60 on output 2 sends channel 2 with 60 as 3C 00 and labels it -8dBu.
        Run(Sub() KTV.TH_OUT2.Value = 60)
        Assert.StartsWith("00 FF 55 06 07 02 3C 00 00", Sent().Single())
        Assert.Equal("-8dBu", Run(Function() KTV.TH_OUT2L.Text))
    End Sub

    <Fact>
    Public Sub Delay_SendsItsSteps()
        Connect()
        ' Delay 100 goes out as the single byte 64 and is labelled 2.1ms.
        Run(Sub() KTV.DELAY_INA.Value = 100)
        Assert.StartsWith("00 FF 55 04 05 00 64", Sent().Single())
        Assert.Equal("2.1ms", Run(Function() KTV.DELAY_INAL.Text))
    End Sub

    <Fact>
    Public Sub MuteAndPhase_ToggleOnClick()
        Connect()
        Run(Sub()
                KTV.tabcontol.SelectedIndex = 1
                ' Mute turns the button red and sends 04 08 for channel 0 with 1; phase on OUT2
                ' shows 180 and sends 04 0B for channel 1 with 1.
                KTV.MUTE_OUT1.PerformClick()
                Assert.Equal(Color.Red, KTV.MUTE_OUT1.BackColor)
                KTV.tabcontol.SelectedIndex = 2
                KTV.PHASE_OUT2.PerformClick()
                Assert.Equal("180", KTV.PHASE_OUT2.Text)
            End Sub)
        Dim reports = Sent()
        Assert.StartsWith("00 FF 55 04 08 00 01", reports(0))
        Assert.StartsWith("00 FF 55 04 0B 01 01", reports(1))
        ' Clicks both again to undo them for the tests that share this form.
        Run(Sub()
                KTV.PHASE_OUT2.PerformClick()
                KTV.tabcontol.SelectedIndex = 1
                KTV.MUTE_OUT1.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub Filters_PeakingBandReachesItsGainAtItsFrequency()
        Dim peak = Run(Function()
                           Dim h(23, 420) As Double
                           ' Row 0 of h receives the response over 420 points. Point 234 is
                           ' 1000Hz, where the 6dB peak must land to two decimals and be the
                           ' maximum.
                           KTV.SetPEQ(0, 1000, 0.707, 6, h, 0)
                           Return Enumerable.Range(0, 420).Select(Function(i) h(0, i)).ToArray()
                       End Function)
        Assert.Equal(6.0, peak(234), 2)
        Assert.Equal(234, Array.IndexOf(peak, peak.Max()))
    End Sub

    <Fact>
    Public Sub Filters_ButterworthCrossoverIsThreeDecibelsDownAtItsCorner()
        For Each slope As Integer In {1, 2, 3, 4}
            Dim order = slope
            Dim corner = Run(Function()
                                 Dim h(23, 420) As Double
                                 ' Row 9 receives each order's crossover response at 1000Hz. At
                                 ' point 234, the corner, orders 1 to 4 must each be within 0.1dB
                                 ' of -3.01dB.
                                 KTV.SetCrossOver(0, order, 1000, 0, h, 9)
                                 Return h(9, 234)
                             End Function)
            Assert.True(Math.Abs(corner + 3.01) < 0.1, "order " & slope & ": " & corner)
        Next
    End Sub

    <Fact>
    Public Sub CommandSend_FrameCarriesTheLowByteOfTheSum()
        Connect()
        Run(Sub()
                ' The frame is 00, FF 55, the command bytes, then the low byte of their sum. For
                ' example, 4+1+0+200 = 205 gives CD, and 4+1+2+250 = 257 wraps to 01.
                KTV.CommandSend(New Byte() {4, 1, 0, 200})
                KTV.CommandSend(New Byte() {4, 1, 2, 250})
            End Sub)
        Dim reports = Sent()
        Assert.StartsWith("00 FF 55 04 01 00 C8 CD", reports(0))
        Assert.StartsWith("00 FF 55 04 01 02 FA 01", reports(1))
    End Sub
End Class
