' Copies the state of the form's controls into shared storage and moves that storage to and from
' preset files. SaveControlPara1 packs sliders, spin boxes, buttons and values from the Volume and
' SystemForm forms into RxBuf at fixed byte offsets. SaveControlPara copies a smaller set into the
' SYSREGn structure. The preset handlers write RxBuf to a text file one value per line, or read a
' file back into RxBuf, for indexes 0 through RX_LENGTH. Saving writes whatever RxBuf already
' holds and does not read the controls itself. Loading fills RxBuf and then calls InitControlData,
' with SendDelay raised only for that call.
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes. The first pass writes every block but skips amp slots 10-25, EQ bands
    ''' 0-9 and 70-92, filter slots 0/3/4/15, phase slots 8-23 and bypass slots 0 and 7-10. The
    ''' WorkMode test at the end then writes those skipped slots. For any mode other than 2 they go
    ''' to their regular offsets. For mode 2 they go to a packed block at bytes 1130-1379.
    ''' </summary>
    Sub SaveControlPara1()

        ' Byte 3 is never written by this method, so it keeps whatever RxBuf already held.
        RxBuf(0) = WorkMode
        RxBuf(1) = MusicVolTrack.Value
        RxBuf(2) = MicVolTrack.Value

        Dim i As Integer
        For i = 0 To AmpTrabarArray.Count - 1

            If (i >= 10 And i <= 25) Then
                Continue For
            End If

            Dim AmpTemp As TrackBar = AmpTrabarArray(i)
            ' Amp levels are stored inverted, so a slider at 0x7F gives 0 and a slider at 0 gives
            ' 127. Slots 10-25 are written later without this inversion.
            RxBuf(4 + i) = &H7F - AmpTemp.Value
        Next

        Dim j As Integer
        ' The loop stops one element before the end of FreqArray, so the last frequency box is
        ' never packed here.
        For j = 0 To FreqArray.Count - 2

            If (j < 10 Or (j >= 70 And j <= 92)) Then
                Continue For
            End If


            Dim FreqTemp As DomainUpDown = FreqArray(j)
            Dim temp As Integer
            ' The list position is reversed: with 5 items, index 1 gives 3. With nothing selected,
            ' SelectedIndex is -1 and the value equals Items.Count. The value is stored
            ' little-endian at 38+2j, so j=10 with temp 300 puts 0x2C in byte 58 and 0x01 in byte
            ' 59.
            temp = FreqTemp.Items.Count - 1 - FreqTemp.SelectedIndex
            RxBuf(38 + j * 2) = temp And &HFF
            RxBuf(39 + j * 2) = temp >> 8 And &HFF
        Next

        For j = 0 To GainArray.Count - 1
            If (j < 10 Or (j >= 70 And j <= 92)) Then
                Continue For
            End If

            Dim GainTemp As DomainUpDown = GainArray(j)

            Dim temp As Integer
            temp = GainTemp.Items.Count - 1 - GainTemp.SelectedIndex
            RxBuf(304 + j * 2) = temp And &HFF
            RxBuf(305 + j * 2) = temp >> 8 And &HFF
        Next

        For j = 0 To QArray.Count - 1

            If (j < 10 Or (j >= 70 And j <= 92)) Then
                Continue For
            End If

            Dim QTemp As DomainUpDown = QArray(j)
            ' The reversal counts against EQ_QTab's length, not the box's own item count, and
            ' takes one byte per band starting at 570.
            RxBuf(570 + j) = EQ_QTab.Length - 1 - QTemp.SelectedIndex
        Next

        Dim p As Integer
        For p = 0 To TypeLSArray.Count - 1

            If (p < 10 Or (p >= 70 And p <= 92)) Then
                Continue For
            End If

            ' Filter type code: 0 when the P button has style 4, else 1 when the LS button does,
            ' else 2. P wins if both match.
            If TypePArray(p).Style = 4 Then
                RxBuf(703 + p) = 0
            ElseIf TypeLSArray(p).Style = 4 Then
                RxBuf(703 + p) = 1
            Else
                RxBuf(703 + p) = 2        '为nothing时
            End If
        Next

        For j = 0 To HLpfFreqArray.Count - 1
            ' Slots 0, 3, 4 and 15 sit at bytes 836, 842, 844 and 866, and the WorkMode branch
            ' below writes them: 0 from its own trackbar, 3, 4 and 15 from separate controls.
            If (j = 0 Or j = 3 Or j = 4 Or j = 15) Then
                Continue For
            End If
            Dim HLpf_FreqTemp As TrackBar = HLpfFreqArray(j)
            Dim temp As Integer
            temp = HLpf_FreqTemp.Value
            RxBuf(836 + j * 2) = temp And &HFF
            RxBuf(837 + j * 2) = temp >> 8 And &HFF
        Next

        Dim m As Integer
        ' The limiter threshold, attack, decay and ratio blocks start 7 bytes apart (904, 911,
        ' 918, 925). Each array therefore fills at most 7 bytes before running into the next
        ' block.
        For m = 0 To LimiterThredholdArray.Count - 1
            Dim ThredholdTemp As TrackBar = LimiterThredholdArray(m)
            RxBuf(904 + m) = ThredholdTemp.Value
        Next

        Dim n As Integer
        For n = 0 To LimiterAttTimeArray.Count - 1
            Dim AttTimeTemp As TrackBar = LimiterAttTimeArray(n)
            RxBuf(911 + n) = AttTimeTemp.Value
        Next

        Dim q As Integer
        For q = 0 To LimiterDecTimeArray.Count - 1
            Dim DecTimeTemp As TrackBar = LimiterDecTimeArray(q)
            RxBuf(918 + q) = DecTimeTemp.Value
        Next

        Dim r As Integer
        For r = 0 To LimiterRatioArray.Count - 1
            Dim RatioTemp As TrackBar = LimiterRatioArray(r)
            RxBuf(925 + r) = RatioTemp.Value
        Next

        Dim l As Integer
        ' Delay words sit at 874+2l, and byte 902 holds the MicA feedback setting, so 14 bytes
        ' (seven delays) fit before it.
        For l = 0 To DelayArray.Count - 1
            Dim DelayTemp As TrackBar = DelayArray(l)
            Dim temp As Integer
            temp = DelayTemp.Value
            RxBuf(874 + l * 2) = temp And &HFF
            RxBuf(875 + l * 2) = temp >> 8 And &HFF
        Next

        RxBuf(902) = MicA_FBE.SelectedIndex
        RxBuf(903) = MicB_FBE.SelectedIndex

        Dim u As Integer
        For u = 0 To MuteArray.Count - 1
            ' A mute button painted red counts as muted and is saved as 1.
            RxBuf(932 + u) = IIf(MuteArray(u).BackColor = Color.Red, 1, 0)
        Next

        Dim v As Integer
        For v = 0 To EQBypassArray.Count - 1
            If (v = 0 Or (v >= 7 And v <= 10)) Then
                Continue For
            End If
            ' Bypass slots 0 and 7-10 are left to the WorkMode branch, which places them by mode.
            RxBuf(938 + v) = BypassEQFlag(v)
        Next

        Dim w As Integer
        For w = 0 To NoiseGateThredholdArray.Count - 1
            ' All three noise-gate blocks are sized by the threshold array's count and start 3
            ' apart. The attack and decay arrays must have at least as many entries.
            RxBuf(953 + w) = NoiseGateThredholdArray(w).Value
            RxBuf(956 + w) = NoiseGateAttTimeArray(w).Value
            RxBuf(959 + w) = NoiseGateDecTimeArray(w).Value

        Next
        Dim x As Integer

        For x = 0 To PhaseArray.Count - 1

            If (x >= 8 And x <= 23) Then
                Continue For
            End If

            ' A phase button showing "-" is saved as 0, and any other text as 1.
            RxBuf(962 + x) = IIf(PhaseArray(x).text = "-", 0, 1)

        Next
        ' Val turns each lock entry into a number and gives 0 when the entry does not start with
        ' digits.
        RxBuf(992) = Val(Volume.AutoKeyLock(0))
        RxBuf(993) = Val(Volume.AutoKeyLock(1))
        RxBuf(994) = Val(Volume.AutoKeyLock(2))
        RxBuf(995) = Val(Volume.AutoKeyLock(3))

        ' The flag is inverted: checked stores 0 and unchecked stores 1. UserMode at 1003 follows
        ' the same rule.
        RxBuf(996) = IIf(Volume.AutoKeyOn.Checked = True, &H0, &H1)

        RxBuf(997) = Val(SystemForm.AdminKey(0))
        RxBuf(998) = Val(SystemForm.AdminKey(1))
        RxBuf(999) = Val(SystemForm.AdminKey(2))
        RxBuf(1000) = Val(SystemForm.AdminKey(3))
        RxBuf(1001) = Val(SystemForm.AdminKey(4))
        RxBuf(1002) = Val(SystemForm.AdminKey(5))

        RxBuf(1003) = IIf(SystemForm.UserMode.Checked = True, &H0, &H1)

        RxBuf(1004) = Volume.MusicStVolTb.Value
        RxBuf(1005) = Volume.MusicMaxVolTb.Value
        RxBuf(1006) = Volume.MicStVolTb.Value
        RxBuf(1007) = Volume.MicMaxVolTb.Value
        RxBuf(1008) = Volume.EffectStVolTb.Value
        RxBuf(1009) = Volume.EffectMaxVolTb.Value

        ' Non-2 modes put the skipped slots at the offsets the first pass would have used,
        ' completing that layout.
        If WorkMode <> 2 Then
            Dim d As Integer
            For d = 10 To 25
                Dim AmpTemp As TrackBar = AmpTrabarArray(d)
                ' Slots 10-25 land in bytes 14-29 as raw slider values.
                RxBuf(4 + d) = AmpTemp.Value
            Next

            Dim temp As Integer
            Dim f As Integer
            ' Bands 0-9 and 70-92 use the same 38+2f formula as the first pass. For example, f=70
            ' goes to bytes 178 and 179.
            For f = 0 To 9

                Dim FreqTemp As DomainUpDown = FreqArray(f)
                temp = FreqTemp.Items.Count - 1 - FreqTemp.SelectedIndex
                RxBuf(38 + f * 2) = temp And &HFF
                RxBuf(39 + f * 2) = temp >> 8 And &HFF
            Next

            For f = 70 To 92

                Dim FreqTemp As DomainUpDown = FreqArray(f)
                temp = FreqTemp.Items.Count - 1 - FreqTemp.SelectedIndex
                RxBuf(38 + f * 2) = temp And &HFF
                RxBuf(39 + f * 2) = temp >> 8 And &HFF
            Next

            Dim g As Integer
            For g = 0 To 9
                Dim GainTemp As DomainUpDown = GainArray(g)

                Dim gainValue As Integer
                gainValue = GainTemp.Items.Count - 1 - GainTemp.SelectedIndex
                RxBuf(304 + g * 2) = gainValue And &HFF
                RxBuf(305 + g * 2) = gainValue >> 8 And &HFF
            Next

            For g = 70 To 92
                Dim GainTemp As DomainUpDown = GainArray(g)

                Dim gainValue As Integer
                gainValue = GainTemp.Items.Count - 1 - GainTemp.SelectedIndex
                RxBuf(304 + g * 2) = gainValue And &HFF
                RxBuf(305 + g * 2) = gainValue >> 8 And &HFF
            Next

            Dim e As Integer

            For e = 0 To 9
                Dim QTemp As DomainUpDown = QArray(e)
                RxBuf(570 + e) = EQ_QTab.Length - 1 - QTemp.SelectedIndex
            Next

            For e = 70 To 92
                Dim QTemp As DomainUpDown = QArray(e)
                RxBuf(570 + e) = EQ_QTab.Length - 1 - QTemp.SelectedIndex
            Next



            For p = 0 To 9
                If TypePArray(p).Style = 4 Then
                    RxBuf(703 + p) = 0
                ElseIf TypeLSArray(p).Style = 4 Then
                    RxBuf(703 + p) = 1
                Else
                    RxBuf(703 + p) = 2        '为nothing时
                End If
            Next

            For p = 70 To 92
                If TypePArray(p).Style = 4 Then
                    RxBuf(703 + p) = 0
                ElseIf TypeLSArray(p).Style = 4 Then
                    RxBuf(703 + p) = 1
                Else
                    RxBuf(703 + p) = 2        '为nothing时
                End If
            Next

            ' Slot 0 still comes from its own trackbar. Slots 3, 4 and 15 (bytes 842, 844, 866)
            ' are filled from CenHpf, SubHpf and SubLpf instead of HLpfFreqArray.
            temp = HLpfFreqArray(0).Value
            RxBuf(836) = temp And &HFF
            RxBuf(837) = temp >> 8 And &HFF
            temp = CenHpf.Value
            RxBuf(842) = temp And &HFF
            RxBuf(843) = temp >> 8 And &HFF

            temp = SubHpf.Value
            RxBuf(844) = temp And &HFF
            RxBuf(845) = temp >> 8 And &HFF

            temp = SubLpf.Value
            RxBuf(866) = temp And &HFF
            RxBuf(867) = temp >> 8 And &HFF

            Dim uu As Integer
            ' Type bytes start at 868 and byte 872 holds SubHpfQ, so at most four type boxes fit.
            For uu = 0 To HLpfTypeArray.Count - 1
                RxBuf(868 + uu) = HLpfTypeArray(uu).SelectedIndex

            Next

            RxBuf(872) = SubHpfQ.Value
            RxBuf(873) = SubLpfQ.Value


            Dim tt As Integer
            For tt = 8 To 23
                RxBuf(962 + tt) = IIf(PhaseArray(tt).text = "-", 0, 1)
            Next

            Dim h As Integer
            ' This writes only the bypass slots the first pass skipped, so together the two passes
            ' cover every slot.
            For h = 0 To EQBypassArray.Count - 1
                If (h = 0 Or (h >= 7 And h <= 10)) Then
                    RxBuf(938 + h) = BypassEQFlag(h)

                End If
            Next
        Else
            ' Mode 2 packs the skipped slots into a contiguous block instead. The regular-offset
            ' bytes for these slots are not rewritten and keep their earlier contents. Amp slots
            ' 10-25 map to bytes 1130-1145.
            Dim d As Integer
            For d = 10 To 25
                Dim AmpTemp As TrackBar = AmpTrabarArray(d)
                RxBuf(1130 + d - 10) = AmpTemp.Value
            Next

            Dim temp As Integer
            Dim f As Integer
            ' Bands 0-9 take bytes 1146-1165.
            For f = 0 To 9

                Dim FreqTemp As DomainUpDown = FreqArray(f)
                temp = FreqTemp.Items.Count - 1 - FreqTemp.SelectedIndex
                RxBuf(1146 + f * 2) = temp And &HFF
                RxBuf(1147 + f * 2) = temp >> 8 And &HFF
            Next

            For f = 70 To 92

                Dim FreqTemp As DomainUpDown = FreqArray(f)
                temp = FreqTemp.Items.Count - 1 - FreqTemp.SelectedIndex
                ' Bands 70-92 follow immediately: f=70 goes to 1166 and f=92 to bytes 1210-1211.
                RxBuf(1166 + (f - 70) * 2) = temp And &HFF
                RxBuf(1167 + (f - 70) * 2) = temp >> 8 And &HFF
            Next

            Dim g As Integer
            For g = 0 To 9
                Dim GainTemp As DomainUpDown = GainArray(g)

                Dim gainValue As Integer
                gainValue = GainTemp.Items.Count - 1 - GainTemp.SelectedIndex
                ' Gains use the same split: bands 0-9 at 1212-1231, then bands 70-92 at 1232-1277.
                RxBuf(1212 + g * 2) = gainValue And &HFF
                RxBuf(1213 + g * 2) = gainValue >> 8 And &HFF
            Next

            For g = 70 To 92
                Dim GainTemp As DomainUpDown = GainArray(g)

                Dim gainValue As Integer
                gainValue = GainTemp.Items.Count - 1 - GainTemp.SelectedIndex
                RxBuf(1232 + (g - 70) * 2) = gainValue And &HFF
                RxBuf(1233 + (g - 70) * 2) = gainValue >> 8 And &HFF
            Next

            Dim e As Integer

            For e = 0 To 9
                Dim QTemp As DomainUpDown = QArray(e)
                ' Q bytes for bands 0-9 take 1278-1287, and bands 70-92 take 1288-1310.
                RxBuf(1278 + e) = EQ_QTab.Length - 1 - QTemp.SelectedIndex
            Next

            For e = 70 To 92
                Dim QTemp As DomainUpDown = QArray(e)
                RxBuf(1288 + (e - 70)) = EQ_QTab.Length - 1 - QTemp.SelectedIndex
            Next

            For p = 0 To 9
                If TypePArray(p).Style = 4 Then
                    ' Type codes for bands 0-9 take 1311-1320, and bands 70-92 take 1321-1343.
                    RxBuf(1311 + p) = 0
                ElseIf TypeLSArray(p).Style = 4 Then
                    RxBuf(1311 + p) = 1
                Else
                    RxBuf(1311 + p) = 2        '为nothing时
                End If
            Next

            For p = 70 To 92
                If TypePArray(p).Style = 4 Then
                    RxBuf(1321 + (p - 70)) = 0
                ElseIf TypeLSArray(p).Style = 4 Then
                    RxBuf(1321 + (p - 70)) = 1
                Else
                    RxBuf(1321 + (p - 70)) = 2        '为nothing时
                End If
            Next


            ' The four filter frequencies take 1344-1351, types 1352-1355, Q values 1356-1357 and
            ' phase 1358-1373. Byte 1374 is skipped before the bypass flags at 1375-1379.
            temp = HLpfFreqArray(0).Value
            RxBuf(1344) = temp And &HFF
            RxBuf(1345) = temp >> 8 And &HFF
            temp = CenHpf.Value
            RxBuf(1346) = temp And &HFF
            RxBuf(1347) = temp >> 8 And &HFF

            temp = SubHpf.Value
            RxBuf(1348) = temp And &HFF
            RxBuf(1349) = temp >> 8 And &HFF

            temp = SubLpf.Value
            RxBuf(1350) = temp And &HFF
            RxBuf(1351) = temp >> 8 And &HFF

            Dim uu As Integer
            For uu = 0 To HLpfTypeArray.Count - 1
                RxBuf(1352 + uu) = HLpfTypeArray(uu).SelectedIndex

            Next

            RxBuf(1356) = SubHpfQ.Value
            RxBuf(1357) = SubLpfQ.Value


            Dim tt As Integer
            For tt = 8 To 23
                RxBuf(1358 + tt - 8) = IIf(PhaseArray(tt).text = "-", 0, 1)
            Next

            RxBuf(1375) = BypassEQFlag(0)
            RxBuf(1376) = BypassEQFlag(7)
            RxBuf(1377) = BypassEQFlag(8)
            RxBuf(1378) = BypassEQFlag(9)
            RxBuf(1379) = BypassEQFlag(10)

        End If
    End Sub

    ''' <summary>
    ''' Fills SYSREGn rather than RxBuf, using the same reversed list positions for frequency, gain
    ''' and Q.
    ''' </summary>
    Sub SaveControlPara()


        SYSREGn.mode = Mode.SelectedIndex
        SYSREGn.locate = Location1.SelectedIndex

        SYSREGn.subb = SubMode.SelectedIndex
        SYSREGn.Gain(0) = MusicVolTrack.Value
        SYSREGn.Gain(1) = MicVolTrack.Value
        SYSREGn.Gain(2) = LoVol.Value
        Dim j As Integer
        For j = 0 To FreqArray.Count - 2
            Dim FreqTemp As DomainUpDown = FreqArray(j)

            ' Slots 7 and 8 are skipped for frequency and Q but not for gain. The loop also stops
            ' before the last frequency box.
            If (j = 7 Or j = 8) Then
                Continue For
            End If
            SYSREGn.EQ_Freq(j) = FreqTemp.Items.Count - 1 - FreqTemp.SelectedIndex
        Next
        For j = 0 To GainArray.Count - 1
            Dim GainTemp As DomainUpDown = GainArray(j)

            SYSREGn.EQ_Gain(j) = GainTemp.Items.Count - 1 - GainTemp.SelectedIndex
        Next
        For j = 0 To QArray.Count - 1

            Dim QTemp As DomainUpDown = QArray(j)

            If (j = 7 Or j = 8) Then
                Continue For
            End If
            SYSREGn.EQ_Q(j) = EQ_QTab.Length - 1 - QTemp.SelectedIndex
        Next

        Dim i As Integer
        For i = 0 To HLpfFreqArray.Count - 1

            Dim HLpf_FreqTemp As TrackBar = HLpfFreqArray(i)
            SYSREGn.HLPF_Freq(i) = HLpf_FreqTemp.Value
        Next
        For j = 0 To HLpfTypeArray.Count - 1
            SYSREGn.HLPF_Type(j) = HLpfTypeArray(j).SelectedIndex
        Next

        For j = 0 To LimiterThredholdArray.Count - 1
            Dim ThredholdTemp As TrackBar = LimiterThredholdArray(j)
            SYSREGn.Threhold(j) = ThredholdTemp.Value
        Next
        For j = 0 To LimiterAttTimeArray.Count - 1
            Dim AttTimeTemp As TrackBar = LimiterAttTimeArray(j)
            SYSREGn.ATack(j) = AttTimeTemp.Value
        Next
        For j = 0 To LimiterDecTimeArray.Count - 1
            Dim DecTimeTemp As TrackBar = LimiterDecTimeArray(j)
            SYSREGn.Decay(j) = DecTimeTemp.Value
        Next

        ' Only a single delay value, from DELAY_INA, is kept here.
        SYSREGn.Delay = DELAY_INA.Value

        For j = 0 To MuteArray.Count - 1
            SYSREGn.Mute(j) = IIf(MuteArray(j).BackColor = Color.Red, 1, 0)

        Next

        For j = 0 To SoloArray.Count - 1

            ' Phase is read from SoloArray: text "180" gives 1 and anything else gives 0.
            SYSREGn.Phase(j) = IIf(SoloArray(j).text = "180", 1, 0)

        Next

    End Sub
    ''' <summary>
    ''' Reads RX_LENGTH+1 lines, one per RxBuf index, matching the count SavePreset_Click writes.
    ''' </summary>
    Private Sub OpenPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        Dim filename As String = OpenFileDialog1.FileName
        Using sw As New System.IO.StreamReader(filename)

            For i As Integer = 0 To RX_LENGTH
                RxBuf(i) = sw.ReadLine
            Next

        End Using

        ' SendEnable stays set afterwards, while SendDelay is true only during the InitControlData
        ' call.
        SendDelay = True
        SendEnable = True

        InitControlData()
        SendDelay = False

    End Sub
    Private Sub SavePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Return

        End If
        Dim filename As String = SaveFileDialog1.FileName

        ' Writes the same RX_LENGTH+1 values that OpenPreset_Click reads back. ListViewShow runs
        ' before the writer is closed.
        Dim sw As New System.IO.StreamWriter(filename)

        For i As Integer = 0 To RX_LENGTH
            sw.WriteLine(RxBuf(i))
        Next
        ListViewShow()
        sw.Close()
    End Sub

End Class
