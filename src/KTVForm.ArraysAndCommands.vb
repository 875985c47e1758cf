' Builds the control arrays behind the audio-processor form and turns their changes into command
' frames for the device. The Init routines fill each array in a fixed order, give every control a
' Tag equal to its position within its group and attach a shared handler. Each handler uses that
' Tag as an index into the same arrays, updates its labels or the EQ curve, and packs a byte
' command whose first byte is its own length. CommandSend wraps every command in an FF 55 header
' and a one-byte checksum, then sends it over HID and the serial port when each is available and
' sending is allowed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar
Partial Public Class KTVForm
    Inherits System.Windows.Forms.Form

    Public Sub InitEQ_QArray()
        ' Insertion order sets the array index, which must match the Tag values and TabIndex
        ' arithmetic below: music bands 0-8, surround bands 9-17, output bands 18-26.
        QArray.Add(MusicQEQ1)
        QArray.Add(MusicQEQ2)
        QArray.Add(MusicQEQ3)
        QArray.Add(MusicQEQ4)
        QArray.Add(MusicQEQ5)
        QArray.Add(MusicQEQ6)
        QArray.Add(MusicQEQ7)
        QArray.Add(MusicQEQ8)
        QArray.Add(MusicQEQ9)
        QArray.Add(SurQEQ1)
        QArray.Add(SurQEQ2)
        QArray.Add(SurQEQ3)
        QArray.Add(SurQEQ4)
        QArray.Add(SurQEQ5)
        QArray.Add(SurQEQ6)
        QArray.Add(SurQEQ7)
        QArray.Add(SurQEQ8)
        QArray.Add(SurQEQ9)

        QArray.Add(Q_OUT21)
        QArray.Add(Q_OUT22)
        QArray.Add(Q_OUT23)
        QArray.Add(Q_OUT24)
        QArray.Add(Q_OUT25)
        QArray.Add(Q_OUT26)
        QArray.Add(Q_OUT27)
        QArray.Add(Q_OUT28)
        QArray.Add(Q_OUT29)

        Dim h, i As Integer
        Dim obj As DomainUpDown
        For h = 0 To QArray.Count - 1
            obj = QArray(h)
            ' Every Q control gets a TabIndex of 5h+2, so TabIndex Mod 5 is always 2; EQ_Changed
            ' uses that remainder to decide which control to highlight in red.
            obj.TabIndex = 5 * h + 2
            ' EQ_QTab is loaded in reverse, so list position k holds EQ_QTab(Length-1-k); handlers
            ' recover the table index as Length-1-SelectedIndex.
            For i = EQ_QTab.Length - 1 To 0 Step -1
                obj.Items.Insert(EQ_QTab.Length - 1 - i, EQ_QTab(i))
            Next
            ' Trace: position Length-1-10 maps back to EQ_QTab(10).
            obj.SelectedIndex = EQ_QTab.Length - 1 - 10  '默认选择.707
            obj.TextAlign = HorizontalAlignment.Center
            ' The handlers are attached after SelectedIndex is set, so the initial selection does
            ' not fire EQ_Changed.
            AddHandler obj.SelectedItemChanged, AddressOf EQ_Changed
            AddHandler obj.KeyPress, AddressOf EQQ_KeyPress
            AddHandler obj.GotFocus, AddressOf EQ_GetFocus
            AddHandler obj.LostFocus, AddressOf EQ_LostFocus
            ' Each group of nine restarts its Tag at 0, so Tag is a band number; handlers add
            ' EQoffset to reach the right group in the arrays.
            If h < 9 Then
                obj.Tag = h
            ElseIf (h < 18) Then
                obj.Tag = h - 9
            ElseIf (h < 27) Then
                obj.Tag = h - 18
            End If
        Next
    End Sub
    Public Sub InitLimiterArray()
        LimiterThredholdArray.Add(MusicLimiterThrehold)
        LimiterThredholdArray.Add(TH_OUT1)
        LimiterThredholdArray.Add(TH_OUT2)
        Dim i As Integer
        Dim obj As TrackBar
        ' Threshold, attack and decay sliders for one channel share the same Tag, so
        ' Limiter_Changed can read all three whichever one moved.
        For i = 0 To LimiterThredholdArray.Count - 1
            obj = LimiterThredholdArray(i)
            obj.Tag = i
            ' The threshold label shows Value-68 dBu, so this maximum is 0 dBu and 0 is -68 dBu.
            obj.Maximum = 68
            AddHandler obj.ValueChanged, AddressOf Limiter_Changed
        Next
        LimiterThredholdLableArray.Add(MusicLimiterThreholdLable)
        LimiterThredholdLableArray.Add(TH_OUT1L)
        LimiterThredholdLableArray.Add(TH_OUT2L)

        LimiterAttTimeArray.Add(MusicLimiterAttTime)
        LimiterAttTimeArray.Add(AT_OUT1)
        LimiterAttTimeArray.Add(AT_OUT2)
        For i = 0 To LimiterAttTimeArray.Count - 1
            obj = LimiterAttTimeArray(i)
            obj.Tag = i
            obj.Maximum = 255
            AddHandler obj.ValueChanged, AddressOf Limiter_Changed
        Next
        LimiterAttTimeLableArray.Add(MusicLimiterAttTimeLable)
        LimiterAttTimeLableArray.Add(AT_OUT1L)
        LimiterAttTimeLableArray.Add(AT_OUT2L)

        LimiterDecTimeArray.Add(MusicLimiterDecayTime)
        LimiterDecTimeArray.Add(DECAY_OUT1)
        LimiterDecTimeArray.Add(DECAY_OUT2)
        For i = 0 To LimiterDecTimeArray.Count - 1
            obj = LimiterDecTimeArray(i)
            obj.Tag = i
            obj.Maximum = 18
            AddHandler obj.ValueChanged, AddressOf Limiter_Changed
        Next
        LimiterDecTimeLableArray.Add(MusicLimiterDecayTimeLable)
        LimiterDecTimeLableArray.Add(DECAY_OUT1L)
        LimiterDecTimeLableArray.Add(DECAY_OUT2L)
    End Sub
    Public Sub InitDelayArray()
        DelayArray.Add(EchoPreDelay)
        DelayArray.Add(EchoDelay)
        DelayArray.Add(RevPreDelay)
        DelayArray.Add(RevTime)
        DelayArray.Add(MainMusicDelayL)
        DelayArray.Add(MainMusicDelayR)
        DelayArray.Add(CenMusicDelay)
        DelayArray.Add(SubMusicDelay)

        DelayArray.Add(EchoBPreDelay)
        DelayArray.Add(EchoBDelay)
        DelayArray.Add(RevBPreDelay)
        DelayArray.Add(RevBTime)

        DelayLableArray.Add(EchoPreDelayLable)
        DelayLableArray.Add(EchoDelayLable)
        DelayLableArray.Add(RevPreDelayLable)
        DelayLableArray.Add(RevTimeLable)
        DelayLableArray.Add(MainMusicDelayLLable)
        DelayLableArray.Add(MainMusicDelayRLable)
        DelayLableArray.Add(CenMusicDelayLable)
        DelayLableArray.Add(SubMusicDelayLable)

        DelayLableArray.Add(EchoBPreDelayLable)
        DelayLableArray.Add(EchoBDelayLable)
        DelayLableArray.Add(RevBPreDelayLable)
        DelayLableArray.Add(RevBTimeLable)

        Dim i, delay, max As Integer
        Dim len As Single
        Dim obj As TrackBar
        ' Each slider's Maximum is max/len rounded to an Integer, giving the step count. Examples:
        ' index 0 is 250/2 = 125, index 3 is 5000/62.5 = 80, index 7 is 100/0.1 = 1000, indexes
        ' 4-6 are 50/0.1 = 500.
        For i = 0 To DelayArray.Count - 1
            obj = DelayArray(i)
            obj.Tag = i

            AddHandler obj.ValueChanged, AddressOf Delay_Changed

            ' Indexes 8-11 are the B copies of 0-3 and take the same limits.
            If (i = 0) Or (i = 8) Then
                max = 250
                len = 2.0!
            ElseIf (i = 1) Or (i = 9) Then
                max = 500
                len = 2.0!
            ElseIf (i = 2) Or (i = 10) Then
                max = 200
                len = 2.0!
            ElseIf (i = 3) Or (i = 11) Then
                max = 5000
                len = 62.5!
            ElseIf (i = 7) Then
                max = 100
                len = 0.1!
            Else
                max = 50
                len = 0.1!
            End If

            delay = max / len
            obj.Maximum = delay
        Next

    End Sub

    Public Sub InitHLpfArray()
        HLpfFreqArray.Add(HPF_INA)
        HLpfFreqArray.Add(LPF_INA)
        HLpfFreqArray.Add(HPF_OUT2)
        Dim i As Integer
        Dim obj As TrackBar
        For i = 0 To HLpfFreqArray.Count - 1
            obj = HLpfFreqArray(i)
            obj.Tag = i

            ' The low-pass slider (index 1) starts at the top of its 0-361 range so it passes
            ' everything, while the high-pass sliders keep their starting value.
            obj.Maximum = 361
            If (i = 1) Then
                obj.Value = 361
            End If

            AddHandler obj.ValueChanged, AddressOf HLpf_Changed
        Next

        HLpfLableArray.Add(HPF_INAL)
        HLpfLableArray.Add(LPF_INAL)
        HLpfLableArray.Add(HPF_OUT2L)


        HLpfTypeArray.Add(HPF_INAT)
        HLpfTypeArray.Add(LPF_INAT)
        HLpfTypeArray.Add(HPF_OUT2T)

        Dim obj2 As ComboBox
        For i = 0 To HLpfTypeArray.Count - 1
            obj2 = HLpfTypeArray(i)
            obj2.Tag = i

            obj2.SelectedIndex = 0
            ' Sliders and type combos share HLpf_Changed and the same Tag values, so a change to
            ' either re-sends that filter's settings.
            AddHandler obj2.SelectedIndexChanged, AddressOf HLpf_Changed
        Next

    End Sub
    Public Sub InitPhaseArray()
        PhaseArray.Add(PHASE_OUT1)
        PhaseArray.Add(PHASE_OUT2)


        Dim i As Integer
        Dim obj As Label
        For i = 0 To PhaseArray.Count - 1
            obj = PhaseArray(i)
            obj.Tag = i
            AddHandler obj.Click, AddressOf Phase_Changed
        Next

    End Sub
    Public Sub InitMuteArray()
        MuteArray.Add(MUTE_OUT1)
        MuteArray.Add(MUTE_OUT2)

        Dim i As Integer
        Dim obj As Button
        For i = 0 To MuteArray.Count - 1
            obj = MuteArray(i)
            obj.Tag = i
            AddHandler obj.Click, AddressOf mute_Changed
        Next

        SoloArray.Add(PHASE_OUT1)
        SoloArray.Add(PHASE_OUT2)
        For i = 0 To SoloArray.Count - 1
            obj = SoloArray(i)
            obj.Tag = i
            AddHandler obj.Click, AddressOf Solo_Changed
        Next

    End Sub

    ''' <summary>
    ''' buf(0) must hold the command length including itself. Only the first buf(0) bytes are framed
    ''' and summed, so trailing bytes in a larger buffer are ignored. out has 31 bytes, so length
    ''' can be at most 28.
    ''' </summary>
    Public Sub CommandSend(ByVal buf As Byte())
        Dim j As Integer

        Dim out(30) As Byte
        Dim len As Integer

        len = 0
        j = 0
        Dim length As Byte = buf(0)
        out(0) = &HFF
        out(1) = &H55
        ' The checksum is the low byte of the plain sum of the command bytes. Example: buf =
        ' 4,1,0,160 sums to 165, giving the frame FF 55 04 01 00 A0 A5.
        For j = 0 To length - 1  '生成校验码
            len = len + buf(j)
        Next
        For j = 0 To length - 1
            out(j + 2) = buf(j)
        Next
        ' After the copy loop j equals length, so the checksum lands right after the last command
        ' byte.
        out(j + 2) = len And 255 '校验码只有一个字节

        ' Parameters are saved on every command once ControlInited is set, even when neither link
        ' is open.
        If ControlInited Then
            SaveControlPara()
        End If

        If USB_OK And SendEnable And (Not My.Forms.SystemForm.PCRecall) Then

            ' The HID report copies the whole 31-byte out buffer, including the unused zero tail,
            ' starting at BufferOut(1).
            For j = 0 To out.Length - 1

                BufferOut(j + 1) = out(j)
            Next
            BufferOut(0) = &H0S '一定为HID=0.

            Call HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            Call HIDDLLInterface.hidRead(mHandle, BufferIn(0))

            ' The optional 30 ms pause spaces out commands sent back to back.
            If SendDelay Then
                Thread.Sleep(30)
            End If
        End If
        ' The serial link gets the same frame: FF 55, the length bytes and the checksum.
        If SerialPort1.IsOpen And SendEnable And (Not My.Forms.SystemForm.PCRecall) Then
            ' length+3 covers the two header bytes, the command bytes and the checksum.
            SerialPort1.Write(out, 0, length + 3)
        End If

    End Sub

    Private Sub OpenComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SerialPort1.IsOpen() Then
            SerialPort1.Close()
        Else
            Try
                SerialPort1.Open()
            Catch ex As Exception
                ' The failed port object is replaced rather than reused; the new SerialPort starts
                ' with default settings.
                SerialPort1 = New System.IO.Ports.SerialPort '清除内存，否则内存泄漏
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Tag picks the channel: 0 music, 1 microphone, 2 the LoVol output. The command is 4 bytes:
    ''' length, command 1, channel, slider value; out(4) is never sent.
    ''' </summary>
    Private Sub VolTrack_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MusicVolTrack.ValueChanged, MicVolTrack.ValueChanged, LoVol.ValueChanged
        Dim out(4) As Byte
        out(0) = 4
        out(1) = 1
        out(2) = 0
        out(3) = 0
        out(4) = 0
        out(2) = sender.tag
        Select Case sender.tag
            Case 0
                ' The display is half a dB per step around 160: a value of 160 shows 0dB and 100
                ' shows -30dB.
                MusicVolText.Text = CStr((MusicVolTrack.Value - 160) * 0.5) + "dB"
                out(3) = MusicVolTrack.Value
            Case 1
                MicVolText.Text = CStr((MicVolTrack.Value - 160) * 0.5) + "dB"
                out(3) = MicVolTrack.Value
            Case 2
                LoVolL.Text = CStr((LoVol.Value - 160) * 0.5) + "dB"
                out(3) = LoVol.Value
        End Select

        CommandSend(out)
    End Sub

    Private Sub EQBypass_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim q As Integer
        Dim freq As Integer
        Dim gain As Integer
        Dim type As Integer
        Dim out(8) As Byte

        Dim chk As Integer '通道是否旁路
        Dim i, j As Integer
        Dim obj As CheckBox
        Dim index = sender.tag
        ' Tag plus EQoffset selects the band in the group shown on the current page.
        obj = EQBypassArray(index + EQoffset)
        If (obj.Checked) Then chk = 1 Else chk = 0
        Dim objD As DomainUpDown
        objD = FreqArray(index + EQoffset)
        objD.Enabled = Not obj.Checked
        objD = TypeArray(index + EQoffset)
        objD.Enabled = Not obj.Checked
        objD = QArray(index + EQoffset)
        objD.Enabled = Not obj.Checked
        objD = GainArray(index + EQoffset)
        objD.Enabled = Not obj.Checked

        ' Bypass zeroes that band's row in H so the drawn curve ignores it, and sends type 0 with
        ' frequency, gain and Q bytes left at zero.
        If chk Then
            '旁路 PEQ1-PEQ3  
            EQBypass(index + EQoffset) = True
            For j = 0 To NF - 1
                H(index, j) = 0
            Next
            out(8) = 0
        Else
            '不旁路 
            EQBypass(index + EQoffset) = False
            objD = FreqArray(index + EQoffset)
            ' The frequency list is stored in reverse, so the index counted from the bottom gives
            ' the table offset; FreqTable is read 34 entries further on.
            freq = objD.Items.Count - 1 - CInt(objD.SelectedIndex)
            out(3) = freq And 255
            out(4) = (freq >> 8) And 255

            objD = GainArray(index + EQoffset)
            ' Gain lists are reversed around 360, and gain*0.1-24 gives dB. Example: gain 240 is 0
            ' dB and 360 is +12 dB.
            gain = 360 - CInt(objD.SelectedIndex)
            out(5) = gain And 255
            out(6) = (gain >> 8) And 255
            objD = QArray(index + EQoffset)
            q = EQ_QTab.Length - 1 - CInt(objD.SelectedIndex)
            out(7) = CByte(q)

            objD = TypeArray(index + EQoffset)
            type = CInt(objD.SelectedIndex)
            ' Sent types are the combo index plus 1, leaving 0 to mean bypass.
            out(8) = type + 1

            SetPEQ(type, FreqTable(freq + 34), EQ_QTab(q), (gain * 0.1 - 24), H, index)
        End If
        DrawFreqResponse()

        i = sender.tag
        out(0) = 9
        out(1) = 3
        out(2) = CByte(i + EQoffset)
        CommandSend(out)
    End Sub

    Private Sub EQ_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim freq As Integer
        Dim gain As Integer
        Dim type As Integer
        Dim q As Integer
        Dim out(8) As Byte
        Dim objD As DomainUpDown
        Dim TrabarObj As TrackBar
        ' A change that leaves no selection is ignored unless EQTypeButton is set.
        If ((EQTypeButton = False) AndAlso (sender.SelectedIndex = -1)) Then Exit Sub
        Dim index As Integer = sender.tag

        out(0) = 9
        out(1) = 3
        out(2) = index + EQoffset

        objD = FreqArray(index + EQoffset)
        freq = objD.Items.Count - 1 - CInt(objD.SelectedIndex)
        out(3) = freq And 255
        out(4) = (freq >> 8) And 255
        objD = GainArray(index + EQoffset)
        gain = 360 - CInt(objD.SelectedIndex)
        out(5) = gain And 255
        out(6) = (gain >> 8) And 255
        ' Keeping the gain slider in step with the list lets either control drive the other.
        GainTrabarArray(index + EQoffset).value = gain
        '手调
        If PicMove Then
            TrabarObj = GainTrabarArray(index + EQoffset)
            TrabarObj.Focus()
            PicMove = False
        End If

        objD = QArray(index + EQoffset)
        out(7) = EQ_QTab.Length - 1 - CInt(objD.SelectedIndex)
        q = out(7)

        ' The sent type comes from the EQType array, not from the type combo read in
        ' EQBypass_Changed.
        type = EQType(index + EQoffset)
        out(8) = CByte(type)
        EQno = index
        EQnoTbl(PageIndex) = EQno
        ' Values are stored per preset only after InitEQ is cleared. Page 0 keeps 7 bands per
        ' mode, e.g. mode 2 band 3 goes to slot 17; page 2 keeps 9 bands per location.
        If (PageIndex = 0) And (index < 7) And (InitEQ = False) Then
            SYSREGn.Mode_Freq(SYSREGn.mode * 7 + index) = freq
            SYSREGn.Mode_Gain(SYSREGn.mode * 7 + index) = gain
            SYSREGn.Mode_Q(SYSREGn.mode * 7 + index) = q
        End If
        If (PageIndex = 2) And (index < 9) And (InitEQ = False) Then
            SYSREGn.Posit_Freq(SYSREGn.locate * 9 + index) = freq
            SYSREGn.Posit_Gain(SYSREGn.locate * 9 + index) = gain
            SYSREGn.Posit_Q(SYSREGn.locate * 9 + index) = q
        End If

        ' Page-0 bands 7 and 8 are drawn as types 1 and 2, but out(8) still carries the EQType
        ' value.
        If (PageIndex = 0) And (index = 7) Then  '高通
            type = 1
        ElseIf (PageIndex = 0) And (index = 8) Then '低通
            type = 2
        End If
        SetPEQ(type, FreqTable(freq + 34), EQ_QTab(q), (gain * 0.1 - 24), H, index)
        ' While a point is being dragged its rectangle is left alone. Otherwise it moves to X =
        ' (freq+34)*3+33 and Y = 363-gain, e.g. freq 0 and gain 240 give 135,123.
        If DraggingPoint = False Then
            Rect(index).X = (freq + 34) * 3 + 40 - 7
            Rect(index).Y = 360 - CInt(gain) + 3
        End If
        DrawFreqResponse()

        ' MusicEqData is true only for the duration of this send, so anything CommandSend triggers
        ' can tell that an EQ frame is going out.
        MusicEqData = True

        CommandSend(out)

        MusicEqData = False
        EQChanged = True

        Dim i As Integer
        ' All bands go back to black first, so only one control stays red at a time.
        For i = 0 To EQcnt - 1
            FreqArray(i + EQoffset).forecolor = Color.Black
            QArray(i + EQoffset).forecolor = Color.Black
            GainArray(i + EQoffset).forecolor = Color.Black
        Next

        If (index <= (EQcnt - 1)) Then
            ' TabIndex Mod 5 identifies the control kind: 0 frequency, 1 gain, 2 Q (the Q controls
            ' get 5h+2).
            If (sender.TabIndex Mod 5) = 0 Then
                FreqArray(index + EQoffset).forecolor = Color.Red
            ElseIf (sender.TabIndex Mod 5) = 1 Then
                GainArray(index + EQoffset).forecolor = Color.Red
            ElseIf (sender.TabIndex Mod 5) = 2 Then
                QArray(index + EQoffset).forecolor = Color.Red
            End If
        End If

    End Sub
    Private Sub Limiter_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim out(7) As Byte
        Dim index As Integer
        Dim obj As TrackBar

        index = sender.tag
        ' The frame is 6 bytes: length, command 7, channel, then threshold, attack and decay
        ' values; out(6) and out(7) are never sent.
        out(0) = 6
        out(1) = 7
        out(2) = index

        obj = LimiterThredholdArray(index)
        out(3) = obj.Value
        LimiterThredholdLableArray(index).text = CStr(obj.Value - 68) + "dBu"

        obj = LimiterAttTimeArray(index)
        out(4) = obj.Value
        ' Attack is shown as 40 dB/s per step plus 40: 0 is 40 and 255 is 10240. Decay is Value+5,
        ' so the range 0-18 is 5-23 dB/s.
        LimiterAttTimeLableArray(index).text = CStr(obj.Value * 40 + 40) + "db/s"

        obj = LimiterDecTimeArray(index)
        out(5) = obj.Value
        LimiterDecTimeLableArray(index).text = CStr(obj.Value + 5) + "db/s"
        CommandSend(out)
    End Sub
    Private Sub NoiseGate_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim out(5) As Byte
        Dim index As Integer
        Dim obj As TrackBar

        index = sender.tag
        ' Same layout as the limiter frame but with command 10. The threshold display is offset by
        ' 90 dBu, and the attack and decay labels come from the LimiterAttackTime and
        ' LimiterDecayTime lookups.
        out(0) = 6
        out(1) = 10
        out(2) = sender.tag

        obj = NoiseGateThredholdArray(index)
        out(3) = obj.Value
        NoiseGateThredholdLableArray(index).text = CStr(obj.Value - 90) + "dBu"

        obj = NoiseGateAttTimeArray(index)
        out(4) = obj.Value
        NoiseGateAttTimeLableArray(index).text = LimiterAttackTime(obj.Value) + "ms"

        obj = NoiseGateDecTimeArray(index)
        out(5) = obj.Value
        NoiseGateDecTimeLableArray(index).text = "Atk x" + CStr(LimiterDecayTime(obj.Value) * 3)
        CommandSend(out)
    End Sub

End Class
